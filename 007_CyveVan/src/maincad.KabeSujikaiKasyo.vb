' Tallies the diagonal braces recorded in the form's CadData table into the four KataSujiHonsu
' counters and shows each tally on a label. KabeSujikaiKasyo zeroes the counters and scans rows 1
' through LineCount. It sorts each row by category (column 8), by the brace code in column 10
' (with column 11 splitting the code-30 rows), and by whether column 12 matches the current
' JikuHyoji setting. It then writes the four totals to Label筋かい数１ through ４, and the counters keep
' those totals as form state after the call.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each row adds at most one to at most one counter, because the category, brace-code and
    ''' column 11 tests are exclusive If/ElseIf chains. A row is skipped when column 0 is not 4,
    ''' when column 8 is neither 1 nor 2, or when its codes match none of the listed values. Every
    ''' row is skipped when JikuHyoji is neither 1 nor 2.
    ''' </summary>
    Private Sub KabeSujikaiKasyo()

        Dim ii As Integer

        ' The counters are reset on every call, so a repeated call recounts from scratch instead
        ' of adding to earlier totals.
        KataSujiHonsu(0) = 0
        KataSujiHonsu(1) = 0
        KataSujiHonsu(2) = 0
        KataSujiHonsu(3) = 0

        ' Rows are scanned from index 1, so row 0 of CadData is never counted. With a LineCount of
        ' 0 the body never runs and all four labels show 0.
        For ii = 1 To LineCount

            '筋かい
            If CadData(ii, 8) = 1 And CadData(ii, 0) = 4 Then

                '基準を左（図上では　右）にした場合
                If JikuHyoji = 1 Then

                    '左片筋交
                    If CadData(ii, 10) = 1 _
                    Or CadData(ii, 10) = 5 _
                    Or CadData(ii, 10) = 9 _
                    Or CadData(ii, 10) = 12 _
                    Or CadData(ii, 10) = 14 Then

                        ' With JikuHyoji = 1, only rows whose column 12 holds 1 are counted. A row
                        ' with column 12 = 2 is ignored here but would be counted under JikuHyoji
                        ' = 2.
                        If CadData(ii, 12) = 1 Then

                            KataSujiHonsu(2) = KataSujiHonsu(2) + 1
                        End If

                        '右片筋交
                    ElseIf CadData(ii, 10) = 2 _
                    Or CadData(ii, 10) = 6 _
                    Or CadData(ii, 10) = 10 _
                    Or CadData(ii, 10) = 13 _
                    Or CadData(ii, 10) = 15 Then

                        If CadData(ii, 12) = 1 Then

                            KataSujiHonsu(3) = KataSujiHonsu(3) + 1

                        End If

                        'Ｘ筋交
                    ElseIf CadData(ii, 10) = 30 Then

                        ' Code 30 does not fix a side by itself, so column 11 picks the slot: 1, 4
                        ' or 7 count as left, 2, 5 or 8 as right, and any other value counts
                        ' nothing.
                        If CadData(ii, 11) = 1 _
                            Or CadData(ii, 11) = 4 _
                            Or CadData(ii, 11) = 7 Then

                            If CadData(ii, 12) = 1 Then

                                KataSujiHonsu(2) = KataSujiHonsu(2) + 1

                            End If

                        ElseIf CadData(ii, 11) = 2 _
                                Or CadData(ii, 11) = 5 _
                                Or CadData(ii, 11) = 8 Then

                            If CadData(ii, 12) = 1 Then

                                KataSujiHonsu(3) = KataSujiHonsu(3) + 1

                            End If

                        End If

                    End If

                    '基準を右（図上では　左）にした場合
                ElseIf JikuHyoji = 2 Then

                    '左片筋交
                    If CadData(ii, 10) = 1 _
                    Or CadData(ii, 10) = 5 _
                    Or CadData(ii, 10) = 9 _
                    Or CadData(ii, 10) = 12 _
                    Or CadData(ii, 10) = 14 Then

                        ' This branch repeats the JikuHyoji = 1 tests exactly, except that the
                        ' row's column 12 must be 2 instead of 1.
                        If CadData(ii, 12) = 2 Then

                            KataSujiHonsu(2) = KataSujiHonsu(2) + 1
                        End If

                        '右片筋交
                    ElseIf CadData(ii, 10) = 2 _
                    Or CadData(ii, 10) = 6 _
                    Or CadData(ii, 10) = 10 _
                    Or CadData(ii, 10) = 13 _
                    Or CadData(ii, 10) = 15 Then

                        If CadData(ii, 12) = 2 Then

                            KataSujiHonsu(3) = KataSujiHonsu(3) + 1

                        End If

                        'Ｘ筋交
                    ElseIf CadData(ii, 10) = 30 Then

                        If CadData(ii, 11) = 1 _
                            Or CadData(ii, 11) = 4 _
                            Or CadData(ii, 11) = 7 Then

                            If CadData(ii, 12) = 2 Then

                                KataSujiHonsu(2) = KataSujiHonsu(2) + 1

                            End If

                        ElseIf CadData(ii, 11) = 2 _
                                Or CadData(ii, 11) = 5 _
                                Or CadData(ii, 11) = 8 Then

                            If CadData(ii, 12) = 2 Then

                                KataSujiHonsu(3) = KataSujiHonsu(3) + 1

                            End If

                        End If

                    End If

                End If


                '壁量計算
            ElseIf CadData(ii, 8) = 2 And CadData(ii, 0) = 4 Then

                '基準を左（図上では　右）にした場合
                If JikuHyoji = 1 Then

                    '左片筋交
                    If CadData(ii, 10) = 1 _
                    Or CadData(ii, 10) = 5 _
                    Or CadData(ii, 10) = 9 _
                    Or CadData(ii, 10) = 12 _
                    Or CadData(ii, 10) = 14 Then

                        ' Category 2 rows pass through the same code tests as category 1 but land
                        ' in slots 0 and 1 instead of 2 and 3.
                        If CadData(ii, 12) = 1 Then

                            KataSujiHonsu(0) = KataSujiHonsu(0) + 1
                        End If

                        '右片筋交
                    ElseIf CadData(ii, 10) = 2 _
                    Or CadData(ii, 10) = 6 _
                    Or CadData(ii, 10) = 10 _
                    Or CadData(ii, 10) = 13 _
                    Or CadData(ii, 10) = 15 Then

                        If CadData(ii, 12) = 1 Then

                            KataSujiHonsu(1) = KataSujiHonsu(1) + 1

                        End If

                        'Ｘ筋交
                    ElseIf CadData(ii, 10) = 30 Then

                        If CadData(ii, 11) = 1 _
                            Or CadData(ii, 11) = 4 _
                            Or CadData(ii, 11) = 7 Then

                            If CadData(ii, 12) = 1 Then

                                KataSujiHonsu(0) = KataSujiHonsu(0) + 1

                            End If

                        ElseIf CadData(ii, 11) = 2 _
                                Or CadData(ii, 11) = 5 _
                                Or CadData(ii, 11) = 8 Then

                            If CadData(ii, 12) = 1 Then

                                KataSujiHonsu(1) = KataSujiHonsu(1) + 1

                            End If

                        End If

                    End If

                    '基準を右（図上では　左）にした場合
                ElseIf JikuHyoji = 2 Then

                    '左片筋交
                    If CadData(ii, 10) = 1 _
                    Or CadData(ii, 10) = 5 _
                    Or CadData(ii, 10) = 9 _
                    Or CadData(ii, 10) = 12 _
                    Or CadData(ii, 10) = 14 Then

                        If CadData(ii, 12) = 2 Then

                            KataSujiHonsu(0) = KataSujiHonsu(0) + 1
                        End If

                        '右片筋交
                    ElseIf CadData(ii, 10) = 2 _
                    Or CadData(ii, 10) = 6 _
                    Or CadData(ii, 10) = 10 _
                    Or CadData(ii, 10) = 13 _
                    Or CadData(ii, 10) = 15 Then

                        If CadData(ii, 12) = 2 Then

                            KataSujiHonsu(1) = KataSujiHonsu(1) + 1

                        End If

                        'Ｘ筋交
                    ElseIf CadData(ii, 10) = 30 Then

                        If CadData(ii, 11) = 1 _
                            Or CadData(ii, 11) = 4 _
                            Or CadData(ii, 11) = 7 Then

                            If CadData(ii, 12) = 2 Then

                                KataSujiHonsu(0) = KataSujiHonsu(0) + 1

                            End If

                        ElseIf CadData(ii, 11) = 2 _
                                Or CadData(ii, 11) = 5 _
                                Or CadData(ii, 11) = 8 Then

                            ' Take JikuHyoji = 2 and a row with column 0 = 4, column 8 = 2, column
                            ' 10 = 30, column 11 = 5 and column 12 = 2. That row reaches this test
                            ' and adds one to KataSujiHonsu(1).
                            If CadData(ii, 12) = 2 Then

                                KataSujiHonsu(1) = KataSujiHonsu(1) + 1

                            End If

                        End If

                    End If

                End If

            End If

        Next ii

        ' The integer counts are assigned straight to Text. Slots 0 and 1 hold the category 2
        ' counts and slots 2 and 3 the category 1 counts, so labels １ and ２ show category 2 and
        ' labels ３ and ４ show category 1.
        Label筋かい数１.Text = KataSujiHonsu(0)    '左片筋交い
        Label筋かい数２.Text = KataSujiHonsu(1)    '右片筋交い
        Label筋かい数３.Text = KataSujiHonsu(2)    '左片筋交い
        Label筋かい数４.Text = KataSujiHonsu(3)    '右片筋交い


    End Sub
End Class
