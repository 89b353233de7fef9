Partial Module Module1

    ''' <summary>
    ''' For each joint row, picks a correction from the type codes in columns 3 and 5 and the sizes
    ''' in columns 2 and 4, and writes it to column 7. It then runs SetugoKeisanAllahosei21 for that
    ''' row. Column 2 always goes with the code in column 3, and column 4 with the code in column 5.
    ''' The ElseIf chain is first-match, so a pair caught by an earlier branch never reaches a later
    ''' one. When no branch matches, column 7 is not written and keeps whatever it held before, yet
    ''' the next step still runs. This happens when both codes are 0, for codes 19 and 1, or for
    ''' code 3 at both ends.
    ''' </summary>
    Sub SetugoKeisanAllahosei2()
        ' i is both the row being filled and, through MMM, the row SetugoKeisanAllahosei21 works
        ' on. In Visual Basic the For bound is read once before the first pass. A change to
        ' KenkokuSetugoCount made during a call therefore does not change how many rows are
        ' visited here.
        Dim i As Integer
        ' Rows start at 1. When KenkokuSetugoCount is 0, nothing is written and the next step
        ' never runs.
        For i = 1 To KenkokuSetugoCount
            ' Only end 3 holds a member here; a code of 0, 20 or 30 at end 5 counts as empty. The
            ' three If blocks below run in turn with no Else between them. The first block's Else
            ' resets column 7 to 0, and the later two blocks overwrite it only for their own
            ' codes. Moving the first block after the others would wipe their values. Example:
            ' code 37 gets 0 from the first block, then -2 from the second.
            If KenkokuSetugo2(i, 3) <> 0 And (KenkokuSetugo2(i, 5) = 0 Or KenkokuSetugo2(i, 5) = 20 Or KenkokuSetugo2(i, 5) = 30) Then
                ' At end 3 alone, codes 1, 5, 31, 34, 37, 40 and 42 give negative values, and
                ' codes 2, 6, 32, 35, 38, 41 and 43 give positive ones. The branch for end 5 alone
                ' flips every sign. Example: code 1 with size 3 gives -2 here and 2 at end 5.
                ' Sizes are compared by exact equality, so a size such as 2.4 matches no size
                ' test.
                If KenkokuSetugo2(i, 3) = 1 And (KenkokuSetugo2(i, 2) = 1.5 Or KenkokuSetugo2(i, 2) = 2) Then
                    ' Codes 1 and 2 use sizes 1.5 or 2 for the half step and 3 for the 2 step.
                    ' Codes 5 and 6 use the same steps half a size up, at 2 or 2.5 and at 3.5. The
                    ' tests use And and Or, which evaluate both sides. Each side only reads
                    ' KenkokuSetugo2, so the outcome matches short-circuit tests. Example: code 1
                    ' at size 1, or at 2.5, meets no test here and falls to the Else.
                    KenkokuSetugo2(i, 7) = -0.5
                ElseIf KenkokuSetugo2(i, 3) = 1 And KenkokuSetugo2(i, 2) = 3 Then
                    KenkokuSetugo2(i, 7) = -2
                ElseIf KenkokuSetugo2(i, 3) = 5 And (KenkokuSetugo2(i, 2) = 2 Or KenkokuSetugo2(i, 2) = 2.5) Then
                    KenkokuSetugo2(i, 7) = -0.5
                ElseIf KenkokuSetugo2(i, 3) = 5 And KenkokuSetugo2(i, 2) = 3.5 Then
                    KenkokuSetugo2(i, 7) = -2
                ElseIf KenkokuSetugo2(i, 3) = 2 And (KenkokuSetugo2(i, 2) = 1.5 Or KenkokuSetugo2(i, 2) = 2) Then
                    KenkokuSetugo2(i, 7) = 0.5
                ElseIf KenkokuSetugo2(i, 3) = 2 And KenkokuSetugo2(i, 2) = 3 Then
                    KenkokuSetugo2(i, 7) = 2
                ElseIf KenkokuSetugo2(i, 3) = 6 And (KenkokuSetugo2(i, 2) = 2 Or KenkokuSetugo2(i, 2) = 2.5) Then
                    KenkokuSetugo2(i, 7) = 0.5
                ElseIf KenkokuSetugo2(i, 3) = 6 And KenkokuSetugo2(i, 2) = 3.5 Then
                    KenkokuSetugo2(i, 7) = 2
                Else
                    ' Every code not listed above reaches this Else. So codes such as 3, 9, 20, 33
                    ' or 50 alone at end 3 end at 0.
                    KenkokuSetugo2(i, 7) = 0
                End If
                ' Codes 31 to 38 take their value from the code alone; column 2 is ignored.
                If KenkokuSetugo2(i, 3) = 31 Or KenkokuSetugo2(i, 3) = 34 Then
                    ' Codes 33 and 36 are not tested in this block, so they keep the 0 set above.
                    KenkokuSetugo2(i, 7) = -0.5
                ElseIf KenkokuSetugo2(i, 3) = 37 Then
                    KenkokuSetugo2(i, 7) = -2
                ElseIf KenkokuSetugo2(i, 3) = 32 Or KenkokuSetugo2(i, 3) = 35 Then
                    KenkokuSetugo2(i, 7) = 0.5
                ElseIf KenkokuSetugo2(i, 3) = 38 Then
                    ' Here 37 and 38 reach -2 and 2 at any size. Codes 40 to 43 below reach those
                    ' values only at size 4 or 4.5.
                    KenkokuSetugo2(i, 7) = 2
                End If
                ' Codes 40 to 43 get a non-zero value only at the sizes listed. Any other size
                ' keeps the 0 from the first block. Example: code 41 with size 2 stays 0.
                If KenkokuSetugo2(i, 3) = 40 And (KenkokuSetugo2(i, 2) = 2.5 Or KenkokuSetugo2(i, 2) = 3 Or KenkokuSetugo2(i, 2) = 3.5) Then
                    ' Codes 40 and 41 use sizes 2.5, 3 or 3.5 for the half step and 4 for the 2
                    ' step. Codes 42 and 43 use 3 or 3.5 and 4.5, so size 2.5 counts only for 40
                    ' and 41.
                    KenkokuSetugo2(i, 7) = -0.5
                ElseIf KenkokuSetugo2(i, 3) = 40 And KenkokuSetugo2(i, 2) = 4 Then
                    KenkokuSetugo2(i, 7) = -2
                ElseIf KenkokuSetugo2(i, 3) = 42 And (KenkokuSetugo2(i, 2) = 3 Or KenkokuSetugo2(i, 2) = 3.5) Then
                    KenkokuSetugo2(i, 7) = -0.5
                ElseIf KenkokuSetugo2(i, 3) = 42 And KenkokuSetugo2(i, 2) = 4.5 Then
                    ' Example: code 42 at size 4 meets no test here, since it needs 3, 3.5 or 4.5,
                    ' and keeps the 0 from the first block.
                    KenkokuSetugo2(i, 7) = -2
                ElseIf KenkokuSetugo2(i, 3) = 41 And (KenkokuSetugo2(i, 2) = 2.5 Or KenkokuSetugo2(i, 2) = 3 Or KenkokuSetugo2(i, 2) = 3.5) Then
                    KenkokuSetugo2(i, 7) = 0.5
                ElseIf KenkokuSetugo2(i, 3) = 41 And KenkokuSetugo2(i, 2) = 4 Then
                    KenkokuSetugo2(i, 7) = 2
                ElseIf KenkokuSetugo2(i, 3) = 43 And (KenkokuSetugo2(i, 2) = 3 Or KenkokuSetugo2(i, 2) = 3.5) Then
                    KenkokuSetugo2(i, 7) = 0.5
                ElseIf KenkokuSetugo2(i, 3) = 43 And KenkokuSetugo2(i, 2) = 4.5 Then
                    KenkokuSetugo2(i, 7) = 2
                End If
            ElseIf (KenkokuSetugo2(i, 3) = 0 Or KenkokuSetugo2(i, 3) = 20 Or KenkokuSetugo2(i, 3) = 30) And KenkokuSetugo2(i, 5) <> 0 Then
                ' Column 5 picks the code and column 4 the size, with the same size tests as at
                ' end 3. Branch order matters for rows with 20 or 30 at both ends, such as 20 with
                ' 30. These meet the end 3 branch first because 20 is non-zero, and get 0 there. A
                ' row with 0 at end 3 and 20 at end 5 comes here and also ends at 0.
                If KenkokuSetugo2(i, 5) = 1 And (KenkokuSetugo2(i, 4) = 1.5 Or KenkokuSetugo2(i, 4) = 2) Then
                    KenkokuSetugo2(i, 7) = 0.5
                ElseIf KenkokuSetugo2(i, 5) = 1 And KenkokuSetugo2(i, 4) = 3 Then
                    KenkokuSetugo2(i, 7) = 2
                ElseIf KenkokuSetugo2(i, 5) = 5 And (KenkokuSetugo2(i, 4) = 2 Or KenkokuSetugo2(i, 4) = 2.5) Then
                    KenkokuSetugo2(i, 7) = 0.5
                ElseIf KenkokuSetugo2(i, 5) = 5 And KenkokuSetugo2(i, 4) = 3.5 Then
                    KenkokuSetugo2(i, 7) = 2
                ElseIf KenkokuSetugo2(i, 5) = 2 And (KenkokuSetugo2(i, 4) = 1.5 Or KenkokuSetugo2(i, 4) = 2) Then
                    KenkokuSetugo2(i, 7) = -0.5
                ElseIf KenkokuSetugo2(i, 5) = 2 And KenkokuSetugo2(i, 4) = 3 Then
                    KenkokuSetugo2(i, 7) = -2
                ElseIf KenkokuSetugo2(i, 5) = 6 And (KenkokuSetugo2(i, 4) = 2 Or KenkokuSetugo2(i, 4) = 2.5) Then
                    KenkokuSetugo2(i, 7) = -0.5
                ElseIf KenkokuSetugo2(i, 5) = 6 And KenkokuSetugo2(i, 4) = 3.5 Then
                    KenkokuSetugo2(i, 7) = -2
                Else
                    ' As at end 3, this Else sets 0 before the two blocks below overwrite it for
                    ' their own codes, so it has to stay ahead of them. Example: 38 at end 5 gets
                    ' 0 here and then -2.
                    KenkokuSetugo2(i, 7) = 0
                End If
                If KenkokuSetugo2(i, 5) = 31 Or KenkokuSetugo2(i, 5) = 34 Then
                    KenkokuSetugo2(i, 7) = 0.5
                ElseIf KenkokuSetugo2(i, 5) = 37 Then
                    ' Example: 37 at end 5 gives 2 and 32 gives -0.5. Codes 33 and 36 keep the 0
                    ' set above.
                    KenkokuSetugo2(i, 7) = 2
                ElseIf KenkokuSetugo2(i, 5) = 32 Or KenkokuSetugo2(i, 5) = 35 Then
                    KenkokuSetugo2(i, 7) = -0.5
                ElseIf KenkokuSetugo2(i, 5) = 38 Then
                    KenkokuSetugo2(i, 7) = -2
                End If
                ' Example: 42 at size 4.5 at end 5 gets 0 first and then 2. The same code and size
                ' at end 3 give -2.
                If KenkokuSetugo2(i, 5) = 40 And (KenkokuSetugo2(i, 4) = 2.5 Or KenkokuSetugo2(i, 4) = 3 Or KenkokuSetugo2(i, 4) = 3.5) Then
                    KenkokuSetugo2(i, 7) = 0.5
                ElseIf KenkokuSetugo2(i, 5) = 40 And KenkokuSetugo2(i, 4) = 4 Then
                    KenkokuSetugo2(i, 7) = 2
                ElseIf KenkokuSetugo2(i, 5) = 42 And (KenkokuSetugo2(i, 4) = 3 Or KenkokuSetugo2(i, 4) = 3.5) Then
                    KenkokuSetugo2(i, 7) = 0.5
                ElseIf KenkokuSetugo2(i, 5) = 42 And KenkokuSetugo2(i, 4) = 4.5 Then
                    KenkokuSetugo2(i, 7) = 2
                ElseIf KenkokuSetugo2(i, 5) = 41 And (KenkokuSetugo2(i, 4) = 2.5 Or KenkokuSetugo2(i, 4) = 3 Or KenkokuSetugo2(i, 4) = 3.5) Then
                    KenkokuSetugo2(i, 7) = -0.5
                ElseIf KenkokuSetugo2(i, 5) = 41 And KenkokuSetugo2(i, 4) = 4 Then
                    KenkokuSetugo2(i, 7) = -2
                ElseIf KenkokuSetugo2(i, 5) = 43 And (KenkokuSetugo2(i, 4) = 3 Or KenkokuSetugo2(i, 4) = 3.5) Then
                    KenkokuSetugo2(i, 7) = -0.5
                ElseIf KenkokuSetugo2(i, 5) = 43 And KenkokuSetugo2(i, 4) = 4.5 Then
                    KenkokuSetugo2(i, 7) = -2
                End If
            ElseIf (KenkokuSetugo2(i, 3) = 1 Or KenkokuSetugo2(i, 3) = 5 Or KenkokuSetugo2(i, 3) = 31 Or KenkokuSetugo2(i, 3) = 34 Or KenkokuSetugo2(i, 3) = 37 Or KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 42) And (KenkokuSetugo2(i, 5) = 2 Or KenkokuSetugo2(i, 5) = 6 Or KenkokuSetugo2(i, 5) = 10 Or KenkokuSetugo2(i, 5) = 13 Or KenkokuSetugo2(i, 5) = 15 Or KenkokuSetugo2(i, 5) = 17 Or KenkokuSetugo2(i, 5) = 32 Or KenkokuSetugo2(i, 5) = 35 Or KenkokuSetugo2(i, 5) = 38 Or KenkokuSetugo2(i, 5) = 41 Or KenkokuSetugo2(i, 5) = 43) Then
                ' End 3 holds one of 1, 5, 31, 34, 37, 40 or 42, and end 5 one of 2, 6, 10, 13,
                ' 15, 17, 32, 35, 38, 41 or 43. Such a pair gives 0 with no size test. This test
                ' comes before the size-based branches below, so pairs such as 1 with 2 or 40 with
                ' 41 never reach them. Moving it lower would give those pairs size-based values.
                ' The reverse order, such as 2 with 1, is not in these lists and goes on to the
                ' next branch.
                KenkokuSetugo2(i, 7) = 0
            ElseIf (KenkokuSetugo2(i, 3) = 1 Or KenkokuSetugo2(i, 3) = 2 Or KenkokuSetugo2(i, 3) = 5 Or KenkokuSetugo2(i, 3) = 6) And (KenkokuSetugo2(i, 5) = 1 Or KenkokuSetugo2(i, 5) = 2 Or KenkokuSetugo2(i, 5) = 5 Or KenkokuSetugo2(i, 5) = 6) Then
                ' Handles the pairs of codes 1, 2, 5 and 6 that the branch above left. A size of 3
                ' or 3.5 counts as large at either end. An end counts as small at size 1 with code
                ' 1 or 2, or at 1.5 with code 5 or 6. The tests run in order: both large 4, both
                ' small 0, one large and one small 2, one small 0.5, one large 2.5, neither 1. The
                ' later branches with 40 to 43 at one or both ends reuse this order.
                If (KenkokuSetugo2(i, 2) = 3 Or KenkokuSetugo2(i, 2) = 3.5) And (KenkokuSetugo2(i, 4) = 3 Or KenkokuSetugo2(i, 4) = 3.5) Then
                    ' Large is tested on size alone, so any of the four codes at 3 or 3.5 counts.
                    ' Example: code 2 at size 3 with code 6 at size 3.5 gives 4.
                    KenkokuSetugo2(i, 7) = 4
                ElseIf ((KenkokuSetugo2(i, 2) = 1 And (KenkokuSetugo2(i, 3) = 1 Or KenkokuSetugo2(i, 3) = 2)) _
                Or (KenkokuSetugo2(i, 2) = 1.5 And (KenkokuSetugo2(i, 3) = 5 Or KenkokuSetugo2(i, 3) = 6))) _
                And ((KenkokuSetugo2(i, 4) = 1 And (KenkokuSetugo2(i, 5) = 1 Or KenkokuSetugo2(i, 5) = 2)) _
                Or (KenkokuSetugo2(i, 4) = 1.5 And (KenkokuSetugo2(i, 5) = 5 Or KenkokuSetugo2(i, 5) = 6))) Then
                    ' Example: code 2 at size 1 with code 5 at size 1.5 gives 0. Code 5 at size 1
                    ' is not small, because code 5 needs 1.5.
                    KenkokuSetugo2(i, 7) = 0
                ElseIf ((KenkokuSetugo2(i, 2) = 3 Or KenkokuSetugo2(i, 2) = 3.5) _
                And ((KenkokuSetugo2(i, 4) = 1 And (KenkokuSetugo2(i, 5) = 1 Or KenkokuSetugo2(i, 5) = 2)) _
                Or (KenkokuSetugo2(i, 4) = 1.5 And (KenkokuSetugo2(i, 5) = 5 Or KenkokuSetugo2(i, 5) = 6)))) _
                Or ((KenkokuSetugo2(i, 4) = 3 Or KenkokuSetugo2(i, 4) = 3.5) _
                And ((KenkokuSetugo2(i, 2) = 1 And (KenkokuSetugo2(i, 3) = 1 Or KenkokuSetugo2(i, 3) = 2)) _
                Or (KenkokuSetugo2(i, 2) = 1.5 And (KenkokuSetugo2(i, 3) = 5 Or KenkokuSetugo2(i, 3) = 6)))) Then
                    ' Example: code 6 at size 3 with code 1 at size 1 gives 2.
                    KenkokuSetugo2(i, 7) = 2
                ElseIf ((KenkokuSetugo2(i, 2) = 1 And (KenkokuSetugo2(i, 3) = 1 Or KenkokuSetugo2(i, 3) = 2)) _
                Or (KenkokuSetugo2(i, 2) = 1.5 And (KenkokuSetugo2(i, 3) = 5 Or KenkokuSetugo2(i, 3) = 6))) _
                Or ((KenkokuSetugo2(i, 4) = 1 And (KenkokuSetugo2(i, 5) = 1 Or KenkokuSetugo2(i, 5) = 2)) _
                Or (KenkokuSetugo2(i, 4) = 1.5 And (KenkokuSetugo2(i, 5) = 5 Or KenkokuSetugo2(i, 5) = 6))) Then
                    ' Reached only when one end is small and the other is neither large nor small.
                    ' Example: code 2 at size 1 with code 2 at size 2 gives 0.5.
                    KenkokuSetugo2(i, 7) = 0.5
                ElseIf ((KenkokuSetugo2(i, 2) = 3 Or KenkokuSetugo2(i, 2) = 3.5) Or (KenkokuSetugo2(i, 4) = 3 Or KenkokuSetugo2(i, 4) = 3.5)) Then
                    ' Example: code 6 at size 3.5 with code 5 at size 2.5 gives 2.5, since 2.5 is
                    ' not small for code 5.
                    KenkokuSetugo2(i, 7) = 2.5
                Else
                    ' Example: code 2 at size 2 at both ends gives 1.
                    KenkokuSetugo2(i, 7) = 1
                End If
            ElseIf (KenkokuSetugo2(i, 3) = 1 Or KenkokuSetugo2(i, 3) = 2 Or KenkokuSetugo2(i, 3) = 5 Or KenkokuSetugo2(i, 3) = 6) _
                And (KenkokuSetugo2(i, 5) = 31 Or KenkokuSetugo2(i, 5) = 32 Or KenkokuSetugo2(i, 5) = 34 Or KenkokuSetugo2(i, 5) = 35 Or KenkokuSetugo2(i, 5) = 37 Or KenkokuSetugo2(i, 5) = 38) Then
                ' End 5 holds 31 to 38. There, 37 or 38 counts as large and no code counts as
                ' small. Column 4 is not read in this branch. End 3 uses the large and small rules
                ' of codes 1, 2, 5 and 6. Pairs such as 1 with 32 already got 0 from the earlier
                ' branch.
                If (KenkokuSetugo2(i, 2) = 3 Or KenkokuSetugo2(i, 2) = 3.5) And _
                (KenkokuSetugo2(i, 5) = 37 Or KenkokuSetugo2(i, 5) = 38) Then
                    ' Example: code 2 at size 3 with 38 gives 4.
                    KenkokuSetugo2(i, 7) = 4
                ElseIf ((KenkokuSetugo2(i, 2) = 1 And (KenkokuSetugo2(i, 3) = 1 Or KenkokuSetugo2(i, 3) = 2)) _
                Or (KenkokuSetugo2(i, 2) = 1.5 And (KenkokuSetugo2(i, 3) = 5 Or KenkokuSetugo2(i, 3) = 6))) _
                And (KenkokuSetugo2(i, 5) = 37 Or KenkokuSetugo2(i, 5) = 38) Then
                    ' Example: code 1 at size 1 with 37 gives 2.
                    KenkokuSetugo2(i, 7) = 2
                ElseIf ((KenkokuSetugo2(i, 2) = 1 And (KenkokuSetugo2(i, 3) = 1 Or KenkokuSetugo2(i, 3) = 2)) _
                Or (KenkokuSetugo2(i, 2) = 1.5 And (KenkokuSetugo2(i, 3) = 5 Or KenkokuSetugo2(i, 3) = 6))) Then
                    ' Example: code 6 at size 1.5 with 34 gives 0.5.
                    KenkokuSetugo2(i, 7) = 0.5
                ElseIf (KenkokuSetugo2(i, 2) = 3 Or KenkokuSetugo2(i, 2) = 3.5) Or _
                (KenkokuSetugo2(i, 5) = 37 Or KenkokuSetugo2(i, 5) = 38) Then
                    ' Example: code 2 at size 2 with 37 gives 2.5, and with 31 it gives 1.
                    KenkokuSetugo2(i, 7) = 2.5
                Else
                    KenkokuSetugo2(i, 7) = 1
                End If
            ElseIf (KenkokuSetugo2(i, 3) = 1 Or KenkokuSetugo2(i, 3) = 2 Or KenkokuSetugo2(i, 3) = 5 Or KenkokuSetugo2(i, 3) = 6) _
                And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41 Or KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43) Then
                ' End 5 holds 40 to 43, whose large and small sizes depend on the code: 4 and 2
                ' for 40 and 41, 4.5 and 2.5 for 42 and 43. End 3 keeps the rules of codes 1, 2, 5
                ' and 6. The six outcomes follow the same order as for those codes at both ends.
                ' Pairs such as 1 with 41 already got 0.
                If (KenkokuSetugo2(i, 2) = 3 Or KenkokuSetugo2(i, 2) = 3.5) _
                And ((KenkokuSetugo2(i, 4) = 4 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                Or (KenkokuSetugo2(i, 4) = 4.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43))) Then
                    ' Example: code 2 at size 3.5 with 42 at size 4.5 gives 4.
                    KenkokuSetugo2(i, 7) = 4
                ElseIf ((KenkokuSetugo2(i, 2) = 1 And (KenkokuSetugo2(i, 3) = 1 Or KenkokuSetugo2(i, 3) = 2)) _
                Or (KenkokuSetugo2(i, 2) = 1.5 And (KenkokuSetugo2(i, 3) = 5 Or KenkokuSetugo2(i, 3) = 6))) _
                And ((KenkokuSetugo2(i, 4) = 2 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                Or (KenkokuSetugo2(i, 4) = 2.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43))) Then
                    ' Example: code 5 at size 1.5 with 40 at size 2 gives 0.
                    KenkokuSetugo2(i, 7) = 0
                ElseIf ((KenkokuSetugo2(i, 2) = 3 Or KenkokuSetugo2(i, 2) = 3.5) _
                And ((KenkokuSetugo2(i, 4) = 2 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                Or (KenkokuSetugo2(i, 4) = 2.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43)))) _
                Or (((KenkokuSetugo2(i, 4) = 4 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                Or (KenkokuSetugo2(i, 4) = 4.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43))) _
                And ((KenkokuSetugo2(i, 2) = 1 And (KenkokuSetugo2(i, 3) = 1 Or KenkokuSetugo2(i, 3) = 2)) _
                Or (KenkokuSetugo2(i, 2) = 1.5 And (KenkokuSetugo2(i, 3) = 5 Or KenkokuSetugo2(i, 3) = 6)))) Then
                    KenkokuSetugo2(i, 7) = 2
                ElseIf ((KenkokuSetugo2(i, 2) = 1 And (KenkokuSetugo2(i, 3) = 1 Or KenkokuSetugo2(i, 3) = 2)) _
                Or (KenkokuSetugo2(i, 2) = 1.5 And (KenkokuSetugo2(i, 3) = 5 Or KenkokuSetugo2(i, 3) = 6))) _
                Or ((KenkokuSetugo2(i, 4) = 2 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                Or (KenkokuSetugo2(i, 4) = 2.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43))) Then
                    ' Example: code 6 at size 2 with 43 at size 2.5 gives 0.5, since only end 5 is
                    ' small.
                    KenkokuSetugo2(i, 7) = 0.5
                ElseIf (KenkokuSetugo2(i, 2) = 3 Or KenkokuSetugo2(i, 2) = 3.5) _
                Or ((KenkokuSetugo2(i, 4) = 4 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                Or (KenkokuSetugo2(i, 4) = 4.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43))) Then
                    KenkokuSetugo2(i, 7) = 2.5
                Else
                    ' Example: code 2 at size 2 with 41 at size 3 gives 1, as 3 is neither large
                    ' nor small for 41.
                    KenkokuSetugo2(i, 7) = 1
                End If
            ElseIf (KenkokuSetugo2(i, 3) = 31 Or KenkokuSetugo2(i, 3) = 32 Or KenkokuSetugo2(i, 3) = 34 Or KenkokuSetugo2(i, 3) = 35 Or KenkokuSetugo2(i, 3) = 37 Or KenkokuSetugo2(i, 3) = 38) _
                And (KenkokuSetugo2(i, 5) = 1 Or KenkokuSetugo2(i, 5) = 2 Or KenkokuSetugo2(i, 5) = 5 Or KenkokuSetugo2(i, 5) = 6) Then
                ' Mirror of the branch with 31 to 38 at end 5. Here 37 or 38 at end 3 counts as
                ' large and column 2 is not read. Sizes come from end 5 under the rules of codes
                ' 1, 2, 5 and 6. Pairs such as 31 with 2 already got 0.
                If (KenkokuSetugo2(i, 4) = 3 Or KenkokuSetugo2(i, 4) = 3.5) And _
                (KenkokuSetugo2(i, 3) = 37 Or KenkokuSetugo2(i, 3) = 38) Then
                    ' Example: 38 with code 5 at size 3 gives 4.
                    KenkokuSetugo2(i, 7) = 4
                ElseIf ((KenkokuSetugo2(i, 4) = 1 And (KenkokuSetugo2(i, 5) = 1 Or KenkokuSetugo2(i, 5) = 2)) _
                Or (KenkokuSetugo2(i, 4) = 1.5 And (KenkokuSetugo2(i, 5) = 5 Or KenkokuSetugo2(i, 5) = 6))) _
                And (KenkokuSetugo2(i, 3) = 37 Or KenkokuSetugo2(i, 3) = 38) Then
                    KenkokuSetugo2(i, 7) = 2
                ElseIf ((KenkokuSetugo2(i, 4) = 1 And (KenkokuSetugo2(i, 5) = 1 Or KenkokuSetugo2(i, 5) = 2)) _
                Or (KenkokuSetugo2(i, 4) = 1.5 And (KenkokuSetugo2(i, 5) = 5 Or KenkokuSetugo2(i, 5) = 6))) Then
                    ' Example: 32 with code 1 at size 1 gives 0.5.
                    KenkokuSetugo2(i, 7) = 0.5
                ElseIf (KenkokuSetugo2(i, 4) = 3 Or KenkokuSetugo2(i, 4) = 3.5) Or _
                (KenkokuSetugo2(i, 3) = 37 Or KenkokuSetugo2(i, 3) = 38) Then
                    ' Example: 38 with code 1 at size 2 gives 2.5, while 31 with code 5 at size 2
                    ' gives 1 below.
                    KenkokuSetugo2(i, 7) = 2.5
                Else
                    KenkokuSetugo2(i, 7) = 1
                End If
            ElseIf (KenkokuSetugo2(i, 3) = 31 Or KenkokuSetugo2(i, 3) = 32 Or KenkokuSetugo2(i, 3) = 34 Or KenkokuSetugo2(i, 3) = 35 Or KenkokuSetugo2(i, 3) = 37 Or KenkokuSetugo2(i, 3) = 38) _
                And (KenkokuSetugo2(i, 5) = 31 Or KenkokuSetugo2(i, 5) = 32 Or KenkokuSetugo2(i, 5) = 34 Or KenkokuSetugo2(i, 5) = 35 Or KenkokuSetugo2(i, 5) = 37 Or KenkokuSetugo2(i, 5) = 38) Then
                ' Both ends hold 31 to 38 and sizes are not read; only whether each end is 37 or
                ' 38 matters. Example: 38 with 37 gives 4, 32 with 38 gives 2.5, and 31 with 34
                ' gives 1. A row with 37 and 38 was taken by the earlier branch and gives 0.
                If (KenkokuSetugo2(i, 3) = 37 Or KenkokuSetugo2(i, 3) = 38) And _
                (KenkokuSetugo2(i, 5) = 37 Or KenkokuSetugo2(i, 5) = 38) Then
                    KenkokuSetugo2(i, 7) = 4
                ElseIf (KenkokuSetugo2(i, 3) = 37 Or KenkokuSetugo2(i, 3) = 38) Or _
                (KenkokuSetugo2(i, 5) = 37 Or KenkokuSetugo2(i, 5) = 38) Then
                    KenkokuSetugo2(i, 7) = 2.5
                Else
                    KenkokuSetugo2(i, 7) = 1
                End If
            ElseIf (KenkokuSetugo2(i, 3) = 31 Or KenkokuSetugo2(i, 3) = 32 Or KenkokuSetugo2(i, 3) = 34 Or KenkokuSetugo2(i, 3) = 35 Or KenkokuSetugo2(i, 3) = 37 Or KenkokuSetugo2(i, 3) = 38) _
                And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41 Or KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43) Then
                ' End 3 holds 31 to 38 and end 5 holds 40 to 43, with end 5's large and small
                ' sizes as for 40 to 43 above. End 5's size joins with 37 or 38 at end 3 to give 4
                ' or 2. Otherwise, 37 or 38 at end 3, or a large end 5, gives 2.5, and anything
                ' else gives 1. Pairs of 31, 34 or 37 with 41 or 43 already got 0.
                If (KenkokuSetugo2(i, 3) = 37 Or KenkokuSetugo2(i, 3) = 38) _
                And ((KenkokuSetugo2(i, 4) = 4 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                Or (KenkokuSetugo2(i, 4) = 4.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43))) Then
                    ' Example: 37 with 40 at size 4 gives 4.
                    KenkokuSetugo2(i, 7) = 4
                ElseIf (KenkokuSetugo2(i, 3) = 37 Or KenkokuSetugo2(i, 3) = 38) _
                And ((KenkokuSetugo2(i, 4) = 2 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                Or (KenkokuSetugo2(i, 4) = 2.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43))) Then
                    ' Example: 38 with 42 at size 2.5 gives 2.
                    KenkokuSetugo2(i, 7) = 2
                ElseIf (KenkokuSetugo2(i, 3) = 37 Or KenkokuSetugo2(i, 3) = 38) _
                Or ((KenkokuSetugo2(i, 4) = 4 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                Or (KenkokuSetugo2(i, 4) = 4.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43))) Then
                    ' Example: 32 with 41 at size 4 gives 2.5, and at size 2 it gives 1.
                    KenkokuSetugo2(i, 7) = 2.5
                Else
                    KenkokuSetugo2(i, 7) = 1
                End If
            ElseIf (KenkokuSetugo2(i, 5) = 1 Or KenkokuSetugo2(i, 5) = 2 Or KenkokuSetugo2(i, 5) = 5 Or KenkokuSetugo2(i, 5) = 6) _
                And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41 Or KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43) Then
                ' Mirror of the branch with 40 to 43 at end 5. End 3 holds 40 to 43 with
                ' code-dependent sizes from column 2. End 5 holds 1, 2, 5 or 6 under their rules
                ' on column 4. The six outcomes keep the same order. Pairs such as 40 with 2
                ' already got 0.
                If (KenkokuSetugo2(i, 4) = 3 Or KenkokuSetugo2(i, 4) = 3.5) _
                And ((KenkokuSetugo2(i, 2) = 4 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                Or (KenkokuSetugo2(i, 2) = 4.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43))) Then
                    ' Example: 41 at size 4 with code 1 at size 3 gives 4.
                    KenkokuSetugo2(i, 7) = 4
                ElseIf ((KenkokuSetugo2(i, 4) = 1 And (KenkokuSetugo2(i, 5) = 1 Or KenkokuSetugo2(i, 5) = 2)) _
                Or (KenkokuSetugo2(i, 4) = 1.5 And (KenkokuSetugo2(i, 5) = 5 Or KenkokuSetugo2(i, 5) = 6))) _
                And ((KenkokuSetugo2(i, 2) = 2 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                Or (KenkokuSetugo2(i, 2) = 2.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43))) Then
                    ' Example: 43 at size 2.5 with code 5 at size 1.5 gives 0.
                    KenkokuSetugo2(i, 7) = 0
                ElseIf ((KenkokuSetugo2(i, 4) = 3 Or KenkokuSetugo2(i, 4) = 3.5) _
                And ((KenkokuSetugo2(i, 2) = 2 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                Or (KenkokuSetugo2(i, 2) = 2.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43)))) _
                Or (((KenkokuSetugo2(i, 2) = 4 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                Or (KenkokuSetugo2(i, 2) = 4.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43))) _
                And ((KenkokuSetugo2(i, 4) = 1 And (KenkokuSetugo2(i, 5) = 1 Or KenkokuSetugo2(i, 5) = 2)) _
                Or (KenkokuSetugo2(i, 4) = 1.5 And (KenkokuSetugo2(i, 5) = 5 Or KenkokuSetugo2(i, 5) = 6)))) Then
                    KenkokuSetugo2(i, 7) = 2
                ElseIf ((KenkokuSetugo2(i, 4) = 1 And (KenkokuSetugo2(i, 5) = 1 Or KenkokuSetugo2(i, 5) = 2)) _
                Or (KenkokuSetugo2(i, 4) = 1.5 And (KenkokuSetugo2(i, 5) = 5 Or KenkokuSetugo2(i, 5) = 6))) _
                Or ((KenkokuSetugo2(i, 2) = 2 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                Or (KenkokuSetugo2(i, 2) = 2.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43))) Then
                    ' Example: 41 at size 3 with code 6 at size 1.5 gives 0.5.
                    KenkokuSetugo2(i, 7) = 0.5
                ElseIf (KenkokuSetugo2(i, 4) = 3 Or KenkokuSetugo2(i, 4) = 3.5) _
                Or ((KenkokuSetugo2(i, 2) = 4 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                Or (KenkokuSetugo2(i, 2) = 4.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43))) Then
                    KenkokuSetugo2(i, 7) = 2.5
                Else
                    KenkokuSetugo2(i, 7) = 1
                End If
            ElseIf (KenkokuSetugo2(i, 5) = 31 Or KenkokuSetugo2(i, 5) = 32 Or KenkokuSetugo2(i, 5) = 34 Or KenkokuSetugo2(i, 5) = 35 Or KenkokuSetugo2(i, 5) = 37 Or KenkokuSetugo2(i, 5) = 38) _
                And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41 Or KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43) Then
                ' End 3 holds 40 to 43 with its code-dependent sizes, and end 5 holds 31 to 38.
                ' Only 37 or 38 at end 5 joins with end 3's size. Pairs of 40 or 42 with 32, 35 or
                ' 38 already got 0.
                If (KenkokuSetugo2(i, 5) = 37 Or KenkokuSetugo2(i, 5) = 38) _
                And ((KenkokuSetugo2(i, 2) = 4 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                Or (KenkokuSetugo2(i, 2) = 4.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43))) Then
                    ' Example: 41 at size 4 with 38 gives 4.
                    KenkokuSetugo2(i, 7) = 4
                ElseIf (KenkokuSetugo2(i, 5) = 37 Or KenkokuSetugo2(i, 5) = 38) _
                And ((KenkokuSetugo2(i, 2) = 2 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                Or (KenkokuSetugo2(i, 2) = 2.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43))) Then
                    ' Example: 43 at size 2.5 with 37 gives 2.
                    KenkokuSetugo2(i, 7) = 2
                ElseIf (KenkokuSetugo2(i, 5) = 37 Or KenkokuSetugo2(i, 5) = 38) _
                Or ((KenkokuSetugo2(i, 2) = 4 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                Or (KenkokuSetugo2(i, 2) = 4.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43))) Then
                    KenkokuSetugo2(i, 7) = 2.5
                Else
                    ' Example: 41 at size 3 with 31 gives 1.
                    KenkokuSetugo2(i, 7) = 1
                End If
            ElseIf (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41 Or KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43) _
                And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41 Or KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43) Then
                ' Both ends hold 40 to 43, each judged large or small by its own code and size.
                ' The six outcomes come in the same order as for codes 1, 2, 5 and 6. Pairs of 40
                ' or 42 with 41 or 43 already got 0.
                If ((KenkokuSetugo2(i, 2) = 4 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                Or (KenkokuSetugo2(i, 2) = 4.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43))) _
                And ((KenkokuSetugo2(i, 4) = 4 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                Or (KenkokuSetugo2(i, 4) = 4.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43))) Then
                    ' Example: 41 at size 4 with 42 at size 4.5 gives 4.
                    KenkokuSetugo2(i, 7) = 4
                ElseIf ((KenkokuSetugo2(i, 2) = 2 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                Or (KenkokuSetugo2(i, 2) = 2.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43))) _
                And ((KenkokuSetugo2(i, 4) = 2 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                Or (KenkokuSetugo2(i, 4) = 2.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43))) Then
                    ' Example: 43 at size 2.5 with 40 at size 2 gives 0.
                    KenkokuSetugo2(i, 7) = 0
                ElseIf (((KenkokuSetugo2(i, 2) = 4 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                Or (KenkokuSetugo2(i, 2) = 4.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43))) _
                And ((KenkokuSetugo2(i, 4) = 2 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                Or (KenkokuSetugo2(i, 4) = 2.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43)))) _
                Or (((KenkokuSetugo2(i, 4) = 4 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                Or (KenkokuSetugo2(i, 4) = 4.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43))) _
                And ((KenkokuSetugo2(i, 2) = 2 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                Or (KenkokuSetugo2(i, 2) = 2.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43)))) Then
                    ' Example: 41 at size 4 with 43 at size 2.5 gives 2.
                    KenkokuSetugo2(i, 7) = 2
                ElseIf ((KenkokuSetugo2(i, 2) = 2 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                Or (KenkokuSetugo2(i, 2) = 2.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43))) _
                Or ((KenkokuSetugo2(i, 4) = 2 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                Or (KenkokuSetugo2(i, 4) = 2.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43))) Then
                    KenkokuSetugo2(i, 7) = 0.5
                ElseIf ((KenkokuSetugo2(i, 2) = 4 And (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41)) _
                Or (KenkokuSetugo2(i, 2) = 4.5 And (KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43))) _
                Or ((KenkokuSetugo2(i, 4) = 4 And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41)) _
                Or (KenkokuSetugo2(i, 4) = 4.5 And (KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43))) Then
                    ' Example: 41 at size 4 with 40 at size 3 gives 2.5. With both at size 3 the
                    ' result is 1.
                    KenkokuSetugo2(i, 7) = 2.5
                Else
                    KenkokuSetugo2(i, 7) = 1
                End If
            ElseIf (KenkokuSetugo2(i, 3) = 2 Or KenkokuSetugo2(i, 3) = 6) _
                And (KenkokuSetugo2(i, 5) = 3 Or KenkokuSetugo2(i, 5) = 4 Or (KenkokuSetugo2(i, 5) >= 7 And KenkokuSetugo2(i, 5) <= 18) Or KenkokuSetugo2(i, 5) = 33 Or KenkokuSetugo2(i, 5) = 36 Or KenkokuSetugo2(i, 5) = 39 Or KenkokuSetugo2(i, 5) >= 44) Then
                ' End 3 is code 2 or 6, and end 5 is one of 3, 4, 7 to 18, 33, 36, 39 or 44 and
                ' above. Only end 3's size is read: large gives 2, small gives 0, anything else
                ' 0.5. Example: code 6 at size 1.5 with 9 gives 0, and code 2 at size 2 with 9
                ' gives 0.5.
                If KenkokuSetugo2(i, 2) = 3 Or KenkokuSetugo2(i, 2) = 3.5 Then
                    KenkokuSetugo2(i, 7) = 2
                ElseIf (KenkokuSetugo2(i, 2) = 1 And KenkokuSetugo2(i, 3) = 2) Or (KenkokuSetugo2(i, 2) = 1.5 And KenkokuSetugo2(i, 3) = 6) Then
                    KenkokuSetugo2(i, 7) = 0
                Else
                    KenkokuSetugo2(i, 7) = 0.5
                End If
            ElseIf (KenkokuSetugo2(i, 3) = 1 Or KenkokuSetugo2(i, 3) = 5) _
                And (KenkokuSetugo2(i, 5) = 3 Or KenkokuSetugo2(i, 5) = 4 Or KenkokuSetugo2(i, 5) = 7 Or KenkokuSetugo2(i, 5) = 8 Or KenkokuSetugo2(i, 5) = 9 Or KenkokuSetugo2(i, 5) = 10 Or KenkokuSetugo2(i, 5) = 11 Or KenkokuSetugo2(i, 5) = 18 Or KenkokuSetugo2(i, 5) = 12 Or KenkokuSetugo2(i, 5) = 13 Or KenkokuSetugo2(i, 5) = 14 Or KenkokuSetugo2(i, 5) = 15 Or KenkokuSetugo2(i, 5) = 16 Or KenkokuSetugo2(i, 5) = 17 Or KenkokuSetugo2(i, 5) = 33 Or KenkokuSetugo2(i, 5) = 36 Or KenkokuSetugo2(i, 5) = 39 Or KenkokuSetugo2(i, 5) >= 44) Then
                ' Code 1 or 5 against the same end 5 set gives 0 at any size. Codes 10, 13, 15 and
                ' 17 in this list were already sent to 0 by the earlier branch, so they end the
                ' same either way.
                KenkokuSetugo2(i, 7) = 0
            ElseIf (KenkokuSetugo2(i, 3) = 31 Or KenkokuSetugo2(i, 3) = 32 Or KenkokuSetugo2(i, 3) = 34 Or KenkokuSetugo2(i, 3) = 35 Or KenkokuSetugo2(i, 3) = 37 Or KenkokuSetugo2(i, 3) = 38) _
                And (KenkokuSetugo2(i, 5) = 3 Or KenkokuSetugo2(i, 5) = 4 Or KenkokuSetugo2(i, 5) = 7 Or KenkokuSetugo2(i, 5) = 8 Or KenkokuSetugo2(i, 5) = 9 Or KenkokuSetugo2(i, 5) = 10 Or KenkokuSetugo2(i, 5) = 11 Or KenkokuSetugo2(i, 5) = 18 Or KenkokuSetugo2(i, 5) = 12 Or KenkokuSetugo2(i, 5) = 13 Or KenkokuSetugo2(i, 5) = 14 Or KenkokuSetugo2(i, 5) = 15 Or KenkokuSetugo2(i, 5) = 16 Or KenkokuSetugo2(i, 5) = 17 Or KenkokuSetugo2(i, 5) = 33 Or KenkokuSetugo2(i, 5) = 36 Or KenkokuSetugo2(i, 5) = 39 Or KenkokuSetugo2(i, 5) >= 44) Then
                ' Codes 31 to 38 at end 3 against the same set, with column 2 not read. Alone at
                ' end 3, 37 gives -2, but here it gives 0, while 32 and 35 give 0.5.
                If KenkokuSetugo2(i, 3) = 31 Or KenkokuSetugo2(i, 3) = 34 Or KenkokuSetugo2(i, 3) = 37 Then
                    KenkokuSetugo2(i, 7) = 0
                ElseIf KenkokuSetugo2(i, 3) = 38 Then
                    KenkokuSetugo2(i, 7) = 2
                Else
                    KenkokuSetugo2(i, 7) = 0.5
                End If
            ElseIf (KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 41 Or KenkokuSetugo2(i, 3) = 42 Or KenkokuSetugo2(i, 3) = 43) _
                And (KenkokuSetugo2(i, 5) = 3 Or KenkokuSetugo2(i, 5) = 4 Or KenkokuSetugo2(i, 5) = 7 Or KenkokuSetugo2(i, 5) = 8 Or KenkokuSetugo2(i, 5) = 9 Or KenkokuSetugo2(i, 5) = 10 Or KenkokuSetugo2(i, 5) = 11 Or KenkokuSetugo2(i, 5) = 18 Or KenkokuSetugo2(i, 5) = 12 Or KenkokuSetugo2(i, 5) = 13 Or KenkokuSetugo2(i, 5) = 14 Or KenkokuSetugo2(i, 5) = 15 Or KenkokuSetugo2(i, 5) = 16 Or KenkokuSetugo2(i, 5) = 17 Or KenkokuSetugo2(i, 5) = 33 Or KenkokuSetugo2(i, 5) = 36 Or KenkokuSetugo2(i, 5) = 39 Or KenkokuSetugo2(i, 5) >= 44) Then
                ' Codes 40 and 42 give 0 at any size, while 41 and 43 follow end 3's size.
                ' Example: 41 at size 4 gives 2, at 2 gives 0, and at 3 gives 0.5.
                If KenkokuSetugo2(i, 3) = 40 Or KenkokuSetugo2(i, 3) = 42 Then
                    KenkokuSetugo2(i, 7) = 0
                ElseIf (KenkokuSetugo2(i, 3) = 41 And KenkokuSetugo2(i, 2) = 4) Or (KenkokuSetugo2(i, 3) = 43 And KenkokuSetugo2(i, 2) = 4.5) Then
                    KenkokuSetugo2(i, 7) = 2
                ElseIf (KenkokuSetugo2(i, 3) = 41 And KenkokuSetugo2(i, 2) = 2) Or (KenkokuSetugo2(i, 3) = 43 And KenkokuSetugo2(i, 2) = 2.5) Then
                    KenkokuSetugo2(i, 7) = 0
                Else
                    KenkokuSetugo2(i, 7) = 0.5
                End If
            ElseIf (KenkokuSetugo2(i, 3) = 3 Or KenkokuSetugo2(i, 3) = 4 Or KenkokuSetugo2(i, 3) = 7 Or KenkokuSetugo2(i, 3) = 8 Or KenkokuSetugo2(i, 3) = 9 Or KenkokuSetugo2(i, 3) = 10 Or KenkokuSetugo2(i, 3) = 11 Or KenkokuSetugo2(i, 3) = 18 Or KenkokuSetugo2(i, 3) = 12 Or KenkokuSetugo2(i, 3) = 13 Or KenkokuSetugo2(i, 3) = 14 Or KenkokuSetugo2(i, 3) = 15 Or KenkokuSetugo2(i, 3) = 16 Or KenkokuSetugo2(i, 3) = 17 Or KenkokuSetugo2(i, 3) = 33 Or KenkokuSetugo2(i, 3) = 36 Or KenkokuSetugo2(i, 3) = 39 Or KenkokuSetugo2(i, 3) >= 44) _
                And (KenkokuSetugo2(i, 5) = 1 Or KenkokuSetugo2(i, 5) = 5) Then
                ' From here on, end 3 holds one of 3, 4, 7 to 18, 33, 36, 39 or 44 and above, and
                ' only end 5's code and size decide the value. Code 1 or 5 at end 5 uses the size
                ' rules that codes 2 and 6 use at end 3. Example: 9 with code 5 at size 3.5 gives
                ' 2, at 1.5 gives 0, and at 2 gives 0.5.
                If KenkokuSetugo2(i, 4) = 3 Or KenkokuSetugo2(i, 4) = 3.5 Then
                    KenkokuSetugo2(i, 7) = 2
                ElseIf (KenkokuSetugo2(i, 4) = 1 And KenkokuSetugo2(i, 5) = 1) Or (KenkokuSetugo2(i, 4) = 1.5 And KenkokuSetugo2(i, 5) = 5) Then
                    KenkokuSetugo2(i, 7) = 0
                Else
                    KenkokuSetugo2(i, 7) = 0.5
                End If
            ElseIf (KenkokuSetugo2(i, 3) = 3 Or KenkokuSetugo2(i, 3) = 4 Or KenkokuSetugo2(i, 3) = 7 Or KenkokuSetugo2(i, 3) = 8 Or KenkokuSetugo2(i, 3) = 9 Or KenkokuSetugo2(i, 3) = 10 Or KenkokuSetugo2(i, 3) = 11 Or KenkokuSetugo2(i, 3) = 18 Or KenkokuSetugo2(i, 3) = 12 Or KenkokuSetugo2(i, 3) = 13 Or KenkokuSetugo2(i, 3) = 14 Or KenkokuSetugo2(i, 3) = 15 Or KenkokuSetugo2(i, 3) = 16 Or KenkokuSetugo2(i, 3) = 17 Or KenkokuSetugo2(i, 3) = 33 Or KenkokuSetugo2(i, 3) = 36 Or KenkokuSetugo2(i, 3) = 39 Or KenkokuSetugo2(i, 3) >= 44) _
                And (KenkokuSetugo2(i, 5) = 9 Or KenkokuSetugo2(i, 5) = 12 Or KenkokuSetugo2(i, 5) = 14 Or KenkokuSetugo2(i, 5) = 16) Then
                ' Example: 3 with 9 at size 5 gives 2. Code 9 at any other size, and 12, 14 or 16
                ' at any size, give 0.5.
                If KenkokuSetugo2(i, 5) = 9 And KenkokuSetugo2(i, 4) = 5 Then
                    KenkokuSetugo2(i, 7) = 2
                Else
                    KenkokuSetugo2(i, 7) = 0.5
                End If
            ElseIf (KenkokuSetugo2(i, 3) = 3 Or KenkokuSetugo2(i, 3) = 4 Or KenkokuSetugo2(i, 3) = 7 Or KenkokuSetugo2(i, 3) = 8 Or KenkokuSetugo2(i, 3) = 9 Or KenkokuSetugo2(i, 3) = 10 Or KenkokuSetugo2(i, 3) = 11 Or KenkokuSetugo2(i, 3) = 18 Or KenkokuSetugo2(i, 3) = 12 Or KenkokuSetugo2(i, 3) = 13 Or KenkokuSetugo2(i, 3) = 14 Or KenkokuSetugo2(i, 3) = 15 Or KenkokuSetugo2(i, 3) = 16 Or KenkokuSetugo2(i, 3) = 17 Or KenkokuSetugo2(i, 3) = 33 Or KenkokuSetugo2(i, 3) = 36 Or KenkokuSetugo2(i, 3) = 39 Or KenkokuSetugo2(i, 3) >= 44) _
                And (KenkokuSetugo2(i, 5) = 2 Or KenkokuSetugo2(i, 5) = 6 Or KenkokuSetugo2(i, 5) = 10 Or KenkokuSetugo2(i, 5) = 13 Or KenkokuSetugo2(i, 5) = 15 Or KenkokuSetugo2(i, 5) = 17) Then
                ' End 5 codes 2, 6, 10, 13, 15 and 17 give 0 at any size, as codes 1 and 5 at end
                ' 3 do against the same set.
                KenkokuSetugo2(i, 7) = 0
            ElseIf (KenkokuSetugo2(i, 3) = 3 Or KenkokuSetugo2(i, 3) = 4 Or KenkokuSetugo2(i, 3) = 7 Or KenkokuSetugo2(i, 3) = 8 Or KenkokuSetugo2(i, 3) = 9 Or KenkokuSetugo2(i, 3) = 10 Or KenkokuSetugo2(i, 3) = 11 Or KenkokuSetugo2(i, 3) = 18 Or KenkokuSetugo2(i, 3) = 12 Or KenkokuSetugo2(i, 3) = 13 Or KenkokuSetugo2(i, 3) = 14 Or KenkokuSetugo2(i, 3) = 15 Or KenkokuSetugo2(i, 3) = 16 Or KenkokuSetugo2(i, 3) = 17 Or KenkokuSetugo2(i, 3) = 33 Or KenkokuSetugo2(i, 3) = 36 Or KenkokuSetugo2(i, 3) = 39 Or KenkokuSetugo2(i, 3) >= 44) _
                And (KenkokuSetugo2(i, 5) = 31 Or KenkokuSetugo2(i, 5) = 32 Or KenkokuSetugo2(i, 5) = 34 Or KenkokuSetugo2(i, 5) = 35 Or KenkokuSetugo2(i, 5) = 37 Or KenkokuSetugo2(i, 5) = 38) Then
                ' Sizes are not read, and the values mirror 31 to 38 at end 3 against this set.
                ' Example: 37 gives 2, while 38 gives 0.
                If KenkokuSetugo2(i, 5) = 32 Or KenkokuSetugo2(i, 5) = 35 Or KenkokuSetugo2(i, 5) = 38 Then
                    KenkokuSetugo2(i, 7) = 0
                ElseIf KenkokuSetugo2(i, 5) = 37 Then
                    KenkokuSetugo2(i, 7) = 2
                Else
                    KenkokuSetugo2(i, 7) = 0.5
                End If
            ElseIf (KenkokuSetugo2(i, 3) = 3 Or KenkokuSetugo2(i, 3) = 4 Or KenkokuSetugo2(i, 3) = 7 Or KenkokuSetugo2(i, 3) = 8 Or KenkokuSetugo2(i, 3) = 9 Or KenkokuSetugo2(i, 3) = 10 Or KenkokuSetugo2(i, 3) = 11 Or KenkokuSetugo2(i, 3) = 18 Or KenkokuSetugo2(i, 3) = 12 Or KenkokuSetugo2(i, 3) = 13 Or KenkokuSetugo2(i, 3) = 14 Or KenkokuSetugo2(i, 3) = 15 Or KenkokuSetugo2(i, 3) = 16 Or KenkokuSetugo2(i, 3) = 17 Or KenkokuSetugo2(i, 3) = 33 Or KenkokuSetugo2(i, 3) = 36 Or KenkokuSetugo2(i, 3) = 39 Or KenkokuSetugo2(i, 3) >= 44) _
                And (KenkokuSetugo2(i, 5) = 40 Or KenkokuSetugo2(i, 5) = 41 Or KenkokuSetugo2(i, 5) = 42 Or KenkokuSetugo2(i, 5) = 43) Then
                ' Codes 41 and 43 give 0 at any size, while 40 and 42 follow end 5's size.
                ' Example: 40 at size 4 gives 2, at 2 gives 0, and at 3 gives 0.5.
                If KenkokuSetugo2(i, 5) = 41 Or KenkokuSetugo2(i, 5) = 43 Then
                    KenkokuSetugo2(i, 7) = 0
                ElseIf (KenkokuSetugo2(i, 5) = 40 And KenkokuSetugo2(i, 4) = 4) Or (KenkokuSetugo2(i, 5) = 42 And KenkokuSetugo2(i, 4) = 4.5) Then
                    KenkokuSetugo2(i, 7) = 2
                ElseIf (KenkokuSetugo2(i, 5) = 40 And KenkokuSetugo2(i, 4) = 2) Or (KenkokuSetugo2(i, 5) = 42 And KenkokuSetugo2(i, 4) = 2.5) Then
                    KenkokuSetugo2(i, 7) = 0
                Else
                    ' Some rows hold this set at both ends with end 5 as 3, 4, 7, 8, 11, 18, 33,
                    ' 36, 39 or 44 and above, such as 7 with 44. These match no branch, so column
                    ' 7 keeps its earlier value.
                    KenkokuSetugo2(i, 7) = 0.5
                End If
            End If
            ' MMM holds this row's index while SetugoKeisanAllahosei21 runs. The call comes after
            ' column 7 is settled for this row.
            MMM = i
            ' Called once per row, KenkokuSetugoCount times in all. When it runs, rows after i
            ' still hold whatever column 7 had before this method, since they are filled only on
            ' later passes.
            SetugoKeisanAllahosei21()
        Next
    End Sub

End Module
