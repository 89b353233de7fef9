' Undoes the most recent input step on the form, choosing what to undo from HojoHensyu first and
' then from the WorkStyle and WorkSentakuSyile mode values. Most branches zero out trailing rows
' of the shared CadData table (16 columns per row), or rows of SinData, JusokuData or MensekiData,
' then call a compaction routine such as DataSeiri. Both the 戻る menu item and the toolbar button
' are disabled once no further step of the same kind lies above WorkLineCount (or DFSinCount for
' SinData). Point-list branches instead drop the last TakakuX/TakakuY point, redraw the remaining
' segments in red and reset ptStart and ptEnd for the next segment. Unless a branch exits early,
' GamenSaihyoji redraws the board at the end, and ItijiDataCount is cleared for every mode except
' WorkSentakuSyile 5.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '========================================
    '　　　【前に戻る】　   2016/04/04
    '========================================
    Private Sub 前に戻る()
        Dim i As Integer
        Dim j As Integer
        Dim Gx1, Gy1, Gx2, Gy2 As Integer
        Dim myPen As System.Drawing.Pen
        Dim QX1, QY1, QX2, QY2, QX3, QY3, QX4, QY4 As Integer
        Dim myPointF(3) As System.Drawing.Point
        Dim myPointC1(5) As System.Drawing.Point
        Dim KabeYama As Integer
        Dim XX1, XY1, XX2, XY2, DX1, DY1 As Integer
        Dim WX1, WY1, WX2, WY2 As Double
        Dim myBPoint(3) As System.Drawing.Point
        Dim SkipChk As Boolean

        ' This test comes before every WorkStyle test, so an auxiliary-line edit in progress is
        ' undone whatever the mode; TempCad読込 runs before TempCad削除 so the saved state is read
        ' before it is removed, which leaves nothing for a second press and is why both undo
        ' controls are disabled.
        If HojoHensyu > 0 Then      '補助線編集中であった
            TempCad読込()           '前の補助線の戻す
            TempCad削除()
            戻るToolStripMenuItem.Enabled = False  '戻る項目penabled
            ToolStrip戻る.Enabled = False          '戻るボタンenabled

        ElseIf (WorkStyle = 0 Or WorkStyle = 3 Or WorkStyle = 5 Or WorkStyle = 6 Or WorkStyle = 7 Or WorkStyle = 34) Then

            ' While CopyMoveChk is 1 the row WorkLine is overwritten with the 16 columns held in
            ' ItijiData row 1, and the type-based trimming of the last rows is skipped for this
            ' press.
            If CopyMoveChk = 1 Then      'コピー・移動フラグ
                For i = 0 To 15
                    CadData(WorkLine, i) = ItijiData(1, i)
                Next
                CopyMoveChk = 0               'リセット
                戻るToolStripMenuItem.Enabled = False  '戻る項目penabled
                ToolStrip戻る.Enabled = False          '戻るボタンenabled
            Else
                ' The type code in column 0 of the last row LineCount decides how many trailing
                ' rows form the step: type 1 is one row, types 4/41 and 500 look back
                ' WorkYukaLineCount rows, types 2/21/10 four rows, types 5/51 three rows, and
                ' types 11, 12 and 200 one row; within that window only rows of the matching types
                ' are zeroed.
                If CadData(LineCount, 0) = 1 Then '単線の編集
                    For i = 0 To 15
                        CadData(LineCount, i) = 0
                    Next
                    ' Example: with WorkLineCount 10 and LineCount 11, clearing row 11 leaves
                    ' nothing above row 10, so 10 >= 10 and both undo controls are disabled.
                    If WorkLineCount >= LineCount - 1 Then
                        戻るToolStripMenuItem.Enabled = False  '戻る項目penabled
                        ToolStrip戻る.Enabled = False          '戻るボタンenabled
                    End If
                    ' SkipChk records that the enable state has already been settled here, so the
                    ' check on row LineCount - 1 below is bypassed; types 11, 12 and 200 leave it
                    ' False and fall through to that check.
                    SkipChk = True
                ElseIf CadData(LineCount, 0) = 4 Or CadData(LineCount, 0) = 41 Then
                    ' Example: LineCount 20 and WorkYukaLineCount 4 inspect rows 20, 19, 18 and 17
                    ' and clear only those typed 4 or 41; rows of other types inside the window
                    ' keep their data.
                    For j = 0 To WorkYukaLineCount - 1
                        If CadData(LineCount - j, 0) = 4 Or CadData(LineCount - j, 0) = 41 Then '下がり壁のカット
                            For i = 0 To 15
                                CadData(LineCount - j, i) = 0
                            Next
                        End If
                    Next
                    ' The limit uses the same WorkYukaLineCount as the window above, so undo is
                    ' disabled when the whole window reaches down to WorkLineCount.
                    If WorkLineCount >= LineCount - WorkYukaLineCount Then
                        戻るToolStripMenuItem.Enabled = False  '戻る項目penabled
                        ToolStrip戻る.Enabled = False          '戻るボタンenabled
                    End If
                    SkipChk = True
                ElseIf CadData(LineCount, 0) = 2 Or CadData(LineCount, 0) = 21 Or CadData(LineCount, 0) = 10 Then '開口部のカット
                    ' j runs 0 to 3, covering rows LineCount down to LineCount - 3, and the test
                    ' below compares against LineCount - 4 to match that four-row window.
                    For j = 0 To 3
                        If CadData(LineCount - j, 0) = 2 Or CadData(LineCount - j, 0) = 21 Or CadData(LineCount - j, 0) = 10 Then
                            For i = 0 To 15
                                CadData(LineCount - j, i) = 0
                            Next
                        End If
                    Next
                    If WorkLineCount >= LineCount - 4 Then
                        戻るToolStripMenuItem.Enabled = False  '戻る項目penabled
                        ToolStrip戻る.Enabled = False          '戻るボタンenabled
                    End If
                    SkipChk = True
                ElseIf CadData(LineCount, 0) = 5 Or CadData(LineCount, 0) = 51 Then
                    ' Three-row window, rows LineCount down to LineCount - 2, matched by the
                    ' LineCount - 3 limit below.
                    For j = 0 To 2
                        If CadData(LineCount - j, 0) = 5 Or CadData(LineCount - j, 0) = 51 Then
                            For i = 0 To 15
                                CadData(LineCount - j, i) = 0
                            Next
                        End If
                    Next
                    If WorkLineCount >= LineCount - 3 Then
                        戻るToolStripMenuItem.Enabled = False  '戻る項目penabled
                        ToolStrip戻る.Enabled = False          '戻るボタンenabled
                    End If
                    SkipChk = True
                ElseIf CadData(LineCount, 0) = 500 Then 'パラベイ
                    ' Type 500 rows use the same WorkYukaLineCount window as types 4 and 41.
                    For j = 0 To WorkYukaLineCount - 1
                        If CadData(LineCount - j, 0) = 500 Then
                            For i = 0 To 15
                                CadData(LineCount - j, i) = 0
                            Next
                        End If
                    Next
                    If WorkLineCount >= LineCount - WorkYukaLineCount Then
                        戻るToolStripMenuItem.Enabled = False  '戻る項目penabled
                        ToolStrip戻る.Enabled = False          '戻るボタンenabled
                    End If
                    SkipChk = True
                ElseIf CadData(LineCount, 0) = 11 Then  '梁のカット
                    ' Types 11, 12 and 200 clear only the single last row and leave SkipChk False,
                    ' so whether undo stays enabled is decided by the row before it.
                    For i = 0 To 15
                        CadData(LineCount, i) = 0
                    Next
                ElseIf CadData(LineCount, 0) = 12 Then   'ブレースのカット
                    For i = 0 To 15
                        CadData(LineCount, i) = 0
                    Next
                ElseIf CadData(LineCount, 0) = 200 Then   '基礎の削除
                    For i = 0 To 15
                        CadData(LineCount, i) = 0
                    Next
                End If
            End If
            ' LineCount has not changed within this routine yet, so LineCount - 1 is the row
            ' before the one just cleared; undo stays enabled only if that row is of type 1, 4,
            ' 41, 12, 200 or 11 and lies above WorkLineCount, otherwise both controls are
            ' disabled.
            If SkipChk Then
            ElseIf (CadData(LineCount - 1, 0) = 1 Or CadData(LineCount - 1, 0) = 4 Or CadData(LineCount - 1, 0) = 41 Or
            CadData(LineCount - 1, 0) = 12 Or CadData(LineCount - 1, 0) = 200) And WorkLineCount < LineCount - 1 Then
            Else
                If CadData(LineCount - 1, 0) = 11 And WorkLineCount < LineCount - 1 Then
                Else
                    戻るToolStripMenuItem.Enabled = False          '戻るボタンenabled
                    ToolStrip戻る.Enabled = False
                End If
            End If
            ' The branches above only set cells to zero and never change LineCount themselves;
            ' DataSeiri is called afterwards for the rest.
            DataSeiri()

        ElseIf (WorkStyle >= 8 And WorkStyle <= 17) Or (WorkStyle >= 25 And WorkStyle <= 30) Or (WorkStyle >= 40 And WorkStyle <= 59) Then

            ' In these WorkStyle ranges only a trailing type 4 or 41 row is undone, one row per
            ' press; for any other last row nothing is cleared and DataSeiri is not called.
            If CadData(LineCount, 0) = 4 Or CadData(LineCount, 0) = 41 Then '下がり壁
                For i = 0 To 15
                    CadData(LineCount, i) = 0
                Next
                If WorkLineCount >= LineCount - 1 Then
                    戻るToolStripMenuItem.Enabled = False  '戻る項目penabled
                    ToolStrip戻る.Enabled = False          '戻るボタンenabled
                End If
                DataSeiri()
            End If

        ElseIf WorkStyle = 4 Then   '移動コピー貼付
            ' DataSeiri runs before the offset is reversed, and the pasted block is then taken as
            ' the last ItijiDataCount rows ending at LineCount.
            DataSeiri()
            If ItijiDataCount > 0 Then
                ' Example: LineCount 30 and ItijiDataCount 3 walk rows 30, 29 and 28, subtracting
                ' WX from columns 1 and 3 and WY from columns 2 and 4 of each.
                For i = LineCount To LineCount - ItijiDataCount + 1 Step -1
                    CadData(i, 1) = CadData(i, 1) - WX
                    CadData(i, 3) = CadData(i, 3) - WX
                    CadData(i, 2) = CadData(i, 2) - WY
                    CadData(i, 4) = CadData(i, 4) - WY
                    ' Only type 4 rows get the extra KabeBairituHyoji2 call, after their
                    ' coordinates have been shifted back and with KabeNumber set to the row index;
                    ' type 41 rows are shifted but get no such call.
                    If CadData(i, 0) = 4 Then '下がり壁ノーマルの場合

                        KabeNumber = i
                        Call KabeBairituHyoji2() '８角形算定

                    ElseIf CadData(i, 0) = 500 Then 'パラベイ
                        ' Type 500 rows also carry coordinates in columns 12 and 13, which receive
                        ' the same WX and WY offsets.
                        CadData(i, 12) = CadData(i, 12) - WX
                        CadData(i, 13) = CadData(i, 13) - WY
                    End If
                Next
            End If
            戻るToolStripMenuItem.Enabled = False  '戻る項目penabled
            ToolStrip戻る.Enabled = False          '戻るボタンenabled

        ElseIf WorkStyle = 19 Or WorkStyle = 20 Or WorkStyle = 23 Or WorkStyle = 24 Or WorkStyle = 200 Then  '建具配置、入力　

            ' Only the single last row is cleared, and only if its type is 6, 7, 8, 9 or 400; any
            ' other last row is left untouched.
            If CadData(LineCount, 0) = 6 Or
                CadData(LineCount, 0) = 7 Or
            CadData(LineCount, 0) = 8 Or
            CadData(LineCount, 0) = 9 Or
            CadData(LineCount, 0) = 400 Then
                For i = 0 To 15
                    CadData(LineCount, i) = 0
                Next
            End If

            ' Undo stays enabled when the preceding row is also of one of these types and lies
            ' above WorkLineCount, so repeated presses remove such rows one at a time.
            If (CadData(LineCount - 1, 0) = 6 Or
                CadData(LineCount - 1, 0) = 7 Or
                CadData(LineCount - 1, 0) = 8 Or
                CadData(LineCount - 1, 0) = 9 Or
                CadData(LineCount - 1, 0) = 400) And WorkLineCount < LineCount - 1 Then
            Else

                戻るToolStripMenuItem.Enabled = False          '戻るボタンenabled
                ToolStrip戻る.Enabled = False
            End If

            DataSeiri()

        ElseIf WorkSentakuSyile = 0 And WorkStyle = 31 Then

            ' While TakakuNyurokuChk is set, undo removes the last entered point of the
            ' TakakuX/TakakuY list instead of touching CadData.
            If TakakuNyurokuChk Then
                Dim iX(6) As Integer
                Dim Ix1, Iy1, Ix2, Iy2 As Integer
                Dim myPenT As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                myPenT.Width = 80
                ' With drawFlag False no segment is being drawn, so the pen is disposed and the
                ' routine returns with nothing changed.
                If drawFlag = False Then myPenT.Dispose() : Exit Sub
                ' TakakuCount is one past the last kept point: with TakakuCount 5 it drops to 4,
                ' segments 1-2 and 2-3 are redrawn and point 3 becomes the start of the next
                ' segment.
                If TakakuCount > 2 Then
                    ' The board is redrawn before the red segments are drawn with g, so the
                    ' segments are not painted over by the redraw.
                    GamenSaihyoji()
                    TakakuCount = TakakuCount - 1
                    For i = 1 To TakakuCount - 2
                        iX(1) = Int(TakakuX(i))
                        iX(2) = Int(TakakuY(i))
                        iX(3) = Int(TakakuX(i + 1))
                        iX(4) = Int(TakakuY(i + 1))
                        '赤line表示
                        g.DrawLine(myPenT, iX(1), iX(2), iX(3), iX(4))
                    Next i
                    myPenT.Dispose()

                    PX1 = TakakuX(TakakuCount - 1)
                    PY1 = TakakuY(TakakuCount - 1)
                    ' The last kept point is converted from model units back to board pixels: w
                    ' and h become the board size in model units and iX0, iY0 the model position
                    ' of the left and top edges shifted by the GentenX and GentenY fractions.
                    ' Example: board width 800, scaleFactor 0.5 and GentenX 0 give w 1600 and iX0
                    ' -800, so a point at X 200 gives ptStart.X (200 + 800) * 0.5 = 500.
                    w = Me.main_bord.Width    '画面の幅ピクセル数を取得
                    h = Me.main_bord.Height
                    w = Int(w / scaleFactor)
                    h = Int(h / scaleFactor)

                    Dim iX0, iY0 As Integer
                    '画面中心点の原点からの距離【ピクセルサイズ】
                    iX0 = Int(-w / 2 - (w * GentenX))
                    iY0 = Int(h / 2 + (h * GentenY))
                    '編集初画像表示、座標
                    ptStart.X = (TakakuX(TakakuCount - 1) - iX0) * scaleFactor
                    ' The Y difference is taken as iY0 minus the point, because the pixel Y axis
                    ' runs opposite to the model Y axis.
                    ptStart.Y = (iY0 - TakakuY(TakakuCount - 1)) * scaleFactor
                    drawFlag = True
                    ' ptEnd is moved to -500000, far outside the board, so the end point from
                    ' before the undo is not kept.
                    ptEnd.X = -500000
                    ptEnd.Y = -500000
                    Exit Sub
                Else
                    ' With two or fewer in TakakuCount the point entry is abandoned completely:
                    ' the count, drawFlag, Sankaku and TakakuNyurokuChk are reset and the routine
                    ' falls through to the final redraw.
                    TakakuCount = 0
                    drawFlag = False
                    Sankaku = 0
                    TakakuNyurokuChk = False
                    myPenT.Dispose()
                End If
            Else   '2016/02/29追加 高床入力

                ' Outside point entry the newest group is removed, but only when the last row
                ' belongs to it: every type 500 row whose column 9 equals TakakuYukaCount is
                ' cleared across the whole table, not only at its end, and the group counter is
                ' decremented.
                If (CadData(LineCount, 0) = 500 And CadData(LineCount, 9) = TakakuYukaCount) Then
                    For i = 1 To LineCount
                        If (CadData(i, 0) = 500 And CadData(i, 9) = TakakuYukaCount) Then
                            For j = 0 To 15
                                CadData(i, j) = 0
                            Next
                        End If
                    Next
                    TakakuYukaCount = TakakuYukaCount - 1
                End If

                DataSeiri()
                ' After DataSeiri, undo stays enabled only if the new last row is again type 500
                ' of the now current group number and lies above WorkLineCount.
                If (CadData(LineCount, 0) = 500 And CadData(LineCount, 9) = TakakuYukaCount) And WorkLineCount < LineCount Then
                Else
                    戻るToolStripMenuItem.Enabled = False          '戻るボタンenabled
                    ToolStrip戻る.Enabled = False
                End If
            End If

        ElseIf WorkSentakuSyile = 11 And WorkStyle = 31 Then

            ' Same point-list undo as the WorkSentakuSyile 0 branch; the difference is the group
            ' removal below, which works on type 13 rows numbered by YukaGoseiCount.
            If TakakuNyurokuChk Then
                Dim iX(6) As Integer
                Dim Ix1, Iy1, Ix2, Iy2 As Integer
                Dim myPenT As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                myPenT.Width = 80
                If drawFlag = False Then myPenT.Dispose() : Exit Sub
                If TakakuCount > 2 Then
                    GamenSaihyoji()
                    TakakuCount = TakakuCount - 1
                    For i = 1 To TakakuCount - 2
                        iX(1) = Int(TakakuX(i))
                        iX(2) = Int(TakakuY(i))
                        iX(3) = Int(TakakuX(i + 1))
                        iX(4) = Int(TakakuY(i + 1))
                        '赤line表示
                        g.DrawLine(myPenT, iX(1), iX(2), iX(3), iX(4))
                    Next i
                    myPenT.Dispose()

                    PX1 = TakakuX(TakakuCount - 1)
                    PY1 = TakakuY(TakakuCount - 1)
                    w = Me.main_bord.Width    '画面の幅ピクセル数を取得
                    h = Me.main_bord.Height
                    w = Int(w / scaleFactor)
                    h = Int(h / scaleFactor)

                    Dim iX0, iY0 As Integer
                    '画面中心点の原点からの距離【ピクセルサイズ】
                    iX0 = Int(-w / 2 - (w * GentenX))
                    iY0 = Int(h / 2 + (h * GentenY))
                    '編集初画像表示、座標
                    ptStart.X = (TakakuX(TakakuCount - 1) - iX0) * scaleFactor
                    ptStart.Y = (iY0 - TakakuY(TakakuCount - 1)) * scaleFactor
                    drawFlag = True
                    ptEnd.X = -500000
                    ptEnd.Y = -500000
                    Exit Sub
                Else
                    TakakuCount = 0
                    drawFlag = False
                    Sankaku = 0
                    TakakuNyurokuChk = False
                    myPenT.Dispose()
                End If
            Else   '2016/02/29追加 床配置
                ' Type 13 rows are grouped by YukaGoseiCount in column 9; all rows of the newest
                ' group are cleared wherever they sit, then the counter is decremented.
                If (CadData(LineCount, 0) = 13 And CadData(LineCount, 9) = YukaGoseiCount) Then
                    For i = 1 To LineCount
                        If (CadData(i, 0) = 13 And CadData(i, 9) = YukaGoseiCount) Then
                            For j = 0 To 15
                                CadData(i, j) = 0
                            Next
                        End If
                    Next
                    YukaGoseiCount = YukaGoseiCount - 1
                End If

                DataSeiri()
                If (CadData(LineCount, 0) = 13 And CadData(LineCount, 9) = YukaGoseiCount) And WorkLineCount < LineCount Then
                Else
                    戻るToolStripMenuItem.Enabled = False          '戻るボタンenabled
                    ToolStrip戻る.Enabled = False
                End If
            End If

        ElseIf WorkSentakuSyile = 11 And WorkStyle = 1 Then    '床組

            ' GoseiData rows 1 to GoseiDataCount are appended after LineCount; with more than one
            ' row they are stamped with a new YukaGoseiCount in column 9 so the group removal
            ' above can take them out together, while a single row is appended as it is without a
            ' new group number.
            If GoseiDataCount > 1 Then
                YukaGoseiCount = YukaGoseiCount + 1

                For i = 1 To GoseiDataCount
                    LineCount = LineCount + 1
                    For j = 0 To 15
                        CadData(LineCount, j) = GoseiData(i, j)
                    Next
                    CadData(LineCount, 9) = YukaGoseiCount
                Next i


            ElseIf GoseiDataCount = 1 Then
                LineCount = LineCount + 1
                For j = 0 To 15
                    CadData(LineCount, j) = GoseiData(1, j)
                Next
            End If

            GamenSaihyoji()
            戻るToolStripMenuItem.Enabled = False          '戻るボタンenabled
            ToolStrip戻る.Enabled = False


        ElseIf WorkSentakuSyile = 11 And WorkStyle = 110 Then    '耐力壁入力モードで三角形の戻る

            ' Besides the temp restore, column 7 of every type 13 row in the table is set to 28.
            If SankakuDataCount > 0 Then
                TempCad読込()             '前の補助線の戻す
                TempCad削除()
                For i = 1 To LineCount
                    If CadData(i, 0) = 13 Then
                        CadData(i, 7) = 28
                    End If
                Next i
                SankakuDataCount = 0
                戻るToolStripMenuItem.Enabled = False      '戻る項目penabled
                ToolStrip戻る.Enabled = False              '戻るボタンenabled
            End If

        ElseIf WorkSentakuSyile = 2 And (WorkStyle = 21 Or WorkStyle = 22) Then   '通り芯入力モードでの戻る

            ' Only SinData rows above DFSinCount can be undone; column 0 of the last row picks
            ' whether XSinCount (1) or YSinCount (2) is decremented before all 30 columns are
            ' cleared. Example: DFSinCount 4 and SinCount 5 leave SinCount 4 and disable both
            ' controls.
            If SinCount > DFSinCount Then
                If SinData(SinCount, 0) = 1 Then
                    XSinCount = XSinCount - 1
                ElseIf SinData(SinCount, 0) = 2 Then
                    YSinCount = YSinCount - 1
                End If

                For j = 0 To 29
                    SinData(SinCount, j) = 0
                Next j
                SinCount = SinCount - 1
                If SinCount = DFSinCount Then
                    ToolStrip戻る.Enabled = False          '戻るボタンenabled
                    戻るToolStripMenuItem.Enabled = False '戻る項目penabled
                End If
                ' ToriSinSeiri runs before the redraw here, and GamenSaihyoji is called again at
                ' the end of the routine.
                ToriSinSeiri()
                GamenSaihyoji()

            Else
                ToolStrip戻る.Enabled = False          '戻るボタンenabled
                戻るToolStripMenuItem.Enabled = False '戻る項目penabled
            End If


        ElseIf WorkSentakuSyile = 8 And (WorkStyle = 21 Or WorkStyle = 22) Then    '仮想線入力モードでの戻る


            ' Same point-list undo as above, except that Sankaku is also reset when only two
            ' entries remain after the decrement.
            If TakakuNyurokuChk Then '仮想線を作成中の場合
                Dim iX(6) As Integer
                Dim myPenT As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                myPenT.Width = 80
                If drawFlag = False Then myPenT.Dispose() : Exit Sub
                If TakakuCount > 2 Then
                    GamenSaihyoji()
                    TakakuCount = TakakuCount - 1
                    For i = 1 To TakakuCount - 2
                        iX(1) = Int(TakakuX(i))
                        iX(2) = Int(TakakuY(i))
                        iX(3) = Int(TakakuX(i + 1))
                        iX(4) = Int(TakakuY(i + 1))
                        '赤line表示
                        g.DrawLine(myPenT, iX(1), iX(2), iX(3), iX(4))
                    Next i
                    myPenT.Dispose()

                    PX1 = TakakuX(TakakuCount - 1)
                    PY1 = TakakuY(TakakuCount - 1)
                    w = Me.main_bord.Width    '画面の幅ピクセル数を取得
                    h = Me.main_bord.Height
                    w = Int(w / scaleFactor)
                    h = Int(h / scaleFactor)

                    Dim iX0, iY0 As Integer
                    '画面中心点の原点からの距離【ピクセルサイズ】
                    iX0 = Int(-w / 2 - (w * GentenX))
                    iY0 = Int(h / 2 + (h * GentenY))
                    '編集初画像表示、座標
                    ptStart.X = (TakakuX(TakakuCount - 1) - iX0) * scaleFactor
                    ptStart.Y = (iY0 - TakakuY(TakakuCount - 1)) * scaleFactor
                    drawFlag = True
                    ptEnd.X = -500000
                    ptEnd.Y = -500000
                    If TakakuCount = 2 Then
                        Sankaku = 0
                        Exit Sub
                    End If
                    Exit Sub
                Else
                    TakakuCount = 0
                    drawFlag = False
                    Sankaku = 0
                    TakakuNyurokuChk = False
                    myPenT.Dispose()
                End If
            Else

                ' Type 14 rows are grouped by YukaKukakuCount in column 9; the newest group is
                ' cleared only when the last row belongs to it.
                If (CadData(LineCount, 0) = 14 And CadData(LineCount, 9) = YukaKukakuCount) Then
                    For i = 1 To LineCount
                        If (CadData(i, 0) = 14 And CadData(i, 9) = YukaKukakuCount) Then
                            For j = 0 To 15
                                CadData(i, j) = 0
                            Next
                        End If
                    Next
                    YukaKukakuCount = YukaKukakuCount - 1
                End If
                DataSeiri()

                If (CadData(LineCount, 0) = 14 And CadData(LineCount, 9) = YukaKukakuCount) And WorkLineCount < LineCount Then
                Else
                    戻るToolStripMenuItem.Enabled = False         '戻る項目 enabled
                    ToolStrip戻る.Enabled = False                 '戻るボタンenabled
                End If
            End If


        ElseIf WorkSentakuSyile = 8 And WorkStyle = 1 Then     '床組

            ' YukaKukakuCount is incremented and every appended row is stamped with it even when
            ' GoseiDataCount is 1, unlike the WorkSentakuSyile 11 branch.
            YukaKukakuCount = YukaKukakuCount + 1

            For i = 1 To GoseiDataCount
                LineCount = LineCount + 1
                For j = 0 To 15
                    CadData(LineCount, j) = GoseiData(i, j)
                Next
                CadData(LineCount, 9) = YukaKukakuCount
            Next i

            GamenSaihyoji()
            戻るToolStripMenuItem.Enabled = False          '戻るボタンenabled
            ToolStrip戻る.Enabled = False

        ElseIf WorkSentakuSyile = 8 And WorkStyle = 110 Then    '耐力壁入力モードで三角形の戻る

            If SankakuDataCount > 0 Then
                TempCad読込()             '前の補助線の戻す
                TempCad削除()
                ' Column 6 of each type 14 row selects the column 7 value: 1 gives 44 and 2 gives
                ' 45; other values leave column 7 unchanged.
                For i = 1 To LineCount
                    If CadData(i, 0) = 14 And CadData(i, 6) = 1 Then
                        CadData(i, 7) = 44
                    ElseIf CadData(i, 0) = 14 And CadData(i, 6) = 2 Then
                        CadData(i, 7) = 45
                    End If

                Next i

                SankakuDataCount = 0

                戻るToolStripMenuItem.Enabled = False      '戻る項目penabled

                ToolStrip戻る.Enabled = False              '戻るボタンenabled

            End If

        ElseIf WorkSentakuSyile = 12 And WorkStyle = 1 Then  '面積表入力モードで

            ' Rows 1 to ItijiDataCount of ItijiData are appended to MensekiData, which is indexed
            ' from 0, starting at index MensekiCount; columns 8 and 9 are then overwritten with
            ' the new KobetuMensekiCount and 1. Example: MensekiCount 6 and ItijiDataCount 3 fill
            ' rows 6, 7 and 8 and leave MensekiCount 9.
            KobetuMensekiCount = KobetuMensekiCount + 1  '2017/06/10追加
            For i = 1 To ItijiDataCount
                For j = 0 To 9
                    MensekiData(MensekiCount - 1 + i, j) = ItijiData(i, j)
                Next
                '2017/06/10追加開始
                MensekiData(MensekiCount - 1 + i, 8) = KobetuMensekiCount
                MensekiData(MensekiCount - 1 + i, 9) = 1
                '2017/06/10追加終了
            Next

            MensekiCount = MensekiCount + ItijiDataCount
            ItijiDataCount = 0

            戻るToolStripMenuItem.Enabled = False    '戻る項目 enabled
            ToolStrip戻る.Enabled = False            '戻るボタンenabled

        ElseIf WorkSentakuSyile = 12 And (WorkStyle = 120 Or WorkStyle = 121 Or WorkStyle = 122 Or WorkStyle = 123) Then  '面積表入力モード

            ' Same point-list undo, drawn with a 120-wide pen instead of 80.
            If TakakuNyurokuChk Then
                Dim iX(6) As Integer
                Dim myPenT As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                myPenT.Width = 120
                If drawFlag = False Then myPenT.Dispose() : Exit Sub
                If TakakuCount > 2 Then
                    GamenSaihyoji()
                    TakakuCount = TakakuCount - 1
                    For i = 1 To TakakuCount - 2
                        iX(1) = Int(TakakuX(i))
                        iX(2) = Int(TakakuY(i))
                        iX(3) = Int(TakakuX(i + 1))
                        iX(4) = Int(TakakuY(i + 1))
                        '赤line表示
                        g.DrawLine(myPenT, iX(1), iX(2), iX(3), iX(4))
                    Next i
                    myPenT.Dispose()

                    PX1 = TakakuX(TakakuCount - 1)
                    PY1 = TakakuY(TakakuCount - 1)
                    w = Me.main_bord.Width    '画面の幅ピクセル数を取得
                    h = Me.main_bord.Height
                    w = Int(w / scaleFactor)
                    h = Int(h / scaleFactor)

                    Dim iX0, iY0 As Integer
                    '画面中心点の原点からの距離【ピクセルサイズ】
                    iX0 = Int(-w / 2 - (w * GentenX))
                    iY0 = Int(h / 2 + (h * GentenY))
                    '編集初画像表示、座標
                    ptStart.X = (TakakuX(TakakuCount - 1) - iX0) * scaleFactor
                    ptStart.Y = (iY0 - TakakuY(TakakuCount - 1)) * scaleFactor
                    drawFlag = True
                    ptEnd.X = -500000
                    ptEnd.Y = -500000
                    Exit Sub
                Else
                    TakakuCount = 0
                    drawFlag = False
                    Sankaku = 0
                    TakakuNyurokuChk = False
                    myPenT.Dispose()
                End If


            Else

                ' MensekiData starts at index 0, so its last row is MensekiCount - 1; the newest
                ' group is removed only when that row carries KobetuMensekiCount in column 8, and
                ' all rows with that number are cleared before ＤＡＴＡ整理 runs.
                If KobetuMensekiCount > 0 AndAlso MensekiData(MensekiCount - 1, 8) = KobetuMensekiCount Then
                    For i = 0 To MensekiCount - 1
                        If MensekiData(i, 8) = KobetuMensekiCount Then
                            For j = 0 To 9
                                MensekiData(i, j) = 0
                            Next j

                        End If
                    Next i
                    KobetuMensekiCount = KobetuMensekiCount - 1
                End If

                ＤＡＴＡ整理()
                If KobetuMensekiCount > 0 AndAlso MensekiData(MensekiCount - 1, 8) = KobetuMensekiCount Then
                Else

                    戻るToolStripMenuItem.Enabled = False    '戻る項目 enabled
                    ToolStrip戻る.Enabled = False            '戻るボタンenabled
                End If
            End If

            ' This branch redraws and returns here, so the final redraw and the ItijiDataCount
            ' reset at the end are not reached.
            GamenSaihyoji()

            Exit Sub

        ElseIf WorkSentakuSyile = 12 And WorkStyle = 110 Then    '耐力壁入力モードで三角形の戻る

            ' Only the temp restore is done here; no CadData columns are rewritten.
            If SankakuDataCount > 0 Then
                TempCad読込()             '前の補助線の戻す
                TempCad削除()
                SankakuDataCount = 0
                戻るToolStripMenuItem.Enabled = False      '戻る項目penabled
                ToolStrip戻る.Enabled = False              '戻るボタンenabled
            End If
        ElseIf WorkSentakuSyile = 5 And (WorkStyle = 21 Or WorkStyle = 22) Then   '2016/01/17追加　補助線入力モードでの戻る

            ' When WorkLineCount equals JusokuCount the point list is stepped back; otherwise the
            ' newest JusokuData group is removed.
            If WorkLineCount = JusokuCount Then '2016/02/26追加　１つ仮想線を入力後の戻る

                Dim iX(6) As Integer
                Dim Ix1, Iy1, Ix2, Iy2 As Integer
                Dim myPenT As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                myPenT.Width = 80
                If drawFlag = False Then myPenT.Dispose() : Exit Sub
                If TakakuCount > 2 Then
                    GamenSaihyoji()
                    TakakuCount = TakakuCount - 1
                    If TakakuCount > 2 Then
                        For i = 1 To TakakuCount - 2
                            iX(1) = Int(TakakuX(i))
                            iX(2) = Int(TakakuY(i))
                            iX(3) = Int(TakakuX(i + 1))
                            iX(4) = Int(TakakuY(i + 1))
                            '赤line表示
                            g.DrawLine(myPenT, iX(1), iX(2), iX(3), iX(4))
                        Next i
                    End If
                    myPenT.Dispose()
                    PX1 = TakakuX(TakakuCount - 1)
                    PY1 = TakakuY(TakakuCount - 1)

                    ' Here ptStart is taken from the pixel point stored in ptTakaku instead of
                    ' being recomputed from model coordinates.
                    ptStart = ptTakaku(TakakuCount - 1)

                    drawFlag = True
                    ptEnd.X = -500000
                    ptEnd.Y = -500000
                    If TakakuCount = 2 Then
                        Sankaku = 0
                        Exit Sub
                    End If
                    Exit Sub
                Else
                    ' With two or fewer points the entry is dropped, but TakakuNyurokuChk is left
                    ' as it is in this branch.
                    TakakuCount = 0
                    drawFlag = False
                    Sankaku = 0
                    myPenT.Dispose()
                End If
            Else
                Dim iDATACount As Integer
                iDATACount = 0                                  '仮想線データの数をカウント
                ' Rows whose column 8 equals Kaisu and column 9 equals JusokuKobetuCount are
                ' counted and their 11 columns cleared; JusokuCount is reduced by that count
                ' before JusokuDATAseiri runs.
                For i = 1 To JusokuCount
                    If JusokuData(i, 8) = Kaisu And JusokuData(i, 9) = JusokuKobetuCount Then
                        iDATACount = iDATACount + 1
                        For j = 0 To 10
                            JusokuData(i, j) = 0
                        Next
                    End If
                Next i
                JusokuCount = JusokuCount - iDATACount
                JusokuDATAseiri()
                If JusokuCount = 0 Then JusokuChk = False
                ' WorkLineCount is set to the new JusokuCount, so the next press in this mode
                ' takes the point-list path at the top of this branch.
                WorkLineCount = JusokuCount                     'ﾃﾞｰﾀ数をリセット
                戻るToolStripMenuItem.Enabled = False           '戻る項目 enabled
                ToolStrip戻る.Enabled = False                   '戻るボタンenabled
            End If
        ElseIf (WorkSentakuSyile = 0 Or WorkSentakuSyile = 1 Or WorkSentakuSyile = 9 Or WorkSentakuSyile = 10 Or WorkSentakuSyile = 3 Or WorkSentakuSyile = 4 Or WorkSentakuSyile = 6) And WorkStyle = 110 Then    '耐力壁入力モードで三角形の戻る

            ' Same temp restore as in the other WorkStyle 110 branches, without rewriting any
            ' CadData column.
            If SankakuDataCount > 0 Then
                TempCad読込()             '前の補助線の戻す
                TempCad削除()
                SankakuDataCount = 0
                戻るToolStripMenuItem.Enabled = False      '戻る項目penabled
                ToolStrip戻る.Enabled = False              '戻るボタンenabled
            End If

        End If

        ' Every branch that does not return early reaches this redraw.
        GamenSaihyoji()
        ' ItijiDataCount is kept only in WorkSentakuSyile 5 and cleared for every other mode.
        If WorkSentakuSyile = 5 Then

        Else
            ItijiDataCount = 0
        End If

    End Sub

End Class
