' Builds the row and column headers of the grid tables from gridline and CAD element coordinates,
' then marks which grid cells hold elements. ZahyoSantei first gathers, in ListBox1 and ListBox2,
' every distinct position where an element of CadData type 4, 41 or 6 lies on a gridline in
' SinData or NanameSinData, along with the gridline positions themselves. Up to 50 positions per
' axis are then written as headers into SetugoKekka1, SetugoKekka2, Hyo3Kekka1 and Hyo3Kekka2,
' each with an "X" or "Y" label from the matching gridline. CadData types 8, 9 and 400 are then
' located against the SetugoKekka1 headers to fill ToshiHasira, SumiHashira1/2 and
' KanaNyuroku/NchiNyuroku, so the header pass must finish first.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub ZahyoSantei()
        Dim x1 As Integer
        Dim x2 As Integer
        Dim y1 As Integer
        Dim y2 As Integer
        Dim Naname As Object
        Dim tx1 As Integer
        Dim tx2 As Integer
        Dim i As Integer
        Dim j As Integer
        Dim n As Integer
        Dim k As Integer

        ' Both lists serve as working sets of distinct coordinates, so they are emptied first.
        ' Entries are stored encoded as coordinate*10+500000: for example, 1234.5 is stored as
        ' 512345 and decodes back through Val as (512345-500000)/10 = 1234.5.
        ListBox1.Items.Clear()
        ListBox2.Items.Clear()

        '第１表の縦の通り芯の座標（基準階）
        JikuHyoji = 1
        '色が黒となっている通り芯の座標（基準階）を抽出し存在する通り芯データの中から最も上のものを選択する
        YTori = 0
        ' YTori ends as the smallest column-9 number among rows with column 0 = 2 and column 7 =
        ' 2, with 0 meaning none has been found yet. For example, numbers 3, 1 and 2 give YTori =
        ' 1.
        For i = 1 To SinCount
            If SinData(i, 0) = 2 And SinData(i, 7) = 2 Then
                If YTori = 0 Then
                    YTori = SinData(i, 9)
                ElseIf YTori > SinData(i, 9) Then
                    YTori = SinData(i, 9)
                End If
            End If
        Next i
