' Removes a picked CAD record, or the whole group it belongs to, from the CadData table according
' to the current input mode held in WorkSentakuSyile. The removed rows are moved into ItijiData or
' GoseiData. LineSarch first sets WorkLine to the nearest record. Column 0 of that row is a code
' that selects the branch, and column 9 is the key shared by the rows of one group; every row that
' is moved is zeroed in CadData. Unless the pick is cancelled with a beep, the routine ends with
' DataSeiri and sets TansenSakujoChk True. When nothing is picked, several floor-area searches are
' tried in turn, and if none of them yields data the buffers are cleared and TansenSakujoChk
' becomes False.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks
Imports VB = Microsoft.VisualBasic
Partial Public Class maincad
    Inherits System.Windows.Forms.Form
    '' Fplan編集ルーチン（ＣＡＤデータの座標は　ｘｍｍ　ｙｍｍ　）
    Dim GoseiDataCount As Integer

    Private Sub TansenSakujo()
        Dim i As Integer
        Dim j As Integer
        Dim s As Integer
        ' A holds a copy of the picked row, but only A(9), the group key, is ever compared. The
        ' other elements are copied and never read.
        Dim A(15) As Object
        Dim gc As Integer
        ''
        s = 0
        ''最近線分のサーチ
        LineSarch()
        ' A WorkLine of zero means LineSarch hit no record; otherwise it is a CadData row index.
        ' The scans below run over rows 1 to LineCount, so row 0 is never searched.
        If WorkLine <> 0 Then
            If WorkSentakuSyile = 1 Then '筋交い
                ' In mode 1 the picked row is moved into ItijiData row 1 whatever its column 0
                ' code is.
                For i = 0 To 15
                    ItijiData(1, i) = CadData(WorkLine, i)
                    CadData(WorkLine, i) = 0
                Next
                ItijiDataCount = 1
            ElseIf WorkSentakuSyile = 8 Then '
                ' Mode 8 accepts only column 0 code 14. Any other code clears WorkLine and exits
                ' with a beep before anything is moved, so CadData stays unchanged.
                If CadData(WorkLine, 0) <> 14 Then
                    WorkLine = 0  ''二重線以外は取消
                    Console.Beep() '警告音
                    Exit Sub
                End If
                GoseiDataCount = 0  ''合成データカウント初期化
                ' Clears every column of GoseiData rows 0 to 100, so rows left over from an
                ' earlier group cannot mix with the new one.
                For i = 0 To 100
                    For j = 0 To 15
                        GoseiData(i, j) = 0
                    Next
                Next
                A(9) = CadData(WorkLine, 9)
                gc = 0
                ' Example: if the picked row has column 9 = 7, each row with code 14 and column 9
                ' = 7, the picked row included, is copied in scan order to GoseiData rows 1, 2 and
                ' so on, then zeroed. gc ends at the number of rows moved.
                For i = 1 To LineCount
                    If CadData(i, 0) = 14 And CadData(i, 9) = A(9) Then
                        gc = gc + 1
                        For j = 0 To 15
                            GoseiData(gc, j) = CadData(i, j)
                            CadData(i, j) = 0
                        Next
                    End If
                Next
                GoseiDataCount = gc
                ' Once a group sits in GoseiData, the ToolStrip戻る button and its menu item are
                ' enabled.
                ToolStrip戻る.Enabled = True
                戻るToolStripMenuItem.Enabled = True
            ElseIf WorkSentakuSyile = 12 Then '意匠図線分
                ' Modes 12 and 13 run DataSeiri and exit right away, leaving WorkLine set, unlike
                ' the shared tail. A code other than 1 moves nothing, yet still reaches the tail,
                ' which sets TansenSakujoChk True.
                If CadData(WorkLine, 0) = 1 Then
                    For i = 0 To 15
                        ItijiData(1, i) = CadData(WorkLine, i)
                        CadData(WorkLine, i) = 0
                    Next
                    ItijiDataCount = 1
                    '' 表示データ整理
                    DataSeiri()
                    TansenSakujoChk = True
                    Exit Sub
                End If
            ElseIf WorkSentakuSyile = 13 Then '意匠図線分
                If CadData(WorkLine, 0) = 1 Then
                    For i = 0 To 15
                        ItijiData(1, i) = CadData(WorkLine, i)
                        CadData(WorkLine, i) = 0
                    Next
                    ItijiDataCount = 1
                    '' 表示データ整理
                    DataSeiri()
                    TansenSakujoChk = True
                    Exit Sub
                End If
            ElseIf WorkSentakuSyile = 9 Then '耐力壁入力
                ' Mode 9 moves the row only for code 1 or 41. Any other code falls through to the
                ' tail with no row moved.
                If CadData(WorkLine, 0) = 1 Or CadData(WorkLine, 0) = 41 Then
                    For i = 0 To 15
                        ItijiData(1, i) = CadData(WorkLine, i)
                        CadData(WorkLine, i) = 0
                    Next
                    ItijiDataCount = 1
                End If
            ElseIf WorkSentakuSyile = 11 Then '器具配置入力
                If CadData(WorkLine, 0) = 1 Then    '耐力壁
                    For i = 0 To 15
                        ItijiData(1, i) = CadData(WorkLine, i)
                        CadData(WorkLine, i) = 0
                    Next
                    ItijiDataCount = 1
                ElseIf CadData(WorkLine, 0) = 12 Then  '器具単体
                    ' Code 12 moves only the picked row, into GoseiData row 1. Only row 1 is
                    ' cleared here, and GoseiDataCount = 1 limits later use to that row.
                    GoseiDataCount = 0
                    For j = 0 To 15
                        GoseiData(1, j) = 0
                    Next
                    For i = 0 To 15
                        GoseiData(1, i) = CadData(WorkLine, i)
                        CadData(WorkLine, i) = 0
                    Next
                    GoseiDataCount = 1
                    ToolStrip戻る.Enabled = True
                    戻るToolStripMenuItem.Enabled = True
                ElseIf CadData(WorkLine, 0) = 13 Then   '器具付属
                    GoseiDataCount = 0
                    For i = 0 To 100
                        For j = 0 To 15
                            GoseiData(i, j) = 0
                        Next
                    Next
                    ' Code 13 uses the same group gathering as mode 8, but matches rows with code
                    ' 13 and the picked row's column 9 key.
                    A(9) = CadData(WorkLine, 9)
                    gc = 0
                    For i = 1 To LineCount
                        If CadData(i, 0) = 13 And CadData(i, 9) = A(9) Then
                            gc = gc + 1
                            For j = 0 To 15
                                GoseiData(gc, j) = CadData(i, j)
                                CadData(i, j) = 0
                            Next
                        End If
                    Next
                    GoseiDataCount = gc
                    ToolStrip戻る.Enabled = True
                    戻るToolStripMenuItem.Enabled = True
                Else
                    WorkLine = 0  ''取消
                    Console.Beep() '警告音
                    Exit Sub
                End If
            ElseIf WorkSentakuSyile = 0 Then 'スパン
                If CadData(WorkLine, 0) = 1 Then
                    For i = 0 To 15
                        ItijiData(1, i) = CadData(WorkLine, i)
                        CadData(WorkLine, i) = 0
                    Next
                    ItijiDataCount = 1
                ElseIf CadData(WorkLine, 0) = 2 Then    '直線
                    ' Every branch in modes 0, 6 and 10 that lifts a multi-row group clears
                    ' CheckＤＦ床面積 first.
                    CheckＤＦ床面積.Checked = False
                    For i = 0 To 15
                        A(i) = CadData(WorkLine, i)
                    Next
                    gc = 0
                    ' Collects at most four code-2 rows that share column 9. Exit For stops the
                    ' scan at the fourth match, so any later matching rows stay in CadData.
                    ' ItijiDataCount is assigned here only when that fourth match is reached.
                    For i = 1 To LineCount
                        If CadData(i, 0) = 2 And CadData(i, 9) = A(9) Then
                            gc = gc + 1
                            For j = 0 To 15
                                ItijiData(gc, j) = CadData(i, j)
                                CadData(i, j) = 0
                            Next
                            If gc = 4 Then
                                ItijiDataCount = 4
                                Exit For '2019/10/05追加
                            End If
                        End If
                    Next
                ElseIf CadData(WorkLine, 0) = 5 Then    '円弧
                    CheckＤＦ床面積.Checked = False
                    For i = 0 To 15
                        A(i) = CadData(WorkLine, i)
                    Next
                    gc = 0
                    ' Same gathering for code 5, with a limit of three rows. ItijiDataCount is set
                    ' to 3 only on the third match.
                    For i = 1 To LineCount
                        If CadData(i, 0) = 5 And CadData(i, 9) = A(9) Then
                            gc = gc + 1
                            For j = 0 To 15
                                ItijiData(gc, j) = CadData(i, j)
                                CadData(i, j) = 0
                            Next
                            If gc = 3 Then
                                ItijiDataCount = 3
                                Exit For '2019/10/05追加
                            End If
                        End If
                    Next
                ElseIf CadData(WorkLine, 0) = 500 Then  '多角形グループ
                    CheckＤＦ床面積.Checked = False
                    For i = 0 To 15
                        A(i) = CadData(WorkLine, i)
                    Next
                    gc = 0
                    ' Code 500 has no limit: every row of the group moves, and ItijiDataCount
                    ' takes the final gc.
                    For i = 1 To LineCount
                        If CadData(i, 0) = 500 And CadData(i, 9) = A(9) Then
                            gc = gc + 1
                            For j = 0 To 15
                                ItijiData(gc, j) = CadData(i, j)
                                CadData(i, j) = 0
                            Next
                        End If
                    Next
                    ItijiDataCount = gc '' 2019/09/30 1->gc
                Else
                    WorkLine = 0  ''取消
                    Console.Beep() '警告音
                    Exit Sub
                End If
            ElseIf WorkSentakuSyile = 6 Then '天井入力
                If CadData(WorkLine, 0) = 1 Then
                    For i = 0 To 15
                        ItijiData(1, i) = CadData(WorkLine, i)
                        CadData(WorkLine, i) = 0
                    Next
                    ItijiDataCount = 1
                ElseIf CadData(WorkLine, 0) = 10 Then    '多角形      
                    CheckＤＦ床面積.Checked = False
                    ' Radio小屋裏 requires VB.Val of column 15 to be 0, and Radio太陽Ｐ requires it to
                    ' be 1; any other value cancels with a beep. With neither radio checked, no
                    ' test is applied and the group is taken.
                    If Radio小屋裏.Checked Then
                        If VB.Val(CadData(WorkLine, 15)) <> 0 Then
                            WorkLine = 0  ''取消
                            Console.Beep() '警告音
                            Exit Sub
                        End If
                    ElseIf Radio太陽Ｐ.Checked Then
                        If VB.Val(CadData(WorkLine, 15)) = 1 Then
                            
                        Else
                            WorkLine = 0  ''取消
                            Console.Beep() '警告音
                            Exit Sub
                        End If
                    End If
                    For i = 0 To 15
                        A(i) = CadData(WorkLine, i)
                    Next
                    gc = 0
                    ' Like code 2, at most four code-10 rows of the group are moved.
                    For i = 1 To LineCount
                        If CadData(i, 0) = 10 And CadData(i, 9) = A(9) Then
                            gc = gc + 1
                            For j = 0 To 15
                                ItijiData(gc, j) = CadData(i, j)
                                CadData(i, j) = 0
                            Next
                            If gc = 4 Then
                                ItijiDataCount = 4
                                Exit For '2019/10/05追加
                            End If
                        End If
                    Next
                Else
                    WorkLine = 0  ''取消
                    Console.Beep() '警告音
                    Exit Sub
                End If
            ElseIf WorkSentakuSyile = 10 Then '天井いじり
                If CadData(WorkLine, 0) = 1 Then
                    For i = 0 To 15
                        ItijiData(1, i) = CadData(WorkLine, i)
                        CadData(WorkLine, i) = 0
                    Next
                    ItijiDataCount = 1
                ElseIf CadData(WorkLine, 0) = 21 Then    '多角形
                    CheckＤＦ床面積.Checked = False
                    For i = 0 To 15
                        A(i) = CadData(WorkLine, i)
                    Next
                    gc = 0
                    ' In mode 10, code 21 rows are gathered up to four per group and code 51 rows
                    ' up to three, using the same early exit.
                    For i = 1 To LineCount
                        If CadData(i, 0) = 21 And CadData(i, 9) = A(9) Then
                            gc = gc + 1
                            For j = 0 To 15
                                ItijiData(gc, j) = CadData(i, j)
                                CadData(i, j) = 0
                            Next
                            If gc = 4 Then
                                ItijiDataCount = 4
                                Exit For '2019/10/05追加
                            End If
                        End If
                    Next
                ElseIf CadData(WorkLine, 0) = 51 Then  '多角形
                    CheckＤＦ床面積.Checked = False
                    For i = 0 To 15
                        A(i) = CadData(WorkLine, i)
                    Next
                    gc = 0
                    For i = 1 To LineCount
                        If CadData(i, 0) = 51 And CadData(i, 9) = A(9) Then
                            gc = gc + 1
                            For j = 0 To 15
                                ItijiData(gc, j) = CadData(i, j)
                                CadData(i, j) = 0
                            Next
                            If gc = 3 Then
                                ItijiDataCount = 3
                                Exit For '2019/10/05追加
                            End If
                        End If
                    Next
                Else
                    WorkLine = 0  ''取消
                    Console.Beep() '警告音
                    Exit Sub
                End If
            End If

            ' Clears the selection after a successful pick, before DataSeiri runs over the
            ' modified CadData.
            WorkLine = 0

            '' 表示データ整理

            DataSeiri()
            TansenSakujoChk = True
        Else
            ' No record was hit. For modes 0, 6 and 10 with a nonzero Kaku4Count, YukaEriaSerch is
            ' tried and then YukaEriaSerch4. A nonzero ItijiDataCount afterward counts as a found
            ' area and ends the routine.
            If (WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 10) And Kaku4Count <> 0 Then
                ''床エリア選択
                YukaEriaSerch()
                If ItijiDataCount <> 0 Then
                    CheckＤＦ床面積.Checked = False
                    '' 表示データ整理
                    DataSeiri()
                    TansenSakujoChk = True
                    Exit Sub
                End If
                ''軸組からの床エリア
                YukaEriaSerch4()
                If ItijiDataCount <> 0 Then
                    CheckＤＦ床面積.Checked = False
                    '' 表示データ整理
                    DataSeiri()
                    TansenSakujoChk = True
                    Exit Sub
                End If
            End If
            ' For modes 0 and 10 with a nonzero Kaku3Count, Situmei2 is emptied before
            ' YukaEriaSerch1 runs, and the same ItijiDataCount test decides success.
            If (WorkSentakuSyile = 0 Or WorkSentakuSyile = 10) And Kaku3Count <> 0 Then
                Situmei2 = ""
                ''内法寸法からの床エリア
                YukaEriaSerch1()
                If ItijiDataCount <> 0 Then
                    CheckＤＦ床面積.Checked = False
                    '' 表示データ整理
                    DataSeiri()
                    TansenSakujoChk = True
                    Exit Sub
                End If
            End If

            If WorkSentakuSyile = 0 And TakakuYukaCount <> 0 Then
                ''
                多角形点内外()
                ' 多角形点内外 is relied on to leave the chosen row in WorkLine. Only a code 500 row
                ' continues: s takes its column 9 key, and every row of that group moves with no
                ' count limit.
                If WorkLine > 0 And CadData(WorkLine, 0) = 500 Then
                    ' Resets the count so the value left by the earlier failed searches is
                    ' replaced by this group's size.
                    ItijiDataCount = 0
                    gc = 0
                    s = CadData(WorkLine, 9)
                    For i = 1 To LineCount
                        If CadData(i, 9) = s And CadData(i, 0) = 500 Then
                            gc = gc + 1
                            For j = 0 To 15
                                ItijiData(gc, j) = CadData(i, j)
                                CadData(i, j) = 0
                            Next
                        End If
                    Next
                    ItijiDataCount = gc
                    If ItijiDataCount <> 0 Then
                        CheckＤＦ床面積.Checked = False
                        '' 表示データ整理
                        DataSeiri()
                        TansenSakujoChk = True
                        Exit Sub
                    End If
                End If
            End If

            ' Nothing was found. ItijiData row 1, the count and the flag are all reset, so callers
            ' see no pending data. Modes 12 and 13 fail silently, while the other modes beep.
            For i = 0 To 15
                ItijiData(1, i) = 0
            Next
            TansenSakujoChk = False
            ItijiDataCount = 0
            If WorkSentakuSyile = 12 Or WorkSentakuSyile = 13 Then
            Else
                Console.Beep() '警告音
            End If
        End If
    End Sub

End Class
