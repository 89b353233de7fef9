' Snaps a picked point (WX, WY) to the nearest line endpoint that lies inside a square of
' half-width Gosa around it. TanTen searches in a fixed order. It starts with background DXF line
' arrays chosen by the current floor Kaisu and the floor radio buttons. It then searches the drawn
' lines in CadData, filtered by type code and floor according to WorkSentakuSyile, then area or
' wall-length points in modes 12 and 13, and last the temporary lines in ItijiData. Matches
' collect in one shared buffer; each selection pass moves WX and WY to the closest entry and sets
' TanTenChk, and later phases search around the point already moved. When nothing is found it
' beeps, and a runtime error ends in a warning message box.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads WX, WY, Gosa, Kaisu, WorkSentakuSyile and several menu and radio button states, and
    ''' reports its result only through WX, WY and TanTenChk, which is only ever set to True here,
    ''' never cleared. Labels and GoTo carry the whole flow: each phase either jumps to a selection
    ''' pass as soon as 20 matches are held or falls through to the next phase.
    ''' </summary>
    Private Sub TanTen()
        Dim i1, i2 As Integer
        ' Candidate buffer, one row per match from row 1 upward (row 0 is never written): columns
        ' 0 and 1 hold the endpoint's X and Y, column 2 its distance from WX, WY as they stood
        ' when the row was added. Valid rows run up to 200.
        Dim Bu(200, 2)
        Dim aaa As Integer = 0
        ' Count is the number of rows used in Bu and is never reset, so matches from every phase
        ' accumulate. Max holds the smallest distance chosen so far and stays 0 until a selection
        ' pass runs; the final pass and the beep test at l36 rely on that.
        Dim Count As Object, Max As Object
        ' Any runtime error, for example a Count past 200 indexing outside Bu, jumps to l40 and
        ' ends in the warning box instead of an exception.
        On Error GoTo l40
        Count = 0
        Max = 0

        ' Background DXF points are searched when either 一般バックデータ表示 or バックデータ表示 is checked: the
        ' ElseIf sends the case with both unchecked to l25, and the remaining case falls through
        ' to l20.
        If 一般バックデータ表示ToolStripMenuItem.Checked = True Then
            GoTo l20
        ElseIf バックデータ表示ToolStripMenuItem.Checked = False Then
            GoTo l25
        End If