' The GoTo below re-enters here with each larger YTori, so gridlines of this kind are processed in
' ascending number order.
jty1:
        '存在する縦の通り芯データ毎にループ
        For i = 1 To SinCount
            ' Rows with column 0 = 2 keep their position in column 2 and are matched against
            ' element column 2, so this pass collects into ListBox1 the column-1 positions of
            ' elements lying along them. Column 7 is checked only when choosing YTori, not here.
            If SinData(i, 0) = 2 And SinData(i, 9) = YTori Then
                For n = 1 To LineCount  '柱または線分データ毎にループ
                    '座標が「通り芯座標-（SakuzuGosa）≦　柱または線分座標　≦「通り芯座標+（SakuzuGosa）」にあり、かつ、第一表の横軸ListBox1に座標が存在しないものを表示位置ListBox1に入力する
                    If CadData(n, 0) = 4 Or CadData(n, 0) = 41 Or CadData(n, 0) = 6 Then
                        ' A first endpoint within SakuzuGosa of the gridline position, on either
                        ' side, counts as lying on it.
                        If CadData(n, 2) >= SinData(i, 2) - SakuzuGosa And CadData(n, 2) <= SinData(i, 2) + SakuzuGosa Then
                            x1 = 0
                            ' Duplicate test: the position is skipped if any existing entry
                            ' decodes to within SakuzuGosa of it. Positions closer together than
                            ' the tolerance therefore collapse into whichever one was added first.
                            For j = 0 To ListBox1.Items.Count - 1
                                If (Val(ListBox1.Items(j).ToString) - 500000) / 10 >= CadData(n, 1) - SakuzuGosa And (Val(ListBox1.Items(j).ToString) - 500000) / 10 <= CadData(n, 1) + SakuzuGosa Then
                                    x1 = 1
                                End If
                            Next j
                            If x1 = 0 Then
                                ListBox1.Items.Add(CadData(n, 1) * 10 + 500000)
                            End If
                        End If
                        ' Types 4 and 41 carry a second endpoint in columns 3 and 4, which is
                        ' tested the same way. For type 6 only the first point is examined.
                        If (CadData(n, 0) = 4 Or CadData(n, 0) = 41) And CadData(n, 4) >= SinData(i, 2) - SakuzuGosa And CadData(n, 4) <= SinData(i, 2) + SakuzuGosa Then
                            x1 = 0
                            For j = 0 To ListBox1.Items.Count - 1
                                If (Val(ListBox1.Items(j).ToString) - 500000) / 10 >= CadData(n, 3) - SakuzuGosa And (Val(ListBox1.Items(j).ToString) - 500000) / 10 <= CadData(n, 3) + SakuzuGosa Then
                                    x1 = 1
                                End If
                            Next j
                            If x1 = 0 Then
                                ListBox1.Items.Add(CadData(n, 3) * 10 + 500000)
                            End If
                        End If
                    End If
                Next n
            End If
        Next i
        ' Advances to the next existing gridline number by scanning YTori+1, YTori+2 and so on up
        ' to YSinCount, jumping back on the first one present with column 7 = 2. Gaps are skipped:
        ' starting at 1 with numbers 1, 2 and 4, it visits 2 and then 4. YTori grows on every
        ' jump, so the walk ends once no larger number exists.
        If YTori < YSinCount Then
            For j = 1 To YSinCount - YTori
                For i = 1 To SinCount
                    If SinData(i, 0) = 2 And SinData(i, 7) = 2 And YTori + j = SinData(i, 9) Then
                        YTori = SinData(i, 9)
                        GoTo jty1
                    End If
                Next i
            Next j
        End If

        '柱データ用
        For i = 1 To SinCount   '通り芯データ毎にループ
            ' Adds the column-1 position of each column 0 = 1 gridline with column 7 = 2, so grid
            ' positions appear even where no element lies on a crossing gridline.
            If SinData(i, 0) = 1 And SinData(i, 7) = 2 Then
                x1 = 0
                For j = 0 To ListBox1.Items.Count - 1
                    If (Val(ListBox1.Items(j).ToString) - 500000) / 10 >= SinData(i, 1) - SakuzuGosa And (Val(ListBox1.Items(j).ToString) - 500000) / 10 <= SinData(i, 1) + SakuzuGosa Then
                        x1 = 1
                    End If
                Next j
                If x1 = 0 Then
                    ListBox1.Items.Add(SinData(i, 1) * 10 + 500000)
                End If
            End If
        Next i

        'X軸データおよび第２表の縦軸についても同様の処理を行う
        '第１表の横の通り芯の座標（基準階）
        JikuHyoji = 2
        '色が黒となっている通り芯の座標（基準階）を抽出し存在する通り芯データの中から最も左のものを選択する
        XTori = 0
        ' The same minimum search for column 0 = 1 rows gives the starting XTori.
        For i = 1 To SinCount
            If SinData(i, 0) = 1 And SinData(i, 7) = 2 Then
                If XTori = 0 Then
                    XTori = SinData(i, 9)
                ElseIf XTori > SinData(i, 9) Then
                    XTori = SinData(i, 9)
                End If
            End If
        Next i
