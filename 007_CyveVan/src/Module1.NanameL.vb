' Sets a factor in column 9 of KenkokuSetugo1 and KenkokuSetugo2 for each of their
' KenkokuSetugoCount rows, choosing 0.4, 0.6, 1 or 1.2 from where the row's point lies.
' NanameSinData(NTori, 0) picks the axis. Kind 3 tests the x value in column 1 against XWidth1 and
' XWidth2, and kind 4 tests the y value in column 16 against YWidth1 and YWidth2. When SumiKakuChk
' is set, points are also matched within ±SakuzuGosa against CadData rows of kind 9 whose column 8
' is 1 for the first table or 2 for the second. LHead, read from KenkokuSetugo2 column 15, and
' L1HasiraCHK decide which value wins. All inputs are module-level state that must be filled
' before the call, and the results stay in column 9.
Option Strict Off
Option Explicit On
Partial Module Module1

    ' --------------------------------------------------------
    '　ななめ倍率取得　Ver0 (Ver5.1.0と同じ）--- 2024/06/20
    ' --------------------------------------------------------
    Public Sub NanameL()
        Dim LHead As String
        ' r1 to r10 index the CadData scans, and r10 is reused by three separate scans in the
        ' kind-4 branches.
        Dim i, r1, r2, r3, r4, r5, r6, r7, r10, r8, r9 As Integer
        LHead = ""
        ' Rows are read from 1, so a count of zero or less runs no iterations and leaves column 9
        ' untouched.
        For i = 1 To CType(KenkokuSetugoCount, Integer)
            LLL = 0
            ' These defaults are set before any branch, so every path that assigns nothing leaves
            ' 0.6 in the second table and 1 in the first. That covers a scan with no hit, a failed
            ' condition, or a kind other than 3 or 4. They also keep a value from an earlier call
            ' on the same row from reaching the tests on KenkokuSetugo2(i, 9) = 0.4.
            KenkokuSetugo2(i, 9) = 0.6
            KenkokuSetugo1(i, 9) = 1
            LHead = ""
            ' Val gives 0 for text that does not start with a number, so LHead takes the column's
            ' text only when it is non-numeric or zero. For example, "有" gives Val 0 and LHead =
            ' "有", while "3" gives Val 3 and leaves LHead empty.
            If (Val(KenkokuSetugo2(i, 15)) = 0) Then
                LHead = CStr(KenkokuSetugo2(i, 15))
            End If

            ' Kind 3 with XWidth2(0) = XWidth2(1), where the second range is a single x, is
            ' handled on its own. On this path KenkokuSetugo2(i, 9) keeps its 0.6 default.
            If NanameSinData(NTori, 0) = 3 And XWidth2(0) = XWidth2(1) Then
                If LHead = "有" Then
                    ' With LHead "有" and SumiKakuChk set, a column-8 = 1 point at the first
                    ' table's (x, y) gives 0.6 and ends the row through NextLoop.
                    If SumiKakuChk Then
                        For r1 = 1 To LineCount
                            If CadData(r1, 0) = 9 And CadData(r1, 8) = 1 Then
                                ' Both coordinates must lie in the closed band CadData ±
                                ' SakuzuGosa. For example, with SakuzuGosa 1 and a CadData x of
                                ' 910, any x from 909 to 911 matches.
                                If KenkokuSetugo1(i, 1) >= (CadData(r1, 1) - SakuzuGosa) And KenkokuSetugo1(i, 1) <= (CadData(r1, 1) + SakuzuGosa) And _
                                    KenkokuSetugo1(i, 16) >= (CadData(r1, 2) - SakuzuGosa) And KenkokuSetugo1(i, 16) <= (CadData(r1, 2) + SakuzuGosa) Then
                                    KenkokuSetugo1(i, 9) = 0.6
                                    GoTo NextLoop
                                End If
                            End If
                        Next
                        ' This is reached only when the first table found no match. Unless
                        ' L1HasiraCHK is set, a column-8 = 2 point at the second table's (x, y)
                        ' gives 1.2, and Exit For stops at the first hit. With no hit the default
                        ' 1 remains.
                        If L1HasiraCHK = False Then
                            For r2 = 1 To LineCount
                                If CadData(r2, 0) = 9 And CadData(r2, 8) = 2 Then
                                    If KenkokuSetugo2(i, 1) >= (CadData(r2, 1) - SakuzuGosa) And KenkokuSetugo2(i, 1) <= (CadData(r2, 1) + SakuzuGosa) And _
                                        KenkokuSetugo2(i, 16) >= (CadData(r2, 2) - SakuzuGosa) And KenkokuSetugo2(i, 16) <= (CadData(r2, 2) + SakuzuGosa) Then
                                        KenkokuSetugo1(i, 9) = 1.2
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                    Else
                        ' Without SumiKakuChk no CadData is read. 1.2 is set first unless
                        ' L1HasiraCHK is set, then replaced by 0.6 when x sits on either XWidth1
                        ' end, so an end position always wins.
                        If L1HasiraCHK = False Then
                            KenkokuSetugo1(i, 9) = 1.2
                        End If
                        If (KenkokuSetugo1(i, 1) >= XWidth1(0) - SakuzuGosa And KenkokuSetugo1(i, 1) <= XWidth1(0) + SakuzuGosa) Or _
                            (KenkokuSetugo1(i, 1) >= XWidth1(1) - SakuzuGosa And KenkokuSetugo1(i, 1) <= XWidth1(1) + SakuzuGosa) Then '面材範囲内判定
                            KenkokuSetugo1(i, 9) = 0.6
                        End If
                    End If
                Else
                    ' When LHead is not "有", x on an XWidth1 end gives 0.4 if SumiKakuChk is off,
                    ' or if it is on and a column-8 = 1 point matches. An end with no matching
                    ' point, or any x off the ends, gives 0.6.
                    If (KenkokuSetugo1(i, 1) >= XWidth1(0) - SakuzuGosa And KenkokuSetugo1(i, 1) <= XWidth1(0) + SakuzuGosa) Or _
                        (KenkokuSetugo1(i, 1) >= XWidth1(1) - SakuzuGosa And KenkokuSetugo1(i, 1) <= XWidth1(1) + SakuzuGosa) Then '面材範囲内判定
                        If SumiKakuChk Then
                            For r3 = 1 To LineCount
                                If CadData(r3, 0) = 9 And CadData(r3, 8) = 1 Then
                                    If KenkokuSetugo1(i, 1) >= (CadData(r3, 1) - SakuzuGosa) And KenkokuSetugo1(i, 1) <= (CadData(r3, 1) + SakuzuGosa) And _
                                        KenkokuSetugo1(i, 16) >= (CadData(r3, 2) - SakuzuGosa) And KenkokuSetugo1(i, 16) <= (CadData(r3, 2) + SakuzuGosa) Then
                                        KenkokuSetugo1(i, 9) = 0.4
                                        GoTo NextLoop
                                    End If
                                End If
                            Next
                            KenkokuSetugo1(i, 9) = 0.6
                        Else
                            KenkokuSetugo1(i, 9) = 0.4
                        End If
                    Else
                        KenkokuSetugo1(i, 9) = 0.6
                    End If
                End If
            ElseIf NanameSinData(NTori, 0) = 3 Then
                ' The second table's x on either XWidth2 end gives 0.4, either directly when
                ' SumiKakuChk is off or only after a column-8 = 2 match when it is on. Otherwise
                ' the value stays 0.6. Exit For only ends the scan, so the first-table block still
                ' runs.
                If (KenkokuSetugo2(i, 1) >= XWidth2(0) - SakuzuGosa And KenkokuSetugo2(i, 1) <= XWidth2(0) + SakuzuGosa) Or _
                    (KenkokuSetugo2(i, 1) >= XWidth2(1) - SakuzuGosa And KenkokuSetugo2(i, 1) <= XWidth2(1) + SakuzuGosa) Then '第2面材幅内判定
                    If SumiKakuChk Then
                        For r4 = 1 To LineCount
                            If CadData(r4, 0) = 9 And CadData(r4, 8) = 2 Then
                                If KenkokuSetugo2(i, 1) >= (CadData(r4, 1) - SakuzuGosa) And KenkokuSetugo2(i, 1) <= (CadData(r4, 1) + SakuzuGosa) And _
                                    KenkokuSetugo2(i, 16) >= (CadData(r4, 2) - SakuzuGosa) And KenkokuSetugo2(i, 16) <= (CadData(r4, 2) + SakuzuGosa) Then
                                    KenkokuSetugo2(i, 9) = 0.4
                                    Exit For
                                End If
                            End If
                        Next
                    Else
                        KenkokuSetugo2(i, 9) = 0.4
                    End If
                End If
                If (KenkokuSetugo1(i, 1) >= XWidth1(0) - SakuzuGosa And KenkokuSetugo1(i, 1) <= XWidth1(0) + SakuzuGosa) Or _
                    (KenkokuSetugo1(i, 1) >= XWidth1(1) - SakuzuGosa And KenkokuSetugo1(i, 1) <= XWidth1(1) + SakuzuGosa) Then '第1面材幅内判定
                    ' With LHead "有" and SumiKakuChk set, a column-8 = 1 hit gives 0.6 and ends
                    ' the row. Failing that, 1.2 is set only if L1HasiraCHK is False and the
                    ' second table reached 0.4, and otherwise 1 stays. Without SumiKakuChk the
                    ' result is 0.6.
                    If LHead = "有" Then
                        If SumiKakuChk Then
                            For r5 = 1 To LineCount
                                If CadData(r5, 0) = 9 And CadData(r5, 8) = 1 Then
                                    If KenkokuSetugo1(i, 1) >= (CadData(r5, 1) - SakuzuGosa) And KenkokuSetugo1(i, 1) <= (CadData(r5, 1) + SakuzuGosa) And _
                                        KenkokuSetugo1(i, 16) >= (CadData(r5, 2) - SakuzuGosa) And KenkokuSetugo1(i, 16) <= (CadData(r5, 2) + SakuzuGosa) Then
                                        KenkokuSetugo1(i, 9) = 0.6
                                        GoTo NextLoop
                                    End If
                                End If
                            Next
                            If (L1HasiraCHK = False) And (KenkokuSetugo2(i, 9) = 0.4) Then
                                KenkokuSetugo1(i, 9) = 1.2
                            End If
                        Else
                            KenkokuSetugo1(i, 9) = 0.6
                        End If
                    Else
                        ' Without LHead "有", a column-8 = 1 hit gives 0.4. With no hit, 0.6 is set
                        ' only when x lies outside XWidth2(0) − SakuzuGosa to XWidth2(1) +
                        ' SakuzuGosa, taking index 0 as the low end, and otherwise 1 remains.
                        If SumiKakuChk Then
                            For r6 = 1 To LineCount
                                If CadData(r6, 0) = 9 And CadData(r6, 8) = 1 Then
                                    If KenkokuSetugo1(i, 1) >= (CadData(r6, 1) - SakuzuGosa) And KenkokuSetugo1(i, 1) <= (CadData(r6, 1) + SakuzuGosa) And _
                                        KenkokuSetugo1(i, 16) >= (CadData(r6, 2) - SakuzuGosa) And KenkokuSetugo1(i, 16) <= (CadData(r6, 2) + SakuzuGosa) Then
                                        KenkokuSetugo1(i, 9) = 0.4
                                        GoTo NextLoop
                                    End If
                                End If
                            Next
                            ' For example, with XWidth2 = (0, 1820) and SakuzuGosa 1, x = 2000 is
                            ' outside and gets 0.6, while x = 900 keeps 1.
                            If KenkokuSetugo1(i, 1) < XWidth2(0) - SakuzuGosa Or _
                                KenkokuSetugo1(i, 1) > XWidth2(1) + SakuzuGosa Then
                                KenkokuSetugo1(i, 9) = 0.6
                            End If
                        Else
                            KenkokuSetugo1(i, 9) = 0.4
                        End If
                    End If
                Else
                    ' Off both XWidth1 ends, a non-"有" row outside the XWidth2 span gets 0.6. A
                    ' "有" row gets 1.2 when L1HasiraCHK is False and its second-table value is
                    ' 0.4. Every other row keeps 1.
                    If LHead <> "有" And (KenkokuSetugo1(i, 1) < XWidth2(0) - SakuzuGosa Or _
                        KenkokuSetugo1(i, 1) > XWidth2(1) + SakuzuGosa) Then
                        KenkokuSetugo1(i, 9) = 0.6
                    ElseIf L1HasiraCHK = False And LHead = "有" And KenkokuSetugo2(i, 9) = 0.4 Then
                        KenkokuSetugo1(i, 9) = 1.2
                    End If
                End If
            ElseIf NanameSinData(NTori, 0) = 4 And YWidth2(0) = YWidth2(1) Then
                If LHead = "有" Then
                    If SumiKakuChk Then
                        For r7 = 1 To LineCount
                            If CadData(r7, 0) = 9 And CadData(r7, 8) = 1 Then
                                If KenkokuSetugo1(i, 1) >= (CadData(r7, 1) - SakuzuGosa) And KenkokuSetugo1(i, 1) <= (CadData(r7, 1) + SakuzuGosa) And _
                                    KenkokuSetugo1(i, 16) >= (CadData(r7, 2) - SakuzuGosa) And KenkokuSetugo1(i, 16) <= (CadData(r7, 2) + SakuzuGosa) Then
                                    KenkokuSetugo1(i, 9) = 0.6
                                    GoTo NextLoop
                                End If
                            End If
                        Next
                        ' As in kind 3, with no first-table hit a column-8 = 2 hit at the second
                        ' table's point gives 1.2 unless L1HasiraCHK is set.
                        If L1HasiraCHK = False Then
                            For r10 = 1 To LineCount
                                If CadData(r10, 0) = 9 And CadData(r10, 8) = 2 Then
                                    If KenkokuSetugo2(i, 1) >= (CadData(r10, 1) - SakuzuGosa) And KenkokuSetugo2(i, 1) <= (CadData(r10, 1) + SakuzuGosa) And _
                                        KenkokuSetugo2(i, 16) >= (CadData(r10, 2) - SakuzuGosa) And KenkokuSetugo2(i, 16) <= (CadData(r10, 2) + SakuzuGosa) Then
                                        KenkokuSetugo1(i, 9) = 1.2
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                    Else
                        ' The 1.2 set here is provisional and is replaced by 0.6 when y lies on
                        ' either YWidth1 end.
                        If L1HasiraCHK = False Then
                            KenkokuSetugo1(i, 9) = 1.2
                        End If
                        If (KenkokuSetugo1(i, 16) >= YWidth1(0) - SakuzuGosa And KenkokuSetugo1(i, 16) <= YWidth1(0) + SakuzuGosa) Or _
                            (KenkokuSetugo1(i, 16) >= YWidth1(1) - SakuzuGosa And KenkokuSetugo1(i, 16) <= YWidth1(1) + SakuzuGosa) Then
                            KenkokuSetugo1(i, 9) = 0.6
                        End If
                    End If
                Else
                    ' y on a YWidth1 end gives 0.4 when SumiKakuChk is off or a column-8 = 1 point
                    ' matches, and 0.6 when the scan finds nothing. y off both ends gives 0.6.
                    If (KenkokuSetugo1(i, 16) >= YWidth1(0) - SakuzuGosa And KenkokuSetugo1(i, 16) <= YWidth1(0) + SakuzuGosa) Or _
                        (KenkokuSetugo1(i, 16) >= YWidth1(1) - SakuzuGosa And KenkokuSetugo1(i, 16) <= YWidth1(1) + SakuzuGosa) Then
                        If SumiKakuChk Then
                            For r8 = 1 To LineCount
                                If CadData(r8, 0) = 9 And CadData(r8, 8) = 1 Then
                                    If KenkokuSetugo1(i, 1) >= (CadData(r8, 1) - SakuzuGosa) And KenkokuSetugo1(i, 1) <= (CadData(r8, 1) + SakuzuGosa) And _
                                        KenkokuSetugo1(i, 16) >= (CadData(r8, 2) - SakuzuGosa) And KenkokuSetugo1(i, 16) <= (CadData(r8, 2) + SakuzuGosa) Then
                                        KenkokuSetugo1(i, 9) = 0.4
                                        GoTo NextLoop
                                    End If
                                End If
                            Next
                            KenkokuSetugo1(i, 9) = 0.6
                        Else
                            KenkokuSetugo1(i, 9) = 0.4
                        End If
                    Else
                        KenkokuSetugo1(i, 9) = 0.6
                    End If
                End If
            ElseIf NanameSinData(NTori, 0) = 4 Then
                ' The second table is settled first again, testing y against YWidth2, because its
                ' 0.4 feeds the 1.2 decisions that follow.
                If (KenkokuSetugo2(i, 16) >= YWidth2(0) - SakuzuGosa And KenkokuSetugo2(i, 16) <= YWidth2(0) + SakuzuGosa) Or _
                    (KenkokuSetugo2(i, 16) >= YWidth2(1) - SakuzuGosa And KenkokuSetugo2(i, 16) <= YWidth2(1) + SakuzuGosa) Then
                    If SumiKakuChk Then
                        For r9 = 1 To LineCount
                            If CadData(r9, 0) = 9 And CadData(r9, 8) = 2 Then
                                If KenkokuSetugo2(i, 1) >= (CadData(r9, 1) - SakuzuGosa) And KenkokuSetugo2(i, 1) <= (CadData(r9, 1) + SakuzuGosa) And _
                                    KenkokuSetugo2(i, 16) >= (CadData(r9, 2) - SakuzuGosa) And KenkokuSetugo2(i, 16) <= (CadData(r9, 2) + SakuzuGosa) Then
                                    KenkokuSetugo2(i, 9) = 0.4
                                    Exit For
                                End If
                            End If
                        Next
                    Else
                        KenkokuSetugo2(i, 9) = 0.4
                    End If
                End If
                If (KenkokuSetugo1(i, 16) >= YWidth1(0) - SakuzuGosa And KenkokuSetugo1(i, 16) <= YWidth1(0) + SakuzuGosa) Or _
                    (KenkokuSetugo1(i, 16) >= YWidth1(1) - SakuzuGosa And KenkokuSetugo1(i, 16) <= YWidth1(1) + SakuzuGosa) Then
                    ' This follows the kind-3 "有" rule: a first-table hit gives 0.6 and ends the
                    ' row, no hit gives 1.2 only with L1HasiraCHK False and a second-table 0.4,
                    ' and SumiKakuChk off gives 0.6.
                    If LHead = "有" Then
                        If SumiKakuChk Then
                            For r10 = 1 To LineCount
                                If CadData(r10, 0) = 9 And CadData(r10, 8) = 1 Then
                                    If KenkokuSetugo1(i, 1) >= (CadData(r10, 1) - SakuzuGosa) And KenkokuSetugo1(i, 1) <= (CadData(r10, 1) + SakuzuGosa) And _
                                        KenkokuSetugo1(i, 16) >= (CadData(r10, 2) - SakuzuGosa) And KenkokuSetugo1(i, 16) <= (CadData(r10, 2) + SakuzuGosa) Then
                                        KenkokuSetugo1(i, 9) = 0.6
                                        GoTo NextLoop
                                    End If
                                End If
                            Next
                            If (L1HasiraCHK = False) And (KenkokuSetugo2(i, 9) = 0.4) Then
                                KenkokuSetugo1(i, 9) = 1.2
                            End If
                        Else
                            KenkokuSetugo1(i, 9) = 0.6
                        End If
                    Else
                        ' A first-table hit gives 0.4. With no hit, 0.6 applies only when y lies
                        ' outside YWidth2(0) − SakuzuGosa to YWidth2(1) + SakuzuGosa.
                        If SumiKakuChk Then
                            For r10 = 1 To LineCount
                                If CadData(r10, 0) = 9 And CadData(r10, 8) = 1 Then
                                    If KenkokuSetugo1(i, 1) >= (CadData(r10, 1) - SakuzuGosa) And KenkokuSetugo1(i, 1) <= (CadData(r10, 1) + SakuzuGosa) And _
                                        KenkokuSetugo1(i, 16) >= (CadData(r10, 2) - SakuzuGosa) And KenkokuSetugo1(i, 16) <= (CadData(r10, 2) + SakuzuGosa) Then
                                        KenkokuSetugo1(i, 9) = 0.4
                                        GoTo NextLoop
                                    End If
                                End If
                            Next
                            If LHead <> "有" And (KenkokuSetugo1(i, 16) < YWidth2(0) - SakuzuGosa Or _
                               KenkokuSetugo1(i, 16) > YWidth2(1) + SakuzuGosa) Then
                                KenkokuSetugo1(i, 9) = 0.6
                            End If
                        Else
                            KenkokuSetugo1(i, 9) = 0.4
                        End If
                    End If
                Else
                    ' Off both YWidth1 ends, the same split as kind 3 applies: 0.6 for a non-"有"
                    ' row outside the YWidth2 span, or 1.2 for a "有" row whose second-table value
                    ' is 0.4 when L1HasiraCHK is False.
                    If LHead <> "有" And (KenkokuSetugo1(i, 16) < YWidth2(0) - SakuzuGosa Or _
                        KenkokuSetugo1(i, 16) > YWidth2(1) + SakuzuGosa) Then
                        KenkokuSetugo1(i, 9) = 0.6
                    ElseIf L1HasiraCHK = False And LHead = "有" And KenkokuSetugo2(i, 9) = 0.4 Then
                        KenkokuSetugo1(i, 9) = 1.2
                    End If
                End If
            End If
' Every GoTo NextLoop lands here, which skips any later assignments in the branch that would
' otherwise overwrite the value just set.
NextLoop:
        Next i
    End Sub

End Module
