Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Collects what lies strictly inside the dragged rectangle for the current WorkSentakuSyile
    ''' mode. Whole rows go into ItijiData and are counted by Kazu. Snap points go into SankakuData
    ''' and are counted by sankakucount. Mode 2 instead deletes NanameSinData lines. Each mode and
    ''' WorkStyle pair fills only one of the two counts, and the tail of the method decides what to
    ''' do from which count is nonzero. Every containment test uses strict &lt; and &gt;, so a point
    ''' lying exactly on the rectangle edge is never selected, and a drag with zero width or height
    ''' selects nothing.
    ''' </summary>
    Private Sub EriaSerch()
        ' Row index into whichever table the chosen branch walks: NanameSinData in mode 2,
        ' MensekiData in the mode 12 branch, and CadData in every other case. The whole-row copy
        ' at rabel26 sits inside the same For loop as the CadData tests. So when a GoTo lands
        ' there, mj still names the row that just passed, and both the ItijiData copy and
        ' WWorkLine take it from mj.
        Dim mj As Integer
        ' Column index for whole-row copies. It runs 0 to 9 when mode 2 moves NanameSinData rows
        ' through ItijiData, and 0 to 15 when a CadData row is copied at rabel26. ItijiData
        ' therefore has to be wide enough for whichever of the two widths the current mode copies.
        Dim mji As Integer
        ' Index of every duplicate scan over SankakuData. Each scan stops at
        ' Math.Min(sankakucount, 100), the number of rows actually written, so once the count
        ' passes 100 the scan still reads only rows 1 to 100. Example: with sankakucount at 120, a
        ' new point is compared with rows 1 to 100 and with nothing beyond them.
        Dim m2 As Integer
        ' Number of whole rows copied into ItijiData. In mode 2 it ends up as the number of
        ' NanameSinData lines that remain after deletion.
        Dim Kazu As Integer
        ' Number of distinct snap points found, including any beyond the 100 that SankakuData
        ' keeps. Mode 2 never assigns it, so it keeps the 0 every Integer local starts with. That
        ' is what lets mode 2 reach the DataSeiri branch at the end.
        Dim sankakucount As Integer
        ' Reset first, so that the early exits and the snap-point exit leave no count from an
        ' earlier call.
        ItijiDataCount = 0

        'マウスの座標の小→大に変換と、
        'モニターの座標（値が大→小※）→（値が小→大※）に変換
        If PX1 < PX3 Then
            ' Example: a drag from (300, 50) to (100, 200) gives wxx1 = 100, wxx2 = 300, wyy1 = 50
            ' and wyy2 = 200. Every test below assumes wxx1 <= wxx2 and wyy1 <= wyy2, so this
            ' ordering must run before any of them.
            wxx1 = PX1
            ' wxx1, wxx2, wyy1 and wyy2 are not declared in this method, so the ordered bounds
            ' outlive the call and still describe the last dragged rectangle afterwards, whichever
            ' branch ran. Every later test in this method reads these four values rather than PX1,
            ' PX3, PY1 or PY3.
            wxx2 = PX3
        Else
            ' Also taken when PX1 equals PX3. Both X bounds then hold the same value, so no
            ' coordinate can be strictly greater than one and strictly less than the other. A drag
            ' with no horizontal extent therefore selects nothing in any mode, including the type
            ' 200 offset tests.
            wxx1 = PX3
            wxx2 = PX1
        End If

        ' Same ordering for Y. When PY1 equals PY3, both bounds are equal and no strict test below
        ' can pass.
        If PY1 < PY3 Then
            ' Only a swap into a low and a high bound happens here. No axis flip or scaling is
            ' applied in this method, so PY values are compared directly with the stored Y columns
            ' of NanameSinData, MensekiData and CadData.
            wyy1 = PY1
            wyy2 = PY3
        Else
            ' Example: PY1 of 250 and PY3 of 40 reach this branch and give wyy1 40 and wyy2 250. A
            ' drag made upward or downward therefore produces the same rectangle.
            wyy1 = PY3
            wyy2 = PY1
        End If

        ' Mode 2 works on NanameSinData, not CadData, and removes the enclosed lines instead of
        ' collecting them. It never touches SankakuData or WWorkLine.
        If Module1.WorkSentakuSyile = 2 Then
            ' With no lines there is nothing to delete. This exit skips the redraw and beep at the
            ' end, and ItijiDataCount stays at the 0 set above.
            If Module1.NanameSinCount = 0 Then
                ' Leaving here also skips the Kazu reset and the ItijiData clear below. ItijiData
                ' keeps whatever an earlier call left in it, and NanameSinData is not touched.
                Exit Sub
            End If
            'まず両端点含む線を削除する
            For mj = 1 To Module1.NanameSinCount
                ' Only rows of type 3 or 4 qualify, and both endpoints, (1,2) and (3,4), must lie
                ' strictly inside. A line that crosses the rectangle edge is kept.
                If (NanameSinData(mj, 0) = 3 Or NanameSinData(mj, 0) = 4) _
                And wxx1 < NanameSinData(mj, 1) And wxx2 > NanameSinData(mj, 1) And wxx1 < NanameSinData(mj, 3) And wxx2 > NanameSinData(mj, 3) _
                And wyy1 < NanameSinData(mj, 2) And wyy2 > NanameSinData(mj, 2) And wyy1 < NanameSinData(mj, 4) And wyy2 > NanameSinData(mj, 4) Then
                    ' Zeroing all ten columns sets column 0 to 0. That is how the compaction loop
                    ' below knows the row was deleted.
                    For mji = 0 To 9
                        ' Deletion happens in place during this first pass, and no row is moved
                        ' yet. Rows after a deleted one keep their indices, so the loop can keep
                        ' walking 1 to NanameSinCount without skipping or rereading any row.
                        ' Example: with four lines and only row 2 enclosed, row 2 becomes all
                        ' zero, and rows 1, 3 and 4 stay untouched until compaction.
                        Module1.NanameSinData(mj, mji) = 0
                    Next mji
                End If
            Next mj
            '左記消した分を処理する
            Kazu = 0
            ' Clears every row, not only the rows written next, so ItijiData holds nothing from a
            ' previous call beyond the survivors.
            If ItijiData IsNot Nothing Then
                ' For a two-dimensional array, Length is the number of elements across both
                ' dimensions. This one call therefore clears every row and every column, including
                ' row 0, which the copy below never writes.
                Array.Clear(ItijiData, 0, ItijiData.Length)
            End If
            ' Survivors are copied in their original order, and their source rows are zeroed.
            ' Example: rows 1 to 4 with row 2 deleted become rows 1, 2 and 3, holding the old rows
            ' 1, 3 and 4, and the new count is 3. A row whose column 0 is neither 3 nor 4 is not
            ' copied, so it also leaves the live range. ItijiData needs at least NanameSinCount
            ' rows above index 0 and ten columns here.
            For mj = 1 To Module1.NanameSinCount
                ' Same type test as the deletion pass. A deleted row now holds 0 in column 0 and
                ' fails it, so the test both skips deleted rows and drops any row of another type.
                ' VB's Or evaluates both sides, so column 0 is read twice per row. That has no
                ' side effect here.
                If NanameSinData(mj, 0) = 3 Or NanameSinData(mj, 0) = 4 Then
                    ' Kazu is raised before it is used as an index, so the first survivor lands in
                    ' ItijiData row 1. This matches the one-based rows of NanameSinData that the
                    ' copy back below relies on.
                    Kazu = Kazu + 1
                    For mji = 0 To 9
                        ' Each cell is read into ItijiData before the next line zeroes the same
                        ' cell in NanameSinData. Swapping the two lines would copy zeros and lose
                        ' every surviving line.
                        ItijiData(Kazu, mji) = Module1.NanameSinData(mj, mji)
                        Module1.NanameSinData(mj, mji) = 0
                    Next mji
                End If
            Next mj
            ' The count shrinks to the survivors. Every type 3 or 4 row was zeroed in the loop
            ' above, so rows between the new count and the old one are left all zero after the
            ' copy back.
            Module1.NanameSinCount = Kazu
            ' Copies the survivors back into rows 1 to Kazu. Kazu stays the survivor count, so the
            ' tail of the method hands the remaining lines, not the deleted ones, to DataSeiri. If
            ' every line was deleted, Kazu is 0 and the method ends with a redraw and a beep.
            For mj = 1 To Module1.NanameSinCount
                ' ItijiData rows 1 to Kazu now hold exactly the survivors, because ItijiData was
                ' cleared and then filled from row 1 in this same call. Copying them back in order
                ' leaves NanameSinData packed with no gaps. Example: survivors at old rows 1, 3
                ' and 4 end up in rows 1, 2 and 3.
                For mji = 0 To 9
                    Module1.NanameSinData(mj, mji) = ItijiData(mj, mji)
                Next mji
            Next mj
        ElseIf Module1.WorkSentakuSyile = 12 And Module1.WorkStyle = 110 Then
            '面積ブロックも含める
            Kazu = 0
            ' A WWorkLine of 0 means no line has been recorded yet. Only the WorkStyle 112 copy
            ' step sets it. CadData indices start at 1, so 0 never collides with a real row.
            WWorkLine = 0
            ' Kazu stays at 0 through the whole MensekiData walk. When no point falls inside, both
            ' counts are still 0 after the loop, so neither result branch at the bottom runs.
            ' Control then goes on to the DrawstyleChk step and the final ItijiDataCount check.
            sankakucount = 0
            ' MensekiData is walked from index 0 to MensekiCount - 1, unlike CadData below, which
            ' runs from 1 to LineCount. Each row offers two points, (1,2) and (4,5), and only rows
            ' whose column 0 equals Kaisu are considered. This branch never touches Kazu, so it
            ' can only end through the snap-point exit.
            For mj = 0 To MensekiCount - 1
                ' With SentakuZumiChk set, only rows whose column 9 is 5 count, and the ElseIf
                ' branches below are never reached. Without it, any row on the current Kaisu
                ' counts.
                If SentakuZumiChk Then
                    '矩形点から対角点へ領域範囲内
                    If MensekiData(mj, 0) = Kaisu And MensekiData(mj, 9) = 5 _
                    And wxx1 < MensekiData(mj, 1) And wxx2 > MensekiData(mj, 1) _
                    And wyy1 < MensekiData(mj, 2) And wyy2 > MensekiData(mj, 2) Then
                        ' With no points stored yet, the duplicate scan would have nothing to
                        ' compare, so the first point is stored directly.
                        If sankakucount = 0 Then
                            ' The first point of the drag needs no duplicate scan. It becomes
                            ' SankakuData row 1, and the count becomes 1.
                            sankakucount = sankakucount + 1
                            ' sankakucount keeps rising past 100, but only the first 100 distinct
                            ' points are stored. Example: 130 distinct points leave SankakuData
                            ' rows 1 to 100 filled and sankakucount at 130 until it is clamped to
                            ' 100 at the end. SankakuData needs rows up to index 100 and columns
                            ' up to index 2.
                            If sankakucount <= 100 Then
                                ' Column 1 is tested against the X bounds and column 2 against the
                                ' Y bounds, and they are stored in that order. Each SankakuData
                                ' row therefore holds X in column 1 and Y in column 2. Column 0 of
                                ' SankakuData is never written in this method.
                                SankakuData(sankakucount, 1) = MensekiData(mj, 1)
                                SankakuData(sankakucount, 2) = MensekiData(mj, 2)
                            End If
                        Else
                            ' Example: rows 1 and 2 of SankakuData hold (10, 20) and (30, 40). A
                            ' MensekiData row whose first point is (30, 40) matches row 2 and
                            ' jumps to rabel7, with sankakucount still 2.
                            For m2 = 1 To Math.Min(sankakucount, 100)
                                ' Duplicates are found by exact equality of both coordinates.
                                ' Points that differ by any amount are both kept.
                                If SankakuData(m2, 1) = MensekiData(mj, 1) And SankakuData(m2, 2) = MensekiData(mj, 2) Then
                                    ' A duplicate first point only skips storing that point. The
                                    ' jump still goes on to test the second point of the same row.
                                    GoTo rabel7
                                End If
                            Next m2
                            ' Reached only when the scan ran to its end without a match. The point
                            ' then differs from every stored one and takes the next row number.
                            sankakucount = sankakucount + 1
                            ' Once the count is past 100, this test fails and nothing is written.
                            ' An unstored point lies beyond the scan range, so if the same
                            ' coordinates appear again they are counted again. The clamp to 100 at
                            ' the end of the method hides that excess.
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = MensekiData(mj, 1)
                                ' The raised count is used as the row, so rows are filled 1, 2, 3
                                ' in the order points are met while MensekiData is walked from
                                ' index 0.
                                SankakuData(sankakucount, 2) = MensekiData(mj, 2)
                            End If
                        End If
' Second point, (4,5), of a row whose first point was inside. It is reached both after storing the
' first point and after finding it to be a duplicate.
rabel7:
                        ' On every path into this label, the Kaisu and column 9 tests have already
                        ' passed for the current row. In practice the (4,5) bounds decide whether
                        ' the second point is taken.
                        If MensekiData(mj, 0) = Kaisu And MensekiData(mj, 9) = 5 _
                        And wxx1 < MensekiData(mj, 4) And wxx2 > MensekiData(mj, 4) _
                        And wyy1 < MensekiData(mj, 5) And wyy2 > MensekiData(mj, 5) Then
                            If sankakucount = 0 Then
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    ' Columns 4 and 5 give the second point's X and Y. They are
                                    ' tested against the X and Y bounds just as columns 1 and 2
                                    ' are for the first point, and they are stored in the same X
                                    ' then Y layout.
                                    SankakuData(sankakucount, 1) = MensekiData(mj, 4)
                                    SankakuData(sankakucount, 2) = MensekiData(mj, 5)
                                End If
                            Else
                                For m2 = 1 To Math.Min(sankakucount, 100)
                                    ' A match here ends the row but keeps whatever was stored for
                                    ' the first point. Example: a row whose first point (5, 5) is
                                    ' new and whose second point (10, 20) is already stored adds
                                    ' one row and raises the count by one.
                                    If SankakuData(m2, 1) = MensekiData(mj, 4) And SankakuData(m2, 2) = MensekiData(mj, 5) Then
                                        ' A duplicate second point ends the row, because rabel16
                                        ' is the end of the loop body.
                                        GoTo rabel16
                                    End If
                                Next m2
                                ' Example: the stored rows are (10, 20) and (30, 40), and a row
                                ' offers (30, 40) and then (50, 60). The first point jumps to
                                ' rabel7. The second point finds no match and becomes row 3, so
                                ' sankakucount goes from 2 to 3.
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = MensekiData(mj, 4)
                                    SankakuData(sankakucount, 2) = MensekiData(mj, 5)
                                End If
                            End If
                        End If
                        '対角点から矩形点へ領域範囲内
                    ElseIf MensekiData(mj, 0) = Kaisu And MensekiData(mj, 9) = 5 _
                    And wxx1 < MensekiData(mj, 4) And wxx2 > MensekiData(mj, 4) _
                    And wyy1 < MensekiData(mj, 5) And wyy2 > MensekiData(mj, 5) Then
                        ' Reached only when the first If failed. With Kaisu and column 9 matching,
                        ' the (1,2) point must lie outside, so this branch begins with the (4,5)
                        ' point.
                        If sankakucount = 0 Then
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = MensekiData(mj, 4)
                                SankakuData(sankakucount, 2) = MensekiData(mj, 5)
                            End If
                        Else
                            For m2 = 1 To Math.Min(sankakucount, 100)
                                If SankakuData(m2, 1) = MensekiData(mj, 4) And SankakuData(m2, 2) = MensekiData(mj, 5) Then
                                    ' A duplicate (4,5) point jumps to rabel1, not to rabel16, so
                                    ' the row still passes through the (1,2) test there before the
                                    ' loop moves on.
                                    GoTo rabel1
                                End If
                            Next m2
                            ' A (4,5) point that is new among the stored ones takes the next row,
                            ' exactly as in the branch above.
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = MensekiData(mj, 4)
                                SankakuData(sankakucount, 2) = MensekiData(mj, 5)
                            End If
                        End If
rabel1:
                        If MensekiData(mj, 0) = Kaisu And MensekiData(mj, 9) = 5 _
                        And wxx1 < MensekiData(mj, 1) And wxx2 > MensekiData(mj, 1) _
                        And wyy1 < MensekiData(mj, 2) And wyy2 > MensekiData(mj, 2) Then
                            If sankakucount = 0 Then
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = MensekiData(mj, 1)
                                    SankakuData(sankakucount, 2) = MensekiData(mj, 2)
                                End If
                            Else
                                For m2 = 1 To Math.Min(sankakucount, 100)
                                    If SankakuData(m2, 1) = MensekiData(mj, 1) And SankakuData(m2, 2) = MensekiData(mj, 2) Then
                                        GoTo rabel16
                                    End If
                                Next m2
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = MensekiData(mj, 1)
                                    SankakuData(sankakucount, 2) = MensekiData(mj, 2)
                                End If
                            End If
                        End If
                    End If
                ElseIf MensekiData(mj, 0) = Kaisu And wxx1 < MensekiData(mj, 1) And wxx2 > MensekiData(mj, 1) _
                And wyy1 < MensekiData(mj, 2) And wyy2 > MensekiData(mj, 2) Then
                    ' Without SentakuZumiChk, column 9 is not checked. Point (1,2) is tried first
                    ' and point (4,5) after it.
                    If sankakucount = 0 Then
                        ' Example: MensekiCount is 3, all three rows are on the current Kaisu, and
                        ' all six points are inside and distinct. This gives sankakucount 6 after
                        ' the loop and SankakuDataCount 6 at the exit.
                        sankakucount = sankakucount + 1
                        If sankakucount <= 100 Then
                            SankakuData(sankakucount, 1) = MensekiData(mj, 1)
                            SankakuData(sankakucount, 2) = MensekiData(mj, 2)
                        End If
                    Else
                        For m2 = 1 To Math.Min(sankakucount, 100)
                            If SankakuData(m2, 1) = MensekiData(mj, 1) And SankakuData(m2, 2) = MensekiData(mj, 2) Then
                                ' A duplicate first point jumps to rabel2, so the row's second
                                ' point is still tried.
                                GoTo rabel2
                            End If
                        Next m2
                        ' Example: with 100 points already stored, a new first point raises the
                        ' count to 101 and is not written. The second point of the same row is
                        ' then compared with rows 1 to 100 only.
                        sankakucount = sankakucount + 1
                        If sankakucount <= 100 Then
                            SankakuData(sankakucount, 1) = MensekiData(mj, 1)
                            SankakuData(sankakucount, 2) = MensekiData(mj, 2)
                        End If
                    End If
rabel2:
                    ' The Kaisu test repeats one that already passed for this row. Column 9 is not
                    ' read here either, so only the (4,5) bounds can fail.
                    If MensekiData(mj, 0) = Kaisu And wxx1 < MensekiData(mj, 4) And wxx2 > MensekiData(mj, 4) _
                    And wyy1 < MensekiData(mj, 5) And wyy2 > MensekiData(mj, 5) Then
                        If sankakucount = 0 Then
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = MensekiData(mj, 4)
                                SankakuData(sankakucount, 2) = MensekiData(mj, 5)
                            End If
                        Else
                            For m2 = 1 To Math.Min(sankakucount, 100)
                                If SankakuData(m2, 1) = MensekiData(mj, 4) And SankakuData(m2, 2) = MensekiData(mj, 5) Then
                                    ' A duplicate second point ends the row at rabel16. Any first
                                    ' point stored above for the same row is kept.
                                    GoTo rabel16
                                End If
                            Next m2
                            ' Points are added in the order rows are walked, index 0 first.
                            ' SankakuData row 1 therefore holds the first inside point of the
                            ' lowest MensekiData index that had one.
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = MensekiData(mj, 4)
                                SankakuData(sankakucount, 2) = MensekiData(mj, 5)
                            End If
                        End If
                    End If
                ElseIf MensekiData(mj, 0) = Kaisu And wxx1 < MensekiData(mj, 4) And wxx2 > MensekiData(mj, 4) _
                And wyy1 < MensekiData(mj, 5) And wyy2 > MensekiData(mj, 5) Then
                    ' Reached when the (1,2) point failed the bounds and the (4,5) point passed
                    ' them. The (4,5) point is stored first, and then rabel3 repeats the (1,2)
                    ' test.
                    If sankakucount = 0 Then
                        sankakucount = sankakucount + 1
                        If sankakucount <= 100 Then
                            SankakuData(sankakucount, 1) = MensekiData(mj, 4)
                            SankakuData(sankakucount, 2) = MensekiData(mj, 5)
                        End If
                    Else
                        For m2 = 1 To Math.Min(sankakucount, 100)
                            If SankakuData(m2, 1) = MensekiData(mj, 4) And SankakuData(m2, 2) = MensekiData(mj, 5) Then
                                ' The jump goes to rabel3 rather than to rabel16, so the row still
                                ' reaches the (1,2) test.
                                GoTo rabel3
                            End If
                        Next m2
                        ' This is a new (4,5) point from a row whose (1,2) point was outside. It
                        ' takes the next row while fewer than 100 are stored.
                        sankakucount = sankakucount + 1
                        If sankakucount <= 100 Then
                            SankakuData(sankakucount, 1) = MensekiData(mj, 4)
                            SankakuData(sankakucount, 2) = MensekiData(mj, 5)
                        End If
                    End If
rabel3:
                    If MensekiData(mj, 0) = Kaisu And wxx1 < MensekiData(mj, 1) And wxx2 > MensekiData(mj, 1) _
                    And wyy1 < MensekiData(mj, 2) And wyy2 > MensekiData(mj, 2) Then
                        If sankakucount = 0 Then
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = MensekiData(mj, 1)
                                SankakuData(sankakucount, 2) = MensekiData(mj, 2)
                            End If
                        Else
                            For m2 = 1 To Math.Min(sankakucount, 100)
                                If SankakuData(m2, 1) = MensekiData(mj, 1) And SankakuData(m2, 2) = MensekiData(mj, 2) Then
                                    GoTo rabel16
                                End If
                            Next m2
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = MensekiData(mj, 1)
                                SankakuData(sankakucount, 2) = MensekiData(mj, 2)
                            End If
                        End If
                    End If
                End If
' Every jump that finishes a MensekiData row lands here.
rabel16:
            Next mj
        Else
            Kazu = 0
            ' WWorkLine must start at 0 on each call, so that it records the first line taken in
            ' this drag and not one from an earlier drag.
            WWorkLine = 0
            sankakucount = 0
            ' With LineCount 0 the loop body never runs, both counts stay 0, and the method ends
            ' with a redraw and a beep. Column 8 of each CadData row is compared with Kaisu before
            ' anything else is considered. Each mode branch either jumps to rabel26 to take the
            ' whole row, or collects endpoints into SankakuData and then skips to rabel27.
            For mj = 1 To LineCount
                ' Mode 7 takes type 11 lines whole, under any WorkStyle, when both endpoints are
                ' strictly inside.
                If Module1.WorkSentakuSyile = 7 Then
                    ' VB's And does not short-circuit, so every column named in this condition is
                    ' read for every row, even after an earlier part fails. Example: with bounds
                    ' 100 to 300 in X and 50 to 200 in Y, a type 11 line from (120, 60) to (290,
                    ' 190) is taken, while one ending at x 300 is not.
                    If CadData(mj, 8) = Kaisu And CadData(mj, 0) = 11 _
                    And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                    And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                        ' The jump passes over the rest of the mode chain, and over the GoTo
                        ' rabel27 before the label, straight into the whole-row copy for this row.
                        GoTo rabel26
                    End If
                ElseIf Module1.WorkSentakuSyile = 9 Then
                    ' Under WorkStyle 110, mode 9 collects the endpoints of type 41 rows. It also
                    ' collects type 1 rows, but only while 補助線表示ToolStripMenuItem is checked. In
                    ' VB, And binds tighter than Or, so inside the parentheses the test reads
                    ' (checked And type 1) Or type 41. Dropping the parentheses would regroup the
                    ' whole condition: type 41 rows would skip the Kaisu test, and type 1 rows
                    ' would skip the rectangle test.
                    If Module1.WorkStyle = 110 Then
                        '通り芯線図面の時
                        '矩形点から対角点へ領域範囲内
                        If CadData(mj, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1 Or CadData(mj, 0) = 41) _
                        And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) _
                        And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) Then
                            ' Point (1,2) is inside. It is stored, then point (3,4) is tested at
                            ' rabel40.
                            If sankakucount = 0 Then
                                ' In this mode, the first inside point of the drag becomes
                                ' SankakuData row 1 without a scan.
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    ' Columns 1 and 2 give one end of the CadData line, and
                                    ' columns 3 and 4 give the other. Each pair is tested against
                                    ' the X and then the Y bounds, and is stored in that order.
                                    SankakuData(sankakucount, 1) = CadData(mj, 1)
                                    SankakuData(sankakucount, 2) = CadData(mj, 2)
                                End If
                            Else
                                For m2 = 1 To Math.Min(sankakucount, 100)
                                    ' Example: a neighbouring line that shares this end was
                                    ' processed earlier in the loop, so its (120, 80) end is
                                    ' already stored. The match jumps to rabel40, so the shared
                                    ' end is kept once while this line's far end is still tried.
                                    If SankakuData(m2, 1) = CadData(mj, 1) And SankakuData(m2, 2) = CadData(mj, 2) Then
                                        GoTo rabel40
                                    End If
                                Next m2
                                ' Stored points are filled in the walking order of CadData, row 1
                                ' first, so the row number of a point in SankakuData follows the
                                ' lowest CadData row that supplied it.
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 1)
                                    SankakuData(sankakucount, 2) = CadData(mj, 2)
                                End If
                            End If
' Point (3,4) of a row whose point (1,2) was inside, whether (1,2) was newly stored or was a
' duplicate.
rabel40:
                            ' Kaisu and the type test already passed on every path into this
                            ' label, so only the (3,4) bounds decide whether the far end is
                            ' stored.
                            If CadData(mj, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1 Or CadData(mj, 0) = 41) _
                            And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                            And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                                If sankakucount = 0 Then
                                    sankakucount = sankakucount + 1
                                    If sankakucount <= 100 Then
                                        SankakuData(sankakucount, 1) = CadData(mj, 3)
                                        SankakuData(sankakucount, 2) = CadData(mj, 4)
                                    End If
                                Else
                                    For m2 = 1 To Math.Min(sankakucount, 100)
                                        If SankakuData(m2, 1) = CadData(mj, 3) And SankakuData(m2, 2) = CadData(mj, 4) Then
                                            ' Jumping to rabel27 ends the row without the
                                            ' whole-row copy at rabel26. Snap-point branches never
                                            ' reach that copy.
                                            GoTo rabel27
                                        End If
                                    Next m2
                                    ' The far end is new among the stored points. It takes the
                                    ' next row while fewer than 100 are stored.
                                    sankakucount = sankakucount + 1
                                    If sankakucount <= 100 Then
                                        ' The far end of a type 41 or type 1 line is written in
                                        ' the same X, Y layout as its near end.
                                        SankakuData(sankakucount, 1) = CadData(mj, 3)
                                        SankakuData(sankakucount, 2) = CadData(mj, 4)
                                    End If
                                End If
                            End If
                        ElseIf CadData(mj, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1 Or CadData(mj, 0) = 41) _
                        And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                        And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                            ' Reached when the line's (1,2) end failed the bounds while its (3,4)
                            ' end passed them. The (3,4) end is stored first, and the row then
                            ' goes to rabel41.
                            If sankakucount = 0 Then
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 3)
                                    SankakuData(sankakucount, 2) = CadData(mj, 4)
                                End If
                            Else
                                For m2 = 1 To Math.Min(sankakucount, 100)
                                    If SankakuData(m2, 1) = CadData(mj, 3) And SankakuData(m2, 2) = CadData(mj, 4) Then
                                        ' The jump goes to rabel41 rather than rabel27, so the row
                                        ' still reaches the test there.
                                        GoTo rabel41
                                    End If
                                Next m2
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 3)
                                    SankakuData(sankakucount, 2) = CadData(mj, 4)
                                End If
                            End If
rabel41:
                            If CadData(mj, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1 Or CadData(mj, 0) = 41) _
                            And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) _
                            And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) Then
                                If sankakucount = 0 Then
                                    sankakucount = sankakucount + 1
                                    If sankakucount <= 100 Then
                                        SankakuData(sankakucount, 1) = CadData(mj, 1)
                                        SankakuData(sankakucount, 2) = CadData(mj, 2)
                                    End If
                                Else
                                    For m2 = 1 To Math.Min(sankakucount, 100)
                                        If SankakuData(m2, 1) = CadData(mj, 1) And SankakuData(m2, 2) = CadData(mj, 2) Then
                                            GoTo rabel27
                                        End If
                                    Next m2
                                    sankakucount = sankakucount + 1
                                    If sankakucount <= 100 Then
                                        SankakuData(sankakucount, 1) = CadData(mj, 1)
                                        SankakuData(sankakucount, 2) = CadData(mj, 2)
                                    End If
                                End If
                            End If
                        End If
                    ElseIf CadData(mj, 8) = Kaisu And CadData(mj, 0) = 41 _
                    And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                    And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                        ' Outside WorkStyle 110, mode 9 takes type 41 lines whole instead of
                        ' collecting their endpoints.
                        GoTo rabel26
                    End If
                ElseIf Module1.WorkSentakuSyile = 8 Then
                    ' Mode 8 only acts under WorkStyle 110. With any other WorkStyle it selects
                    ' nothing. Rows must be type 14 with column 6 equal to YukaKukakuHoko.
                    If Module1.WorkStyle = 110 Then
                        ' With SentakuZumiChk set, only the stricter tests inside this block are
                        ' tried. The looser ElseIf branches further down are not reached, even for
                        ' rows that fail the column 7 test.
                        If SentakuZumiChk Then
                            ' With SentakuZumiChk set, column 7 must also be 5.
                            If CadData(mj, 8) = Kaisu And CadData(mj, 0) = 14 And CadData(mj, 6) = YukaKukakuHoko And CadData(mj, 7) = 5 _
                            And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) _
                            And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) Then
                                ' Example: with YukaKukakuHoko at 2, a type 14 row whose column 6
                                ' holds 3 is skipped even when both of its ends are inside.
                                If sankakucount = 0 Then
                                    sankakucount = sankakucount + 1
                                    If sankakucount <= 100 Then
                                        ' The first stored point of mode 8 comes from the lowest
                                        ' CadData row that passes all of these tests.
                                        SankakuData(sankakucount, 1) = CadData(mj, 1)
                                        SankakuData(sankakucount, 2) = CadData(mj, 2)
                                    End If
                                Else
                                    For m2 = 1 To Math.Min(sankakucount, 100)
                                        If SankakuData(m2, 1) = CadData(mj, 1) And SankakuData(m2, 2) = CadData(mj, 2) Then
                                            ' A duplicate first end jumps to rabel42, so the (3,4)
                                            ' end is still tried.
                                            GoTo rabel42
                                        End If
                                    Next m2
                                    sankakucount = sankakucount + 1
                                    If sankakucount <= 100 Then
                                        SankakuData(sankakucount, 1) = CadData(mj, 1)
                                        SankakuData(sankakucount, 2) = CadData(mj, 2)
                                    End If
                                End If
rabel42:
                                ' The type, column 6 and column 7 tests are all repeated here.
                                ' Only the (3,4) bounds are new.
                                If CadData(mj, 8) = Kaisu And CadData(mj, 0) = 14 And CadData(mj, 6) = YukaKukakuHoko And CadData(mj, 7) = 5 _
                                And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                                And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                                    If sankakucount = 0 Then
                                        sankakucount = sankakucount + 1
                                        If sankakucount <= 100 Then
                                            SankakuData(sankakucount, 1) = CadData(mj, 3)
                                            SankakuData(sankakucount, 2) = CadData(mj, 4)
                                        End If
                                    Else
                                        For m2 = 1 To Math.Min(sankakucount, 100)
                                            If SankakuData(m2, 1) = CadData(mj, 3) And SankakuData(m2, 2) = CadData(mj, 4) Then
                                                ' A duplicate far end ends the row at rabel27 and
                                                ' keeps any near end stored above.
                                                GoTo rabel27
                                            End If
                                        Next m2
                                        ' Example: two type 14 rows share the end (200, 150). That
                                        ' point is stored once, and the second row's match jumps
                                        ' to rabel42 or rabel27, depending on which of its ends
                                        ' holds the point.
                                        sankakucount = sankakucount + 1
                                        If sankakucount <= 100 Then
                                            SankakuData(sankakucount, 1) = CadData(mj, 3)
                                            SankakuData(sankakucount, 2) = CadData(mj, 4)
                                        End If
                                    End If
                                End If
                            ElseIf CadData(mj, 8) = Kaisu And CadData(mj, 0) = 14 And CadData(mj, 6) = YukaKukakuHoko And CadData(mj, 7) = 5 _
                            And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                            And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                                ' Reached when the (1,2) end is outside and the (3,4) end is
                                ' inside, so (3,4) is stored first.
                                If sankakucount = 0 Then
                                    sankakucount = sankakucount + 1
                                    If sankakucount <= 100 Then
                                        SankakuData(sankakucount, 1) = CadData(mj, 3)
                                        SankakuData(sankakucount, 2) = CadData(mj, 4)
                                    End If
                                Else
                                    For m2 = 1 To Math.Min(sankakucount, 100)
                                        If SankakuData(m2, 1) = CadData(mj, 3) And SankakuData(m2, 2) = CadData(mj, 4) Then
                                            GoTo rabel43
                                        End If
                                    Next m2
                                    sankakucount = sankakucount + 1
                                    If sankakucount <= 100 Then
                                        SankakuData(sankakucount, 1) = CadData(mj, 3)
                                        SankakuData(sankakucount, 2) = CadData(mj, 4)
                                    End If
                                End If
rabel43:
                                If CadData(mj, 8) = Kaisu And CadData(mj, 0) = 14 And CadData(mj, 6) = YukaKukakuHoko And CadData(mj, 7) = 5 _
                                And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) _
                                And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) Then
                                    If sankakucount = 0 Then
                                        sankakucount = sankakucount + 1
                                        If sankakucount <= 100 Then
                                            SankakuData(sankakucount, 1) = CadData(mj, 1)
                                            SankakuData(sankakucount, 2) = CadData(mj, 2)
                                        End If
                                    Else
                                        For m2 = 1 To Math.Min(sankakucount, 100)
                                            If SankakuData(m2, 1) = CadData(mj, 1) And SankakuData(m2, 2) = CadData(mj, 2) Then
                                                GoTo rabel27
                                            End If
                                        Next m2
                                        sankakucount = sankakucount + 1
                                        If sankakucount <= 100 Then
                                            SankakuData(sankakucount, 1) = CadData(mj, 1)
                                            SankakuData(sankakucount, 2) = CadData(mj, 2)
                                        End If
                                    End If
                                End If
                            End If
                        ElseIf CadData(mj, 8) = Kaisu And CadData(mj, 0) = 14 And CadData(mj, 6) = YukaKukakuHoko _
                        And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) _
                        And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) Then
                            ' Without SentakuZumiChk, column 7 is not read, so a type 14 row is
                            ' taken on Kaisu, type, column 6 and bounds alone.
                            If sankakucount = 0 Then
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 1)
                                    SankakuData(sankakucount, 2) = CadData(mj, 2)
                                End If
                            Else
                                For m2 = 1 To Math.Min(sankakucount, 100)
                                    If SankakuData(m2, 1) = CadData(mj, 1) And SankakuData(m2, 2) = CadData(mj, 2) Then
                                        ' Skips to rabel44 on a duplicate, so the far end is still
                                        ' tried.
                                        GoTo rabel44
                                    End If
                                Next m2
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 1)
                                    SankakuData(sankakucount, 2) = CadData(mj, 2)
                                End If
                            End If
rabel44:
                            If CadData(mj, 8) = Kaisu And CadData(mj, 0) = 14 And CadData(mj, 6) = YukaKukakuHoko _
                            And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                            And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                                If sankakucount = 0 Then
                                    sankakucount = sankakucount + 1
                                    If sankakucount <= 100 Then
                                        SankakuData(sankakucount, 1) = CadData(mj, 3)
                                        SankakuData(sankakucount, 2) = CadData(mj, 4)
                                    End If
                                Else
                                    For m2 = 1 To Math.Min(sankakucount, 100)
                                        If SankakuData(m2, 1) = CadData(mj, 3) And SankakuData(m2, 2) = CadData(mj, 4) Then
                                            GoTo rabel27
                                        End If
                                    Next m2
                                    ' Both ends of one type 14 row can be stored, which raises the
                                    ' count by two for that row.
                                    sankakucount = sankakucount + 1
                                    If sankakucount <= 100 Then
                                        SankakuData(sankakucount, 1) = CadData(mj, 3)
                                        SankakuData(sankakucount, 2) = CadData(mj, 4)
                                    End If
                                End If
                            End If
                        ElseIf CadData(mj, 8) = Kaisu And CadData(mj, 0) = 14 And CadData(mj, 6) = YukaKukakuHoko _
                        And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                        And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                            ' Reached when only the (3,4) end passed. It is stored, and then
                            ' rabel45 repeats the (1,2) test.
                            If sankakucount = 0 Then
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 3)
                                    SankakuData(sankakucount, 2) = CadData(mj, 4)
                                End If
                            Else
                                For m2 = 1 To Math.Min(sankakucount, 100)
                                    If SankakuData(m2, 1) = CadData(mj, 3) And SankakuData(m2, 2) = CadData(mj, 4) Then
                                        GoTo rabel45
                                    End If
                                Next m2
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 3)
                                    SankakuData(sankakucount, 2) = CadData(mj, 4)
                                End If
                            End If
rabel45:
                            If CadData(mj, 8) = Kaisu And CadData(mj, 0) = 14 And CadData(mj, 6) = YukaKukakuHoko _
                            And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) _
                            And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) Then
                                If sankakucount = 0 Then
                                    sankakucount = sankakucount + 1
                                    If sankakucount <= 100 Then
                                        SankakuData(sankakucount, 1) = CadData(mj, 1)
                                        SankakuData(sankakucount, 2) = CadData(mj, 2)
                                    End If
                                Else
                                    For m2 = 1 To Math.Min(sankakucount, 100)
                                        If SankakuData(m2, 1) = CadData(mj, 1) And SankakuData(m2, 2) = CadData(mj, 2) Then
                                            GoTo rabel27
                                        End If
                                    Next m2
                                    sankakucount = sankakucount + 1
                                    If sankakucount <= 100 Then
                                        SankakuData(sankakucount, 1) = CadData(mj, 1)
                                        SankakuData(sankakucount, 2) = CadData(mj, 2)
                                    End If
                                End If
                            End If
                        End If
                    End If
                ElseIf Module1.WorkSentakuSyile = 3 Then
                    ' Mode 3 collects endpoints of type 1 rows only, and only while
                    ' 補助線表示ToolStripMenuItem is checked. With the menu unchecked, or outside
                    ' WorkStyle 110, it selects nothing.
                    If Module1.WorkStyle = 110 Then
                        ' With the menu unchecked, the inner And is False for every row, so none
                        ' of the tests in this block can pass and mode 3 adds no points.
                        If CadData(mj, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1) _
                        And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) _
                        And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) Then
                            If sankakucount = 0 Then
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 1)
                                    SankakuData(sankakucount, 2) = CadData(mj, 2)
                                End If
                            Else
                                For m2 = 1 To Math.Min(sankakucount, 100)
                                    If SankakuData(m2, 1) = CadData(mj, 1) And SankakuData(m2, 2) = CadData(mj, 2) Then
                                        ' A duplicate first end jumps to rabel46, so the far end
                                        ' is still tried.
                                        GoTo rabel46
                                    End If
                                Next m2
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 1)
                                    SankakuData(sankakucount, 2) = CadData(mj, 2)
                                End If
                            End If
rabel46:
                            If CadData(mj, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1) _
                            And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                            And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                                If sankakucount = 0 Then
                                    sankakucount = sankakucount + 1
                                    If sankakucount <= 100 Then
                                        SankakuData(sankakucount, 1) = CadData(mj, 3)
                                        SankakuData(sankakucount, 2) = CadData(mj, 4)
                                    End If
                                Else
                                    For m2 = 1 To Math.Min(sankakucount, 100)
                                        If SankakuData(m2, 1) = CadData(mj, 3) And SankakuData(m2, 2) = CadData(mj, 4) Then
                                            GoTo rabel27
                                        End If
                                    Next m2
                                    ' Example: with the menu checked, a type 1 row from (150, 80)
                                    ' to (250, 120) inside bounds 100 to 300 by 50 to 200 adds two
                                    ' points. This raises sankakucount by 2, unless either point
                                    ' is already stored.
                                    sankakucount = sankakucount + 1
                                    If sankakucount <= 100 Then
                                        SankakuData(sankakucount, 1) = CadData(mj, 3)
                                        SankakuData(sankakucount, 2) = CadData(mj, 4)
                                    End If
                                End If
                            End If
                        ElseIf CadData(mj, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1) _
                        And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                        And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                            ' Reached when only the (3,4) end of a type 1 row is inside.
                            If sankakucount = 0 Then
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 3)
                                    SankakuData(sankakucount, 2) = CadData(mj, 4)
                                End If
                            Else
                                For m2 = 1 To Math.Min(sankakucount, 100)
                                    If SankakuData(m2, 1) = CadData(mj, 3) And SankakuData(m2, 2) = CadData(mj, 4) Then
                                        GoTo rabel47
                                    End If
                                Next m2
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 3)
                                    SankakuData(sankakucount, 2) = CadData(mj, 4)
                                End If
                            End If
rabel47:
                            If CadData(mj, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1) _
                            And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) _
                            And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) Then
                                If sankakucount = 0 Then
                                    sankakucount = sankakucount + 1
                                    If sankakucount <= 100 Then
                                        SankakuData(sankakucount, 1) = CadData(mj, 1)
                                        SankakuData(sankakucount, 2) = CadData(mj, 2)
                                    End If
                                Else
                                    For m2 = 1 To Math.Min(sankakucount, 100)
                                        If SankakuData(m2, 1) = CadData(mj, 1) And SankakuData(m2, 2) = CadData(mj, 2) Then
                                            GoTo rabel27
                                        End If
                                    Next m2
                                    sankakucount = sankakucount + 1
                                    If sankakucount <= 100 Then
                                        SankakuData(sankakucount, 1) = CadData(mj, 1)
                                        SankakuData(sankakucount, 2) = CadData(mj, 2)
                                    End If
                                End If
                            End If
                        End If
                    End If
                ElseIf (Module1.WorkSentakuSyile = 4 Or Module1.WorkSentakuSyile = 6) And Module1.WorkStyle = 110 Then
                    ' Modes 4 and 6 use the same filter as mode 3. Outside WorkStyle 110 they are
                    ' not matched here and fall through to the final Else, which takes whole
                    ' lines.
                    If CadData(mj, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1) _
                    And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) _
                    And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) Then
                        ' Example: with the menu checked and bounds 100 to 300 by 50 to 200, a
                        ' type 1 line from (150, 100) to (400, 100) gives only its (150, 100) end,
                        ' because 400 fails the X bound.
                        If sankakucount = 0 Then
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = CadData(mj, 1)
                                SankakuData(sankakucount, 2) = CadData(mj, 2)
                            End If
                        Else
                            For m2 = 1 To Math.Min(sankakucount, 100)
                                If SankakuData(m2, 1) = CadData(mj, 1) And SankakuData(m2, 2) = CadData(mj, 2) Then
                                    ' Jumps to rabel48, so the far end is still tried.
                                    GoTo rabel48
                                End If
                            Next m2
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = CadData(mj, 1)
                                SankakuData(sankakucount, 2) = CadData(mj, 2)
                            End If
                        End If
rabel48:
                        If CadData(mj, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1) _
                        And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                        And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                            If sankakucount = 0 Then
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 3)
                                    SankakuData(sankakucount, 2) = CadData(mj, 4)
                                End If
                            Else
                                For m2 = 1 To Math.Min(sankakucount, 100)
                                    If SankakuData(m2, 1) = CadData(mj, 3) And SankakuData(m2, 2) = CadData(mj, 4) Then
                                        GoTo rabel27
                                    End If
                                Next m2
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 3)
                                    SankakuData(sankakucount, 2) = CadData(mj, 4)
                                End If
                            End If
                        End If
                    ElseIf CadData(mj, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1) _
                    And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                    And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                        ' Reached when the (1,2) end is outside, so the (3,4) end is stored first.
                        If sankakucount = 0 Then
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = CadData(mj, 3)
                                SankakuData(sankakucount, 2) = CadData(mj, 4)
                            End If
                        Else
                            For m2 = 1 To Math.Min(sankakucount, 100)
                                If SankakuData(m2, 1) = CadData(mj, 3) And SankakuData(m2, 2) = CadData(mj, 4) Then
                                    GoTo rabel49
                                End If
                            Next m2
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = CadData(mj, 3)
                                SankakuData(sankakucount, 2) = CadData(mj, 4)
                            End If
                        End If
rabel49:
                        If CadData(mj, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1) _
                        And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) _
                        And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) Then
                            If sankakucount = 0 Then
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 1)
                                    SankakuData(sankakucount, 2) = CadData(mj, 2)
                                End If
                            Else
                                For m2 = 1 To Math.Min(sankakucount, 100)
                                    If SankakuData(m2, 1) = CadData(mj, 1) And SankakuData(m2, 2) = CadData(mj, 2) Then
                                        GoTo rabel27
                                    End If
                                Next m2
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 1)
                                    SankakuData(sankakucount, 2) = CadData(mj, 2)
                                End If
                            End If
                        End If
                    End If
                ElseIf Module1.WorkSentakuSyile = 0 And Module1.WorkStyle = 110 Then
                    '全選択の時。全てが有効
                    If SentakuZumiChk Then
                        ' With SentakuZumiChk set, mode 0 looks only at type 5 or 500 rows whose
                        ' column 7 is 5, and type 1 rows are not considered at all. Only one point
                        ' per row is taken: (1,2) if it is inside, otherwise (3,4).
                        If CadData(mj, 8) = Kaisu And (CadData(mj, 0) = 5 Or CadData(mj, 0) = 500) And CadData(mj, 7) = 5 _
                        And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) _
                        And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) Then
                            ' Example: a type 5 row with both ends inside gives only its (1,2)
                            ' end. The (3,4) test is an ElseIf of this one, so it runs only when
                            ' (1,2) fails.
                            If sankakucount = 0 Then
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 1)
                                    SankakuData(sankakucount, 2) = CadData(mj, 2)
                                End If
                            Else
                                For m2 = 1 To Math.Min(sankakucount, 100)
                                    If SankakuData(m2, 1) = CadData(mj, 1) And SankakuData(m2, 2) = CadData(mj, 2) Then
                                        ' A duplicate here ends the row, because no second point
                                        ' is tried for these types.
                                        GoTo rabel27
                                    End If
                                Next m2
                                ' At most one point per type 5 or 500 row is stored, so on this
                                ' path sankakucount rises by at most 1 per row.
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 1)
                                    SankakuData(sankakucount, 2) = CadData(mj, 2)
                                End If
                            End If
                        ElseIf CadData(mj, 8) = Kaisu And (CadData(mj, 0) = 5 Or CadData(mj, 0) = 500) And CadData(mj, 7) = 5 _
                        And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                        And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                            ' Reached only when the (1,2) end of a type 5 or 500 row with column 7
                            ' at 5 is outside. The (3,4) end is stored instead.
                            If sankakucount = 0 Then
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 3)
                                    SankakuData(sankakucount, 2) = CadData(mj, 4)
                                End If
                            Else
                                For m2 = 1 To Math.Min(sankakucount, 100)
                                    If SankakuData(m2, 1) = CadData(mj, 3) And SankakuData(m2, 2) = CadData(mj, 4) Then
                                        GoTo rabel27
                                    End If
                                Next m2
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 3)
                                    SankakuData(sankakucount, 2) = CadData(mj, 4)
                                End If
                            End If
                        End If
                    ElseIf CadData(mj, 8) = Kaisu And (CadData(mj, 0) = 5 Or CadData(mj, 0) = 500) _
                    And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) _
                    And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) Then
                        ' Without SentakuZumiChk, type 5 and 500 rows are taken whatever column 7
                        ' holds, still one point per row.
                        If sankakucount = 0 Then
                            ' Type 5 and 500 rows are matched before type 1 rows in this ElseIf
                            ' chain. A row can match only one branch, because each row has a
                            ' single type in column 0.
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = CadData(mj, 1)
                                SankakuData(sankakucount, 2) = CadData(mj, 2)
                            End If
                        Else
                            For m2 = 1 To Math.Min(sankakucount, 100)
                                If SankakuData(m2, 1) = CadData(mj, 1) And SankakuData(m2, 2) = CadData(mj, 2) Then
                                    GoTo rabel27
                                End If
                            Next m2
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = CadData(mj, 1)
                                SankakuData(sankakucount, 2) = CadData(mj, 2)
                            End If
                        End If
                    ElseIf CadData(mj, 8) = Kaisu And (CadData(mj, 0) = 5 Or CadData(mj, 0) = 500) _
                    And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                    And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                        ' Reached only when the (1,2) end is outside. The (3,4) end is stored
                        ' instead, still one point per row.
                        If sankakucount = 0 Then
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = CadData(mj, 3)
                                SankakuData(sankakucount, 2) = CadData(mj, 4)
                            End If
                        Else
                            For m2 = 1 To Math.Min(sankakucount, 100)
                                If SankakuData(m2, 1) = CadData(mj, 3) And SankakuData(m2, 2) = CadData(mj, 4) Then
                                    GoTo rabel27
                                End If
                            Next m2
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = CadData(mj, 3)
                                SankakuData(sankakucount, 2) = CadData(mj, 4)
                            End If
                        End If
                    ElseIf CadData(mj, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1) _
                    And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) _
                    And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) Then
                        ' Type 1 rows, only while the menu is checked, give both of their points,
                        ' as in mode 3.
                        If sankakucount = 0 Then
                            ' Type 1 rows are reached only without SentakuZumiChk, because the
                            ' SentakuZumiChk block of this mode has no type 1 test.
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = CadData(mj, 1)
                                SankakuData(sankakucount, 2) = CadData(mj, 2)
                            End If
                        Else
                            For m2 = 1 To Math.Min(sankakucount, 100)
                                If SankakuData(m2, 1) = CadData(mj, 1) And SankakuData(m2, 2) = CadData(mj, 2) Then
                                    GoTo rabel50
                                End If
                            Next m2
                            ' The (1,2) end of a type 1 row is stored, and then rabel50 tries its
                            ' (3,4) end.
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = CadData(mj, 1)
                                SankakuData(sankakucount, 2) = CadData(mj, 2)
                            End If
                        End If
rabel50:
                        If CadData(mj, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1) _
                        And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                        And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                            ' Kaisu and the type test already passed on every path here, so the
                            ' (3,4) bounds decide.
                            If sankakucount = 0 Then
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 3)
                                    SankakuData(sankakucount, 2) = CadData(mj, 4)
                                End If
                            Else
                                For m2 = 1 To Math.Min(sankakucount, 100)
                                    If SankakuData(m2, 1) = CadData(mj, 3) And SankakuData(m2, 2) = CadData(mj, 4) Then
                                        GoTo rabel27
                                    End If
                                Next m2
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 3)
                                    SankakuData(sankakucount, 2) = CadData(mj, 4)
                                End If
                            End If
                        End If
                    ElseIf CadData(mj, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1) _
                    And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                    And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                        ' Reached when only the (3,4) end of a type 1 row is inside. It is stored,
                        ' and then rabel51 repeats the (1,2) test.
                        If sankakucount = 0 Then
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = CadData(mj, 3)
                                SankakuData(sankakucount, 2) = CadData(mj, 4)
                            End If
                        Else
                            For m2 = 1 To Math.Min(sankakucount, 100)
                                If SankakuData(m2, 1) = CadData(mj, 3) And SankakuData(m2, 2) = CadData(mj, 4) Then
                                    GoTo rabel51
                                End If
                            Next m2
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = CadData(mj, 3)
                                SankakuData(sankakucount, 2) = CadData(mj, 4)
                            End If
                        End If
rabel51:
                        If CadData(mj, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1) _
                        And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) _
                        And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) Then
                            If sankakucount = 0 Then
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 1)
                                    SankakuData(sankakucount, 2) = CadData(mj, 2)
                                End If
                            Else
                                For m2 = 1 To Math.Min(sankakucount, 100)
                                    If SankakuData(m2, 1) = CadData(mj, 1) And SankakuData(m2, 2) = CadData(mj, 2) Then
                                        GoTo rabel27
                                    End If
                                Next m2
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 1)
                                    SankakuData(sankakucount, 2) = CadData(mj, 2)
                                End If
                            End If
                        End If
                    End If
                ElseIf Module1.WorkSentakuSyile = 10 And Module1.WorkStyle = 110 Then
                    ' Mode 10 follows the mode 0 pattern with type 51 in place of 5 and 500. It
                    ' takes one point per row and requires column 7 = 5 only under SentakuZumiChk.
                    ' Outside WorkStyle 110, mode 10 falls through to the final Else.
                    If SentakuZumiChk Then
                        ' Example: a type 51 row inside the rectangle with column 7 at 0 is passed
                        ' over while SentakuZumiChk is set, and is taken while it is clear.
                        If CadData(mj, 8) = Kaisu And CadData(mj, 0) = 51 And CadData(mj, 7) = 5 _
                        And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) _
                        And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) Then
                            If sankakucount = 0 Then
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 1)
                                    SankakuData(sankakucount, 2) = CadData(mj, 2)
                                End If
                            Else
                                For m2 = 1 To Math.Min(sankakucount, 100)
                                    If SankakuData(m2, 1) = CadData(mj, 1) And SankakuData(m2, 2) = CadData(mj, 2) Then
                                        GoTo rabel27
                                    End If
                                Next m2
                                ' As in mode 0, at most one point per type 51 row is stored.
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 1)
                                    SankakuData(sankakucount, 2) = CadData(mj, 2)
                                End If
                            End If
                        ElseIf CadData(mj, 8) = Kaisu And CadData(mj, 0) = 51 And CadData(mj, 7) = 5 _
                        And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                        And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                            ' Reached when the (1,2) end failed. The (3,4) end is stored instead,
                            ' which keeps it to one point per row.
                            If sankakucount = 0 Then
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 3)
                                    SankakuData(sankakucount, 2) = CadData(mj, 4)
                                End If
                            Else
                                For m2 = 1 To Math.Min(sankakucount, 100)
                                    If SankakuData(m2, 1) = CadData(mj, 3) And SankakuData(m2, 2) = CadData(mj, 4) Then
                                        GoTo rabel27
                                    End If
                                Next m2
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 3)
                                    SankakuData(sankakucount, 2) = CadData(mj, 4)
                                End If
                            End If
                        End If
                    ElseIf CadData(mj, 8) = Kaisu And CadData(mj, 0) = 51 _
                    And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) _
                    And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) Then
                        ' Without SentakuZumiChk, column 7 is not read for type 51 rows.
                        If sankakucount = 0 Then
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = CadData(mj, 1)
                                SankakuData(sankakucount, 2) = CadData(mj, 2)
                            End If
                        Else
                            For m2 = 1 To Math.Min(sankakucount, 100)
                                If SankakuData(m2, 1) = CadData(mj, 1) And SankakuData(m2, 2) = CadData(mj, 2) Then
                                    GoTo rabel27
                                End If
                            Next m2
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = CadData(mj, 1)
                                SankakuData(sankakucount, 2) = CadData(mj, 2)
                            End If
                        End If
                    ElseIf CadData(mj, 8) = Kaisu And CadData(mj, 0) = 51 _
                    And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                    And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                        ' Reached when only the (3,4) end of a type 51 row is inside.
                        If sankakucount = 0 Then
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = CadData(mj, 3)
                                SankakuData(sankakucount, 2) = CadData(mj, 4)
                            End If
                        Else
                            For m2 = 1 To Math.Min(sankakucount, 100)
                                If SankakuData(m2, 1) = CadData(mj, 3) And SankakuData(m2, 2) = CadData(mj, 4) Then
                                    GoTo rabel27
                                End If
                            Next m2
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = CadData(mj, 3)
                                SankakuData(sankakucount, 2) = CadData(mj, 4)
                            End If
                        End If
                    ElseIf CadData(mj, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1) _
                    And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) _
                    And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) Then
                        ' In mode 10, type 1 rows give both of their ends, as in mode 3, and only
                        ' without SentakuZumiChk, since the SentakuZumiChk block has no type 1
                        ' test.
                        If sankakucount = 0 Then
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = CadData(mj, 1)
                                SankakuData(sankakucount, 2) = CadData(mj, 2)
                            End If
                        Else
                            For m2 = 1 To Math.Min(sankakucount, 100)
                                If SankakuData(m2, 1) = CadData(mj, 1) And SankakuData(m2, 2) = CadData(mj, 2) Then
                                    ' Jumps to rabel52, so the far end is still tried.
                                    GoTo rabel52
                                End If
                            Next m2
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = CadData(mj, 1)
                                SankakuData(sankakucount, 2) = CadData(mj, 2)
                            End If
                        End If
rabel52:
                        If CadData(mj, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1) _
                        And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                        And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                            If sankakucount = 0 Then
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 3)
                                    SankakuData(sankakucount, 2) = CadData(mj, 4)
                                End If
                            Else
                                For m2 = 1 To Math.Min(sankakucount, 100)
                                    If SankakuData(m2, 1) = CadData(mj, 3) And SankakuData(m2, 2) = CadData(mj, 4) Then
                                        GoTo rabel27
                                    End If
                                Next m2
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 3)
                                    SankakuData(sankakucount, 2) = CadData(mj, 4)
                                End If
                            End If
                        End If
                    ElseIf CadData(mj, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1) _
                    And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                    And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                        ' Reached when only the (3,4) end of the type 1 row is inside.
                        If sankakucount = 0 Then
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = CadData(mj, 3)
                                SankakuData(sankakucount, 2) = CadData(mj, 4)
                            End If
                        Else
                            For m2 = 1 To Math.Min(sankakucount, 100)
                                If SankakuData(m2, 1) = CadData(mj, 3) And SankakuData(m2, 2) = CadData(mj, 4) Then
                                    GoTo rabel53
                                End If
                            Next m2
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = CadData(mj, 3)
                                SankakuData(sankakucount, 2) = CadData(mj, 4)
                            End If
                        End If
rabel53:
                        If CadData(mj, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1) _
                        And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) _
                        And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) Then
                            If sankakucount = 0 Then
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 1)
                                    SankakuData(sankakucount, 2) = CadData(mj, 2)
                                End If
                            Else
                                For m2 = 1 To Math.Min(sankakucount, 100)
                                    If SankakuData(m2, 1) = CadData(mj, 1) And SankakuData(m2, 2) = CadData(mj, 2) Then
                                        GoTo rabel27
                                    End If
                                Next m2
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 1)
                                    SankakuData(sankakucount, 2) = CadData(mj, 2)
                                End If
                            End If
                        End If
                    End If
                ElseIf Module1.WorkSentakuSyile = 11 Then
                    ' Under WorkStyle 110 with SentakuZumiChk set, mode 11 collects endpoints of
                    ' type 13 rows whose column 7 is 5, and type 1 rows are not considered.
                    ' Without SentakuZumiChk it also takes type 1 rows while the menu is checked,
                    ' and any column 7 value.
                    If Module1.WorkStyle = 110 Then
                        If SentakuZumiChk Then
                            ' Example: a type 13 row with column 7 at 5 and one end inside gives
                            ' only that end. With both ends inside it gives two points, unless one
                            ' of them is already stored.
                            If CadData(mj, 8) = Kaisu And CadData(mj, 0) = 13 And CadData(mj, 7) = 5 _
                            And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) _
                            And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) Then
                                If sankakucount = 0 Then
                                    sankakucount = sankakucount + 1
                                    If sankakucount <= 100 Then
                                        SankakuData(sankakucount, 1) = CadData(mj, 1)
                                        SankakuData(sankakucount, 2) = CadData(mj, 2)
                                    End If
                                Else
                                    For m2 = 1 To Math.Min(sankakucount, 100)
                                        If SankakuData(m2, 1) = CadData(mj, 1) And SankakuData(m2, 2) = CadData(mj, 2) Then
                                            ' A duplicate first end jumps to rabel54, so the (3,4)
                                            ' end is still tried.
                                            GoTo rabel54
                                        End If
                                    Next m2
                                    sankakucount = sankakucount + 1
                                    If sankakucount <= 100 Then
                                        SankakuData(sankakucount, 1) = CadData(mj, 1)
                                        SankakuData(sankakucount, 2) = CadData(mj, 2)
                                    End If
                                End If
rabel54:
                                If CadData(mj, 8) = Kaisu And CadData(mj, 0) = 13 And CadData(mj, 7) = 5 _
                                And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                                And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                                    If sankakucount = 0 Then
                                        sankakucount = sankakucount + 1
                                        If sankakucount <= 100 Then
                                            SankakuData(sankakucount, 1) = CadData(mj, 3)
                                            SankakuData(sankakucount, 2) = CadData(mj, 4)
                                        End If
                                    Else
                                        For m2 = 1 To Math.Min(sankakucount, 100)
                                            If SankakuData(m2, 1) = CadData(mj, 3) And SankakuData(m2, 2) = CadData(mj, 4) Then
                                                GoTo rabel27
                                            End If
                                        Next m2
                                        sankakucount = sankakucount + 1
                                        If sankakucount <= 100 Then
                                            SankakuData(sankakucount, 1) = CadData(mj, 3)
                                            SankakuData(sankakucount, 2) = CadData(mj, 4)
                                        End If
                                    End If
                                End If
                            ElseIf CadData(mj, 8) = Kaisu And CadData(mj, 0) = 13 And CadData(mj, 7) = 5 _
                            And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                            And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                                ' Reached when the (1,2) end is outside. (3,4) is stored first,
                                ' and then rabel55 repeats the (1,2) test.
                                If sankakucount = 0 Then
                                    sankakucount = sankakucount + 1
                                    If sankakucount <= 100 Then
                                        SankakuData(sankakucount, 1) = CadData(mj, 3)
                                        SankakuData(sankakucount, 2) = CadData(mj, 4)
                                    End If
                                Else
                                    For m2 = 1 To Math.Min(sankakucount, 100)
                                        If SankakuData(m2, 1) = CadData(mj, 3) And SankakuData(m2, 2) = CadData(mj, 4) Then
                                            GoTo rabel55
                                        End If
                                    Next m2
                                    sankakucount = sankakucount + 1
                                    If sankakucount <= 100 Then
                                        SankakuData(sankakucount, 1) = CadData(mj, 3)
                                        SankakuData(sankakucount, 2) = CadData(mj, 4)
                                    End If
                                End If
rabel55:
                                If CadData(mj, 8) = Kaisu And CadData(mj, 0) = 13 And CadData(mj, 7) = 5 _
                                And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) _
                                And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) Then
                                    If sankakucount = 0 Then
                                        sankakucount = sankakucount + 1
                                        If sankakucount <= 100 Then
                                            SankakuData(sankakucount, 1) = CadData(mj, 1)
                                            SankakuData(sankakucount, 2) = CadData(mj, 2)
                                        End If
                                    Else
                                        For m2 = 1 To Math.Min(sankakucount, 100)
                                            If SankakuData(m2, 1) = CadData(mj, 1) And SankakuData(m2, 2) = CadData(mj, 2) Then
                                                GoTo rabel27
                                            End If
                                        Next m2
                                        sankakucount = sankakucount + 1
                                        If sankakucount <= 100 Then
                                            SankakuData(sankakucount, 1) = CadData(mj, 1)
                                            SankakuData(sankakucount, 2) = CadData(mj, 2)
                                        End If
                                    End If
                                End If
                            End If
                        ElseIf CadData(mj, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1 Or CadData(mj, 0) = 13) _
                        And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) _
                        And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) Then
                            ' Same grouping as in mode 9: (checked And type 1) Or type 13.
                            If sankakucount = 0 Then
                                ' Without SentakuZumiChk, column 7 is not read, so type 13 rows
                                ' are taken on Kaisu and bounds alone.
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 1)
                                    SankakuData(sankakucount, 2) = CadData(mj, 2)
                                End If
                            Else
                                For m2 = 1 To Math.Min(sankakucount, 100)
                                    If SankakuData(m2, 1) = CadData(mj, 1) And SankakuData(m2, 2) = CadData(mj, 2) Then
                                        GoTo rabel56
                                    End If
                                Next m2
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 1)
                                    SankakuData(sankakucount, 2) = CadData(mj, 2)
                                End If
                            End If
rabel56:
                            If CadData(mj, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1 Or CadData(mj, 0) = 13) _
                            And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                            And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                                ' Only the (3,4) bounds are new here, because the type and Kaisu
                                ' tests already passed.
                                If sankakucount = 0 Then
                                    sankakucount = sankakucount + 1
                                    If sankakucount <= 100 Then
                                        SankakuData(sankakucount, 1) = CadData(mj, 3)
                                        SankakuData(sankakucount, 2) = CadData(mj, 4)
                                    End If
                                Else
                                    For m2 = 1 To Math.Min(sankakucount, 100)
                                        If SankakuData(m2, 1) = CadData(mj, 3) And SankakuData(m2, 2) = CadData(mj, 4) Then
                                            GoTo rabel27
                                        End If
                                    Next m2
                                    sankakucount = sankakucount + 1
                                    If sankakucount <= 100 Then
                                        SankakuData(sankakucount, 1) = CadData(mj, 3)
                                        SankakuData(sankakucount, 2) = CadData(mj, 4)
                                    End If
                                End If
                            End If
                        ElseIf CadData(mj, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1 Or CadData(mj, 0) = 13) _
                        And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                        And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                            ' Reached when only the (3,4) end is inside.
                            If sankakucount = 0 Then
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 3)
                                    SankakuData(sankakucount, 2) = CadData(mj, 4)
                                End If
                            Else
                                For m2 = 1 To Math.Min(sankakucount, 100)
                                    If SankakuData(m2, 1) = CadData(mj, 3) And SankakuData(m2, 2) = CadData(mj, 4) Then
                                        GoTo rabel57
                                    End If
                                Next m2
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 3)
                                    SankakuData(sankakucount, 2) = CadData(mj, 4)
                                End If
                            End If
rabel57:
                            If CadData(mj, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1 Or CadData(mj, 0) = 13) _
                            And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) _
                            And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) Then
                                If sankakucount = 0 Then
                                    sankakucount = sankakucount + 1
                                    If sankakucount <= 100 Then
                                        SankakuData(sankakucount, 1) = CadData(mj, 1)
                                        SankakuData(sankakucount, 2) = CadData(mj, 2)
                                    End If
                                Else
                                    For m2 = 1 To Math.Min(sankakucount, 100)
                                        If SankakuData(m2, 1) = CadData(mj, 1) And SankakuData(m2, 2) = CadData(mj, 2) Then
                                            GoTo rabel27
                                        End If
                                    Next m2
                                    sankakucount = sankakucount + 1
                                    If sankakucount <= 100 Then
                                        SankakuData(sankakucount, 1) = CadData(mj, 1)
                                        SankakuData(sankakucount, 2) = CadData(mj, 2)
                                    End If
                                End If
                            End If
                        End If
                    ElseIf CadData(mj, 8) = Kaisu And CadData(mj, 0) = 12 _
                    And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                    And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                        ' Outside WorkStyle 110, mode 11 takes type 12 lines whole. This is a
                        ' different type from the 13 collected above.
                        GoTo rabel26
                    End If
                ElseIf Module1.WorkSentakuSyile = 1 And Module1.WorkStyle = 112 Then
                    ' Mode 1 under WorkStyle 112 takes type 4 lines whole. The copy step then
                    ' marks them in CadData instead of removing them.
                    If CadData(mj, 8) = Kaisu And CadData(mj, 0) = 4 _
                    And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                    And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                        ' Passes straight to the copy at rabel26, where under this WorkStyle the
                        ' row is marked rather than removed.
                        GoTo rabel26
                    End If
                ElseIf Module1.WorkSentakuSyile = 1 And Module1.WorkStyle = 110 Then
                    ' Mode 1 under WorkStyle 110 collects endpoints of type 4 rows, and of type 1
                    ' rows while the menu is checked. Under any WorkStyle other than 110 or 112,
                    ' mode 1 falls through to the final Else.
                    If CadData(mj, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1 Or CadData(mj, 0) = 4) _
                    And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) _
                    And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) Then
                        ' Example: with the menu unchecked, a type 1 row is skipped here, while a
                        ' type 4 row with both ends inside adds up to two points.
                        If sankakucount = 0 Then
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = CadData(mj, 1)
                                SankakuData(sankakucount, 2) = CadData(mj, 2)
                            End If
                        Else
                            For m2 = 1 To Math.Min(sankakucount, 100)
                                If SankakuData(m2, 1) = CadData(mj, 1) And SankakuData(m2, 2) = CadData(mj, 2) Then
                                    ' Jumps to rabel58, so the far end is still tried.
                                    GoTo rabel58
                                End If
                            Next m2
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = CadData(mj, 1)
                                SankakuData(sankakucount, 2) = CadData(mj, 2)
                            End If
                        End If
rabel58:
                        If CadData(mj, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1 Or CadData(mj, 0) = 4) _
                        And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                        And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                            If sankakucount = 0 Then
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 3)
                                    SankakuData(sankakucount, 2) = CadData(mj, 4)
                                End If
                            Else
                                For m2 = 1 To Math.Min(sankakucount, 100)
                                    If SankakuData(m2, 1) = CadData(mj, 3) And SankakuData(m2, 2) = CadData(mj, 4) Then
                                        GoTo rabel27
                                    End If
                                Next m2
                                ' Type 4 and type 1 rows share one stored list, so an end common
                                ' to lines of both types is stored once.
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 3)
                                    SankakuData(sankakucount, 2) = CadData(mj, 4)
                                End If
                            End If
                        End If
                    ElseIf CadData(mj, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1 Or CadData(mj, 0) = 4) _
                    And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                    And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                        ' Reached when only the (3,4) end is inside, so it is stored first.
                        If sankakucount = 0 Then
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = CadData(mj, 3)
                                SankakuData(sankakucount, 2) = CadData(mj, 4)
                            End If
                        Else
                            For m2 = 1 To Math.Min(sankakucount, 100)
                                If SankakuData(m2, 1) = CadData(mj, 3) And SankakuData(m2, 2) = CadData(mj, 4) Then
                                    GoTo rabel59
                                End If
                            Next m2
                            sankakucount = sankakucount + 1
                            If sankakucount <= 100 Then
                                SankakuData(sankakucount, 1) = CadData(mj, 3)
                                SankakuData(sankakucount, 2) = CadData(mj, 4)
                            End If
                        End If
rabel59:
                        If CadData(mj, 8) = Kaisu And (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1 Or CadData(mj, 0) = 4) _
                        And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) _
                        And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) Then
                            If sankakucount = 0 Then
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 1)
                                    SankakuData(sankakucount, 2) = CadData(mj, 2)
                                End If
                            Else
                                For m2 = 1 To Math.Min(sankakucount, 100)
                                    If SankakuData(m2, 1) = CadData(mj, 1) And SankakuData(m2, 2) = CadData(mj, 2) Then
                                        GoTo rabel27
                                    End If
                                Next m2
                                sankakucount = sankakucount + 1
                                If sankakucount <= 100 Then
                                    SankakuData(sankakucount, 1) = CadData(mj, 1)
                                    SankakuData(sankakucount, 2) = CadData(mj, 2)
                                End If
                            End If
                        End If
                    End If
                Else
                    'なぞり範囲内で図面データを決定(左下→右上)
                    If CadData(mj, 8) = Kaisu And (CadData(mj, 0) = 4 Or (補助線表示ToolStripMenuItem.Checked And CadData(mj, 0) = 1)) _
                    And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) And wxx1 < CadData(mj, 3) And wxx2 > CadData(mj, 3) _
                    And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) And wyy1 < CadData(mj, 4) And wyy2 > CadData(mj, 4) Then
                        ' Whole lines of type 4, or of type 1 while the menu is checked, are taken
                        ' only when both endpoints are strictly inside. This Else serves every
                        ' mode and WorkStyle pair not matched above, including modes 0, 4, 6, 10
                        ' and 12 outside WorkStyle 110.
                        GoTo rabel26
                    ElseIf CadData(mj, 8) = Kaisu And CadData(mj, 0) = 200 Then
                        ' Values 0 and 4 add the offset to Y. Example: a row at (500, 200) with
                        ' Ykiten 30 and Ytaka 20 is tested at (500, 240). The / operator divides
                        ' in floating point, so an odd Ytaka adds a half: Ytaka 15 gives an offset
                        ' of Ykiten + 7.5.
                        If (CadData(mj, 10) = 0 Or CadData(mj, 10) = 4) _
                        And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) _
                        And wyy1 < CadData(mj, 2) + (Ykiten + Ytaka / 2) And wyy2 > CadData(mj, 2) + (Ykiten + Ytaka / 2) Then
                            ' A type 200 row is tested only at its (1,2) point moved by the
                            ' offset, and its columns 3 and 4 are not read. A row whose column 10
                            ' is outside 0 to 7 matches none of the four tests and is not taken.
                            GoTo rabel26
                        End If
                        ' Values 1 and 5 add the offset to X. With the same numbers the row is
                        ' tested at (540, 200).
                        If (CadData(mj, 10) = 1 Or CadData(mj, 10) = 5) _
                        And wxx1 < CadData(mj, 1) + (Ykiten + Ytaka / 2) And wxx2 > CadData(mj, 1) + (Ykiten + Ytaka / 2) _
                        And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) Then
                            ' The four value pairs do not overlap, so at most one of these tests
                            ' applies to a row. When it fails, control reaches the GoTo rabel27
                            ' below.
                            GoTo rabel26
                        End If
                        ' Values 2 and 6 subtract the offset from Y. With the same numbers the row
                        ' is tested at (500, 160).
                        If (CadData(mj, 10) = 2 Or CadData(mj, 10) = 6) _
                        And wxx1 < CadData(mj, 1) And wxx2 > CadData(mj, 1) _
                        And wyy1 < CadData(mj, 2) - (Ykiten + Ytaka / 2) And wyy2 > CadData(mj, 2) - (Ykiten + Ytaka / 2) Then
                            ' Ykiten and Ytaka are not declared in this method, so their values at
                            ' the time of the drag decide where each type 200 row is tested.
                            GoTo rabel26
                        End If
                        ' Values 3 and 7 subtract the offset from X. With the same numbers the row
                        ' is tested at (460, 200).
                        If (CadData(mj, 10) = 3 Or CadData(mj, 10) = 7) _
                        And wxx1 < CadData(mj, 1) - (Ykiten + Ytaka / 2) And wxx2 > CadData(mj, 1) - (Ykiten + Ytaka / 2) _
                        And wyy1 < CadData(mj, 2) And wyy2 > CadData(mj, 2) Then
                            ' Example: with Ykiten 30, Ytaka 20 and X bounds 450 to 480, a value 3
                            ' row at x 500 is tested at 460. It is taken if its Y is inside.
                            GoTo rabel26
                        End If
                    End If
                End If
                ' Rows that matched nothing, and rows whose endpoints were collected as snap
                ' points, skip the whole-row copy.
                GoTo rabel27

' Whole-row selection. ItijiData needs at least as many rows above index 0 as there are selected
' lines, and 16 columns.
rabel26:
                ' Kazu starts at 0 and is raised before use, so the first selected line lands in
                ' ItijiData row 1, and row 0 is not written here.
                Kazu = Kazu + 1
                ' Under WorkStyle 112 the row stays in CadData and is only marked. Every other
                ' WorkStyle removes it from CadData.
                If WorkStyle = 112 Then
                    ' The mark is written before the copy, so the ItijiData copy also carries 5 in
                    ' column 7. This is the same value the SentakuZumiChk branches test for in
                    ' column 7.
                    CadData(mj, 7) = 5
                    ' Keeps the index of the first line taken in this drag. Later lines leave it
                    ' unchanged.
                    If WWorkLine = 0 Then
                        ' Example: if rows 3 and 7 are taken in one drag, the loop meets row 3
                        ' first, so WWorkLine becomes 3 and stays 3.
                        WWorkLine = mj
                    End If
                    ' The CadData row is left in place, and the type 4 test in mode 1 does not
                    ' look at column 7. A later drag over the same line therefore takes it again.
                    For mji = 0 To 15
                        ItijiData(Kazu, mji) = Module1.CadData(mj, mji)
                    Next mji
                Else
                    '抽出済み図面集計データ
                    For mji = 0 To 15
                        ' The row keeps its index with all 16 columns zero, and LineCount is not
                        ' reduced. A type of 0 matches none of the types tested in this method, so
                        ' later searches pass over it.
                        ItijiData(Kazu, mji) = Module1.CadData(mj, mji)
                        ' Each cell is copied before it is zeroed. Reversing the two lines would
                        ' copy zeros into ItijiData.
                        Module1.CadData(mj, mji) = 0
                    Next mji
                End If
' End of every CadData row, whether it was selected or not.
rabel27:
            Next mj
        End If

        ' Each mode and WorkStyle pair fills only one of Kazu and sankakucount, so at most one of
        ' these two branches runs. When both are 0, neither runs and control falls through to the
        ' checks below.
        If sankakucount = 0 And Kazu > 0 Then
            ' ItijiDataCount goes from the 0 set at the top to the number of ItijiData rows filled
            ' in this call. In the CadData modes, rows beyond that count may still hold data from
            ' earlier calls, since only mode 2 clears ItijiData.
            ItijiDataCount = Kazu
            ' DataSeiri receives the count through ItijiDataCount, so ItijiDataCount is set first.
            DataSeiri()
        ElseIf sankakucount > 0 And Kazu = 0 Then
            ' Drops the points counted beyond the 100 actually stored, so SankakuDataCount never
            ' exceeds what SankakuData holds.
            If sankakucount > 100 Then
                ' Example: 130 counted points become 100 here, matching the 100 rows SankakuData
                ' holds.
                sankakucount = 100
            End If
            ' The snap-point result leaves here with ItijiDataCount still 0. For it, the
            ' DrawstyleChk step and the redraw below do not run.
            Module1.SankakuDataCount = sankakucount
            ' EriaSerchChk is set for the snap-point result as well. It is the same flag the lines
            ' path sets further down when ItijiDataCount is above 0.
            Module1.EriaSerchChk = True
            Exit Sub
        End If

        ' Mode 0 never gets past this point. With snap points it has already left above. Without
        ' them it ends here with a redraw and a beep, even if DataSeiri was called just above.
        If Module1.WorkSentakuSyile = 0 And sankakucount = 0 Then
            ' Under WorkStyle 110, mode 0 collects only snap points, so here nothing was found.
            ' Outside WorkStyle 110, mode 0 uses the final Else, so lines taken whole also end
            ' here, without the DrawstyleChk step and without EriaSerchChk being set.
            GamenSaihyoji()
            Console.Beep()
            Exit Sub
        End If

        ' Sets ItijiDataCount to Kazu before EriaKotenSerch, whatever value it held after
        ' DataSeiri. With DrawstyleChk set, this happens even when Kazu is 0.
        If DrawstyleChk Then
            'キャプチャ中の描画の時
            ItijiDataCount = Kazu
            ' EriaKotenSerch is called with ItijiDataCount holding this call's line count, 0
            ' included. Whatever it leaves in ItijiDataCount is what the test below reads.
            EriaKotenSerch()
        End If

        ' Reached only when no snap points were collected. A count above 0 means lines were taken
        ' or, in mode 2, lines remain.
        If ItijiDataCount > 0 Then
            ' The flag is set only on this path and at the snap-point exit. The method never
            ' clears it, so the empty-result path leaves it as it was.
            EriaSerchChk = True
            '蓋連結オートの時、連結解除モードへ解除の時のみ移る
            If Module1.WorkSentakuSyile = 1 And SetugoKekkaKeisanCHK Then
                ' Only mode 1 clears SetugoKekkaKeisanCHK, and only when lines were taken. The
                ' KanaHyojiCHK change and the menu changes below run under the same condition.
                SetugoKekkaKeisanCHK = False
                ' The three display items are unchecked and disabled, and the list item is
                ' disabled. None of them can be chosen from the menu until they are enabled again.
                KanaHyojiCHK = 3
                金物平面表示ToolStripMenuItem.Checked = False
                金物Ｎ値平面表示ToolStripMenuItem.Checked = False
                金物い平面表示無ToolStripMenuItem.Checked = False
                金物平面表示ToolStripMenuItem.Enabled = False
                金物Ｎ値平面表示ToolStripMenuItem.Enabled = False
                金物い平面表示無ToolStripMenuItem.Enabled = False
                金物数量一覧ToolStripMenuItem.Enabled = False
            End If
        Else
            ' Nothing was taken, so the screen is redrawn and a beep marks the empty result. Mode
            ' 2 also ends here when the drag deleted every remaining line.
            GamenSaihyoji()
            ' With DrawstyleChk clear, an empty drag always ends here, since ItijiDataCount is
            ' still the 0 set at the top.
            Console.Beep()
        End If

    End Sub
End Class