' Mirrors the jty1 pass: elements whose column 1 lies within SakuzuGosa of a column 0 = 1
' gridline's position contribute their column-2 position to ListBox2. JikuHyoji was just set to 2,
' so its test always passes here.
jty2:
        For i = 1 To SinCount
            If JikuHyoji = 2 And SinData(i, 0) = 1 And SinData(i, 9) = XTori Then
                For n = 1 To LineCount
                    If CadData(n, 0) = 4 Or CadData(n, 0) = 41 Or CadData(n, 0) = 6 Then
                        If CadData(n, 1) >= SinData(i, 1) - SakuzuGosa And CadData(n, 1) <= SinData(i, 1) + SakuzuGosa Then
                            y1 = 0
                            For j = 0 To ListBox2.Items.Count - 1
                                If (Val(ListBox2.Items(j).ToString) - 500000) / 10 >= CadData(n, 2) - SakuzuGosa And (Val(ListBox2.Items(j).ToString) - 500000) / 10 <= CadData(n, 2) + SakuzuGosa Then
                                    y1 = 1
                                End If
                            Next j
                            If y1 = 0 Then
                                ListBox2.Items.Add(CadData(n, 2) * 10 + 500000)
                            End If
                        End If
                        ' Second endpoint of types 4 and 41, using columns 3 and 4, with the same
                        ' duplicate test against ListBox2.
                        If (CadData(n, 0) = 4 Or CadData(n, 0) = 41) And CadData(n, 3) >= SinData(i, 1) - SakuzuGosa And CadData(n, 3) <= SinData(i, 1) + SakuzuGosa Then
                            y1 = 0
                            For j = 0 To ListBox2.Items.Count - 1
                                If (Val(ListBox2.Items(j).ToString) - 500000) / 10 >= CadData(n, 4) - SakuzuGosa And (Val(ListBox2.Items(j).ToString) - 500000) / 10 <= CadData(n, 4) + SakuzuGosa Then
                                    y1 = 1
                                End If
                            Next j
                            If y1 = 0 Then
                                ListBox2.Items.Add(CadData(n, 4) * 10 + 500000)
                            End If
                        End If
                    End If
                Next n
            End If
        Next i
        ' The same ascending walk as after jty1, applied to XTori and XSinCount.
        If XTori < XSinCount Then
            For j = 1 To XSinCount - XTori
                For i = 1 To SinCount
                    If SinData(i, 0) = 1 And SinData(i, 7) = 2 And XTori + j = SinData(i, 9) Then
                        XTori = SinData(i, 9)
                        GoTo jty2
                    End If
                Next i
            Next j
        End If

        For i = 1 To SinCount   '通り芯データ毎にループ
            ' Adds the column-2 positions of the column 0 = 2 gridlines with column 7 = 2 to
            ' ListBox2, using the same tolerance duplicate test.
            If JikuHyoji = 2 And SinData(i, 0) = 2 And SinData(i, 7) = 2 Then
                y1 = 0
                For j = 0 To ListBox2.Items.Count - 1
                    If (Val(ListBox2.Items(j).ToString) - 500000) / 10 >= SinData(i, 2) - SakuzuGosa And (Val(ListBox2.Items(j).ToString) - 500000) / 10 <= SinData(i, 2) + SakuzuGosa Then
                        y1 = 1
                    End If
                Next j
                If y1 = 0 Then
                    ListBox2.Items.Add(SinData(i, 2) * 10 + 500000)
                End If
            End If
        Next i
        '斜め通り芯も取得
        If NanameSinCount <> 0 Then
            ' Diagonal gridlines store two points, one in columns 1–2 and one in columns 3–4. An
            ' element point near such a line contributes both of its coordinates, one to each
            ' list.
            For i = 1 To NanameSinCount
                If NanameSinData(i, 0) = 3 Then
                    ' Kind 3 is measured along column 1, and Naname is the slope
                    ' (col4-col2)/(col3-col1). For example, ends (0,0) and (1000,500) give 0.5.
                    ' The range test that follows treats column 1 as the lower end, widened by
                    ' SakuzuGosa.
                    Naname = (NanameSinData(i, 4) - NanameSinData(i, 2)) / (NanameSinData(i, 3) - NanameSinData(i, 1))
                    For n = 1 To LineCount  '柱または線分データ毎にループ
                        '座標が「通り芯座標-（SakuzuGosa）≦　柱または線分座標　≦「通り芯座標+（SakuzuGosa）」にあり、かつ、第一表の横軸ListBox1に座標が存在しないものを表示位置ListBox1に入力する
                        If (CadData(n, 0) = 4 Or CadData(n, 0) = 41 Or CadData(n, 0) = 6) And CadData(n, 1) >= NanameSinData(i, 1) - SakuzuGosa And CadData(n, 1) <= NanameSinData(i, 3) + SakuzuGosa Then
                            ' Within that range, the point's column-2 value must be within
                            ' SakuzuGosa of the line's value at its column-1 position. With slope
                            ' 0.5 from (0,0) and x = 400, the expected value is 200, so
                            ' 200±SakuzuGosa passes.
                            If CadData(n, 2) >= ((CadData(n, 1) - NanameSinData(i, 1)) * Naname + NanameSinData(i, 2)) - SakuzuGosa And CadData(n, 2) <= ((CadData(n, 1) - NanameSinData(i, 1)) * Naname + NanameSinData(i, 2)) + SakuzuGosa Then
                                x1 = 0
                                For j = 0 To ListBox1.Items.Count - 1
                                    If (Val(ListBox1.Items(j).ToString) - 500000) / 10 >= CadData(n, 1) - SakuzuGosa And (Val(ListBox1.Items(j).ToString) - 500000) / 10 <= CadData(n, 1) + SakuzuGosa Then
                                        x1 = 1
                                    End If
                                Next j
                                ' Each list runs its own duplicate test, so a point can add an
                                ' entry to one list but not the other.
                                If x1 = 0 Then
                                    ListBox1.Items.Add(CadData(n, 1) * 10 + 500000)
                                End If
                                y1 = 0
                                For j = 0 To ListBox2.Items.Count - 1
                                    If (Val(ListBox2.Items(j).ToString) - 500000) / 10 >= CadData(n, 2) - SakuzuGosa And (Val(ListBox2.Items(j).ToString) - 500000) / 10 <= CadData(n, 2) + SakuzuGosa Then
                                        y1 = 1
                                    End If
                                Next j
                                If y1 = 0 Then
                                    ListBox2.Items.Add(CadData(n, 2) * 10 + 500000)
                                End If
                            End If
                        End If
                        ' Applies the same diagonal test to the second endpoint of types 4 and 41,
                        ' using columns 3 and 4.
                        If (CadData(n, 0) = 4 Or CadData(n, 0) = 41) And CadData(n, 3) >= NanameSinData(i, 1) - SakuzuGosa And CadData(n, 3) <= NanameSinData(i, 3) + SakuzuGosa Then
                            If CadData(n, 4) >= ((CadData(n, 3) - NanameSinData(i, 1)) * Naname + NanameSinData(i, 2)) - SakuzuGosa And CadData(n, 4) <= ((CadData(n, 3) - NanameSinData(i, 1)) * Naname + NanameSinData(i, 2)) + SakuzuGosa Then
                                x1 = 0
                                For j = 0 To ListBox1.Items.Count - 1
                                    If (Val(ListBox1.Items(j).ToString) - 500000) / 10 >= CadData(n, 3) - SakuzuGosa And (Val(ListBox1.Items(j).ToString) - 500000) / 10 <= CadData(n, 3) + SakuzuGosa Then
                                        x1 = 1
                                    End If
                                Next j
                                If x1 = 0 Then
                                    ListBox1.Items.Add(CadData(n, 3) * 10 + 500000)
                                End If
                                y1 = 0
                                For j = 0 To ListBox2.Items.Count - 1
                                    If (Val(ListBox2.Items(j).ToString) - 500000) / 10 >= CadData(n, 4) - SakuzuGosa And (Val(ListBox2.Items(j).ToString) - 500000) / 10 <= CadData(n, 4) + SakuzuGosa Then
                                        y1 = 1
                                    End If
                                Next j
                                If y1 = 0 Then
                                    ListBox2.Items.Add(CadData(n, 4) * 10 + 500000)
                                End If
                            End If
                        End If
                    Next n
                ElseIf NanameSinData(i, 0) = 4 Then
                    ' Kind 4 swaps the roles: the line is measured along column 2, and Naname is
                    ' the inverse slope (col3-col1)/(col4-col2). The range test requires column 4
                    ' to be the upper end.
                    Naname = (NanameSinData(i, 3) - NanameSinData(i, 1)) / (NanameSinData(i, 4) - NanameSinData(i, 2))
                    For n = 1 To LineCount  '柱または線分データ毎にループ
                        '座標が「通り芯座標-（SakuzuGosa）≦　柱または線分座標　≦「通り芯座標+（SakuzuGosa）」にあり、かつ、第一表の横軸ListBox1に座標が存在しないものを表示位置ListBox1に入力する
                        If (CadData(n, 0) = 4 Or CadData(n, 0) = 41 Or CadData(n, 0) = 6) And CadData(n, 2) >= NanameSinData(i, 2) - SakuzuGosa And CadData(n, 2) <= NanameSinData(i, 4) + SakuzuGosa Then
                            ' Expected column-1 value at the point's column-2 value. For example,
                            ' ends (0,0) and (200,1000) give Naname 0.2, so at column 2 = 500 the
                            ' point must sit at 100±SakuzuGosa.
                            If CadData(n, 1) >= ((CadData(n, 2) - NanameSinData(i, 2)) * Naname + NanameSinData(i, 1)) - SakuzuGosa And CadData(n, 1) <= ((CadData(n, 2) - NanameSinData(i, 2)) * Naname + NanameSinData(i, 1)) + SakuzuGosa Then
                                x1 = 0
                                For j = 0 To ListBox1.Items.Count - 1
                                    If (Val(ListBox1.Items(j).ToString) - 500000) / 10 >= CadData(n, 1) - SakuzuGosa And (Val(ListBox1.Items(j).ToString) - 500000) / 10 <= CadData(n, 1) + SakuzuGosa Then
                                        x1 = 1
                                    End If
                                Next j
                                If x1 = 0 Then
                                    ListBox1.Items.Add(CadData(n, 1) * 10 + 500000)
                                End If
                                y1 = 0
                                For j = 0 To ListBox2.Items.Count - 1
                                    If (Val(ListBox2.Items(j).ToString) - 500000) / 10 >= CadData(n, 2) - SakuzuGosa And (Val(ListBox2.Items(j).ToString) - 500000) / 10 <= CadData(n, 2) + SakuzuGosa Then
                                        y1 = 1
                                    End If
                                Next j
                                If y1 = 0 Then
                                    ListBox2.Items.Add(CadData(n, 2) * 10 + 500000)
                                End If
                            End If
                        End If
                        ' Applies the kind-4 test to the second endpoint of types 4 and 41.
                        If (CadData(n, 0) = 4 Or CadData(n, 0) = 41) And CadData(n, 4) >= NanameSinData(i, 2) - SakuzuGosa And CadData(n, 4) <= NanameSinData(i, 4) + SakuzuGosa Then
                            If CadData(n, 3) >= ((CadData(n, 4) - NanameSinData(i, 2)) * Naname + NanameSinData(i, 1)) - SakuzuGosa And CadData(n, 3) <= ((CadData(n, 4) - NanameSinData(i, 2)) * Naname + NanameSinData(i, 1)) + SakuzuGosa Then
                                x1 = 0
                                For j = 0 To ListBox1.Items.Count - 1
                                    If (Val(ListBox1.Items(j).ToString) - 500000) / 10 >= CadData(n, 3) - SakuzuGosa And (Val(ListBox1.Items(j).ToString) - 500000) / 10 <= CadData(n, 3) + SakuzuGosa Then
                                        x1 = 1
                                    End If
                                Next j
                                If x1 = 0 Then
                                    ListBox1.Items.Add(CadData(n, 3) * 10 + 500000)
                                End If
                                y1 = 0
                                For j = 0 To ListBox2.Items.Count - 1
                                    If (Val(ListBox2.Items(j).ToString) - 500000) / 10 >= CadData(n, 4) - SakuzuGosa And (Val(ListBox2.Items(j).ToString) - 500000) / 10 <= CadData(n, 4) + SakuzuGosa Then
                                        y1 = 1
                                    End If
                                Next j
                                If y1 = 0 Then
                                    ListBox2.Items.Add(CadData(n, 4) * 10 + 500000)
                                End If
                            End If
                        End If
                    Next n
                End If
            Next i
        End If

        ' Only the first 50 ListBox1 entries, in list order, become row headers. They start at row
        ' 2 of each of the four tables, with the decoded position in column 0 and the label in
        ' column 1.
        SetugoTenX = ListBox1.Items.Count
        If SetugoTenX > 50 Then
            SetugoTenX = 50
        End If
        For i = 0 To SetugoTenX - 1
            SetugoKekka1(i + 2, 0) = (Val(ListBox1.Items(i).ToString) - 500000) / 10
            SetugoKekka2(i + 2, 0) = (Val(ListBox1.Items(i).ToString) - 500000) / 10
            Hyo3Kekka1(i + 2, 0) = (Val(ListBox1.Items(i).ToString) - 500000) / 10
            Hyo3Kekka2(i + 2, 0) = (Val(ListBox1.Items(i).ToString) - 500000) / 10
            ' A column 0 = 1 gridline within tolerance labels the row as "X" plus its column-9
            ' number. If several match, the last one in SinData wins; a row with no match keeps
            ' whatever label it already held.
            For k = 1 To SinCount
                If SinData(k, 0) = 1 And SinData(k, 1) >= (Val(ListBox1.Items(i).ToString) - 500000) / 10 - SakuzuGosa And SinData(k, 1) <= (Val(ListBox1.Items(i).ToString) - 500000) / 10 + SakuzuGosa Then
                    SetugoKekka1(i + 2, 1) = "X" & SinData(k, 9)
                    SetugoKekka2(i + 2, 1) = "X" & SinData(k, 9)
                    Hyo3Kekka1(i + 2, 1) = "X" & SinData(k, 9)
                    Hyo3Kekka2(i + 2, 1) = "X" & SinData(k, 9)
                End If
            Next k
        Next i
        ' Rows SetugoTenX+2 through 52 receive the filler 999999. For example, 3 positions fill
        ' rows 2–4 with coordinates and rows 5–52 with 999999; the cell search below also compares
        ' against these fillers.
        For i = SetugoTenX To 50
            SetugoKekka1(i + 2, 0) = 999999
            SetugoKekka2(i + 2, 0) = 999999
            Hyo3Kekka1(i + 2, 0) = 999999
            Hyo3Kekka2(i + 2, 0) = 999999
        Next i

        ' Column headers go in row 0 from column 2 onward, and labels go in row 1 as "Y" plus the
        ' gridline number.
        SetugoTenY = ListBox2.Items.Count
        If SetugoTenY > 50 Then
            SetugoTenY = 50
        End If
        For i = 0 To SetugoTenY - 1
            ' ListBox2 is read from its end backwards, so the first header is its last entry. With
            ' 60 entries, i = 0 to 49 take entries 59 down to 10.
            SetugoKekka1(0, i + 2) = (Val(ListBox2.Items(ListBox2.Items.Count - 1 - i).ToString) - 500000) / 10
            SetugoKekka2(0, i + 2) = (Val(ListBox2.Items(ListBox2.Items.Count - 1 - i).ToString) - 500000) / 10
            Hyo3Kekka1(0, i + 2) = (Val(ListBox2.Items(ListBox2.Items.Count - 1 - i).ToString) - 500000) / 10
            Hyo3Kekka2(0, i + 2) = (Val(ListBox2.Items(ListBox2.Items.Count - 1 - i).ToString) - 500000) / 10
            For k = 1 To SinCount
                If SinData(k, 0) = 2 And SinData(k, 2) >= (Val(ListBox2.Items(ListBox2.Items.Count - 1 - i).ToString) - 500000) / 10 - SakuzuGosa And SinData(k, 2) <= (Val(ListBox2.Items(ListBox2.Items.Count - 1 - i).ToString) - 500000) / 10 + SakuzuGosa Then
                    SetugoKekka1(1, i + 2) = "Y" & SinData(k, 9)
                    SetugoKekka2(1, i + 2) = "Y" & SinData(k, 9)
                    Hyo3Kekka1(1, i + 2) = "Y" & SinData(k, 9)
                    Hyo3Kekka2(1, i + 2) = "Y" & SinData(k, 9)
                End If
            Next k
        Next i
        For i = SetugoTenY To 50
            SetugoKekka1(0, i + 2) = 999999
            SetugoKekka2(0, i + 2) = 999999
            Hyo3Kekka1(0, i + 2) = 999999
            Hyo3Kekka2(0, i + 2) = 999999
        Next i
        '表の最大項目数
        HyoList1Count = SetugoTenX
        ' Records the number of filled header slots on each axis, at most 50 each.
        HyoList2Count = SetugoTenY
        ''''''柱線分情報の取得''''''''''
        For i = 1 To LineCount
            ' A type 8 point is placed in a cell by matching its column 1 against the row headers
            ' and its column 2 against the column headers of SetugoKekka1. Cell indices are
            ' 1-based, so header slot j+2 maps to cell j+1.
            If CadData(i, 0) = 8 Then
                tx1 = 0
                tx2 = 0
                ' All 50 slots are scanned, including fillers, and the scan stops once both axes
                ' have matched. Until then a later match overwrites an earlier one: if column 1
                ' matches at j = 2 and j = 4, and column 2 first matches at j = 6, the cell is (5,
                ' 7).
                For j = 0 To 49

                    If (CadData(i, 1) >= Val(SetugoKekka1(j + 2, 0)) - SakuzuGosa And CadData(i, 1) <= Val(SetugoKekka1(j + 2, 0)) + SakuzuGosa) Then
                        x2 = j + 1
                        tx1 = 1
                    End If

                    If (CadData(i, 2) >= Val(SetugoKekka1(0, j + 2)) - SakuzuGosa And CadData(i, 2) <= Val(SetugoKekka1(0, j + 2)) + SakuzuGosa) Then
                        y2 = j + 1
                        tx2 = 1
                    End If

                    If tx1 = 1 And tx2 = 1 Then
                        Exit For
                    End If
                Next j
                ' A point that matches neither axis, or only one of them, is left unmarked.
                If tx1 = 1 And tx2 = 1 Then
                    ToshiHasira(x2, y2) = "有"
                End If
            End If
        Next i
        For i = 1 To LineCount
            ' Type 9 uses the same cell lookup, and column 8 selects the table. A value of 1 marks
            ' SumiHashira1, 2 marks SumiHashira2, and any other value marks nothing.
            If CadData(i, 0) = 9 Then
                tx1 = 0
                tx2 = 0
                For j = 0 To 49

                    If (CadData(i, 1) >= Val(SetugoKekka1(j + 2, 0)) - SakuzuGosa And CadData(i, 1) <= Val(SetugoKekka1(j + 2, 0)) + SakuzuGosa) Then
                        x2 = j + 1
                        tx1 = 1
                    End If

                    If (CadData(i, 2) >= Val(SetugoKekka1(0, j + 2)) - SakuzuGosa And CadData(i, 2) <= Val(SetugoKekka1(0, j + 2)) + SakuzuGosa) Then
                        y2 = j + 1
                        tx2 = 1
                    End If
                    If tx1 = 1 And tx2 = 1 Then
                        Exit For
                    End If
                Next j
                If tx1 = 1 And tx2 = 1 Then
                    If CadData(i, 8) = 1 Then
                        SumiHashira1(x2, y2) = "有"
                    ElseIf CadData(i, 8) = 2 Then
                        SumiHashira2(x2, y2) = "有"
                    End If
                End If
            End If
        Next i
        For i = 1 To LineCount
            ' Type 400 uses the same lookup but copies its columns 10 and 11 into the cell instead
            ' of a mark, again split by column 8. A later element in the same cell overwrites an
            ' earlier one.
            If CadData(i, 0) = 400 Then
                tx1 = 0
                tx2 = 0
                For j = 0 To 49

                    If (CadData(i, 1) >= Val(SetugoKekka1(j + 2, 0)) - SakuzuGosa And CadData(i, 1) <= Val(SetugoKekka1(j + 2, 0)) + SakuzuGosa) Then
                        x2 = j + 1
                        tx1 = 1
                    End If

                    If (CadData(i, 2) >= Val(SetugoKekka1(0, j + 2)) - SakuzuGosa And CadData(i, 2) <= Val(SetugoKekka1(0, j + 2)) + SakuzuGosa) Then
                        y2 = j + 1
                        tx2 = 1
                    End If
                    If tx1 = 1 And tx2 = 1 Then
                        Exit For
                    End If
                Next j
                If tx1 = 1 And tx2 = 1 Then
                    If CadData(i, 8) = 1 Then
                        KanaNyuroku1(x2, y2) = CadData(i, 10)
                        NchiNyuroku1(x2, y2) = CadData(i, 11)
                    ElseIf CadData(i, 8) = 2 Then
                        KanaNyuroku2(x2, y2) = CadData(i, 10)
                        NchiNyuroku2(x2, y2) = CadData(i, 11)
                    End If
                End If
            End If
        Next i
    End Sub

End Class
