' Collects the distinct X and Y coordinates of the grid from reference lines (SinData), diagonal
' reference lines (NanameSinData) and drawn elements (CadData). It then lays them out as the
' header row and column of four result tables and marks which grid crossings hold elements of
' types 8, 9 and 400. X values gather in ListBox1 and Y values in ListBox2, each stored as
' value*10+500000 and read back with (Val(text)-500000)/10. An add is skipped when an existing
' entry already lies within SakuzuGosa of the candidate. The crossing lookup at the end matches
' against the SetugoKekka1 headers filled earlier, so the list building has to run first.
Option Strict Off
Option Explicit On

Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works only through form-level state: it reads SinData, CadData, NanameSinData and their
    ''' counts plus SakuzuGosa, and it writes JikuHyoji, YTori, XTori, SetugoTenX, SetugoTenY and
    ''' the result tables.
    ''' </summary>
    Private Sub ZahyoSantei()


        Dim I As Integer
        Dim J As Integer
        Dim K As Integer
        Dim M As Integer

        ' LS and KS receive the 1-based grid column (from X) and row (from Y) of a matched
        ' element, and JC and KC flag that each axis has matched.
        Dim LS As Integer
        Dim KS As Integer
        Dim JC As Integer
        Dim KC As Integer
        ' Set to 1 when a candidate coordinate is already within SakuzuGosa of some list entry,
        ' which blocks the add.
        Dim SonzaiFrg As Integer
        ' Slope of the current diagonal line: dy/dx for type 3 and dx/dy for type 4.
        Dim Ka1 As Object

        '座標一覧作成
        '   LISTBOX1に追加（X方向）

        'Ｘ通り芯の取得（全体の高さの通り芯）
        ListBox1.Items.Clear()
        ' Clearing both lists means duplicate checks compare only against entries gathered in this
        ' call.
        ListBox2.Items.Clear()

        JikuHyoji = 1

        YTori = 0

        ' Starts from the smallest line number (column 9) among type-2 lines flagged 2 in column
        ' 7. Because 0 doubles as "not set yet", a number of 0 is replaced by the next candidate,
        ' and YTori stays 0 only when no such line exists.
        For I = 1 To SinCount
            If SinData(I, 0) = 2 And SinData(I, 7) = 2 Then
                If YTori = 0 Then
                    YTori = SinData(I, 9)
                ElseIf YTori > SinData(I, 9) Then
                    YTori = SinData(I, 9)
                End If
            End If
        Next I

' Re-entered by GoTo once for each line number in turn. The number filter here does not re-check
' the column-7 flag.
JumpX:
        'Ｘ通り芯までと、Ｘ通り芯に関する壁の座標の追加
        For I = 1 To SinCount

            If SinData(I, 0) = 2 And SinData(I, 9) = YTori Then

                For J = 1 To LineCount

                    ' Element types 4, 41 and 6 are tested by their start point (columns 1,2);
                    ' types 4 and 41 also have an end point (columns 3,4), which is tested below.
                    If CadData(J, 0) = 4 Or CadData(J, 0) = 41 Or CadData(J, 0) = 6 Then

                        ' The start point lies on this Y-direction line when its Y is within
                        ' SakuzuGosa of the line's Y (SinData column 2). Its X then becomes a
                        ' candidate.
                        If CadData(J, 2) >= SinData(I, 2) - SakuzuGosa And CadData(J, 2) <= SinData(I, 2) + SakuzuGosa Then

                            SonzaiFrg = 0


                            ' Linear scan over the decoded entries. With SakuzuGosa 1 and an entry
                            ' 500, a candidate 500.5 is rejected and a candidate 502 is added.
                            For K = 0 To ListBox1.Items.Count - 1
                                If (((Val(ListBox1.Items(K).ToString) - 500000) / 10) >= CadData(J, 1) - SakuzuGosa And ((Val(ListBox1.Items(K).ToString) - 500000) / 10) <= CadData(J, 1) + SakuzuGosa) Then
                                    SonzaiFrg = 1
                                End If
                            Next K


                            ' Encoding example: X 123.4 is stored as 501234 and decodes back to
                            ' 123.4. X -25 is stored as 499750.
                            If SonzaiFrg = 0 Then ListBox1.Items.Add(CadData(J, 1) * 10 + 500000)      '追加ポイント


                        End If


                        ' Same test for the end point: its Y is in column 4 and its X in column 3.
                        If (CadData(J, 0) = 4 Or CadData(J, 0) = 41) And CadData(J, 4) >= SinData(I, 2) - SakuzuGosa And CadData(J, 4) <= SinData(I, 2) + SakuzuGosa Then

                            SonzaiFrg = 0

                            For K = 0 To ListBox1.Items.Count - 1
                                If (((Val(ListBox1.Items(K).ToString) - 500000) / 10) >= CadData(J, 3) - SakuzuGosa And ((Val(ListBox1.Items(K).ToString) - 500000) / 10) <= CadData(J, 3) + SakuzuGosa) Then
                                    SonzaiFrg = 1
                                End If
                            Next K

                            If SonzaiFrg = 0 Then ListBox1.Items.Add(CadData(J, 3) * 10 + 500000)      '追加ポイント

                        End If

                    End If

                Next J

            End If

        Next I

        ' Moves to the next higher line number. K walks up from YTori+1, so gaps are skipped: with
        ' numbers 1, 2 and 4, after 2 the value K=1 finds nothing and K=2 finds 4. YTori strictly
        ' increases on each jump, so the loop ends once no number up to YSinCount remains.
        Do While YTori < YSinCount

            For K = 1 To (YSinCount - YTori)

                For I = 1 To SinCount

                    If SinData(I, 0) = 2 And SinData(I, 7) = 2 And YTori + K = SinData(I, 9) Then


                        YTori = SinData(I, 9)
                        GoTo JumpX
                    End If

                Next I
            Next K
            Exit Do
        Loop

        maincad.ProgressBar進捗.Value = 12

        '   確定通り芯
        For I = 1 To SinCount
            ' Adds the X positions of the flagged type-1 lines themselves. Wall points gathered
            ' above already block any line lying within tolerance of them.
            If SinData(I, 0) = 1 And SinData(I, 7) = 2 Then

                SonzaiFrg = 0
                For K = 0 To ListBox1.Items.Count - 1
                    If (((Val(ListBox1.Items(K).ToString) - 500000) / 10) >= SinData(I, 1) - SakuzuGosa And ((Val(ListBox1.Items(K).ToString) - 500000) / 10) <= SinData(I, 1) + SakuzuGosa) Then
                        SonzaiFrg = 1
                    End If
                Next K


                If SonzaiFrg = 0 Then ListBox1.Items.Add(SinData(I, 1) * 10 + 500000)      '追加ポイント


            End If
        Next I


        '   LISTBOX2に追加（Y方向）を増やす
        'Ｙ通り芯の取得（全体の幅の通り芯）
        JikuHyoji = 2
        ' Mirrors the X pass for Y: smallest number among flagged type-1 lines, with 0 again
        ' meaning unset.
        XTori = 0
        For I = 1 To SinCount
            If SinData(I, 0) = 1 And SinData(I, 7) = 2 Then
                If XTori = 0 Then
                    XTori = SinData(I, 9)
                ElseIf XTori > SinData(I, 9) Then
                    XTori = SinData(I, 9)
                End If
            End If
        Next

JumpY:
        'Ｙ通り芯までと、Ｙ通り芯に関する壁の座標の追加

        For I = 1 To SinCount
            ' The JikuHyoji test always holds at this point, since it was set to 2 just above.
            If JikuHyoji = 2 And SinData(I, 0) = 1 And SinData(I, 9) = XTori Then

                For J = 1 To LineCount

                    If CadData(J, 0) = 4 Or CadData(J, 0) = 41 Or CadData(J, 0) = 6 Then

                        ' The start point lies on this X-direction line when its X is within
                        ' SakuzuGosa of SinData column 1. Its Y then becomes a candidate.
                        If CadData(J, 1) >= SinData(I, 1) - SakuzuGosa And CadData(J, 1) <= SinData(I, 1) + SakuzuGosa Then

                            SonzaiFrg = 0


                            For K = 0 To ListBox2.Items.Count - 1
                                If (((Val(ListBox2.Items(K).ToString) - 500000) / 10) >= CadData(J, 2) - SakuzuGosa And ((Val(ListBox2.Items(K).ToString) - 500000) / 10) <= CadData(J, 2) + SakuzuGosa) Then
                                    SonzaiFrg = 1
                                End If
                            Next K


                            If SonzaiFrg = 0 Then ListBox2.Items.Add(CadData(J, 2) * 10 + 500000)      '追加ポイント


                        End If


                        ' End point: X from column 3 is checked and Y from column 4 is collected.
                        If (CadData(J, 0) = 4 Or CadData(J, 0) = 41) And CadData(J, 3) >= SinData(I, 1) - SakuzuGosa And CadData(J, 3) <= SinData(I, 1) + SakuzuGosa Then

                            SonzaiFrg = 0

                            For K = 0 To ListBox2.Items.Count - 1
                                If (((Val(ListBox2.Items(K).ToString) - 500000) / 10) >= CadData(J, 4) - SakuzuGosa And ((Val(ListBox2.Items(K).ToString) - 500000) / 10) <= CadData(J, 4) + SakuzuGosa) Then
                                    SonzaiFrg = 1
                                End If
                            Next K

                            If SonzaiFrg = 0 Then ListBox2.Items.Add(CadData(J, 4) * 10 + 500000)      '追加ポイント


                        End If


                    End If

                Next J

            End If

        Next I

        ' Same upward walk over line numbers as the X pass, ending at XSinCount.
        Do While XTori < XSinCount

            For K = 1 To (XSinCount - XTori)

                For I = 1 To SinCount

                    If SinData(I, 0) = 1 And SinData(I, 7) = 2 And XTori + K = SinData(I, 9) Then

                        XTori = SinData(I, 9)
                        GoTo JumpY
                    End If

                Next I
            Next K
            Exit Do
        Loop

        maincad.ProgressBar進捗.Value = 14


        '   確定通り芯
        For I = 1 To SinCount
            ' Adds the Y positions of flagged type-2 lines to the Y list.
            If JikuHyoji = 2 And SinData(I, 0) = 2 And SinData(I, 7) = 2 Then
                SonzaiFrg = 0
                For K = 0 To ListBox2.Items.Count - 1
                    If (((Val(ListBox2.Items(K).ToString) - 500000) / 10) >= SinData(I, 2) - SakuzuGosa And ((Val(ListBox2.Items(K).ToString) - 500000) / 10) <= SinData(I, 2) + SakuzuGosa) Then
                        SonzaiFrg = 1
                    End If
                Next K

                If SonzaiFrg = 0 Then ListBox2.Items.Add(SinData(I, 2) * 10 + 500000)      '追加ポイント
            End If
        Next I


        ' A point lying on a diagonal line contributes both its X and its Y, each deduplicated in
        ' its own list.
        If NanameSinCount <> 0 Then


            For I = 1 To NanameSinCount
                ' Type 3 is parameterised by X: the expected y is (x - x1)*Ka1 + y1. For a line
                ' from (0,0) to (100,50), Ka1 is 0.5, so a point at x=40 must have y within
                ' 20±SakuzuGosa. The X window [x1-g, x2+g] matches only when column 1 is not
                ' beyond column 3.
                If NanameSinData(I, 0) = 3 Then

                    Ka1 = (NanameSinData(I, 4) - NanameSinData(I, 2)) / (NanameSinData(I, 3) - NanameSinData(I, 1))

                    For J = 1 To LineCount

                        ' And and AndAlso share one precedence level and are evaluated left to
                        ' right. The Y-on-line test is therefore evaluated only after the type and
                        ' X-window tests pass.
                        If (CadData(J, 0) = 4 Or CadData(J, 0) = 41 Or CadData(J, 0) = 6) And _
                        CadData(J, 1) >= NanameSinData(I, 1) - SakuzuGosa And CadData(J, 1) <= NanameSinData(I, 3) + SakuzuGosa AndAlso _
                        (CadData(J, 2) >= ((CadData(J, 1) - NanameSinData(I, 1)) * Ka1 + NanameSinData(I, 2)) - SakuzuGosa And _
                        CadData(J, 2) <= ((CadData(J, 1) - NanameSinData(I, 1)) * Ka1 + NanameSinData(I, 2)) + SakuzuGosa) Then

                            SonzaiFrg = 0

                            For K = 0 To ListBox1.Items.Count - 1
                                If (((Val(ListBox1.Items(K).ToString) - 500000) / 10) >= CadData(J, 1) - SakuzuGosa And ((Val(ListBox1.Items(K).ToString) - 500000) / 10) <= CadData(J, 1) + SakuzuGosa) Then
                                    SonzaiFrg = 1
                                End If
                            Next K

                            If SonzaiFrg = 0 Then ListBox1.Items.Add(CadData(J, 1) * 10 + 500000)      '追加ポイント

                            SonzaiFrg = 0

                            For K = 0 To ListBox2.Items.Count - 1
                                If (((Val(ListBox2.Items(K).ToString) - 500000) / 10) >= CadData(J, 2) - SakuzuGosa And ((Val(ListBox2.Items(K).ToString) - 500000) / 10) <= CadData(J, 2) + SakuzuGosa) Then
                                    SonzaiFrg = 1
                                End If
                            Next K


                            If SonzaiFrg = 0 Then ListBox2.Items.Add(CadData(J, 2) * 10 + 500000)      '追加ポイント

                        End If


                        ' Same test applied to the end point (columns 3,4).
                        If (CadData(J, 0) = 4 Or CadData(J, 0) = 41) And _
                            CadData(J, 3) >= NanameSinData(I, 1) - SakuzuGosa And CadData(J, 3) <= NanameSinData(I, 3) + SakuzuGosa AndAlso _
                            (CadData(J, 4) >= ((CadData(J, 3) - NanameSinData(I, 1)) * Ka1 + NanameSinData(I, 2)) - SakuzuGosa And _
                            CadData(J, 4) <= ((CadData(J, 3) - NanameSinData(I, 1)) * Ka1 + NanameSinData(I, 2)) + SakuzuGosa) Then

                            SonzaiFrg = 0

                            For K = 0 To ListBox1.Items.Count - 1
                                If (((Val(ListBox1.Items(K).ToString) - 500000) / 10) >= CadData(J, 3) - SakuzuGosa And ((Val(ListBox1.Items(K).ToString) - 500000) / 10) <= CadData(J, 3) + SakuzuGosa) Then
                                    SonzaiFrg = 1
                                End If
                            Next K

                            If SonzaiFrg = 0 Then ListBox1.Items.Add(CadData(J, 3) * 10 + 500000)      '追加ポイント


                            SonzaiFrg = 0

                            For K = 0 To ListBox2.Items.Count - 1
                                If (((Val(ListBox2.Items(K).ToString) - 500000) / 10) >= CadData(J, 4) - SakuzuGosa And ((Val(ListBox2.Items(K).ToString) - 500000) / 10) <= CadData(J, 4) + SakuzuGosa) Then
                                    SonzaiFrg = 1
                                End If
                            Next K


                            If SonzaiFrg = 0 Then ListBox2.Items.Add(CadData(J, 4) * 10 + 500000)      '追加ポイント
                        End If


                    Next J

                ElseIf NanameSinData(I, 0) = 4 Then


                    ' Type 4 is parameterised by Y instead: the expected x is (y - y1)*Ka1 + x1,
                    ' with Ka1 = dx/dy. The Y window needs column 2 not beyond column 4.
                    Ka1 = (NanameSinData(I, 3) - NanameSinData(I, 1)) / (NanameSinData(I, 4) - NanameSinData(I, 2))


                    For J = 1 To LineCount

                        If (CadData(J, 0) = 4 Or CadData(J, 0) = 41 Or CadData(J, 0) = 6) And _
                            CadData(J, 2) >= NanameSinData(I, 2) - SakuzuGosa And CadData(J, 2) <= NanameSinData(I, 4) + SakuzuGosa AndAlso _
                            (CadData(J, 1) >= ((CadData(J, 2) - NanameSinData(I, 2)) * Ka1 + NanameSinData(I, 1)) - SakuzuGosa And _
                            CadData(J, 1) <= ((CadData(J, 2) - NanameSinData(I, 2)) * Ka1 + NanameSinData(I, 1)) + SakuzuGosa) Then

                            SonzaiFrg = 0

                            For K = 0 To ListBox1.Items.Count - 1
                                If (((Val(ListBox1.Items(K).ToString) - 500000) / 10) >= CadData(J, 1) - SakuzuGosa And ((Val(ListBox1.Items(K).ToString) - 500000) / 10) <= CadData(J, 1) + SakuzuGosa) Then
                                    SonzaiFrg = 1
                                End If
                            Next K


                            If SonzaiFrg = 0 Then ListBox1.Items.Add(CadData(J, 1) * 10 + 500000)      '追加ポイント

                            SonzaiFrg = 0

                            For K = 0 To ListBox2.Items.Count - 1
                                If (((Val(ListBox2.Items(K).ToString) - 500000) / 10) >= CadData(J, 2) - SakuzuGosa And ((Val(ListBox2.Items(K).ToString) - 500000) / 10) <= CadData(J, 2) + SakuzuGosa) Then
                                    SonzaiFrg = 1
                                End If
                            Next K


                            If SonzaiFrg = 0 Then ListBox2.Items.Add(CadData(J, 2) * 10 + 500000)      '追加ポイント

                        End If


                        ' End-point version of the type-4 test.
                        If (CadData(J, 0) = 4 Or CadData(J, 0) = 41) And CadData(J, 4) >= NanameSinData(I, 2) - SakuzuGosa And CadData(J, 4) _
                             <= NanameSinData(I, 4) + SakuzuGosa AndAlso (CadData(J, 3) >= ((CadData(J, 4) - NanameSinData(I, 2)) * Ka1 + NanameSinData(I, 1)) - SakuzuGosa And _
                             CadData(J, 3) <= ((CadData(J, 4) - NanameSinData(I, 2)) * Ka1 + NanameSinData(I, 1)) + SakuzuGosa) Then

                            SonzaiFrg = 0

                            For K = 0 To ListBox1.Items.Count - 1
                                If (((Val(ListBox1.Items(K).ToString) - 500000) / 10) >= CadData(J, 3) - SakuzuGosa And ((Val(ListBox1.Items(K).ToString) - 500000) / 10) <= CadData(J, 3) + SakuzuGosa) Then
                                    SonzaiFrg = 1
                                End If
                            Next K

                            If SonzaiFrg = 0 Then ListBox1.Items.Add(CadData(J, 3) * 10 + 500000)      '追加ポイント


                            SonzaiFrg = 0

                            For K = 0 To ListBox2.Items.Count - 1
                                If (((Val(ListBox2.Items(K).ToString) - 500000) / 10) >= CadData(J, 4) - SakuzuGosa And ((Val(ListBox2.Items(K).ToString) - 500000) / 10) <= CadData(J, 4) + SakuzuGosa) Then
                                    SonzaiFrg = 1
                                End If
                            Next K

                            If SonzaiFrg = 0 Then ListBox2.Items.Add(CadData(J, 4) * 10 + 500000)      '追加ポイント

                        End If

                    Next J
                End If

            Next I
        End If

        maincad.ProgressBar進捗.Value = 16


        ' At most 50 X entries go into the tables; entries past the 50th are dropped.
        If ListBox1.Items.Count < 51 Then SetugoTenX = ListBox1.Items.Count Else SetugoTenX = 50
        For I = 0 To SetugoTenX - 1

            ' X entries fill table row I+2: column 0 holds the decoded coordinate and column 1 a
            ' label. Rows 0 and 1 are reserved for the Y header.
            SetugoKekka1(I + 2, 0) = (Val(ListBox1.Items(I).ToString) - 500000) / 10
            SetugoKekka2(I + 2, 0) = (Val(ListBox1.Items(I).ToString) - 500000) / 10

            Hyo3Kekka1(I + 2, 0) = (Val(ListBox1.Items(I).ToString) - 500000) / 10
            Hyo3Kekka2(I + 2, 0) = (Val(ListBox1.Items(I).ToString) - 500000) / 10

            For J = 1 To SinCount
                ' Labels the entry with the number of a type-1 line at that X. If several lines
                ' match, the last one wins. If none matches, the label cell is not written.
                If SinData(J, 0) = 1 And SinData(J, 1) >= (Val(ListBox1.Items(I).ToString) - 500000) / 10 - SakuzuGosa And SinData(J, 1) <= (Val(ListBox1.Items(I).ToString) - 500000) / 10 + SakuzuGosa Then

                    SetugoKekka1(I + 2, 1) = "X" & SinData(J, 9)
                    SetugoKekka2(I + 2, 1) = "X" & SinData(J, 9)

                    Hyo3Kekka1(I + 2, 1) = "X" & SinData(J, 9)
                    Hyo3Kekka2(I + 2, 1) = "X" & SinData(J, 9)

                End If
            Next J
        Next I

        ' Fills unused slots, table rows SetugoTenX+2 through 52, with 999999. For example, 3
        ' entries leave rows 5 to 52 filled this way.
        For I = SetugoTenX To 50
            SetugoKekka1(I + 2, 0) = 999999
            SetugoKekka2(I + 2, 0) = 999999

            Hyo3Kekka1(I + 2, 0) = 999999
            Hyo3Kekka2(I + 2, 0) = 999999
        Next I

        ' Y entries are read from the end of ListBox2 backwards: items a, b, c land in columns 2,
        ' 3, 4 as c, b, a. With more than 50 items, the earliest list entries are the ones
        ' dropped.
        If ListBox2.Items.Count < 51 Then SetugoTenY = ListBox2.Items.Count Else SetugoTenY = 50
        For I = 0 To SetugoTenY - 1
            SetugoKekka1(0, I + 2) = (Val(ListBox2.Items(ListBox2.Items.Count - 1 - I).ToString) - 500000) / 10
            SetugoKekka2(0, I + 2) = (Val(ListBox2.Items(ListBox2.Items.Count - 1 - I).ToString) - 500000) / 10

            Hyo3Kekka1(0, I + 2) = (Val(ListBox2.Items(ListBox2.Items.Count - 1 - I).ToString) - 500000) / 10
            Hyo3Kekka2(0, I + 2) = (Val(ListBox2.Items(ListBox2.Items.Count - 1 - I).ToString) - 500000) / 10
            For J = 1 To SinCount
                ' Labels the column with the number of a type-2 line at that Y, under the same
                ' last-match rule as the X labels.
                If SinData(J, 0) = 2 And SinData(J, 2) >= (Val(ListBox2.Items(ListBox2.Items.Count - 1 - I).ToString) - 500000) / 10 - SakuzuGosa And SinData(J, 2) <= (Val(ListBox2.Items(ListBox2.Items.Count - 1 - I).ToString) - 500000) / 10 + SakuzuGosa Then

                    SetugoKekka1(1, I + 2) = "Y" & SinData(J, 9)

                    SetugoKekka2(1, I + 2) = "Y" & SinData(J, 9)

                    Hyo3Kekka1(1, I + 2) = "Y" & SinData(J, 9)

                    Hyo3Kekka2(1, I + 2) = "Y" & SinData(J, 9)

                End If
            Next J
        Next I

        ' Unused Y header columns receive the same 999999 filler.
        For I = SetugoTenY To 50
            SetugoKekka1(0, I + 2) = 999999
            SetugoKekka2(0, I + 2) = 999999

            Hyo3Kekka1(0, I + 2) = 999999
            Hyo3Kekka2(0, I + 2) = 999999

        Next I


        maincad.ProgressBar進捗.Value = 18

        ' 柱データ
        For I = 1 To LineCount
            ' Type-8 elements are placed on the grid by matching their X against the column
            ' headers and their Y against the row headers of SetugoKekka1.
            If CadData(I, 0) = 8 Then

                JC = 0
                KC = 0
                M = 0

                ' Both axes are searched in one pass over M = 0..49, and the pass stops as soon as
                ' both have matched. Until then a later match on one axis overwrites an earlier
                ' one: X matches at M=1 and M=3 with Y at M=5 give LS=4.
                Do
                    If CadData(I, 1) >= Val(SetugoKekka1(M + 2, 0)) - SakuzuGosa And _
                        CadData(I, 1) <= Val(SetugoKekka1(M + 2, 0)) + SakuzuGosa Then
                        ' M+1 turns table index M+2 into a 1-based grid index: a header in table
                        ' row 4 (M=2) gives LS=3.
                        LS = M + 1
                        JC = 1
                    End If

                    If CadData(I, 2) >= Val(SetugoKekka1(0, M + 2)) - SakuzuGosa And _
                        CadData(I, 2) <= Val(SetugoKekka1(0, M + 2)) + SakuzuGosa Then
                        KS = M + 1
                        KC = 1
                    End If
                    If JC = 1 And KC = 1 Then Exit Do
                    M = M + 1
                Loop While M <= 49

                ' An element is marked only when both axes matched. An element off the grid on
                ' either axis is ignored.
                If JC = 1 And KC = 1 Then

                    ToshiHasira(LS, KS) = "有"

                End If
            End If
        Next I

        ' 基礎一体 筋違(土台) 柱一体なのでここに記述

        For I = 1 To LineCount
            ' Same crossing lookup for type 9. CadData column 8 picks the table: 1 for the first
            ' table, 2 for the second, and any other value records nothing.
            If CadData(I, 0) = 9 Then

                JC = 0
                KC = 0
                M = 0

                Do
                    If CadData(I, 1) >= Val(SetugoKekka1(M + 2, 0)) - SakuzuGosa And _
                        CadData(I, 1) <= Val(SetugoKekka1(M + 2, 0)) + SakuzuGosa Then
                        LS = M + 1
                        JC = 1
                    End If

                    If CadData(I, 2) >= Val(SetugoKekka1(0, M + 2)) - SakuzuGosa And _
                        CadData(I, 2) <= Val(SetugoKekka1(0, M + 2)) + SakuzuGosa Then
                        KS = M + 1
                        KC = 1
                    End If
                    If JC = 1 And KC = 1 Then Exit Do
                    M = M + 1
                Loop While M <= 49

                If JC = 1 And KC = 1 Then

                    If CadData(I, 8) = 1 Then '床伏図用
                        SumiHashira1(LS, KS) = "有"
                    ElseIf CadData(I, 8) = 2 Then
                        SumiHashira2(LS, KS) = "有"
                    End If
                End If
            End If
        Next I


        ' 火打梁・火打構造用火打ボルト
        For I = 1 To LineCount
            ' Same lookup for type 400. Columns 10 and 11 are copied into the pair of tables
            ' chosen by column 8, and a later element at the same crossing overwrites an earlier
            ' one.
            If CadData(I, 0) = 400 Then

                JC = 0
                KC = 0
                M = 0

                Do
                    If CadData(I, 1) >= Val(SetugoKekka1(M + 2, 0)) - SakuzuGosa And _
                        CadData(I, 1) <= Val(SetugoKekka1(M + 2, 0)) + SakuzuGosa Then
                        LS = M + 1
                        JC = 1
                    End If

                    If CadData(I, 2) >= Val(SetugoKekka1(0, M + 2)) - SakuzuGosa And _
                        CadData(I, 2) <= Val(SetugoKekka1(0, M + 2)) + SakuzuGosa Then
                        KS = M + 1
                        KC = 1
                    End If
                    If JC = 1 And KC = 1 Then Exit Do
                    M = M + 1
                Loop While M <= 49

                If JC = 1 And KC = 1 Then

                    If CadData(I, 8) = 1 Then '床伏図用
                        KanaNyuroku1(LS, KS) = CadData(I, 10)
                        NchiNyuroku1(LS, KS) = CadData(I, 11)
                    ElseIf CadData(I, 8) = 2 Then
                        KanaNyuroku2(LS, KS) = CadData(I, 10)
                        NchiNyuroku2(LS, KS) = CadData(I, 11)
                    End If
                End If
            End If
        Next I

    End Sub
End Class
