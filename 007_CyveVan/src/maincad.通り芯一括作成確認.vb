' Handles three form actions. Two of them copy the special floor ratio specs and values between
' ten KankyoSettei slots (370 to 379) and ten text boxes, one in each direction. The third
' rebuilds the whole grid of axis lines from the wall lines in CadData. The rebuild asks for
' confirmation, then clears SinData and the axis counters. It fills the horizontal axes first and
' the vertical axes after them, using ListBox1 as a scratch list of distinct coordinates. Finally
' it calls DataSeiri, ToriSinSeiri and GamenSaihyoji in that order.
Option Strict Off
Option Explicit On

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub Button特殊床倍率読込_Click(sender As Object, e As EventArgs) Handles Button特殊床倍率読込.Click

        ' Uses non-short-circuit And, so all ten slots are read. The load is refused only when
        ' every slot is empty; one filled slot lets it go ahead, and the empty slots are copied as
        ' empty strings.
        If KankyoSettei(370) = "" And KankyoSettei(371) = "" And KankyoSettei(372) = "" And KankyoSettei(373) = "" And KankyoSettei(374) = "" And _
         KankyoSettei(375) = "" And KankyoSettei(376) = "" And KankyoSettei(377) = "" And KankyoSettei(378) = "" And KankyoSettei(379) = "" Then

            MessageBox.Show("特殊床倍率のＤＡＴＡが保存されていません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Exit Sub
        End If

        If MessageBox.Show("特殊床倍率を、環境設定から、読込ます。" & vbCr & vbCr & _
                           "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
            MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then

            ' Slots 370 to 374 hold the five spec texts and slots 375 to 379 the five ratio
            ' values, the same mapping the save handler writes.
            Text床倍率仕様1.Text = KankyoSettei(370)
            Text床倍率仕様2.Text = KankyoSettei(371)
            Text床倍率仕様3.Text = KankyoSettei(372)
            Text床倍率仕様4.Text = KankyoSettei(373)
            Text床倍率仕様5.Text = KankyoSettei(374)
            Text床倍率1.Text = KankyoSettei(375)
            Text床倍率2.Text = KankyoSettei(376)
            Text床倍率3.Text = KankyoSettei(377)
            Text床倍率4.Text = KankyoSettei(378)
            Text床倍率5.Text = KankyoSettei(379)
        Else

            Exit Sub

        End If
    End Sub

    Private Sub Button特殊床倍率保存_Click(sender As Object, e As EventArgs) Handles Button特殊床倍率保存.Click

        If MessageBox.Show("特殊床倍率を、環境設定に、保存します。" & vbCr & vbCr & _
                           "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
            MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then

            ' Writes only to the in-memory KankyoSettei array, and the text is stored as typed, so
            ' a blank box empties its slot.
            KankyoSettei(370) = Text床倍率仕様1.Text
            KankyoSettei(371) = Text床倍率仕様2.Text
            KankyoSettei(372) = Text床倍率仕様3.Text
            KankyoSettei(373) = Text床倍率仕様4.Text
            KankyoSettei(374) = Text床倍率仕様5.Text
            KankyoSettei(375) = Text床倍率1.Text
            KankyoSettei(376) = Text床倍率2.Text
            KankyoSettei(377) = Text床倍率3.Text
            KankyoSettei(378) = Text床倍率4.Text
            KankyoSettei(379) = Text床倍率5.Text

        Else

            Exit Sub

        End If
    End Sub
    Private Sub 通り芯一括作成ToolStripMenuItem_Click_1(sender As System.Object, e As System.EventArgs) Handles 通り芯一括作成ToolStripMenuItem.Click
        通り芯一括作成確認()
    End Sub

    ''' <summary>
    ''' Builds every axis line from scratch, so any earlier axes in SinData are lost once the user
    ''' confirms.
    ''' </summary>
    Private Sub 通り芯一括作成確認()

        Dim param1 As Integer
        Dim param2 As Integer
        Dim param As Integer

        Dim Tempout As String
        Dim TempTori As String

        'Check paichi
        For param1 = 1 To LineCount
            ' Which confirmation appears depends on whether any CadData row has type 41. With one,
            ' the message mentions red and green axes and Yes is the default; otherwise No is the
            ' default.
            If CadData(param1, 0) = 41 Then

                If MessageBox.Show("Ｘ方向・Ｙ方向の通り芯を最初から作成します。" & vbCr & vbCr & _
                               "耐力壁の座標に、自動で通り芯を赤で作成しますが、" & vbCr & _
                               "準耐力壁等のみの通り芯は緑で作成します。" & vbCr & _
                               "その他、必要な通り芯は、手動で追加してください。" & vbCr & vbCr & _
                               "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then

                    Exit Sub

                End If

                ' Jumps past the second dialog so the user is asked only once.
                GoTo Normal

            End If
        Next
        If MessageBox.Show("Ｘ方向・Ｙ方向の通り芯を最初から作成します。" & vbCr & vbCr & _
                           "耐力壁の座標に、自動で通り芯を作成しますが、" & vbCr & _
                           "その他、必要な通り芯は、手動で追加してください。" & vbCr & vbCr & _
                           "よろしいですか？" & vbCr, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
            MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then

            Exit Sub

        End If
Normal:

        ' The counters and SinData rows 0 to 100, columns 0 to 29, are zeroed before filling so no
        ' old axis survives.
        DFSinCount = 0
        SinCount = 0
        XSinCount = 0
        YSinCount = 0

        For param1 = 0 To 100
            For param2 = 0 To 29

                SinData(param1, param2) = 0

            Next
        Next

        ' First pass covers horizontal lines of type 4 or 41, meaning lines whose Y in columns 2
        ' and 4 is exactly equal. ListBox1 holds the distinct Y values, each stored with 50000
        ' added and read back with it removed.
        ListBox1.Items.Clear()
        For param1 = 1 To LineCount

            If (CadData(param1, 0) = 4 Or CadData(param1, 0) = 41) And CadData(param1, 2) = CadData(param1, 4) Then

                If ListBox1.Items.Count = 0 Then

                    Tempout = Val(CadData(param1, 2)) + 50000
                    ListBox1.Items.Add(Tempout)

                Else


                    ' A Y is a duplicate when it lies within plus or minus SakuzuGosa, inclusive,
                    ' of a value already kept, and the first line seen stays as the
                    ' representative. For example, with SakuzuGosa 5, lines at 1000, 1003 and 1010
                    ' keep 1000 and 1010.
                    For param = 0 To ListBox1.Items.Count - 1

                        TempTori = Val(ListBox1.Items(param).ToString) - 50000
                        If Val(TempTori) - SakuzuGosa <= Val(CadData(param1, 2)) And Val(TempTori) + SakuzuGosa >= Val(CadData(param1, 2)) Then

                            GoTo Aru
                        End If

                    Next

                    Tempout = Val(CadData(param1, 2)) + 50000
                    ListBox1.Items.Add(Tempout)
Aru:

                End If

            End If

        Next

        ' For each distinct Y, checks whether any type-4 line matches it within the tolerance.
        ' Column 7 becomes 2 in that case and 9 when only type-41 lines produced the value.
        For param = 0 To ListBox1.Items.Count - 1

            TempTori = Val(ListBox1.Items(param).ToString) - 50000

            For param1 = 1 To LineCount

                If CadData(param1, 0) = 4 And CadData(param1, 2) = CadData(param1, 4) Then

                    If (Val(TempTori) - SakuzuGosa <= Val(CadData(param1, 2)) And _
                        Val(TempTori) + SakuzuGosa >= Val(CadData(param1, 2))) Then

                        GoTo Aru2
                    End If

                End If

            Next
            ' Row param+1 gets type 2 and runs from X -100000 to 100000 at the kept Y. Column 9
            ' holds its 1-based number among the horizontal axes.
            SinData(param + 1, 0) = 2
            SinData(param + 1, 1) = -100000
            SinData(param + 1, 3) = 100000
            SinData(param + 1, 2) = Val(ListBox1.Items(param).ToString) - 50000
            SinData(param + 1, 4) = Val(ListBox1.Items(param).ToString) - 50000
            SinData(param + 1, 7) = 9

            SinData(param + 1, 9) = param + 1

            GoTo Nai2
Aru2:

            SinData(param + 1, 0) = 2
            SinData(param + 1, 1) = -100000
            SinData(param + 1, 3) = 100000
            SinData(param + 1, 2) = Val(ListBox1.Items(param).ToString) - 50000
            SinData(param + 1, 4) = Val(ListBox1.Items(param).ToString) - 50000
            SinData(param + 1, 7) = 2
            SinData(param + 1, 9) = param + 1

Nai2:

        Next

        ' Horizontal axes occupy rows 1 to SinCount, and the vertical pass appends its rows after
        ' them.
        SinCount = ListBox1.Items.Count
        YSinCount = ListBox1.Items.Count

        ' The second pass repeats the same steps on vertical lines, comparing X in columns 1 and 3
        ' instead of Y.
        ListBox1.Items.Clear()
        For param1 = 1 To LineCount

            If (CadData(param1, 0) = 4 Or CadData(param1, 0) = 41) And CadData(param1, 1) = CadData(param1, 3) Then

                If ListBox1.Items.Count = 0 Then

                    Tempout = Val(CadData(param1, 1)) + 50000
                    ListBox1.Items.Add(Tempout)

                Else


                    For param = 0 To ListBox1.Items.Count - 1

                        TempTori = Val(ListBox1.Items(param).ToString) - 50000
                        If Val(TempTori) - SakuzuGosa <= Val(CadData(param1, 1)) And Val(TempTori) + SakuzuGosa >= Val(CadData(param1, 1)) Then

                            GoTo Aru3
                        End If

                    Next

                    Tempout = Val(CadData(param1, 1)) + 50000
                    ListBox1.Items.Add(Tempout)
Aru3:

                End If

            End If

        Next


        For param = 0 To ListBox1.Items.Count - 1

            TempTori = Val(ListBox1.Items(param).ToString) - 50000

            For param1 = 1 To LineCount

                If CadData(param1, 0) = 4 And CadData(param1, 1) = CadData(param1, 3) Then
                    If (Val(TempTori) - SakuzuGosa <= Val(CadData(param1, 1)) And _
                    Val(TempTori) + SakuzuGosa >= Val(CadData(param1, 1))) Then
                        GoTo Aru4
                    End If

                End If

            Next

            ' Vertical axis rows get type 1, a fixed X, and Y from -100000 to 100000, and column 9
            ' restarts at 1 for this direction. For example, with 3 horizontal axes, the first
            ' vertical one goes to row 4 with number 1.
            SinData(SinCount + param + 1, 0) = 1
            SinData(SinCount + param + 1, 1) = Val(ListBox1.Items(param).ToString) - 50000
            SinData(SinCount + param + 1, 3) = Val(ListBox1.Items(param).ToString) - 50000
            SinData(SinCount + param + 1, 2) = -100000
            SinData(SinCount + param + 1, 4) = 100000
            SinData(SinCount + param + 1, 7) = 9

            SinData(SinCount + param + 1, 9) = param + 1
            GoTo Nai4


Aru4:
            SinData(SinCount + param + 1, 0) = 1
            SinData(SinCount + param + 1, 1) = Val(ListBox1.Items(param).ToString) - 50000
            SinData(SinCount + param + 1, 3) = Val(ListBox1.Items(param).ToString) - 50000
            SinData(SinCount + param + 1, 2) = -100000
            SinData(SinCount + param + 1, 4) = 100000
            SinData(SinCount + param + 1, 7) = 2
            SinData(SinCount + param + 1, 9) = param + 1
Nai4:
        Next
        ' SinCount ends as the total of both directions, and XSinCount as the vertical count
        ' alone.
        SinCount = SinCount + ListBox1.Items.Count
        XSinCount = ListBox1.Items.Count

        ' The tidy-up and redraw run only after both passes, once SinData and all counters hold
        ' their final values.
        DataSeiri()

        ToriSinSeiri()

        GamenSaihyoji()

    End Sub

End Class
