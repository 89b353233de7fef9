' Menu handlers that bulk-delete records from the shared CadData and SinData tables after a Yes/No
' prompt, or prepare the SinData lines for the TairyokukabeSantei calculation. CadData rows are
' zeroed in place, and DataSeiri then runs before GamenSaihyoji redraws. SinData rows are
' compacted through a scratch array, and column 9 is renumbered separately for each direction. Two
' handlers set Sankozu, lock the menus and main controls, and show SankozuSansyo modelessly;
' nothing here unlocks them again. The last handler flags each SinData line in column 8 when a
' CadData record of type 4 or 41 lies within SakuzuGosa of it, on floor 1 and, when Kaidate is
' nonzero, on floor 2.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "柱梁全削除処理"
    ''' <summary>
    ''' The clicked item's Tag picks the record type. Tags 1, 3 and 4 clear rows whose column 0 is
    ''' 6, 9 or 400 and whose column 8 equals Kaisu; Tag 2 clears every row with 8, whatever its
    ''' column 8. Any other Tag deletes nothing but still disables undo.
    ''' </summary>
    Private Sub 柱関連全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 単柱全削除ToolStripMenuItem.Click, 通し柱全削除ToolStripMenuItem.Click, 出隅柱全削除ToolStripMenuItem.Click, 入力接合金物削除ToolStripMenuItem.Click
        Dim ix As Integer
        Dim iy As Integer
        Dim KODE As Object

        KODE = sender.tag
        If KODE = 1 Then
            If MessageBox.Show("この階の、単柱を、全て削除します。" & vbCr & vbCr & _
           "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = _
           Windows.Forms.DialogResult.No Then Exit Sub

            ' This check comes after the prompt, so the user is asked even when there is nothing
            ' to scan. The loop covers rows 0 through LineCount inclusive.
            If LineCount = 0 Then Exit Sub
            For ix = 0 To LineCount
                If CadData(ix, 0) = 6 And CadData(ix, 8) = Kaisu Then
                    For iy = 0 To 15
                        ' Columns 0 to 15 are zeroed and the row is left in place; only the zero
                        ' in column 0 takes it out of every type test.
                        CadData(ix, iy) = 0
                    Next

                End If
            Next
            ' DataSeiri runs before GamenSaihyoji, so the redraw follows whatever tidying it does
            ' to the zeroed rows.
            HozonCHK = True
            DataSeiri()
            GamenSaihyoji()
        ElseIf KODE = 2 Then
            If MessageBox.Show("通し柱を、全て削除します。" & vbCr & vbCr & _
           "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = _
           Windows.Forms.DialogResult.No Then Exit Sub

            If LineCount = 0 Then Exit Sub
            For ix = 0 To LineCount
                ' This is the only branch without a Kaisu test, so matching rows on every floor
                ' are cleared.
                If CadData(ix, 0) = 8 Then
                    For iy = 0 To 15
                        CadData(ix, iy) = 0
                    Next

                End If
            Next
            HozonCHK = True
            DataSeiri()
            GamenSaihyoji()
        ElseIf KODE = 3 Then
            If MessageBox.Show("この階の、出隅柱を、全て削除します。" & vbCr & vbCr & _
           "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = _
           Windows.Forms.DialogResult.No Then Exit Sub

            If LineCount = 0 Then Exit Sub
            For ix = 0 To LineCount
                If CadData(ix, 0) = 9 And CadData(ix, 8) = Kaisu Then
                    For iy = 0 To 15
                        CadData(ix, iy) = 0
                    Next

                End If
            Next
            HozonCHK = True
            DataSeiri()
            GamenSaihyoji()
        ElseIf KODE = 4 Then
            If MessageBox.Show("この階の、入力接合金物を、全て削除します。" & vbCr & vbCr & _
           "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = _
           Windows.Forms.DialogResult.No Then Exit Sub

            If LineCount = 0 Then Exit Sub
            For ix = 0 To LineCount
                If CadData(ix, 0) = 400 And CadData(ix, 8) = Kaisu Then
                    For iy = 0 To 15
                        CadData(ix, iy) = 0
                    Next

                End If
            Next
            HozonCHK = True
            DataSeiri()
            GamenSaihyoji()
        End If
        戻るToolStripMenuItem.Enabled = False
        ' These lines run after any branch that completes, and after an unmatched Tag. Choosing No
        ' or having LineCount at 0 exits before reaching them.
        ToolStrip戻る.Enabled = False
    End Sub

    ''' <summary>
    ''' Same zero-then-tidy pattern for rows whose column 0 is 7 on the current Kaisu, with no Tag
    ''' dispatch.
    ''' </summary>
    Private Sub 梁全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 梁全削除ToolStripMenuItem.Click
        Dim ix As Integer
        Dim iy As Integer

        If MessageBox.Show("この階の、梁を、全て削除します。" & vbCr & vbCr & _
           "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = _
           Windows.Forms.DialogResult.No Then Exit Sub

        If LineCount = 0 Then Exit Sub
        For ix = 0 To LineCount
            If CadData(ix, 0) = 7 And CadData(ix, 8) = Kaisu Then
                For iy = 0 To 15
                    CadData(ix, iy) = 0
                Next

            End If
        Next
        HozonCHK = True
        DataSeiri()
        GamenSaihyoji()
        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub

    ''' <summary>
    ''' Tag 1 removes SinData lines of type 2 and Tag 2 removes lines of type 1; both then compact
    ''' the table. Tag 3 wipes it entirely. Example for Tag 1 with rows 1 to 4 of types 1, 2, 1, 2:
    ''' rows 2 and 4 are zeroed, rows 1 and 3 move to rows 1 and 2, column 9 becomes 1 and 2,
    ''' XSinCount becomes 2, YSinCount becomes 0 and SinCount becomes 2.
    ''' </summary>
    Private Sub 通り芯全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ｙ方向Ｘ軸通り芯全削除ToolStripMenuItem.Click, 両方向通り芯全削除ToolStripMenuItem.Click, Ｘ方向Ｙ軸通り芯全削除ToolStripMenuItem.Click
        Dim ix As Integer
        Dim iy As Integer
        Dim kx As Integer
        ' vGen is untyped, so it holds Object elements. Its row 0 is never filled because kx is
        ' incremented before each copy.
        Dim vGen(1000, 29)
        Dim KODE As Object

        KODE = sender.tag
        If KODE = 1 Then
            If MessageBox.Show("Ｘ方向Ｙ軸の通り芯を、全て削除します。" & vbCr & vbCr & _
              "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = _
              Windows.Forms.DialogResult.No Then Exit Sub
            ' There are no type 2 lines to delete. YSinCount is zeroed next, then recounted after
            ' compaction.
            If YSinCount = 0 Then Exit Sub

            YSinCount = 0
            For ix = 1 To SinCount
                If SinData(ix, 0) = 2 Then
                    For iy = 0 To 29
                        SinData(ix, iy) = 0
                    Next
                End If
            Next

            ' Surviving rows (column 0 not zero) are copied to vGen in their original order,
            ' starting at row 1.
            kx = 0
            For ix = 1 To SinCount
                If SinData(ix, 0) <> 0 Then
                    kx = kx + 1
                    For iy = 0 To 29
                        vGen(kx, iy) = SinData(ix, iy)
                    Next
                End If
            Next

            ' Rows 0 to 100 are cleared before the survivors are written back from row 1.
            For ix = 0 To 100
                For iy = 0 To 29
                    SinData(ix, iy) = 0
                Next
            Next

            ' When nothing survives, SinData stays zeroed and SinCount becomes 0 below.
            If kx <> 0 Then
                XSinCount = 0
                YSinCount = 0

                For ix = 1 To kx
                    For iy = 0 To 29
                        SinData(ix, iy) = vGen(ix, iy)
                    Next

                    ' Column 9 gets a fresh 1-based sequence for each direction, in surviving
                    ' order.
                    If SinData(ix, 0) = 1 Then
                        XSinCount = XSinCount + 1
                        SinData(ix, 9) = XSinCount
                    ElseIf SinData(ix, 0) = 2 Then
                        YSinCount = YSinCount + 1
                        SinData(ix, 9) = YSinCount
                    End If

                Next

            End If
            ' DFSinCount is kept equal to the compacted SinCount.
            SinCount = kx
            DFSinCount = SinCount

            HozonCHK = True
            GamenSaihyoji()

            '************************************************
        ElseIf KODE = 2 Then
            ' This mirrors the Tag 1 branch with the types swapped: type 1 lines go, and XSinCount
            ' is the guard.
            If MessageBox.Show("Ｙ方向Ｘ軸の通り芯を、全て削除します。" & vbCr & vbCr & _
           "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = _
           Windows.Forms.DialogResult.No Then Exit Sub
            If XSinCount = 0 Then Exit Sub

            XSinCount = 0
            For ix = 1 To SinCount
                If SinData(ix, 0) = 1 Then
                    For iy = 0 To 29
                        SinData(ix, iy) = 0
                    Next
                End If
            Next

            kx = 0
            For ix = 1 To SinCount
                If SinData(ix, 0) <> 0 Then
                    kx = kx + 1
                    For iy = 0 To 29
                        vGen(kx, iy) = SinData(ix, iy)
                    Next
                End If
            Next

            For ix = 0 To 100
                For iy = 0 To 29
                    SinData(ix, iy) = 0
                Next
            Next

            If kx <> 0 Then
                XSinCount = 0
                YSinCount = 0

                For ix = 1 To kx
                    For iy = 0 To 29
                        SinData(ix, iy) = vGen(ix, iy)
                    Next

                    If SinData(ix, 0) = 1 Then
                        XSinCount = XSinCount + 1
                        SinData(ix, 9) = XSinCount
                    ElseIf SinData(ix, 0) = 2 Then
                        YSinCount = YSinCount + 1
                        SinData(ix, 9) = YSinCount
                    End If

                Next

            End If
            SinCount = kx
            DFSinCount = SinCount


            HozonCHK = True
            GamenSaihyoji()


        ElseIf KODE = 3 Then
            If MessageBox.Show("両方向の通り芯を、全て削除します。" & vbCr & vbCr & _
       "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = _
       Windows.Forms.DialogResult.No Then Exit Sub

            ' The branch exits only when both direction counters are already zero. The clearing
            ' below covers rows 1 to 100.
            If YSinCount = 0 And XSinCount = 0 Then Exit Sub
            YSinCount = 0
            XSinCount = 0
            SinCount = 0
            DFSinCount = 0
            For ix = 1 To 100
                For iy = 0 To 29
                    SinData(ix, iy) = 0
                Next
            Next

            HozonCHK = True
            GamenSaihyoji()
        End If

        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub


    ''' <summary>
    ''' Runs only when SinData has lines. MMM records the checked name option: later checks override
    ''' earlier ones, and MMM keeps its previous value when none is checked. The first option is
    ''' then forced on and the view is redrawn before the UI is locked.
    ''' </summary>
    Private Sub 通芯任意一括ToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 通芯任意一括ToolStripMenuItem.Click
        'もし通り芯がなければ作成できない
        If SinCount = 0 Then Exit Sub

        Sankozu = 10
        If デフォルトToolStripMenuItem.Checked = True Then
            MMM = 1
        End If
        If 環境設定内容ToolStripMenuItem.Checked = True Then
            MMM = 2
        End If
        If 任意軸名ToolStripMenuItem.Checked = True Then
            MMM = 3
        End If
        デフォルトToolStripMenuItem.Checked = True
        環境設定内容ToolStripMenuItem.Checked = False
        任意軸名ToolStripMenuItem.Checked = False
        GamenSaihyoji()

        Cursor.Current = Cursors.WaitCursor
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        通り芯編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        ツールToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        ' This lets queued window messages run between disabling the menus and disabling the
        ' panels and toolbar.
        Application.DoEvents()
        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        main_bord.Enabled = False

        ' Show is modeless, so the handler returns at once with the controls still disabled.
        SankozuSansyo.Show()

    End Sub
    ''' <summary>
    ''' Same lock-and-show sequence as above, with Sankozu 11 and no MMM handling or redraw.
    ''' </summary>
    Private Sub 通芯座標一括ToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 通芯座標一括ToolStripMenuItem.Click
        'もし通り芯がなければ作成できない
        If SinCount = 0 Then Exit Sub
        Sankozu = 11

        Cursor.Current = Cursors.WaitCursor
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        通り芯編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        ツールToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        Application.DoEvents()
        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        main_bord.Enabled = False

        SankozuSansyo.Show()

    End Sub

#End Region

#Region "耐力壁線設定"
    ''' <summary>
    ''' Needs both SinData and CadData. If any line already has a positive column 8, Yes clears
    ''' columns 5, 6, 8, 10 to 17 and 19 to 29 of every line, keeping 0 to 4, 7, 9 and 18, while No
    ''' abandons the command. The flags are then rebuilt before TairyokukabeSantei runs.
    ''' </summary>
    Private Sub 耐力壁線設定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 耐力壁線設定ToolStripMenuItem.Click
        Dim ix As Integer = 0
        Dim iy As Integer = 0

        'SinDATAがないときは拒否
        If SinCount = 0 Then Exit Sub
        'CadDATAがない時ははじく
        If LineCount = 0 Then Exit Sub

        For ix = 1 To SinCount
            ' The first positive column 8 jumps to the prompt. If none is found, GoTo T2 skips the
            ' prompt.
            If Val(SinData(ix, 8)) > 0 Then GoTo T1
        Next

        GoTo T2
