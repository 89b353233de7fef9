Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Collects the column positions along the diagonal grid line NTori and gives each one a row in
    ''' KenkokuSetugo1 (walls with CadData(,8) = 1) or KenkokuSetugo2 (walls with CadData(,8) = 2).
    ''' It then runs the joint calculation and draws the table. CadData is read from 1 to LineCount
    ''' and SinData from 1 to SinCount, so both are 1-based here.
    ''' </summary>
    Private Sub SetugouKeisanNaname()

        ' i, i1 and j are shared by both passes and both modes. The only thing the first pass
        ' hands to the second is the list of keys in ListBox2. The width ranges are not read again
        ' in this method.
        Dim i, j, i1 As Integer
        ' ix holds the slope as a Single and is set at the start of each pass. Both passes compute
        ' it from the same two ends, so the second pass uses the same value as the first.
        Dim ix As Single


        '結合データーのクリア
        For i = 0 To 53
            ' Clearing rows 0 to 53 and slots 0 to 26 covers every slot this method writes (0 to
            ' 5, 15, 16, 18 and 20) in rows 1 to 50. Without the clear, a row would keep values
            ' from an earlier call, because the second pass writes a slot only when a matching
            ' wall is found. Row 0 is cleared but never filled here.
            For j = 0 To 26
                KenkokuSetugo1(i, j) = 0
                KenkokuSetugo2(i, j) = 0
            Next
        Next
        '幅の初期クリア
        For i = 0 To 1
            ' Both the X and the Y ranges are cleared. Mode 3 fills only X and mode 4 only Y, so
            ' the unused pair stays 0. A set with no endpoint on the line keeps 0 for its minimum
            ' and maximum.
            XWidth1(i) = 0
            YWidth1(i) = 0
            XWidth2(i) = 0
            YWidth2(i) = 0
        Next

        ' ListBox2 holds the column positions for this pass. The item at index i becomes row i + 1
        ' of KenkokuSetugo1/2, so the row order follows the list order.
        ListBox2.Items.Clear()

        ' LLL and MMM record whether set 1 or set 2 has seen an endpoint yet. They are shared by
        ' the start-point and end-point tests.
        LLL = 0
        MMM = 0

        ' As the slope formulas read them, the line's ends are (x1, y1) in slots 1 and 2 and (x2,
        ' y2) in slots 3 and 4. Slot 0 chooses which coordinate runs along the line.
        If NanameSinData(NTori, 0) = 3 Then

            ' In mode 3, x is the running coordinate and ix is dy/dx of the line. Example: a line
            ' from (0,0) to (1000,500) gives ix = 0.5. A wall point at x = 400 is on the line when
            ' its y is within 200 ± SakuzuGosa. The two x ends of the line are expected to differ.
            ix = (NanameSinData(NTori, 4) - NanameSinData(NTori, 2)) / (NanameSinData(NTori, 3) - NanameSinData(NTori, 1))

            ' Walls are taken in CadData order. That order decides which endpoint first adds a key
            ' to ListBox2, and so which row each column gets in the second pass. Example: for a
            ' line from x = 0 to x = 1000 with SakuzuGosa = 5, only endpoints with x from −5 to
            ' 1005 go on to the line test.
            For i1 = 1 To LineCount

                ' The tolerance is measured vertically from the line at the wall point's x, not
                ' perpendicular to it. The x window expects NanameSinData(NTori,1) not to be
                ' greater than (NTori,3). When the ends are the other way round by more than twice
                ' SakuzuGosa, no endpoint passes. AndAlso means the line test runs only for points
                ' inside the window. Only one endpoint of a wall has to be on the line for its
                ' position to become a column.
                If (CadData(i1, 0) = 4 Or CadData(i1, 0) = 41 Or CadData(i1, 0) = 6) And _
                    CadData(i1, 1) >= NanameSinData(NTori, 1) - SakuzuGosa And _
                    CadData(i1, 1) <= NanameSinData(NTori, 3) + SakuzuGosa AndAlso _
                    (CadData(i1, 2) >= (CadData(i1, 1) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) - SakuzuGosa And _
                     CadData(i1, 2) <= (CadData(i1, 1) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) + SakuzuGosa) Then

                    ' j is used here as a found flag and in the second pass as the SinData index.
                    j = 0
                    ' The scan goes on after a hit, so every stored key is compared. The test is
                    ' inclusive on both sides. Example: with SakuzuGosa = 5 and a stored x of
                    ' 1820, an endpoint at 1825 matches, while one at 1825.5 becomes a new column.
                    For i = 0 To ListBox2.Items.Count - 1

                        ' An endpoint within SakuzuGosa of a position already in the list counts
                        ' as the same column and is not added again. Each new endpoint is compared
                        ' with the stored positions, not with the other endpoints.
                        If ((Val(ListBox2.Items(i).ToString) - 500000) / 10 >= CadData(i1, 1) - SakuzuGosa And _
                                (Val(ListBox2.Items(i).ToString) - 500000) / 10 <= CadData(i1, 1) + SakuzuGosa) Then

                            j = 1

                        End If

                    Next
                    ' The key is added only after the whole list has been checked. When two
                    ' endpoints lie within tolerance of each other, the position kept is the one
                    ' met first.
                    If j = 0 Then
                        ' A position is stored as coordinate × 10 + 500000 and decoded as (key −
                        ' 500000) / 10. Example: x = 1820.5 gives 518205, which decodes back to
                        ' 1820.5. Coordinates above −50000 give positive keys.
                        ListBox2.Items.Add(CadData(i1, 1) * 10 + 500000)
                    End If
                    ' CadData(,8) picks which set's min/max range is widened. An endpoint with any
                    ' other value still adds a column above but widens no range.
                    If CadData(i1, 8) = 1 Then
                        ' Example: set 1 endpoints at x = 300, then 100, then 500 give XWidth1 =
                        ' (300, 300), then (100, 300), then (100, 500).
                        If LLL = 0 Then

                            ' The first endpoint of a set seeds both the minimum (0) and the
                            ' maximum (1). Later endpoints only push them outward.
                            XWidth1(0) = CadData(i1, 1)
                            XWidth1(1) = CadData(i1, 1)
                            LLL = 1

                        Else
                            If XWidth1(0) > CadData(i1, 1) Then
                                XWidth1(0) = CadData(i1, 1)
                            End If
                            If XWidth1(1) < CadData(i1, 1) Then
                                XWidth1(1) = CadData(i1, 1)
                            End If
                        End If
                    ElseIf CadData(i1, 8) = 2 Then
                        ' Set 2 seeds and widens its range the same way, with MMM as its flag and
                        ' XWidth2 as its range. The two ranges never affect each other.
                        If MMM = 0 Then

                            XWidth2(0) = CadData(i1, 1)
                            XWidth2(1) = CadData(i1, 1)
                            MMM = 1

                        Else
                            If XWidth2(0) > CadData(i1, 1) Then
                                XWidth2(0) = CadData(i1, 1)
                            End If
                            If XWidth2(1) < CadData(i1, 1) Then
                                XWidth2(1) = CadData(i1, 1)
                            End If
                        End If
                    End If

                End If

                ' Type 6 is left out of the end-point test, so only its start point can become a
                ' column.
                If (CadData(i1, 0) = 4 Or CadData(i1, 0) = 41) And _
                    CadData(i1, 3) >= NanameSinData(NTori, 1) - SakuzuGosa And _
                    CadData(i1, 3) <= NanameSinData(NTori, 3) + SakuzuGosa AndAlso _
                    (CadData(i1, 4) >= (CadData(i1, 3) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) - SakuzuGosa And _
                     CadData(i1, 4) <= (CadData(i1, 3) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) + SakuzuGosa) Then

                    ' The end point goes through the same duplicate test as the start point. A
                    ' wall with both ends on the line can add two keys, or fewer when an end falls
                    ' within SakuzuGosa of a key already stored.
                    j = 0
                    For i = 0 To ListBox2.Items.Count - 1

                        If ((Val(ListBox2.Items(i).ToString) - 500000) / 10 >= CadData(i1, 3) - SakuzuGosa And _
                                (Val(ListBox2.Items(i).ToString) - 500000) / 10 <= CadData(i1, 3) + SakuzuGosa) Then

                            j = 1

                        End If

                    Next
                    If j = 0 Then
                        ' Example: SakuzuGosa = 5, a wall runs from x = 1000 to x = 2000, and a
                        ' key for 2002 already exists. The start adds 1000, and the end adds
                        ' nothing here.
                        ListBox2.Items.Add(CadData(i1, 3) * 10 + 500000)
                    End If

                    ' End points widen the same set range as start points. Each range therefore
                    ' covers every start and end point of its set found on the line, in whatever
                    ' order they appear.
                    If CadData(i1, 8) = 1 Then
                        If LLL = 0 Then

                            XWidth1(0) = CadData(i1, 3)
                            XWidth1(1) = CadData(i1, 3)
                            LLL = 1

                        Else
                            If XWidth1(0) > CadData(i1, 3) Then
                                XWidth1(0) = CadData(i1, 3)
                            End If
                            If XWidth1(1) < CadData(i1, 3) Then
                                XWidth1(1) = CadData(i1, 3)
                            End If
                        End If
                    ElseIf CadData(i1, 8) = 2 Then
                        If MMM = 0 Then

                            XWidth2(0) = CadData(i1, 3)
                            XWidth2(1) = CadData(i1, 3)
                            MMM = 1

                        Else
                            If XWidth2(0) > CadData(i1, 3) Then
                                XWidth2(0) = CadData(i1, 3)
                            End If
                            If XWidth2(1) < CadData(i1, 3) Then
                                XWidth2(1) = CadData(i1, 3)
                            End If
                        End If
                    End If

                End If

            Next

        ElseIf NanameSinData(NTori, 0) = 4 Then

            ' In mode 4, y is the running coordinate and ix is dx/dy. Example: a line from (0,0)
            ' to (500,1000) gives ix = 0.5. A wall point at y = 400 is on the line when its x is
            ' within 200 ± SakuzuGosa. The y ends are expected to differ, with (NTori,2) not
            ' greater than (NTori,4).
            ix = (NanameSinData(NTori, 3) - NanameSinData(NTori, 1)) / (NanameSinData(NTori, 4) - NanameSinData(NTori, 2))

            ' Mode 4 mirrors mode 3 with the axes swapped. The window is on y (NanameSinData slots
            ' 2 and 4), the line test predicts x, and both the keys and the width ranges are built
            ' from y.
            For i1 = 1 To LineCount

                ' As in mode 3, type 6 passes this start-point test, and the end-point test
                ' further down leaves it out.
                If (CadData(i1, 0) = 4 Or CadData(i1, 0) = 41 Or CadData(i1, 0) = 6) And _
                    CadData(i1, 2) >= NanameSinData(NTori, 2) - SakuzuGosa And _
                    CadData(i1, 2) <= NanameSinData(NTori, 4) + SakuzuGosa AndAlso _
                    (CadData(i1, 1) >= (CadData(i1, 2) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) - SakuzuGosa And _
                     CadData(i1, 1) <= (CadData(i1, 2) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) + SakuzuGosa) Then

                    j = 0
                    For i = 0 To ListBox2.Items.Count - 1

                        ' Here the stored key is compared with the endpoint's y. Two endpoints
                        ' with the same y but different x therefore count as one column.
                        If ((Val(ListBox2.Items(i).ToString) - 500000) / 10 >= CadData(i1, 2) - SakuzuGosa And _
                                (Val(ListBox2.Items(i).ToString) - 500000) / 10 <= CadData(i1, 2) + SakuzuGosa) Then

                            j = 1

                        End If

                    Next
                    If j = 0 Then
                        ' In this mode the key is built from the y coordinate, so every column
                        ' position in ListBox2 is a y value.
                        ListBox2.Items.Add(CadData(i1, 2) * 10 + 500000)
                    End If

                    ' YWidth1 and YWidth2 are widened in the same way as the X ranges in mode 3,
                    ' using the endpoint's y.
                    If CadData(i1, 8) = 1 Then
                        If LLL = 0 Then

                            YWidth1(0) = CadData(i1, 2)
                            YWidth1(1) = CadData(i1, 2)
                            LLL = 1

                        Else
                            If YWidth1(0) > CadData(i1, 2) Then
                                YWidth1(0) = CadData(i1, 2)
                            End If
                            If YWidth1(1) < CadData(i1, 2) Then
                                YWidth1(1) = CadData(i1, 2)
                            End If
                        End If
                    ElseIf CadData(i1, 8) = 2 Then
                        If MMM = 0 Then

                            YWidth2(0) = CadData(i1, 2)
                            YWidth2(1) = CadData(i1, 2)
                            MMM = 1

                        Else
                            If YWidth2(0) > CadData(i1, 2) Then
                                YWidth2(0) = CadData(i1, 2)
                            End If
                            If YWidth2(1) < CadData(i1, 2) Then
                                YWidth2(1) = CadData(i1, 2)
                            End If
                        End If
                    End If

                End If

                ' This is the end-point test for mode 4. The window is on y, and the predicted x
                ' comes from the line through (NTori,1) at y = (NTori,2).
                If (CadData(i1, 0) = 4 Or CadData(i1, 0) = 41) And _
                    CadData(i1, 4) >= NanameSinData(NTori, 2) - SakuzuGosa And _
                    CadData(i1, 4) <= NanameSinData(NTori, 4) + SakuzuGosa AndAlso _
                    (CadData(i1, 3) >= (CadData(i1, 4) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) - SakuzuGosa And _
                     CadData(i1, 3) <= (CadData(i1, 4) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) + SakuzuGosa) Then

                    j = 0
                    For i = 0 To ListBox2.Items.Count - 1

                        If ((Val(ListBox2.Items(i).ToString) - 500000) / 10 >= CadData(i1, 4) - SakuzuGosa And _
                                (Val(ListBox2.Items(i).ToString) - 500000) / 10 <= CadData(i1, 4) + SakuzuGosa) Then

                            j = 1

                        End If

                    Next
                    If j = 0 Then
                        ListBox2.Items.Add(CadData(i1, 4) * 10 + 500000)
                    End If

                    If CadData(i1, 8) = 1 Then
                        If LLL = 0 Then

                            YWidth1(0) = CadData(i1, 4)
                            YWidth1(1) = CadData(i1, 4)
                            LLL = 1

                        Else
                            If YWidth1(0) > CadData(i1, 4) Then
                                YWidth1(0) = CadData(i1, 4)
                            End If
                            If YWidth1(1) < CadData(i1, 4) Then
                                YWidth1(1) = CadData(i1, 4)
                            End If
                        End If
                    ElseIf CadData(i1, 8) = 2 Then
                        If MMM = 0 Then

                            YWidth2(0) = CadData(i1, 4)
                            YWidth2(1) = CadData(i1, 4)
                            MMM = 1

                        Else
                            If YWidth2(0) > CadData(i1, 4) Then
                                YWidth2(0) = CadData(i1, 4)
                            End If
                            If YWidth2(1) < CadData(i1, 4) Then
                                YWidth2(1) = CadData(i1, 4)
                            End If
                        End If
                    End If

                End If

            Next

        End If

        ' Second pass: for each collected column, every wall is scanned again and row i + 1 is
        ' filled. Later walls overwrite the single-value slots that earlier walls wrote.
        If NanameSinData(NTori, 0) = 3 Then

            ix = (NanameSinData(NTori, 4) - NanameSinData(NTori, 2)) / (NanameSinData(NTori, 3) - NanameSinData(NTori, 1))

            ' The work grows with the number of columns × LineCount × SinCount.
            For i = 0 To ListBox2.Items.Count - 1
                ' Each column is matched against every wall, so one wall can fill rows for two
                ' columns: its start column through a start-point branch and its end column
                ' through an end-point branch.
                For i1 = 1 To LineCount

                    ' The same three wall kinds as in the first pass are let through. Walls of any
                    ' other kind never write a row.
                    If (CadData(i1, 0) = 4 Or CadData(i1, 0) = 41 Or CadData(i1, 0) = 6) Then

                        ' Only sets 1 and 2 write rows. A wall with any other CadData(,8) may
                        ' still have added a key in the first pass. A column that no set 1 or set
                        ' 2 endpoint meets keeps a row of zeros in both tables, yet it is counted
                        ' in KenkokuSetugoCount.
                        If CadData(i1, 8) = 1 Then

                            ' For each wall only the first matching branch runs, so the order
                            ' matters. A type 4 wall with both ends on the line is taken by the
                            ' first two branches and gets strength and bracing. A wall with only
                            ' one end on the line, and any type 41 wall, falls through to the
                            ' later branches, which set position data only.
                            If CadData(i1, 0) = 4 And _
                                (CadData(i1, 2) >= (CadData(i1, 1) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) - SakuzuGosa And _
                                 CadData(i1, 2) <= (CadData(i1, 1) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) + SakuzuGosa) And _
                                (CadData(i1, 4) >= (CadData(i1, 3) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) - SakuzuGosa And _
                                 CadData(i1, 4) <= (CadData(i1, 3) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) + SakuzuGosa) And _
                                CadData(i1, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                CadData(i1, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa Then

                                ' The grid search requires SinData(j,0) = 1 and compares
                                ' SinData(j,1) with the decoded column x. Slots 9 and 18 of a
                                ' matching grid line are copied into slots 0 and 20 of the row.
                                For j = 1 To SinCount

                                    If (SinData(j, 0) = 1 And _
                                        (SinData(j, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                         SinData(j, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                        ' The loop does not stop at the first match. If several
                                        ' grid lines of kind 1 lie within SakuzuGosa of the
                                        ' column, the last one in SinData supplies slots 0 and 20.
                                        ' If none matches, both stay 0.
                                        KenkokuSetugo1(i + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo1(i + 1, 20) = SinData(j, 18)

                                    End If
                                Next

                                ' The x is taken from the list key, not from the wall, so all
                                ' walls on one column report the same x even when their ends
                                ' differ within the tolerance.
                                KenkokuSetugo1(i + 1, 1) = (Val(ListBox2.Items(i).ToString) - 500000) / 10

                                ' Slot 16 gets the y of the wall end on the column. When several
                                ' walls meet the column, the last one processed sets it.
                                KenkokuSetugo1(i + 1, 16) = CadData(i1, 2)

                                ' SumSyahen is not declared in this method, so the last length
                                ' computed here stays in it after the method returns.
                                If Miman900Chk = False Then

                                    ' Fix truncates the length. Example: ends (0,0) and (600,600)
                                    ' give sqrt(720000) ≈ 848.5, which becomes 848 and is short. A
                                    ' length of 899.7 becomes 899 and is not short.
                                    SumSyahen = Fix(Math.Sqrt((CadData(i1, 3) - CadData(i1, 1)) ^ 2 + (CadData(i1, 4) - CadData(i1, 2)) ^ 2))
                                    ' This check runs only when Miman900Chk is False. A wall
                                    ' shorter than 899 gives strength only if DFRenkabe is True
                                    ' and RenkabeChk reports Renkabe True. Otherwise the jump
                                    ' skips slots 2/3.
                                    If SumSyahen < 899 Then

                                        If DFRenkabe = True Then

                                            ' All seven slots are rewritten before each call, so
                                            ' RenkabeChk sees only the current wall's values and
                                            ' none from the wall before it.
                                            RenkabeDATAChk(0) = CadData(i1, 0)
                                            RenkabeDATAChk(1) = CadData(i1, 1)
                                            RenkabeDATAChk(2) = CadData(i1, 2)
                                            RenkabeDATAChk(3) = CadData(i1, 3)
                                            RenkabeDATAChk(4) = CadData(i1, 4)
                                            RenkabeDATAChk(5) = CadData(i1, 8)
                                            RenkabeDATAChk(6) = CadData(i1, 12)
                                            ' RenkabeDATAChk carries the wall kind in 0, the
                                            ' endpoints in 1 to 4, CadData(,8) in 5 and
                                            ' CadData(,12) in 6. The result is taken from Renkabe
                                            ' straight after the call.
                                            Call RenkabeChk()
                                            If Renkabe = False Then
                                                GoTo SetugoSkip1
                                            End If
                                        Else
                                            GoTo SetugoSkip1
                                        End If

                                    End If

                                End If

                                ' In the x-keyed mode the slot pair depends on which end of the
                                ' wall sits on the column: a wall starting here fills 2/3, and a
                                ' wall ending here (next branch) fills 4/5. The two values are
                                ' compared with Val, and the raw value is stored. On a tie,
                                ' CadData(,9) is kept.
                                If Val(CadData(i1, 13)) > Val(CadData(i1, 9)) Then
                                    ' Example: with 2.5 in CadData(,13) and 1.5 in CadData(,9),
                                    ' slot 2 gets the 2.5 from slot 13. With 1.5 and 2.5, it gets
                                    ' the 2.5 from slot 9.
                                    KenkokuSetugo1(i + 1, 2) = CadData(i1, 13)
                                Else
                                    KenkokuSetugo1(i + 1, 2) = CadData(i1, 9)
                                End If
                                ' When CadData(,10) is 30, CadData(,11) is added to it. Example:
                                ' 30 and 5 give 35. Any other value is copied unchanged.
                                If CadData(i1, 10) = 30 Then
                                    KenkokuSetugo1(i + 1, 3) = CadData(i1, 10) + CadData(i1, 11)
                                Else
                                    ' Example: CadData(,10) = 20 with CadData(,11) = 5 stores 20.
                                    ' The value in slot 11 is used only when slot 10 holds 30.
                                    KenkokuSetugo1(i + 1, 3) = CadData(i1, 10)
                                End If

' This label is reached both after a normal fill and after the short-wall skip. In both cases the
' column is marked "有", and slots 0, 1, 16 and 20 set above keep their values. A skipped wall
' leaves 2/3 at zero, or at whatever an earlier wall on this column wrote.
SetugoSkip1:
                                KenkokuSetugo1(i + 1, 15) = "有"

                            ElseIf CadData(i1, 0) = 4 And _
                                (CadData(i1, 2) >= (CadData(i1, 1) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) - SakuzuGosa And _
                                 CadData(i1, 2) <= (CadData(i1, 1) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) + SakuzuGosa) And _
                                (CadData(i1, 4) >= (CadData(i1, 3) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) - SakuzuGosa And _
                                 CadData(i1, 4) <= (CadData(i1, 3) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) + SakuzuGosa) And _
                                CadData(i1, 3) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                CadData(i1, 3) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa Then

                                ' This branch handles a wall whose end point (3,4) is on the
                                ' column. It writes 4/5 instead of 2/3, so a column where one wall
                                ' ends and another starts ends up with both pairs filled.
                                For j = 1 To SinCount

                                    ' The grid line is looked up again from the same column key.
                                    ' Every branch for this column therefore writes the same slots
                                    ' 0 and 20, or leaves them at 0 when no grid line matches.
                                    If (SinData(j, 0) = 1 And _
                                        (SinData(j, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                         SinData(j, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                        KenkokuSetugo1(i + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo1(i + 1, 20) = SinData(j, 18)

                                    End If
                                Next

                                ' In every mode 3 branch, slot 1 is the decoded key, whichever end
                                ' of the wall lies on the column.
                                KenkokuSetugo1(i + 1, 1) = (Val(ListBox2.Items(i).ToString) - 500000) / 10

                                ' This wall ends at the column, so its end y fills slot 16. A wall
                                ' that starts here and is processed later overwrites it with its
                                ' own start y.
                                KenkokuSetugo1(i + 1, 16) = CadData(i1, 4)

                                If Miman900Chk = False Then

                                    ' The length runs from the start to the end of the whole wall.
                                    ' A wall met at its end column is therefore judged by the same
                                    ' length as at its start column.
                                    SumSyahen = Fix(Math.Sqrt((CadData(i1, 3) - CadData(i1, 1)) ^ 2 + (CadData(i1, 4) - CadData(i1, 2)) ^ 2))
                                    If SumSyahen < 899 Then

                                        If DFRenkabe = True Then

                                            RenkabeDATAChk(0) = CadData(i1, 0)
                                            RenkabeDATAChk(1) = CadData(i1, 1)
                                            RenkabeDATAChk(2) = CadData(i1, 2)
                                            RenkabeDATAChk(3) = CadData(i1, 3)
                                            RenkabeDATAChk(4) = CadData(i1, 4)
                                            RenkabeDATAChk(5) = CadData(i1, 8)
                                            RenkabeDATAChk(6) = CadData(i1, 12)
                                            Call RenkabeChk()
                                            If Renkabe = False Then
                                                GoTo SetugoSkip2
                                            End If
                                        Else
                                            GoTo SetugoSkip2
                                        End If

                                    End If

                                End If

                                If Val(CadData(i1, 13)) > Val(CadData(i1, 9)) Then
                                    KenkokuSetugo1(i + 1, 4) = CadData(i1, 13)
                                Else
                                    KenkokuSetugo1(i + 1, 4) = CadData(i1, 9)
                                End If
                                If CadData(i1, 10) = 30 Then
                                    KenkokuSetugo1(i + 1, 5) = CadData(i1, 10) + CadData(i1, 11)
                                Else
                                    KenkokuSetugo1(i + 1, 5) = CadData(i1, 10)
                                End If

SetugoSkip2:
                                ' Slot 15 is shared by all branches of a set, so the row is marked
                                ' as soon as any set 1 wall meets this column.
                                KenkokuSetugo1(i + 1, 15) = "有"

                            ElseIf (CadData(i1, 0) = 4 Or CadData(i1, 0) = 41) And _
                                ((CadData(i1, 2) >= (CadData(i1, 1) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) - SakuzuGosa And _
                                 CadData(i1, 2) <= (CadData(i1, 1) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) + SakuzuGosa And _
                                 CadData(i1, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                 CadData(i1, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa) Or _
                                (CadData(i1, 4) >= (CadData(i1, 3) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) - SakuzuGosa And _
                                 CadData(i1, 4) <= (CadData(i1, 3) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) + SakuzuGosa And _
                                 CadData(i1, 3) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                 CadData(i1, 3) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                ' This branch is reached by walls with one end at this column and
                                ' not taken by the branches above. It fills position data only and
                                ' leaves slots 2–5 unchanged.
                                For j = 1 To SinCount

                                    ' This lookup is reached by type 41 walls and by type 4 walls
                                    ' with only one end on the line. The grid line is still chosen
                                    ' by the column key alone.
                                    If (SinData(j, 0) = 1 And _
                                        (SinData(j, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                         SinData(j, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                        KenkokuSetugo1(i + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo1(i + 1, 20) = SinData(j, 18)

                                    End If
                                Next

                                KenkokuSetugo1(i + 1, 1) = (Val(ListBox2.Items(i).ToString) - 500000) / 10

                                ' The endpoint that sits on the column supplies the y. The start
                                ' point is checked first and the end point is used otherwise.
                                If (CadData(i1, 2) >= (CadData(i1, 1) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) - SakuzuGosa And _
                                    CadData(i1, 2) <= (CadData(i1, 1) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) + SakuzuGosa And _
                                    CadData(i1, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                    CadData(i1, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa) Then

                                    ' Example: the line runs through (0,0) with ix = 0.5, and
                                    ' SakuzuGosa = 5. A wall from (1000,500) to (1000,1500) has
                                    ' only its start on the line, because 1500 is not within 5 of
                                    ' 500. At column 1000 it lands here, and slot 16 gets 500.
                                    KenkokuSetugo1(i + 1, 16) = CadData(i1, 2)

                                Else

                                    KenkokuSetugo1(i + 1, 16) = CadData(i1, 4)

                                End If

                                ' Slots 2 to 5 are not touched here. Strength written for this
                                ' column by a type 4 wall with both ends on the line stays, even
                                ' when a type 41 wall is processed after it.
                                KenkokuSetugo1(i + 1, 15) = "有"

                            ElseIf CadData(i1, 0) = 6 And _
                                (CadData(i1, 2) >= (CadData(i1, 1) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) - SakuzuGosa And _
                                 CadData(i1, 2) <= (CadData(i1, 1) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) + SakuzuGosa) And _
                                CadData(i1, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                CadData(i1, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa Then

                                ' Type 6 walls reach this branch only through their start point. A
                                ' type 6 end point on the column adds nothing.
                                For j = 1 To SinCount

                                    If (SinData(j, 0) = 1 And _
                                        (SinData(j, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                         SinData(j, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                        KenkokuSetugo1(i + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo1(i + 1, 20) = SinData(j, 18)

                                    End If
                                Next

                                KenkokuSetugo1(i + 1, 1) = (Val(ListBox2.Items(i).ToString) - 500000) / 10

                                ' For type 6 only the start point (1,2) is tested. This matches
                                ' the first pass, which collects only the type 6 start point.
                                KenkokuSetugo1(i + 1, 16) = CadData(i1, 2)

                                KenkokuSetugo1(i + 1, 15) = "有"

                            End If

                        ElseIf CadData(i1, 8) = 2 Then

                            ' Set 2 uses the same branch order as set 1, but its one-end case is
                            ' split into separate start-point and end-point branches further down.
                            If CadData(i1, 0) = 4 And _
                                (CadData(i1, 2) >= (CadData(i1, 1) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) - SakuzuGosa And _
                                 CadData(i1, 2) <= (CadData(i1, 1) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) + SakuzuGosa) And _
                                (CadData(i1, 4) >= (CadData(i1, 3) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) - SakuzuGosa And _
                                 CadData(i1, 4) <= (CadData(i1, 3) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) + SakuzuGosa) And _
                                CadData(i1, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                CadData(i1, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa Then

                                ' This branch is the set 2 counterpart of the first set 1 branch
                                ' and writes into KenkokuSetugo2 under the same short-wall rule.
                                For j = 1 To SinCount

                                    If (SinData(j, 0) = 1 And _
                                        (SinData(j, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                         SinData(j, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                        KenkokuSetugo2(i + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo2(i + 1, 20) = SinData(j, 18)

                                    End If
                                Next

                                KenkokuSetugo2(i + 1, 1) = (Val(ListBox2.Items(i).ToString) - 500000) / 10

                                ' Slot 16 takes the start y, as in the set 1 counterpart.
                                KenkokuSetugo2(i + 1, 16) = CadData(i1, 2)

                                ' Set 2 follows the same short-wall rule as set 1. Each branch has
                                ' its own label, so every jump stays inside its branch.
                                If Miman900Chk = False Then

                                    SumSyahen = Fix(Math.Sqrt((CadData(i1, 3) - CadData(i1, 1)) ^ 2 + (CadData(i1, 4) - CadData(i1, 2)) ^ 2))
                                    If SumSyahen < 899 Then

                                        If DFRenkabe = True Then

                                            RenkabeDATAChk(0) = CadData(i1, 0)
                                            RenkabeDATAChk(1) = CadData(i1, 1)
                                            RenkabeDATAChk(2) = CadData(i1, 2)
                                            RenkabeDATAChk(3) = CadData(i1, 3)
                                            RenkabeDATAChk(4) = CadData(i1, 4)
                                            RenkabeDATAChk(5) = CadData(i1, 8)
                                            RenkabeDATAChk(6) = CadData(i1, 12)
                                            Call RenkabeChk()
                                            If Renkabe = False Then
                                                GoTo SetugoSkip3
                                            End If
                                        Else
                                            GoTo SetugoSkip3
                                        End If

                                    End If

                                End If

                                If Val(CadData(i1, 13)) > Val(CadData(i1, 9)) Then
                                    KenkokuSetugo2(i + 1, 2) = CadData(i1, 13)
                                Else
                                    KenkokuSetugo2(i + 1, 2) = CadData(i1, 9)
                                End If
                                If CadData(i1, 10) = 30 Then
                                    KenkokuSetugo2(i + 1, 3) = CadData(i1, 10) + CadData(i1, 11)
                                Else
                                    KenkokuSetugo2(i + 1, 3) = CadData(i1, 10)
                                End If

SetugoSkip3:
                                KenkokuSetugo2(i + 1, 15) = "有"

                            ElseIf CadData(i1, 0) = 4 And _
                                (CadData(i1, 2) >= (CadData(i1, 1) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) - SakuzuGosa And _
                                 CadData(i1, 2) <= (CadData(i1, 1) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) + SakuzuGosa) And _
                                (CadData(i1, 4) >= (CadData(i1, 3) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) - SakuzuGosa And _
                                 CadData(i1, 4) <= (CadData(i1, 3) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) + SakuzuGosa) And _
                                CadData(i1, 3) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                CadData(i1, 3) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa Then

                                ' This is the set 2 counterpart of the set 1 end-point branch. It
                                ' writes 4/5 of KenkokuSetugo2.
                                For j = 1 To SinCount

                                    If (SinData(j, 0) = 1 And _
                                        (SinData(j, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                         SinData(j, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                        KenkokuSetugo2(i + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo2(i + 1, 20) = SinData(j, 18)

                                    End If
                                Next

                                KenkokuSetugo2(i + 1, 1) = (Val(ListBox2.Items(i).ToString) - 500000) / 10

                                KenkokuSetugo2(i + 1, 16) = CadData(i1, 4)

                                If Miman900Chk = False Then

                                    SumSyahen = Fix(Math.Sqrt((CadData(i1, 3) - CadData(i1, 1)) ^ 2 + (CadData(i1, 4) - CadData(i1, 2)) ^ 2))
                                    ' Example: ends (0,0) and (899,0) give 899, which is not below
                                    ' 899. The wall fills 4/5 without RenkabeChk being called.
                                    If SumSyahen < 899 Then

                                        If DFRenkabe = True Then

                                            RenkabeDATAChk(0) = CadData(i1, 0)
                                            RenkabeDATAChk(1) = CadData(i1, 1)
                                            RenkabeDATAChk(2) = CadData(i1, 2)
                                            RenkabeDATAChk(3) = CadData(i1, 3)
                                            RenkabeDATAChk(4) = CadData(i1, 4)
                                            RenkabeDATAChk(5) = CadData(i1, 8)
                                            RenkabeDATAChk(6) = CadData(i1, 12)
                                            Call RenkabeChk()
                                            If Renkabe = False Then
                                                GoTo SetugoSkip4
                                            End If
                                        Else
                                            GoTo SetugoSkip4
                                        End If

                                    End If

                                End If

                                If Val(CadData(i1, 13)) > Val(CadData(i1, 9)) Then
                                    KenkokuSetugo2(i + 1, 4) = CadData(i1, 13)
                                Else
                                    KenkokuSetugo2(i + 1, 4) = CadData(i1, 9)
                                End If
                                If CadData(i1, 10) = 30 Then
                                    KenkokuSetugo2(i + 1, 5) = CadData(i1, 10) + CadData(i1, 11)
                                Else
                                    KenkokuSetugo2(i + 1, 5) = CadData(i1, 10)
                                End If

SetugoSkip4:
                                KenkokuSetugo2(i + 1, 15) = "有"

                            ElseIf (CadData(i1, 0) = 4 Or CadData(i1, 0) = 41) And _
                                (CadData(i1, 2) >= (CadData(i1, 1) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) - SakuzuGosa And _
                                 CadData(i1, 2) <= (CadData(i1, 1) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) + SakuzuGosa And _
                                 CadData(i1, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                 CadData(i1, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa) Then

                                ' For set 2, a wall with its start point on the column and on the
                                ' line goes here, and its start y goes into slot 16.
                                For j = 1 To SinCount

                                    ' The start-point branch is tested before the end-point
                                    ' branch. A type 41 wall whose two ends both fall within
                                    ' tolerance of this column is therefore handled here, and its
                                    ' start y is kept.
                                    If (SinData(j, 0) = 1 And _
                                        (SinData(j, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                         SinData(j, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                        KenkokuSetugo2(i + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo2(i + 1, 20) = SinData(j, 18)

                                    End If
                                Next

                                KenkokuSetugo2(i + 1, 1) = (Val(ListBox2.Items(i).ToString) - 500000) / 10

                                KenkokuSetugo2(i + 1, 16) = CadData(i1, 2)

                                KenkokuSetugo2(i + 1, 15) = "有"

                            ElseIf (CadData(i1, 0) = 4 Or CadData(i1, 0) = 41) And _
                                (CadData(i1, 4) >= (CadData(i1, 3) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) - SakuzuGosa And _
                                 CadData(i1, 4) <= (CadData(i1, 3) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) + SakuzuGosa And _
                                 CadData(i1, 3) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                 CadData(i1, 3) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa) Then

                                ' For set 2, a wall with its end point on the column and on the
                                ' line goes here, and its end y goes into slot 16.
                                For j = 1 To SinCount

                                    If (SinData(j, 0) = 1 And _
                                        (SinData(j, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                         SinData(j, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                        KenkokuSetugo2(i + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo2(i + 1, 20) = SinData(j, 18)

                                    End If
                                Next

                                KenkokuSetugo2(i + 1, 1) = (Val(ListBox2.Items(i).ToString) - 500000) / 10

                                KenkokuSetugo2(i + 1, 16) = CadData(i1, 4)

                                KenkokuSetugo2(i + 1, 15) = "有"

                            ElseIf CadData(i1, 0) = 6 And _
                                (CadData(i1, 2) >= (CadData(i1, 1) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) - SakuzuGosa And _
                                 CadData(i1, 2) <= (CadData(i1, 1) - NanameSinData(NTori, 1)) * ix + NanameSinData(NTori, 2) + SakuzuGosa) And _
                                CadData(i1, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                CadData(i1, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa Then

                                For j = 1 To SinCount

                                    If (SinData(j, 0) = 1 And _
                                        (SinData(j, 1) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                         SinData(j, 1) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                        KenkokuSetugo2(i + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo2(i + 1, 20) = SinData(j, 18)

                                    End If
                                Next

                                KenkokuSetugo2(i + 1, 1) = (Val(ListBox2.Items(i).ToString) - 500000) / 10

                                KenkokuSetugo2(i + 1, 16) = CadData(i1, 2)

                                KenkokuSetugo2(i + 1, 15) = "有"

                            End If

                        End If

                    End If

                Next

                ' i = 49 fills row 50, the last one used. This matches the cap on
                ' KenkokuSetugoCount below. Positions after the 50th stay in ListBox2 but get no
                ' row.
                If i = 49 Then
                    Exit For
                End If

            Next

        ElseIf NanameSinData(NTori, 0) = 4 Then

            ' Rows are again assigned by list index, with row i + 1 for the key at index i. Every
            ' key in this mode is a y value.
            ix = (NanameSinData(NTori, 3) - NanameSinData(NTori, 1)) / (NanameSinData(NTori, 4) - NanameSinData(NTori, 2))

            For i = 0 To ListBox2.Items.Count - 1
                For i1 = 1 To LineCount

                    If (CadData(i1, 0) = 4 Or CadData(i1, 0) = 41 Or CadData(i1, 0) = 6) Then

                        If CadData(i1, 8) = 1 Then

                            ' The column is matched on the wall's start y, and both ends must lie
                            ' on the line for this branch to apply.
                            If CadData(i1, 0) = 4 And _
                                (CadData(i1, 1) >= (CadData(i1, 2) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) - SakuzuGosa And _
                                 CadData(i1, 1) <= (CadData(i1, 2) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) + SakuzuGosa) And _
                                (CadData(i1, 3) >= (CadData(i1, 4) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) - SakuzuGosa And _
                                 CadData(i1, 3) <= (CadData(i1, 4) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) + SakuzuGosa) And _
                                CadData(i1, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                CadData(i1, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa Then

                                For j = 1 To SinCount

                                    ' In mode 4 the grid line is found by kind 2 and its y, slot
                                    ' 2, instead of kind 1 and x.
                                    If (SinData(j, 0) = 2 And _
                                        (SinData(j, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                         SinData(j, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                        KenkokuSetugo1(i + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo1(i + 1, 20) = SinData(j, 18)

                                    End If
                                Next

                                ' In mode 4 the x comes from the wall's start point and the y in
                                ' slot 16 comes from the list key, which is the reverse of mode 3.
                                KenkokuSetugo1(i + 1, 1) = CadData(i1, 1)

                                ' Example: a key of 530000 decodes to (530000 − 500000) / 10 =
                                ' 3000, so slot 16 gets 3000.
                                KenkokuSetugo1(i + 1, 16) = (Val(ListBox2.Items(i).ToString) - 500000) / 10

                                ' Slot 18 = 4 marks the row as filled in the y-keyed mode. Mode 3
                                ' leaves it at 0.
                                KenkokuSetugo1(i + 1, 18) = 4

                                ' The short-wall check is the same as in mode 3 and uses the full
                                ' wall length.
                                If Miman900Chk = False Then

                                    SumSyahen = Fix(Math.Sqrt((CadData(i1, 3) - CadData(i1, 1)) ^ 2 + (CadData(i1, 4) - CadData(i1, 2)) ^ 2))
                                    If SumSyahen < 899 Then

                                        If DFRenkabe = True Then

                                            RenkabeDATAChk(0) = CadData(i1, 0)
                                            RenkabeDATAChk(1) = CadData(i1, 1)
                                            RenkabeDATAChk(2) = CadData(i1, 2)
                                            RenkabeDATAChk(3) = CadData(i1, 3)
                                            RenkabeDATAChk(4) = CadData(i1, 4)
                                            RenkabeDATAChk(5) = CadData(i1, 8)
                                            RenkabeDATAChk(6) = CadData(i1, 12)
                                            Call RenkabeChk()
                                            If Renkabe = False Then
                                                GoTo SetugoSkip5
                                            End If
                                        Else
                                            GoTo SetugoSkip5
                                        End If

                                    End If

                                End If

                                ' In this y-keyed mode the slot pair follows the wall's direction.
                                ' When the start y is below the end y, the wall runs from this
                                ' column toward larger y and goes into 2/3; otherwise it goes into
                                ' 4/5. So 2/3 always hold the wall on the larger-y side of the
                                ' column and 4/5 the wall on the smaller-y side.
                                If CadData(i1, 2) < CadData(i1, 4) Then
                                    ' Example: a wall that starts at column y = 1000 and ends at y
                                    ' = 3000 has 1000 < 3000 and fills 2/3. A wall that starts at
                                    ' y = 3000 and runs down to y = 1000, met at its start column
                                    ' 3000, fills 4/5.
                                    If Val(CadData(i1, 13)) > Val(CadData(i1, 9)) Then
                                        KenkokuSetugo1(i + 1, 2) = CadData(i1, 13)
                                    Else
                                        KenkokuSetugo1(i + 1, 2) = CadData(i1, 9)
                                    End If
                                    If CadData(i1, 10) = 30 Then
                                        KenkokuSetugo1(i + 1, 3) = CadData(i1, 10) + CadData(i1, 11)
                                    Else
                                        KenkokuSetugo1(i + 1, 3) = CadData(i1, 10)
                                    End If
                                Else
                                    If Val(CadData(i1, 13)) > Val(CadData(i1, 9)) Then
                                        KenkokuSetugo1(i + 1, 4) = CadData(i1, 13)
                                    Else
                                        KenkokuSetugo1(i + 1, 4) = CadData(i1, 9)
                                    End If
                                    If CadData(i1, 10) = 30 Then
                                        KenkokuSetugo1(i + 1, 5) = CadData(i1, 10) + CadData(i1, 11)
                                    Else
                                        KenkokuSetugo1(i + 1, 5) = CadData(i1, 10)
                                    End If
                                End If

SetugoSkip5:
                                KenkokuSetugo1(i + 1, 15) = "有"

                            ElseIf CadData(i1, 0) = 4 And _
                                (CadData(i1, 1) >= (CadData(i1, 2) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) - SakuzuGosa And _
                                 CadData(i1, 1) <= (CadData(i1, 2) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) + SakuzuGosa) And _
                                (CadData(i1, 3) >= (CadData(i1, 4) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) - SakuzuGosa And _
                                 CadData(i1, 3) <= (CadData(i1, 4) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) + SakuzuGosa) And _
                                CadData(i1, 4) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                CadData(i1, 4) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa Then

                                ' This is the end-point counterpart. The column is matched on the
                                ' wall's end y, and both ends must lie on the line.
                                For j = 1 To SinCount

                                    If (SinData(j, 0) = 2 And _
                                        (SinData(j, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                         SinData(j, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                        KenkokuSetugo1(i + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo1(i + 1, 20) = SinData(j, 18)

                                    End If
                                Next

                                ' Here the end point is on the column, so the x comes from the end
                                ' point (3).
                                KenkokuSetugo1(i + 1, 1) = CadData(i1, 3)

                                KenkokuSetugo1(i + 1, 16) = (Val(ListBox2.Items(i).ToString) - 500000) / 10

                                KenkokuSetugo1(i + 1, 18) = 4

                                If Miman900Chk = False Then

                                    SumSyahen = Fix(Math.Sqrt((CadData(i1, 3) - CadData(i1, 1)) ^ 2 + (CadData(i1, 4) - CadData(i1, 2)) ^ 2))
                                    If SumSyahen < 899 Then

                                        If DFRenkabe = True Then

                                            RenkabeDATAChk(0) = CadData(i1, 0)
                                            RenkabeDATAChk(1) = CadData(i1, 1)
                                            RenkabeDATAChk(2) = CadData(i1, 2)
                                            RenkabeDATAChk(3) = CadData(i1, 3)
                                            RenkabeDATAChk(4) = CadData(i1, 4)
                                            RenkabeDATAChk(5) = CadData(i1, 8)
                                            RenkabeDATAChk(6) = CadData(i1, 12)
                                            Call RenkabeChk()
                                            If Renkabe = False Then
                                                GoTo SetugoSkip6
                                            End If
                                        Else
                                            GoTo SetugoSkip6
                                        End If

                                    End If

                                End If

                                ' Here the end point sits on the column, so the test is mirrored.
                                ' A start y below the end y means the wall lies on the smaller-y
                                ' side and goes into 4/5; otherwise it goes into 2/3.
                                If CadData(i1, 2) < CadData(i1, 4) Then
                                    ' Example: a wall from y = 1000 to y = 3000, met at its end
                                    ' column 3000, has 1000 < 3000 and fills 4/5. A wall leaving
                                    ' 3000 toward smaller y would fill the same pair.
                                    If Val(CadData(i1, 13)) > Val(CadData(i1, 9)) Then
                                        KenkokuSetugo1(i + 1, 4) = CadData(i1, 13)
                                    Else
                                        KenkokuSetugo1(i + 1, 4) = CadData(i1, 9)
                                    End If
                                    If CadData(i1, 10) = 30 Then
                                        KenkokuSetugo1(i + 1, 5) = CadData(i1, 10) + CadData(i1, 11)
                                    Else
                                        KenkokuSetugo1(i + 1, 5) = CadData(i1, 10)
                                    End If
                                Else
                                    If Val(CadData(i1, 13)) > Val(CadData(i1, 9)) Then
                                        KenkokuSetugo1(i + 1, 2) = CadData(i1, 13)
                                    Else
                                        KenkokuSetugo1(i + 1, 2) = CadData(i1, 9)
                                    End If
                                    If CadData(i1, 10) = 30 Then
                                        KenkokuSetugo1(i + 1, 3) = CadData(i1, 10) + CadData(i1, 11)
                                    Else
                                        KenkokuSetugo1(i + 1, 3) = CadData(i1, 10)
                                    End If
                                End If

SetugoSkip6:
                                KenkokuSetugo1(i + 1, 15) = "有"

                            ElseIf (CadData(i1, 0) = 4 Or CadData(i1, 0) = 41) And _
                                ((CadData(i1, 1) >= (CadData(i1, 2) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) - SakuzuGosa And _
                                 CadData(i1, 1) <= (CadData(i1, 2) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) + SakuzuGosa And _
                                 CadData(i1, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                 CadData(i1, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa) Or _
                                (CadData(i1, 3) >= (CadData(i1, 4) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) - SakuzuGosa And _
                                 CadData(i1, 3) <= (CadData(i1, 4) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) + SakuzuGosa And _
                                 CadData(i1, 4) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                 CadData(i1, 4) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                ' Type 41 walls and type 4 walls with only one end on the line
                                ' land here. As in the matching mode 3 branch, they write position
                                ' data only.
                                For j = 1 To SinCount

                                    If (SinData(j, 0) = 2 And _
                                        (SinData(j, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                         SinData(j, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                        KenkokuSetugo1(i + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo1(i + 1, 20) = SinData(j, 18)

                                    End If
                                Next

                                ' The endpoint whose y matches the column supplies the x. The
                                ' start point is checked first.
                                If (CadData(i1, 1) >= (CadData(i1, 2) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) - SakuzuGosa And _
                                    CadData(i1, 1) <= (CadData(i1, 2) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) + SakuzuGosa And _
                                    CadData(i1, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                    CadData(i1, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa) Then

                                    ' Example: ix = 0.5 through (0,0). A type 41 wall from
                                    ' (500,1000) to (800,1600) is met at column y = 1000 by its
                                    ' start point, so slot 1 gets 500.
                                    KenkokuSetugo1(i + 1, 1) = CadData(i1, 1)

                                Else

                                    KenkokuSetugo1(i + 1, 1) = CadData(i1, 3)

                                End If

                                KenkokuSetugo1(i + 1, 16) = (Val(ListBox2.Items(i).ToString) - 500000) / 10

                                ' Every mode 4 branch writes 4 into slot 18, including the
                                ' branches that write position data only.
                                KenkokuSetugo1(i + 1, 18) = 4


                                KenkokuSetugo1(i + 1, 15) = "有"

                            ElseIf CadData(i1, 0) = 6 And _
                                (CadData(i1, 1) >= (CadData(i1, 2) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) - SakuzuGosa And _
                                 CadData(i1, 1) <= (CadData(i1, 2) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) + SakuzuGosa) And _
                                CadData(i1, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                CadData(i1, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa Then


                                For j = 1 To SinCount

                                    If (SinData(j, 0) = 2 And _
                                        (SinData(j, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                         SinData(j, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                        KenkokuSetugo1(i + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo1(i + 1, 20) = SinData(j, 18)

                                    End If
                                Next

                                ' A type 6 wall supplies the x of its start point only.
                                KenkokuSetugo1(i + 1, 1) = CadData(i1, 1)

                                KenkokuSetugo1(i + 1, 16) = (Val(ListBox2.Items(i).ToString) - 500000) / 10

                                KenkokuSetugo1(i + 1, 18) = 4

                                KenkokuSetugo1(i + 1, 15) = "有"

                            End If

                        ElseIf CadData(i1, 8) = 2 Then

                            ' Set 2 in mode 4 follows the set 1 branch order, but again splits the
                            ' one-end case into a start-point branch and an end-point branch.
                            If CadData(i1, 0) = 4 And _
                                (CadData(i1, 1) >= (CadData(i1, 2) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) - SakuzuGosa And _
                                 CadData(i1, 1) <= (CadData(i1, 2) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) + SakuzuGosa) And _
                                (CadData(i1, 3) >= (CadData(i1, 4) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) - SakuzuGosa And _
                                 CadData(i1, 3) <= (CadData(i1, 4) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) + SakuzuGosa) And _
                                CadData(i1, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                CadData(i1, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa Then

                                For j = 1 To SinCount

                                    If (SinData(j, 0) = 2 And _
                                        (SinData(j, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                         SinData(j, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                        KenkokuSetugo2(i + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo2(i + 1, 20) = SinData(j, 18)

                                    End If
                                Next

                                KenkokuSetugo2(i + 1, 1) = CadData(i1, 1)

                                KenkokuSetugo2(i + 1, 16) = (Val(ListBox2.Items(i).ToString) - 500000) / 10

                                KenkokuSetugo2(i + 1, 18) = 4

                                If Miman900Chk = False Then

                                    ' Example: ends (0,0) and (300,400) give exactly 500, which is
                                    ' below 899. Such a wall fills a pair only when DFRenkabe is
                                    ' True and Renkabe comes back True.
                                    SumSyahen = Fix(Math.Sqrt((CadData(i1, 3) - CadData(i1, 1)) ^ 2 + (CadData(i1, 4) - CadData(i1, 2)) ^ 2))
                                    If SumSyahen < 899 Then

                                        If DFRenkabe = True Then

                                            RenkabeDATAChk(0) = CadData(i1, 0)
                                            RenkabeDATAChk(1) = CadData(i1, 1)
                                            RenkabeDATAChk(2) = CadData(i1, 2)
                                            RenkabeDATAChk(3) = CadData(i1, 3)
                                            RenkabeDATAChk(4) = CadData(i1, 4)
                                            RenkabeDATAChk(5) = CadData(i1, 8)
                                            RenkabeDATAChk(6) = CadData(i1, 12)
                                            Call RenkabeChk()
                                            If Renkabe = False Then
                                                GoTo SetugoSkip7
                                            End If
                                        Else
                                            GoTo SetugoSkip7
                                        End If

                                    End If

                                End If

                                ' The pair is chosen by start y and end y as for set 1. Slots 2/3
                                ' of KenkokuSetugo2 hold the wall on the larger-y side, and slots
                                ' 4/5 the wall on the smaller-y side.
                                If CadData(i1, 2) < CadData(i1, 4) Then
                                    If Val(CadData(i1, 13)) > Val(CadData(i1, 9)) Then
                                        KenkokuSetugo2(i + 1, 2) = CadData(i1, 13)
                                    Else
                                        KenkokuSetugo2(i + 1, 2) = CadData(i1, 9)
                                    End If
                                    If CadData(i1, 10) = 30 Then
                                        KenkokuSetugo2(i + 1, 3) = CadData(i1, 10) + CadData(i1, 11)
                                    Else
                                        KenkokuSetugo2(i + 1, 3) = CadData(i1, 10)
                                    End If
                                Else
                                    If Val(CadData(i1, 13)) > Val(CadData(i1, 9)) Then
                                        KenkokuSetugo2(i + 1, 4) = CadData(i1, 13)
                                    Else
                                        KenkokuSetugo2(i + 1, 4) = CadData(i1, 9)
                                    End If
                                    If CadData(i1, 10) = 30 Then
                                        KenkokuSetugo2(i + 1, 5) = CadData(i1, 10) + CadData(i1, 11)
                                    Else
                                        KenkokuSetugo2(i + 1, 5) = CadData(i1, 10)
                                    End If
                                End If

SetugoSkip7:
                                KenkokuSetugo2(i + 1, 15) = "有"

                            ElseIf CadData(i1, 0) = 4 And _
                                (CadData(i1, 1) >= (CadData(i1, 2) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) - SakuzuGosa And _
                                 CadData(i1, 1) <= (CadData(i1, 2) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) + SakuzuGosa) And _
                                (CadData(i1, 3) >= (CadData(i1, 4) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) - SakuzuGosa And _
                                 CadData(i1, 3) <= (CadData(i1, 4) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) + SakuzuGosa) And _
                                CadData(i1, 4) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                CadData(i1, 4) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa Then

                                For j = 1 To SinCount

                                    If (SinData(j, 0) = 2 And _
                                        (SinData(j, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                         SinData(j, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                        KenkokuSetugo2(i + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo2(i + 1, 20) = SinData(j, 18)

                                    End If
                                Next

                                KenkokuSetugo2(i + 1, 1) = CadData(i1, 3)

                                KenkokuSetugo2(i + 1, 16) = (Val(ListBox2.Items(i).ToString) - 500000) / 10

                                KenkokuSetugo2(i + 1, 18) = 4

                                If Miman900Chk = False Then

                                    SumSyahen = Fix(Math.Sqrt((CadData(i1, 3) - CadData(i1, 1)) ^ 2 + (CadData(i1, 4) - CadData(i1, 2)) ^ 2))
                                    If SumSyahen < 899 Then

                                        If DFRenkabe = True Then

                                            RenkabeDATAChk(0) = CadData(i1, 0)
                                            RenkabeDATAChk(1) = CadData(i1, 1)
                                            RenkabeDATAChk(2) = CadData(i1, 2)
                                            RenkabeDATAChk(3) = CadData(i1, 3)
                                            RenkabeDATAChk(4) = CadData(i1, 4)
                                            RenkabeDATAChk(5) = CadData(i1, 8)
                                            RenkabeDATAChk(6) = CadData(i1, 12)
                                            Call RenkabeChk()
                                            If Renkabe = False Then
                                                GoTo SetugoSkip8
                                            End If
                                        Else
                                            GoTo SetugoSkip8
                                        End If

                                    End If

                                End If

                                ' This is the mirrored choice for a wall whose end is on the
                                ' column, as in set 1. A start y below the end y writes 4/5.
                                If CadData(i1, 2) < CadData(i1, 4) Then
                                    If Val(CadData(i1, 13)) > Val(CadData(i1, 9)) Then
                                        KenkokuSetugo2(i + 1, 4) = CadData(i1, 13)
                                    Else
                                        KenkokuSetugo2(i + 1, 4) = CadData(i1, 9)
                                    End If
                                    If CadData(i1, 10) = 30 Then
                                        KenkokuSetugo2(i + 1, 5) = CadData(i1, 10) + CadData(i1, 11)
                                    Else
                                        KenkokuSetugo2(i + 1, 5) = CadData(i1, 10)
                                    End If
                                Else
                                    If Val(CadData(i1, 13)) > Val(CadData(i1, 9)) Then
                                        KenkokuSetugo2(i + 1, 2) = CadData(i1, 13)
                                    Else
                                        KenkokuSetugo2(i + 1, 2) = CadData(i1, 9)
                                    End If
                                    If CadData(i1, 10) = 30 Then
                                        KenkokuSetugo2(i + 1, 3) = CadData(i1, 10) + CadData(i1, 11)
                                    Else
                                        KenkokuSetugo2(i + 1, 3) = CadData(i1, 10)
                                    End If
                                End If

SetugoSkip8:
                                KenkokuSetugo2(i + 1, 15) = "有"

                            ElseIf (CadData(i1, 0) = 4 Or CadData(i1, 0) = 41) And _
                                (CadData(i1, 1) >= (CadData(i1, 2) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) - SakuzuGosa And _
                                 CadData(i1, 1) <= (CadData(i1, 2) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) + SakuzuGosa And _
                                 CadData(i1, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                 CadData(i1, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa) Then

                                ' A set 2 wall whose start point lies on the line at this column
                                ' lands here, and the x is taken from its start point (1).
                                For j = 1 To SinCount

                                    If (SinData(j, 0) = 2 And _
                                        (SinData(j, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                         SinData(j, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                        KenkokuSetugo2(i + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo2(i + 1, 20) = SinData(j, 18)

                                    End If
                                Next

                                KenkokuSetugo2(i + 1, 1) = CadData(i1, 1)

                                KenkokuSetugo2(i + 1, 16) = (Val(ListBox2.Items(i).ToString) - 500000) / 10

                                ' Slot 18 = 4 is written here as well, so set 2 rows in mode 4 are
                                ' marked the same way as set 1 rows.
                                KenkokuSetugo2(i + 1, 18) = 4

                                KenkokuSetugo2(i + 1, 15) = "有"

                            ElseIf (CadData(i1, 0) = 4 Or CadData(i1, 0) = 41) And _
                                (CadData(i1, 3) >= (CadData(i1, 4) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) - SakuzuGosa And _
                                 CadData(i1, 3) <= (CadData(i1, 4) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) + SakuzuGosa And _
                                 CadData(i1, 4) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                 CadData(i1, 4) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa) Then

                                ' This branch takes walls whose end point alone matches, so slot 1
                                ' comes from the end point (3).
                                For j = 1 To SinCount

                                    If (SinData(j, 0) = 2 And _
                                        (SinData(j, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                         SinData(j, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                        KenkokuSetugo2(i + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo2(i + 1, 20) = SinData(j, 18)

                                    End If
                                Next

                                KenkokuSetugo2(i + 1, 1) = CadData(i1, 3)

                                KenkokuSetugo2(i + 1, 16) = (Val(ListBox2.Items(i).ToString) - 500000) / 10

                                KenkokuSetugo2(i + 1, 18) = 4

                                KenkokuSetugo2(i + 1, 15) = "有"

                            ElseIf CadData(i1, 0) = 6 And _
                                (CadData(i1, 1) >= (CadData(i1, 2) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) - SakuzuGosa And _
                                 CadData(i1, 1) <= (CadData(i1, 2) - NanameSinData(NTori, 2)) * ix + NanameSinData(NTori, 1) + SakuzuGosa) And _
                                CadData(i1, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                CadData(i1, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa Then

                                For j = 1 To SinCount

                                    If (SinData(j, 0) = 2 And _
                                        (SinData(j, 2) >= (Val(ListBox2.Items(i).ToString) - 500000) / 10 - SakuzuGosa And _
                                         SinData(j, 2) <= (Val(ListBox2.Items(i).ToString) - 500000) / 10 + SakuzuGosa)) Then

                                        KenkokuSetugo2(i + 1, 0) = SinData(j, 9)
                                        KenkokuSetugo2(i + 1, 20) = SinData(j, 18)

                                    End If
                                Next

                                KenkokuSetugo2(i + 1, 1) = CadData(i1, 1)

                                KenkokuSetugo2(i + 1, 16) = (Val(ListBox2.Items(i).ToString) - 500000) / 10

                                KenkokuSetugo2(i + 1, 18) = 4

                                KenkokuSetugo2(i + 1, 15) = "有"

                            End If

                        End If

                    End If

                Next

                ' The same 50-row cap stops the column loop in mode 4 once the key at index 49 has
                ' been processed.
                If i = 49 Then
                    Exit For
                End If

            Next

        End If

        ' This count tells the joint calculation how many rows, starting from row 1, are filled.
        KenkokuSetugoCount = ListBox2.Items.Count
        ' The message shows the full list count, while rows and the count stop at 50.
        If KenkokuSetugoCount > 50 Then
            ' With the cap, the count stays equal to the number of rows the second pass can have
            ' filled, because rows beyond 50 were never written. No message appears when there are
            ' 50 or fewer columns.
            KenkokuSetugoCount = 50
            ' Str puts a leading space before a non-negative number, so the count appears with a
            ' space in front of it. MessageBox.Show waits for OK before the calculation calls run.
            MessageBox.Show("この通りの柱位置数は、" & Str(ListBox2.Items.Count) & " です。" & vbCr & vbCr & "許容の 50 まで計算をします。",
                                          "柱位置数オーバー", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' These calls run even when no column was found, for example when NanameSinData(NTori,0)
        ' is neither 3 nor 4. KenkokuSetugoCount is then 0.
        Call SetugoKeisanAll()
        ' SubBordHyo is called after SetugoKeisanAll, in this fixed order, once KenkokuSetugoCount
        ' and both tables are set.
        Call SubBordHyo()
    End Sub

End Class
