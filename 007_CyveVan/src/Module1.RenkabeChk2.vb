' Scans the loaded CAD records for a line record that connects to or continues the reference
' segment held in RenkabeDATAChk, and sets the module-level flag Renkabe to record the result.
' RenkabeChk2 needs CadData, LineCount, RenkabeDATAChk and SumSyahen to be filled before it is
' called. It reads them and writes only Renkabe.
Partial Module Module1
    ''' <summary>
    ''' Renkabe is True only when the label below is reached by a GoTo. Otherwise the loop ends at
    ''' Exit Sub and Renkabe stays False.
    ''' </summary>
    Sub RenkabeChk2()
        Dim i
        ' Coordinate tolerance for each endpoint comparison. For example, a candidate x of 95
        ' matches a reference x of 100, because 85 <= 100 and 105 >= 100.
        Dim SafetyF = 10
        ' Tolerance for comparing the |dx|/|dy| ratios in the kind 3/4 branch.
        Dim Hosei = 0.01

        ' Cleared first so that a scan with no match leaves the flag False.
        Renkabe = False

        For i = 1 To LineCount
            If (CadData(i, 0) = &H29 And CadData(i, 8) = RenkabeDATAChk(5)) Then
                ' Skips the record whose four coordinates exactly equal the reference segment, so
                ' the segment never matches itself.
                If (CadData(i, 1) = RenkabeDATAChk(1) And _
                      CadData(i, 2) = RenkabeDATAChk(2) And _
                      CadData(i, 3) = RenkabeDATAChk(3) And _
                      CadData(i, 4) = RenkabeDATAChk(4)) Then Continue For
                ' Requires the same kind in column 12 and a combined length of at least 899. For
                ' example, SumSyahen 400 plus a (0,0)-(300,400) line of length 500 gives 900,
                ' which passes.
                If (CadData(i, 12) = RenkabeDATAChk(6) And (SumSyahen + Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))) >= 899) Then
                    ' Kind 1 matches when either candidate x is within tolerance of either
                    ' reference x.
                    If (RenkabeDATAChk(6) = 1 And (
                        (CadData(i, 1) - SafetyF <= RenkabeDATAChk(1) And _
                         CadData(i, 1) + SafetyF >= RenkabeDATAChk(1)) Or _
                        (CadData(i, 3) - SafetyF <= RenkabeDATAChk(1) And _
                         CadData(i, 3) + SafetyF >= RenkabeDATAChk(1)) Or _
                        (CadData(i, 1) - SafetyF <= RenkabeDATAChk(3) And _
                         CadData(i, 1) + SafetyF >= RenkabeDATAChk(3)) Or _
                        (CadData(i, 3) - SafetyF <= RenkabeDATAChk(3) And _
                         CadData(i, 3) + SafetyF >= RenkabeDATAChk(3)))) Then
                        ' Kind 1 also needs the candidate's first y near the reference's first y.
                        If Not (CadData(i, 2) - SafetyF <= RenkabeDATAChk(2) And _
                            CadData(i, 2) + SafetyF >= RenkabeDATAChk(2)) Then Continue For
                        GoTo RenkabeHantei
                    End If
                    If (RenkabeDATAChk(6) = 2 And ( _
                        (CadData(i, 2) - SafetyF <= RenkabeDATAChk(2) And _
                         CadData(i, 2) + SafetyF >= RenkabeDATAChk(2)) Or _
                        (CadData(i, 4) - SafetyF <= RenkabeDATAChk(2) And _
                         CadData(i, 4) + SafetyF >= RenkabeDATAChk(2)) Or _
                        (CadData(i, 2) - SafetyF <= RenkabeDATAChk(4) And _
                         CadData(i, 2) + SafetyF >= RenkabeDATAChk(4)) Or _
                        (CadData(i, 4) - SafetyF <= RenkabeDATAChk(4) And _
                         CadData(i, 4) + SafetyF >= RenkabeDATAChk(4)))) Then
                        ' Kind 2 also needs the candidate's first x near the reference's first x.
                        If Not (CadData(i, 1) - SafetyF <= RenkabeDATAChk(1) And _
                            CadData(i, 1) + SafetyF >= RenkabeDATAChk(1)) Then Continue For
                        GoTo RenkabeHantei
                    End If
                    ' VB's And binds tighter than Or, so this matches when any candidate endpoint
                    ' lies near any reference endpoint in both x and y.
                    If ((RenkabeDATAChk(6) = 3 Or RenkabeDATAChk(6) = 4) And ( _
                        (CadData(i, 1) - SafetyF <= RenkabeDATAChk(1) And _
                         CadData(i, 1) + SafetyF >= RenkabeDATAChk(1)) And _
                        (CadData(i, 2) - SafetyF <= RenkabeDATAChk(2) And _
                         CadData(i, 2) + SafetyF >= RenkabeDATAChk(2)) Or _
                        (CadData(i, 3) - SafetyF <= RenkabeDATAChk(1) And _
                         CadData(i, 3) + SafetyF >= RenkabeDATAChk(1)) And _
                        (CadData(i, 4) - SafetyF <= RenkabeDATAChk(2) And _
                         CadData(i, 4) + SafetyF >= RenkabeDATAChk(2)) Or _
                        (CadData(i, 1) - SafetyF <= RenkabeDATAChk(3) And _
                         CadData(i, 1) + SafetyF >= RenkabeDATAChk(3)) And _
                        (CadData(i, 2) - SafetyF <= RenkabeDATAChk(4) And _
                         CadData(i, 2) + SafetyF >= RenkabeDATAChk(4)) Or _
                        (CadData(i, 3) - SafetyF <= RenkabeDATAChk(3) And _
                         CadData(i, 3) + SafetyF >= RenkabeDATAChk(3)) And _
                        (CadData(i, 4) - SafetyF <= RenkabeDATAChk(4) And _
                         CadData(i, 4) + SafetyF >= RenkabeDATAChk(4)))) Then
                        ' The endpoint match must also share a direction. A candidate with dx 30
                        ' and dy 40 gives a ratio of 0.75, which accepts a reference ratio from
                        ' 0.74 to 0.76.
                        If (Math.Abs(CadData(i, 1) - CadData(i, 3)) / Math.Abs(CadData(i, 2) - CadData(i, 4)) - Hosei <= Math.Abs(RenkabeDATAChk(1) - RenkabeDATAChk(3)) / Math.Abs(RenkabeDATAChk(2) - RenkabeDATAChk(4)) _
                            And (Math.Abs(CadData(i, 1) - CadData(i, 3)) / Math.Abs(CadData(i, 2) - CadData(i, 4)) + Hosei >= Math.Abs(RenkabeDATAChk(1) - RenkabeDATAChk(3)) / Math.Abs(RenkabeDATAChk(2) - RenkabeDATAChk(4)))) Then GoTo RenkabeHantei
                    End If
                End If
            End If
        Next
        ' Reached only when no record matched, so Renkabe keeps its False value.
        Exit Sub
RenkabeHantei:
        Renkabe = True
    End Sub
End Module