T1:

        ' Yes is the default button here, unlike the delete prompts, which default to No.
        If MessageBox.Show("既に耐力線が、設定されています。" & vbCr & vbCr & _
            "その設定を破棄して、最初からやり直しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = _
            Windows.Forms.DialogResult.Yes Then


            For ix = 1 To SinCount
                SinData(ix, 5) = 0
                SinData(ix, 6) = 0
                SinData(ix, 8) = 0
                For iy = 10 To 17
                    SinData(ix, iy) = 0
                Next
                For iy = 19 To 29
                    SinData(ix, iy) = 0
                Next
            Next

        Else
            Exit Sub
        End If
T2:
        耐力壁線一括作成確認()
        TairyokukabeSantei() '耐力壁線設定
        ' JikuHyoji is reset to 0 before the redraw.
        JikuHyoji = 0
        GamenSaihyoji()
        MessageBox.Show("耐力線の設定が、完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub
    ''' <summary>
    ''' A line of type 2 matches CadData rows whose column 0 is 4 or 41 and whose columns 2 and 4
    ''' are equal, compared against its column 2. A line of type 1 uses columns 1 and 3, compared
    ''' against its column 1. Column 8 is only raised here, never cleared.
    ''' </summary>
    Private Sub 耐力壁線一括作成確認()
        '_______________　耐力線が設けられているかチェックする　_______________________
        Dim ix As Integer = 0
        Dim iy As Integer = 0

        'X方向
        For ix = 1 To SinCount
            If SinData(ix, 0) = 2 Then
                'Y軸2方向を調べる
                For iy = 1 To LineCount
                    If (CadData(iy, 0) = 4 Or CadData(iy, 0) = 41) And CadData(iy, 8) = 1 And CadData(iy, 2) = CadData(iy, 4) Then
                        ' This is an inclusive tolerance test. With SinData(ix, 2) at 910,
                        ' SakuzuGosa at 5 and CadData(iy, 2) at 912, 912 falls within 905 to 915,
                        ' so the line is flagged. Exit For stops at the first match.
                        If Val(SinData(ix, 2)) - SakuzuGosa <= Val(CadData(iy, 2)) And _
                            Val(SinData(ix, 2)) + SakuzuGosa >= Val(CadData(iy, 2)) Then
                            SinData(ix, 8) = 1 '下方向に耐力壁の属している
                            Exit For
                        End If
                    End If
                Next
                '_______________________________________________________________________________
            ElseIf SinData(ix, 0) = 1 Then 'Y方向
                For iy = 1 To LineCount
                    If (CadData(iy, 0) = 4 Or CadData(iy, 0) = 41) And CadData(iy, 8) = 1 And CadData(iy, 1) = CadData(iy, 3) Then
                        If Val(SinData(ix, 1)) - SakuzuGosa <= Val(CadData(iy, 1)) And _
                            Val(SinData(ix, 1)) + SakuzuGosa >= Val(CadData(iy, 1)) Then
                            SinData(ix, 8) = 1 '下方向に耐力壁の属している
                            Exit For
                        End If
                    End If
                Next
            End If
        Next

        ' With Kaidate at 0, only the floor 1 pass runs, so the flags from this method are 1 or
        ' unchanged.
        If Kaidate = 0 Then Exit Sub

        'X方向
        For ix = 1 To SinCount
            If SinData(ix, 0) = 2 Then
                'Y軸2方向を調べる
                For iy = 1 To LineCount
                    If (CadData(iy, 0) = 4 Or CadData(iy, 0) = 41) And CadData(iy, 8) = 2 And CadData(iy, 2) = CadData(iy, 4) Then
                        If Val(SinData(ix, 2)) - SakuzuGosa <= Val(CadData(iy, 2)) And _
                            Val(SinData(ix, 2)) + SakuzuGosa >= Val(CadData(iy, 2)) Then
                            ' A line matched on both floors ends at 5, and one matched only on
                            ' floor 2 ends at 2.
                            If SinData(ix, 8) = 1 Then
                                SinData(ix, 8) = 5 '上方向に耐力壁の属している
                                Exit For
                            Else
                                SinData(ix, 8) = 2 '上方向に耐力壁の属している
                                Exit For
                            End If
                        End If
                    End If
                Next
                '_______________________________________________________________________________
            ElseIf SinData(ix, 0) = 1 Then 'Y方向
                For iy = 1 To LineCount
                    If (CadData(iy, 0) = 4 Or CadData(iy, 0) = 41) And CadData(iy, 8) = 2 And CadData(iy, 1) = CadData(iy, 3) Then
                        If Val(SinData(ix, 1)) - SakuzuGosa <= Val(CadData(iy, 1)) And _
                            Val(SinData(ix, 1)) + SakuzuGosa >= Val(CadData(iy, 1)) Then
                            If SinData(ix, 8) = 1 Then
                                SinData(ix, 8) = 5 '上方向に耐力壁の属している
                                Exit For
                            Else
                                SinData(ix, 8) = 2 '上方向に耐力壁の属している
                                Exit For
                            End If
                        End If
                    End If
                Next

            End If
        Next

    End Sub
#End Region

End Class
