' Fills the row tables KenkokuSetugo1 and KenkokuSetugo2 by matching drawing lines in CadData
' against axis rows of SinData and against each position listed in ListBox1. Each list entry
' becomes an X coordinate, and a line matches when an end point lies within SakuzuGosa of that X
' and of the axis row's Y value in SinData column 2. Column 8 of the line picks the table. Each
' match writes data from a kind 1 SinData row at the same X, the X itself and a mark in column 15.
' Type 4 lines with both ends on the axis also get values in columns 2 and 3, or 4 and 5, after a
' length screen that uses RenkabeDATAChk, RenkabeChk and the Renkabe field. The method ends by
' copying SetugoTenX into KenkokuSetugoCount.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The loops nest three deep: axis rows, list entries (at most 50), then lines. Each match adds
    ''' another full pass over SinData, so the work grows with SinCount times the list size times
    ''' LineCount.
    ''' </summary>
    Private Sub SetugouKeisanX()

        ' KenCnt indexes ListBox1 from 0, while table rows are KenCnt + 1, so list entry 0 writes
        ' row 1. Every SinData lookup below reuses k.
        Dim i, KenCnt, j, k As Integer

        ' SinData is scanned from row 1, so row 0 is never tested. When several rows pass the test
        ' below, each later one writes into the same table rows and can overwrite earlier values.
        For i = 1 To SinCount

            ' JikuHyoji does not change inside the loop, so when it is not 1 nothing is written,
            ' and only the final count assignment takes effect. Only kind 2 rows whose column 9
            ' equals YTori are used, and their column 2 is the Y value every matched end must sit
            ' near.
            If JikuHyoji = 1 And SinData(i, 0) = 2 And SinData(i, 9) = YTori Then


                ' Each entry gives X = (Val(entry) - 500000) / 10, and every test recomputes it.
                ' For example, an entry of 512345 gives 1234.5.
                For KenCnt = 0 To ListBox1.Items.Count - 1
                    ' This exit leaves only the list loop. From the 51st list entry on, nothing
                    ' is checked for this axis row, but axis rows after the current i are still
                    ' processed. Rows 1 to 50 are the most this method fills.
                    If KenCnt = 50 Then Exit For

                    ' Every line is tested for each entry, so several lines can write the same
                    ' table row. Whichever match comes last leaves its values.
                    For j = 1 To LineCount

                        ' Lines of any type other than 4, 41 or 6 are ignored.
                        If CadData(j, 0) = 4 Or CadData(j, 0) = 41 Or CadData(j, 0) = 6 Then

                            ' Column 8 selects the table: 1 writes KenkokuSetugo1 and 2 writes
                            ' KenkokuSetugo2. Any other value writes nothing. Apart from the table
                            ' they write, the two halves below follow the same rules.
                            If CadData(j, 8) = 1 Then

                                ' First branch: a type 4 line whose two Y ends (columns 2 and 4)
                                ' are both within SakuzuGosa of the axis Y and whose first end
                                ' (column 1) lies at X. The bounds are inclusive, so with
                                ' SakuzuGosa 5 and axis Y 3000, any Y from 2995 to 3005 passes.
                                ' The branches form an ElseIf chain, so at most one runs for a
                                ' line.
                                If (CadData(j, 0) = 4 And (CadData(j, 2) >= SinData(i, 2) - SakuzuGosa) And
                                               (CadData(j, 2) <= SinData(i, 2) + SakuzuGosa) And
                                               (CadData(j, 4) >= SinData(i, 2) - SakuzuGosa) And
                                               (CadData(j, 4) <= SinData(i, 2) + SakuzuGosa) And
                                                (CadData(j, 1) >= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 - SakuzuGosa) And
                                               (CadData(j, 1) <= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 + SakuzuGosa)
                                               ) Then


                                    ' Looks for a kind 1 SinData row at the same X within
                                    ' SakuzuGosa. The loop does not stop at a hit, so the last
                                    ' matching row wins. If no row matches, columns 0 and 20 keep
                                    ' what they held before.
                                    For k = 1 To SinCount
                                        If SinData(k, 0) = 1 And SinData(k, 1) >= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 - SakuzuGosa And
                            SinData(k, 1) <= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 + SakuzuGosa Then
                                            KenkokuSetugo1(KenCnt + 1, 0) = SinData(k, 9)
                                            KenkokuSetugo1(KenCnt + 1, 20) = SinData(k, 18)
                                        End If
                                    Next k

                                    ' Column 1 stores the computed X, not the raw list text.
                                    KenkokuSetugo1(KenCnt + 1, 1) = (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10


                                    ' When Miman900Chk is True, the length screen is skipped, so
                                    ' columns 2 and 3 are always written.
                                    If Miman900Chk = False Then
                                        ' The line length comes from its two end points and is
                                        ' truncated toward zero by Fix. For example, ends (0,0)
                                        ' and (500,600) give sqrt(610000) = 781.02, which is
                                        ' stored as 781.
                                        SumSyahen =
                                                Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 +
                                            (CadData(j, 4) - CadData(j, 2)) ^ 2))

                                        ' Only lines shorter than 899 after truncation are
                                        ' screened. A length of 898.9 becomes 898 and is screened,
                                        ' while 899 or more goes straight to the writes below.
                                        If SumSyahen < 899 Then
                                            ' When DFRenkabe is False, a short line skips the
                                            ' writes to columns 2 and 3. It still reaches the
                                            ' label and gets the mark in column 15.
                                            If DFRenkabe = False Then GoTo SetugoX10
                                            ' Slots 0 to 6 of RenkabeDATAChk hand the line to
                                            ' RenkabeChk: its type, both end points, column 8 and
                                            ' column 12. All seven must be filled before the call.
                                            RenkabeDATAChk(0) = CadData(j, 0)
                                            RenkabeDATAChk(1) = CadData(j, 1)
                                            RenkabeDATAChk(2) = CadData(j, 2)
                                            RenkabeDATAChk(3) = CadData(j, 3)
                                            RenkabeDATAChk(4) = CadData(j, 4)
                                            RenkabeDATAChk(5) = CadData(j, 8)
                                            RenkabeDATAChk(6) = CadData(j, 12)
                                            RenkabeChk()
                                            ' RenkabeChk reports through the Renkabe field. False
                                            ' skips the column writes, the same way DFRenkabe =
                                            ' False does.
                                            If Renkabe = False Then GoTo SetugoX10
                                        End If
                                    End If


                                    ' Column 13 is used when its numeric value is above 5,
                                    ' otherwise column 9. Val reads non-numeric text as 0, so such
                                    ' text also falls back to column 9.
                                    If Val(CadData(j, 13)) > 5 Then
                                        KenkokuSetugo1(KenCnt + 1, 2) = CadData(j, 13)
                                    Else
                                        KenkokuSetugo1(KenCnt + 1, 2) = CadData(j, 9)
                                    End If


                                    ' When column 10 is 30, the stored value is 30 plus column 11;
                                    ' a column 11 of 12 gives 42. Any other column 10 value is
                                    ' stored unchanged.
                                    If CadData(j, 10) = 30 Then
                                        KenkokuSetugo1(KenCnt + 1, 3) = CadData(j, 10) + CadData(j, 11)
                                    Else
                                        KenkokuSetugo1(KenCnt + 1, 3) = CadData(j, 10)
                                    End If
' The normal path and both skip paths meet here.
SetugoX10:

                                    ' This mark is set for every match in this branch, including
                                    ' short lines that failed the screen. Column 15 alone
                                    ' therefore does not show that columns 2 and 3 were filled.
                                    KenkokuSetugo1(KenCnt + 1, 15) = "有"


                                ElseIf (CadData(j, 0) = 4 And (CadData(j, 2) >= SinData(i, 2) - SakuzuGosa) And
                                               (CadData(j, 2) <= SinData(i, 2) + SakuzuGosa) And
                                               (CadData(j, 4) >= SinData(i, 2) - SakuzuGosa) And
                                               (CadData(j, 4) <= SinData(i, 2) + SakuzuGosa) And
                                                (CadData(j, 3) >= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 - SakuzuGosa) And
                                               (CadData(j, 3) <= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 + SakuzuGosa)
                                               ) Then


                                    ' Second branch: the same two Y tests, but here the second end
                                    ' (column 3) lies at X. A type 4 line whose first end is also
                                    ' at X never gets here, because the first branch took it.
                                    ' Results go to columns 4 and 5 instead of 2 and 3.
                                    For k = 1 To SinCount
                                        If SinData(k, 0) = 1 And SinData(k, 1) >= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 - SakuzuGosa And
                            SinData(k, 1) <= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 + SakuzuGosa Then
                                            KenkokuSetugo1(KenCnt + 1, 0) = SinData(k, 9)
                                            KenkokuSetugo1(KenCnt + 1, 20) = SinData(k, 18)
                                        End If
                                    Next k

                                    KenkokuSetugo1(KenCnt + 1, 1) = (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10


                                    If Miman900Chk = False Then
                                        SumSyahen =
                                                Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 +
                                            (CadData(j, 4) - CadData(j, 2)) ^ 2))

                                        If SumSyahen < 899 Then
                                            ' A skip here leaves columns 4 and 5 unwritten, but
                                            ' SetugoX11 still sets column 15.
                                            If DFRenkabe = False Then GoTo SetugoX11
                                            RenkabeDATAChk(0) = CadData(j, 0)
                                            RenkabeDATAChk(1) = CadData(j, 1)
                                            RenkabeDATAChk(2) = CadData(j, 2)
                                            RenkabeDATAChk(3) = CadData(j, 3)
                                            RenkabeDATAChk(4) = CadData(j, 4)
                                            RenkabeDATAChk(5) = CadData(j, 8)
                                            RenkabeDATAChk(6) = CadData(j, 12)
                                            RenkabeChk()
                                            If Renkabe = False Then GoTo SetugoX11
                                        End If
                                    End If


                                    If Val(CadData(j, 13)) > 5 Then
                                        KenkokuSetugo1(KenCnt + 1, 4) = CadData(j, 13)
                                    Else
                                        KenkokuSetugo1(KenCnt + 1, 4) = CadData(j, 9)
                                    End If

                                    If CadData(j, 10) = 30 Then
                                        KenkokuSetugo1(KenCnt + 1, 5) = CadData(j, 10) + CadData(j, 11)
                                    Else
                                        KenkokuSetugo1(KenCnt + 1, 5) = CadData(j, 10)
                                    End If

SetugoX11:

                                    KenkokuSetugo1(KenCnt + 1, 15) = "有"

                                ElseIf ((CadData(j, 0) = 4 Or CadData(j, 0) = 41) And ((CadData(j, 2) >= SinData(i, 2) - SakuzuGosa) And
                                               (CadData(j, 2) <= SinData(i, 2) + SakuzuGosa) And
                                                (CadData(j, 1) >= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 - SakuzuGosa) And
                                               (CadData(j, 1) <= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 + SakuzuGosa) Or
                                                (CadData(j, 4) >= SinData(i, 2) - SakuzuGosa) And
                                               (CadData(j, 4) <= SinData(i, 2) + SakuzuGosa) And
                                                (CadData(j, 3) >= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 - SakuzuGosa) And
                                               (CadData(j, 3) <= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 + SakuzuGosa))
                                               ) Then


                                    ' Third branch: a type 4 or 41 line with either end at (X,
                                    ' axis Y). And binds tighter than Or, so each end is tested as
                                    ' its own coordinate pair. A type 4 line reaches this branch
                                    ' only when its two ends are not both on the axis Y, for
                                    ' example when its other end leaves the axis. No length screen
                                    ' runs here, and columns 2 to 5 are not written.
                                    For k = 1 To SinCount
                                        If SinData(k, 0) = 1 And SinData(k, 1) >= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 - SakuzuGosa And
                        SinData(k, 1) <= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 + SakuzuGosa Then
                                            KenkokuSetugo1(KenCnt + 1, 0) = SinData(k, 9)
                                            KenkokuSetugo1(KenCnt + 1, 20) = SinData(k, 18)
                                        End If
                                    Next k

                                    KenkokuSetugo1(KenCnt + 1, 1) = (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10

                                    KenkokuSetugo1(KenCnt + 1, 15) = "有"

                                ElseIf ((CadData(j, 0) = 6 And
                                       ((CadData(j, 2) >= SinData(i, 2) - SakuzuGosa) And
                                       (CadData(j, 2) <= SinData(i, 2) + SakuzuGosa) And
                                       (CadData(j, 1) >= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 - SakuzuGosa) And
                                       (CadData(j, 1) <= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 + SakuzuGosa)))
                                       ) Then


                                    ' Fourth branch: a type 6 line is tested only at its first
                                    ' point (columns 1 and 2). Columns 3 and 4 are never read for
                                    ' it.
                                    For k = 1 To SinCount
                                        If SinData(k, 0) = 1 And SinData(k, 1) >= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 - SakuzuGosa And
                            SinData(k, 1) <= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 + SakuzuGosa Then
                                            KenkokuSetugo1(KenCnt + 1, 0) = SinData(k, 9)
                                            KenkokuSetugo1(KenCnt + 1, 20) = SinData(k, 18)
                                        End If
                                    Next k

                                    KenkokuSetugo1(KenCnt + 1, 1) = (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10

                                    KenkokuSetugo1(KenCnt + 1, 15) = "有"

                                End If
                            ElseIf CadData(j, 8) = 2 Then

                                ' The four branches repeat here for lines whose column 8 is 2,
                                ' with the same columns and rules but writing KenkokuSetugo2.
                                If (CadData(j, 0) = 4 And (CadData(j, 2) >= SinData(i, 2) - SakuzuGosa) And
                                   (CadData(j, 2) <= SinData(i, 2) + SakuzuGosa) And
                                   (CadData(j, 4) >= SinData(i, 2) - SakuzuGosa) And
                                   (CadData(j, 4) <= SinData(i, 2) + SakuzuGosa) And
                                    (CadData(j, 1) >= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 - SakuzuGosa) And
                                   (CadData(j, 1) <= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 + SakuzuGosa)
                                   ) Then


                                    For k = 1 To SinCount
                                        If SinData(k, 0) = 1 And SinData(k, 1) >= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 - SakuzuGosa And
                            SinData(k, 1) <= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 + SakuzuGosa Then
                                            KenkokuSetugo2(KenCnt + 1, 0) = SinData(k, 9)
                                            KenkokuSetugo2(KenCnt + 1, 20) = SinData(k, 18)
                                        End If
                                    Next k

                                    KenkokuSetugo2(KenCnt + 1, 1) = (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10


                                    ' SumSyahen and RenkabeDATAChk are fields shared with the
                                    ' first table's screen, so after the method they hold the last
                                    ' line screened in either table.
                                    If Miman900Chk = False Then
                                        SumSyahen =
                                                Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 +
                                            (CadData(j, 4) - CadData(j, 2)) ^ 2))

                                        If SumSyahen < 899 Then
                                            If DFRenkabe = False Then GoTo SetugoX20
                                            RenkabeDATAChk(0) = CadData(j, 0)
                                            RenkabeDATAChk(1) = CadData(j, 1)
                                            RenkabeDATAChk(2) = CadData(j, 2)
                                            RenkabeDATAChk(3) = CadData(j, 3)
                                            RenkabeDATAChk(4) = CadData(j, 4)
                                            RenkabeDATAChk(5) = CadData(j, 8)
                                            RenkabeDATAChk(6) = CadData(j, 12)
                                            RenkabeChk()
                                            If Renkabe = False Then GoTo SetugoX20
                                        End If
                                    End If


                                    ' A row filled from both tables has separate column 2 values
                                    ' in KenkokuSetugo1 and KenkokuSetugo2, each taken from its
                                    ' own line.
                                    If Val(CadData(j, 13)) > 5 Then
                                        KenkokuSetugo2(KenCnt + 1, 2) = CadData(j, 13)
                                    Else
                                        KenkokuSetugo2(KenCnt + 1, 2) = CadData(j, 9)
                                    End If


                                    If CadData(j, 10) = 30 Then
                                        KenkokuSetugo2(KenCnt + 1, 3) = CadData(j, 10) + CadData(j, 11)
                                    Else
                                        KenkokuSetugo2(KenCnt + 1, 3) = CadData(j, 10)
                                    End If
SetugoX20:

                                    ' Column 15 is marked here even when the screen skipped
                                    ' columns 2 and 3.
                                    KenkokuSetugo2(KenCnt + 1, 15) = "有"


                                ElseIf (CadData(j, 0) = 4 And (CadData(j, 2) >= SinData(i, 2) - SakuzuGosa) And
                                               (CadData(j, 2) <= SinData(i, 2) + SakuzuGosa) And
                                               (CadData(j, 4) >= SinData(i, 2) - SakuzuGosa) And
                                               (CadData(j, 4) <= SinData(i, 2) + SakuzuGosa) And
                                                (CadData(j, 3) >= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 - SakuzuGosa) And
                                               (CadData(j, 3) <= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 + SakuzuGosa)
                                               ) Then


                                    ' In KenkokuSetugo2, a second end at X again fills columns 4
                                    ' and 5.
                                    For k = 1 To SinCount
                                        If SinData(k, 0) = 1 And SinData(k, 1) >= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 - SakuzuGosa And
                            SinData(k, 1) <= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 + SakuzuGosa Then
                                            KenkokuSetugo2(KenCnt + 1, 0) = SinData(k, 9)
                                            KenkokuSetugo2(KenCnt + 1, 20) = SinData(k, 18)
                                        End If
                                    Next k

                                    KenkokuSetugo2(KenCnt + 1, 1) = (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10


                                    If Miman900Chk = False Then
                                        SumSyahen =
                                                Fix(Math.Sqrt((CadData(j, 3) - CadData(j, 1)) ^ 2 +
                                            (CadData(j, 4) - CadData(j, 2)) ^ 2))

                                        If SumSyahen < 899 Then
                                            ' As in the first table, a short line with DFRenkabe
                                            ' False skips straight to the mark.
                                            If DFRenkabe = False Then GoTo SetugoX21
                                            RenkabeDATAChk(0) = CadData(j, 0)
                                            RenkabeDATAChk(1) = CadData(j, 1)
                                            RenkabeDATAChk(2) = CadData(j, 2)
                                            RenkabeDATAChk(3) = CadData(j, 3)
                                            RenkabeDATAChk(4) = CadData(j, 4)
                                            RenkabeDATAChk(5) = CadData(j, 8)
                                            RenkabeDATAChk(6) = CadData(j, 12)
                                            RenkabeChk()
                                            If Renkabe = False Then GoTo SetugoX21
                                        End If
                                    End If


                                    If Val(CadData(j, 13)) > 5 Then
                                        KenkokuSetugo2(KenCnt + 1, 4) = CadData(j, 13)
                                    Else
                                        KenkokuSetugo2(KenCnt + 1, 4) = CadData(j, 9)
                                    End If

                                    If CadData(j, 10) = 30 Then
                                        KenkokuSetugo2(KenCnt + 1, 5) = CadData(j, 10) + CadData(j, 11)
                                    Else
                                        KenkokuSetugo2(KenCnt + 1, 5) = CadData(j, 10)
                                    End If

SetugoX21:

                                    ' Column 15 is set here under the same rule, whether or not
                                    ' columns 4 and 5 were filled.
                                    KenkokuSetugo2(KenCnt + 1, 15) = "有"

                                ElseIf ((CadData(j, 0) = 4 Or CadData(j, 0) = 41) And ((CadData(j, 2) >= SinData(i, 2) - SakuzuGosa) And
                                               (CadData(j, 2) <= SinData(i, 2) + SakuzuGosa) And
                                                (CadData(j, 1) >= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 - SakuzuGosa) And
                                               (CadData(j, 1) <= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 + SakuzuGosa) Or
                                                (CadData(j, 4) >= SinData(i, 2) - SakuzuGosa) And
                                               (CadData(j, 4) <= SinData(i, 2) + SakuzuGosa) And
                                                (CadData(j, 3) >= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 - SakuzuGosa) And
                                               (CadData(j, 3) <= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 + SakuzuGosa))
                                               ) Then


                                    ' As in the first table, type 41 lines only ever fill columns
                                    ' 0, 1, 15 and 20.
                                    For k = 1 To SinCount
                                        If SinData(k, 0) = 1 And SinData(k, 1) >= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 - SakuzuGosa And
                        SinData(k, 1) <= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 + SakuzuGosa Then
                                            KenkokuSetugo2(KenCnt + 1, 0) = SinData(k, 9)
                                            KenkokuSetugo2(KenCnt + 1, 20) = SinData(k, 18)
                                        End If
                                    Next k

                                    KenkokuSetugo2(KenCnt + 1, 1) = (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10

                                    KenkokuSetugo2(KenCnt + 1, 15) = "有"

                                ElseIf ((CadData(j, 0) = 6 And
                                       ((CadData(j, 2) >= SinData(i, 2) - SakuzuGosa) And
                                       (CadData(j, 2) <= SinData(i, 2) + SakuzuGosa) And
                                       (CadData(j, 1) >= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 - SakuzuGosa) And
                                       (CadData(j, 1) <= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 + SakuzuGosa)))
                                       ) Then


                                    ' Only the first point of a type 6 line is tested against X
                                    ' and the axis Y.
                                    For k = 1 To SinCount
                                        If SinData(k, 0) = 1 And SinData(k, 1) >= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 - SakuzuGosa And
                            SinData(k, 1) <= (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10 + SakuzuGosa Then
                                            KenkokuSetugo2(KenCnt + 1, 0) = SinData(k, 9)
                                            KenkokuSetugo2(KenCnt + 1, 20) = SinData(k, 18)
                                        End If
                                    Next k

                                    KenkokuSetugo2(KenCnt + 1, 1) = (Val(ListBox1.Items(KenCnt).ToString) - 500000) / 10

                                    ' This is the last write for this line. A later line that
                                    ' matches the same entry may overwrite any of these columns.
                                    KenkokuSetugo2(KenCnt + 1, 15) = "有"

                                End If
                            End If

                        End If

                    Next j

                Next KenCnt

            End If

        Next i

        '一項程度しか記録できない位置の選択バグのため
SetugoX30:
        ' Runs after the loops finish, so the count is set on exit.
        KenkokuSetugoCount = SetugoTenX


    End Sub
End Class
