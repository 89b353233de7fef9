' Builds two joint tables for one selected axis line of the drawing, rebuilding them from scratch
' on each call. SetugouKeisan first collects the distinct positions where drawn segments of types
' 4, 41 and 6 meet that line, storing them in ListBox2 in an encoded form. It then walks those
' positions in list order and fills one row per position in KenkokuSetugo1 or KenkokuSetugo2,
' chosen by column 8 of the segment. The shared form fields CadData, SinData, SakuzuGosa,
' Miman900Chk, DFRenkabe and RenkabeDATAChk/Renkabe feed the work. SetugoKeisanAll and then
' SubBordHyo are called only after both tables and KenkokuSetugoCount are set.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "接合部表示"

    ''' <summary>
    ''' Works in two passes over the same selection rule, chosen by JikuHyoji: 1 selects type-2
    ''' SinData rows whose column 9 equals YTori, 2 selects type-1 rows whose column 9 equals XTori.
    ''' Pass one fills ListBox2 with positions; pass two uses each list index i as table row i+1.
    ''' Because both passes use identical conditions, every row written in pass two matches a list
    ''' entry from pass one. With no matching SinData row, the list stays empty, the count becomes 0
    ''' and the two follow-up calls still run.
    ''' </summary>
    Private Sub SetugouKeisan()
        ' Shared counter: it clears the tables, drives the duplicate scans in pass one, and in
        ' pass two its value i picks both the ListBox2 entry and the table row i+1.
        Dim i As Integer

        ' Both tables must hold at least 54 rows by 27 columns. Pass two only writes rows and
        ' columns that a segment matches, so without this reset values from an earlier selection
        ' would survive in untouched cells. Row 0 is cleared but never written below.
        For i = 0 To 53
            For j As Integer = 0 To 26
                KenkokuSetugo1(i, j) = 0
                KenkokuSetugo2(i, j) = 0
            Next
        Next

        ' ListBox2 serves as the ordered position list for this call; its item count later becomes
        ' KenkokuSetugoCount, so it must start empty.
        ListBox2.Items.Clear()

        ' Pass one: gathers the distinct positions along the selected line. No table cell is
        ' written here.
        For itar As Integer = 1 To SinCount

            ' For JikuHyoji 1 the selected row's column 2 is the value compared against segment Y
            ' coordinates. CadData columns 1 and 2 are the start point and columns 3 and 4 the end
            ' point, as the length formula below shows.
            If JikuHyoji = 1 And SinData(itar, 0) = 2 And SinData(itar, 9) = YTori Then
                ' Only segment types 4, 41 and 6 take part; every other CadData type is ignored in
                ' both passes.
                For k As Integer = 1 To LineCount
                    If CadData(k, 0) = 4 Or CadData(k, 0) = 41 Or CadData(k, 0) = 6 Then
                        ' The start point lies on the line when its Y is within SakuzuGosa either
                        ' side, both ends inclusive. With line Y 3640 and tolerance 1, any Y from
                        ' 3639 to 3641 qualifies.
                        If CadData(k, 2) >= SinData(itar, 2) - SakuzuGosa And CadData(k, 2) <= SinData(itar, 2) + SakuzuGosa Then
                            ' Stays 0 unless some existing entry already lies within tolerance of
                            ' this X. The scan does not stop early, so the flag only tells whether
                            ' at least one near match exists.
                            Dim sockchk As Integer = 0
                            For i = 0 To ListBox2.Items.Count - 1
                                ' Decodes a list entry back to a coordinate: 518200 minus 500000
                                ' is 18200, divided by 10 is 1820. Val reads the item text, so the
                                ' entry must remain numeric text.
                                If (Val(ListBox2.Items(i).ToString) - 500000) / 10 >= CadData(k, 1) - SakuzuGosa And (Val(ListBox2.Items(i).ToString) - 500000) / 10 <= CadData(k, 1) + SakuzuGosa Then
                                    sockchk = 1
                                End If
                            Next
                            ' Adds the position only when no existing entry is within tolerance.
                            ' With 1820 already listed and SakuzuGosa 1, a new X of 1820.5 is
                            ' dropped as a duplicate.
                            If sockchk = 0 Then
                                ' Encodes X as X*10+500000, keeping one decimal digit. An X of
                                ' 1820 becomes 518200, and any X above -50000 gives a positive
                                ' value.
                                ListBox2.Items.Add((CadData(k, 1) * 10) + 500000)
                            End If
                        End If
                        ' Only types 4 and 41 have their end point tested; type 6 is matched by
                        ' its start point alone, here and in pass two.
                        If (CadData(k, 0) = 4 Or CadData(k, 0) = 41) And CadData(k, 4) >= SinData(itar, 2) - SakuzuGosa And CadData(k, 4) <= SinData(itar, 2) + SakuzuGosa Then
                            Dim sockchk As Integer = 0
                            For i = 0 To ListBox2.Items.Count - 1
                                If (Val(ListBox2.Items(i).ToString) - 500000) / 10 >= CadData(k, 3) - SakuzuGosa And (Val(ListBox2.Items(i).ToString) - 500000) / 10 <= CadData(k, 3) + SakuzuGosa Then
                                    sockchk = 1
                                End If
                            Next
                            If sockchk = 0 Then
                                ' Adds the end point's X with the same encoding once its Y lies on
                                ' the line and no near duplicate exists.
                                ListBox2.Items.Add((CadData(k, 3) * 10) + 500000)
                            End If
                        End If
                    End If
                Next
            ElseIf JikuHyoji = 2 And SinData(itar, 0) = 1 And SinData(itar, 9) = XTori Then
                ' Mirror of the JikuHyoji 1 case: the selected row's column 1 is matched against
                ' segment X coordinates, and the Y of the matching point is collected.
                For k As Integer = 1 To LineCount
                    If CadData(k, 0) = 4 Or CadData(k, 0) = 41 Or CadData(k, 0) = 6 Then
                        ' Start X on the line within tolerance; the start Y (column 2) becomes the
                        ' candidate position.
                        If CadData(k, 1) >= SinData(itar, 1) - SakuzuGosa And CadData(k, 1) <= SinData(itar, 1) + SakuzuGosa Then
                            Dim sockchk As Integer = 0
                            For i = 0 To ListBox2.Items.Count - 1
                                ' The same decode and tolerance test, now against the start
                                ' point's Y.
                                If (Val(ListBox2.Items(i).ToString) - 500000) / 10 >= CadData(k, 2) - SakuzuGosa And (Val(ListBox2.Items(i).ToString) - 500000) / 10 <= CadData(k, 2) + SakuzuGosa Then
                                    sockchk = 1
                                End If
                            Next
                            If sockchk = 0 Then
                                ' Encodes the start Y the same way: a Y of 910 becomes 509100.
                                ListBox2.Items.Add((CadData(k, 2) * 10) + 500000)
                            End If
                        End If
                        ' For types 4 and 41, an end X on the line contributes the end point's Y
                        ' (column 4).
                        If (CadData(k, 0) = 4 Or CadData(k, 0) = 41) And CadData(k, 3) >= SinData(itar, 1) - SakuzuGosa And CadData(k, 3) <= SinData(itar, 1) + SakuzuGosa Then
                            Dim sockchk As Integer = 0
                            For i = 0 To ListBox2.Items.Count - 1
                                If (Val(ListBox2.Items(i).ToString) - 500000) / 10 >= CadData(k, 4) - SakuzuGosa And (Val(ListBox2.Items(i).ToString) - 500000) / 10 <= CadData(k, 4) + SakuzuGosa Then
                                    sockchk = 1
                                End If
                            Next
                            If sockchk = 0 Then
                                ' Adds the encoded end Y when no near match exists.
                                ListBox2.Items.Add((CadData(k, 4) * 10) + 500000)
                            End If
                        End If
                    End If
                Next
            End If
        Next

        ' Pass two: for each selected line, each listed position and each segment, fills the row
        ' for that position. Later matches overwrite earlier ones in the same row and column, so
        ' the last matching segment in CadData order wins.
        For itar As Integer = 1 To SinCount

            ' Same selection rule as pass one, so ListBox2 indexes line up with the rows written
            ' here.
            If JikuHyoji = 1 And SinData(itar, 0) = 2 And SinData(itar, 9) = YTori Then
                ' List index i maps to table row i+1, giving rows 1 to 50 at most because of the
                ' exit below.
                For i = 0 To ListBox2.Items.Count - 1
                    For k As Integer = 1 To LineCount
                        ' Column 8 decides the target table: 1 writes KenkokuSetugo1, 2 writes
                        ' KenkokuSetugo2, and any other value leaves the segment out of both
                        ' tables.
                        If CadData(k, 0) = 4 Or CadData(k, 0) = 41 Or CadData(k, 0) = 6 Then
                            If CadData(k, 8) = 1 Then
                                ' First case: a type 4 segment lying along the line (both Y values
                                ' within tolerance) whose start X is this position. Its row gets
                                ' the left-side data in columns 2 and 3.
                                If CadData(k, 0) = 4 And (CadData(k, 2) >= SinData(itar, 2) - SakuzuGosa And CadData(k, 2) <= SinData(itar, 2) + SakuzuGosa) And (CadData(k, 4) >= SinData(itar, 2) - SakuzuGosa And CadData(k, 4) <= SinData(itar, 2) + SakuzuGosa) And CadData(k, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa Then
                                    ' Finds the crossing type-1 SinData row at this X and copies
                                    ' its column 9 into column 0 and its column 18 into column 20.
                                    ' If several rows match, the last one wins; if none match,
                                    ' earlier values stay, 0 after the reset.
                                    For j As Integer = 1 To SinCount
                                        If SinData(j, 0) = 1 And (SinData(j, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And SinData(j, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo1(i + 1, 0) = SinData(j, 9)
                                            KenkokuSetugo1(i + 1, 20) = SinData(j, 18) 'All関連で追加
                                        End If
                                    Next
                                    ' Column 1 holds the decoded position and column 16 the
                                    ' selected line's own coordinate, so each row records both
                                    ' coordinates of the joint.
                                    KenkokuSetugo1(i + 1, 1) = (Val(ListBox2.Items(i).ToString) - 500000) / 10
                                    KenkokuSetugo1(i + 1, 16) = SinData(itar, 2)

                                    ' When Miman900Chk is False, short segments may skip columns 2
                                    ' and 3. When it is True every matching segment writes them.
                                    If Miman900Chk = False Then
                                        ' Fix truncates the Euclidean length toward zero. From
                                        ' (0,0) to (600,800) gives 1000 and the data is written;
                                        ' from (0,0) to (450,600) gives 750, which is below 899.
                                        SumSyahen = Fix(Math.Sqrt((CadData(k, 3) - CadData(k, 1)) ^ 2 + (CadData(k, 4) - CadData(k, 2)) ^ 2))
                                        If SumSyahen < 899 Then
                                            ' With DFRenkabe False, a short segment goes straight
                                            ' to the marker, leaving columns 2 and 3 as they were.
                                            If DFRenkabe = False Then
                                                GoTo jump1
                                            Else
                                                ' Hands the segment to RenkabeChk through the shared
                                                ' array: type, start X, start Y, end X, end Y,
                                                ' column 8, then column 12, in that slot order.
                                                RenkabeDATAChk(0) = CadData(k, 0)
                                                RenkabeDATAChk(1) = CadData(k, 1)
                                                RenkabeDATAChk(2) = CadData(k, 2)
                                                RenkabeDATAChk(3) = CadData(k, 3)
                                                RenkabeDATAChk(4) = CadData(k, 4)
                                                RenkabeDATAChk(5) = CadData(k, 8)
                                                RenkabeDATAChk(6) = CadData(k, 12) 'All関連で追加
                                                ' RenkabeChk reports through the Renkabe field; only
                                                ' a True result lets a short segment write its data.
                                                RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo jump1
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' Val forces a numeric comparison, so the larger of columns 13
                                    ' and 9 is stored even if they hold text. With 12 and 9,
                                    ' column 13 wins.
                                    If Val(CadData(k, 13)) > Val(CadData(k, 9)) Then
                                        KenkokuSetugo1(i + 1, 2) = CadData(k, 13)
                                    Else
                                        KenkokuSetugo1(i + 1, 2) = CadData(k, 9)
                                    End If

                                    ' When column 10 equals exactly 30, column 11 is added to it;
                                    ' any other value is copied unchanged.
                                    If CadData(k, 10) = 30 Then
                                        KenkokuSetugo1(i + 1, 3) = CadData(k, 10) + CadData(k, 11)
                                    Else
                                        KenkokuSetugo1(i + 1, 3) = CadData(k, 10)
                                    End If
' Every skip path lands here, so the row is still marked "有" (present) even when columns 2 and 3
' were not written.
jump1:
                                    KenkokuSetugo1(i + 1, 15) = "有"
                                ElseIf CadData(k, 0) = 4 And (CadData(k, 2) >= SinData(itar, 2) - SakuzuGosa And CadData(k, 2) <= SinData(itar, 2) + SakuzuGosa) And (CadData(k, 4) >= SinData(itar, 2) - SakuzuGosa And CadData(k, 4) <= SinData(itar, 2) + SakuzuGosa) And CadData(k, 3) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 3) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa Then
                                    ' Same crossing-line lookup as the first case, filling columns
                                    ' 0 and 20.
                                    For j As Integer = 1 To SinCount
                                        If SinData(j, 0) = 1 And (SinData(j, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And SinData(j, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo1(i + 1, 0) = SinData(j, 9)
                                            KenkokuSetugo1(i + 1, 20) = SinData(j, 18) 'All関連で追加
                                        End If
                                    Next
                                    ' Columns 1 and 16 are written before the length check, so
                                    ' they are set even for skipped short segments.
                                    KenkokuSetugo1(i + 1, 1) = (Val(ListBox2.Items(i).ToString) - 500000) / 10
                                    KenkokuSetugo1(i + 1, 16) = SinData(itar, 2)

                                    ' The same length rule applies to the end-point case; a
                                    ' zero-length segment whose start and end share a position is
                                    ' caught by the first case only, because the ElseIf chain
                                    ' stops there.
                                    If Miman900Chk = False Then
                                        SumSyahen = Fix(Math.Sqrt((CadData(k, 3) - CadData(k, 1)) ^ 2 + (CadData(k, 4) - CadData(k, 2)) ^ 2))
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = False Then
                                                GoTo jump2
                                            Else
                                                RenkabeDATAChk(0) = CadData(k, 0)
                                                RenkabeDATAChk(1) = CadData(k, 1)
                                                RenkabeDATAChk(2) = CadData(k, 2)
                                                RenkabeDATAChk(3) = CadData(k, 3)
                                                RenkabeDATAChk(4) = CadData(k, 4)
                                                RenkabeDATAChk(5) = CadData(k, 8)
                                                RenkabeDATAChk(6) = CadData(k, 12) 'All 関連で追加
                                                ' As above, the decision for a short segment rests
                                                ' on Renkabe after this call.
                                                RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo jump2
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' The larger of columns 13 and 9 by Val goes to column 4, the
                                    ' end-side counterpart of column 2.
                                    If Val(CadData(k, 13)) > Val(CadData(k, 9)) Then
                                        KenkokuSetugo1(i + 1, 4) = CadData(k, 13)
                                    Else
                                        KenkokuSetugo1(i + 1, 4) = CadData(k, 9)
                                    End If

                                    ' Column 5 mirrors column 3: column 10, with column 11 added
                                    ' only when column 10 is 30.
                                    If CadData(k, 10) = 30 Then
                                        KenkokuSetugo1(i + 1, 5) = CadData(k, 10) + CadData(k, 11)
                                    Else
                                        KenkokuSetugo1(i + 1, 5) = CadData(k, 10)
                                    End If
' Skip target for the end-point case; the presence marker is written either way.
jump2:
                                    KenkokuSetugo1(i + 1, 15) = "有"
                                ElseIf (CadData(k, 0) = 4 Or CadData(k, 0) = 41) And ((CadData(k, 2) >= SinData(itar, 2) - SakuzuGosa And CadData(k, 2) <= SinData(itar, 2) + SakuzuGosa And CadData(k, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa) Or (CadData(k, 4) >= SinData(itar, 2) - SakuzuGosa And CadData(k, 4) <= SinData(itar, 2) + SakuzuGosa And CadData(k, 3) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 3) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa)) Then
                                    ' Same crossing-line lookup for columns 0 and 20.
                                    For j As Integer = 1 To SinCount
                                        If SinData(j, 0) = 1 And (SinData(j, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And SinData(j, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo1(i + 1, 0) = SinData(j, 9)
                                            KenkokuSetugo1(i + 1, 20) = SinData(j, 18) 'All 関連で追加
                                        End If
                                    Next
                                    ' Only columns 1, 16 and the marker follow; any columns 2 to 5
                                    ' set by an earlier segment for this row are kept.
                                    KenkokuSetugo1(i + 1, 1) = (Val(ListBox2.Items(i).ToString) - 500000) / 10
                                    KenkokuSetugo1(i + 1, 16) = SinData(itar, 2)

                                    KenkokuSetugo1(i + 1, 15) = "有"
                                ElseIf CadData(k, 0) = 6 And (CadData(k, 2) >= SinData(itar, 2) - SakuzuGosa And CadData(k, 2) <= SinData(itar, 2) + SakuzuGosa) And CadData(k, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa Then
                                    ' Same crossing-line lookup for type 6 points.
                                    For j As Integer = 1 To SinCount
                                        If SinData(j, 0) = 1 And (SinData(j, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And SinData(j, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo1(i + 1, 0) = SinData(j, 9)
                                            KenkokuSetugo1(i + 1, 20) = SinData(j, 18) 'All 関連で追加
                                        End If
                                    Next
                                    ' Type 6 rows, like the third case, record position, line
                                    ' coordinate and the marker only.
                                    KenkokuSetugo1(i + 1, 1) = (Val(ListBox2.Items(i).ToString) - 500000) / 10
                                    KenkokuSetugo1(i + 1, 16) = SinData(itar, 2)
                                    KenkokuSetugo1(i + 1, 15) = "有"
                                End If
                            ElseIf CadData(k, 8) = 2 Then
                                ' First case for KenkokuSetugo2: along-line type 4 segment
                                ' starting at this position.
                                If CadData(k, 0) = 4 And (CadData(k, 2) >= SinData(itar, 2) - SakuzuGosa And CadData(k, 2) <= SinData(itar, 2) + SakuzuGosa) And (CadData(k, 4) >= SinData(itar, 2) - SakuzuGosa And CadData(k, 4) <= SinData(itar, 2) + SakuzuGosa) And CadData(k, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa Then
                                    ' Crossing-line lookup writing KenkokuSetugo2 columns 0 and
                                    ' 20.
                                    For j As Integer = 1 To SinCount
                                        If SinData(j, 0) = 1 And (SinData(j, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And SinData(j, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo2(i + 1, 0) = SinData(j, 9)
                                            KenkokuSetugo2(i + 1, 20) = SinData(j, 18) 'All 関連で追加
                                        End If
                                    Next
                                    KenkokuSetugo2(i + 1, 1) = (Val(ListBox2.Items(i).ToString) - 500000) / 10
                                    KenkokuSetugo2(i + 1, 16) = SinData(itar, 2)

                                    ' Same short-segment rule: below a truncated length of 899,
                                    ' columns 2 and 3 need DFRenkabe True and a True Renkabe.
                                    If Miman900Chk = False Then
                                        SumSyahen = Fix(Math.Sqrt((CadData(k, 3) - CadData(k, 1)) ^ 2 + (CadData(k, 4) - CadData(k, 2)) ^ 2))
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = False Then
                                                GoTo jump3
                                            Else
                                                RenkabeDATAChk(0) = CadData(k, 0)
                                                RenkabeDATAChk(1) = CadData(k, 1)
                                                RenkabeDATAChk(2) = CadData(k, 2)
                                                RenkabeDATAChk(3) = CadData(k, 3)
                                                RenkabeDATAChk(4) = CadData(k, 4)
                                                RenkabeDATAChk(5) = CadData(k, 8)
                                                RenkabeDATAChk(6) = CadData(k, 12) 'All 関連で追加
                                                ' RenkabeChk reads the seven slots just filled; they
                                                ' are overwritten for each short segment checked.
                                                RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo jump3
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' Column 2 of KenkokuSetugo2 takes the numerically larger of
                                    ' columns 13 and 9.
                                    If Val(CadData(k, 13)) > Val(CadData(k, 9)) Then
                                        KenkokuSetugo2(i + 1, 2) = CadData(k, 13)
                                    Else
                                        KenkokuSetugo2(i + 1, 2) = CadData(k, 9)
                                    End If
                                    ' Column 3 adds column 11 only when column 10 is exactly 30.
                                    If CadData(k, 10) = 30 Then
                                        KenkokuSetugo2(i + 1, 3) = CadData(k, 10) + CadData(k, 11)
                                    Else
                                        KenkokuSetugo2(i + 1, 3) = CadData(k, 10)
                                    End If
' Skip target; the row is still marked present.
jump3:
                                    KenkokuSetugo2(i + 1, 15) = "有"
                                ElseIf CadData(k, 0) = 4 And (CadData(k, 2) >= SinData(itar, 2) - SakuzuGosa And CadData(k, 2) <= SinData(itar, 2) + SakuzuGosa) And (CadData(k, 4) >= SinData(itar, 2) - SakuzuGosa And CadData(k, 4) <= SinData(itar, 2) + SakuzuGosa) And CadData(k, 3) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 3) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa Then
                                    For j As Integer = 1 To SinCount
                                        If SinData(j, 0) = 1 And (SinData(j, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And SinData(j, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo2(i + 1, 0) = SinData(j, 9)
                                            KenkokuSetugo2(i + 1, 20) = SinData(j, 18) 'All 関連で追加
                                        End If
                                    Next
                                    KenkokuSetugo2(i + 1, 1) = (Val(ListBox2.Items(i).ToString) - 500000) / 10
                                    KenkokuSetugo2(i + 1, 16) = SinData(itar, 2)

                                    ' End-point case with the same length rule.
                                    If Miman900Chk = False Then
                                        SumSyahen = Fix(Math.Sqrt((CadData(k, 3) - CadData(k, 1)) ^ 2 + (CadData(k, 4) - CadData(k, 2)) ^ 2))
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = False Then
                                                GoTo jump4
                                            Else
                                                RenkabeDATAChk(0) = CadData(k, 0)
                                                RenkabeDATAChk(1) = CadData(k, 1)
                                                RenkabeDATAChk(2) = CadData(k, 2)
                                                RenkabeDATAChk(3) = CadData(k, 3)
                                                RenkabeDATAChk(4) = CadData(k, 4)
                                                RenkabeDATAChk(5) = CadData(k, 8)
                                                RenkabeDATAChk(6) = CadData(k, 12) 'All 関連で追加
                                                ' Result again taken from Renkabe.
                                                RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo jump4
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' Column 4 gets the larger of columns 13 and 9 by Val.
                                    If Val(CadData(k, 13)) > Val(CadData(k, 9)) Then
                                        KenkokuSetugo2(i + 1, 4) = CadData(k, 13)
                                    Else
                                        KenkokuSetugo2(i + 1, 4) = CadData(k, 9)
                                    End If
                                    ' Column 5 follows the column 10 and 11 rule.
                                    If CadData(k, 10) = 30 Then
                                        KenkokuSetugo2(i + 1, 5) = CadData(k, 10) + CadData(k, 11)
                                    Else
                                        KenkokuSetugo2(i + 1, 5) = CadData(k, 10)
                                    End If
' Skip target for the KenkokuSetugo2 end-point case.
jump4:
                                    KenkokuSetugo2(i + 1, 15) = "有"
                                ElseIf (CadData(k, 0) = 4 Or CadData(k, 0) = 41) And ((CadData(k, 2) >= SinData(itar, 2) - SakuzuGosa And CadData(k, 2) <= SinData(itar, 2) + SakuzuGosa And CadData(k, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa) Or (CadData(k, 4) >= SinData(itar, 2) - SakuzuGosa And CadData(k, 4) <= SinData(itar, 2) + SakuzuGosa And CadData(k, 3) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 3) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa)) Then
                                    For j As Integer = 1 To SinCount
                                        If SinData(j, 0) = 1 And (SinData(j, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And SinData(j, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo2(i + 1, 0) = SinData(j, 9)
                                            KenkokuSetugo2(i + 1, 20) = SinData(j, 18) 'All 関連で追加
                                        End If
                                    Next
                                    ' Writes position, line coordinate and marker without touching
                                    ' columns 2 to 5.
                                    KenkokuSetugo2(i + 1, 1) = (Val(ListBox2.Items(i).ToString) - 500000) / 10
                                    KenkokuSetugo2(i + 1, 16) = SinData(itar, 2)
                                    KenkokuSetugo2(i + 1, 15) = "有"
                                ElseIf CadData(k, 0) = 6 And (CadData(k, 2) >= SinData(itar, 2) - SakuzuGosa And CadData(k, 2) <= SinData(itar, 2) + SakuzuGosa) And CadData(k, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa Then
                                    For j As Integer = 1 To SinCount
                                        If SinData(j, 0) = 1 And (SinData(j, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And SinData(j, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo2(i + 1, 0) = SinData(j, 9)
                                            KenkokuSetugo2(i + 1, 20) = SinData(j, 18) 'All 関連で追加
                                        End If
                                    Next
                                    ' Type 6 rows record position, line coordinate and marker
                                    ' only.
                                    KenkokuSetugo2(i + 1, 1) = (Val(ListBox2.Items(i).ToString) - 500000) / 10
                                    KenkokuSetugo2(i + 1, 16) = SinData(itar, 2)
                                    KenkokuSetugo2(i + 1, 15) = "有"
                                End If
                            End If
                        End If
                    Next
                    ' After the 50th position (index 49) the jump leaves both loops and the outer
                    ' SinData loop, so further positions and any later matching SinData rows are
                    ' not processed. Row numbers therefore never exceed 50.
                    If i = 49 Then GoTo jump9
                Next
            ElseIf JikuHyoji = 2 And SinData(itar, 0) = 1 And SinData(itar, 9) = XTori Then
                ' JikuHyoji 2 version of pass two: positions are Y values along a line fixed in X.
                For i = 0 To ListBox2.Items.Count - 1
                    For k As Integer = 1 To LineCount
                        If CadData(k, 0) = 4 Or CadData(k, 0) = 41 Or CadData(k, 0) = 6 Then
                            ' Column 8 again picks KenkokuSetugo1 for 1 and KenkokuSetugo2 for 2.
                            If CadData(k, 8) = 1 Then
                                ' First case: type 4 segment with both X values within tolerance
                                ' of the line and start Y at this position.
                                If CadData(k, 0) = 4 And (CadData(k, 1) >= SinData(itar, 1) - SakuzuGosa And CadData(k, 1) <= SinData(itar, 1) + SakuzuGosa) And (CadData(k, 3) >= SinData(itar, 1) - SakuzuGosa And CadData(k, 3) <= SinData(itar, 1) + SakuzuGosa) And CadData(k, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa Then
                                    For j As Integer = 1 To SinCount
                                        ' The crossing line is looked up among type-2 SinData rows
                                        ' by their column 2 value, the reverse of the JikuHyoji 1
                                        ' lookup.
                                        If SinData(j, 0) = 2 And (SinData(j, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And SinData(j, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo1(i + 1, 0) = SinData(j, 9)
                                            KenkokuSetugo1(i + 1, 20) = SinData(j, 18) 'All 関連で追加
                                        End If
                                    Next
                                    KenkokuSetugo1(i + 1, 1) = (Val(ListBox2.Items(i).ToString) - 500000) / 10
                                    ' Column 16 takes the line's X from column 1 here instead of a
                                    ' Y.
                                    KenkokuSetugo1(i + 1, 16) = SinData(itar, 1)

                                    ' The length rule is identical to the other axis; the formula
                                    ' does not depend on direction.
                                    If Miman900Chk = False Then
                                        ' Segment length is computed from both coordinate
                                        ' differences, so a vertical segment from Y 0 to Y 910
                                        ' gives 910 and passes.
                                        SumSyahen = Fix(Math.Sqrt((CadData(k, 3) - CadData(k, 1)) ^ 2 + (CadData(k, 4) - CadData(k, 2)) ^ 2))
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = False Then
                                                GoTo jump5
                                            Else
                                                RenkabeDATAChk(0) = CadData(k, 0)
                                                RenkabeDATAChk(1) = CadData(k, 1)
                                                RenkabeDATAChk(2) = CadData(k, 2)
                                                RenkabeDATAChk(3) = CadData(k, 3)
                                                RenkabeDATAChk(4) = CadData(k, 4)
                                                RenkabeDATAChk(5) = CadData(k, 8)
                                                RenkabeDATAChk(6) = CadData(k, 12) 'All 関連で追加
                                                ' Short segments depend on RenkabeChk setting
                                                ' Renkabe True.
                                                RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo jump5
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' Column 2 takes the numerically larger of columns 13 and 9.
                                    If Val(CadData(k, 13)) > Val(CadData(k, 9)) Then
                                        KenkokuSetugo1(i + 1, 2) = CadData(k, 13)
                                    Else
                                        KenkokuSetugo1(i + 1, 2) = CadData(k, 9)
                                    End If
                                    ' Column 3 adds column 11 only when column 10 is 30.
                                    If CadData(k, 10) = 30 Then
                                        KenkokuSetugo1(i + 1, 3) = CadData(k, 10) + CadData(k, 11)
                                    Else
                                        KenkokuSetugo1(i + 1, 3) = CadData(k, 10)
                                    End If
' Skip target; the marker is still written.
jump5:
                                    KenkokuSetugo1(i + 1, 15) = "有"
                                ElseIf CadData(k, 0) = 4 And (CadData(k, 1) >= SinData(itar, 1) - SakuzuGosa And CadData(k, 1) <= SinData(itar, 1) + SakuzuGosa) And (CadData(k, 3) >= SinData(itar, 1) - SakuzuGosa And CadData(k, 3) <= SinData(itar, 1) + SakuzuGosa) And CadData(k, 4) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 4) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa Then
                                    For j As Integer = 1 To SinCount
                                        If SinData(j, 0) = 2 And (SinData(j, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And SinData(j, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo1(i + 1, 0) = SinData(j, 9)
                                            KenkokuSetugo1(i + 1, 20) = SinData(j, 18) 'All 関連で追加
                                        End If
                                    Next
                                    KenkokuSetugo1(i + 1, 1) = (Val(ListBox2.Items(i).ToString) - 500000) / 10
                                    KenkokuSetugo1(i + 1, 16) = SinData(itar, 1)

                                    ' Same length rule for the end-point case.
                                    If Miman900Chk = False Then
                                        SumSyahen = Fix(Math.Sqrt((CadData(k, 3) - CadData(k, 1)) ^ 2 + (CadData(k, 4) - CadData(k, 2)) ^ 2))
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = False Then
                                                GoTo jump6
                                            Else
                                                RenkabeDATAChk(0) = CadData(k, 0)
                                                RenkabeDATAChk(1) = CadData(k, 1)
                                                RenkabeDATAChk(2) = CadData(k, 2)
                                                RenkabeDATAChk(3) = CadData(k, 3)
                                                RenkabeDATAChk(4) = CadData(k, 4)
                                                RenkabeDATAChk(5) = CadData(k, 8)
                                                RenkabeDATAChk(6) = CadData(k, 12) 'All 関連で追加
                                                ' Decision again read from Renkabe.
                                                RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo jump6
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' Column 4 takes the larger of columns 13 and 9 by Val.
                                    If Val(CadData(k, 13)) > Val(CadData(k, 9)) Then
                                        KenkokuSetugo1(i + 1, 4) = CadData(k, 13)
                                    Else
                                        KenkokuSetugo1(i + 1, 4) = CadData(k, 9)
                                    End If
                                    ' Column 5 follows the 30 rule on column 10.
                                    If CadData(k, 10) = 30 Then
                                        KenkokuSetugo1(i + 1, 5) = CadData(k, 10) + CadData(k, 11)
                                    Else
                                        KenkokuSetugo1(i + 1, 5) = CadData(k, 10)
                                    End If
' Skip target for the end-point case.
jump6:
                                    KenkokuSetugo1(i + 1, 15) = "有"
                                ElseIf (CadData(k, 0) = 4 Or CadData(k, 0) = 41) And ((CadData(k, 1) >= SinData(itar, 1) - SakuzuGosa And CadData(k, 1) <= SinData(itar, 1) + SakuzuGosa And CadData(k, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa) Or (CadData(k, 3) >= SinData(itar, 1) - SakuzuGosa And CadData(k, 3) <= SinData(itar, 1) + SakuzuGosa And CadData(k, 4) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 4) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa)) Then
                                    For j As Integer = 1 To SinCount
                                        If SinData(j, 0) = 2 And (SinData(j, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And SinData(j, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo1(i + 1, 0) = SinData(j, 9)
                                            KenkokuSetugo1(i + 1, 20) = SinData(j, 18) 'All 関連で追加
                                        End If
                                    Next
                                    ' No length check and no columns 2 to 5 for this case.
                                    KenkokuSetugo1(i + 1, 1) = (Val(ListBox2.Items(i).ToString) - 500000) / 10
                                    KenkokuSetugo1(i + 1, 16) = SinData(itar, 1)
                                    KenkokuSetugo1(i + 1, 15) = "有"
                                ElseIf CadData(k, 0) = 6 And (CadData(k, 1) >= SinData(itar, 1) - SakuzuGosa And CadData(k, 1) <= SinData(itar, 1) + SakuzuGosa) And CadData(k, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa Then
                                    For j As Integer = 1 To SinCount
                                        If SinData(j, 0) = 2 And (SinData(j, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And SinData(j, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo1(i + 1, 0) = SinData(j, 9)
                                            KenkokuSetugo1(i + 1, 20) = SinData(j, 18) 'All 関連で追加
                                        End If
                                    Next
                                    ' Type 6 rows record position, line coordinate and marker
                                    ' only.
                                    KenkokuSetugo1(i + 1, 1) = (Val(ListBox2.Items(i).ToString) - 500000) / 10
                                    KenkokuSetugo1(i + 1, 16) = SinData(itar, 1)
                                    KenkokuSetugo1(i + 1, 15) = "有"
                                End If
                            ElseIf CadData(k, 8) = 2 Then
                                ' First case for KenkokuSetugo2 along a line fixed in X: start Y
                                ' at this position.
                                If CadData(k, 0) = 4 And (CadData(k, 1) >= SinData(itar, 1) - SakuzuGosa And CadData(k, 1) <= SinData(itar, 1) + SakuzuGosa) And (CadData(k, 3) >= SinData(itar, 1) - SakuzuGosa And CadData(k, 3) <= SinData(itar, 1) + SakuzuGosa) And CadData(k, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa Then
                                    ' Crossing type-2 row lookup for columns 0 and 20.
                                    For j As Integer = 1 To SinCount
                                        If SinData(j, 0) = 2 And (SinData(j, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And SinData(j, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo2(i + 1, 0) = SinData(j, 9)
                                            KenkokuSetugo2(i + 1, 20) = SinData(j, 18) 'All 関連で追加
                                        End If
                                    Next
                                    KenkokuSetugo2(i + 1, 1) = (Val(ListBox2.Items(i).ToString) - 500000) / 10
                                    KenkokuSetugo2(i + 1, 16) = SinData(itar, 1)

                                    ' Short-segment rule as in every other along-line case.
                                    If Miman900Chk = False Then
                                        SumSyahen = Fix(Math.Sqrt((CadData(k, 3) - CadData(k, 1)) ^ 2 + (CadData(k, 4) - CadData(k, 2)) ^ 2))
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = False Then
                                                GoTo jump7
                                            Else
                                                RenkabeDATAChk(0) = CadData(k, 0)
                                                RenkabeDATAChk(1) = CadData(k, 1)
                                                RenkabeDATAChk(2) = CadData(k, 2)
                                                RenkabeDATAChk(3) = CadData(k, 3)
                                                RenkabeDATAChk(4) = CadData(k, 4)
                                                RenkabeDATAChk(5) = CadData(k, 8)
                                                RenkabeDATAChk(6) = CadData(k, 12) ' All 関連で追加
                                                ' RenkabeChk sees this segment's seven values.
                                                RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo jump7
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' Column 2 is the larger of columns 13 and 9 by Val.
                                    If Val(CadData(k, 13)) > Val(CadData(k, 9)) Then
                                        KenkokuSetugo2(i + 1, 2) = CadData(k, 13)
                                    Else
                                        KenkokuSetugo2(i + 1, 2) = CadData(k, 9)
                                    End If
                                    ' Column 3 adds column 11 only when column 10 is 30.
                                    If CadData(k, 10) = 30 Then
                                        KenkokuSetugo2(i + 1, 3) = CadData(k, 10) + CadData(k, 11)
                                    Else
                                        KenkokuSetugo2(i + 1, 3) = CadData(k, 10)
                                    End If
' Skip target; the row is still marked present.
jump7:
                                    KenkokuSetugo2(i + 1, 15) = "有"
                                ElseIf CadData(k, 0) = 4 And (CadData(k, 1) >= SinData(itar, 1) - SakuzuGosa And CadData(k, 1) <= SinData(itar, 1) + SakuzuGosa) And (CadData(k, 3) >= SinData(itar, 1) - SakuzuGosa And CadData(k, 3) <= SinData(itar, 1) + SakuzuGosa) And CadData(k, 4) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 4) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa Then
                                    For j As Integer = 1 To SinCount
                                        If SinData(j, 0) = 2 And (SinData(j, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And SinData(j, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo2(i + 1, 0) = SinData(j, 9)
                                            KenkokuSetugo2(i + 1, 20) = SinData(j, 18) 'All 関連で追加
                                        End If
                                    Next
                                    KenkokuSetugo2(i + 1, 1) = (Val(ListBox2.Items(i).ToString) - 500000) / 10
                                    KenkokuSetugo2(i + 1, 16) = SinData(itar, 1)

                                    ' Same length rule.
                                    If Miman900Chk = False Then
                                        SumSyahen = Fix(Math.Sqrt((CadData(k, 3) - CadData(k, 1)) ^ 2 + (CadData(k, 4) - CadData(k, 2)) ^ 2))
                                        If SumSyahen < 899 Then
                                            If DFRenkabe = False Then
                                                GoTo jump8
                                            Else
                                                RenkabeDATAChk(0) = CadData(k, 0)
                                                RenkabeDATAChk(1) = CadData(k, 1)
                                                RenkabeDATAChk(2) = CadData(k, 2)
                                                RenkabeDATAChk(3) = CadData(k, 3)
                                                RenkabeDATAChk(4) = CadData(k, 4)
                                                RenkabeDATAChk(5) = CadData(k, 8)
                                                RenkabeDATAChk(6) = CadData(k, 12) 'All 関連で追加
                                                ' Decision taken from Renkabe.
                                                RenkabeChk()
                                                If Renkabe = False Then
                                                    GoTo jump8
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' Column 4 is the larger of columns 13 and 9 by Val.
                                    If Val(CadData(k, 13)) > Val(CadData(k, 9)) Then
                                        KenkokuSetugo2(i + 1, 4) = CadData(k, 13)
                                    Else
                                        KenkokuSetugo2(i + 1, 4) = CadData(k, 9)
                                    End If
                                    ' Column 5 follows the same rule as column 3.
                                    If CadData(k, 10) = 30 Then
                                        KenkokuSetugo2(i + 1, 5) = CadData(k, 10) + CadData(k, 11)
                                    Else
                                        KenkokuSetugo2(i + 1, 5) = CadData(k, 10)
                                    End If
' Skip target for the end-point case.
jump8:
                                    KenkokuSetugo2(i + 1, 15) = "有"
                                ElseIf (CadData(k, 0) = 4 Or CadData(k, 0) = 41) And ((CadData(k, 1) >= SinData(itar, 1) - SakuzuGosa And CadData(k, 1) <= SinData(itar, 1) + SakuzuGosa And CadData(k, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa) Or (CadData(k, 3) >= SinData(itar, 1) - SakuzuGosa And CadData(k, 3) <= SinData(itar, 1) + SakuzuGosa And CadData(k, 4) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 4) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa)) Then
                                    For j As Integer = 1 To SinCount
                                        If SinData(j, 0) = 2 And (SinData(j, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And SinData(j, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo2(i + 1, 0) = SinData(j, 9)
                                            KenkokuSetugo2(i + 1, 20) = SinData(j, 18) 'All 関連で追加
                                        End If
                                    Next
                                    ' Columns 2 to 5 are left as any earlier segment set them.
                                    KenkokuSetugo2(i + 1, 1) = (Val(ListBox2.Items(i).ToString) - 500000) / 10
                                    KenkokuSetugo2(i + 1, 16) = SinData(itar, 1)
                                    KenkokuSetugo2(i + 1, 15) = "有"
                                ElseIf CadData(k, 0) = 6 And (CadData(k, 1) >= SinData(itar, 1) - SakuzuGosa And CadData(k, 1) <= SinData(itar, 1) + SakuzuGosa) And CadData(k, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And CadData(k, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa Then
                                    For j As Integer = 1 To SinCount
                                        If SinData(j, 0) = 2 And (SinData(j, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And SinData(j, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa) Then
                                            KenkokuSetugo2(i + 1, 0) = SinData(j, 9)
                                            KenkokuSetugo2(i + 1, 20) = SinData(j, 18) 'All 関連で追加
                                        End If
                                    Next
                                    ' Type 6 rows record position, line coordinate and marker
                                    ' only.
                                    KenkokuSetugo2(i + 1, 1) = (Val(ListBox2.Items(i).ToString) - 500000) / 10
                                    KenkokuSetugo2(i + 1, 16) = SinData(itar, 1)
                                    KenkokuSetugo2(i + 1, 15) = "有"
                                End If
                            End If
                        End If
                    Next
                    ' Same 50-position exit as the JikuHyoji 1 branch, leaving all loops at once.
                    If i = 49 Then GoTo jump9
                Next
            End If
        Next

' Reached after normal completion or from the early exit at 50 positions; the tables are complete
' at this point.
jump9:
        ' The count comes from the list, not from the rows actually written, so a listed position
        ' with no matching segment still counts as an all-zero row.
        KenkokuSetugoCount = ListBox2.Items.Count

        ' More than 50 positions are cut to 50, matching the last row written. The message tells
        ' the user the position count on this line and that only 50 are calculated; Str puts a
        ' leading space before a positive count.
        If KenkokuSetugoCount > 50 Then
            KenkokuSetugoCount = 50
            MessageBox.Show("この通りの柱位置数は、" & Str(ListBox2.Items.Count) _
                            & " です。" & vbCr & vbCr & "許容の 50 まで計算をします。", "柱位置数オーバー", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' SetugoKeisanAll runs only after both tables and KenkokuSetugoCount are final, followed
        ' by SubBordHyo.
        SetugoKeisanAll()
        SubBordHyo()
    End Sub

#End Region

End Class