l20:
        ' Kaisu picks the floor's own DXF array first (1 uses DxfData1, 2 uses DxfData2, 3 uses
        ' DxfData3), and the radio buttons may add one neighbouring floor's array.
        If Kaisu = 1 Then

            If DxfData1count > 0 Then
                ' Each DXF row from 1 to its count holds one line: i2 = 1 reads columns 1 and 2 as
                ' the start point, i2 = 2 reads columns 3 and 4 as the end point. The test is a
                ' square box, not a circle: with WX = 100, WY = 50, Gosa = 5, the point (104, 54)
                ' passes although it lies about 5.66 away.
                For i1 = 1 To DxfData1count
                    For i2 = 1 To 2
                        If WX - Gosa <= DxfData1(i1, (i2 * 2) - 1) And DxfData1(i1, (i2 * 2) - 1) <= WX + Gosa And WY - Gosa <= DxfData1(i1, (i2 * 2)) And DxfData1(i1, (i2 * 2)) <= WY + Gosa Then
                            Count = Count + 1
                            Bu(Count, 0) = DxfData1(i1, (i2 * 2) - 1)
                            Bu(Count, 1) = DxfData1(i1, (i2 * 2))
                            ' For (104, 54) this gives sqrt(4^2 + 4^2), about 5.66, and for (103,
                            ' 46) it gives sqrt(9 + 16) = 5, so the second would win the selection
                            ' pass.
                            Bu(Count, 2) = Math.Sqrt((WX - DxfData1(i1, (i2 * 2) - 1)) ^ 2 + (WY - DxfData1(i1, (i2 * 2))) ^ 2)
                            ' At 20 matches the remaining DXF lines are skipped and the selection
                            ' pass runs on what is held.
                            If Count = 20 Then GoTo l5
                        End If
                    Next
                Next
            End If

            ' On floor 1 the floor-2 background is added only while RadioButton上階 is checked.
            If RadioButton上階.Checked = True And DxfData2count > 0 Then 'データ上階表示の判定　下階でない時'
                For i1 = 1 To DxfData2count
                    For i2 = 1 To 2
                        If WX - Gosa <= DxfData2(i1, (i2 * 2) - 1) And DxfData2(i1, (i2 * 2) - 1) <= WX + Gosa And WY - Gosa <= DxfData2(i1, (i2 * 2)) And DxfData2(i1, (i2 * 2)) <= WY + Gosa Then
                            Count = Count + 1
                            Bu(Count, 0) = DxfData2(i1, (i2 * 2) - 1)
                            Bu(Count, 1) = DxfData2(i1, (i2 * 2))
                            Bu(Count, 2) = Math.Sqrt((WX - DxfData2(i1, (i2 * 2) - 1)) ^ 2 + (WY - DxfData2(i1, (i2 * 2))) ^ 2)
                            If Count = 20 Then GoTo l5
                        End If
                    Next
                Next
            End If
            ' No background hit: with 一般バックデータ表示 unchecked the search stops here with a beep,
            ' otherwise it goes on to the drawn lines at l27 with WX, WY unchanged.
            If Count = 0 Then
                If 一般バックデータ表示ToolStripMenuItem.Checked = False Then
                    GoTo l35
                Else
                    GoTo l27
                End If
            End If

' Picks the closest held entry: row 1 is taken outright and later rows replace it only when
' strictly closer. With distances 3, 1.5, 1.5 the second row wins and the third, a tie, does not.
' WX and WY move to the chosen point and Max keeps its distance.
l5:         For i1 = 1 To Count
                If i1 = 1 Then
                    WX = Bu(i1, 0)
                    WY = Bu(i1, 1)
                    Max = Bu(i1, 2)
                Else
                    If Max > Bu(i1, 2) Then
                        WX = Bu(i1, 0)
                        WY = Bu(i1, 1)
                        Max = Bu(i1, 2)
                    End If
                End If
            Next
            ' A background snap is final when 一般バックデータ表示 is unchecked; otherwise the drawn lines
            ' are searched around the point just chosen, and their matches join the same buffer.
            TanTenChk = True
            If 一般バックデータ表示ToolStripMenuItem.Checked = False Then
                Exit Sub
            Else
                GoTo l27
            End If

        ElseIf Kaisu = 2 Then
            ' Floor 2 searches its own array DxfData2 first, so those points fill the buffer
            ' before either neighbour's.
            If DxfData2count > 0 Then
                For i1 = 1 To DxfData2count
                    For i2 = 1 To 2
                        If WX - Gosa <= DxfData2(i1, (i2 * 2) - 1) And DxfData2(i1, (i2 * 2) - 1) <= WX + Gosa And WY - Gosa <= DxfData2(i1, (i2 * 2)) And DxfData2(i1, (i2 * 2)) <= WY + Gosa Then
                            Count = Count + 1
                            Bu(Count, 0) = DxfData2(i1, (i2 * 2) - 1)
                            Bu(Count, 1) = DxfData2(i1, (i2 * 2))
                            Bu(Count, 2) = Math.Sqrt((WX - DxfData2(i1, (i2 * 2) - 1)) ^ 2 + (WY - DxfData2(i1, (i2 * 2))) ^ 2)
                            If Count = 20 Then GoTo l10
                        End If
                    Next
                Next
            End If
            ' On floor 2 only one neighbour is added: DxfData1 when RadioButton下階 is checked, else
            ' DxfData3 when RadioButton上階 is checked.
            If RadioButton下階.Checked = True And DxfData1count > 0 Then
                For i1 = 1 To DxfData1count
                    For i2 = 1 To 2
                        If WX - Gosa <= DxfData1(i1, (i2 * 2) - 1) And DxfData1(i1, (i2 * 2) - 1) <= WX + Gosa And WY - Gosa <= DxfData1(i1, (i2 * 2)) And DxfData1(i1, (i2 * 2)) <= WY + Gosa Then
                            Count = Count + 1
                            Bu(Count, 0) = DxfData1(i1, (i2 * 2) - 1)
                            Bu(Count, 1) = DxfData1(i1, (i2 * 2))
                            Bu(Count, 2) = Math.Sqrt((WX - DxfData1(i1, (i2 * 2) - 1)) ^ 2 + (WY - DxfData1(i1, (i2 * 2))) ^ 2)
                            If Count = 20 Then GoTo l10
                        End If
                    Next
                Next
            ElseIf RadioButton上階.Checked = True And DxfData3count > 0 Then

                For i1 = 1 To DxfData3count
                    For i2 = 1 To 2
                        If WX - Gosa <= DxfData3(i1, (i2 * 2) - 1) And DxfData3(i1, (i2 * 2) - 1) <= WX + Gosa And WY - Gosa <= DxfData3(i1, (i2 * 2)) And DxfData3(i1, (i2 * 2)) <= WY + Gosa Then
                            Count = Count + 1
                            Bu(Count, 0) = DxfData3(i1, (i2 * 2) - 1)
                            Bu(Count, 1) = DxfData3(i1, (i2 * 2))
                            Bu(Count, 2) = Math.Sqrt((WX - DxfData3(i1, (i2 * 2) - 1)) ^ 2 + (WY - DxfData3(i1, (i2 * 2))) ^ 2)
                            If Count = 20 Then GoTo l10
                        End If
                    Next
                Next
            End If

            If Count = 0 Then
                If 一般バックデータ表示ToolStripMenuItem.Checked = False Then
                    GoTo l35
                Else
                    GoTo l27
                End If
            End If

l10:        For i1 = 1 To Count
                If i1 = 1 Then
                    WX = Bu(i1, 0)
                    WY = Bu(i1, 1)
                    Max = Bu(i1, 2)
                Else
                    If Max > Bu(i1, 2) Then
                        WX = Bu(i1, 0)
                        WY = Bu(i1, 1)
                        Max = Bu(i1, 2)
                    End If
                End If
            Next
            TanTenChk = True
            If 一般バックデータ表示ToolStripMenuItem.Checked = False Then
                Exit Sub
            Else
                GoTo l27
            End If
        ElseIf Kaisu = 3 Then
            ' Floor 3 adds only the floor below, DxfData2, when RadioButton下階 is checked; no array
            ' above it is searched.
            If DxfData3count > 0 Then
                For i1 = 1 To DxfData3count
                    For i2 = 1 To 2
                        If WX - Gosa <= DxfData3(i1, (i2 * 2) - 1) And DxfData3(i1, (i2 * 2) - 1) <= WX + Gosa And WY - Gosa <= DxfData3(i1, (i2 * 2)) And DxfData3(i1, (i2 * 2)) <= WY + Gosa Then
                            Count = Count + 1
                            Bu(Count, 0) = DxfData3(i1, (i2 * 2) - 1)
                            Bu(Count, 1) = DxfData3(i1, (i2 * 2))
                            Bu(Count, 2) = Math.Sqrt((WX - DxfData3(i1, (i2 * 2) - 1)) ^ 2 + (WY - DxfData3(i1, (i2 * 2))) ^ 2)
                            If Count = 20 Then GoTo l15
                        End If
                    Next
                Next
            End If

            If RadioButton下階.Checked = True And DxfData2count > 0 Then
                For i1 = 1 To DxfData2count
                    For i2 = 1 To 2
                        If WX - Gosa <= DxfData2(i1, (i2 * 2) - 1) And DxfData2(i1, (i2 * 2) - 1) <= WX + Gosa And WY - Gosa <= DxfData2(i1, (i2 * 2)) And DxfData2(i1, (i2 * 2)) <= WY + Gosa Then
                            Count = Count + 1
                            Bu(Count, 0) = DxfData2(i1, (i2 * 2) - 1)
                            Bu(Count, 1) = DxfData2(i1, (i2 * 2))
                            Bu(Count, 2) = Math.Sqrt((WX - DxfData2(i1, (i2 * 2) - 1)) ^ 2 + (WY - DxfData2(i1, (i2 * 2))) ^ 2)
                            If Count = 20 Then GoTo l15
                        End If
                    Next
                Next
            End If
            If Count = 0 Then
                If 一般バックデータ表示ToolStripMenuItem.Checked = False Then
                    GoTo l35
                Else
                    GoTo l27
                End If
            End If

l15:        For i1 = 1 To Count
                If i1 = 1 Then
                    WX = Bu(i1, 0)
                    WY = Bu(i1, 1)
                    Max = Bu(i1, 2)
                Else
                    If Max > Bu(i1, 2) Then
                        WX = Bu(i1, 0)
                        WY = Bu(i1, 1)
                        Max = Bu(i1, 2)
                    End If
                End If
            Next
            TanTenChk = True
            If 一般バックデータ表示ToolStripMenuItem.Checked = False Then
                Exit Sub
            Else
                GoTo l27
            End If
        Else
            ' Floors other than 1 to 3 find no background points, so they go on to the drawn
            ' lines when 一般バックデータ表示 is checked and beep otherwise.
            If 一般バックデータ表示ToolStripMenuItem.Checked = False Then
                GoTo l35
            Else
                GoTo l27
            End If
        End If

' Reached only by jump when both background items are unchecked: the drawn lines are searched only
' if 一般表示 is checked, otherwise the call just beeps.
l25:    If 一般表示ToolStripMenuItem.Checked = False Then
            GoTo l35
        End If

l27:
        ' With no drawn lines the search goes straight on to the temporary lines.
        If LineCount = 0 Then GoTo l30

' CadData rows 1 to LineCount hold drawn lines: column 0 is a type code, columns 1 to 4 the two
' endpoints, and column 8 the floor number compared with Kaisu.
l28:    For i1 = 1 To LineCount

            ' Lines of type 1 are skipped entirely, both endpoints, while 補助線表示 is unchecked.
            If 補助線表示ToolStripMenuItem.Checked = False And CadData(i1, 0) = 1 Then GoTo l626

' In this loop GoTo l6_ only moves on to the next endpoint, while GoTo l20_ leaves both loops for
' the selection pass once 20 matches are held.
l29:        For i2 = 1 To 2

                ' WorkSentakuSyile chooses the filter: 0, 2, 11, 12 and 13 have their own type and
                ' floor rules, and any other value accepts every type on floor Kaisu.
                If WorkSentakuSyile = 0 Then

                    If Kaisu = 1 Then

                        ' Mode 0 on floor 1 takes types 1, 2, 21, 5, 51 and 500 on this floor;
                        ' types 4, 41 and 6 are added only while 床小屋裏床剛性入力時柱壁表示 is checked.
                        If WX - Gosa <= CadData(i1, (i2 * 2) - 1) And CadData(i1, (i2 * 2) - 1) <= WX + Gosa And WY - Gosa <= CadData(i1, (i2 * 2)) And CadData(i1, (i2 * 2)) <= WY + Gosa And (CadData(i1, 0) = 1 Or CadData(i1, 0) = 2 Or CadData(i1, 0) = 21 Or CadData(i1, 0) = 5 Or CadData(i1, 0) = 51 Or CadData(i1, 0) = 500) And CadData(i1, 8) = Kaisu Then
                            Count = Count + 1

                            Bu(Count, 0) = CadData(i1, (i2 * 2) - 1)
                            Bu(Count, 1) = CadData(i1, (i2 * 2))
                            Bu(Count, 2) = Math.Sqrt((WX - CadData(i1, (i2 * 2) - 1)) ^ 2 + (WY - CadData(i1, (i2 * 2))) ^ 2)
                            If Count <> 20 Then
                                GoTo l6_
                            Else
                                GoTo l20_
                            End If

                        ElseIf 床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Checked = True And WX - Gosa <= CadData(i1, (i2 * 2) - 1) And CadData(i1, (i2 * 2) - 1) <= WX + Gosa And WY - Gosa <= CadData(i1, (i2 * 2)) And CadData(i1, (i2 * 2)) <= WY + Gosa And (CadData(i1, 0) = 4 Or CadData(i1, 0) = 41 Or CadData(i1, 0) = 6) And CadData(i1, 8) = Kaisu Then

                            Count = Count + 1
                            Bu(Count, 0) = CadData(i1, (i2 * 2) - 1)
                            Bu(Count, 1) = CadData(i1, (i2 * 2))
                            Bu(Count, 2) = Math.Sqrt((WX - CadData(i1, (i2 * 2) - 1)) ^ 2 + (WY - CadData(i1, (i2 * 2))) ^ 2)
                            If Count = 20 Then GoTo l20_
                        End If


                    ElseIf Kaisu = 2 Or Kaisu = 3 Then

                        ' Mode 0 on floors 2 and 3 takes the same types from this floor or the one
                        ' below, while types 4, 41 and 6 still come only from this floor. Mode 0
                        ' on any other Kaisu finds nothing in the drawn lines.
                        If WX - Gosa <= CadData(i1, (i2 * 2) - 1) And CadData(i1, (i2 * 2) - 1) <= WX + Gosa And WY - Gosa <= CadData(i1, (i2 * 2)) And CadData(i1, (i2 * 2)) <= WY + Gosa And (CadData(i1, 0) = 1 Or CadData(i1, 0) = 2 Or CadData(i1, 0) = 21 Or CadData(i1, 0) = 5 Or CadData(i1, 0) = 51 Or CadData(i1, 0) = 500) And (CadData(i1, 8) = Kaisu Or CadData(i1, 8) = Kaisu - 1) Then
                            Count = Count + 1

                            Bu(Count, 0) = CadData(i1, (i2 * 2) - 1)
                            Bu(Count, 1) = CadData(i1, (i2 * 2))
                            Bu(Count, 2) = Math.Sqrt((WX - CadData(i1, (i2 * 2) - 1)) ^ 2 + (WY - CadData(i1, (i2 * 2))) ^ 2)
                            ' The test for 20 comes before the jump to l6_, so a full buffer still
                            ' reaches the selection pass.
                            If Count = 20 Then GoTo l20_
                            GoTo l6_
                        ElseIf 床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Checked = True And WX - Gosa <= CadData(i1, (i2 * 2) - 1) And CadData(i1, (i2 * 2) - 1) <= WX + Gosa And WY - Gosa <= CadData(i1, (i2 * 2)) And CadData(i1, (i2 * 2)) <= WY + Gosa And (CadData(i1, 0) = 4 Or CadData(i1, 0) = 41 Or CadData(i1, 0) = 6) And CadData(i1, 8) = Kaisu Then

                            Count = Count + 1
                            Bu(Count, 0) = CadData(i1, (i2 * 2) - 1)
                            Bu(Count, 1) = CadData(i1, (i2 * 2))
                            Bu(Count, 2) = Math.Sqrt((WX - CadData(i1, (i2 * 2) - 1)) ^ 2 + (WY - CadData(i1, (i2 * 2))) ^ 2)
                            If Count = 20 Then GoTo l20_

                        End If
                    End If
                ElseIf WorkSentakuSyile = 2 Then 'チェックモードセンター図芯チェック〝2〟
                    ' Mode 2 accepts every endpoint inside the box, with no type or floor filter.
                    If WX - Gosa <= CadData(i1, (i2 * 2) - 1) And CadData(i1, (i2 * 2) - 1) <= WX + Gosa And WY - Gosa <= CadData(i1, (i2 * 2)) And CadData(i1, (i2 * 2)) <= WY + Gosa Then
                        Count = Count + 1

                        Bu(Count, 0) = CadData(i1, (i2 * 2) - 1)
                        Bu(Count, 1) = CadData(i1, (i2 * 2))
                        Bu(Count, 2) = Math.Sqrt((WX - CadData(i1, (i2 * 2) - 1)) ^ 2 + (WY - CadData(i1, (i2 * 2))) ^ 2)
                        If Count = 20 Then GoTo l20_
                    End If
                ElseIf WorkSentakuSyile = 11 Then
                    ' Mode 11 on floor 1 with 床小屋裏床剛性入力時柱壁表示 unchecked takes types 1, 2, 5 and 500
                    ' from floors 1 and 2; in every other case it takes any type on floor Kaisu.
                    If 床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Checked = False And Kaisu = 1 Then
                        If WX - Gosa <= CadData(i1, (i2 * 2) - 1) And CadData(i1, (i2 * 2) - 1) <= WX + Gosa And WY - Gosa <= CadData(i1, (i2 * 2)) And CadData(i1, (i2 * 2)) <= WY + Gosa And (CadData(i1, 0) = 1 Or CadData(i1, 0) = 2 Or CadData(i1, 0) = 5 Or CadData(i1, 0) = 500) And (CadData(i1, 8) = 1 Or CadData(i1, 8) = 2) Then
                            Count = Count + 1

                            Bu(Count, 0) = CadData(i1, (i2 * 2) - 1)
                            Bu(Count, 1) = CadData(i1, (i2 * 2))
                            Bu(Count, 2) = Math.Sqrt((WX - CadData(i1, (i2 * 2) - 1)) ^ 2 + (WY - CadData(i1, (i2 * 2))) ^ 2)
                            If Count = 20 Then GoTo l20_
                        End If

                    Else
                        If WX - Gosa <= CadData(i1, (i2 * 2) - 1) And CadData(i1, (i2 * 2) - 1) <= WX + Gosa And WY - Gosa <= CadData(i1, (i2 * 2)) And CadData(i1, (i2 * 2)) <= WY + Gosa And CadData(i1, 8) = Kaisu Then
                            Count = Count + 1

                            Bu(Count, 0) = CadData(i1, (i2 * 2) - 1)
                            Bu(Count, 1) = CadData(i1, (i2 * 2))
                            Bu(Count, 2) = Math.Sqrt((WX - CadData(i1, (i2 * 2) - 1)) ^ 2 + (WY - CadData(i1, (i2 * 2))) ^ 2)
                            If Count = 20 Then GoTo l20_

                        End If
                    End If
                ElseIf WorkSentakuSyile = 12 Or WorkSentakuSyile = 13 Then 'チェックモードセンター図芯チェック
                    ' Modes 12 and 13 on floor 1 use the same type list as mode 0, limited to
                    ' floor 1.
                    If Kaisu = 1 Then
                        If WX - Gosa <= CadData(i1, (i2 * 2) - 1) And CadData(i1, (i2 * 2) - 1) <= WX + Gosa And WY - Gosa <= CadData(i1, (i2 * 2)) And CadData(i1, (i2 * 2)) <= WY + Gosa And (CadData(i1, 0) = 1 Or CadData(i1, 0) = 2 Or CadData(i1, 0) = 21 Or CadData(i1, 0) = 5 Or CadData(i1, 0) = 51 Or CadData(i1, 0) = 500) And CadData(i1, 8) = Kaisu Then
                            Count = Count + 1

                            Bu(Count, 0) = CadData(i1, (i2 * 2) - 1)
                            Bu(Count, 1) = CadData(i1, (i2 * 2))
                            Bu(Count, 2) = Math.Sqrt((WX - CadData(i1, (i2 * 2) - 1)) ^ 2 + (WY - CadData(i1, (i2 * 2))) ^ 2)
                            If Count = 20 Then GoTo l20_
                        End If
                    ElseIf Kaisu = 2 Or Kaisu = 3 Then
                        ' On floors 2 and 3 the rule depends on type: 2, 21, 5, 51 and 500 come
                        ' from this floor or the one below, type 1 only from this floor, and type
                        ' 10 only from the floor below. The ElseIf chain means an endpoint is
                        ' counted at most once.
                        If WX - Gosa <= CadData(i1, (i2 * 2) - 1) And CadData(i1, (i2 * 2) - 1) <= WX + Gosa And WY - Gosa <= CadData(i1, (i2 * 2)) And CadData(i1, (i2 * 2)) <= WY + Gosa And (CadData(i1, 0) = 2 Or CadData(i1, 0) = 21 Or CadData(i1, 0) = 5 Or CadData(i1, 0) = 51 Or CadData(i1, 0) = 500) And (CadData(i1, 8) = Kaisu Or CadData(i1, 8) = Kaisu - 1) Then
                            Count = Count + 1

                            Bu(Count, 0) = CadData(i1, (i2 * 2) - 1)
                            Bu(Count, 1) = CadData(i1, (i2 * 2))
                            Bu(Count, 2) = Math.Sqrt((WX - CadData(i1, (i2 * 2) - 1)) ^ 2 + (WY - CadData(i1, (i2 * 2))) ^ 2)
                            If Count = 20 Then GoTo l20_
                            GoTo l6_
                        ElseIf WX - Gosa <= CadData(i1, (i2 * 2) - 1) And CadData(i1, (i2 * 2) - 1) <= WX + Gosa And WY - Gosa <= CadData(i1, (i2 * 2)) And CadData(i1, (i2 * 2)) <= WY + Gosa And CadData(i1, 0) = 1 And CadData(i1, 8) = Kaisu Then  '階補助線
                            Count = Count + 1

                            Bu(Count, 0) = CadData(i1, (i2 * 2) - 1)
                            Bu(Count, 1) = CadData(i1, (i2 * 2))
                            Bu(Count, 2) = Math.Sqrt((WX - CadData(i1, (i2 * 2) - 1)) ^ 2 + (WY - CadData(i1, (i2 * 2))) ^ 2)
                            If Count = 20 Then GoTo l20_
                            GoTo l6_
                        ElseIf WX - Gosa <= CadData(i1, (i2 * 2) - 1) And CadData(i1, (i2 * 2) - 1) <= WX + Gosa And WY - Gosa <= CadData(i1, (i2 * 2)) And CadData(i1, (i2 * 2)) <= WY + Gosa And CadData(i1, 0) = 10 And CadData(i1, 8) = Kaisu - 1 Then  '道路
                            Count = Count + 1

                            Bu(Count, 0) = CadData(i1, (i2 * 2) - 1)
                            Bu(Count, 1) = CadData(i1, (i2 * 2))
                            Bu(Count, 2) = Math.Sqrt((WX - CadData(i1, (i2 * 2) - 1)) ^ 2 + (WY - CadData(i1, (i2 * 2))) ^ 2)
                            If Count = 20 Then GoTo l20_
                            GoTo l6_


                        End If

                    ElseIf Kaisu = 4 Then               '下から４番目かどうか　全部では処理時間が５から１０秒必要　１２秒
                        ' Kaisu 4 searches the floor given by Kaidate instead: Kaidate 0, 1 or 2
                        ' maps to floor 1, 2 or 3. Any other Kaidate leaves aaa at its previous
                        ' value, which starts at 0.
                        If Kaidate = 0 Then
                            aaa = 1
                        ElseIf Kaidate = 1 Then
                            aaa = 2
                        ElseIf Kaidate = 2 Then
                            aaa = 3
                        End If
                        ' On that floor types 2, 21, 5, 51, 500 and 10 are taken; a hit jumps past
                        ' the type-1 test below.
                        If WX - Gosa <= CadData(i1, (i2 * 2) - 1) And CadData(i1, (i2 * 2) - 1) <= WX + Gosa And WY - Gosa <= CadData(i1, (i2 * 2)) And CadData(i1, (i2 * 2)) <= WY + Gosa And (CadData(i1, 0) = 2 Or CadData(i1, 0) = 21 Or CadData(i1, 0) = 5 Or CadData(i1, 0) = 51 Or CadData(i1, 0) = 500 Or CadData(i1, 0) = 10) And CadData(i1, 8) = aaa Then
                            Count = Count + 1

                            Bu(Count, 0) = CadData(i1, (i2 * 2) - 1)
                            Bu(Count, 1) = CadData(i1, (i2 * 2))
                            Bu(Count, 2) = Math.Sqrt((WX - CadData(i1, (i2 * 2) - 1)) ^ 2 + (WY - CadData(i1, (i2 * 2))) ^ 2)
                            If Count <> 20 Then
                                GoTo l6_
                            Else
                                GoTo l20_
                            End If
                        End If

                        ' Type-1 lines are taken only from floor 4 itself, not from the Kaidate
                        ' floor.
                        If WX - Gosa <= CadData(i1, (i2 * 2) - 1) And CadData(i1, (i2 * 2) - 1) <= WX + Gosa And WY - Gosa <= CadData(i1, (i2 * 2)) And CadData(i1, (i2 * 2)) <= WY + Gosa And CadData(i1, 0) = 1 And CadData(i1, 8) = 4 Then  '階補助線
                            Count = Count + 1

                            Bu(Count, 0) = CadData(i1, (i2 * 2) - 1)
                            Bu(Count, 1) = CadData(i1, (i2 * 2))
                            Bu(Count, 2) = Math.Sqrt((WX - CadData(i1, (i2 * 2) - 1)) ^ 2 + (WY - CadData(i1, (i2 * 2))) ^ 2)
                            If Count <> 20 Then
                                GoTo l6_
                            Else
                                GoTo l20_
                            End If

                        End If

                    End If
                Else
                    ' Any other mode accepts every type on floor Kaisu.
                    If WX - Gosa <= CadData(i1, (i2 * 2) - 1) And CadData(i1, (i2 * 2) - 1) <= WX + Gosa And WY - Gosa <= CadData(i1, (i2 * 2)) And CadData(i1, (i2 * 2)) <= WY + Gosa And CadData(i1, 8) = Kaisu Then
                        Count = Count + 1

                        Bu(Count, 0) = CadData(i1, (i2 * 2) - 1)
                        Bu(Count, 1) = CadData(i1, (i2 * 2))
                        Bu(Count, 2) = Math.Sqrt((WX - CadData(i1, (i2 * 2) - 1)) ^ 2 + (WY - CadData(i1, (i2 * 2))) ^ 2)
                        If Count = 20 Then GoTo l20_
                    End If

                End If
l6_:
            Next
l626:
        Next
        ' After the drawn lines, mode 12 adds area table points and mode 13 adds wall length
        ' points, both filtered on floor Kaisu.
        If WorkSentakuSyile = 12 Then   '面積表チェック

            ' An empty area table skips straight to the held-count test at l31.
            If MensekiCount = 0 Then GoTo l31
            ' MensekiData is indexed from 0 to MensekiCount - 1: column 0 is the floor, and
            ' columns 1 and 2 are one point.
            For i1 = 0 To MensekiCount - 1
                If WX - Gosa <= MensekiData(i1, 1) And MensekiData(i1, 1) <= WX + Gosa And WY - Gosa <= MensekiData(i1, 2) And MensekiData(i1, 2) <= WY + Gosa And MensekiData(i1, 0) = Kaisu Then
                    Count = Count + 1

                    Bu(Count, 0) = MensekiData(i1, 1)
                    Bu(Count, 1) = MensekiData(i1, 2)
                    Bu(Count, 2) = Math.Sqrt((WX - MensekiData(i1, 1)) ^ 2 + (WY - MensekiData(i1, 2)) ^ 2)
                    If Count = 20 Then GoTo l20_
                End If
            Next
        ElseIf WorkSentakuSyile = 13 Then   '壁長チェック
            ' KabetyoData rows, from 0, hold a floor in column 0 and two points in columns 1-2 and
            ' 4-5. The ElseIf takes the second point only when the first misses, so a row adds at
            ' most one entry.
            For i1 = 0 To KabetyoCount - 1
                If WX - Gosa <= KabetyoData(i1, 1) And KabetyoData(i1, 1) <= WX + Gosa And WY - Gosa <= KabetyoData(i1, 2) And KabetyoData(i1, 2) <= WY + Gosa And KabetyoData(i1, 0) = Kaisu Then
                    Count = Count + 1

                    Bu(Count, 0) = KabetyoData(i1, 1)
                    Bu(Count, 1) = KabetyoData(i1, 2)
                    Bu(Count, 2) = Math.Sqrt((WX - KabetyoData(i1, 1)) ^ 2 + (WY - KabetyoData(i1, 2)) ^ 2)
                    If Count = 20 Then GoTo l20_
                ElseIf WX - Gosa <= KabetyoData(i1, 4) And KabetyoData(i1, 4) <= WX + Gosa And WY - Gosa <= KabetyoData(i1, 5) And KabetyoData(i1, 5) <= WY + Gosa And KabetyoData(i1, 0) = Kaisu Then
                    Count = Count + 1

                    Bu(Count, 0) = KabetyoData(i1, 4)
                    Bu(Count, 1) = KabetyoData(i1, 5)
                    Bu(Count, 2) = Math.Sqrt((WX - KabetyoData(i1, 4)) ^ 2 + (WY - KabetyoData(i1, 5)) ^ 2)
                    If Count = 20 Then GoTo l20_
                End If
            Next
        End If
' With nothing held yet, this selection pass is skipped and the temporary lines are searched from
' the unchanged WX, WY.
l31:    If Count = 0 Then GoTo l30

l20_:
        ' Rescans every held row, including background rows from an earlier pass. Those rows keep
        ' distances measured from WX, WY before that pass moved them, and they are compared as
        ' they stand. Row 1 is taken outright here whatever Max held before.
        For i1 = 1 To Count

            If i1 = 1 Then
                WX = Bu(i1, 0)
                WY = Bu(i1, 1)
                Max = Bu(i1, 2)
            Else
                If Max > Bu(i1, 2) Then
                    WX = Bu(i1, 0)
                    WY = Bu(i1, 1)
                    Max = Bu(i1, 2)
                End If
            End If

        Next
        TanTenChk = True


l30:
l32:
        ' Temporary lines in ItijiData use rows 1 to ItijiDataCount with the same column layout as
        ' CadData. They are searched last whenever the drawn-line phase was reached, even if it
        ' already found points.
        If ItijiDataCount = 0 Then GoTo l36
        For i1 = 1 To ItijiDataCount
            For i2 = 1 To 2
                ' Mode 0 uses the drawn-line floor and type rules without the 4, 41, 6 branch.
                ' Mode 2 takes every point, and every other mode, including 11, 12 and 13, takes
                ' any type on floor Kaisu.
                If WorkSentakuSyile = 0 Then

                    If Kaisu = 1 Then

                        ' A hit jumps to l33, which only moves on to the next endpoint, unless it
                        ' made the 20th row, in which case it goes straight to the final selection
                        ' at l34.
                        If WX - Gosa <= ItijiData(i1, (i2 * 2) - 1) And ItijiData(i1, (i2 * 2) - 1) <= WX + Gosa And WY - Gosa <= ItijiData(i1, (i2 * 2)) And ItijiData(i1, (i2 * 2)) <= WY + Gosa And (ItijiData(i1, 0) = 1 Or ItijiData(i1, 0) = 2 Or ItijiData(i1, 0) = 21 Or ItijiData(i1, 0) = 5 Or ItijiData(i1, 0) = 51 Or ItijiData(i1, 0) = 500) And ItijiData(i1, 8) = Kaisu Then
                            Count = Count + 1

                            Bu(Count, 0) = ItijiData(i1, (i2 * 2) - 1)
                            Bu(Count, 1) = ItijiData(i1, (i2 * 2))
                            Bu(Count, 2) = Math.Sqrt((WX - ItijiData(i1, (i2 * 2) - 1)) ^ 2 + (WY - ItijiData(i1, (i2 * 2))) ^ 2)
                            If Count <> 20 Then
                                GoTo l33
                            Else
                                GoTo l34
                            End If
                        End If
                    ElseIf Kaisu = 2 Or Kaisu = 3 Then
                        If WX - Gosa <= ItijiData(i1, (i2 * 2) - 1) And ItijiData(i1, (i2 * 2) - 1) <= WX + Gosa And WY - Gosa <= ItijiData(i1, (i2 * 2)) And ItijiData(i1, (i2 * 2)) <= WY + Gosa And (ItijiData(i1, 0) = 1 Or ItijiData(i1, 0) = 2 Or ItijiData(i1, 0) = 21 Or ItijiData(i1, 0) = 5 Or ItijiData(i1, 0) = 51 Or ItijiData(i1, 0) = 500) And (ItijiData(i1, 8) = Kaisu Or ItijiData(i1, 8) = Kaisu - 1) Then
                            Count = Count + 1

                            Bu(Count, 0) = ItijiData(i1, (i2 * 2) - 1)
                            Bu(Count, 1) = ItijiData(i1, (i2 * 2))
                            Bu(Count, 2) = Math.Sqrt((WX - ItijiData(i1, (i2 * 2) - 1)) ^ 2 + (WY - ItijiData(i1, (i2 * 2))) ^ 2)
                            If Count <> 20 Then
                                GoTo l33
                            Else
                                GoTo l34
                            End If
                        End If
                    End If
                ElseIf WorkSentakuSyile = 2 Then 'チェックモードセンター図芯チェック〝2〟
                    If WX - Gosa <= ItijiData(i1, (i2 * 2) - 1) And ItijiData(i1, (i2 * 2) - 1) <= WX + Gosa And WY - Gosa <= ItijiData(i1, (i2 * 2)) And ItijiData(i1, (i2 * 2)) <= WY + Gosa Then
                        Count = Count + 1

                        Bu(Count, 0) = ItijiData(i1, (i2 * 2) - 1)
                        Bu(Count, 1) = ItijiData(i1, (i2 * 2))
                        Bu(Count, 2) = Math.Sqrt((WX - ItijiData(i1, (i2 * 2) - 1)) ^ 2 + (WY - ItijiData(i1, (i2 * 2))) ^ 2)
                        If Count <> 20 Then
                            GoTo l33
                        Else
                            GoTo l34
                        End If
                    End If
                Else
                    If WX - Gosa <= ItijiData(i1, (i2 * 2) - 1) And ItijiData(i1, (i2 * 2) - 1) <= WX + Gosa And WY - Gosa <= ItijiData(i1, (i2 * 2)) And ItijiData(i1, (i2 * 2)) <= WY + Gosa And ItijiData(i1, 8) = Kaisu Then
                        Count = Count + 1

                        Bu(Count, 0) = ItijiData(i1, (i2 * 2) - 1)
                        Bu(Count, 1) = ItijiData(i1, (i2 * 2))
                        Bu(Count, 2) = Math.Sqrt((WX - ItijiData(i1, (i2 * 2) - 1)) ^ 2 + (WY - ItijiData(i1, (i2 * 2))) ^ 2)
                        If Count <> 20 Then
                            GoTo l33
                        Else
                            GoTo l34
                        End If

                    End If


                End If
l33:

            Next
        Next
l36:
        ' Beeps only when no phase found anything: Count counts every match of the call, and Max
        ' is nonzero once a selection pass has chosen a point at some distance.
        If Count = 0 And Max = 0 Then GoTo l35
l34:
        For i1 = 1 To Count

            ' Row 1 is taken outright only when no earlier pass chose a point. Otherwise the
            ' earlier Max is the bar, and a held row wins only with a strictly smaller stored
            ' distance. Example: an earlier pass left Max = 2; rows with distances 3 and 1 leave
            ' the 3 aside and move WX, WY to the row with 1.
            If i1 = 1 And Max = 0 Then
                WX = Bu(i1, 0)
                WY = Bu(i1, 1)
                Max = Bu(i1, 2)
            Else
                If Max > Bu(i1, 2) Then
                    WX = Bu(i1, 0)
                    WY = Bu(i1, 1)
                    Max = Bu(i1, 2)
                End If
            End If
        Next
        ' Also set when Count is 0 here, which can only happen when an earlier pass already
        ' snapped the point.
        TanTenChk = True


        Exit Sub

l35: 'ソートすべき点に点がない
        ' Nothing to snap to: WX and WY are left as passed in, and TanTenChk is not touched.
        Console.Beep()

        Exit Sub
l40: 'エラー分岐用
        ' Reached through On Error for any runtime error in the method. The warning box is the
        ' only report, and WX, WY may already have been moved by a selection pass that ran before
        ' the error.
        MessageBox.Show("端点部分がオーバーフローしました。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub
End Class
