' Stores shapes typed in as numbers in the shared CadData table, one row per edge or wall line,
' and then redraws the screen and refreshes the totals. YukaKabeSutiNyuryoku chooses a path from
' WorkSentakuSyile. Modes 0, 6 and 10 turn a three- or four-corner shape into edge rows, grouped
' by Kaku3Count or Kaku4Count. Mode 1 adds one brace-wall row, and mode 9 adds one
' semi-bearing-wall row. Corners come either from SutiNyurokuZahyo or from the WWxx/WWyy box, and
' are offset by WX and WY; LineCount is the last used row and is capped at 1000. drawFlag is
' cleared for the whole run and set again on both ways out, so a call made while it is False does
' nothing.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------
    ' 床入力のサブルーチン

    Private Sub YukaKabeSutiNyuryoku() ' 壁線の情報を記録
        ' Loop counter over the three or four edges of a shape, and over the existing rows scanned
        ' in mode 9.
        Dim i As Integer
        ' Row index used when scanning CadData for the rows of a shape that must be blanked.
        Dim ii As Integer
        ' Column index from 0 to 15, used to zero every column of a blanked row.
        Dim ZZ As Integer
        ' WorkStyle number derived from the typed wall type and passed to both 壁倍率算定 and 筋かい種類算定.
        Dim Kabe As Integer
        ' Set once a duplicate check has run for the current shape, so that the later check in the
        ' four-corner path does not run a second time.
        Dim 面積集計訂正BOOL As Boolean = False

        ' While drawFlag is False the whole body is skipped. It is restored at the end of the
        ' method and also before the early exit in mode 9.
        If drawFlag = True Then
            drawFlag = False


            ' 初期作業
            PointStyleSelect()
            '-------------------------------
            ' 開口四角入力

            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 10 Then   ' 耐力壁入力
                ' A non-zero SutiNyurokuData(17) selects the path that reads corners from
                ' SutiNyurokuZahyo and copies items 17 to 19 into columns 11 to 13. In that array,
                ' row k is corner k, column 0 is its x and column 1 its y. A zero value selects
                ' the path that builds the shape from the WWxx1, WWxx2, WWyy1 and WWyy2 box
                ' instead.
                If SutiNyurokuData(17) <> 0 Then

                    ' 耐力壁入力

                    If WorkSentakuSyile = 0 And SutiNyurokuData(16) > 0 Then        ' 耐力壁開口で、補助入力

                        ' Each three-sided shape gets a new group number. Every edge row stores it
                        ' in column 9, so the whole shape can be found and blanked as one unit.
                        Kaku3Count = Kaku3Count + 1

                        ' SutiNyurokuData(16) picks which three of the four typed corners form the
                        ' triangle, walked as a closed loop: 1 uses corners 0, 1, 3; 2 uses 0, 2,
                        ' 3; 3 uses 0, 1, 2; and 4 uses 1, 2, 3.
                        For i = 1 To 3

                            If SutiNyurokuData(16) = 1 Then      ' Ｌ1形状

                                Select Case i

                                    Case 1
                                        ' Corner values are offsets, and adding WX and WY places
                                        ' them in the drawing. For example, WX of 1000 with corner
                                        ' 0 at x 910 gives wxx1 of 1910.
                                        wxx1 = WX + SutiNyurokuZahyo(0, 0)
                                        wxx2 = WX + SutiNyurokuZahyo(1, 0)
                                        wyy1 = WY + SutiNyurokuZahyo(0, 1)
                                        wyy2 = WY + SutiNyurokuZahyo(1, 1)

                                    Case 2
                                        wxx1 = WX + SutiNyurokuZahyo(1, 0)
                                        wxx2 = WX + SutiNyurokuZahyo(3, 0)
                                        wyy1 = WY + SutiNyurokuZahyo(1, 1)
                                        wyy2 = WY + SutiNyurokuZahyo(3, 1)

                                    Case 3
                                        wxx1 = WX + SutiNyurokuZahyo(3, 0)
                                        wxx2 = WX + SutiNyurokuZahyo(0, 0)
                                        wyy1 = WY + SutiNyurokuZahyo(3, 1)
                                        wyy2 = WY + SutiNyurokuZahyo(0, 1)
                                End Select
                            End If

                            If SutiNyurokuData(16) = 2 Then      ' L2形状

                                Select Case i

                                    Case 1
                                        wxx1 = WX + SutiNyurokuZahyo(0, 0)
                                        wxx2 = WX + SutiNyurokuZahyo(2, 0)
                                        wyy1 = WY + SutiNyurokuZahyo(0, 1)
                                        wyy2 = WY + SutiNyurokuZahyo(2, 1)

                                    Case 2
                                        wxx1 = WX + SutiNyurokuZahyo(2, 0)
                                        wxx2 = WX + SutiNyurokuZahyo(3, 0)
                                        wyy1 = WY + SutiNyurokuZahyo(2, 1)
                                        wyy2 = WY + SutiNyurokuZahyo(3, 1)

                                    Case 3
                                        wxx1 = WX + SutiNyurokuZahyo(3, 0)
                                        wxx2 = WX + SutiNyurokuZahyo(0, 0)
                                        wyy1 = WY + SutiNyurokuZahyo(3, 1)
                                        wyy2 = WY + SutiNyurokuZahyo(0, 1)
                                End Select
                            End If

                            If SutiNyurokuData(16) = 3 Then      ' 一ｗ1形状

                                Select Case i

                                    Case 1
                                        wxx1 = WX + SutiNyurokuZahyo(0, 0)
                                        wxx2 = WX + SutiNyurokuZahyo(1, 0)
                                        wyy1 = WY + SutiNyurokuZahyo(0, 1)
                                        wyy2 = WY + SutiNyurokuZahyo(1, 1)

                                    Case 2
                                        wxx1 = WX + SutiNyurokuZahyo(1, 0)
                                        wxx2 = WX + SutiNyurokuZahyo(2, 0)
                                        wyy1 = WY + SutiNyurokuZahyo(1, 1)
                                        wyy2 = WY + SutiNyurokuZahyo(2, 1)

                                    Case 3
                                        wxx1 = WX + SutiNyurokuZahyo(2, 0)
                                        wxx2 = WX + SutiNyurokuZahyo(0, 0)
                                        wyy1 = WY + SutiNyurokuZahyo(2, 1)
                                        wyy2 = WY + SutiNyurokuZahyo(0, 1)
                                End Select
                            End If

                            If SutiNyurokuData(16) = 4 Then      ' コの字　1形状

                                Select Case i

                                    Case 1
                                        wxx1 = WX + SutiNyurokuZahyo(1, 0)
                                        wxx2 = WX + SutiNyurokuZahyo(2, 0)
                                        wyy1 = WY + SutiNyurokuZahyo(1, 1)
                                        wyy2 = WY + SutiNyurokuZahyo(2, 1)

                                    Case 2
                                        wxx1 = WX + SutiNyurokuZahyo(2, 0)
                                        wxx2 = WX + SutiNyurokuZahyo(3, 0)
                                        wyy1 = WY + SutiNyurokuZahyo(2, 1)
                                        wyy2 = WY + SutiNyurokuZahyo(3, 1)

                                    Case 3
                                        wxx1 = WX + SutiNyurokuZahyo(3, 0)
                                        wxx2 = WX + SutiNyurokuZahyo(1, 0)
                                        wyy1 = WY + SutiNyurokuZahyo(3, 1)
                                        wyy2 = WY + SutiNyurokuZahyo(1, 1)
                                End Select
                            End If

                            ' Cleared for each edge, so that within the loop it only signals the
                            ' capacity stop; the duplicate check later reuses the same flag.
                            YukaJuhukuUMU = False

                            ' ＤＡＴＡの入力
                            If LineCount = 1000 Then
                                ' At 1000 rows the table is full. The flag is set and the loop
                                ' stops, which makes the wipe below remove the edges of this shape
                                ' already written.
                                MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                YukaJuhukuUMU = True
                                Exit For
                            End If

                            ' LineCount is the index of the last used row, so incrementing it
                            ' claims the next row; row numbers start at 1.
                            LineCount = LineCount + 1
                            ' Kind 5 marks a triangle edge. The wipe loop below finds these rows
                            ' by this kind together with column 9 (group) and column 8 (floor).
                            CadData(LineCount, 0) = 5
                            ' Each coordinate is cut to one decimal after 0.01 is added. For
                            ' example, 12.395 becomes 12.4 (123.95 + 0.1 = 124.05, cut to 124),
                            ' while 12.35 stays 12.3, so a value a hair below a tenth from
                            ' floating error still lands on that tenth.
                            CadData(LineCount, 1) = Int(wxx1 * 10 + 0.1) / 10
                            CadData(LineCount, 2) = Int(wyy1 * 10 + 0.1) / 10
                            CadData(LineCount, 3) = Int(wxx2 * 10 + 0.1) / 10
                            CadData(LineCount, 4) = Int(wyy2 * 10 + 0.1) / 10
                            ' Column 5 takes Situmei, and column 8 takes the floor Kaisu. Columns
                            ' 8 and 9 are the keys used to find this shape again.
                            CadData(LineCount, 5) = Situmei
                            CadData(LineCount, 6) = 1
                            CadData(LineCount, 7) = 7
                            CadData(LineCount, 8) = Kaisu
                            CadData(LineCount, 9) = Kaku3Count
                            CadData(LineCount, 10) = 8

                            CadData(LineCount, 11) = SutiNyurokuData(17)    ' %壁長さ
                            CadData(LineCount, 12) = SutiNyurokuData(18)    ' %壁幅
                            CadData(LineCount, 13) = SutiNyurokuData(19)    ' 負担面積

                            CadData(LineCount, 14) = SitumeiHyoji1
                            CadData(LineCount, 15) = YukaZokuSei

                        Next

                        ' ＤＡＴＡが許容値に達していない場合
                        If YukaJuhukuUMU = False Then
                            ' Reached only when all three edges were written without hitting the
                            ' row limit.
                            HozonCHK = True
                            If JuhukuUMUChk = True Then
                                ' YukaJuhukuCHK is called only when JuhukuUMUChk is on. Its
                                ' outcome is read back from YukaJuhukuUMU on the next lines.
                                YukaJuhukuCHK()
                            End If

                            ' 床面積集計訂正用BOOL
                            面積集計訂正BOOL = True

                            ' 床面積集計訂正文
                            If YukaJuhukuUMU = True Then
                                ' The default button is Yes. Yes leaves the flag set, so the new
                                ' rows are blanked below; No clears the flag and keeps the
                                ' overlapping shape.
                                If MessageBox.Show("床が重複しています。" & vbCr & vbCr & "今の入力を無効にしますか？", "床重複チェック", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                                    YukaJuhukuUMU = False
                                End If
                            End If
                        End If

                        ' The flag is True here either because the table filled up or because the
                        ' user chose to drop the duplicate. In both cases every kind 5 row with
                        ' this group number on this floor is zeroed.
                        If YukaJuhukuUMU = True Then
                            For ii = 1 To LineCount
                                If CadData(ii, 0) = 5 And CadData(ii, 9) = Kaku3Count And CadData(ii, 8) = Kaisu Then
                                    ' All 16 columns are zeroed, and DataSeiri is called only
                                    ' after every matching row has been blanked.
                                    For ZZ = 0 To 15
                                        CadData(ii, ZZ) = 0
                                    Next
                                End If
                            Next

                            ' Cleared so the flag does not carry over into later checks or the
                            ' next input.
                            YukaJuhukuUMU = False

                            DataSeiri()
                        End If

                    Else     ' 開口でない場合

                        ' Four-sided shapes use their own group counter, separate from the
                        ' triangle counter, and it is stored in column 9 of each edge row.
                        Kaku4Count = Kaku4Count + 1


                        ' The corners are walked 0→1→2→3→0, so the rows form a closed outline in
                        ' corner order. For example, corners (0,0), (910,0), (910,910) and (0,910)
                        ' give edges along the bottom, the right side, the top and the left side.
                        For i = 1 To 4

                            Select Case i

                                Case 1
                                    wxx1 = WX + SutiNyurokuZahyo(0, 0)
                                    wxx2 = WX + SutiNyurokuZahyo(1, 0)
                                    wyy1 = WY + SutiNyurokuZahyo(0, 1)
                                    wyy2 = WY + SutiNyurokuZahyo(1, 1)

                                Case 2
                                    wxx1 = WX + SutiNyurokuZahyo(1, 0)
                                    wxx2 = WX + SutiNyurokuZahyo(2, 0)
                                    wyy1 = WY + SutiNyurokuZahyo(1, 1)
                                    wyy2 = WY + SutiNyurokuZahyo(2, 1)

                                Case 3
                                    wxx1 = WX + SutiNyurokuZahyo(2, 0)
                                    wxx2 = WX + SutiNyurokuZahyo(3, 0)
                                    wyy1 = WY + SutiNyurokuZahyo(2, 1)
                                    wyy2 = WY + SutiNyurokuZahyo(3, 1)

                                Case 4
                                    wxx1 = WX + SutiNyurokuZahyo(3, 0)
                                    wxx2 = WX + SutiNyurokuZahyo(0, 0)
                                    wyy1 = WY + SutiNyurokuZahyo(3, 1)
                                    wyy2 = WY + SutiNyurokuZahyo(0, 1)

                            End Select

                            ' Cleared per edge so that, inside the loop, a True value means only
                            ' that the row limit was reached.
                            YukaJuhukuUMU = False

                            ' ＤＡＴＡの入力
                            If LineCount = 1000 Then
                                ' Hitting 1000 rows stops the loop and flags the shape, so the
                                ' edges already written are blanked below.
                                MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                YukaJuhukuUMU = True
                                Exit For
                            End If

                            ' Claims the next row; the kind written into column 0 depends on the
                            ' mode.
                            LineCount = LineCount + 1


                            ' 耐力壁の場合
                            If WorkSentakuSyile = 0 Then

                                ' Mode 0 writes kind 2 rows with Situmei in column 5 and 8 in
                                ' column 10, and copies items 17 to 19 into columns 11 to 13.
                                CadData(LineCount, 0) = 2
                                CadData(LineCount, 1) = Int(wxx1 * 10 + 0.1) / 10
                                CadData(LineCount, 2) = Int(wyy1 * 10 + 0.1) / 10
                                CadData(LineCount, 3) = Int(wxx2 * 10 + 0.1) / 10
                                CadData(LineCount, 4) = Int(wyy2 * 10 + 0.1) / 10
                                CadData(LineCount, 5) = Situmei
                                CadData(LineCount, 6) = 1
                                CadData(LineCount, 7) = 7
                                CadData(LineCount, 8) = Kaisu
                                CadData(LineCount, 9) = Kaku4Count
                                CadData(LineCount, 10) = 8
                                CadData(LineCount, 11) = SutiNyurokuData(17)    ' %壁長さ
                                CadData(LineCount, 12) = SutiNyurokuData(18)    ' %壁幅
                                CadData(LineCount, 13) = SutiNyurokuData(19)

                                CadData(LineCount, 14) = SitumeiHyoji1
                                CadData(LineCount, 15) = YukaZokuSei

                                ' 小屋裏耐力壁の場合
                            ElseIf WorkSentakuSyile = 6 Then

                                ' Mode 6 writes kind 10 rows. Column 5 holds KoyaTakasa instead of
                                ' Situmei, column 7 is 2, column 14 is not written and column 15
                                ' takes TaiyoPanel.
                                CadData(LineCount, 0) = 10
                                CadData(LineCount, 1) = Int(wxx1 * 10 + 0.1) / 10
                                CadData(LineCount, 2) = Int(wyy1 * 10 + 0.1) / 10
                                CadData(LineCount, 3) = Int(wxx2 * 10 + 0.1) / 10
                                CadData(LineCount, 4) = Int(wyy2 * 10 + 0.1) / 10
                                CadData(LineCount, 5) = KoyaTakasa
                                CadData(LineCount, 6) = 1
                                CadData(LineCount, 7) = 2
                                CadData(LineCount, 8) = Kaisu
                                CadData(LineCount, 9) = Kaku4Count
                                CadData(LineCount, 10) = 8
                                CadData(LineCount, 11) = SutiNyurokuData(17)    ' %壁長さ
                                CadData(LineCount, 12) = SutiNyurokuData(18)    ' %壁幅
                                CadData(LineCount, 13) = SutiNyurokuData(19)    ' 負担面積

                                CadData(LineCount, 15) = TaiyoPanel

                                ' 準耐力壁の入力
                            ElseIf WorkSentakuSyile = 10 Then


                                ' Mode 10 writes kind 21 rows, which differ from mode 0 only in
                                ' the kind and in 34 in column 10.
                                CadData(LineCount, 0) = 21
                                CadData(LineCount, 1) = Int(wxx1 * 10 + 0.1) / 10
                                CadData(LineCount, 2) = Int(wyy1 * 10 + 0.1) / 10
                                CadData(LineCount, 3) = Int(wxx2 * 10 + 0.1) / 10
                                CadData(LineCount, 4) = Int(wyy2 * 10 + 0.1) / 10
                                CadData(LineCount, 5) = Situmei
                                CadData(LineCount, 6) = 1
                                CadData(LineCount, 7) = 7
                                CadData(LineCount, 8) = Kaisu
                                CadData(LineCount, 9) = Kaku4Count
                                CadData(LineCount, 10) = 34

                                CadData(LineCount, 11) = SutiNyurokuData(17)    ' %壁長さ
                                CadData(LineCount, 12) = SutiNyurokuData(18)    ' %壁幅
                                CadData(LineCount, 13) = SutiNyurokuData(19)    ' 負担面積

                                CadData(LineCount, 14) = SitumeiHyoji1
                                CadData(LineCount, 15) = YukaZokuSei

                            End If

                        Next

                        ' ＤＡＴＡが許容値に達していない場合
                        If YukaJuhukuUMU = False Then

                            ' 小屋裏面の耐力壁入力の場合は除く
                            If WorkSentakuSyile <> 6 Then

                                ' Mode 6 skips the duplicate check entirely. For modes 0 and 10
                                ' the check runs here once, and 面積集計訂正BOOL records that it did.
                                If JuhukuUMUChk = True Then
                                    YukaJuhukuCHK()
                                End If

                                ' 床面積集計訂正文用
                                面積集計訂正BOOL = True

                                ' 床面積集計訂正文
                                If YukaJuhukuUMU = True Then
                                    If MessageBox.Show("床が重複しています。" & vbCr & vbCr & "今の入力を無効にしますか？", "床重複チェック", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                                        YukaJuhukuUMU = False
                                    End If
                                End If

                            End If
                        End If

                        ' Reached with the flag set either by the capacity stop or by a Yes
                        ' answer. The rows of this shape are blanked by group and floor before
                        ' DataSeiri runs.
                        If YukaJuhukuUMU = True Then
                            For ii = 1 To LineCount
                                ' Kind-2 and kind-21 rows of this shape are matched here.
                                If (CadData(ii, 0) = 2 Or CadData(ii, 0) = 21) And CadData(ii, 9) = Kaku4Count And CadData(ii, 8) = Kaisu Then
                                    For ZZ = 0 To 15
                                        CadData(ii, ZZ) = 0
                                    Next
                                End If
                            Next

                            YukaJuhukuUMU = False

                            DataSeiri()
                        End If

                        ' This second check calls YukaJuhukuCHK only if the first one did not run.
                        ' On this path that happens when the capacity stop skipped it, so the
                        ' check then runs on the table after the wipe.
                        If WorkSentakuSyile <> 6 Then

                            If JuhukuUMUChk = True And 面積集計訂正BOOL = False Then
                                YukaJuhukuCHK()
                            End If

                            ' A duplicate found by the second check is handled the same way: Yes
                            ' blanks the shape's rows, and No keeps them.
                            If YukaJuhukuUMU = True Then
                                If MessageBox.Show("床が重複しています。" & vbCr & vbCr & "今の入力を無効にしますか？", "床重複チェック", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                                    YukaJuhukuUMU = False
                                End If
                            End If

                            If YukaJuhukuUMU = True Then
                                For ii = 1 To LineCount
                                    If (CadData(ii, 0) = 2 Or CadData(ii, 0) = 21) And CadData(ii, 9) = Kaku4Count And CadData(ii, 8) = Kaisu Then
                                        For ZZ = 0 To 15
                                            CadData(ii, ZZ) = 0
                                        Next
                                    End If
                                Next

                                YukaJuhukuUMU = False

                                DataSeiri()
                            End If

                        End If

                    End If


                Else        '  掃き出しの場合
                    ' With SutiNyurokuData(17) at zero, the triangle is cut from the box spanning
                    ' WWxx1 to WWxx2 and WWyy1 to WWyy2, not from typed corners. Columns 11 to 13
                    ' are not written.
                    If WorkSentakuSyile = 0 And SutiNyurokuData(16) > 0 Then        ' 耐力壁の補完入力
                        Kaku3Count = Kaku3Count + 1


                        ' Each shape is a right triangle covering half the box, with two legs on
                        ' box sides and one diagonal. The right-angle corner is (WWxx1,WWyy2) for
                        ' 1, (WWxx1,WWyy1) for 2, (WWxx2,WWyy2) for 3 and (WWxx2,WWyy1) for 4.
                        For i = 1 To 3


                            If SutiNyurokuData(16) = 1 Then      ' Ｌ1形状

                                Select Case i

                                    Case 1
                                        wxx1 = WX + WWxx1
                                        wxx2 = WX + WWxx2
                                        wyy1 = WY + WWyy2
                                        wyy2 = WY + WWyy2


                                    Case 2
                                        wxx1 = WX + WWxx2
                                        wxx2 = WX + WWxx1
                                        wyy1 = WY + WWyy2
                                        wyy2 = WY + WWyy1

                                    Case 3
                                        wxx1 = WX + WWxx1
                                        wxx2 = WX + WWxx1
                                        wyy1 = WY + WWyy1
                                        wyy2 = WY + WWyy2

                                End Select
                            End If

                            If SutiNyurokuData(16) = 2 Then      ' L2形状

                                Select Case i

                                    Case 1
                                        wxx1 = WX + WWxx1
                                        wxx2 = WX + WWxx2
                                        wyy1 = WY + WWyy1
                                        wyy2 = WY + WWyy1


                                    Case 2
                                        wxx1 = WX + WWxx2
                                        wxx2 = WX + WWxx1
                                        wyy1 = WY + WWyy1
                                        wyy2 = WY + WWyy2

                                    Case 3
                                        wxx1 = WX + WWxx1
                                        wxx2 = WX + WWxx1
                                        wyy1 = WY + WWyy2
                                        wyy2 = WY + WWyy1

                                End Select
                            End If

                            If SutiNyurokuData(16) = 3 Then      ' 一ｗ1形状

                                Select Case i

                                    Case 1
                                        wxx1 = WX + WWxx1
                                        wxx2 = WX + WWxx2
                                        wyy1 = WY + WWyy2
                                        wyy2 = WY + WWyy2


                                    Case 2
                                        wxx1 = WX + WWxx2
                                        wxx2 = WX + WWxx2
                                        wyy1 = WY + WWyy2
                                        wyy2 = WY + WWyy1

                                    Case 3
                                        wxx1 = WX + WWxx2
                                        wxx2 = WX + WWxx1
                                        wyy1 = WY + WWyy1
                                        wyy2 = WY + WWyy2

                                End Select
                            End If

                            If SutiNyurokuData(16) = 4 Then      ' コの字　1形状

                                Select Case i

                                    Case 1
                                        wxx1 = WX + WWxx1
                                        wxx2 = WX + WWxx2
                                        wyy1 = WY + WWyy1
                                        wyy2 = WY + WWyy1


                                    Case 2
                                        wxx1 = WX + WWxx2
                                        wxx2 = WX + WWxx2
                                        wyy1 = WY + WWyy1
                                        wyy2 = WY + WWyy2

                                    Case 3
                                        wxx1 = WX + WWxx2
                                        wxx2 = WX + WWxx1
                                        wyy1 = WY + WWyy2
                                        wyy2 = WY + WWyy1

                                End Select
                            End If

                            ' Reset for each edge; inside the loop it becomes True only when the
                            ' row limit stops input.
                            YukaJuhukuUMU = False

                            ' ＤＡＴＡの入力
                            If LineCount = 1000 Then
                                ' A full table flags the shape and ends the loop, so the partial
                                ' triangle is removed below.
                                MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                YukaJuhukuUMU = True
                                Exit For
                            End If

                            LineCount = LineCount + 1
                            ' Uses the same kind 5 layout and group key as the typed-corner
                            ' triangle, so the same wipe rule applies.
                            CadData(LineCount, 0) = 5
                            CadData(LineCount, 1) = Int(wxx1 * 10 + 0.1) / 10
                            CadData(LineCount, 2) = Int(wyy1 * 10 + 0.1) / 10
                            CadData(LineCount, 3) = Int(wxx2 * 10 + 0.1) / 10
                            CadData(LineCount, 4) = Int(wyy2 * 10 + 0.1) / 10
                            CadData(LineCount, 5) = Situmei
                            CadData(LineCount, 6) = 1
                            CadData(LineCount, 7) = 7
                            CadData(LineCount, 8) = Kaisu
                            CadData(LineCount, 9) = Kaku3Count
                            CadData(LineCount, 10) = 8


                            CadData(LineCount, 14) = SitumeiHyoji1
                            CadData(LineCount, 15) = YukaZokuSei

                        Next

                        ' ＤＡＴＡが許容値に達していない場合
                        If YukaJuhukuUMU = False Then
                            ' Marked only when every edge of the triangle was written.
                            HozonCHK = True

                            ' 面積集計訂正BOOL is set only in the typed-corner path, so here it is still
                            ' False and the check depends on JuhukuUMUChk alone.
                            If JuhukuUMUChk = True And 面積集計訂正BOOL = False Then
                                YukaJuhukuCHK()
                            End If

                            ' 床面積集計訂正文
                            If YukaJuhukuUMU = True Then
                                ' As above, the default Yes keeps the flag set, so the new
                                ' triangle is removed.
                                If MessageBox.Show("床が重複しています。" & vbCr & vbCr & "今の入力を無効にしますか？", "床重複チェック", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                                    YukaJuhukuUMU = False
                                End If
                            End If
                        End If

                        ' Blanks every kind 5 row of this triangle on this floor, whether the
                        ' cause was the row limit or a Yes answer.
                        If YukaJuhukuUMU = True Then
                            For ii = 1 To LineCount
                                If CadData(ii, 0) = 5 And CadData(ii, 9) = Kaku3Count And CadData(ii, 8) = Kaisu Then
                                    For ZZ = 0 To 15
                                        CadData(ii, ZZ) = 0
                                    Next
                                End If
                            Next

                            YukaJuhukuUMU = False

                            DataSeiri()
                        End If

                    Else

                        ' A new four-sided group number; the wipe below matches on it together
                        ' with the floor.
                        Kaku4Count = Kaku4Count + 1


                        ' The four edges are the box sides in the order WWxx1 side, WWxx2 side,
                        ' WWyy1 side, WWyy2 side, not walked as a chain. For a box from 0 to 910
                        ' by 0 to 455, the rows are x=0 and x=910 vertical, then y=0 and y=455
                        ' horizontal.
                        For i = 1 To 4

                            Select Case i

                                Case 1
                                    wxx1 = WX + WWxx1
                                    wxx2 = WX + WWxx1
                                    wyy1 = WY + WWyy1
                                    wyy2 = WY + WWyy2

                                Case 2
                                    wxx1 = WX + WWxx2
                                    wxx2 = WX + WWxx2
                                    wyy1 = WY + WWyy1
                                    wyy2 = WY + WWyy2

                                Case 3
                                    wxx1 = WX + WWxx1
                                    wxx2 = WX + WWxx2
                                    wyy1 = WY + WWyy1
                                    wyy2 = WY + WWyy1

                                Case 4
                                    wxx1 = WX + WWxx1
                                    wxx2 = WX + WWxx2
                                    wyy1 = WY + WWyy2
                                    wyy2 = WY + WWyy2

                            End Select

                            ' Reset per edge, so that a True value after the loop means the row
                            ' limit was reached.
                            YukaJuhukuUMU = False

                            ' ＤＡＴＡの入力
                            If LineCount = 1000 Then
                                ' Stops the loop and flags the shape for removal once 1000 rows
                                ' are in use.
                                MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                YukaJuhukuUMU = True
                                Exit For
                            End If

                            ' Claims the next row for this edge.
                            LineCount = LineCount + 1

                            ' 耐力壁の場合
                            If WorkSentakuSyile = 0 Then

                                ' Unlike the typed-corner rows, the mode 0 and mode 10 rows here
                                ' leave columns 11 to 13 unwritten.
                                CadData(LineCount, 0) = 2
                                CadData(LineCount, 1) = Int(wxx1 * 10 + 0.1) / 10
                                CadData(LineCount, 2) = Int(wyy1 * 10 + 0.1) / 10
                                CadData(LineCount, 3) = Int(wxx2 * 10 + 0.1) / 10
                                CadData(LineCount, 4) = Int(wyy2 * 10 + 0.1) / 10
                                CadData(LineCount, 5) = Situmei
                                CadData(LineCount, 6) = 1
                                CadData(LineCount, 7) = 7
                                CadData(LineCount, 8) = Kaisu
                                CadData(LineCount, 9) = Kaku4Count
                                CadData(LineCount, 10) = 8

                                CadData(LineCount, 14) = SitumeiHyoji1
                                CadData(LineCount, 15) = YukaZokuSei

                                ' 小屋裏耐力壁の場合
                            ElseIf WorkSentakuSyile = 6 Then

                                ' The mode 6 layout is the same as in the typed-corner path,
                                ' except that columns 11 to 13 are not written.
                                CadData(LineCount, 0) = 10
                                CadData(LineCount, 1) = Int(wxx1 * 10 + 0.1) / 10
                                CadData(LineCount, 2) = Int(wyy1 * 10 + 0.1) / 10
                                CadData(LineCount, 3) = Int(wxx2 * 10 + 0.1) / 10
                                CadData(LineCount, 4) = Int(wyy2 * 10 + 0.1) / 10
                                CadData(LineCount, 5) = KoyaTakasa
                                CadData(LineCount, 6) = 1
                                CadData(LineCount, 7) = 2
                                CadData(LineCount, 8) = Kaisu
                                CadData(LineCount, 9) = Kaku4Count
                                CadData(LineCount, 10) = 8

                                CadData(LineCount, 15) = TaiyoPanel


                            ElseIf WorkSentakuSyile = 10 Then

                                ' 準耐力壁の入力
                                CadData(LineCount, 0) = 21
                                CadData(LineCount, 1) = Int(wxx1 * 10 + 0.1) / 10
                                CadData(LineCount, 2) = Int(wyy1 * 10 + 0.1) / 10
                                CadData(LineCount, 3) = Int(wxx2 * 10 + 0.1) / 10
                                CadData(LineCount, 4) = Int(wyy2 * 10 + 0.1) / 10
                                CadData(LineCount, 5) = Situmei
                                CadData(LineCount, 6) = 1
                                CadData(LineCount, 7) = 7
                                CadData(LineCount, 8) = Kaisu
                                CadData(LineCount, 9) = Kaku4Count
                                CadData(LineCount, 10) = 34

                                CadData(LineCount, 14) = SitumeiHyoji1
                                CadData(LineCount, 15) = YukaZokuSei

                            End If

                        Next

                        ' ＤＡＴＡが許容値に達していない場合
                        If YukaJuhukuUMU = False Then

                            ' 小屋裏面の耐力壁入力の場合は除く
                            If WorkSentakuSyile <> 6 Then

                                ' 面積集計訂正BOOL is still False in this path, so the check runs
                                ' whenever JuhukuUMUChk is on, except in mode 6.
                                If JuhukuUMUChk = True And 面積集計訂正BOOL = False Then
                                    YukaJuhukuCHK()
                                End If

                                ' 床面積集計訂正文
                                If YukaJuhukuUMU = True Then
                                    ' Yes, the default, keeps the flag and removes the box edges;
                                    ' No keeps them.
                                    If MessageBox.Show("床が重複しています。" & vbCr & vbCr & "今の入力を無効にしますか？", "床重複チェック", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
                                        YukaJuhukuUMU = False
                                    End If
                                End If

                            End If
                        End If

                        ' Blanks the kind 2 and kind 21 rows of this group on the current floor,
                        ' then calls DataSeiri.
                        If YukaJuhukuUMU = True Then
                            For ii = 1 To LineCount
                                If (CadData(ii, 0) = 2 Or CadData(ii, 0) = 21) And CadData(ii, 9) = Kaku4Count And CadData(ii, 8) = Kaisu Then
                                    For ZZ = 0 To 15
                                        CadData(ii, ZZ) = 0
                                    Next
                                End If
                            Next

                            YukaJuhukuUMU = False

                            DataSeiri()
                        End If

                    End If
                End If

                ' Both shape paths reach here, including after a wipe, so the redraw and the area
                ' totals reflect the table as it now stands.
                GamenSaihyoji()
                HozonCHK = True

                ' 面積集計

                YukaMensekiSantei()

                ' 床 面積表示
                If WorkSentakuSyile = 0 Then
                    ' After YukaMensekiSantei, the label shows the current floor's value from the
                    ' array that matches the mode: SumYukaMenseki for 0, KoyauraMenseki for 6 and
                    ' Seino_JUNYukaMenseki for 10, formatted to two decimals.
                    Label壁量Ｘ.Text = Format(SumYukaMenseki(Kaisu), "0.00")

                ElseIf WorkSentakuSyile = 6 Then
                    Label壁量Ｘ.Text = Format(KoyauraMenseki(Kaisu), "0.00")

                ElseIf WorkSentakuSyile = 10 Then
                    Label壁量Ｘ.Text = Format(Seino_JUNYukaMenseki(Kaisu), "0.00")
                End If

            Else

                '' === 筋かい入力 =========================================================================================================================================================================

                If WorkSentakuSyile = 1 Then  ''筋かい入力

                    ' The box diagonal from (WWxx1,WWyy1) to (WWxx2,WWyy2), offset by WX and WY,
                    ' becomes the wall line from (PX1,PY1) to (PX3,PY3).
                    PX1 = WX + WWxx1
                    PY1 = WY + WWyy1
                    PX3 = WX + WWxx2
                    PY3 = WY + WWyy2

                    ' 数値入力の壁（SutiNyurokuData(5)：0～9 倍率、10 特殊壁、11～30 特殊Ａ～Ｔ）を盤面の WorkStyle にして求める
                    Kabe = IIf(SutiNyurokuData(5) = 10, 34, SutiNyurokuData(5) + IIf(SutiNyurokuData(5) > 10, 29, 8))
                    ' By the mapping above, a typed 3 gives Kabe 11, 10 gives 34 and 12 gives 41.
                    ' For 34, SutiNyurokuData(15) picks from 0, 1, 3, 4, 6, 7, 9 by position, so 0
                    ' gives 0, 2 gives 3 and 6 gives 9.
                    If Kabe = 34 Then SujikaiSyurui = Choose(SutiNyurokuData(15) + 1, 0, 1, 3, 4, 6, 7, 9)     ' 特殊壁は画面の筋かい（盤面の特壁筋と同じ番号）

                    ' The capacity check comes first. When the table is full, or 壁倍率算定 returns
                    ' False, no row is added, but the direction display, KabeSeiri and the redraw
                    ' below still run.
                    If LineCount = 1000 Then
                        MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ElseIf 壁倍率算定(Kabe, SutiNyurokuData(14)) Then      ' 特殊壁は入力した倍率（壁倍率エラーは書き込まない）
                        LineCount = LineCount + 1

                        ' Kind 4 marks a brace wall; mode 9 later searches for these rows on the
                        ' same floor.
                        CadData(LineCount, 0) = 4

                        ' Columns 1 to 4 of this row are read below as the line's end points, and
                        ' this method does not write them itself.
                        LineNyuryoku()


                        ' The direction code goes in column 12. It is 1 when the y values match
                        ' after cutting to one decimal, 2 when the x values do, and otherwise 3 if
                        ' the run is at least as wide as it is tall, or 4 if not. Example:
                        ' (0,0)→(910,0.05) gives 1, and (0,0)→(910,300) gives 3.
                        If Int(PY1 * 10) / 10 = Int(PY3 * 10) / 10 Then     ' 方向判定
                            CadData(LineCount, 12) = 1
                        ElseIf Int(PX1 * 10) / 10 = Int(PX3 * 10) / 10 Then
                            CadData(LineCount, 12) = 2
                        Else
                            If Math.Abs(PX1 - PX3) >= Math.Abs(PY1 - PY3) Then
                                CadData(LineCount, 12) = 3
                            Else
                                CadData(LineCount, 12) = 4
                            End If
                        End If

                        筋かい種類算定(Kabe)

                        CadData(LineCount, 5) = 0                   ' 標準筋かい壁長
                        CadData(LineCount, 6) = 2                   ' 種類 (0) 床 (1), 筋かい (2), 柱 (3), 筋かいラインのみ
                        CadData(LineCount, 7) = KabeColor           ' 色情報
                        CadData(LineCount, 8) = Kaisu
                        CadData(LineCount, 9) = KabeBairitu
                        CadData(LineCount, 10) = SujikaiSyurui2     ' 筋かい種類
                        CadData(LineCount, 11) = SujikaiSyurui      ' * 筋かいの場合　標準壁長
                        CadData(LineCount, 13) = KabeBairitu2       ' ２階建ての場合　２階の壁倍率
                        CadData(LineCount, 15) = SujikaiSyurui3     ' * 筋かいの場合　標準壁長       非面積集計用

                        ' 壁長が900未満の場合は、筋かいの種類を変更する。

                        If Fix(Math.Sqrt((CadData(LineCount, 3) - CadData(LineCount, 1)) ^ 2 + (CadData(LineCount, 4) - CadData(LineCount, 2)) ^ 2)) < 899 Then

                            ' The length is the end-point distance cut to a whole number, so 898.9
                            ' counts as short and 899.0 does not. A short type 30 wall keeps type
                            ' 30 and only shows a warning when SujikaiSyurui is above 0. Other
                            ' short walls get type 20 for rate 0.5, 8 for 3.5 or 4.5, and 4
                            ' otherwise.
                            If CadData(LineCount, 10) = 30 Then ' 標準壁長さ900以下　筋かい有り

                                If SujikaiSyurui > 0 Then
                                    MessageBox.Show("特殊壁の長さが、900mm未満の場合で、" & vbCr & "筋かいがある場合は、修正が必要です。", "筋かい壁の注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                End If

                            ElseIf KabeBairitu = 0.5 Then
                                CadData(LineCount, 10) = 20
                            ElseIf KabeBairitu = 3.5 Then
                                CadData(LineCount, 10) = 8
                            ElseIf KabeBairitu = 4.5 Then
                                CadData(LineCount, 10) = 8
                            Else
                                CadData(LineCount, 10) = 4
                            End If

                        End If

                        ' 筋かい方向用配列
                        SujikaiZusi(0) = CadData(LineCount, 10)
                        ' SujikaiZusi copies the type, end points, column 11 and direction after
                        ' the short-wall change, so it holds the final type of the new row.
                        SujikaiZusi(1) = CadData(LineCount, 1)
                        SujikaiZusi(2) = CadData(LineCount, 2)
                        SujikaiZusi(3) = CadData(LineCount, 3)
                        SujikaiZusi(4) = CadData(LineCount, 4)
                        SujikaiZusi(5) = CadData(LineCount, 11)
                        SujikaiZusi(6) = CadData(LineCount, 12)

                        If Miman900Chk = False Then     ' 耐力壁.耐力壁の長さ<900
                            ' Runs only when Miman900Chk is off. The same truncated length is
                            ' computed again into SumSyahen.
                            SumSyahen = Fix(Math.Sqrt((CadData(LineCount, 3) - CadData(LineCount, 1)) ^ 2 + (CadData(LineCount, 4) - CadData(LineCount, 2)) ^ 2))

                            If SumSyahen < 899 Then
                                If DFRenkabe = True Then

                                    ' For walls under 899 with DFRenkabe on, the row's kind, end
                                    ' points, floor and direction are copied into RenkabeDATAChk
                                    ' before RenkabeChk is called.
                                    RenkabeDATAChk(0) = CadData(LineCount, 0)
                                    RenkabeDATAChk(1) = CadData(LineCount, 1)
                                    RenkabeDATAChk(2) = CadData(LineCount, 2)
                                    RenkabeDATAChk(3) = CadData(LineCount, 3)
                                    RenkabeDATAChk(4) = CadData(LineCount, 4)
                                    RenkabeDATAChk(5) = CadData(LineCount, 8)
                                    RenkabeDATAChk(6) = CadData(LineCount, 12)

                                    RenkabeChk()

                                End If

                            End If

                        End If


                    End If

                    ' Runs whether or not a row was added above.
                    If 筋かい方向表示ToolStripMenuItem.Checked = True Then SujikaiView()


                    ' 金物数量計算
                    If SetugoKekkaKeisanCHK = True Then


                        ' When SetugoKekkaKeisanCHK is set, the flag is cleared, KanaHyojiCHK is
                        ' set to 3, and the four hardware display menus are unchecked and disabled
                        ' after a wall input.
                        SetugoKekkaKeisanCHK = False


                        KanaHyojiCHK = 3


                        金物平面表示ToolStripMenuItem.Checked = False          ' 金物表示
                        金物Ｎ値平面表示ToolStripMenuItem.Checked = False
                        金物い平面表示無ToolStripMenuItem.Checked = False
                        金物数量一覧ToolStripMenuItem.Checked = False

                        金物平面表示ToolStripMenuItem.Enabled = False           ' 金物複写
                        金物Ｎ値平面表示ToolStripMenuItem.Enabled = False
                        金物い平面表示無ToolStripMenuItem.Enabled = False
                        金物数量一覧ToolStripMenuItem.Enabled = False

                    End If


                    ' 壁　整理
                    KabeSeiri()

                    ' KabeSeiri runs before the save flag and the redraw, so the screen shows the
                    ' walls after that step.
                    HozonCHK = True

                    GamenSaihyoji()


                ElseIf WorkSentakuSyile = 9 Then
                    ' ============= 準耐力壁入力 ======================================================================================================================================================================================================================================================

                    PX1 = WX + WWxx1
                    ' Mode 9 takes its line from the same box diagonal and offsets as mode 1.
                    PY1 = WY + WWyy1
                    PX3 = WX + WWxx2
                    PY3 = WY + WWyy2

                    ' The scan below looks for a kind 4 wall on the same floor whose two end
                    ' points match this line within SakuzuGosa, in either direction. Example: with
                    ' SakuzuGosa 5 and PX1 at 100, a stored x from 95 to 105 inclusive is
                    ' accepted.
                    Jun2TairyokuChk = False

                    If LineCount <> 0 Then
                        For i = 1 To LineCount

                            ' The first test matches end to end, and the second matches with start
                            ' and end swapped; both stop at the first hit.
                            If CadData(i, 0) = 4 And Kaisu = CadData(i, 8) And _
                            PX1 - SakuzuGosa <= CadData(i, 1) And PX1 + SakuzuGosa >= CadData(i, 1) And _
                            PY1 - SakuzuGosa <= CadData(i, 2) And PY1 + SakuzuGosa >= CadData(i, 2) And _
                            PX3 - SakuzuGosa <= CadData(i, 3) And PX3 + SakuzuGosa >= CadData(i, 3) And _
                            PY3 - SakuzuGosa <= CadData(i, 4) And PY3 + SakuzuGosa >= CadData(i, 4) Then

                                Jun2TairyokuChk = True
                                Exit For

                            ElseIf CadData(i, 0) = 4 And Kaisu = CadData(i, 8) And _
                            PX1 - SakuzuGosa <= CadData(i, 3) And PX1 + SakuzuGosa >= CadData(i, 3) And _
                            PY1 - SakuzuGosa <= CadData(i, 4) And PY1 + SakuzuGosa >= CadData(i, 4) And _
                            PX3 - SakuzuGosa <= CadData(i, 1) And PX3 + SakuzuGosa >= CadData(i, 1) And _
                            PY3 - SakuzuGosa <= CadData(i, 2) And PY3 + SakuzuGosa >= CadData(i, 2) Then

                                Jun2TairyokuChk = True
                                Exit For
                            End If

                        Next
                    End If


                    ' A matching brace wall with Kaiko above 1 is refused. drawFlag is restored
                    ' and the method returns before any row is written or any total recalculated.
                    If Jun2TairyokuChk = True And Kaiko > 1 Then
                        MessageBox.Show("耐力壁が存在している場所に、" & vbCr & "準耐力壁は、配置できますが、" & vbCr & "有開口壁は、配置できません。" & vbCr & vbCr & "よって、③～⑤の準耐力壁を" & vbCr & "選択する必要があります。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        drawFlag = True
                        Exit Sub
                    End If

                    ' A full table shows the message and adds no row, but the calculations below
                    ' still run.
                    If LineCount = 1000 Then
                        MessageBox.Show("ＤＡＴＡが、許容値に達しています。", "作図不能", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else

                        LineCount = LineCount + 1

                        ' Kind 41 marks a semi-bearing wall, and its direction code follows the
                        ' same rule as brace walls.
                        CadData(LineCount, 0) = 41
                        LineNyuryoku()

                        If Int(PY1 * 10) / 10 = Int(PY3 * 10) / 10 Then     ' 方向判定
                            CadData(LineCount, 12) = 1
                        ElseIf Int(PX1 * 10) / 10 = Int(PX3 * 10) / 10 Then
                            CadData(LineCount, 12) = 2
                        Else
                            If Math.Abs(PX1 - PX3) >= Math.Abs(PY1 - PY3) Then
                                CadData(LineCount, 12) = 3
                            Else
                                CadData(LineCount, 12) = 4
                            End If
                        End If

                        ' Column 5 holds the rate KabeBairitu, column 6 is 0, column 9 takes Kaiko
                        ' and column 10 takes MenZai.
                        CadData(LineCount, 5) = KabeBairitu
                        CadData(LineCount, 6) = 0
                        CadData(LineCount, 7) = KabeColor

                        CadData(LineCount, 8) = Kaisu

                        CadData(LineCount, 9) = Kaiko
                        CadData(LineCount, 10) = MenZai

                    End If

                    ' 準耐力壁　壁量計算

                    JUNKabeBairituKeisan()


                    ' 準耐力壁　壁量算定
                    JUNKabeRyoSantei()


                    ' The two JUN calculations before this flag, and the redraw after it, run even
                    ' when the table was full and no row was added.
                    HozonCHK = True

                    GamenSaihyoji()

                End If
            End If

            ' Restored on the normal exit so that the next call is accepted.
            drawFlag = True

        End If

    End Sub

End Class
