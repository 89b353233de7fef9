' Decides whether a stored reference line in RenkabeDATAChk has a matching line in CadData, and
' reports the answer through the shared Renkabe flag. Each row goes through the same filters in
' turn: row type and group, not the reference line itself, same mode, enough combined length, then
' endpoint tolerance checks chosen by the mode. The first row that passes every test ends the
' search.
Partial Module Module1

    Public Sub RenkabeChk()
        Dim i
        ' Kyori is the inclusive endpoint tolerance, so a reference x of 100 matches any x from 90
        ' to 110.
        Dim Kyori = 10
        Dim P = 0.01
        ' Cleared on entry so the result reflects only this call; only RENKABESET sets it.
        Renkabe = False
        For i = 1 To LineCount
            ' Rows 1 to LineCount are scanned; only rows whose column 0 is 4 and whose column 8
            ' equals RenkabeDATAChk(5) are considered.
            If CadData(i, 0) = 4 And CadData(i, 8) = RenkabeDATAChk(5) Then       '壁芯を比較する中心芯
                ' A row with exactly the reference endpoints, in the same order, is skipped so it
                ' cannot match itself.
                If CadData(i, 1) = RenkabeDATAChk(1) And _
                    CadData(i, 2) = RenkabeDATAChk(2) And _
                    CadData(i, 3) = RenkabeDATAChk(3) And _
                    CadData(i, 4) = RenkabeDATAChk(4) Then GoTo NextSyahen
                ' Column 12 must equal the mode in RenkabeDATAChk(6), and SumSyahen plus the
                ' truncated length must reach 899. For example, (0,0)-(300,400) has length 500,
                ' and with SumSyahen 400 the total of 900 passes.
                If CadData(i, 12) = RenkabeDATAChk(6) And SumSyahen + Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2)) >= 899 Then    '壁芯の全長が一定になっているか
                    ' Mode 1 requires either x of the row to lie within Kyori of either reference
                    ' x.
                    If RenkabeDATAChk(6) = 1 And ((CadData(i, 1) - Kyori <= RenkabeDATAChk(1) And CadData(i, 1) + Kyori >= RenkabeDATAChk(1)) Or
                       (CadData(i, 3) - Kyori <= RenkabeDATAChk(1) And CadData(i, 3) + Kyori >= RenkabeDATAChk(1)) Or
                       (CadData(i, 1) - Kyori <= RenkabeDATAChk(3) And CadData(i, 1) + Kyori >= RenkabeDATAChk(3)) Or
                       (CadData(i, 3) - Kyori <= RenkabeDATAChk(3) And CadData(i, 3) + Kyori >= RenkabeDATAChk(3))) Then       '壁面構成がX優先だった場合
                        ' The row's start y must also be near the reference start y, or the next
                        ' row is tried.
                        If Not (CadData(i, 2) - Kyori <= RenkabeDATAChk(2) And CadData(i, 2) + Kyori >= RenkabeDATAChk(2)) Then GoTo NextSyahen
                        GoTo RENKABESET
                    ElseIf RenkabeDATAChk(6) = 2 And ((CadData(i, 2) - Kyori <= RenkabeDATAChk(2) And CadData(i, 2) + Kyori >= RenkabeDATAChk(2)) Or
                       (CadData(i, 4) - Kyori <= RenkabeDATAChk(2) And CadData(i, 4) + Kyori >= RenkabeDATAChk(2)) Or
                       (CadData(i, 2) - Kyori <= RenkabeDATAChk(4) And CadData(i, 2) + Kyori >= RenkabeDATAChk(4)) Or
                       (CadData(i, 4) - Kyori <= RenkabeDATAChk(4) And CadData(i, 4) + Kyori >= RenkabeDATAChk(4))) Then       '壁面構成がY優先だった場合
                        ' Mode 2 mirrors mode 1 with the axes swapped, so the start x must be near
                        ' the reference start x.
                        If Not (CadData(i, 1) - Kyori <= RenkabeDATAChk(1) And CadData(i, 1) + Kyori >= RenkabeDATAChk(1)) Then GoTo NextSyahen
                        GoTo RENKABESET
                    ElseIf (RenkabeDATAChk(6) = 3 Or RenkabeDATAChk(6) = 4) And
                       ((CadData(i, 1) - Kyori <= RenkabeDATAChk(1) And CadData(i, 1) + Kyori >= RenkabeDATAChk(1) And CadData(i, 2) - Kyori <= RenkabeDATAChk(2) And CadData(i, 2) + Kyori >= RenkabeDATAChk(2)) Or
                       (CadData(i, 3) - Kyori <= RenkabeDATAChk(1) And CadData(i, 3) + Kyori >= RenkabeDATAChk(1) And CadData(i, 4) - Kyori <= RenkabeDATAChk(2) And CadData(i, 4) + Kyori >= RenkabeDATAChk(2)) Or
                       (CadData(i, 1) - Kyori <= RenkabeDATAChk(3) And CadData(i, 1) + Kyori >= RenkabeDATAChk(3) And CadData(i, 2) - Kyori <= RenkabeDATAChk(4) And CadData(i, 2) + Kyori >= RenkabeDATAChk(4)) Or
                       (CadData(i, 3) - Kyori <= RenkabeDATAChk(3) And CadData(i, 3) + Kyori >= RenkabeDATAChk(3) And CadData(i, 4) - Kyori <= RenkabeDATAChk(4) And CadData(i, 4) + Kyori >= RenkabeDATAChk(4))) Then   '壁面構成が交互だった場合
                        ' Modes 3 and 4 need one endpoint near a reference endpoint on both axes,
                        ' and |dx|/|dy| within P of the reference ratio. For example, 300/400 =
                        ' 0.75 against 0.755 differs by 0.005 and passes.
                        If (Math.Abs(CadData(i, 1) - CadData(i, 3)) / Math.Abs(CadData(i, 2) - CadData(i, 4)) - P <= Math.Abs(RenkabeDATAChk(1) - RenkabeDATAChk(3)) / Math.Abs(RenkabeDATAChk(2) - RenkabeDATAChk(4))) And (Math.Abs(CadData(i, 1) - CadData(i, 3)) / Math.Abs(CadData(i, 2) - CadData(i, 4)) + P >= Math.Abs(RenkabeDATAChk(1) - RenkabeDATAChk(3)) / Math.Abs(RenkabeDATAChk(2) - RenkabeDATAChk(4))) Then
                            GoTo RENKABESET
                        End If
                    End If
                End If
            End If

NextSyahen:
        Next
        ' Reached only when no row matched, so Renkabe stays False.
        Exit Sub
RENKABESET:
        ' Reached on the first match, which ends the search early.
        Renkabe = True
    End Sub

End Module
