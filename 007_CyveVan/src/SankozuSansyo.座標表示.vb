' Fills the form's X and Y axis grids and lists from the line table SinData, and handles the
' always-on-top checkbox, fixed column widths on two list views and row selection in ListView3.
' 座標表示 makes two passes over SinData: one for kind 1, with the coordinate in column 1, and one for
' kind 2, with the coordinate in column 2. In each pass maincad.ListBox2 serves as a scratch set
' of distinct scaled coordinates, and then one grid row and one list entry are added per matching
' line. Selecting in ListView3 sets SuiheiyukaNo and SuiheiyukaNo2 and shows them in Label仕様番号 and
' Label12.
Option Strict Off
Option Explicit On

Partial Public Class SankozuSansyo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the list boxes are cleared here; rows are appended to DataGridView任意Ｘ and
    ''' DataGridView任意Ｙ as they stand. With SinCount 0 nothing is touched. maincad.ListBox2 is left
    ''' holding the Y keys on return.
    ''' </summary>
    Private Sub 座標表示()
        Dim i As Integer
        Dim j As Integer
        Dim 仕様 As String
        If SinCount = 0 Then Exit Sub
        'ﾘｽﾄﾎﾞｯｸｽクリア
        maincad.ListBox2.Items.Clear()
        ListBox1.Items.Clear()

        ' Each kind-1 coordinate is stored once as coordinate*10+500000, so 1234.5 becomes 512345.
        ' Contains drops repeats, so two lines at 1234.5 give one key.
        For i = 1 To SinCount
            If SinData(i, 0) = 1 Then
                If Not maincad.ListBox2.Items.Contains(SinData(i, 1) * 10 + 500000) Then
                    maincad.ListBox2.Items.Add(SinData(i, 1) * 10 + 500000)    '小数点入力対応[mm]
                End If
            End If
        Next i
        If maincad.ListBox2.Items.Count <> 0 Then
            For j = 0 To maincad.ListBox2.Items.Count - 1
                For i = 1 To SinCount
                    ' The key is decoded back, (512345-500000)/10 = 1234.5, and each kind-1 line
                    ' within SakuzuGosa of it matches, so with SakuzuGosa 1 a line at 1235 also
                    ' counts. Lines are emitted in the order of the keys, with one grid row and
                    ' one ListBox1 entry per match.
                    If SinData(i, 0) = 1 And SinData(i, 1) - SakuzuGosa <= (Val(maincad.ListBox2.Items(j).ToString) - 500000) / 10 And SinData(i, 1) + SakuzuGosa >= (Val(maincad.ListBox2.Items(j).ToString) - 500000) / 10 Then
                        ' The name column takes the custom name in column 18 (blank when it is
                        ' "0"). Otherwise it is "X" plus the number in column 9 under the default
                        ' menu, or chosen by XJikumei: 0 gives the same, 3 the bare number, and
                        ' any other value a converted name.
                        If maincad.任意軸名ToolStripMenuItem.Checked Then
                            仕様 = ""
                            仕様 = SinData(i, 18)
                            If 仕様 = "0" Then
                                DataGridView任意Ｘ.Rows.Add("", SinData(i, 1)) 'X1追加2012
                            Else
                                DataGridView任意Ｘ.Rows.Add(SinData(i, 18), SinData(i, 1)) 'X1追加2012
                            End If
                        ElseIf maincad.デフォルトToolStripMenuItem.Checked Then
                            DataGridView任意Ｘ.Rows.Add("X" & SinData(i, 9), SinData(i, 1)) 'X1追加2012
                        Else
                            If XJikumei = 0 Then
                                DataGridView任意Ｘ.Rows.Add("X" & SinData(i, 9), SinData(i, 1)) 'X1追加2012
                            ElseIf XJikumei = 3 Then
                                DataGridView任意Ｘ.Rows.Add(SinData(i, 9), SinData(i, 1)) 'X1追加2012
                            Else
                                ' JikumeiHenko gets the direction and number through these shared
                                ' fields, and its result is read from JikuNameHen right after the
                                ' call, so both assignments must come first.
                                JikumeiHoko = 1
                                JikumeiSuji = SinData(i, 9)
                                Call JikumeiHenko()
                                DataGridView任意Ｘ.Rows.Add(JikuNameHen, SinData(i, 1)) 'X1追加2012
                            End If
                        End If
                        ListBox1.Items.Add(SinData(i, 1))
                    End If
                Next i
            Next j
        End If

        'ﾘｽﾄﾎﾞｯｸｽクリア
        maincad.ListBox2.Items.Clear()
        ListBox2.Items.Clear()

        ' Same pass for kind-2 lines, keyed on column 2 and filling DataGridView任意Ｙ and ListBox2.
        For i = 1 To SinCount
            If SinData(i, 0) = 2 Then
                If Not maincad.ListBox2.Items.Contains(SinData(i, 2) * 10 + 500000) Then
                    maincad.ListBox2.Items.Add(SinData(i, 2) * 10 + 500000)    '小数点入力対応[mm]
                End If
            End If
        Next i

        ' With no kind-2 lines the method ends here, after the X side has already been filled.
        If maincad.ListBox2.Items.Count = 0 Then Exit Sub
        For j = 0 To maincad.ListBox2.Items.Count - 1
            For i = 1 To SinCount
                If SinData(i, 0) = 2 And SinData(i, 2) - SakuzuGosa <= (Val(maincad.ListBox2.Items(j).ToString) - 500000) / 10 And SinData(i, 2) + SakuzuGosa >= (Val(maincad.ListBox2.Items(j).ToString) - 500000) / 10 Then
                    If maincad.任意軸名ToolStripMenuItem.Checked Then
                        仕様 = ""
                        仕様 = SinData(i, 18)
                        If 仕様 = "0" Then
                            DataGridView任意Ｙ.Rows.Add("", SinData(i, 2)) 'X1追加2012
                        Else
                            DataGridView任意Ｙ.Rows.Add(SinData(i, 18), SinData(i, 2))
                        End If
                    ElseIf maincad.デフォルトToolStripMenuItem.Checked Then
                        DataGridView任意Ｙ.Rows.Add("Y" & SinData(i, 9), SinData(i, 2)) 'X1追加2012
                    Else
                        If YJikumei = 0 Then
                            DataGridView任意Ｙ.Rows.Add("Y" & SinData(i, 9), SinData(i, 2)) 'X1追加2012
                        ElseIf YJikumei = 3 Then
                            DataGridView任意Ｙ.Rows.Add(SinData(i, 9), SinData(i, 2)) 'X1追加2012
                        Else
                            ' Same hand-off as for X, with direction 2.
                            JikumeiHoko = 2
                            JikumeiSuji = SinData(i, 9)
                            Call JikumeiHenko()
                            DataGridView任意Ｙ.Rows.Add(JikuNameHen, SinData(i, 2)) 'X1追加2012
                        End If
                    End If
                    ListBox2.Items.Add(SinData(i, 2))
                End If
            Next i
        Next j
    End Sub

    ''' <summary>
    ''' Keeps the window above other windows while the box is checked.
    ''' </summary>
    Private Sub Check最前面_CheckedChanged(sender As Object, e As EventArgs) Handles Check最前面.CheckedChanged
        If Check最前面.Checked = True Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If
    End Sub

    ''' <summary>
    ''' Resetting NewWidth to the current width and cancelling the change locks each column at its
    ''' width; ListView3 below is handled the same way.
    ''' </summary>
    Private Sub ListView1_ColumnWidthChanging(sender As Object, e As ColumnWidthChangingEventArgs) Handles ListView1.ColumnWidthChanging

        e.NewWidth = ListView1.Columns(e.ColumnIndex).Width
        e.Cancel = True

    End Sub
    Private Sub ListView3_ColumnWidthChanging(sender As Object, e As ColumnWidthChangingEventArgs) Handles ListView3.ColumnWidthChanging

        e.NewWidth = ListView3.Columns(e.ColumnIndex).Width
        e.Cancel = True

    End Sub

    Private Sub ListView3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView3.SelectedIndexChanged
        Dim j, i As Integer

        ' j ends as the last entry of SelectedIndices, converted from its text because Option
        ' Strict is off. With nothing selected it stays 0, so clearing the selection acts like
        ' picking row 0 and reads that row's subitem 3.
        j = 0
        For i = 0 To ListView3.SelectedItems.Count - 1
            j = ListView3.SelectedIndices(i).ToString
        Next i

        ' Rows 0-19 map to specs 1-20 and rows 40-44 to 22-26; both take their value from subitem 3.
        ' Any other row, including 20 and 39, gives 0.
        If j < 20 Then
            SuiheiyukaNo = j + 1
            SuiheiyukaNo2 = Val(ListView3.Items(j).SubItems(3).Text)
        ElseIf j > 20 And j < 39 Then
            SuiheiyukaNo = 0
            SuiheiyukaNo2 = 0
        ElseIf j > 39 And j < 45 Then
            SuiheiyukaNo = j - 18
            SuiheiyukaNo2 = Val(ListView3.Items(j).SubItems(3).Text)
        Else
            SuiheiyukaNo = 0
            SuiheiyukaNo2 = 0
        End If

        ' Spec numbers 1 to 20 show as circled digits and 22 to 26 as "41" to "45", which is the
        ' row index plus one: row 42 gives 24 and "43". Anything below 1 clears the label.
        If SuiheiyukaNo < 1 Then
            Label仕様番号.Text = ""
        ElseIf SuiheiyukaNo <= 20 Then
            If SuiheiyukaNo = 1 Then
                Label仕様番号.Text = "①"
            End If
            If SuiheiyukaNo = 2 Then
                Label仕様番号.Text = "②"
            End If
            If SuiheiyukaNo = 3 Then
                Label仕様番号.Text = "③"
            End If
            If SuiheiyukaNo = 4 Then
                Label仕様番号.Text = "④"
            End If
            If SuiheiyukaNo = 5 Then
                Label仕様番号.Text = "⑤"
            End If
            If SuiheiyukaNo = 6 Then
                Label仕様番号.Text = "⑥"
            End If
            If SuiheiyukaNo = 7 Then
                Label仕様番号.Text = "⑦"
            End If
            If SuiheiyukaNo = 8 Then
                Label仕様番号.Text = "⑧"
            End If
            If SuiheiyukaNo = 9 Then
                Label仕様番号.Text = "⑨"
            End If
            If SuiheiyukaNo = 10 Then
                Label仕様番号.Text = "⑩"
            End If
            If SuiheiyukaNo = 11 Then
                Label仕様番号.Text = "⑪"
            End If
            If SuiheiyukaNo = 12 Then
                Label仕様番号.Text = "⑫"
            End If
            If SuiheiyukaNo = 13 Then
                Label仕様番号.Text = "⑬"
            End If
            If SuiheiyukaNo = 14 Then
                Label仕様番号.Text = "⑭"
            End If
            If SuiheiyukaNo = 15 Then
                Label仕様番号.Text = "⑮"
            End If
            If SuiheiyukaNo = 16 Then
                Label仕様番号.Text = "⑯"
            End If
            If SuiheiyukaNo = 17 Then
                Label仕様番号.Text = "⑰"
            End If
            If SuiheiyukaNo = 18 Then
                Label仕様番号.Text = "⑱"
            End If
            If SuiheiyukaNo = 19 Then
                Label仕様番号.Text = "⑲"
            End If
            If SuiheiyukaNo = 20 Then
                Label仕様番号.Text = "⑳"
            End If
        ElseIf SuiheiyukaNo >= 22 And SuiheiyukaNo <= 26 Then
            If SuiheiyukaNo = 22 Then
                Label仕様番号.Text = "41"
            End If
            If SuiheiyukaNo = 23 Then
                Label仕様番号.Text = "42"
            End If
            If SuiheiyukaNo = 24 Then
                Label仕様番号.Text = "43"
            End If
            If SuiheiyukaNo = 25 Then
                Label仕様番号.Text = "44"
            End If
            If SuiheiyukaNo = 26 Then
                Label仕様番号.Text = "45"
            End If
        End If

        ' Two decimals are always shown, so a subitem of "2.5" appears as "2.50" and an unreadable
        ' one as "0.00".
        Label12.Text = Format(SuiheiyukaNo2, "0.00")

    End Sub

End Class
