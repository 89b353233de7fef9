' Fills two result grids (SetugoKekka1 and SetugoKekka2) and their label grids (Hyo3Kekka1 and
' Hyo3Kekka2), once per NTori value from 1 to NanameSinCount. It uses entries built by
' SetugouKeisanNaname and SetugouKeisan. An entry fills each cell whose row and column headers lie
' within SakuzuGosa of two of its fields, and a cell keeps the largest value written to it. A
' final pass compares the two grids, marks first-grid labels with "*" and blanks those first-grid
' values.
Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

    Private Sub NhokoJiku()
        Dim Ron As Integer
        Dim Retu As Integer
        Dim SKenkokuCount As Integer
        Dim NToriNo As Integer
        Dim SLimit As Object
        Dim RLimit As Object

        Dim Ptn1 As String
        Dim Ptn2 As String
        Dim PtnK As String

        Ptn1 = "" : Ptn2 = "" : PtnK = ""

        If NanameSinCount = 0 Then Exit Sub
        JikuHyoji = 3

        ' Rows visited are capped at 50. With 30 items SLimit is 29 (Ron 0 to 29, result rows 2 to
        ' 31), with 60 items it is 49, and an empty list gives -1, so no rows are visited.
        If ListBox1.Items.Count < 51 Then
            SLimit = ListBox1.Items.Count - 1
        Else
            SLimit = 49
        End If
        If ListBox2.Items.Count < 51 Then
            RLimit = ListBox2.Items.Count - 1
        Else
            RLimit = 49
        End If

        For NToriNo = 1 To NanameSinCount
            ' Each pass adds 20 divided by the pass count, rounded by CInt on the sum. With 3
            ' passes each step adds about 6.67, so the bar moves about 20 in all.
            My.Forms.maincad.ProgressBar進捗.Value = CInt(My.Forms.maincad.ProgressBar進捗.Value + 20 / (NanameSinCount))
            '同じNTori複数の時は、注意すべし
            For Ron = 0 To 53
                ' Both entry tables are cleared over the whole 54 by 27 range, so entries from the
                ' previous pass cannot match again.
                For Retu = 0 To 26
                    KenkokuSetugo1(Ron, Retu) = 0
                    KenkokuSetugo2(Ron, Retu) = 0
                Next Retu
            Next Ron

            ' NTori must be set before the two calls, so they build this pass's entries.
            NTori = NToriNo
            SetugouKeisanNaname()
            SetugouKeisan() '過去分を集計させる

            For SKenkokuCount = 1 To KenkokuSetugoCount
                For Ron = 0 To CInt(SLimit)
                    For Retu = 0 To CInt(RLimit)
                        Ptn1 = ""
                        ' Val of non-numeric text is 0, so Ptn1 takes column 15 only when it is
                        ' not a number. A numeric flag leaves Ptn1 empty, and the entry never
                        ' matches below.
                        If Val(KenkokuSetugo1(SKenkokuCount, 15)) = 0 Then
                            Ptn1 = CType(KenkokuSetugo1(SKenkokuCount, 15), String)
                        End If
                        Ptn2 = ""
                        If Val(KenkokuSetugo2(SKenkokuCount, 15)) = 0 Then
                            Ptn2 = CType(KenkokuSetugo2(SKenkokuCount, 15), String)
                        End If

                        ' Result cells sit at offset 2 and input cells at offset 1. With
                        ' SakuzuGosa 0.5 and field 1 equal to 100, any row header from 99.5 to
                        ' 100.5 matches.
                        If Val(SetugoKekka1(Ron + 2, 0)) >= Val(KenkokuSetugo1(SKenkokuCount, 1)) - SakuzuGosa _
                            And (Val(SetugoKekka1(Ron + 2, 0))) <= Val(KenkokuSetugo1(SKenkokuCount, 1)) + SakuzuGosa _
                            And Val(SetugoKekka1(0, Retu + 2)) >= Val(KenkokuSetugo1(SKenkokuCount, 16)) - SakuzuGosa _
                            And (Val(SetugoKekka1(0, Retu + 2))) <= Val(KenkokuSetugo1(SKenkokuCount, 16)) + SakuzuGosa _
                            And Ptn1 = "有" Then

                            If Val(KenkokuSetugo1(SKenkokuCount, 23)) = 0 Then '通常のタイプの時
                                ' A cell takes the entry's value only when it is empty or smaller.
                                ' Entries giving 3, then 5, then 4 leave 5.
                                If Val(SetugoKekka1(Ron + 2, Retu + 2)) = 0 Or _
                                Val(SetugoKekka1(Ron + 2, Retu + 2)) < Val(KenkokuSetugo1(SKenkokuCount, 11)) Then
                                    SetugoKekka1(Ron + 2, Retu + 2) = KenkokuSetugo1(SKenkokuCount, 11)
                                    ' When the input grid holds a positive value larger than the
                                    ' new result, the label becomes "@" plus the input text
                                    ' instead of the entry's label.
                                    If Val(SetugoKekka1(Ron + 2, Retu + 2)) < Val(NchiNyuroku1(Ron + 1, Retu + 1)) And Val(NchiNyuroku1(Ron + 1, Retu + 1)) > 0 Then
                                        Hyo3Kekka1(Ron + 2, Retu + 2) = "@" & KanaNyuroku1(Ron + 1, Retu + 1)
                                    Else
                                        Hyo3Kekka1(Ron + 2, Retu + 2) = KenkokuSetugo1(SKenkokuCount, 13)
                                    End If
                                End If
                            Else '図面読み取り用の場合
                                If Val(SetugoKekka1(Ron + 2, Retu + 2)) = 0 Or _
                                Val(SetugoKekka1(Ron + 2, Retu + 2)) < Val(KenkokuSetugo1(SKenkokuCount, 23)) Then
                                    SetugoKekka1(Ron + 2, Retu + 2) = KenkokuSetugo1(SKenkokuCount, 23)
                                    If Val(SetugoKekka1(Ron + 2, Retu + 2)) < Val(NchiNyuroku1(Ron + 1, Retu + 1)) And Val(NchiNyuroku1(Ron + 1, Retu + 1)) > 0 Then
                                        Hyo3Kekka1(Ron + 2, Retu + 2) = "@" & KanaNyuroku1(Ron + 1, Retu + 1)
                                    Else
                                        Hyo3Kekka1(Ron + 2, Retu + 2) = KenkokuSetugo1(SKenkokuCount, 26)
                                    End If
                                End If
                            End If
                        End If
                        ' The second grid matches the same way. It takes its value from field 10
                        ' and its label from field 13, with no field-23 case.
                        If Val(SetugoKekka2(Ron + 2, 0)) >= Val(KenkokuSetugo2(SKenkokuCount, 1)) - SakuzuGosa _
                            And (Val(SetugoKekka2(Ron + 2, 0))) <= Val(KenkokuSetugo2(SKenkokuCount, 1)) + SakuzuGosa _
                            And Val(SetugoKekka2(0, Retu + 2)) >= Val(KenkokuSetugo2(SKenkokuCount, 16)) - SakuzuGosa _
                            And (Val(SetugoKekka2(0, Retu + 2))) <= Val(KenkokuSetugo2(SKenkokuCount, 16)) + SakuzuGosa _
                            And Ptn2 = "有" Then
                            If Val(SetugoKekka2(Ron + 2, Retu + 2)) = 0 Or _
                            Val(SetugoKekka2(Ron + 2, Retu + 2)) < KenkokuSetugo2(SKenkokuCount, 10) Then
                                SetugoKekka2(Ron + 2, Retu + 2) = KenkokuSetugo2(SKenkokuCount, 10)
                                If Val(SetugoKekka2(Ron + 2, Retu + 2)) < Val(NchiNyuroku2(Ron + 1, Retu + 1)) And Val(NchiNyuroku2(Ron + 1, Retu + 1)) > 0 Then
                                    Hyo3Kekka2(Ron + 2, Retu + 2) = "@" & KanaNyuroku2(Ron + 1, Retu + 1)
                                Else
                                    Hyo3Kekka2(Ron + 2, Retu + 2) = KenkokuSetugo2(SKenkokuCount, 13)
                                End If
                            End If
                        End If
                    Next Retu
                Next Ron
            Next SKenkokuCount
        Next NToriNo

        ' Result cell (Ron, Retu) maps to input cell (Ron-1, Retu-1), matching the offsets above.
        For Ron = 1 To 52
            For Retu = 1 To 52
                ' Only cells filled in both grids are checked. The first value must be below the
                ' second value or below the second input.
                If Val(SetugoKekka1(Ron, Retu)) <> 0 And Val(SetugoKekka2(Ron, Retu)) <> 0 And (Val(SetugoKekka1(Ron, Retu)) < Val(SetugoKekka2(Ron, Retu)) Or Val(SetugoKekka1(Ron, Retu)) < Val(NchiNyuroku2(Ron - 1, Retu - 1))) Then
                    ' A positive first input further requires that input to be below the second
                    ' value or the second input.
                    If Val(NchiNyuroku1(Ron - 1, Retu - 1)) > 0 Then
                        If Val(NchiNyuroku1(Ron - 1, Retu - 1)) < Val(SetugoKekka2(Ron, Retu)) Or Val(NchiNyuroku1(Ron - 1, Retu - 1)) < Val(NchiNyuroku2(Ron - 1, Retu - 1)) Then
                            If Hyo3Kekka1(Ron, Retu) <> Hyo3Kekka2(Ron, Retu) Then
                                PtnK = CType(Hyo3Kekka2(Ron, Retu), String)
                                ' A leading "@" is stripped, so the mark is "*" plus the second
                                ' grid's plain label.
                                If Strings.Left(PtnK, 1) = "@" Then PtnK = Mid(PtnK, 2)
                                Hyo3Kekka1(Ron, Retu) = "*" & PtnK
                            End If
                        End If
                    Else
                        If Hyo3Kekka1(Ron, Retu) <> Hyo3Kekka2(Ron, Retu) Then
                            PtnK = CType(Hyo3Kekka2(Ron, Retu), String)
                            If Strings.Left(PtnK, 1) = "@" Then PtnK = Mid(PtnK, 2)
                            Hyo3Kekka1(Ron, Retu) = "*" & PtnK
                        End If
                    End If
                End If
            Next Retu
        Next Ron
        ' Every "*"-marked cell loses its first-grid value, leaving only the label.
        For Ron = 1 To 52
            For Retu = 1 To 52
                If Strings.Left(CType(Hyo3Kekka1(Ron, Retu), String), 1) = "*" Then SetugoKekka1(Ron, Retu) = ""
            Next Retu
        Next Ron

    End Sub

End Class
