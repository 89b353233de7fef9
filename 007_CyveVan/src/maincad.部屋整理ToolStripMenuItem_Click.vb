' Cleans the floor polygon rows in the CadData table in two passes, each confirmed by the user.
' The first pass zeroes every row of a quadrilateral floor whose number does not have exactly four
' edge rows, and of a triangular floor whose number does not have exactly three. It then calls
' DataSeiri and reports the change in floor counts. The second pass walks floors from the highest
' number down and computes a reference point for each. It passes that point, the floor number, its
' level and a mode code to YukaJuhukuCHK through class fields; each floor that YukaJuhukuCHK flags
' is zeroed, and DataSeiri runs again. Kaisu is saved at entry, restored at the end, and the
' screen is redrawn through GamenSaihyoji.
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.VisualBasic
Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reference point of the floor under test, truncated toward zero at one decimal. It is written
    ''' just before each YukaJuhukuCHK call, together with Kaisu, JuhukuKobetuNo and
    ''' JuhukuYukaSeiri, which are the values that call works from.
    ''' </summary>
    Private J_ZahyoX As Object
    Private J_ZahyoY As Object

#Region "部屋整理"
    Private Sub 部屋整理ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 部屋整理ToolStripMenuItem.Click
        Dim i, ii, iii As Integer

        Dim j As Object
        Dim k As Integer

        '二重処理チェック
        Dim JucCNT As Integer = 0
        ' Keeps the Kaisu value at entry, because the duplicate pass overwrites Kaisu with each
        ' floor's column 8 value; it is written back near the end.
        Dim Kaisu_Ext As Integer
        ' Floor counts captured before the first pass. If the first question is declined they stay
        ' 0, so the result messages below compare against 0.
        Dim Kaku4_Beforee As Integer = 0
        Dim Kaku3_Beforee As Integer = 0

        '三角床重複用
        Dim XX, YY As Object

        Kaisu_Ext = 0

        Kaisu_Ext = Kaisu

        ' With no floors of either kind, the handler exits before any question, DataSeiri call or
        ' redraw.
        If Kaku4Count = 0 And Kaku3Count = 0 Then
            MessageBox.Show("四角床・三角床が存在していませんので、" & ControlChars.Cr &
                            "中止します。", "情報",
                            MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        ' Any answer other than No runs the row-count check; DataSeiri below runs whichever answer
        ' is given.
        If MessageBox.Show("四角床・三角床に不具合が生じている場合、ＤＡＴＡ整理します。" & ControlChars.Cr &
                            ControlChars.Cr &
                            "よろしいですか？", "確認",
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                            MessageBoxDefaultButton.Button1) <> DialogResult.No Then

            Cursor.Current = Cursors.WaitCursor

            Kaku4_Beforee = Kaku4Count
            Kaku3_Beforee = Kaku3Count

            If Kaku4Count <> 0 Then
                ' Quad floors are numbered 1 to Kaku4Count in column 9, and their edge rows carry
                ' type 2, 21 or 10 in column 0. If a floor has a row count other than four,
                ' columns 0 to 15 of each of its rows are set to 0. For example, a floor left with
                ' three rows is cleared. A number with no rows counts 0 and has nothing to clear.
                For j = 1 To Kaku4Count
                    ii = 0
                    For iii = 1 To LineCount
                        If (CadData(iii, 0) = 2 Or CadData(iii, 0) = 21 Or CadData(iii, 0) = 10) And CadData(iii, 9) = j Then
                            ii = ii + 1
                        End If
                    Next

                    If ii <> 4 Then
                        For iii = 1 To LineCount
                            If (CadData(iii, 0) = 2 Or CadData(iii, 0) = 21 Or CadData(iii, 0) = 10) And CadData(iii, 9) = j Then
                                For i = 0 To 15
                                    CadData(iii, i) = 0
                                Next i
                            End If
                        Next iii
                    End If
                Next j
            End If

            If Kaku3Count <> 0 Then
                ' Triangular floors use types 5 and 51 in column 0 and must have exactly three
                ' rows; any other count clears all of that floor's rows.
                For j = 1 To Kaku3Count
                    ii = 0
                    For iii = 1 To LineCount
                        If (CadData(iii, 0) = 5 Or CadData(iii, 0) = 51) And CadData(iii, 9) = j Then
                            ii = ii + 1
                        End If
                    Next

                    If ii <> 3 Then
                        For iii = 1 To LineCount
                            If (CadData(iii, 0) = 5 Or CadData(iii, 0) = 51) And CadData(iii, 9) = j Then
                                For i = 0 To 15
                                    CadData(iii, i) = 0
                                Next i
                            End If
                        Next iii
                    End If
                Next j
            End If

        End If


        ' The messages below treat any drop in Kaku4Count or Kaku3Count across this call as the
        ' number of floors removed. Unchanged counts show the no-fault message.
        DataSeiri()
        Cursor.Current = Cursors.Default

        If Kaku4_Beforee = Kaku4Count And Kaku3_Beforee = Kaku3Count Then
            MessageBox.Show("四角床・三角床に不具合は、" & ControlChars.Cr &
                            "生じていません。", "情報",
                            MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            If Kaku4_Beforee > Kaku4Count Then
                MessageBox.Show("四角床に、不具合が生じていましたので、" & ControlChars.Cr &
                                (Kaku4_Beforee - Kaku4Count) & " 箇所、削除しました。", "情報",
                                MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
            If Kaku3_Beforee > Kaku3Count Then
                MessageBox.Show("三角床に、不具合が生じていましたので、" & ControlChars.Cr &
                                (Kaku3_Beforee - Kaku3Count) & " 箇所、削除しました。", "情報",
                                MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
        End If

        '--------------------------------------------------
        If MessageBox.Show("四角床・三角床が重複している場合、ＤＡＴＡ整理します。" & ControlChars.Cr &
                           ControlChars.Cr &
                           "よろしいですか？", "確認",
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                           MessageBoxDefaultButton.Button1) = DialogResult.No Then
            ' k = 50000 marks that the duplicate pass was declined, so the final summary is
            ' skipped; the Kaisu restore and the redraw still run.
            k = 50000
        Else

            Cursor.Current = Cursors.WaitCursor

            If Kaku4Count <> 0 Then

GOTO_YUKAJUHUKU_1:
                ' Floors are visited from the highest number down. Only type 2 and 21 rows are
                ' counted in this pass, so type 10 rows are ignored. ii numbers a floor's rows in
                ' table order, and the fourth row triggers the check.
                For j = Kaku4Count To 1 Step -1
                    ii = 0
                    For iii = 1 To LineCount
                        If (CadData(iii, 0) = 2 Or CadData(iii, 0) = 21) And CadData(iii, 9) = j Then
                            ii = ii + 1
                            ' When column 11 is 0, the reference point is the centre of the
                            ' bounding box of the edges. The box is grown from the smaller and
                            ' larger endpoint of each row, using columns 1 and 3 for x and columns
                            ' 2 and 4 for y.
                            If CadData(iii, 11) = 0 Then
                                If ii = 1 Then
                                    If CadData(iii, 1) <= CadData(iii, 3) Then
                                        VWxx1 = CadData(iii, 1)
                                        VWxx3 = CadData(iii, 3)
                                    Else
                                        VWxx3 = CadData(iii, 1)
                                        VWxx1 = CadData(iii, 3)
                                    End If
                                    If CadData(iii, 2) <= CadData(iii, 4) Then
                                        VWyy1 = CadData(iii, 2)
                                        VWyy3 = CadData(iii, 4)
                                    Else
                                        VWyy3 = CadData(iii, 2)
                                        VWyy1 = CadData(iii, 4)
                                    End If

                                ElseIf ii = 2 Or ii = 3 Or ii = 4 Then
                                    If CadData(iii, 1) <= CadData(iii, 3) Then
                                        If VWxx1 > CadData(iii, 1) Then
                                            VWxx1 = CadData(iii, 1)
                                        End If
                                        If VWxx3 < CadData(iii, 3) Then
                                            VWxx3 = CadData(iii, 3)
                                        End If
                                    Else
                                        If VWxx1 > CadData(iii, 3) Then
                                            VWxx1 = CadData(iii, 3)
                                        End If
                                        If VWxx3 < CadData(iii, 1) Then
                                            VWxx3 = CadData(iii, 1)
                                        End If
                                    End If
                                    If CadData(iii, 2) <= CadData(iii, 4) Then
                                        If VWyy1 > CadData(iii, 2) Then
                                            VWyy1 = CadData(iii, 2)
                                        End If
                                        If VWyy3 < CadData(iii, 4) Then
                                            VWyy3 = CadData(iii, 4)
                                        End If
                                    Else
                                        If VWyy1 > CadData(iii, 4) Then
                                            VWyy1 = CadData(iii, 4)
                                        End If
                                        If VWyy3 < CadData(iii, 2) Then
                                            VWyy3 = CadData(iii, 2)
                                        End If
                                    End If
                                End If

                                If ii = 4 Then
                                    ' Midpoint truncated toward zero at one decimal: an x range of
                                    ' 0 to 3.65 gives Fix(3.65 * 10 / 2) / 10 = Fix(18.25) / 10 =
                                    ' 1.8.
                                    J_ZahyoX = Fix((VWxx1 + VWxx3) * 10 / 2) / 10
                                    J_ZahyoY = Fix((VWyy1 + VWyy3) * 10 / 2) / 10

                                    ' The level comes from column 8 of the floor's fourth row.
                                    Kaisu = CadData(iii, 8)

                                    JuhukuKobetuNo = j
                                    JuhukuYukaSeiri = 41
                                    ' Mode 41 is used for this bounding-box case and 42 for the
                                    ' vertex case below; the outcome is read back from
                                    ' YukaJuhukuUMU.
                                    YukaJuhukuCHK()

                                    If YukaJuhukuUMU = True Then
                                        JucCNT = JucCNT + 1
                                        ' A flagged floor is deleted by zeroing its type 2 and 21
                                        ' rows and calling DataSeiri. The flag is then cleared so
                                        ' the next floor is tested from a false start.
                                        For k = 1 To LineCount
                                            If (CadData(k, 0) = 2 Or CadData(k, 0) = 21) And CadData(k, 9) = j Then
                                                For i = 0 To 15
                                                    CadData(k, i) = 0
                                                Next i
                                            End If
                                        Next k
                                        DataSeiri()
                                        YukaJuhukuUMU = False
                                        ' The loop restarts at the label with j set to the current
                                        ' Kaku4Count, because DataSeiri has rewritten the rows.
                                        ' When j is already the highest number, the loop continues
                                        ' to j - 1 instead.
                                        If j < Kaku4Count Then
                                            GoTo GOTO_YUKAJUHUKU_1
                                        End If
                                    End If
                                    ' Row scanning stops at the fourth row, whether or not the
                                    ' floor was flagged.
                                    Exit For
                                End If

                            End If

                            ' When column 11 is non-zero, the start point of each of the four rows
                            ' (columns 1 and 2) is taken as a vertex in table order. The reference
                            ' point is then the midpoint of vertices 1 and 3.
                            If CadData(iii, 11) <> 0 Then
                                If ii = 1 Then
                                    VWxx1 = CadData(iii, 1)
                                    VWyy1 = CadData(iii, 2)
                                ElseIf ii = 2 Then
                                    VWxx2 = CadData(iii, 1)
                                    VWyy2 = CadData(iii, 2)
                                ElseIf ii = 3 Then
                                    VWxx3 = CadData(iii, 1)
                                    VWyy3 = CadData(iii, 2)
                                ElseIf ii = 4 Then
                                    VWxx4 = CadData(iii, 1)
                                    VWyy4 = CadData(iii, 2)

                                    ' Example: vertex 1 at (0, 0) and vertex 3 at (4, 2.35) give
                                    ' Fix(40 / 2) / 10 = 2 and Fix(23.5 / 2) / 10 = 1.1.
                                    J_ZahyoX = Fix((VWxx1 + VWxx3) * 10 / 2) / 10
                                    J_ZahyoY = Fix((VWyy1 + VWyy3) * 10 / 2) / 10

                                    Kaisu = CadData(iii, 8)

                                    JuhukuKobetuNo = j
                                    JuhukuYukaSeiri = 42
                                    YukaJuhukuCHK()

                                    If YukaJuhukuUMU = True Then
                                        JucCNT = JucCNT + 1
                                        For k = 1 To LineCount
                                            If (CadData(k, 0) = 2 Or CadData(k, 0) = 21) And CadData(k, 9) = j Then
                                                For i = 0 To 15
                                                    CadData(k, i) = 0
                                                Next i
                                            End If
                                        Next k
                                        DataSeiri()
                                        YukaJuhukuUMU = False
                                        If j < Kaku4Count Then
                                            GoTo GOTO_YUKAJUHUKU_1
                                        End If
                                    End If
                                    Exit For
                                End If
                            End If
                        End If
                    Next iii
                Next j
            End If

            If Kaku3Count <> 0 Then

GOTO_YUKAJUHUKU_2:
                ' Triangles are checked the same way, also from the highest number down. The start
                ' point of each of the three rows, in table order, is stored in SankakuX and
                ' SankakuY.
                For j = Kaku3Count To 1 Step -1
                    ii = 0
                    For iii = 1 To LineCount
                        If (CadData(iii, 0) = 5 Or CadData(iii, 0) = 51) And CadData(iii, 9) = j Then
                            ii = ii + 1
                            If ii = 1 Then
                                SankakuX(0) = CadData(iii, 1)
                                SankakuY(0) = CadData(iii, 2)
                            ElseIf ii = 2 Then
                                SankakuX(1) = CadData(iii, 1)
                                SankakuY(1) = CadData(iii, 2)
                            ElseIf ii = 3 Then
                                SankakuX(2) = CadData(iii, 1)
                                SankakuY(2) = CadData(iii, 2)

                                ' Both branches compute XX + (x0 - XX) / 3, which equals the
                                ' centroid (x0 + x1 + x2) / 3. For x = 0, 3, 6: XX = 4.5, and 4.5
                                ' - 4.5 / 3 = 3.0. The result is truncated toward zero at one
                                ' decimal.
                                XX = (SankakuX(1) + SankakuX(2)) / 2
                                If SankakuX(0) < XX Then
                                    J_ZahyoX = Fix((XX - (XX - SankakuX(0)) / 3) * 10) / 10
                                Else
                                    J_ZahyoX = Fix((XX + (SankakuX(0) - XX) / 3) * 10) / 10
                                End If

                                YY = (SankakuY(1) + SankakuY(2)) / 2
                                If SankakuY(0) < YY Then
                                    J_ZahyoY = Fix((YY - (YY - SankakuY(0)) / 3) * 10) / 10
                                Else
                                    J_ZahyoY = Fix((YY + (SankakuY(0) - YY) / 3) * 10) / 10
                                End If

                                Kaisu = CadData(iii, 8)

                                JuhukuKobetuNo = j
                                ' Mode 30 marks the triangle case for YukaJuhukuCHK.
                                JuhukuYukaSeiri = 30
                                YukaJuhukuCHK()

                                If YukaJuhukuUMU = True Then
                                    JucCNT = JucCNT + 1
                                    For k = 1 To LineCount
                                        ' Only type 5 and 51 rows of the flagged triangle are
                                        ' zeroed before DataSeiri compacts the table.
                                        If (CadData(k, 0) = 5 Or CadData(k, 0) = 51) And CadData(k, 9) = j Then
                                            For i = 0 To 15
                                                CadData(k, i) = 0
                                            Next i
                                        End If
                                    Next k
                                    DataSeiri()
                                    YukaJuhukuUMU = False
                                    ' As with quads, the loop restarts from the current Kaku3Count
                                    ' after a deletion unless j was the highest number.
                                    If j < Kaku3Count Then
                                        GoTo GOTO_YUKAJUHUKU_2
                                    End If
                                End If

                                Exit For
                            End If
                        End If
                    Next iii
                Next j

            End If

        End If
        Cursor.Current = Cursors.Default


        ' Clears the mode code and restores the entry level before the redraw, whichever way the
        ' questions were answered.
        JuhukuYukaSeiri = 0
        Kaisu = Kaisu_Ext

        Call GamenSaihyoji()

        If k = 50000 Then
            Exit Sub
        End If

        ' JucCNT counts floors deleted in the duplicate pass, quads and triangles together.
        If JucCNT = 0 Then
            MessageBox.Show("四角床・三角床の重複箇所は、有りません。", "情報",
                                MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Else
            MessageBox.Show("四角床・三角床の重複が、確認できましたので、" & ControlChars.Cr &
                             "削除しました。" & ControlChars.Cr &
                             ControlChars.Cr &
                            "箇所数＝  " & JucCNT, "情報",
                            MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If

    End Sub
#End Region


End Class
