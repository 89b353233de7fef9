' Removes wall line records from the shared CadData table in response to three menu commands: two
' bulk-delete records with code 41 (the current floor only, or every floor), and one deletes
' nearly axis-aligned diagonal records with code 4 on the current floor. Each handler clears
' matching rows in place by zeroing all sixteen columns, then calls DataSeiri to compact the blank
' rows and GamenSaihyoji to redraw. Each handler also sets HozonCHK and disables both undo
' controls. Clearing first and compacting only after the loop keeps row indices stable while the
' loop runs.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub 腰垂壁削除各階ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 腰垂壁削除各階ToolStripMenuItem.Click
        ' The default button is No, so pressing Enter cancels; only an explicit Yes continues.
        If MessageBox.Show("この階の耐力に加算できない腰壁・垂れ壁を、" & vbCr & "全て削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then Exit Sub

        If LineCount = 0 Then Exit Sub

        ' Row 0 is not scanned here, although the diagonal-wall handler below scans from 0.
        For i As Integer = 1 To LineCount
            ' Only code-41 rows on the floor held in Kaisu are examined; rows with column 9 of 1
            ' or less are never touched.
            If CadData(i, 0) = 41 And CadData(i, 8) = Kaisu Then
                ' All three branches (vertical, horizontal, slanted) run the same length test and
                ' strength check.
                If CadData(i, 1) = CadData(i, 3) Then
                    ' Length is the truncated Euclidean distance between the endpoints (columns
                    ' 1–2 and 3–4), e.g. (0,0)-(0,910) gives 910.
                    SumSyahen = Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))
                    ' A row outside 899–2001 is cleared without the strength check: length 455 is
                    ' removed, while 910 falls through to the ElseIf.
                    If CadData(i, 9) > 1 AndAlso (SumSyahen < 899 Or SumSyahen > 2001) Then
                        For j As Integer = 0 To 15 : CadData(i, j) = 0 : Next
                    ElseIf CadData(i, 9) > 1 Then
                        ' JunkabeDATAChk is filled in a fixed order (code, the four coordinates,
                        ' floor, column 12, column 9) before KaikokabeTairyokuChk runs, and the
                        ' result is read from KaikokabeKeisanChk afterwards.
                        JunkabeDATAChk(0) = CadData(i, 0)
                        JunkabeDATAChk(1) = CadData(i, 1)
                        JunkabeDATAChk(2) = CadData(i, 2)
                        JunkabeDATAChk(3) = CadData(i, 3)
                        JunkabeDATAChk(4) = CadData(i, 4)
                        JunkabeDATAChk(5) = CadData(i, 8)
                        JunkabeDATAChk(6) = CadData(i, 12)
                        JunkabeDATAChk(7) = CadData(i, 9)
                        KaikokabeTairyokuChk()
                        ' A False result after the check clears the row; True keeps it.
                        If Not KaikokabeKeisanChk Then
                            For j As Integer = 0 To 15 : CadData(i, j) = 0 : Next
                        End If
                    End If
                ElseIf CadData(i, 2) = CadData(i, 4) Then
                    SumSyahen = Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))
                    If CadData(i, 9) > 1 AndAlso (SumSyahen < 899 Or SumSyahen > 2001) Then
                        For j As Integer = 0 To 15 : CadData(i, j) = 0 : Next
                    ElseIf CadData(i, 9) > 1 Then
                        JunkabeDATAChk(0) = CadData(i, 0)
                        JunkabeDATAChk(1) = CadData(i, 1)
                        JunkabeDATAChk(2) = CadData(i, 2)
                        JunkabeDATAChk(3) = CadData(i, 3)
                        JunkabeDATAChk(4) = CadData(i, 4)
                        JunkabeDATAChk(5) = CadData(i, 8)
                        JunkabeDATAChk(6) = CadData(i, 12)
                        JunkabeDATAChk(7) = CadData(i, 9)
                        KaikokabeTairyokuChk()
                        If Not KaikokabeKeisanChk Then
                            For j As Integer = 0 To 15 : CadData(i, j) = 0 : Next
                        End If
                    End If
                Else
                    SumSyahen = Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))
                    If CadData(i, 9) > 1 AndAlso (SumSyahen < 899 Or SumSyahen > 2001) Then
                        For j As Integer = 0 To 15 : CadData(i, j) = 0 : Next
                    ElseIf CadData(i, 9) > 1 Then
                        JunkabeDATAChk(0) = CadData(i, 0)
                        JunkabeDATAChk(1) = CadData(i, 1)
                        JunkabeDATAChk(2) = CadData(i, 2)
                        JunkabeDATAChk(3) = CadData(i, 3)
                        JunkabeDATAChk(4) = CadData(i, 4)
                        JunkabeDATAChk(5) = CadData(i, 8)
                        JunkabeDATAChk(6) = CadData(i, 12)
                        JunkabeDATAChk(7) = CadData(i, 9)
                        KaikokabeTairyokuChk()
                        If Not KaikokabeKeisanChk Then
                            For j As Integer = 0 To 15 : CadData(i, j) = 0 : Next
                        End If
                    End If
                End If
            End If
        Next

        ' Marked as changed even when no row was cleared.
        HozonCHK = True
        'もし空白の線データがあったら取り除く
        DataSeiri()
        ' Redraw happens after DataSeiri so the display reflects the compacted table.
        GamenSaihyoji()
        戻るToolStripMenuItem.Enabled = False
        ' Undo is switched off after the bulk change, in both the menu and the toolbar.
        ToolStrip戻る.Enabled = False
    End Sub


    Private Sub 腰垂壁削除全階ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 腰垂壁削除全階ToolStripMenuItem.Click
        ' Same flow as the single-floor handler, but without the Kaisu filter, so code-41 rows on
        ' every floor are tested.
        If MessageBox.Show("全階の耐力に加算できない腰壁・垂れ壁を、" & vbCr & "全て削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then Exit Sub

        If LineCount = 0 Then Exit Sub

        ' Rows are cleared in place during the loop; compaction waits until DataSeiri after it.
        For i As Integer = 1 To LineCount
            If CadData(i, 0) = 41 Then
                If CadData(i, 1) = CadData(i, 3) Then
                    ' Same truncated length and 899–2001 range as the single-floor handler.
                    SumSyahen = Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))
                    If CadData(i, 9) > 1 AndAlso (SumSyahen < 899 Or SumSyahen > 2001) Then
                        For j As Integer = 0 To 15 : CadData(i, j) = 0 : Next
                    ElseIf CadData(i, 9) > 1 Then
                        JunkabeDATAChk(0) = CadData(i, 0)
                        JunkabeDATAChk(1) = CadData(i, 1)
                        JunkabeDATAChk(2) = CadData(i, 2)
                        JunkabeDATAChk(3) = CadData(i, 3)
                        JunkabeDATAChk(4) = CadData(i, 4)
                        JunkabeDATAChk(5) = CadData(i, 8)
                        JunkabeDATAChk(6) = CadData(i, 12)
                        JunkabeDATAChk(7) = CadData(i, 9)
                        ' Each row is checked independently; the shared JunkabeDATAChk buffer is
                        ' overwritten for every candidate.
                        KaikokabeTairyokuChk()
                        If Not KaikokabeKeisanChk Then
                            For j As Integer = 0 To 15 : CadData(i, j) = 0 : Next
                        End If
                    End If
                ElseIf CadData(i, 2) = CadData(i, 4) Then
                    SumSyahen = Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))
                    If CadData(i, 9) > 1 AndAlso (SumSyahen < 899 Or SumSyahen > 2001) Then
                        For j As Integer = 0 To 15 : CadData(i, j) = 0 : Next
                    ElseIf CadData(i, 9) > 1 Then
                        JunkabeDATAChk(0) = CadData(i, 0)
                        JunkabeDATAChk(1) = CadData(i, 1)
                        JunkabeDATAChk(2) = CadData(i, 2)
                        JunkabeDATAChk(3) = CadData(i, 3)
                        JunkabeDATAChk(4) = CadData(i, 4)
                        JunkabeDATAChk(5) = CadData(i, 8)
                        JunkabeDATAChk(6) = CadData(i, 12)
                        JunkabeDATAChk(7) = CadData(i, 9)
                        KaikokabeTairyokuChk()
                        If Not KaikokabeKeisanChk Then
                            For j As Integer = 0 To 15 : CadData(i, j) = 0 : Next
                        End If
                    End If
                Else
                    SumSyahen = Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))
                    If CadData(i, 9) > 1 AndAlso (SumSyahen < 899 Or SumSyahen > 2001) Then
                        For j As Integer = 0 To 15 : CadData(i, j) = 0 : Next
                    ElseIf CadData(i, 9) > 1 Then
                        JunkabeDATAChk(0) = CadData(i, 0)
                        JunkabeDATAChk(1) = CadData(i, 1)
                        JunkabeDATAChk(2) = CadData(i, 2)
                        JunkabeDATAChk(3) = CadData(i, 3)
                        JunkabeDATAChk(4) = CadData(i, 4)
                        JunkabeDATAChk(5) = CadData(i, 8)
                        JunkabeDATAChk(6) = CadData(i, 12)
                        JunkabeDATAChk(7) = CadData(i, 9)
                        KaikokabeTairyokuChk()
                        If Not KaikokabeKeisanChk Then
                            For j As Integer = 0 To 15 : CadData(i, j) = 0 : Next
                        End If
                    End If
                End If
            End If
        Next

        ' Set unconditionally, as in the single-floor handler.
        HozonCHK = True
        'もし空白の線データがあったら取り除く
        DataSeiri()
        GamenSaihyoji()
        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub


    ''' <summary>
    ''' Both tolerance menu items share this handler; the clicked item's Tag selects the 50 or 100
    ''' threshold.
    ''' </summary>
    Private Sub 斜め壁削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 誤差50mm未満ToolStripMenuItem.Click, 誤差100mm未満ToolStripMenuItem.Click
        ' Does nothing unless WorkSentakuSyile is 1.
        If WorkSentakuSyile <> 1 Then Exit Sub

        If LineCount = 0 Then Exit Sub

        Dim i As Integer, j As Integer

        ' A Tag other than 1 or 2 skips both cases but still disables undo at the end.
        Select Case sender.tag
            Case 1
                ' The display is switched to KabeSiyoHyoji 1 with the panel shown and redrawn
                ' before the prompt, so the walls in question are visible while the user decides.
                KabeSiyoHyoji = 1
                KabeSiyo1()
                Panel筋かい表.Visible = True
                GamenSaihyoji()
                ' Proceeds on Yes; on No the deletion is skipped but the display restore below
                ' still runs.
                If MessageBox.Show("この階の、斜め壁誤差50未満を、全て削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> System.Windows.Forms.DialogResult.No Then
                    For i = 0 To LineCount
                        If CadData(i, 0) = 4 And CadData(i, 8) = Kaisu Then
                            ' Exactly vertical or horizontal rows are skipped; only slanted code-4
                            ' rows on this floor are candidates.
                            If CadData(i, 1) = CadData(i, 3) Or CadData(i, 2) = CadData(i, 4) Then
                                Continue For
                            End If
                            ' A slanted row is cleared if either its x or its y offset is under
                            ' 50: (0,0)-(1820,30) is removed, (0,0)-(1820,70) is kept.
                            If Math.Abs(CadData(i, 1) - CadData(i, 3)) < 50 Or Math.Abs(CadData(i, 2) - CadData(i, 4)) < 50 Then
                                For j = 0 To 15
                                    CadData(i, j) = 0
                                Next
                            End If
                        End If
                    Next
                End If
                ' Restore runs whether or not anything was deleted: back to KabeSiyoHyoji 0,
                ' compact the table, reset the view checks, then KabeSiyo2.
                KabeSiyoHyoji = 0
                DataSeiri()
                標準壁表示ToolStripMenuItem.Checked = True
                斜め壁表示ToolStripMenuItem.Checked = False
                Panel筋かい表.Visible = False
                KabeSiyo2()
                ' The panel's final visibility follows the sub-panel menu check rather than
                ' staying as it was before the command.
                If サブパネルToolStripMenuItem.Checked Then
                    Panel筋かい表.Visible = True
                Else
                    Panel筋かい表.Visible = False
                End If
                ' HozonCHK is set even when the user answered No.
                HozonCHK = True
                GamenSaihyoji()
            ' Same flow as Case 1 with a threshold of 100.
            Case 2
                KabeSiyoHyoji = 1
                KabeSiyo1()
                Panel筋かい表.Visible = True
                GamenSaihyoji()
                ' As above, only Yes runs the deletion loop.
                If MessageBox.Show("この階の、斜め壁誤差100未満を、全て削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> System.Windows.Forms.DialogResult.No Then
                    For i = 0 To LineCount
                        If CadData(i, 0) = 4 And CadData(i, 8) = Kaisu Then
                            If CadData(i, 1) = CadData(i, 3) Or CadData(i, 2) = CadData(i, 4) Then
                                Continue For
                            End If
                            ' With 100, (0,0)-(1820,70) is removed, though it survives the 50
                            ' threshold.
                            If Math.Abs(CadData(i, 1) - CadData(i, 3)) < 100 Or Math.Abs(CadData(i, 2) - CadData(i, 4)) < 100 Then
                                For j = 0 To 15
                                    CadData(i, j) = 0
                                Next
                            End If
                        End If
                    Next
                End If
                ' Same restore sequence as Case 1.
                KabeSiyoHyoji = 0
                DataSeiri()
                標準壁表示ToolStripMenuItem.Checked = True
                斜め壁表示ToolStripMenuItem.Checked = False
                Panel筋かい表.Visible = False
                KabeSiyo2()
                ' Panel visibility follows the sub-panel menu check, as in Case 1.
                If サブパネルToolStripMenuItem.Checked Then
                    Panel筋かい表.Visible = True
                Else
                    Panel筋かい表.Visible = False
                End If
                HozonCHK = True
                ' Final redraw after DataSeiri and KabeSiyo2 have updated the data and view mode.
                GamenSaihyoji()
        End Select
        戻るToolStripMenuItem.Enabled = False
        ' Undo is disabled for every Tag value, including unmatched ones.
        ToolStrip戻る.Enabled = False
    End Sub

End Class
