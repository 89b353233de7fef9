' Checks whether the reference segment in JunkabeDATAChk meets other segments of the CadData table
' end to end, and reports the result through module-level flags. KaikokabeTairyokuChk scans
' CadData rows 1 to LineCount and keeps only rows whose type, column 8 and column 12 codes fit the
' reference. It then compares endpoints within SakuzuGosa, adding slope or angle tests for slanted
' segments. In the first route, JunkabeDATAChk(9) and (10) record a touch at each end, and
' KaikokabeKeisanChk turns True once both are set. In the second route, one touching row is enough
' and one of six KoTaRen flags is raised instead. The caller must fill JunkabeDATAChk, CadData,
' LineCount and SakuzuGosa first, and reads the flags afterwards.
Partial Module Module1
    ''' <summary>
    ''' Reads JunkabeDATAChk as the reference: index 0 is its type, 1 to 4 are its endpoints (1 and
    ''' 3 act as x and 2 and 4 as y in the slope formulas), 5 must equal CadData column 8, 6 is a
    ''' code compared with column 12, and 7 must parse above 1. Writes JunkabeDATAChk(9) and (10),
    ''' SumSyahen, RenkabeDATAChk, and either KaikokabeKeisanChk or one KoTaRen flag. The KoTaRen
    ''' flags are only ever set to True here and never cleared, so the caller must reset them
    ''' between checks.
    ''' </summary>
    Public Sub KaikokabeTairyokuChk()

        ' Loop index over CadData rows; it is declared Object, so every CadData(Numside, n) access
        ' indexes with a late-bound value.
        Dim Numside As Object
        ' Scratch pair of segments for endpoint matching. Row 0 is the reference and row 1 is the
        ' current CadData row. Columns 0 and 1 hold the x of the lower and upper end, and columns
        ' 2 and 3 the matching y values. In most branches "lower" means the smaller x; in the code
        ' 2 branches it means the smaller y.
        Dim Kensakuguzu(0 To 1, 0 To 3) As Object
        Dim BetaChk As Boolean

        ' Both end flags start at 0 on every call. A touch found in one row stays recorded while
        ' later rows are scanned, so the two ends can be met by two different rows.
        JunkabeDATAChk(9) = 0
        JunkabeDATAChk(10) = 0

        BetaChk = False

        ' Stays False unless the scan reaches the label that needs both end flags, so a loop that
        ' finds nothing leaves it False.
        KaikokabeKeisanChk = False

        ' With LineCount below 1 the loop body never runs and the sub exits with every result flag
        ' unchanged except the resets above.
        For Numside = 1 To LineCount
            ' Cleared for each row so values from the previous row cannot leak into a branch that
            ' fills only some cells.
            Kensakuguzu(0, 0) = 0
            Kensakuguzu(0, 1) = 0
            Kensakuguzu(0, 2) = 0
            Kensakuguzu(0, 3) = 0
            Kensakuguzu(1, 0) = 0
            Kensakuguzu(1, 1) = 0
            Kensakuguzu(1, 2) = 0
            Kensakuguzu(1, 3) = 0

            ' First route. VB gives And precedence over Or, so the row qualifies when it is type
            ' 4, or type 41 with column 9 equal to 1. In both cases the reference must be type 41,
            ' Val of index 7 must exceed 1, and index 5 must equal column 8. Rows of type 41 with
            ' column 9 above 1 fall through to the ElseIf route further down.
            If JunkabeDATAChk(0) = 41 And (CadData(Numside, 0) = 4 Or _
                CadData(Numside, 0) = 41 And CadData(Numside, 9) = 1) And Val(JunkabeDATAChk(7)) > 1 And JunkabeDATAChk(5) = CadData(Numside, 8) Then

                ' A row whose four coordinates equal the reference's exactly is the reference
                ' itself, and is skipped so it cannot count as touching its own ends.
                If (JunkabeDATAChk(1) = CadData(Numside, 1) And _
                JunkabeDATAChk(2) = CadData(Numside, 2) And JunkabeDATAChk(3) = CadData(Numside, 3) And _
                JunkabeDATAChk(4) = CadData(Numside, 4)) Then
                    GoTo nextnumside
                End If

                ' SumSyahen is the row's Euclidean length truncated toward zero by Fix; for
                ' example, (0,0) to (600,800) gives 1000, and a length of 898.9 becomes 898. The
                ' value is left in the module-level variable after the loop.
                SumSyahen = Fix(Math.Sqrt(((CadData(Numside, 3) - CadData(Numside, 1)) ^ 2 + (CadData(Numside, 4) - _
                CadData(Numside, 2)) ^ 2)))

                ' Type 4 rows are vetted with RenkabeChk, and type 41 rows in the ElseIf below
                ' with RenkabeChk2. Both paths copy the same fields into RenkabeDATAChk first.
                If CadData(Numside, 0) = 4 Then
                    ' When Miman900Chk is True, short rows skip the vetting entirely and go
                    ' straight on to the endpoint tests.
                    If Miman900Chk = False Then
                        ' Only rows shorter than 899 are vetted: a SumSyahen of 898 goes through
                        ' RenkabeChk, while 899 or more skips it.
                        If SumSyahen < 899 Then
                            ' With DFRenkabe False, every short row is dropped outright, before
                            ' RenkabeChk can run.
                            If DFRenkabe = False Then GoTo nextnumside
                            ' RenkabeDATAChk is filled in the same layout as JunkabeDATAChk: type,
                            ' four coordinates, column 8 in slot 5 and column 12 in slot 6. This
                            ' is done before the call because RenkabeChk reads this array.
                            RenkabeDATAChk(0) = CadData(Numside, 0)
                            RenkabeDATAChk(1) = CadData(Numside, 1)
                            RenkabeDATAChk(2) = CadData(Numside, 2)
                            RenkabeDATAChk(3) = CadData(Numside, 3)
                            RenkabeDATAChk(4) = CadData(Numside, 4)
                            RenkabeDATAChk(5) = CadData(Numside, 8)
                            RenkabeDATAChk(6) = CadData(Numside, 12)
                            ' RenkabeChk reports its verdict through the module-level Renkabe
                            ' flag, which is tested on the next line; a False verdict drops the
                            ' row.
                            RenkabeChk()
                            If Renkabe = False Then GoTo nextnumside
                        End If
                    End If
                ElseIf CadData(Numside, 0) = 41 Then
                    If Miman900Chk = False Then
                        If SumSyahen < 899 Then
                            ' Same gate as the type 4 path: with DFRenkabe False a short type 41
                            ' row is dropped before any further check.
                            If DFRenkabe = False Then GoTo nextnumside
                            RenkabeDATAChk(0) = CadData(Numside, 0)
                            RenkabeDATAChk(1) = CadData(Numside, 1)
                            RenkabeDATAChk(2) = CadData(Numside, 2)
                            RenkabeDATAChk(3) = CadData(Numside, 3)
                            RenkabeDATAChk(4) = CadData(Numside, 4)
                            RenkabeDATAChk(5) = CadData(Numside, 8)
                            RenkabeDATAChk(6) = CadData(Numside, 12)
                            ' RenkabeChk2 is the type 41 counterpart and reports through the same
                            ' Renkabe flag.
                            RenkabeChk2()
                            If Renkabe = False Then GoTo nextnumside
                        End If
                    End If
                End If

                ' The reference and the row carry the same column 12 code, so their endpoints are
                ' compared directly. The Else branch further down handles rows whose code differs.
                If JunkabeDATAChk(6) = CadData(Numside, 12) Then

                    ' Code 1 case: the y1 values of both segments must agree within SakuzuGosa,
                    ' inclusive. After that, only x values are compared. For example, with
                    ' SakuzuGosa 5, a reference y1 of 300 accepts row y1 values from 295 to 305.
                    If JunkabeDATAChk(6) = 1 And JunkabeDATAChk(2) >= CadData(Numside, 2) - SakuzuGosa _
                    And JunkabeDATAChk(2) <= CadData(Numside, 2) + SakuzuGosa Then
                        ' The four tests form an ElseIf chain, so each row records at most one
                        ' touch. Reference x1 meeting either row end sets flag 9, and reference x2
                        ' sets flag 10. For example, with SakuzuGosa 5, reference x1 = 1000 and
                        ' row x1 = 1003 sets flag 9.
                        If Val(JunkabeDATAChk(1)) >= CadData(Numside, 1) - SakuzuGosa _
                        And Val(JunkabeDATAChk(1)) <= CadData(Numside, 1) + SakuzuGosa Then
                            JunkabeDATAChk(9) = 1
                            ' The jump fires as soon as the second end is found, whichever row
                            ' supplied the first, and the rest of the rows are not scanned.
                            If JunkabeDATAChk(10) = 1 Then GoTo KaikokabeTairyokuGenya
                        ElseIf Val(JunkabeDATAChk(3)) >= CadData(Numside, 1) - SakuzuGosa _
                            And Val(JunkabeDATAChk(3)) <= CadData(Numside, 1) + SakuzuGosa Then
                            JunkabeDATAChk(10) = 1
                            If JunkabeDATAChk(9) = 1 Then GoTo KaikokabeTairyokuGenya
                        ElseIf Val(JunkabeDATAChk(1)) >= CadData(Numside, 3) - SakuzuGosa _
                            And Val(JunkabeDATAChk(1)) <= CadData(Numside, 3) + SakuzuGosa Then
                            JunkabeDATAChk(9) = 1
                            If JunkabeDATAChk(10) = 1 Then GoTo KaikokabeTairyokuGenya
                        ElseIf Val(JunkabeDATAChk(3)) >= CadData(Numside, 3) - SakuzuGosa _
                            And Val(JunkabeDATAChk(3)) <= CadData(Numside, 3) + SakuzuGosa Then
                            JunkabeDATAChk(10) = 1
                            If JunkabeDATAChk(9) = 1 Then GoTo KaikokabeTairyokuGenya
                        End If

                    ElseIf JunkabeDATAChk(6) = 2 And JunkabeDATAChk(1) >= CadData(Numside, 1) - SakuzuGosa _
                    And JunkabeDATAChk(1) <= CadData(Numside, 1) + SakuzuGosa Then
                        ' Code 2 mirrors code 1 with the axes swapped: the x1 values must agree
                        ' (tested on the ElseIf above), and then reference y1 or y2 must meet
                        ' either row y. Reference y1 sets flag 9 and y2 sets flag 10.
                        If Val(JunkabeDATAChk(2)) >= CadData(Numside, 2) - SakuzuGosa _
                         And Val(JunkabeDATAChk(2)) <= CadData(Numside, 2) + SakuzuGosa Then
                            JunkabeDATAChk(9) = 1
                            If JunkabeDATAChk(10) = 1 Then GoTo KaikokabeTairyokuGenya
                        ElseIf Val(JunkabeDATAChk(4)) >= CadData(Numside, 2) - SakuzuGosa _
                            And Val(JunkabeDATAChk(4)) <= CadData(Numside, 2) + SakuzuGosa Then
                            JunkabeDATAChk(10) = 1
                            If JunkabeDATAChk(9) = 1 Then GoTo KaikokabeTairyokuGenya
                        ElseIf Val(JunkabeDATAChk(2)) >= CadData(Numside, 4) - SakuzuGosa _
                            And Val(JunkabeDATAChk(2)) <= CadData(Numside, 4) + SakuzuGosa Then
                            JunkabeDATAChk(9) = 1
                            If JunkabeDATAChk(10) = 1 Then GoTo KaikokabeTairyokuGenya
                        ElseIf Val(JunkabeDATAChk(4)) >= CadData(Numside, 4) - SakuzuGosa _
                            And Val(JunkabeDATAChk(4)) <= CadData(Numside, 4) + SakuzuGosa Then
                            JunkabeDATAChk(10) = 1
                            If JunkabeDATAChk(9) = 1 Then GoTo KaikokabeTairyokuGenya
                        End If

                    ElseIf JunkabeDATAChk(6) = 3 Or JunkabeDATAChk(6) = 4 Then
                        ' Codes 3 and 4 with matching column 12 codes: the segments must be
                        ' collinear in slope before their ends are compared.
                        Dim Junkabe1line As Object
                        Dim Kabe1line As Object
                        Junkabe1line = 0
                        Kabe1line = 0
                        ' Slopes are computed with the endpoints taken in increasing x, and both
                        ' orderings give the same value. When the two x values are equal, neither
                        ' branch runs and the slope stays 0, the same value as a flat segment.
                        If Val(JunkabeDATAChk(1)) < Val(JunkabeDATAChk(3)) Then
                            Junkabe1line = (Val(JunkabeDATAChk(4)) - Val(JunkabeDATAChk(2))) / (Val(JunkabeDATAChk(3)) - Val(JunkabeDATAChk(1)))
                        ElseIf Val(JunkabeDATAChk(1)) > Val(JunkabeDATAChk(3)) Then
                            Junkabe1line = (Val(JunkabeDATAChk(2)) - Val(JunkabeDATAChk(4))) / (Val(JunkabeDATAChk(1)) - Val(JunkabeDATAChk(3)))
                        End If

                        ' The row's slope is computed the same way; a row with x1 = x2 also keeps
                        ' slope 0.
                        If CadData(Numside, 1) < CadData(Numside, 3) Then
                            Kabe1line = (CadData(Numside, 4) - CadData(Numside, 2)) _
                            / (CadData(Numside, 3) - CadData(Numside, 1))
                        ElseIf CadData(Numside, 1) > CadData(Numside, 3) Then
                            Kabe1line = (CadData(Numside, 2) - CadData(Numside, 4)) _
                            / (CadData(Numside, 1) - CadData(Numside, 3))
                        End If

                        ' The slopes must agree within an absolute 0.001. For example, 0.5 and
                        ' 0.5008 pass, while 0.5 and 0.502 do not.
                        If Junkabe1line >= Kabe1line - 0.001 And Junkabe1line <= Kabe1line + 0.001 Then

                            ' The reference is stored left end first (smaller x), so
                            ' Kensakuguzu(0,0) and (0,2) are its left point and (0,1) and (0,3)
                            ' its right point.
                            If Val(JunkabeDATAChk(1)) < Val(JunkabeDATAChk(3)) Then
                                Kensakuguzu(0, 0) = Val(JunkabeDATAChk(1))
                                Kensakuguzu(0, 1) = Val(JunkabeDATAChk(3))
                                Kensakuguzu(0, 2) = Val(JunkabeDATAChk(2))
                                Kensakuguzu(0, 3) = Val(JunkabeDATAChk(4))
                            Else
                                Kensakuguzu(0, 0) = Val(JunkabeDATAChk(3))
                                Kensakuguzu(0, 1) = Val(JunkabeDATAChk(1))
                                Kensakuguzu(0, 2) = Val(JunkabeDATAChk(4))
                                Kensakuguzu(0, 3) = Val(JunkabeDATAChk(2))
                            End If
                            ' The row is stored the same way, left end in columns 0 and 2 and
                            ' right end in columns 1 and 3.
                            If CadData(Numside, 1) < CadData(Numside, 3) Then
                                Kensakuguzu(1, 0) = CadData(Numside, 1)
                                Kensakuguzu(1, 1) = CadData(Numside, 3)
                                Kensakuguzu(1, 2) = CadData(Numside, 2)
                                Kensakuguzu(1, 3) = CadData(Numside, 4)
                            Else
                                Kensakuguzu(1, 0) = CadData(Numside, 3)
                                Kensakuguzu(1, 1) = CadData(Numside, 1)
                                Kensakuguzu(1, 2) = CadData(Numside, 4)
                                Kensakuguzu(1, 3) = CadData(Numside, 2)
                            End If
                            ' Ends must meet head to tail: the reference's left end on the row's
                            ' right end sets flag 9, and the reference's right end on the row's
                            ' left end sets flag 10. For example, a reference (0,0)-(100,50) and a
                            ' row (200,100)-(100,50) both have slope 0.5, and the reference's
                            ' right end (100,50) meets the row's left end, so flag 10 is set.
                            If Kensakuguzu(0, 0) >= Kensakuguzu(1, 1) - SakuzuGosa And _
                            Kensakuguzu(0, 0) <= Kensakuguzu(1, 1) + SakuzuGosa And _
                            Kensakuguzu(0, 2) >= Kensakuguzu(1, 3) - SakuzuGosa And _
                            Kensakuguzu(0, 2) <= Kensakuguzu(1, 3) + SakuzuGosa Then
                                JunkabeDATAChk(9) = 1
                                If JunkabeDATAChk(10) = 1 Then GoTo KaikokabeTairyokuGenya
                            ElseIf Kensakuguzu(0, 1) >= Kensakuguzu(1, 0) - SakuzuGosa And _
                            Kensakuguzu(0, 1) <= Kensakuguzu(1, 0) + SakuzuGosa And _
                            Kensakuguzu(0, 3) >= Kensakuguzu(1, 2) - SakuzuGosa And _
                            Kensakuguzu(0, 3) <= Kensakuguzu(1, 2) + SakuzuGosa Then
                                JunkabeDATAChk(10) = 1
                                If JunkabeDATAChk(9) = 1 Then GoTo KaikokabeTairyokuGenya
                            End If
                        End If
                    End If
                Else
                    ' The codes differ here. Rows with code 2 go to the ElseIf further down; every
                    ' other row code is handled by the reference's own code.
                    If CadData(Numside, 12) <> 2 Then
                        ' A code 1 reference accepts rows whose rise over run is at most 1.01,
                        ' that is, no steeper than about 45 degrees. For example, a run of 100 and
                        ' a rise of 101 gives exactly 1.01 and passes.
                        If JunkabeDATAChk(6) = 1 And Math.Abs(CadData(Numside, 2) - CadData(Numside, 4)) _
                        / Math.Abs(CadData(Numside, 1) - CadData(Numside, 3)) <= 1.01 Then
                            ' Same left-to-right layout as the equal-code branch, so the same
                            ' head-to-tail test follows.
                            If Val(JunkabeDATAChk(1)) < Val(JunkabeDATAChk(3)) Then
                                Kensakuguzu(0, 0) = Val(JunkabeDATAChk(1))
                                Kensakuguzu(0, 1) = Val(JunkabeDATAChk(3))
                                Kensakuguzu(0, 2) = Val(JunkabeDATAChk(2))
                                Kensakuguzu(0, 3) = Val(JunkabeDATAChk(4))
                            Else
                                Kensakuguzu(0, 0) = Val(JunkabeDATAChk(3))
                                Kensakuguzu(0, 1) = Val(JunkabeDATAChk(1))
                                Kensakuguzu(0, 2) = Val(JunkabeDATAChk(4))
                                Kensakuguzu(0, 3) = Val(JunkabeDATAChk(2))
                            End If
                            If CadData(Numside, 1) < CadData(Numside, 3) Then
                                Kensakuguzu(1, 0) = CadData(Numside, 1)
                                Kensakuguzu(1, 1) = CadData(Numside, 3)
                                Kensakuguzu(1, 2) = CadData(Numside, 2)
                                Kensakuguzu(1, 3) = CadData(Numside, 4)
                            Else
                                Kensakuguzu(1, 0) = CadData(Numside, 3)
                                Kensakuguzu(1, 1) = CadData(Numside, 1)
                                Kensakuguzu(1, 2) = CadData(Numside, 4)
                                Kensakuguzu(1, 3) = CadData(Numside, 2)
                            End If
                            ' Same pairing as before: the reference's left end on the row's right
                            ' end sets flag 9, and the reference's right end on the row's left end
                            ' sets flag 10.
                            If Kensakuguzu(0, 0) >= Kensakuguzu(1, 1) - SakuzuGosa And _
                             Kensakuguzu(0, 0) <= Kensakuguzu(1, 1) + SakuzuGosa And _
                             Kensakuguzu(0, 2) >= Kensakuguzu(1, 3) - SakuzuGosa And _
                             Kensakuguzu(0, 2) <= Kensakuguzu(1, 3) + SakuzuGosa Then
                                JunkabeDATAChk(9) = 1
                                If JunkabeDATAChk(10) = 1 Then GoTo KaikokabeTairyokuGenya
                            ElseIf Kensakuguzu(0, 1) >= Kensakuguzu(1, 0) - SakuzuGosa And _
                             Kensakuguzu(0, 1) <= Kensakuguzu(1, 0) + SakuzuGosa And _
                             Kensakuguzu(0, 3) >= Kensakuguzu(1, 2) - SakuzuGosa And _
                             Kensakuguzu(0, 3) <= Kensakuguzu(1, 2) + SakuzuGosa Then
                                JunkabeDATAChk(10) = 1
                                If JunkabeDATAChk(9) = 1 Then GoTo KaikokabeTairyokuGenya
                            End If
                        ElseIf JunkabeDATAChk(6) = 2 And Math.Abs(CadData(Numside, 2) - CadData(Numside, 4)) _
                        / Math.Abs(CadData(Numside, 1) - CadData(Numside, 3)) >= 0.99 Then
                            ' Here both segments are ordered by y instead of x, so column 0 and 2
                            ' hold the lower end. For example, a reference (50,400)-(50,100) is
                            ' stored as x 50,50 and y 100,400.
                            If Val(JunkabeDATAChk(2)) < Val(JunkabeDATAChk(4)) Then
                                Kensakuguzu(0, 0) = Val(JunkabeDATAChk(1))
                                Kensakuguzu(0, 1) = Val(JunkabeDATAChk(3))
                                Kensakuguzu(0, 2) = Val(JunkabeDATAChk(2))
                                Kensakuguzu(0, 3) = Val(JunkabeDATAChk(4))
                            Else
                                Kensakuguzu(0, 0) = Val(JunkabeDATAChk(3))
                                Kensakuguzu(0, 1) = Val(JunkabeDATAChk(1))
                                Kensakuguzu(0, 2) = Val(JunkabeDATAChk(4))
                                Kensakuguzu(0, 3) = Val(JunkabeDATAChk(2))
                            End If
                            ' The row is ordered by y as well, so the tests below compare the
                            ' reference's lower end with the row's upper end, and the reverse.
                            If CadData(Numside, 2) < CadData(Numside, 4) Then
                                Kensakuguzu(1, 0) = CadData(Numside, 1)
                                Kensakuguzu(1, 1) = CadData(Numside, 3)
                                Kensakuguzu(1, 2) = CadData(Numside, 2)
                                Kensakuguzu(1, 3) = CadData(Numside, 4)
                            Else
                                Kensakuguzu(1, 0) = CadData(Numside, 3)
                                Kensakuguzu(1, 1) = CadData(Numside, 1)
                                Kensakuguzu(1, 2) = CadData(Numside, 4)
                                Kensakuguzu(1, 3) = CadData(Numside, 2)
                            End If

                            ' The reference's lower end on the row's upper end sets flag 9, and
                            ' the reference's upper end on the row's lower end sets flag 10.
                            If Kensakuguzu(0, 0) >= Kensakuguzu(1, 1) - SakuzuGosa And _
                            Kensakuguzu(0, 0) <= Kensakuguzu(1, 1) + SakuzuGosa And _
                            Kensakuguzu(0, 2) >= Kensakuguzu(1, 3) - SakuzuGosa And _
                            Kensakuguzu(0, 2) <= Kensakuguzu(1, 3) + SakuzuGosa Then
                                JunkabeDATAChk(9) = 1
                                If JunkabeDATAChk(10) = 1 Then GoTo KaikokabeTairyokuGenya
                            ElseIf Kensakuguzu(0, 1) >= Kensakuguzu(1, 0) - SakuzuGosa And _
                            Kensakuguzu(0, 1) <= Kensakuguzu(1, 0) + SakuzuGosa And _
                            Kensakuguzu(0, 3) >= Kensakuguzu(1, 2) - SakuzuGosa And _
                            Kensakuguzu(0, 3) <= Kensakuguzu(1, 2) + SakuzuGosa Then
                                JunkabeDATAChk(10) = 1
                                If JunkabeDATAChk(9) = 1 Then GoTo KaikokabeTairyokuGenya
                            End If
                        ElseIf JunkabeDATAChk(6) = 3 Then
                            ' A code 3 reference compares direction by angle rather than exact
                            ' slope, so rows of other codes can still qualify.
                            Dim JunkabeSyahenbai As Object
                            Dim KabeSyahenbai As Object
                            JunkabeSyahenbai = 0
                            KabeSyahenbai = 0

                            ' Same slope rules as above, with an equal-x segment keeping slope 0.
                            If Val(JunkabeDATAChk(1)) < Val(JunkabeDATAChk(3)) Then
                                JunkabeSyahenbai = (Val(JunkabeDATAChk(4)) - Val(JunkabeDATAChk(2))) / (Val(JunkabeDATAChk(3)) - Val(JunkabeDATAChk(1)))
                            ElseIf Val(JunkabeDATAChk(1)) > Val(JunkabeDATAChk(3)) Then
                                JunkabeSyahenbai = (Val(JunkabeDATAChk(2)) - Val(JunkabeDATAChk(4))) / (Val(JunkabeDATAChk(1)) - Val(JunkabeDATAChk(3)))
                            End If

                            If CadData(Numside, 1) < CadData(Numside, 3) Then
                                KabeSyahenbai = (CadData(Numside, 4) - CadData(Numside, 2)) _
                                / (CadData(Numside, 3) - CadData(Numside, 1))
                            ElseIf CadData(Numside, 1) > CadData(Numside, 3) Then
                                KabeSyahenbai = (CadData(Numside, 2) - CadData(Numside, 4)) _
                                / (CadData(Numside, 1) - CadData(Numside, 3))
                            End If

                            ' The difference of the two arctangents must lie strictly inside ±0.79
                            ' radians, just over the 0.785 of a 45 degree turn. For example,
                            ' slopes 1 and 0 differ by 0.785 and pass, while slopes 1.05 and 0
                            ' differ by about 0.810 and fail.
                            If Math.Atan(KabeSyahenbai) - Math.Atan(JunkabeSyahenbai) < 0.79 _
                             And Math.Atan(KabeSyahenbai) - Math.Atan(JunkabeSyahenbai) > -0.79 Then

                                ' Once the angle passes, the ends are matched with the same
                                ' left-to-right head-to-tail rule as the equal-code branch.
                                If Val(JunkabeDATAChk(1)) < Val(JunkabeDATAChk(3)) Then
                                    Kensakuguzu(0, 0) = Val(JunkabeDATAChk(1))
                                    Kensakuguzu(0, 1) = Val(JunkabeDATAChk(3))
                                    Kensakuguzu(0, 2) = Val(JunkabeDATAChk(2))
                                    Kensakuguzu(0, 3) = Val(JunkabeDATAChk(4))
                                Else
                                    Kensakuguzu(0, 0) = Val(JunkabeDATAChk(3))
                                    Kensakuguzu(0, 1) = Val(JunkabeDATAChk(1))
                                    Kensakuguzu(0, 2) = Val(JunkabeDATAChk(4))
                                    Kensakuguzu(0, 3) = Val(JunkabeDATAChk(2))
                                End If
                                If CadData(Numside, 1) < CadData(Numside, 3) Then
                                    Kensakuguzu(1, 0) = CadData(Numside, 1)
                                    Kensakuguzu(1, 1) = CadData(Numside, 3)
                                    Kensakuguzu(1, 2) = CadData(Numside, 2)
                                    Kensakuguzu(1, 3) = CadData(Numside, 4)
                                Else
                                    Kensakuguzu(1, 0) = CadData(Numside, 3)
                                    Kensakuguzu(1, 1) = CadData(Numside, 1)
                                    Kensakuguzu(1, 2) = CadData(Numside, 4)
                                    Kensakuguzu(1, 3) = CadData(Numside, 2)
                                End If
                                If Kensakuguzu(0, 0) >= Kensakuguzu(1, 1) - SakuzuGosa And _
                                 Kensakuguzu(0, 0) <= Kensakuguzu(1, 1) + SakuzuGosa And _
                                 Kensakuguzu(0, 2) >= Kensakuguzu(1, 3) - SakuzuGosa And _
                                 Kensakuguzu(0, 2) <= Kensakuguzu(1, 3) + SakuzuGosa Then
                                    JunkabeDATAChk(9) = 1
                                    If JunkabeDATAChk(10) = 1 Then GoTo KaikokabeTairyokuGenya
                                ElseIf Kensakuguzu(0, 1) >= Kensakuguzu(1, 0) - SakuzuGosa And _
                                 Kensakuguzu(0, 1) <= Kensakuguzu(1, 0) + SakuzuGosa And _
                                 Kensakuguzu(0, 3) >= Kensakuguzu(1, 2) - SakuzuGosa And _
                                 Kensakuguzu(0, 3) <= Kensakuguzu(1, 2) + SakuzuGosa Then
                                    JunkabeDATAChk(10) = 1
                                    If JunkabeDATAChk(9) = 1 Then GoTo KaikokabeTairyokuGenya
                                End If
                            End If

                        ElseIf JunkabeDATAChk(6) = 4 Then

                            ' A code 4 reference in this branch takes only rows whose code is 3 or
                            ' 4; since the codes differ here, that means code 3 rows.
                            Dim Junkabe1line As Object
                            Dim Kabe1line As Object
                            Junkabe1line = 0
                            Kabe1line = 0
                            If Val(JunkabeDATAChk(1)) < Val(JunkabeDATAChk(3)) Then
                                Junkabe1line = (Val(JunkabeDATAChk(4)) - Val(JunkabeDATAChk(2))) / (Val(JunkabeDATAChk(3)) - Val(JunkabeDATAChk(1)))
                            ElseIf Val(JunkabeDATAChk(1)) > Val(JunkabeDATAChk(3)) Then
                                Junkabe1line = (Val(JunkabeDATAChk(2)) - Val(JunkabeDATAChk(4))) / (Val(JunkabeDATAChk(1)) - Val(JunkabeDATAChk(3)))
                            End If

                            ' Any other row code leaves both slopes unused, and the row records
                            ' nothing.
                            If CadData(Numside, 12) = 3 Or CadData(Numside, 12) = 4 Then

                                If CadData(Numside, 1) < CadData(Numside, 3) Then
                                    Kabe1line = (CadData(Numside, 4) - CadData(Numside, 2)) _
                                     / (CadData(Numside, 3) - CadData(Numside, 1))
                                ElseIf CadData(Numside, 1) > CadData(Numside, 3) Then
                                    Kabe1line = (CadData(Numside, 2) - CadData(Numside, 4)) _
                                     / (CadData(Numside, 1) - CadData(Numside, 3))
                                End If
                                ' Same ±0.79 radian window as the code 3 branch, taken as
                                ' reference angle minus row angle. The sign does not matter
                                ' because the window is symmetric.
                                If Math.Atan(Junkabe1line) - Math.Atan(Kabe1line) < 0.79 _
                                    And Math.Atan(Junkabe1line) - Math.Atan(Kabe1line) > -0.79 Then
                                    If Val(JunkabeDATAChk(1)) < Val(JunkabeDATAChk(3)) Then
                                        Kensakuguzu(0, 0) = Val(JunkabeDATAChk(1))
                                        Kensakuguzu(0, 1) = Val(JunkabeDATAChk(3))
                                        Kensakuguzu(0, 2) = Val(JunkabeDATAChk(2))
                                        Kensakuguzu(0, 3) = Val(JunkabeDATAChk(4))
                                    Else
                                        Kensakuguzu(0, 0) = Val(JunkabeDATAChk(3))
                                        Kensakuguzu(0, 1) = Val(JunkabeDATAChk(1))
                                        Kensakuguzu(0, 2) = Val(JunkabeDATAChk(4))
                                        Kensakuguzu(0, 3) = Val(JunkabeDATAChk(2))
                                    End If

                                    If CadData(Numside, 1) < CadData(Numside, 3) Then
                                        Kensakuguzu(1, 0) = CadData(Numside, 1)
                                        Kensakuguzu(1, 1) = CadData(Numside, 3)
                                        Kensakuguzu(1, 2) = CadData(Numside, 2)
                                        Kensakuguzu(1, 3) = CadData(Numside, 4)
                                    Else
                                        Kensakuguzu(1, 0) = CadData(Numside, 3)
                                        Kensakuguzu(1, 1) = CadData(Numside, 1)
                                        Kensakuguzu(1, 2) = CadData(Numside, 4)
                                        Kensakuguzu(1, 3) = CadData(Numside, 2)
                                    End If

                                    ' The reference's left end on the row's right end sets flag 9,
                                    ' and the reverse pairing sets flag 10.
                                    If Kensakuguzu(0, 0) >= Kensakuguzu(1, 1) - SakuzuGosa And _
                                     Kensakuguzu(0, 0) <= Kensakuguzu(1, 1) + SakuzuGosa And _
                                     Kensakuguzu(0, 2) >= Kensakuguzu(1, 3) - SakuzuGosa And _
                                     Kensakuguzu(0, 2) <= Kensakuguzu(1, 3) + SakuzuGosa Then
                                        JunkabeDATAChk(9) = 1
                                        If JunkabeDATAChk(10) = 1 Then GoTo KaikokabeTairyokuGenya

                                    ElseIf Kensakuguzu(0, 1) >= Kensakuguzu(1, 0) - SakuzuGosa And _
                                    Kensakuguzu(0, 1) <= Kensakuguzu(1, 0) + SakuzuGosa And _
                                     Kensakuguzu(0, 3) >= Kensakuguzu(1, 2) - SakuzuGosa And _
                                     Kensakuguzu(0, 3) <= Kensakuguzu(1, 2) + SakuzuGosa Then
                                        JunkabeDATAChk(10) = 1
                                        If JunkabeDATAChk(9) = 1 Then GoTo KaikokabeTairyokuGenya
                                    End If
                                End If
                            End If
                        End If

                    ElseIf JunkabeDATAChk(6) = 3 Or JunkabeDATAChk(6) = 4 Then

                        ' Reached only when the row's code is 2 and the reference's is 3 or 4, so
                        ' just the reference slope is needed.
                        Dim Junkabe1line As Object
                        Dim Kabe1line As Object
                        Junkabe1line = 0
                        Kabe1line = 0
                        If Val(JunkabeDATAChk(1)) < Val(JunkabeDATAChk(3)) Then
                            Junkabe1line = (Val(JunkabeDATAChk(4)) - Val(JunkabeDATAChk(2))) / (Val(JunkabeDATAChk(3)) - Val(JunkabeDATAChk(1)))
                        ElseIf Val(JunkabeDATAChk(1)) > Val(JunkabeDATAChk(3)) Then
                            Junkabe1line = (Val(JunkabeDATAChk(2)) - Val(JunkabeDATAChk(4))) / (Val(JunkabeDATAChk(1)) - Val(JunkabeDATAChk(3)))
                        End If

                        '到達状況の考え方を逆にするため
                        If Math.Atan(Junkabe1line) > 0.78 Or Math.Atan(Junkabe1line) < -0.78 Then

                            ' The reference is stored left end first, as in the other slope
                            ' branches.
                            If Val(JunkabeDATAChk(1)) < Val(JunkabeDATAChk(3)) Then
                                Kensakuguzu(0, 0) = Val(JunkabeDATAChk(1))
                                Kensakuguzu(0, 1) = Val(JunkabeDATAChk(3))
                                Kensakuguzu(0, 2) = Val(JunkabeDATAChk(2))
                                Kensakuguzu(0, 3) = Val(JunkabeDATAChk(4))
                            Else
                                Kensakuguzu(0, 0) = Val(JunkabeDATAChk(3))
                                Kensakuguzu(0, 1) = Val(JunkabeDATAChk(1))
                                Kensakuguzu(0, 2) = Val(JunkabeDATAChk(4))
                                Kensakuguzu(0, 3) = Val(JunkabeDATAChk(2))
                            End If

                            ' For the row, only the y values are put in ascending order. The x
                            ' columns keep x1 and x2 in stored order in both branches, so columns
                            ' 2 and 3 hold the lower and upper y.
                            If CadData(Numside, 2) < CadData(Numside, 4) Then
                                Kensakuguzu(1, 0) = CadData(Numside, 1)
                                Kensakuguzu(1, 1) = CadData(Numside, 3)
                                Kensakuguzu(1, 2) = CadData(Numside, 2)
                                Kensakuguzu(1, 3) = CadData(Numside, 4)
                            Else
                                Kensakuguzu(1, 0) = CadData(Numside, 1)
                                Kensakuguzu(1, 1) = CadData(Numside, 3)
                                Kensakuguzu(1, 2) = CadData(Numside, 4)
                                Kensakuguzu(1, 3) = CadData(Numside, 2)
                            End If

                            ' The outer test already needs an arctangent above 0.78 in size, so
                            ' this test and the one below only split rising slopes from falling
                            ' ones. For a rising reference, the left end is its low end: meeting
                            ' the row's upper y sets flag 9, and its right end meeting the row's
                            ' lower y sets flag 10.
                            If Math.Atan(Junkabe1line) > 0.77 Then
                                '0.795だと解析の場合で不都合、許容限界0.79だけでも不都合
                                '0.78にすると、｢水平~水平に近い｣の定義で問題
                                If Kensakuguzu(0, 0) >= Kensakuguzu(1, 1) - SakuzuGosa And _
                                 Kensakuguzu(0, 0) <= Kensakuguzu(1, 1) + SakuzuGosa And _
                                  Kensakuguzu(0, 2) >= Kensakuguzu(1, 3) - SakuzuGosa And _
                                   Kensakuguzu(0, 2) <= Kensakuguzu(1, 3) + SakuzuGosa Then
                                    JunkabeDATAChk(9) = 1
                                    If JunkabeDATAChk(10) = 1 Then GoTo KaikokabeTairyokuGenya
                                ElseIf Kensakuguzu(0, 1) >= Kensakuguzu(1, 0) - SakuzuGosa And _
                                 Kensakuguzu(0, 1) <= Kensakuguzu(1, 0) + SakuzuGosa And _
                                  Kensakuguzu(0, 3) >= Kensakuguzu(1, 2) - SakuzuGosa And _
                                   Kensakuguzu(0, 3) <= Kensakuguzu(1, 2) + SakuzuGosa Then
                                    JunkabeDATAChk(10) = 1
                                    If JunkabeDATAChk(9) = 1 Then GoTo KaikokabeTairyokuGenya
                                End If
                            ElseIf Math.Atan(Junkabe1line) < -0.77 Then
                                ' For a falling reference, the left end is its high end. It sets
                                ' flag 9 when it meets the row's lower y, using x1; the right end
                                ' sets flag 10 when it meets the row's upper y, using x2.
                                If Kensakuguzu(0, 0) >= Kensakuguzu(1, 0) - SakuzuGosa And _
                                 Kensakuguzu(0, 0) <= Kensakuguzu(1, 0) + SakuzuGosa And _
                                  Kensakuguzu(0, 2) >= Kensakuguzu(1, 2) - SakuzuGosa And _
                                   Kensakuguzu(0, 2) <= Kensakuguzu(1, 2) + SakuzuGosa Then
                                    JunkabeDATAChk(9) = 1
                                    If JunkabeDATAChk(10) = 1 Then GoTo KaikokabeTairyokuGenya
                                ElseIf Kensakuguzu(0, 1) >= Kensakuguzu(1, 1) - SakuzuGosa And _
                                 Kensakuguzu(0, 1) <= Kensakuguzu(1, 1) + SakuzuGosa And _
                                  Kensakuguzu(0, 3) >= Kensakuguzu(1, 3) - SakuzuGosa And _
                                   Kensakuguzu(0, 3) <= Kensakuguzu(1, 3) + SakuzuGosa Then
                                    JunkabeDATAChk(10) = 1
                                    If JunkabeDATAChk(9) = 1 Then GoTo KaikokabeTairyokuGenya
                                End If
                            End If
                        End If
                    End If
                End If

            ElseIf JunkabeDATAChk(0) = 41 And (CadData(Numside, 0) = 41 And CadData(Numside, 9) > 1) And Val(JunkabeDATAChk(7)) > 1 _
             And JunkabeDATAChk(5) = CadData(Numside, 8) Then

                ' Second route: both segments are type 41, and the row's column 9 must exceed 1.
                ' No length vetting is done here. An exact copy of the reference takes the empty
                ' Then and records nothing, leaving it to fall through the ElseIf chain.
                If JunkabeDATAChk(1) = CadData(Numside, 1) And _
                    JunkabeDATAChk(2) = CadData(Numside, 2) And JunkabeDATAChk(3) = CadData(Numside, 3) And _
                    JunkabeDATAChk(4) = CadData(Numside, 4) Then
                ElseIf JunkabeDATAChk(6) = CadData(Numside, 12) Then

                    ' Same code 1 test as the first route, but any single touching end jumps
                    ' straight to KoTaRen1Syurui without setting flag 9 or 10.
                    If JunkabeDATAChk(6) = 1 And JunkabeDATAChk(2) >= CadData(Numside, 2) - SakuzuGosa _
                    And JunkabeDATAChk(2) <= CadData(Numside, 2) + SakuzuGosa Then

                        If Val(JunkabeDATAChk(1)) >= CadData(Numside, 1) - SakuzuGosa _
                        And Val(JunkabeDATAChk(1)) <= CadData(Numside, 1) + SakuzuGosa Then
                            ' The first matching end ends the scan; the remaining rows are not
                            ' examined.
                            GoTo KoTaRen1Syurui
                        ElseIf Val(JunkabeDATAChk(3)) >= CadData(Numside, 1) - SakuzuGosa _
                            And Val(JunkabeDATAChk(3)) <= CadData(Numside, 1) + SakuzuGosa Then
                            GoTo KoTaRen1Syurui
                        ElseIf Val(JunkabeDATAChk(1)) >= CadData(Numside, 3) - SakuzuGosa _
                            And Val(JunkabeDATAChk(1)) <= CadData(Numside, 3) + SakuzuGosa Then
                            GoTo KoTaRen1Syurui
                        ElseIf Val(JunkabeDATAChk(3)) >= CadData(Numside, 3) - SakuzuGosa _
                            And Val(JunkabeDATAChk(3)) <= CadData(Numside, 3) + SakuzuGosa Then
                            GoTo KoTaRen1Syurui
                        End If

                    ElseIf JunkabeDATAChk(6) = 2 And JunkabeDATAChk(1) >= CadData(Numside, 1) - SakuzuGosa _
                    And JunkabeDATAChk(1) <= CadData(Numside, 1) + SakuzuGosa Then

                        ' Code 2 counterpart: after the x1 values agree, either reference y
                        ' meeting either row y jumps to KoTaRen1Syurui.
                        If Val(JunkabeDATAChk(2)) >= CadData(Numside, 2) - SakuzuGosa _
                         And Val(JunkabeDATAChk(2)) <= CadData(Numside, 2) + SakuzuGosa Then
                            GoTo KoTaRen1Syurui
                        ElseIf Val(JunkabeDATAChk(4)) >= CadData(Numside, 2) - SakuzuGosa _
                            And Val(JunkabeDATAChk(4)) <= CadData(Numside, 2) + SakuzuGosa Then
                            GoTo KoTaRen1Syurui
                        ElseIf Val(JunkabeDATAChk(2)) >= CadData(Numside, 4) - SakuzuGosa _
                            And Val(JunkabeDATAChk(2)) <= CadData(Numside, 4) + SakuzuGosa Then
                            GoTo KoTaRen1Syurui
                        ElseIf Val(JunkabeDATAChk(4)) >= CadData(Numside, 4) - SakuzuGosa _
                            And Val(JunkabeDATAChk(4)) <= CadData(Numside, 4) + SakuzuGosa Then
                            GoTo KoTaRen1Syurui
                        End If

                    ElseIf JunkabeDATAChk(6) = 3 Or JunkabeDATAChk(6) = 4 Then

                        ' Same collinearity test as the first route, with the 0.001 slope window
                        ' and head-to-tail ends.
                        Dim Junkabe1line As Object
                        Dim Kabe1line As Object
                        Junkabe1line = 0
                        Kabe1line = 0

                        If Val(JunkabeDATAChk(1)) < Val(JunkabeDATAChk(3)) Then
                            Junkabe1line = (Val(JunkabeDATAChk(4)) - Val(JunkabeDATAChk(2))) / (Val(JunkabeDATAChk(3)) - Val(JunkabeDATAChk(1)))
                        ElseIf Val(JunkabeDATAChk(1)) > Val(JunkabeDATAChk(3)) Then
                            Junkabe1line = (Val(JunkabeDATAChk(2)) - Val(JunkabeDATAChk(4))) / (Val(JunkabeDATAChk(1)) - Val(JunkabeDATAChk(3)))
                        End If

                        If CadData(Numside, 1) < CadData(Numside, 3) Then
                            Kabe1line = (CadData(Numside, 4) - CadData(Numside, 2)) _
                            / (CadData(Numside, 3) - CadData(Numside, 1))
                        ElseIf CadData(Numside, 1) > CadData(Numside, 3) Then
                            Kabe1line = (CadData(Numside, 2) - CadData(Numside, 4)) _
                            / (CadData(Numside, 1) - CadData(Numside, 3))
                        End If
                        ' For example, slopes 0.5 and 0.5008 pass, and a reference right end
                        ' meeting the row's left end then jumps to KoTaRen1Syurui.
                        If Junkabe1line >= Kabe1line - 0.001 And Junkabe1line <= Kabe1line + 0.001 Then

                            If Val(JunkabeDATAChk(1)) < Val(JunkabeDATAChk(3)) Then
                                Kensakuguzu(0, 0) = Val(JunkabeDATAChk(1))
                                Kensakuguzu(0, 1) = Val(JunkabeDATAChk(3))
                                Kensakuguzu(0, 2) = Val(JunkabeDATAChk(2))
                                Kensakuguzu(0, 3) = Val(JunkabeDATAChk(4))
                            Else
                                Kensakuguzu(0, 0) = Val(JunkabeDATAChk(3))
                                Kensakuguzu(0, 1) = Val(JunkabeDATAChk(1))
                                Kensakuguzu(0, 2) = Val(JunkabeDATAChk(4))
                                Kensakuguzu(0, 3) = Val(JunkabeDATAChk(2))
                            End If
                            If CadData(Numside, 1) < CadData(Numside, 3) Then
                                Kensakuguzu(1, 0) = CadData(Numside, 1)
                                Kensakuguzu(1, 1) = CadData(Numside, 3)
                                Kensakuguzu(1, 2) = CadData(Numside, 2)
                                Kensakuguzu(1, 3) = CadData(Numside, 4)
                            Else
                                Kensakuguzu(1, 0) = CadData(Numside, 3)
                                Kensakuguzu(1, 1) = CadData(Numside, 1)
                                Kensakuguzu(1, 2) = CadData(Numside, 4)
                                Kensakuguzu(1, 3) = CadData(Numside, 2)
                            End If
                            ' Either head-to-tail pairing is enough here, since this route does
                            ' not track the two ends separately.
                            If Kensakuguzu(0, 0) >= Kensakuguzu(1, 1) - SakuzuGosa And _
                            Kensakuguzu(0, 0) <= Kensakuguzu(1, 1) + SakuzuGosa And _
                            Kensakuguzu(0, 2) >= Kensakuguzu(1, 3) - SakuzuGosa And _
                            Kensakuguzu(0, 2) <= Kensakuguzu(1, 3) + SakuzuGosa Then
                                GoTo KoTaRen1Syurui
                            ElseIf Kensakuguzu(0, 1) >= Kensakuguzu(1, 0) - SakuzuGosa And _
                            Kensakuguzu(0, 1) <= Kensakuguzu(1, 0) + SakuzuGosa And _
                            Kensakuguzu(0, 3) >= Kensakuguzu(1, 2) - SakuzuGosa And _
                            Kensakuguzu(0, 3) <= Kensakuguzu(1, 2) + SakuzuGosa Then
                                GoTo KoTaRen1Syurui
                            End If
                        End If

                    End If
                ElseIf CadData(Numside, 12) <> 2 Then
                    ' The codes differ, and the row's code is not 2. The 1.01 rise-over-run limit
                    ' is the same as in the first route.
                    If JunkabeDATAChk(6) = 1 And Math.Abs(CadData(Numside, 2) - CadData(Numside, 4)) _
                    / Math.Abs(CadData(Numside, 1) - CadData(Numside, 3)) <= 1.01 Then

                        If Val(JunkabeDATAChk(1)) < Val(JunkabeDATAChk(3)) Then
                            Kensakuguzu(0, 0) = Val(JunkabeDATAChk(1))
                            Kensakuguzu(0, 1) = Val(JunkabeDATAChk(3))
                            Kensakuguzu(0, 2) = Val(JunkabeDATAChk(2))
                            Kensakuguzu(0, 3) = Val(JunkabeDATAChk(4))
                        Else
                            Kensakuguzu(0, 0) = Val(JunkabeDATAChk(3))
                            Kensakuguzu(0, 1) = Val(JunkabeDATAChk(1))
                            Kensakuguzu(0, 2) = Val(JunkabeDATAChk(4))
                            Kensakuguzu(0, 3) = Val(JunkabeDATAChk(2))
                        End If
                        If CadData(Numside, 1) < CadData(Numside, 3) Then
                            Kensakuguzu(1, 0) = CadData(Numside, 1)
                            Kensakuguzu(1, 1) = CadData(Numside, 3)
                            Kensakuguzu(1, 2) = CadData(Numside, 2)
                            Kensakuguzu(1, 3) = CadData(Numside, 4)
                        Else
                            Kensakuguzu(1, 0) = CadData(Numside, 3)
                            Kensakuguzu(1, 1) = CadData(Numside, 1)
                            Kensakuguzu(1, 2) = CadData(Numside, 4)
                            Kensakuguzu(1, 3) = CadData(Numside, 2)
                        End If
                        ' A single touching end, in either pairing, jumps to KoTaRen1Syurui.
                        If Kensakuguzu(0, 0) >= Kensakuguzu(1, 1) - SakuzuGosa And _
                         Kensakuguzu(0, 0) <= Kensakuguzu(1, 1) + SakuzuGosa And _
                         Kensakuguzu(0, 2) >= Kensakuguzu(1, 3) - SakuzuGosa And _
                         Kensakuguzu(0, 2) <= Kensakuguzu(1, 3) + SakuzuGosa Then
                            GoTo KoTaRen1Syurui
                        ElseIf Kensakuguzu(0, 1) >= Kensakuguzu(1, 0) - SakuzuGosa And _
                         Kensakuguzu(0, 1) <= Kensakuguzu(1, 0) + SakuzuGosa And _
                         Kensakuguzu(0, 3) >= Kensakuguzu(1, 2) - SakuzuGosa And _
                         Kensakuguzu(0, 3) <= Kensakuguzu(1, 2) + SakuzuGosa Then
                            GoTo KoTaRen1Syurui
                        End If
                    ElseIf JunkabeDATAChk(6) = 2 And Math.Abs(CadData(Numside, 2) - CadData(Numside, 4)) _
                    / Math.Abs(CadData(Numside, 1) - CadData(Numside, 3)) >= 0.99 Then
                        ' Both segments are ordered by y for the code 2 test, as in the first
                        ' route.
                        If Val(JunkabeDATAChk(2)) < Val(JunkabeDATAChk(4)) Then
                            Kensakuguzu(0, 0) = Val(JunkabeDATAChk(1))
                            Kensakuguzu(0, 1) = Val(JunkabeDATAChk(3))
                            Kensakuguzu(0, 2) = Val(JunkabeDATAChk(2))
                            Kensakuguzu(0, 3) = Val(JunkabeDATAChk(4))
                        Else
                            Kensakuguzu(0, 0) = Val(JunkabeDATAChk(3))
                            Kensakuguzu(0, 1) = Val(JunkabeDATAChk(1))
                            Kensakuguzu(0, 2) = Val(JunkabeDATAChk(4))
                            Kensakuguzu(0, 3) = Val(JunkabeDATAChk(2))
                        End If
                        If CadData(Numside, 2) < CadData(Numside, 4) Then
                            Kensakuguzu(1, 0) = CadData(Numside, 1)
                            Kensakuguzu(1, 1) = CadData(Numside, 3)
                            Kensakuguzu(1, 2) = CadData(Numside, 2)
                            Kensakuguzu(1, 3) = CadData(Numside, 4)
                        Else
                            Kensakuguzu(1, 0) = CadData(Numside, 3)
                            Kensakuguzu(1, 1) = CadData(Numside, 1)
                            Kensakuguzu(1, 2) = CadData(Numside, 4)
                            Kensakuguzu(1, 3) = CadData(Numside, 2)
                        End If

                        ' The reference's lower end meeting the row's upper end, or the reverse,
                        ' jumps to KoTaRen1Syurui.
                        If Kensakuguzu(0, 0) >= Kensakuguzu(1, 1) - SakuzuGosa And _
                        Kensakuguzu(0, 0) <= Kensakuguzu(1, 1) + SakuzuGosa And _
                        Kensakuguzu(0, 2) >= Kensakuguzu(1, 3) - SakuzuGosa And _
                        Kensakuguzu(0, 2) <= Kensakuguzu(1, 3) + SakuzuGosa Then
                            GoTo KoTaRen1Syurui
                        ElseIf Kensakuguzu(0, 1) >= Kensakuguzu(1, 0) - SakuzuGosa And _
                        Kensakuguzu(0, 1) <= Kensakuguzu(1, 0) + SakuzuGosa And _
                        Kensakuguzu(0, 3) >= Kensakuguzu(1, 2) - SakuzuGosa And _
                        Kensakuguzu(0, 3) <= Kensakuguzu(1, 2) + SakuzuGosa Then
                            GoTo KoTaRen1Syurui
                        End If
                    ElseIf JunkabeDATAChk(6) = 3 Then
                        ' Angle test for a code 3 reference, with the same ±0.79 radian window as
                        ' the first route.
                        Dim JunkabeSyahenbai As Object
                        Dim KabeSyahenbai As Object
                        JunkabeSyahenbai = 0
                        KabeSyahenbai = 0

                        If Val(JunkabeDATAChk(1)) < Val(JunkabeDATAChk(3)) Then
                            JunkabeSyahenbai = (Val(JunkabeDATAChk(4)) - Val(JunkabeDATAChk(2))) / (Val(JunkabeDATAChk(3)) - Val(JunkabeDATAChk(1)))
                        ElseIf Val(JunkabeDATAChk(1)) > Val(JunkabeDATAChk(3)) Then
                            JunkabeSyahenbai = (Val(JunkabeDATAChk(2)) - Val(JunkabeDATAChk(4))) / (Val(JunkabeDATAChk(1)) - Val(JunkabeDATAChk(3)))
                        End If

                        If CadData(Numside, 1) < CadData(Numside, 3) Then
                            KabeSyahenbai = (CadData(Numside, 4) - CadData(Numside, 2)) _
                            / (CadData(Numside, 3) - CadData(Numside, 1))
                        ElseIf CadData(Numside, 1) > CadData(Numside, 3) Then
                            KabeSyahenbai = (CadData(Numside, 2) - CadData(Numside, 4)) _
                            / (CadData(Numside, 1) - CadData(Numside, 3))
                        End If

                        ' For example, slopes 1 and 0 differ by 0.785 radians and pass.
                        If Math.Atan(KabeSyahenbai) - Math.Atan(JunkabeSyahenbai) < 0.79 _
                         And Math.Atan(KabeSyahenbai) - Math.Atan(JunkabeSyahenbai) > -0.79 Then

                            If Val(JunkabeDATAChk(1)) < Val(JunkabeDATAChk(3)) Then
                                Kensakuguzu(0, 0) = Val(JunkabeDATAChk(1))
                                Kensakuguzu(0, 1) = Val(JunkabeDATAChk(3))
                                Kensakuguzu(0, 2) = Val(JunkabeDATAChk(2))
                                Kensakuguzu(0, 3) = Val(JunkabeDATAChk(4))
                            Else
                                Kensakuguzu(0, 0) = Val(JunkabeDATAChk(3))
                                Kensakuguzu(0, 1) = Val(JunkabeDATAChk(1))
                                Kensakuguzu(0, 2) = Val(JunkabeDATAChk(4))
                                Kensakuguzu(0, 3) = Val(JunkabeDATAChk(2))
                            End If
                            If CadData(Numside, 1) < CadData(Numside, 3) Then
                                Kensakuguzu(1, 0) = CadData(Numside, 1)
                                Kensakuguzu(1, 1) = CadData(Numside, 3)
                                Kensakuguzu(1, 2) = CadData(Numside, 2)
                                Kensakuguzu(1, 3) = CadData(Numside, 4)
                            Else
                                Kensakuguzu(1, 0) = CadData(Numside, 3)
                                Kensakuguzu(1, 1) = CadData(Numside, 1)
                                Kensakuguzu(1, 2) = CadData(Numside, 4)
                                Kensakuguzu(1, 3) = CadData(Numside, 2)
                            End If
                            ' Either head-to-tail pairing jumps to KoTaRen1Syurui.
                            If Kensakuguzu(0, 0) >= Kensakuguzu(1, 1) - SakuzuGosa And _
                             Kensakuguzu(0, 0) <= Kensakuguzu(1, 1) + SakuzuGosa And _
                             Kensakuguzu(0, 2) >= Kensakuguzu(1, 3) - SakuzuGosa And _
                             Kensakuguzu(0, 2) <= Kensakuguzu(1, 3) + SakuzuGosa Then
                                GoTo KoTaRen1Syurui
                            ElseIf Kensakuguzu(0, 1) >= Kensakuguzu(1, 0) - SakuzuGosa And _
                             Kensakuguzu(0, 1) <= Kensakuguzu(1, 0) + SakuzuGosa And _
                             Kensakuguzu(0, 3) >= Kensakuguzu(1, 2) - SakuzuGosa And _
                             Kensakuguzu(0, 3) <= Kensakuguzu(1, 2) + SakuzuGosa Then
                                GoTo KoTaRen1Syurui
                            End If
                        End If

                    ElseIf JunkabeDATAChk(6) = 4 Then
                        ' A code 4 reference uses the same angle window, but only against code 3
                        ' or 4 rows.
                        Dim JunkabeSyahenbai As Object
                        Dim KabeSyahenbai As Object
                        JunkabeSyahenbai = 0
                        KabeSyahenbai = 0

                        If Val(JunkabeDATAChk(1)) < Val(JunkabeDATAChk(3)) Then
                            JunkabeSyahenbai = (Val(JunkabeDATAChk(4)) - Val(JunkabeDATAChk(2))) / (Val(JunkabeDATAChk(3)) - Val(JunkabeDATAChk(1)))
                        ElseIf Val(JunkabeDATAChk(1)) > Val(JunkabeDATAChk(3)) Then
                            JunkabeSyahenbai = (Val(JunkabeDATAChk(2)) - Val(JunkabeDATAChk(4))) / (Val(JunkabeDATAChk(1)) - Val(JunkabeDATAChk(3)))
                        End If
                        ' Any other row code leaves this row with no result.
                        If CadData(Numside, 12) = 3 Or CadData(Numside, 12) = 4 Then
                            If CadData(Numside, 1) < CadData(Numside, 3) Then
                                KabeSyahenbai = (CadData(Numside, 4) - CadData(Numside, 2)) _
                                 / (CadData(Numside, 3) - CadData(Numside, 1))
                            ElseIf CadData(Numside, 1) > CadData(Numside, 3) Then
                                KabeSyahenbai = (CadData(Numside, 2) - CadData(Numside, 4)) _
                                 / (CadData(Numside, 1) - CadData(Numside, 3))
                            End If
                            If Math.Atan(JunkabeSyahenbai) - Math.Atan(KabeSyahenbai) < 0.79 _
                                And Math.Atan(JunkabeSyahenbai) - Math.Atan(KabeSyahenbai) > -0.79 Then

                                If Val(JunkabeDATAChk(1)) < Val(JunkabeDATAChk(3)) Then
                                    Kensakuguzu(0, 0) = Val(JunkabeDATAChk(1))
                                    Kensakuguzu(0, 1) = Val(JunkabeDATAChk(3))
                                    Kensakuguzu(0, 2) = Val(JunkabeDATAChk(2))
                                    Kensakuguzu(0, 3) = Val(JunkabeDATAChk(4))
                                Else
                                    Kensakuguzu(0, 0) = Val(JunkabeDATAChk(3))
                                    Kensakuguzu(0, 1) = Val(JunkabeDATAChk(1))
                                    Kensakuguzu(0, 2) = Val(JunkabeDATAChk(4))
                                    Kensakuguzu(0, 3) = Val(JunkabeDATAChk(2))
                                End If

                                If CadData(Numside, 1) < CadData(Numside, 3) Then
                                    Kensakuguzu(1, 0) = CadData(Numside, 1)
                                    Kensakuguzu(1, 1) = CadData(Numside, 3)
                                    Kensakuguzu(1, 2) = CadData(Numside, 2)
                                    Kensakuguzu(1, 3) = CadData(Numside, 4)
                                Else
                                    Kensakuguzu(1, 0) = CadData(Numside, 3)
                                    Kensakuguzu(1, 1) = CadData(Numside, 1)
                                    Kensakuguzu(1, 2) = CadData(Numside, 4)
                                    Kensakuguzu(1, 3) = CadData(Numside, 2)
                                End If

                                ' Either head-to-tail pairing jumps to KoTaRen1Syurui.
                                If Kensakuguzu(0, 0) >= Kensakuguzu(1, 1) - SakuzuGosa And _
                                 Kensakuguzu(0, 0) <= Kensakuguzu(1, 1) + SakuzuGosa And _
                                 Kensakuguzu(0, 2) >= Kensakuguzu(1, 3) - SakuzuGosa And _
                                 Kensakuguzu(0, 2) <= Kensakuguzu(1, 3) + SakuzuGosa Then
                                    GoTo KoTaRen1Syurui

                                ElseIf Kensakuguzu(0, 1) >= Kensakuguzu(1, 0) - SakuzuGosa And _
                                Kensakuguzu(0, 1) <= Kensakuguzu(1, 0) + SakuzuGosa And _
                                 Kensakuguzu(0, 3) >= Kensakuguzu(1, 2) - SakuzuGosa And _
                                 Kensakuguzu(0, 3) <= Kensakuguzu(1, 2) + SakuzuGosa Then
                                    GoTo KoTaRen1Syurui
                                End If
                            End If
                        End If
                    End If

                ElseIf JunkabeDATAChk(6) = 3 Or JunkabeDATAChk(6) = 4 Then
                    ' The row's code is 2 here and the reference's is 3 or 4, so only the
                    ' reference slope is computed.
                    Dim Junkabe1line As Object
                    Dim Kabe1line As Object
                    Junkabe1line = 0
                    Kabe1line = 0

                    If Val(JunkabeDATAChk(1)) < Val(JunkabeDATAChk(3)) Then
                        Junkabe1line = (Val(JunkabeDATAChk(4)) - Val(JunkabeDATAChk(2))) / (Val(JunkabeDATAChk(3)) - Val(JunkabeDATAChk(1)))
                    ElseIf Val(JunkabeDATAChk(1)) > Val(JunkabeDATAChk(3)) Then
                        Junkabe1line = (Val(JunkabeDATAChk(2)) - Val(JunkabeDATAChk(4))) / (Val(JunkabeDATAChk(1)) - Val(JunkabeDATAChk(3)))
                    End If

                    ' As in the first route, only a reference steeper than 0.78 radians either way
                    ' is tested.
                    If Math.Atan(Junkabe1line) > 0.78 Or Math.Atan(Junkabe1line) < -0.78 Then

                        If Val(JunkabeDATAChk(1)) < Val(JunkabeDATAChk(3)) Then
                            Kensakuguzu(0, 0) = Val(JunkabeDATAChk(1))
                            Kensakuguzu(0, 1) = Val(JunkabeDATAChk(3))
                            Kensakuguzu(0, 2) = Val(JunkabeDATAChk(2))
                            Kensakuguzu(0, 3) = Val(JunkabeDATAChk(4))
                        Else
                            Kensakuguzu(0, 0) = Val(JunkabeDATAChk(3))
                            Kensakuguzu(0, 1) = Val(JunkabeDATAChk(1))
                            Kensakuguzu(0, 2) = Val(JunkabeDATAChk(4))
                            Kensakuguzu(0, 3) = Val(JunkabeDATAChk(2))
                        End If

                        ' Only the row's y values are sorted; the x columns keep their stored
                        ' order.
                        If CadData(Numside, 2) < CadData(Numside, 4) Then
                            Kensakuguzu(1, 0) = CadData(Numside, 1)
                            Kensakuguzu(1, 1) = CadData(Numside, 3)
                            Kensakuguzu(1, 2) = CadData(Numside, 2)
                            Kensakuguzu(1, 3) = CadData(Numside, 4)
                        Else
                            Kensakuguzu(1, 0) = CadData(Numside, 1)
                            Kensakuguzu(1, 1) = CadData(Numside, 3)
                            Kensakuguzu(1, 2) = CadData(Numside, 4)
                            Kensakuguzu(1, 3) = CadData(Numside, 2)
                        End If

                        ' This test only separates a rising reference from a falling one. A rising
                        ' reference's low left end meeting the row's upper y, or its right end
                        ' meeting the lower y, jumps.
                        If Math.Atan(Junkabe1line) > 0.77 Then
                            If Kensakuguzu(0, 0) >= Kensakuguzu(1, 1) - SakuzuGosa And _
                            Kensakuguzu(0, 0) <= Kensakuguzu(1, 1) + SakuzuGosa And _
                            Kensakuguzu(0, 2) >= Kensakuguzu(1, 3) - SakuzuGosa And _
                            Kensakuguzu(0, 2) <= Kensakuguzu(1, 3) + SakuzuGosa Then
                                GoTo KoTaRen1Syurui
                            ElseIf Kensakuguzu(0, 1) >= Kensakuguzu(1, 0) - SakuzuGosa And _
                            Kensakuguzu(0, 1) <= Kensakuguzu(1, 0) + SakuzuGosa And _
                             Kensakuguzu(0, 3) >= Kensakuguzu(1, 2) - SakuzuGosa And _
                             Kensakuguzu(0, 3) <= Kensakuguzu(1, 2) + SakuzuGosa Then
                                GoTo KoTaRen1Syurui
                            End If
                        ElseIf Math.Atan(Junkabe1line) < -0.77 Then
                            ' A falling reference's high left end meeting the row's lower y, or
                            ' its right end meeting the upper y, jumps.
                            If Kensakuguzu(0, 0) >= Kensakuguzu(1, 0) - SakuzuGosa And _
                             Kensakuguzu(0, 0) <= Kensakuguzu(1, 0) + SakuzuGosa And _
                              Kensakuguzu(0, 2) >= Kensakuguzu(1, 2) - SakuzuGosa And _
                               Kensakuguzu(0, 2) <= Kensakuguzu(1, 2) + SakuzuGosa Then
                                GoTo KoTaRen1Syurui
                            ElseIf Kensakuguzu(0, 1) >= Kensakuguzu(1, 1) - SakuzuGosa And _
                             Kensakuguzu(0, 1) <= Kensakuguzu(1, 1) + SakuzuGosa And _
                              Kensakuguzu(0, 3) >= Kensakuguzu(1, 3) - SakuzuGosa And _
                               Kensakuguzu(0, 3) <= Kensakuguzu(1, 3) + SakuzuGosa Then
                                GoTo KoTaRen1Syurui
                            End If
                        End If
                    End If
                End If
            End If

' Skipped rows land here, so every GoTo nextnumside moves straight on to the next row.
nextnumside:
        Next
        ' Reached only when no row completed a match. KaikokabeKeisanChk stays False, and flags 9
        ' and 10 keep whatever single ends were found.
        Exit Sub

' Reached only from the second route. Index 5, which equals the matching row's column 8, picks the
' 1 or 2 family, and index 6 picks X for code 1, Y for code 2 and N for anything else.
KoTaRen1Syurui:

        ' For example, index 5 = 1 with code 3 sets KoTaRen1NChk.
        If JunkabeDATAChk(5) = 1 Then
            If JunkabeDATAChk(6) = 1 Then
                KoTaRen1XChk = True

                Exit Sub
            ElseIf JunkabeDATAChk(6) = 2 Then
                KoTaRen1YChk = True

                Exit Sub
            Else

                KoTaRen1NChk = True
                Exit Sub
            End If
        End If

        ' Same choice for the 2 family. A single Exit Sub after the block covers all three cases.
        If JunkabeDATAChk(5) = 2 Then
            If JunkabeDATAChk(6) = 1 Then
                KoTaRen2XChk = True
            ElseIf JunkabeDATAChk(6) = 2 Then
                KoTaRen2YChk = True
            Else
                KoTaRen2NChk = True
            End If
            Exit Sub
        End If
        ' An index 5 value other than 1 or 2 leaves every KoTaRen flag untouched.
        Exit Sub

' Reached only from the first route, once flags 9 and 10 are both 1, meaning both ends of the
' reference are met.
KaikokabeTairyokuGenya:
        KaikokabeKeisanChk = True

        Exit Sub

    End Sub

End Module
