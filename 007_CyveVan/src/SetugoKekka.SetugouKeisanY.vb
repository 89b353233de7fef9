' Takes the SinData rows picked out by JikuHyoji and XTori, and for each one walks the coordinates
' listed in ListBox2. For each coordinate it checks every CadData segment of kind 4, 41 or 6
' against that SinData X position and the list coordinate. A match fills row q+1 of KenkokuSetugo1
' when the segment's column 8 is 1, or of KenkokuSetugo2 when it is 2, so each list item owns one
' row in both tables. Short type-4 segments are staged in RenkabeDATAChk for RenkabeChk, and the
' shared Renkabe flag then decides whether their size columns are filled. This method never clears
' rows, so a later match overwrites an earlier one and rows with no match keep what they held
' before.
Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing is written unless JikuHyoji is 2. That test sits inside the outer loop, so with any
    ''' other value every SinData row is still visited but none passes.
    ''' </summary>
    Private Sub SetugouKeisanY()
        For i = 1 To SinCount
            ' Only SinData rows of kind 1 whose column 9 equals XTori are used. Each one's column
            ' 1 is the X position every segment end is compared with. Several such rows are all
            ' processed, and later ones overwrite table rows already filled.
            If JikuHyoji = 2 And SinData(i, 0) = 1 And SinData(i, 9) = XTori Then
                ' Each list item q maps to row q+1 of both tables, so item 0 fills row 1. Its text
                ' is decoded as (Val - 500000) / 10, so an item reading 512345 stands for 1234.5.
                ' That value is compared, within plus or minus SakuzuGosa, with the segment Y
                ' columns and SinData column 2.
                For q = 0 To ListBox2.Items.Count - 1
                    ' Reaching item 50 leaves only the list loop. At most 50 rows are filled,
                    ' and later grid lines in SinData are still visited.
                    If q = 50 Then
                        Exit For
                    End If
                    Dim j As Integer
                    ' Every CadData line is tested against every list item, so one segment can
                    ' fill several rows. A later segment matching the same row overwrites what an
                    ' earlier one wrote.
                    For j = 1 To LineCount
                        If CadData(j, 0) = 4 Or CadData(j, 0) = 41 Or CadData(j, 0) = 6 Then


                            ' Column 8 chooses the target table: 1 writes to KenkokuSetugo1 and 2
                            ' writes to KenkokuSetugo2 below. Segments with any other value are
                            ' skipped.
                            If CadData(j, 8) = 1 Then
                                ' First case: a type-4 segment whose two X ends both lie within
                                ' SakuzuGosa of the SinData X, and whose start Y (column 2)
                                ' matches the list value. Its size goes to columns 2 and 3 of the
                                ' row.
                                If CadData(j, 0) = 4 And (CadData(j, 1) >= SinData(i, 1) - SakuzuGosa And CadData(j, 1) <= SinData(i, 1) + SakuzuGosa And CadData(j, 3) >= SinData(i, 1) - SakuzuGosa And CadData(j, 3) <= SinData(i, 1) + SakuzuGosa) And (CadData(j, 2) >= (Val(ListBox2.Items(q).ToString) - 500000) / 10 - SakuzuGosa And CadData(j, 2) <= (Val(ListBox2.Items(q).ToString) - 500000) / 10 + SakuzuGosa) Then
                                    ' Looks for SinData entries of kind 2 at the same Y. Each such
                                    ' entry overwrites columns 0 and 20, so the last match in
                                    ' SinData order wins. If none matches, those columns keep
                                    ' whatever the row already held.
                                    For k = 1 To SinCount
                                        If SinData(k, 0) = 2 And (SinData(k, 2) >= (Val(ListBox2.Items(q).ToString) - 500000) / 10 - SakuzuGosa And SinData(k, 2) <= (Val(ListBox2.Items(q).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            ' Columns 0 and 20 are written together from the same
                                            ' kind-2 entry, column 20 taking that entry's column
                                            ' 18.
                                            KenkokuSetugo1(q + 1, 0) = SinData(k, 9)
                                            KenkokuSetugo1(q + 1, 20) = SinData(k, 18)
                                        End If
                                    Next
                                    ' Column 1 records the decoded list value itself, not the
                                    ' segment's own Y, so rows stay keyed to the list even when
                                    ' the match was only within tolerance.
                                    KenkokuSetugo1(q + 1, 1) = (Val(ListBox2.Items(q).ToString) - 500000) / 10

                                    ' When Miman900Chk is set, the length test is skipped and
                                    ' every matching segment gets its size columns written.
                                    If Miman900Chk = False Then
                                        ' Length is the straight distance between the two ends,
                                        ' truncated by Fix. Ends (0,0) and (0,898.7) give 898,
                                        ' which is below 899, while ends (0,0) and (600,800) give
                                        ' 1000, which is not.
                                        SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2))
                                        If SumSyahen < 899 Then
                                            ' A short segment is sized only if DFRenkabe is on and
                                            ' Renkabe is true after RenkabeChk runs. Before that
                                            ' call, the segment's kind, both end points, column 8
                                            ' and column 12 are copied into RenkabeDATAChk.
                                            ' Otherwise the jump skips the size columns but still
                                            ' marks the row.
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(j, 0)
                                                RenkabeDATAChk(1) = CadData(j, 1)
                                                RenkabeDATAChk(2) = CadData(j, 2)
                                                RenkabeDATAChk(3) = CadData(j, 3)
                                                RenkabeDATAChk(4) = CadData(j, 4)
                                                RenkabeDATAChk(5) = CadData(j, 8)
                                                RenkabeDATAChk(6) = CadData(j, 12)
                                                RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo 101
                                                End If
                                            Else
                                                ' With DFRenkabe off, every segment shorter than 899
                                                ' is left unsized.
                                                GoTo 101
                                            End If
                                        End If
                                    End If
                                    ' Column 13 is preferred as the size when its Val exceeds 5,
                                    ' so a value of 12 is taken while 3 falls back to column 9.
                                    If Val(CadData(j, 13)) > 5 Then
                                        KenkokuSetugo1(q + 1, 2) = CadData(j, 13)
                                    Else
                                        KenkokuSetugo1(q + 1, 2) = CadData(j, 9)
                                    End If
                                    ' When column 10 is 30, column 11 is joined to it with +; any
                                    ' other value is copied alone.
                                    If CadData(j, 10) = 30 Then
                                        KenkokuSetugo1(q + 1, 3) = CadData(j, 10) + CadData(j, 11)
                                    Else
                                        KenkokuSetugo1(q + 1, 3) = CadData(j, 10)
                                    End If
101:
                                    ' The flag 有 is written after the label, so it marks a
                                    ' positional match whether or not the size columns were
                                    ' filled.
                                    KenkokuSetugo1(q + 1, 15) = "有"

                                ElseIf (CadData(j, 0) = 4 And (CadData(j, 1) >= SinData(i, 1) - SakuzuGosa And CadData(j, 1) <= SinData(i, 1) + SakuzuGosa And CadData(j, 3) >= SinData(i, 1) - SakuzuGosa And CadData(j, 3) <= SinData(i, 1) + SakuzuGosa) And (CadData(j, 4) >= (Val(ListBox2.Items(q).ToString) - 500000) / 10 - SakuzuGosa And CadData(j, 4) <= (Val(ListBox2.Items(q).ToString) - 500000) / 10 + SakuzuGosa)) Then
                                    For k = 1 To SinCount
                                        If SinData(k, 0) = 2 And (SinData(k, 2) >= (Val(ListBox2.Items(q).ToString) - 500000) / 10 - SakuzuGosa And SinData(k, 2) <= (Val(ListBox2.Items(q).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo1(q + 1, 0) = SinData(k, 9)
                                            KenkokuSetugo1(q + 1, 20) = SinData(k, 18)
                                        End If
                                    Next
                                    KenkokuSetugo1(q + 1, 1) = (Val(ListBox2.Items(q).ToString) - 500000) / 10

                                    If Miman900Chk = False Then
                                        SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2))
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(j, 0)
                                                RenkabeDATAChk(1) = CadData(j, 1)
                                                RenkabeDATAChk(2) = CadData(j, 2)
                                                RenkabeDATAChk(3) = CadData(j, 3)
                                                RenkabeDATAChk(4) = CadData(j, 4)
                                                RenkabeDATAChk(5) = CadData(j, 8)
                                                RenkabeDATAChk(6) = CadData(j, 12)
                                                RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo 102
                                                End If
                                            Else
                                                GoTo 102
                                            End If
                                        End If
                                    End If

                                    ' Columns 4 and 5 use the same column-13-over-column-9 choice
                                    ' and the same rule for 30 as columns 2 and 3 above.
                                    If Val(CadData(j, 13)) > 5 Then
                                        KenkokuSetugo1(q + 1, 4) = CadData(j, 13)
                                    Else
                                        KenkokuSetugo1(q + 1, 4) = CadData(j, 9)
                                    End If
                                    If CadData(j, 10) = 30 Then
                                        KenkokuSetugo1(q + 1, 5) = CadData(j, 10) + CadData(j, 11)
                                    Else
                                        KenkokuSetugo1(q + 1, 5) = CadData(j, 10)
                                    End If
102:
                                    KenkokuSetugo1(q + 1, 15) = "有"

                                ElseIf (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And (CadData(j, 1) >= SinData(i, 1) - SakuzuGosa And CadData(j, 1) <= SinData(i, 1) + SakuzuGosa And (CadData(j, 2) >= (Val(ListBox2.Items(q).ToString) - 500000) / 10 - SakuzuGosa And CadData(j, 2) <= (Val(ListBox2.Items(q).ToString) - 500000) / 10 + SakuzuGosa) Or CadData(j, 3) >= SinData(i, 1) - SakuzuGosa And CadData(j, 3) <= SinData(i, 1) + SakuzuGosa And (CadData(j, 4) >= (Val(ListBox2.Items(q).ToString) - 500000) / 10 - SakuzuGosa And CadData(j, 4) <= (Val(ListBox2.Items(q).ToString) - 500000) / 10 + SakuzuGosa)) Then
                                    For k = 1 To SinCount
                                        If SinData(k, 0) = 2 And (SinData(k, 2) >= (Val(ListBox2.Items(q).ToString) - 500000) / 10 - SakuzuGosa And SinData(k, 2) <= (Val(ListBox2.Items(q).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo1(q + 1, 0) = SinData(k, 9)
                                            KenkokuSetugo1(q + 1, 20) = SinData(k, 18)
                                        End If
                                    Next
                                    KenkokuSetugo1(q + 1, 1) = (Val(ListBox2.Items(q).ToString) - 500000) / 10
                                    KenkokuSetugo1(q + 1, 15) = "有"

                                ElseIf CadData(j, 0) = 6 And (CadData(j, 1) >= SinData(i, 1) - SakuzuGosa And CadData(j, 1) <= SinData(i, 1) + SakuzuGosa) And (CadData(j, 2) >= (Val(ListBox2.Items(q).ToString) - 500000) / 10 - SakuzuGosa And CadData(j, 2) <= (Val(ListBox2.Items(q).ToString) - 500000) / 10 + SakuzuGosa) Then
                                    For k = 1 To SinCount
                                        If SinData(k, 0) = 2 And (SinData(k, 2) >= (Val(ListBox2.Items(q).ToString) - 500000) / 10 - SakuzuGosa And SinData(k, 2) <= (Val(ListBox2.Items(q).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo1(q + 1, 0) = SinData(k, 9)
                                            KenkokuSetugo1(q + 1, 20) = SinData(k, 18)
                                        End If
                                    Next
                                    KenkokuSetugo1(q + 1, 1) = (Val(ListBox2.Items(q).ToString) - 500000) / 10
                                    KenkokuSetugo1(q + 1, 15) = "有"

                                End If

                            ElseIf CadData(j, 8) = 2 Then
                                ' This half repeats the four cases above for column-8 value 2,
                                ' writing into KenkokuSetugo2 with the same columns, tolerance and
                                ' length rule.
                                If CadData(j, 0) = 4 And (CadData(j, 1) >= SinData(i, 1) - SakuzuGosa And CadData(j, 1) <= SinData(i, 1) + SakuzuGosa And CadData(j, 3) >= SinData(i, 1) - SakuzuGosa And CadData(j, 3) <= SinData(i, 1) + SakuzuGosa) And (CadData(j, 2) >= (Val(ListBox2.Items(q).ToString) - 500000) / 10 - SakuzuGosa And CadData(j, 2) <= (Val(ListBox2.Items(q).ToString) - 500000) / 10 + SakuzuGosa) Then
                                    For k = 1 To SinCount
                                        If SinData(k, 0) = 2 And (SinData(k, 2) >= (Val(ListBox2.Items(q).ToString) - 500000) / 10 - SakuzuGosa And SinData(k, 2) <= (Val(ListBox2.Items(q).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo2(q + 1, 0) = SinData(k, 9)
                                            KenkokuSetugo2(q + 1, 20) = SinData(k, 18)
                                        End If
                                    Next
                                    KenkokuSetugo2(q + 1, 1) = (Val(ListBox2.Items(q).ToString) - 500000) / 10

                                    If Miman900Chk = False Then
                                        SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2))
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(j, 0)
                                                RenkabeDATAChk(1) = CadData(j, 1)
                                                RenkabeDATAChk(2) = CadData(j, 2)
                                                RenkabeDATAChk(3) = CadData(j, 3)
                                                RenkabeDATAChk(4) = CadData(j, 4)
                                                RenkabeDATAChk(5) = CadData(j, 8)
                                                RenkabeDATAChk(6) = CadData(j, 12)
                                                RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo 103
                                                End If
                                            Else
                                                GoTo 103
                                            End If
                                        End If
                                    End If
                                    ' Size columns 2 and 3 of KenkokuSetugo2 use the same choice
                                    ' of column 13 over column 9 and the same rule for 30 as in
                                    ' the first table.
                                    If Val(CadData(j, 13)) > 5 Then
                                        KenkokuSetugo2(q + 1, 2) = CadData(j, 13)
                                    Else
                                        KenkokuSetugo2(q + 1, 2) = CadData(j, 9)
                                    End If
                                    If CadData(j, 10) = 30 Then
                                        KenkokuSetugo2(q + 1, 3) = CadData(j, 10) + CadData(j, 11)
                                    Else
                                        KenkokuSetugo2(q + 1, 3) = CadData(j, 10)
                                    End If
103:
                                    ' As in the first table, the flag follows the label, so short
                                    ' segments rejected by the Renkabe check are still marked.
                                    KenkokuSetugo2(q + 1, 15) = "有"
                                ElseIf (CadData(j, 0) = 4 And (CadData(j, 1) >= SinData(i, 1) - SakuzuGosa And CadData(j, 1) <= SinData(i, 1) + SakuzuGosa And CadData(j, 3) >= SinData(i, 1) - SakuzuGosa And CadData(j, 3) <= SinData(i, 1) + SakuzuGosa) And (CadData(j, 4) >= (Val(ListBox2.Items(q).ToString) - 500000) / 10 - SakuzuGosa And CadData(j, 4) <= (Val(ListBox2.Items(q).ToString) - 500000) / 10 + SakuzuGosa)) Then
                                    For k = 1 To SinCount
                                        If SinData(k, 0) = 2 And (SinData(k, 2) >= (Val(ListBox2.Items(q).ToString) - 500000) / 10 - SakuzuGosa And SinData(k, 2) <= (Val(ListBox2.Items(q).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo2(q + 1, 0) = SinData(k, 9)
                                            KenkokuSetugo2(q + 1, 20) = SinData(k, 18)
                                        End If
                                    Next
                                    KenkokuSetugo2(q + 1, 1) = (Val(ListBox2.Items(q).ToString) - 500000) / 10

                                    If Miman900Chk = False Then
                                        SumSyahen = Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 + (CadData(j, 4) - CadData(j, 2)) ^ 2))
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = True Then
                                                RenkabeDATAChk(0) = CadData(j, 0)
                                                RenkabeDATAChk(1) = CadData(j, 1)
                                                RenkabeDATAChk(2) = CadData(j, 2)
                                                RenkabeDATAChk(3) = CadData(j, 3)
                                                RenkabeDATAChk(4) = CadData(j, 4)
                                                RenkabeDATAChk(5) = CadData(j, 8)
                                                RenkabeDATAChk(6) = CadData(j, 12)
                                                RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo 104
                                                End If
                                            Else
                                                GoTo 104
                                            End If
                                        End If
                                    End If
                                    If Val(CadData(j, 13)) > 5 Then
                                        KenkokuSetugo2(q + 1, 4) = CadData(j, 13)
                                    Else
                                        KenkokuSetugo2(q + 1, 4) = CadData(j, 9)
                                    End If
                                    If CadData(j, 10) = 30 Then
                                        KenkokuSetugo2(q + 1, 5) = CadData(j, 10) + CadData(j, 11)
                                    Else
                                        KenkokuSetugo2(q + 1, 5) = CadData(j, 10)
                                    End If
104:
                                    KenkokuSetugo2(q + 1, 15) = "有"
                                ElseIf (CadData(j, 0) = 4 Or CadData(j, 0) = 41) And (CadData(j, 1) >= SinData(i, 1) - SakuzuGosa And CadData(j, 1) <= SinData(i, 1) + SakuzuGosa And (CadData(j, 2) >= (Val(ListBox2.Items(q).ToString) - 500000) / 10 - SakuzuGosa And CadData(j, 2) <= (Val(ListBox2.Items(q).ToString) - 500000) / 10 + SakuzuGosa) Or CadData(j, 3) >= SinData(i, 1) - SakuzuGosa And CadData(j, 3) <= SinData(i, 1) + SakuzuGosa And (CadData(j, 4) >= (Val(ListBox2.Items(q).ToString) - 500000) / 10 - SakuzuGosa And CadData(j, 4) <= (Val(ListBox2.Items(q).ToString) - 500000) / 10 + SakuzuGosa)) Then
                                    For k = 1 To SinCount
                                        If SinData(k, 0) = 2 And (SinData(k, 2) >= (Val(ListBox2.Items(q).ToString) - 500000) / 10 - SakuzuGosa And SinData(k, 2) <= (Val(ListBox2.Items(q).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo2(q + 1, 0) = SinData(k, 9)
                                            KenkokuSetugo2(q + 1, 20) = SinData(k, 18)
                                        End If
                                    Next
                                    KenkokuSetugo2(q + 1, 1) = (Val(ListBox2.Items(q).ToString) - 500000) / 10
                                    KenkokuSetugo2(q + 1, 15) = "有"
                                ElseIf CadData(j, 0) = 6 And (CadData(j, 1) >= SinData(i, 1) - SakuzuGosa And CadData(j, 1) <= SinData(i, 1) + SakuzuGosa) And (CadData(j, 2) >= (Val(ListBox2.Items(q).ToString) - 500000) / 10 - SakuzuGosa And CadData(j, 2) <= (Val(ListBox2.Items(q).ToString) - 500000) / 10 + SakuzuGosa) Then
                                    For k = 1 To SinCount
                                        If SinData(k, 0) = 2 And (SinData(k, 2) >= (Val(ListBox2.Items(q).ToString) - 500000) / 10 - SakuzuGosa And SinData(k, 2) <= (Val(ListBox2.Items(q).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo2(q + 1, 0) = SinData(k, 9)
                                            KenkokuSetugo2(q + 1, 20) = SinData(k, 18)
                                        End If
                                    Next
                                    KenkokuSetugo2(q + 1, 1) = (Val(ListBox2.Items(q).ToString) - 500000) / 10
                                    ' As in the first table, the point-only cases set the flag and
                                    ' column 1 without any size.
                                    KenkokuSetugo2(q + 1, 15) = "有"
                                End If

                            End If
                        End If
                    Next
                Next
            End If
        Next
100:
        ' The count is taken from SetugoTenY, not from the number of rows written here.
        KenkokuSetugoCount = SetugoTenY
    End Sub

End Class
