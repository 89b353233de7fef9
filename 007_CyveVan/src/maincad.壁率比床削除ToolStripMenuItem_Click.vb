' Bulk-delete handlers for the maincad form, each run from a menu item after a Yes/No
' confirmation. Rows are matched by record kind in column 0 and by floor in column 8 against
' Kaisu. Every column of a matching row in CadData or JusokuData is then set to zero. Afterwards
' each handler sets HozonCHK, calls DataSeiri or JusokuDATAseiri on the table it changed, redraws
' with GamenSaihyoji and disables both undo controls. The zeroed rows stay in place until those
' calls run.
Imports System
Imports System.ComponentModel ' BackgroundWorker のため
Imports System.Threading ' Thread.Sleep のため
Imports System.Threading.Thread 'マルチスレットのため

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes the square floors on the current floor, which are CadData rows of kind 2. CadData
    ''' rows are scanned from 1 to LineCount, so row 0 is never touched here. Zeroing all 16 columns
    ''' also resets the kind code, so a cleared row no longer matches any kind filter.
    ''' </summary>
    Private Sub 四角床全削除ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 四角床全削除ToolStripMenuItem.Click
        Dim ix As Integer
        Dim ij As Integer

        ' MessageBoxDefaultButton.Button2 makes No the default, so pressing Enter cancels; the
        ' result is compared with vbNo.
        If MessageBox.Show("この階の、四角床を、全て削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then Exit Sub
        ' With no lines the handler returns before setting HozonCHK or redrawing, so an empty
        ' drawing is not marked as changed.
        If LineCount = 0 Then Exit Sub
        For ix = 1 To LineCount
            ' VB's And evaluates both sides; this is harmless because both are plain array reads.
            ' Example: a row with kind 2 and floor 1 is cleared when Kaisu = 1 and kept when Kaisu
            ' = 2.
            If CadData(ix, 0) = 2 And CadData(ix, 8) = Kaisu Then
                For ij = 0 To 15
                    CadData(ix, ij) = 0
                Next
            End If
        Next

        ' Only the handlers for floor kinds 2, 5, 500 and 10 uncheck this box; the balcony,
        ' room-line and wall handlers leave it as it is.
        CheckＤＦ床面積.Checked = False

        HozonCHK = True
        ' The order is clear rows, then DataSeiri, then redraw, so the screen is drawn from the
        ' table after DataSeiri has run on it.
        DataSeiri()
        GamenSaihyoji()

        '戻る禁止
        戻るToolStripMenuItem.Enabled = False
        ' Undo is reachable from both the menu and the toolbar, so both are disabled; leaving
        ' either one enabled would still expose 戻る.
        ToolStrip戻る.Enabled = False
    End Sub

    ''' <summary>
    ''' Same flow as the square-floor handler, but it matches triangular floors, which are kind 5.
    ''' </summary>
    Private Sub 三角床全削除ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 三角床全削除ToolStripMenuItem.Click
        Dim ix As Integer
        Dim ij As Integer

        If MessageBox.Show("この階の、三角床を、全て削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then Exit Sub
        If LineCount = 0 Then Exit Sub
        For ix = 1 To LineCount
            If CadData(ix, 0) = 5 And CadData(ix, 8) = Kaisu Then
                For ij = 0 To 15
                    CadData(ix, ij) = 0
                Next
            End If
        Next

        CheckＤＦ床面積.Checked = False

        HozonCHK = True
        DataSeiri()
        GamenSaihyoji()

        '戻る禁止
        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub

    ''' <summary>
    ''' Same flow, matching polygon floors, which are kind 500.
    ''' </summary>
    Private Sub 多角床全削除ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 多角床全削除ToolStripMenuItem.Click
        Dim ix As Integer
        Dim ij As Integer

        If MessageBox.Show("この階の、多角床を、全て削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then Exit Sub
        If LineCount = 0 Then Exit Sub
        For ix = 1 To LineCount
            If CadData(ix, 0) = 500 And CadData(ix, 8) = Kaisu Then
                For ij = 0 To 15
                    CadData(ix, ij) = 0
                Next
            End If
        Next

        CheckＤＦ床面積.Checked = False

        HozonCHK = True
        DataSeiri()
        GamenSaihyoji()

        '戻る禁止
        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub

    ''' <summary>
    ''' Same flow, matching kind 10, the attic and solar panel records named in the prompt.
    ''' </summary>
    Private Sub 小屋裏物置全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 小屋裏物置全削除ToolStripMenuItem.Click
        Dim ix As Integer
        Dim ij As Integer

        If MessageBox.Show("この階の、小屋裏・太陽光Ｐを、全て削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then Exit Sub
        If LineCount = 0 Then Exit Sub
        For ix = 1 To LineCount
            If CadData(ix, 0) = 10 And CadData(ix, 8) = Kaisu Then
                For ij = 0 To 15
                    CadData(ix, ij) = 0
                Next
            End If
        Next

        CheckＤＦ床面積.Checked = False

        HozonCHK = True
        DataSeiri()
        GamenSaihyoji()

        '戻る禁止
        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub

    ''' <summary>
    ''' One handler serves seven menu items, told apart by their Tag values 1 to 7. Because sender
    ''' is typed Object, sender.tag is resolved by late binding. The cases clear rows in JusokuData,
    ''' whose rows run from 0 to JusokuCount inclusive and are cleared over columns 0 to 10.
    ''' </summary>
    Private Sub 壁率比床削除ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 上削除ToolStripMenuItem.Click, 下削除ToolStripMenuItem.Click, 左削除ToolStripMenuItem.Click, 右削除ToolStripMenuItem.Click, 全削除ToolStripMenuItem.Click, 各階全削除ToolStripMenuItem.Click, 全階全削除ToolStripMenuItem.Click
        Dim ix As Integer
        Dim ij As Integer
        Dim iy As Integer

        ' A Tag outside 1 to 7 matches no case, but execution still reaches the shared tail, which
        ' sets HozonCHK and redraws.
        Select Case sender.tag
            Case 1
                If MessageBox.Show("今表示されている1/4床・上部分を、削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then Exit Sub
                ' With JusokuCount at 0, the handler returns before any state changes.
                If JusokuCount = 0 Then Exit Sub

                iy = 0
                For ix = 0 To JusokuCount
                    ' Kind 2 rows go with the top and bottom parts (column 9 = 3 for top, 2 for
                    ' bottom). Kind 1 rows go with left and right (column 9 = 0 for left, 1 for
                    ' right). iy records whether at least one row was cleared.
                    If JusokuData(ix, 0) = 2 And JusokuData(ix, 8) = Kaisu And JusokuData(ix, 9) = 3 Then
                        For ij = 0 To 10
                            JusokuData(ix, ij) = 0
                        Next
                        iy = 1
                    End If
                Next
                ' If nothing matched, the handler exits before JusokuDATAseiri, HozonCHK and the
                ' redraw, so a no-op deletion leaves the drawing marked as unchanged.
                If iy = 0 Then Exit Sub

            Case 2
                If MessageBox.Show("今表示されている1/4床・下部分を、削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then Exit Sub
                If JusokuCount = 0 Then Exit Sub

                iy = 0
                For ix = 0 To JusokuCount
                    If JusokuData(ix, 0) = 2 And JusokuData(ix, 8) = Kaisu And JusokuData(ix, 9) = 2 Then
                        For ij = 0 To 10
                            JusokuData(ix, ij) = 0
                        Next
                        iy = 1
                    End If
                Next
                If iy = 0 Then Exit Sub

            Case 3
                If MessageBox.Show("今表示されている1/4床・左部分を、削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then Exit Sub
                If JusokuCount = 0 Then Exit Sub

                iy = 0
                For ix = 0 To JusokuCount
                    If JusokuData(ix, 0) = 1 And JusokuData(ix, 8) = Kaisu And JusokuData(ix, 9) = 0 Then
                        For ij = 0 To 10
                            JusokuData(ix, ij) = 0
                        Next
                        iy = 1
                    End If
                Next
                If iy = 0 Then Exit Sub
                ' After the left part is deleted, the Y coordinate label is reset to black and
                ' empty and Label壁量Ｘ is blanked. The right-part case blanks Label壁量Ｙ instead.
                LabelＹ座標D.ForeColor = Color.Black
                LabelＹ座標D.Text = ""
                Label壁量Ｘ.Text = ""


            Case 4
                If MessageBox.Show("今表示されている1/4床・右部分を、削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then Exit Sub
                If JusokuCount = 0 Then Exit Sub

                iy = 0
                For ix = 0 To JusokuCount
                    If JusokuData(ix, 0) = 1 And JusokuData(ix, 8) = Kaisu And JusokuData(ix, 9) = 1 Then
                        For ij = 0 To 10
                            JusokuData(ix, ij) = 0
                        Next
                        iy = 1
                    End If
                Next
                If iy = 0 Then Exit Sub
                LabelＹ座標D.ForeColor = Color.Black
                LabelＹ座標D.Text = ""
                Label壁量Ｙ.Text = ""

            Case 5
                If MessageBox.Show("今表示されている1/4床を、全て削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then Exit Sub
                If JusokuCount = 0 Then Exit Sub

                iy = 0
                ' What counts as "shown" depends on WorkStyle. With 22, the kind 1 left and right
                ' rows (column 9 = 0 or 1) are cleared. With 21, the kind 2 bottom and top rows
                ' (column 9 = 2 or 3) are cleared. With any other WorkStyle, nothing is cleared
                ' and there is no early exit, so the labels are still blanked and the tail marks
                ' the drawing as changed.
                If WorkStyle = 22 Then
                    For ix = 0 To JusokuCount
                        If JusokuData(ix, 0) = 1 And JusokuData(ix, 8) = Kaisu And (JusokuData(ix, 9) = 0 Or JusokuData(ix, 9) = 1) Then
                            For ij = 0 To 10
                                JusokuData(ix, ij) = 0
                            Next
                            iy = 1
                        End If
                    Next
                    If iy = 0 Then Exit Sub

                ElseIf WorkStyle = 21 Then
                    For ix = 0 To JusokuCount
                        If JusokuData(ix, 0) = 2 And JusokuData(ix, 8) = Kaisu And (JusokuData(ix, 9) = 2 Or JusokuData(ix, 9) = 3) Then
                            For ij = 0 To 10
                                JusokuData(ix, ij) = 0
                            Next
                            iy = 1
                        End If
                    Next
                    If iy = 0 Then Exit Sub
                End If
                LabelＹ座標D.ForeColor = Color.Black
                LabelＹ座標D.Text = ""
                Label壁量Ｘ.Text = ""
                Label壁量Ｙ.Text = ""

            Case 6
                If MessageBox.Show("この階の1/4床を、全て削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then Exit Sub
                If JusokuCount = 0 Then Exit Sub

                iy = 0
                For ix = 0 To JusokuCount
                    ' Clears every kind 1 and kind 2 row on the current floor, whatever the value
                    ' in column 9.
                    If (JusokuData(ix, 0) = 1 Or JusokuData(ix, 0) = 2) And JusokuData(ix, 8) = Kaisu Then
                        For ij = 0 To 10
                            JusokuData(ix, ij) = 0
                        Next
                        iy = 1
                    End If
                Next
                If iy = 0 Then Exit Sub
                LabelＹ座標D.ForeColor = Color.Black
                LabelＹ座標D.Text = ""
                Label壁量Ｘ.Text = ""
                Label壁量Ｙ.Text = ""

            Case 7
                If MessageBox.Show("全階の1/4床を、全て削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then Exit Sub
                If JusokuCount = 0 Then Exit Sub
                ' Clears every row up to JusokuCount with no check on kind or floor, then resets
                ' JusokuCount to 0. iy is set here but not read afterwards.
                For ix = 0 To JusokuCount
                    For ij = 0 To 10
                        JusokuData(ix, ij) = 0
                    Next
                    iy = 1
                Next
                JusokuCount = 0
                LabelＹ座標D.ForeColor = Color.Black
                LabelＹ座標D.Text = ""
                Label壁量Ｘ.Text = ""
                Label壁量Ｙ.Text = ""

        End Select

        ' Tag 7 skips JusokuDATAseiri because the table has already been emptied and its count set
        ' to 0.
        If sender.tag < 7 Then
            JusokuDATAseiri()
        End If
        ' After Tag 7 this always clears JusokuChk. For the other tags, it depends on the
        ' JusokuCount left by JusokuDATAseiri.
        If JusokuCount = 0 Then JusokuChk = False

        HozonCHK = True
        GamenSaihyoji()
        '戻る禁止
        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub

    ''' <summary>
    ''' Matches two kinds at once, 21 and 51. Unlike the floor handlers, it does not touch
    ''' CheckＤＦ床面積.
    ''' </summary>
    Private Sub バルコニーその他床全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles バルコニーその他床全削除ToolStripMenuItem.Click
        Dim ix As Integer
        Dim ij As Integer

        If MessageBox.Show("この階の、バルコニー等を、全て削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then Exit Sub
        If LineCount = 0 Then Exit Sub
        For ix = 1 To LineCount
            If (CadData(ix, 0) = 21 Or CadData(ix, 0) = 51) And CadData(ix, 8) = Kaisu Then
                For ij = 0 To 15
                    CadData(ix, ij) = 0
                Next
            End If
        Next

        HozonCHK = True
        DataSeiri()
        GamenSaihyoji()

        '戻る禁止
        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub

    ''' <summary>
    ''' Same flow, matching kind 11, the room-line erase records.
    ''' </summary>
    Private Sub 部屋線消去全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 部屋線消去全削除ToolStripMenuItem.Click
        Dim ix As Integer
        Dim ij As Integer

        If MessageBox.Show("この階の、部屋線消去を、全て削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then Exit Sub
        If LineCount = 0 Then Exit Sub
        For ix = 1 To LineCount
            If CadData(ix, 0) = 11 And CadData(ix, 8) = Kaisu Then
                For ij = 0 To 15
                    CadData(ix, ij) = 0
                Next
            End If
        Next

        HozonCHK = True
        DataSeiri()
        GamenSaihyoji()

        '戻る禁止
        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub

    ''' <summary>
    ''' Same flow, matching bearing walls, which are kind 4.
    ''' </summary>
    Private Sub 耐力壁全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 耐力壁全削除ToolStripMenuItem.Click
        Dim ix As Integer
        Dim ij As Integer

        If MessageBox.Show("この階の、耐力壁を、全て削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then Exit Sub
        If LineCount = 0 Then Exit Sub
        For ix = 1 To LineCount
            If CadData(ix, 0) = 4 And CadData(ix, 8) = Kaisu Then
                For ij = 0 To 15
                    CadData(ix, ij) = 0
                Next
            End If
        Next

        HozonCHK = True
        DataSeiri()
        GamenSaihyoji()

        '戻る禁止
        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub

    ''' <summary>
    ''' Same flow, matching kind 41, the quasi-bearing wall records; the prompt says 準耐力壁等, so the
    ''' kind may cover related records too.
    ''' </summary>
    Private Sub 準耐力壁全削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 準耐力壁全削除ToolStripMenuItem.Click
        Dim ix As Integer
        Dim ij As Integer

        If MessageBox.Show("この階の、準耐力壁等を、全て削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = vbNo Then Exit Sub
        If LineCount = 0 Then Exit Sub
        For ix = 1 To LineCount
            If CadData(ix, 0) = 41 And CadData(ix, 8) = Kaisu Then
                For ij = 0 To 15
                    CadData(ix, ij) = 0
                Next
            End If
        Next

        HozonCHK = True
        DataSeiri()
        GamenSaihyoji()

        '戻る禁止
        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub

End Class
