' Merges per-brace joint data into two result grids, one per wall, then reconciles them cell by
' cell. For each value of NanameSinCount it clears the KenkokuSetugo1/2 tables, sets NTori and
' calls SetugouKeisanNaname and SetugouKeisan2, then reads KenkokuSetugoCount rows from those
' tables. Each matching grid cell keeps the larger of its current and new value, with a label from
' the row or an "@" label from the input grids. A final pass prefixes "*" to first-wall labels
' where the second wall governs, and blanks those first-wall values.
Option Explicit On

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub NhokoJiku()
        '接合面斜め
        Dim k As Integer
        Dim i As Integer, j As Integer
        Dim n As Integer
        Dim TigiriS1 As String
        Dim TigiriS2 As String
        TigiriS1 = ""
        TigiriS2 = ""
        ' With no braces the method returns before JikuHyoji is set, so the grids and JikuHyoji
        ' stay as they were.
        If NanameSinCount = 0 Then Exit Sub
        JikuHyoji = 3

        Dim xJ As Object
        Dim yJ As Object
        ' Cap the scanned columns and rows at 50 (indices 0 to 49); for example, 30 list items
        ' give xJ = 29, so j covers result rows 2 to 31.
        If ListBox1.Items.Count < 51 Then
            xJ = ListBox1.Items.Count - 1
        Else
            xJ = 49
        End If
        If ListBox2.Items.Count < 51 Then
            yJ = ListBox2.Items.Count - 1
        Else
            yJ = 49
        End If

        For n = 1 To NanameSinCount
            For i = 0 To 53
                For j = 0 To 26
                    ' The tables are cleared for every brace so that entries from the previous
                    ' NTori cannot match again.
                    KenkokuSetugo1(i, j) = 0
                    KenkokuSetugo2(i, j) = 0
                Next
            Next
            '接合 割り付けた筋交の接合
            NTori = n      '筋交を継ぐ鳥居番号
            ' NTori must be set before these two calls, and the loop below reads only rows 1 to
            ' KenkokuSetugoCount of the tables afterwards.
            SetugouKeisanNaname()
            SetugouKeisan2()
            For i = 1 To KenkokuSetugoCount
                For j = 0 To xJ
                    For k = 0 To yJ
                        TigiriS1 = ""
                        ' Column 15 is kept only when Val gives 0 for it, so a numeric value there
                        ' can never equal "有" and the row is skipped.
                        If Val(KenkokuSetugo1(i, 15)) = 0 Then TigiriS1 = KenkokuSetugo1(i, 15)
                        TigiriS2 = ""
                        If Val(KenkokuSetugo2(i, 15)) = 0 Then TigiriS2 = KenkokuSetugo2(i, 15)
                        ' A row matches a cell when the cell's row header (column 0) is within
                        ' SakuzuGosa of column 1 and its column header (row 0) is within
                        ' SakuzuGosa of column 16; result grids hold data from index 2, while the
                        ' input grids start at index 1.
                        If SetugoKekka1(j + 2, 0) >= KenkokuSetugo1(i, 1) - SakuzuGosa And _
                        SetugoKekka1(j + 2, 0) <= KenkokuSetugo1(i, 1) + SakuzuGosa And _
                            SetugoKekka1(0, k + 2) >= KenkokuSetugo1(i, 16) - SakuzuGosa And _
                        SetugoKekka1(0, k + 2) <= KenkokuSetugo1(i, 16) + SakuzuGosa And _
                        TigiriS1 = "有" Then
                            '1枚目の壁
                            If Val(KenkokuSetugo1(i, 23)) = 0 Then
                                ' Overwrite only an empty or smaller value, so the largest value
                                ' from any brace or row wins; for example, 5 followed by 7 gives
                                ' 7, but a later 3 leaves 7.
                                If Val(SetugoKekka1(j + 2, k + 2)) = 0 Or Val(SetugoKekka1(j + 2, k + 2)) < Val(KenkokuSetugo1(i, 11)) Then
                                    SetugoKekka1(j + 2, k + 2) = KenkokuSetugo1(i, 11)
                                    ' When a positive input value exceeds the stored value, the
                                    ' label becomes "@" plus the input text instead of the row's
                                    ' column 13.
                                    If Val(SetugoKekka1(j + 2, k + 2)) < Val(NchiNyuroku1(j + 1, k + 1)) And Val(NchiNyuroku1(j + 1, k + 1)) > 0 Then
                                        Hyo3Kekka1(j + 2, k + 2) = "@" & KanaNyuroku1(j + 1, k + 1)
                                    Else
                                        Hyo3Kekka1(j + 2, k + 2) = KenkokuSetugo1(i, 13)
                                    End If
                                End If
                            Else
                                ' A nonzero column 23 replaces column 11 as the value and column
                                ' 26 replaces column 13 as the label.
                                If Val(SetugoKekka1(j + 2, k + 2)) = 0 Or Val(SetugoKekka1(j + 2, k + 2)) < Val(KenkokuSetugo1(i, 23)) Then
                                    SetugoKekka1(j + 2, k + 2) = KenkokuSetugo1(i, 23)
                                    If Val(SetugoKekka1(j + 2, k + 2)) < Val(NchiNyuroku1(j + 1, k + 1)) And Val(NchiNyuroku1(j + 1, k + 1)) > 0 Then
                                        Hyo3Kekka1(j + 2, k + 2) = "@" & KanaNyuroku1(j + 1, k + 1)
                                    Else
                                        Hyo3Kekka1(j + 2, k + 2) = KenkokuSetugo1(i, 26)
                                    End If
                                End If
                            End If
                        End If
                        '２枚目
                        If Val(SetugoKekka2(j + 2, 0)) >= Val(KenkokuSetugo2(i, 1)) - SakuzuGosa And _
                        Val(SetugoKekka2(j + 2, 0)) <= Val(KenkokuSetugo2(i, 1)) + SakuzuGosa And _
                            Val(SetugoKekka2(0, k + 2)) >= Val(KenkokuSetugo2(i, 16)) - SakuzuGosa And _
                        Val(SetugoKekka2(0, k + 2)) <= Val(KenkokuSetugo2(i, 16)) + SakuzuGosa And _
                        TigiriS2 = "有" Then
                            ' The second wall always uses column 10 as its value and column 13 as
                            ' its label, and it has no column 23 alternative.
                            If Val(SetugoKekka2(j + 2, k + 2)) = 0 Or Val(SetugoKekka2(j + 2, k + 2)) < Val(KenkokuSetugo2(i, 10)) Then
                                SetugoKekka2(j + 2, k + 2) = KenkokuSetugo2(i, 10)
                                If Val(SetugoKekka2(j + 2, k + 2)) < Val(NchiNyuroku2(j + 1, k + 1)) And Val(NchiNyuroku2(j + 1, k + 1)) > 0 Then
                                    Hyo3Kekka2(j + 2, k + 2) = "@" & KanaNyuroku2(j + 1, k + 1)
                                Else
                                    Hyo3Kekka2(j + 2, k + 2) = KenkokuSetugo2(i, 13)
                                End If
                            End If
                        End If
                    Next k
                Next j
            Next i
        Next n

        For i = 1 To 52
            For j = 1 To 52
                ' Only cells that are nonzero in both walls are checked, and only where the
                ' first-wall value is below the second-wall value or below its input value.
                If Val(SetugoKekka1(i, j)) <> 0 And Val(SetugoKekka2(i, j)) <> 0 And _
                  (Val(SetugoKekka1(i, j)) < Val(SetugoKekka2(i, j)) Or Val(SetugoKekka1(i, j)) < Val(NchiNyuroku2(i - 1, j - 1))) Then
                    ' With a positive first-wall input, that input must also be below the second
                    ' wall's result or input before the label is replaced.
                    If Val(NchiNyuroku1(i - 1, j - 1)) > 0 Then
                        If Val(NchiNyuroku1(i - 1, j - 1)) < Val(SetugoKekka2(i, j)) Or Val(NchiNyuroku1(i - 1, j - 1)) < Val(NchiNyuroku2(i - 1, j - 1)) Then
                            If Hyo3Kekka1(i, j) <> Hyo3Kekka2(i, j) Then
                                W = Hyo3Kekka2(i, j)
                                ' Strip a leading "@" so the copied label gets "*" in place of
                                ' "@".
                                If Strings.Left(W, 1) = "@" Then W = Mid(W, 2)
                                Hyo3Kekka1(i, j) = "*" & W
                            End If
                        End If
                    Else
                        If Hyo3Kekka1(i, j) <> Hyo3Kekka2(i, j) Then
                            W = Hyo3Kekka2(i, j)
                            If Strings.Left(W, 1) = "@" Then W = Mid(W, 2)
                            Hyo3Kekka1(i, j) = "*" & W
                        End If
                    End If
                End If
            Next
        Next

        '半端消し
        For i = 1 To 52
            For j = 1 To 52
                ' Each "*" cell keeps its label but loses its first-wall value.
                If Strings.Left(Hyo3Kekka1(i, j), 1) = "*" Then SetugoKekka1(i, j) = ""
            Next
        Next

    End Sub

End Class
