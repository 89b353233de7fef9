' Clears whole groups of rows in the shared JusokuData table when their coordinates all sit close
' together, then calls JusokuDATAseiri on the edited table. Rows are grouped by the pair of values
' in column 8 (1 to 3) and column 9 (0 to 3), which gives twelve groups, each with its own local
' flag. A first pass takes the lowest-indexed row of each group as a reference. It compares every
' row of that group with the reference, using columns 1 to 4 and the threshold GRID. A second pass
' zeroes every row of each group whose flag stayed at 1. JusokuData, JusokuCount and GRID are
' shared with other members of maincad, and the table is changed in place.
Imports Microsoft.VisualBasic
Imports System


Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only rows 1 through JusokuCount are read or cleared; row 0 and any rows past the count are
    ''' untouched. A row whose column 8 is not 1, 2 or 3, or whose column 9 is not 0 to 3, belongs
    ''' to no group and survives unchanged.
    ''' </summary>
    Private Sub JusokuDATAseiri1()

        ' With no rows there is nothing to group, so the method returns early and JusokuDATAseiri
        ' is not called on this path.
        If JusokuCount <= 0 Then
            Return
        End If

        Dim i, J As Integer
        ' Each group has one flag: C11, C12, C21 and C22 are for column 8 = 1 with column 9 = 0,
        ' 1, 2 and 3; C33, C34, C43 and C44 are for column 8 = 2; C55, C56, C65 and C66 are for
        ' column 8 = 3. A flag goes from 0 (group not yet met) to 1 (reference chosen, nothing far
        ' found) and may then go to 2 (group kept). They are declared As Object, so the
        ' comparisons with integers below are late-bound.
        Dim C11, C12, C21, C22, C33, C34, C43, C44, C55, C56, C65, C66 As Object
        C11 = 0
        C12 = 0
        C21 = 0
        C22 = 0
        C33 = 0
        C34 = 0
        C43 = 0
        C44 = 0
        C55 = 0
        C56 = 0
        C65 = 0
        C66 = 0



        'スパン1と2
        For i = 1 To JusokuCount

            ' Only the first row met in index order becomes a group's reference, because every
            ' branch also needs its flag to still be 0. Later rows of a group whose flag is
            ' already set match no branch and do nothing in this pass.
            If JusokuData(i, 8) = 1 Then
                ' A reference row is chosen for column 8 = 1 and column 9 = 0, and its flag is set
                ' to 1 before the scan. This means the group is tested exactly once, however many
                ' rows it has.
                If JusokuData(i, 9) = 0 And C11 = 0 Then
                    '①候補１
                    C11 = 1
                    ' 解消リストループ
                    For J = 1 To JusokuCount
                        ' The scan includes J = i, so the reference is also compared with itself:
                        ' its own columns 3 and 4 are measured against its columns 1 and 2.
                        If JusokuData(J, 8) = 1 And JusokuData(J, 9) = 0 Then
                            ' The four distances pair the reference's column 1 with row J's
                            ' columns 1 and 3, and the reference's column 2 with row J's columns 2
                            ' and 4; one distance above GRID is enough to go on. For example, with
                            ' GRID = 10, the reference (0, 0, 0, 100) compared with itself gives
                            ' 0, 0, 0 and 100, so the last distance passes the test and the
                            ' exception below decides.
                            If Math.Abs(JusokuData(i, 1) - JusokuData(J, 1)) > GRID Or Math.Abs(JusokuData(i, 1) - JusokuData(J, 3)) > GRID Or Math.Abs(JusokuData(i, 2) - JusokuData(J, 2)) > GRID Or Math.Abs(JusokuData(i, 2) - JusokuData(J, 4)) > GRID Then
                                ' Row J is ignored when its columns 1 and 3 both equal the
                                ' reference's column 1, or its columns 2 and 4 both equal the
                                ' reference's column 2, however far apart its other values are. In
                                ' the example the reference skips itself, since columns 1 and 3
                                ' are 0 and 0. A row (5, 0, 5, 100) is not skipped, because 5
                                ' differs from 0 and 100 differs from 0.
                                If (JusokuData(i, 1) = JusokuData(J, 1) And JusokuData(i, 1) = JusokuData(J, 3)) Or (JusokuData(i, 2) = JusokuData(J, 2) And JusokuData(i, 2) = JusokuData(J, 4)) Then
                                    Continue For
                                End If
                                ' One far row that the exception does not excuse keeps the whole
                                ' group, because nothing sets the flag back to 1. A reference such
                                ' as (0, 0, 20, 20) with GRID = 10 keeps its own group through the
                                ' J = i comparison.
                                C11 = 2
                            End If
                        End If
                    Next J
                ElseIf JusokuData(i, 9) = 1 And C12 = 0 Then
                    ' This is the same reference-and-scan test, limited to rows with column 8 = 1
                    ' and column 9 = 1. The branches differ only in the value pair they match and
                    ' the flag they set.
                    C12 = 1
                    ' 解消リストループ
                    For J = 1 To JusokuCount
                        If JusokuData(J, 8) = 1 And JusokuData(J, 9) = 1 Then
                            If Math.Abs(JusokuData(i, 1) - JusokuData(J, 1)) > GRID Or Math.Abs(JusokuData(i, 1) - JusokuData(J, 3)) > GRID Or Math.Abs(JusokuData(i, 2) - JusokuData(J, 2)) > GRID Or Math.Abs(JusokuData(i, 2) - JusokuData(J, 4)) > GRID Then
                                If (JusokuData(i, 1) = JusokuData(J, 1) And JusokuData(i, 1) = JusokuData(J, 3)) Or (JusokuData(i, 2) = JusokuData(J, 2) And JusokuData(i, 2) = JusokuData(J, 4)) Then
                                    Continue For
                                End If
                                C12 = 2
                            End If
                        End If
                    Next J
                ElseIf JusokuData(i, 9) = 2 And C21 = 0 Then
                    ' Column 9 = 2 within column 8 = 1 is tracked by C21; the test is unchanged.
                    C21 = 1
                    ' 解消リストループ
                    For J = 1 To JusokuCount
                        If JusokuData(J, 8) = 1 And JusokuData(J, 9) = 2 Then
                            If Math.Abs(JusokuData(i, 1) - JusokuData(J, 1)) > GRID Or Math.Abs(JusokuData(i, 1) - JusokuData(J, 3)) > GRID Or Math.Abs(JusokuData(i, 2) - JusokuData(J, 2)) > GRID Or Math.Abs(JusokuData(i, 2) - JusokuData(J, 4)) > GRID Then
                                If (JusokuData(i, 1) = JusokuData(J, 1) And JusokuData(i, 1) = JusokuData(J, 3)) Or (JusokuData(i, 2) = JusokuData(J, 2) And JusokuData(i, 2) = JusokuData(J, 4)) Then
                                    Continue For
                                End If
                                C21 = 2
                            End If
                        End If
                    Next J
                ElseIf JusokuData(i, 9) = 3 And C22 = 0 Then
                    ' Column 9 = 3 within column 8 = 1 is tracked by C22.
                    C22 = 1
                    ' 解消リストループ
                    For J = 1 To JusokuCount
                        If JusokuData(J, 8) = 1 And JusokuData(J, 9) = 3 Then
                            If Math.Abs(JusokuData(i, 1) - JusokuData(J, 1)) > GRID Or Math.Abs(JusokuData(i, 1) - JusokuData(J, 3)) > GRID Or Math.Abs(JusokuData(i, 2) - JusokuData(J, 2)) > GRID Or Math.Abs(JusokuData(i, 2) - JusokuData(J, 4)) > GRID Then
                                If (JusokuData(i, 1) = JusokuData(J, 1) And JusokuData(i, 1) = JusokuData(J, 3)) Or (JusokuData(i, 2) = JusokuData(J, 2) And JusokuData(i, 2) = JusokuData(J, 4)) Then
                                    Continue For
                                End If
                                C22 = 2
                            End If
                        End If
                    Next J
                End If

            ElseIf JusokuData(i, 8) = 2 Then
                ' For column 8 = 2, the flags C33, C34, C43 and C44 cover column 9 = 0 to 3, with
                ' the same skip rule and GRID threshold.
                If JusokuData(i, 9) = 0 And C33 = 0 Then
                    '①候補１
                    C33 = 1
                    ' 解消リストループ
                    For J = 1 To JusokuCount
                        If JusokuData(J, 8) = 2 And JusokuData(J, 9) = 0 Then
                            If Math.Abs(JusokuData(i, 1) - JusokuData(J, 1)) > GRID Or Math.Abs(JusokuData(i, 1) - JusokuData(J, 3)) > GRID Or Math.Abs(JusokuData(i, 2) - JusokuData(J, 2)) > GRID Or Math.Abs(JusokuData(i, 2) - JusokuData(J, 4)) > GRID Then
                                If (JusokuData(i, 1) = JusokuData(J, 1) And JusokuData(i, 1) = JusokuData(J, 3)) Or (JusokuData(i, 2) = JusokuData(J, 2) And JusokuData(i, 2) = JusokuData(J, 4)) Then
                                    Continue For
                                End If
                                C33 = 2
                            End If
                        End If
                    Next J
                ElseIf JusokuData(i, 9) = 1 And C34 = 0 Then
                    C34 = 1
                    ' 解消リストループ
                    For J = 1 To JusokuCount
                        If JusokuData(J, 8) = 2 And JusokuData(J, 9) = 1 Then
                            If Math.Abs(JusokuData(i, 1) - JusokuData(J, 1)) > GRID Or Math.Abs(JusokuData(i, 1) - JusokuData(J, 3)) > GRID Or Math.Abs(JusokuData(i, 2) - JusokuData(J, 2)) > GRID Or Math.Abs(JusokuData(i, 2) - JusokuData(J, 4)) > GRID Then
                                If (JusokuData(i, 1) = JusokuData(J, 1) And JusokuData(i, 1) = JusokuData(J, 3)) Or (JusokuData(i, 2) = JusokuData(J, 2) And JusokuData(i, 2) = JusokuData(J, 4)) Then
                                    Continue For
                                End If
                                C34 = 2
                            End If
                        End If
                    Next J
                ElseIf JusokuData(i, 9) = 2 And C43 = 0 Then
                    C43 = 1
                    ' 解消リストループ
                    For J = 1 To JusokuCount
                        If JusokuData(J, 8) = 2 And JusokuData(J, 9) = 2 Then
                            If Math.Abs(JusokuData(i, 1) - JusokuData(J, 1)) > GRID Or Math.Abs(JusokuData(i, 1) - JusokuData(J, 3)) > GRID Or Math.Abs(JusokuData(i, 2) - JusokuData(J, 2)) > GRID Or Math.Abs(JusokuData(i, 2) - JusokuData(J, 4)) > GRID Then
                                If (JusokuData(i, 1) = JusokuData(J, 1) And JusokuData(i, 1) = JusokuData(J, 3)) Or (JusokuData(i, 2) = JusokuData(J, 2) And JusokuData(i, 2) = JusokuData(J, 4)) Then
                                    Continue For
                                End If
                                C43 = 2
                            End If
                        End If
                    Next J
                ElseIf JusokuData(i, 9) = 3 And C44 = 0 Then
                    C44 = 1
                    ' 解消リストループ
                    For J = 1 To JusokuCount
                        If JusokuData(J, 8) = 2 And JusokuData(J, 9) = 3 Then
                            If Math.Abs(JusokuData(i, 1) - JusokuData(J, 1)) > GRID Or Math.Abs(JusokuData(i, 1) - JusokuData(J, 3)) > GRID Or Math.Abs(JusokuData(i, 2) - JusokuData(J, 2)) > GRID Or Math.Abs(JusokuData(i, 2) - JusokuData(J, 4)) > GRID Then
                                If (JusokuData(i, 1) = JusokuData(J, 1) And JusokuData(i, 1) = JusokuData(J, 3)) Or (JusokuData(i, 2) = JusokuData(J, 2) And JusokuData(i, 2) = JusokuData(J, 4)) Then
                                    Continue For
                                End If
                                C44 = 2
                            End If
                        End If
                    Next J
                End If
            ElseIf JusokuData(i, 8) = 3 Then
                ' For column 8 = 3, the flags C55, C56, C65 and C66 cover column 9 = 0 to 3 in the
                ' same way.
                If JusokuData(i, 9) = 0 And C55 = 0 Then
                    '①候補１
                    C55 = 1
                    ' 解消リストループ
                    For J = 1 To JusokuCount
                        If JusokuData(J, 8) = 3 And JusokuData(J, 9) = 0 Then
                            If Math.Abs(JusokuData(i, 1) - JusokuData(J, 1)) > GRID Or Math.Abs(JusokuData(i, 1) - JusokuData(J, 3)) > GRID Or Math.Abs(JusokuData(i, 2) - JusokuData(J, 2)) > GRID Or Math.Abs(JusokuData(i, 2) - JusokuData(J, 4)) > GRID Then
                                If (JusokuData(i, 1) = JusokuData(J, 1) And JusokuData(i, 1) = JusokuData(J, 3)) Or (JusokuData(i, 2) = JusokuData(J, 2) And JusokuData(i, 2) = JusokuData(J, 4)) Then
                                    Continue For
                                End If
                                C55 = 2
                            End If
                        End If
                    Next J
                ElseIf JusokuData(i, 9) = 1 And C56 = 0 Then
                    C56 = 1
                    ' 解消リストループ
                    For J = 1 To JusokuCount
                        If JusokuData(J, 8) = 3 And JusokuData(J, 9) = 1 Then
                            If Math.Abs(JusokuData(i, 1) - JusokuData(J, 1)) > GRID Or Math.Abs(JusokuData(i, 1) - JusokuData(J, 3)) > GRID Or Math.Abs(JusokuData(i, 2) - JusokuData(J, 2)) > GRID Or Math.Abs(JusokuData(i, 2) - JusokuData(J, 4)) > GRID Then
                                If (JusokuData(i, 1) = JusokuData(J, 1) And JusokuData(i, 1) = JusokuData(J, 3)) Or (JusokuData(i, 2) = JusokuData(J, 2) And JusokuData(i, 2) = JusokuData(J, 4)) Then
                                    Continue For
                                End If
                                C56 = 2
                            End If
                        End If
                    Next J
                ElseIf JusokuData(i, 9) = 2 And C65 = 0 Then
                    C65 = 1
                    ' 解消リストループ
                    For J = 1 To JusokuCount
                        If JusokuData(J, 8) = 3 And JusokuData(J, 9) = 2 Then
                            If Math.Abs(JusokuData(i, 1) - JusokuData(J, 1)) > GRID Or Math.Abs(JusokuData(i, 1) - JusokuData(J, 3)) > GRID Or Math.Abs(JusokuData(i, 2) - JusokuData(J, 2)) > GRID Or Math.Abs(JusokuData(i, 2) - JusokuData(J, 4)) > GRID Then
                                If (JusokuData(i, 1) = JusokuData(J, 1) And JusokuData(i, 1) = JusokuData(J, 3)) Or (JusokuData(i, 2) = JusokuData(J, 2) And JusokuData(i, 2) = JusokuData(J, 4)) Then
                                    Continue For
                                End If
                                C65 = 2
                            End If
                        End If
                    Next J
                ElseIf JusokuData(i, 9) = 3 And C66 = 0 Then
                    C66 = 1
                    ' 解消リストループ
                    For J = 1 To JusokuCount
                        If JusokuData(J, 8) = 3 And JusokuData(J, 9) = 3 Then
                            If Math.Abs(JusokuData(i, 1) - JusokuData(J, 1)) > GRID Or Math.Abs(JusokuData(i, 1) - JusokuData(J, 3)) > GRID Or Math.Abs(JusokuData(i, 2) - JusokuData(J, 2)) > GRID Or Math.Abs(JusokuData(i, 2) - JusokuData(J, 4)) > GRID Then
                                If (JusokuData(i, 1) = JusokuData(J, 1) And JusokuData(i, 1) = JusokuData(J, 3)) Or (JusokuData(i, 2) = JusokuData(J, 2) And JusokuData(i, 2) = JusokuData(J, 4)) Then
                                    Continue For
                                End If
                                C66 = 2
                            End If
                        End If
                    Next J
                End If

            End If

        Next i

        '重複解消

        ' 11
        If C11 = 1 Then
            ' A flag still at 1 means every row of the group was within GRID of the reference on
            ' all four distances, or was excused by the equality rule, so the whole group is
            ' cleared. Flags at 0 (no such rows) or 2 (a far row found) leave their group as it
            ' is.
            For i = 1 To JusokuCount
                If JusokuData(i, 8) = 1 And JusokuData(i, 9) = 0 Then
                    ' Columns 0 to 10 are zeroed, which also sets columns 8 and 9 to 0. A cleared
                    ' row therefore matches no group if this method runs again, while staying in
                    ' its slot in the table.
                    For J = 0 To 10
                        JusokuData(i, J) = 0
                    Next J
                End If
            Next i
        End If
        ' 12
        If C12 = 1 Then
            ' The clearing loops work on disjoint groups and each only zeroes rows of its own
            ' group, so their order does not change the result.
            For i = 1 To JusokuCount
                If JusokuData(i, 8) = 1 And JusokuData(i, 9) = 1 Then
                    For J = 0 To 10
                        JusokuData(i, J) = 0
                    Next J
                End If
            Next i
        End If
        ' 21
        If C21 = 1 Then
            For i = 1 To JusokuCount
                If JusokuData(i, 8) = 1 And JusokuData(i, 9) = 2 Then
                    For J = 0 To 10
                        JusokuData(i, J) = 0
                    Next J
                End If
            Next i
        End If
        ' 22
        If C22 = 1 Then
            For i = 1 To JusokuCount
                If JusokuData(i, 8) = 1 And JusokuData(i, 9) = 3 Then
                    For J = 0 To 10
                        JusokuData(i, J) = 0
                    Next J
                End If
            Next i
        End If

        ' 33
        If C33 = 1 Then
            ' This is the first clearing loop for column 8 = 2; it has the same rule of clearing
            ' only when the flag is exactly 1.
            For i = 1 To JusokuCount
                If JusokuData(i, 8) = 2 And JusokuData(i, 9) = 0 Then
                    For J = 0 To 10
                        JusokuData(i, J) = 0
                    Next J
                End If
            Next i
        End If
        ' 34
        If C34 = 1 Then
            For i = 1 To JusokuCount
                If JusokuData(i, 8) = 2 And JusokuData(i, 9) = 1 Then
                    For J = 0 To 10
                        JusokuData(i, J) = 0
                    Next J
                End If
            Next i
        End If
        ' 43
        If C43 = 1 Then
            For i = 1 To JusokuCount
                If JusokuData(i, 8) = 2 And JusokuData(i, 9) = 2 Then
                    For J = 0 To 10
                        JusokuData(i, J) = 0
                    Next J
                End If
            Next i
        End If
        ' 44
        If C44 = 1 Then
            For i = 1 To JusokuCount
                If JusokuData(i, 8) = 2 And JusokuData(i, 9) = 3 Then
                    For J = 0 To 10
                        JusokuData(i, J) = 0
                    Next J
                End If
            Next i
        End If

        ' 55
        If C55 = 1 Then
            ' This is the first clearing loop for column 8 = 3, run on the C55 flag from the first
            ' pass.
            For i = 1 To JusokuCount
                If JusokuData(i, 8) = 3 And JusokuData(i, 9) = 0 Then
                    For J = 0 To 10
                        JusokuData(i, J) = 0
                    Next J
                End If
            Next i
        End If
        ' 56
        If C56 = 1 Then
            For i = 1 To JusokuCount
                If JusokuData(i, 8) = 3 And JusokuData(i, 9) = 1 Then
                    For J = 0 To 10
                        JusokuData(i, J) = 0
                    Next J
                End If
            Next i
        End If
        ' 65
        If C65 = 1 Then
            For i = 1 To JusokuCount
                If JusokuData(i, 8) = 3 And JusokuData(i, 9) = 2 Then
                    For J = 0 To 10
                        JusokuData(i, J) = 0
                    Next J
                End If
            Next i
        End If
        ' 66
        If C66 = 1 Then
            ' This is the last group. JusokuCount is not changed in this method, so the zeroed
            ' rows are still inside the counted range when JusokuDATAseiri is called right after
            ' this block.
            For i = 1 To JusokuCount
                If JusokuData(i, 8) = 3 And JusokuData(i, 9) = 3 Then
                    For J = 0 To 10
                        ' Every cell of the cleared row from column 0 to 10 becomes 0, including
                        ' the coordinate columns 1 to 4 that the first pass compared.
                        JusokuData(i, J) = 0
                    Next J
                End If
            Next i
        End If

        '座標整理
        JusokuDATAseiri()


    End Sub


End Class
