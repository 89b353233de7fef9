' Form that shows per-floor check results and lets the X and Y lines kept in the shared SinData
' table be edited by name or by position. The three floor buttons either fill the ratio and corner
' labels from precomputed arrays (when SetugoKekkaHyoji is 1) or pass the floor to JusinGosinList
' through HyojiKaisu. 通り芯表示 loads one grid row per line, prefixed with "X" or "Y", in the order of
' a position list built in maincad.ListBox2. Button設定_Click reads the grids back into SinData,
' matching by name when Sankozu is 10 and by position when it is 11. Both the load and the save
' depend on that one-letter prefix and on grid rows keeping their order.
Partial Public Class SankozuSansyo
    Inherits System.Windows.Forms.Form

    Friend WithEvents Radio３階 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio２階 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio１階 As System.Windows.Forms.RadioButton
    Friend WithEvents Label隅片率判定 As System.Windows.Forms.Label
    Friend WithEvents Label隅両率判定 As System.Windows.Forms.Label
    Friend WithEvents Label隅片率 As System.Windows.Forms.Label
    Friend WithEvents Label隅両率 As System.Windows.Forms.Label
    Friend WithEvents LabelＹ直下率判定 As System.Windows.Forms.Label
    Friend WithEvents LabelＹ直下率 As System.Windows.Forms.Label
    Friend WithEvents LabelＸ直下率判定 As System.Windows.Forms.Label
    Friend WithEvents LabelＸ直下率 As System.Windows.Forms.Label
    Friend WithEvents DataGridView任意Ｘ As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView任意Ｙ As System.Windows.Forms.DataGridView
    Friend WithEvents Label柱直下率判定 As System.Windows.Forms.Label
    Friend WithEvents Label柱直下率 As System.Windows.Forms.Label
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents ListBox2 As System.Windows.Forms.ListBox


    ''' <summary>
    ''' Shared by the three floor buttons, whose Tag 0, 1 or 2 picks the floor. CheckedChanged fires
    ''' both for the button being cleared and for the one being set. All three are therefore reset
    ''' to Standard first, and the handler leaves early for the cleared one. As a result, only the
    ''' newly checked button ends in Popup style, and the rest of the handler runs once per switch.
    ''' </summary>
    Private Sub Radio１階_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Radio１階.CheckedChanged, Radio２階.CheckedChanged, Radio３階.CheckedChanged

        Radio１階.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Radio２階.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Radio３階.FlatStyle = System.Windows.Forms.FlatStyle.Standard

        Select Case sender.tag
            Case 0
                If Radio１階.Checked = False Then Exit Sub
                Radio１階.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Case 1
                If Radio２階.Checked = False Then Exit Sub
                Radio２階.FlatStyle = System.Windows.Forms.FlatStyle.Popup
            Case 2
                If Radio３階.Checked = False Then Exit Sub
                Radio３階.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        End Select

        ''非表示時 数値のみで表示する
        If SetugoKekkaHyoji = 1 Then
            ' The ratio arrays are indexed by Tag directly; for Tag 0 nothing is read and the
            ' ratio labels are blanked with "----".
            If sender.tag = 0 Then
                LabelＸ直下率.Text = "----"
                LabelＹ直下率.Text = "----"
                LabelＸ直下率判定.Text = ""
                LabelＹ直下率判定.Text = ""
                Label柱直下率.Text = "----"
                Label柱直下率判定.Text = ""
            Else

                LabelＸ直下率.Text = Format(TyokaKabeRituX(sender.tag), "0.00")
                LabelＹ直下率.Text = Format(TyokaKabeRituY(sender.tag), "0.00")

                ' Grading bands, the same for the X, Y and column ratios: 0.6 and above ◎, 0.5 up
                ' to 0.6 ○, 0.4 up to 0.5 △, below 0.4 ×. For example, 0.55 fails the first test
                ' and passes the second, giving ○.
                If TyokaKabeRituX(sender.tag) >= 0.6 Then
                    LabelＸ直下率判定.Text = "◎"
                ElseIf TyokaKabeRituX(sender.tag) >= 0.5 Then
                    LabelＸ直下率判定.Text = "○"
                ElseIf TyokaKabeRituX(sender.tag) >= 0.4 Then
                    LabelＸ直下率判定.Text = "△"
                Else
                    LabelＸ直下率判定.Text = "×"
                End If

                If TyokaKabeRituY(sender.tag) >= 0.6 Then
                    LabelＹ直下率判定.Text = "◎"
                ElseIf TyokaKabeRituY(sender.tag) >= 0.5 Then
                    LabelＹ直下率判定.Text = "○"
                ElseIf TyokaKabeRituY(sender.tag) >= 0.4 Then
                    LabelＹ直下率判定.Text = "△"
                Else
                    LabelＹ直下率判定.Text = "×"
                End If


                ' The column ratio is shown only while maincad's 枠組壁工法 box is unchecked; otherwise
                ' its labels are blanked just as for Tag 0.
                If maincad.Check枠組壁工法.Checked = False Then
                    Label柱直下率.Text = Format(TyokaHasiraRitu(sender.tag), "0.00")

                    If TyokaHasiraRitu(sender.tag) >= 0.6 Then
                        Label柱直下率判定.Text = "◎"
                    ElseIf TyokaHasiraRitu(sender.tag) >= 0.5 Then
                        Label柱直下率判定.Text = "○"
                    ElseIf TyokaHasiraRitu(sender.tag) >= 0.4 Then
                        Label柱直下率判定.Text = "△"
                    Else
                        Label柱直下率判定.Text = "×"
                    End If
                Else
                    Label柱直下率.Text = "----"
                    Label柱直下率判定.Text = ""
                End If

            End If

            ' The corner counts use Tag + 1, so these arrays are read by floor number 1 to 3 while
            ' the ratio arrays above use 0 to 2. This part runs for every floor, Tag 0 included.
            Label隅両率.Text = SumiKadoKasyo0(sender.tag + 1)
            Label隅片率.Text = SumiKadoKasyo1(sender.tag + 1)

            ' Both-side counts are graded 0 ◎, 1 ○, 2 △, anything else ×.
            If SumiKadoKasyo0(sender.tag + 1) = 0 Then
                Label隅両率判定.Text = "◎"
            ElseIf SumiKadoKasyo0(sender.tag + 1) = 1 Then
                Label隅両率判定.Text = "○"
            ElseIf SumiKadoKasyo0(sender.tag + 1) = 2 Then
                Label隅両率判定.Text = "△"
            Else
                Label隅両率判定.Text = "×"
            End If


            ' One-side counts are graded more loosely: 0 ◎, 1 or 2 ○ (the <= 2 test), 3 △,
            ' anything else ×. For example, a count of 2 gives ○ here but △ in the both-side
            ' grading above.
            If SumiKadoKasyo1(sender.tag + 1) = 0 Then
                Label隅片率判定.Text = "◎"
            ElseIf SumiKadoKasyo1(sender.tag + 1) <= 2 Then
                Label隅片率判定.Text = "○"
            ElseIf SumiKadoKasyo1(sender.tag + 1) = 3 Then
                Label隅片率判定.Text = "△"
            Else
                Label隅片率判定.Text = "×"
            End If

            ' Leaving here keeps this label-only path from also changing HyojiKaisu and calling
            ' JusinGosinList.
            Exit Sub
        End If

        ''非表示になっていなかった場合の処理-------------------------------------------------------------------------------------------------------------

        HyojiKaisu = sender.tag + 1

        ' HyojiKaisu is set to the floor number 1 to 3 just before the call, so JusinGosinList
        ' receives the floor through that shared variable.
        Call JusinGosinList()

    End Sub

    ''' <summary>
    ''' Handles both buttons: Tag 1 applies the grid edits to SinData according to Sankozu, and Tag
    ''' 2 changes nothing. Both then close the form. The validation exits return before Me.Close, so
    ''' a rejected entry keeps the form open for correction.
    ''' </summary>
    Private Sub Button設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button設定.Click, Button戻る.Click

        Dim i, j As Integer
        Dim tempName, tempData, tempAite As String
        Dim Gosachk, AxisChk, FuriChk As Integer

        tempName = ""
        tempData = ""
        tempAite = ""

        If sender.tag = 1 Then
            If Sankozu = 10 Then
                If DataGridView任意Ｘ.Rows.Count > 0 Then
                    AxisChk = 0

                    ' A value of "0" in column 1 of any X row blocks the whole save. Nothing is
                    ' written to SinData unless both grids pass, because the writes come after
                    ' both checks.
                    For i = 0 To DataGridView任意Ｘ.Rows.Count - 1

                        If DataGridView任意Ｘ.Rows(i).Cells(1).Value.ToString = "0" Then
                            AxisChk = 1
                        End If

                    Next i
                End If
                If AxisChk = 1 Then
                    MessageBox.Show("Ｘ通り軸名に、「0」は指定できません。" & vbCr & vbCr & _
                                    "再度、入力して下さい。", "確認", _
                                     MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Exit Sub

                End If
                If DataGridView任意Ｙ.Rows.Count > 0 Then
                    AxisChk = 0

                    For i = 0 To DataGridView任意Ｙ.Rows.Count - 1

                        tempName = Mid(DataGridView任意Ｙ.Rows(i).Cells(0).Value.ToString, 2)

                        If DataGridView任意Ｙ.Rows(i).Cells(1).Value.ToString = "0" Then
                            AxisChk = 1
                        End If

                    Next i
                End If
                If AxisChk = 1 Then
                    MessageBox.Show("Ｙ通り軸名に、「0」は指定できません。" & vbCr & vbCr & _
                                    "再度、入力して下さい。", "確認", _
                                     MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Exit Sub

                End If

                If DataGridView任意Ｘ.Rows.Count > 0 Then

                    For i = 0 To DataGridView任意Ｘ.Rows.Count - 1

                        ' Mid from position 2 drops the one-letter prefix that 通り芯表示 puts before
                        ' each name, leaving the bare name to compare with SinData(j, 9); for
                        ' example, "XA" becomes "A".
                        tempName = Mid(DataGridView任意Ｘ.Rows(i).Cells(0).Value.ToString, 2)
                        tempData = DataGridView任意Ｘ.Rows(i).Cells(1).Value.ToString

                        ' Every kind 1 line whose name matches receives the new value in column
                        ' 18, so duplicate names are all updated, while a row whose name matches
                        ' no line changes nothing.
                        For j = 1 To SinCount

                            '比較する相手通り名
                            tempAite = SinData(j, 9)

                            If SinData(j, 0) = 1 And tempName = tempAite Then
                                SinData(j, 18) = tempData
                            End If

                        Next j

                    Next i

                End If


                If DataGridView任意Ｙ.Rows.Count > 0 Then

                    For i = 0 To DataGridView任意Ｙ.Rows.Count - 1

                        tempName = Mid(DataGridView任意Ｙ.Rows(i).Cells(0).Value.ToString, 2)
                        tempData = DataGridView任意Ｙ.Rows(i).Cells(1).Value.ToString

                        For j = 1 To SinCount

                            '比較する相手通り名
                            tempAite = SinData(j, 9)

                            ' Y rows are matched only against kind 2 lines, so an X line and a Y
                            ' line sharing a name never overwrite each other.
                            If SinData(j, 0) = 2 And tempName = tempAite Then
                                SinData(j, 18) = tempData
                            End If

                        Next j

                    Next i

                End If

                ' MMM is set to 3 only after a Sankozu 10 save; the Sankozu 11 branch and the
                ' return button leave it unchanged.
                MMM = 3



            ElseIf Sankozu = 11 Then

                Gosachk = 0

                FuriChk = 0

                If DataGridView任意Ｘ.Rows.Count > 0 Then

                    For i = 0 To DataGridView任意Ｘ.Rows.Count - 1

                        ' Item i of ListBox1 is taken as the position row i held before editing,
                        ' so ListBox1 must list the X rows in the same count and order as the
                        ' grid.
                        tempName = ListBox1.Items(i).ToString()
                        tempData = DataGridView任意Ｘ.Rows(i).Cells(1).Value.ToString

                        For j = 1 To SinCount

                            ' A line matches when its X position (column 1) lies within ±
                            ' SakuzuGosa of the old value and the new value differs from the old
                            ' by at most 100. For example, with old value 3640, tolerance 5 and
                            ' new value 3700, a line at 3642 lies in 3635 to 3645 and the
                            ' difference is 60, so columns 1 and 3 both become 3700. With a new
                            ' value of 3800 the difference is 160 and no line matches.
                            If SinData(j, 0) = 1 _
                            And Val(SinData(j, 1)) >= Val(tempName) - Val(SakuzuGosa) _
                            And Val(SinData(j, 1)) <= Val(tempName) + Val(SakuzuGosa) _
                            And Math.Abs(Val(tempName) - Val(tempData)) <= 100 Then

                                SinData(j, 1) = Val(tempData)
                                SinData(j, 3) = Val(tempData)

                                ' Only the first matching line is moved; the jump skips the
                                ' remaining lines and the flag below.
                                GoTo EXTE1
                            End If

                        Next j

                        ' Reached only when no line matched, either because none lay within
                        ' tolerance or because the change was over 100. That row is left as it
                        ' was.
                        FuriChk = 1
EXTE1:
                    Next i
                End If

                If DataGridView任意Ｙ.Rows.Count > 0 Then

                    For i = 0 To DataGridView任意Ｙ.Rows.Count - 1

                        tempName = ListBox2.Items(i).ToString()
                        tempData = DataGridView任意Ｙ.Rows(i).Cells(1).Value.ToString

                        For j = 1 To SinCount

                            If SinData(j, 0) = 2 _
                                And Val(SinData(j, 2)) >= Val(tempName) - Val(SakuzuGosa) _
                                And Val(SinData(j, 2)) <= Val(tempName) + Val(SakuzuGosa) _
                                And Math.Abs(Val(tempName) - Val(tempData)) <= 100 Then

                                ' Y lines use column 2 for position and also write column 4, with
                                ' ListBox2 supplying the old values.
                                SinData(j, 2) = Val(tempData)
                                SinData(j, 4) = Val(tempData)

                                GoTo EXTE2
                            End If

                        Next j

                        Gosachk = 1
EXTE2:

                    Next i
                End If

                ' Each warning appears at most once, however many rows were rejected, and rows
                ' already accepted stay written.
                If FuriChk = 1 Then
                    MessageBox.Show("Ｘ軸名通り芯座標の数値が、今までの値と 100mm 以上" & vbCr & _
                                    "違っていますので、変更しません。" & vbCr & vbCr & _
                                    "大きく違う場合は、通り芯を削除・新規入力して下さい。" _
                                    , "注意", _
                                     MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                End If
                If Gosachk = 1 Then
                    MessageBox.Show("Ｙ軸名通り芯座標の数値が、今までの値と 100mm 以上" & vbCr & _
                                    "違っていますので、変更しません。" & vbCr & vbCr & _
                                    "大きく違う場合は、通り芯を削除・新規入力して下さい。" _
                                    , "注意", _
                                     MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

                ' After position edits every line is rechecked: TorisinHenNO is set to the line
                ' index before Ippan_TorisinChk. If the call leaves it at 1000, column 7 becomes
                ' 2; otherwise it becomes 9.
                For i = 1 To SinCount
                    TorisinHenNO = i

                    Call Ippan_TorisinChk()

                    If TorisinHenNO = 1000 Then
                        SinData(i, 7) = 2
                    Else
                        SinData(i, 7) = 9
                    End If
                Next i


            End If

        ElseIf sender.tag = 2 Then
        End If

        Me.Close()

    End Sub

    ''' <summary>
    ''' Fills the X and Y grids from SinData, borrowing maincad.ListBox2 as a scratch list of
    ''' distinct positions. The list is cleared on entry and between passes, and afterwards it still
    ''' holds the Y positions.
    ''' </summary>
    Private Sub 通り芯表示()
        Dim k, i As Integer

        If SinCount = 0 Then
            Exit Sub
        End If

        maincad.ListBox2.Items.Clear()

        For k = 1 To SinCount

            If SinData(k, 0) = 1 Then

                ' Each X position is stored as position * 10 + 500000 and added only once, through
                ' Contains; for example, 910 becomes 509100.
                If Not maincad.ListBox2.Items.Contains(SinData(k, 1) * 10 + 500000) Then
                    maincad.ListBox2.Items.Add(SinData(k, 1) * 10 + 500000)
                End If

            End If

        Next k

        If maincad.ListBox2.Items.Count <> 0 Then
            For i = 0 To maincad.ListBox2.Items.Count - 1

                For k = 1 To SinCount

                    ' Each key is decoded with (value - 500000) / 10, so 509100 gives 910. Every X
                    ' line at that position gets a row of "X" plus its name and its column 18
                    ' value, so lines sharing a position produce several rows.
                    If SinData(k, 0) = 1 And SinData(k, 1) = (Val(maincad.ListBox2.Items(i).ToString()) - 500000) / 10 Then
                        DataGridView任意Ｘ.Rows.Add("X" & SinData(k, 9),
                           SinData(k, 18))
                    End If
                Next k
            Next i
        End If

        maincad.ListBox2.Items.Clear()
        For k = 1 To SinCount

            If SinData(k, 0) = 2 Then

                If Not maincad.ListBox2.Items.Contains(SinData(k, 2) * 10 + 500000) Then
                    maincad.ListBox2.Items.Add(SinData(k, 2) * 10 + 500000)
                End If

            End If

        Next k

        ' With no Y lines the method returns here, leaving the Y grid untouched.
        If maincad.ListBox2.Items.Count = 0 Then
            Exit Sub
        End If

        For i = 0 To maincad.ListBox2.Items.Count - 1

            For k = 1 To SinCount

                If SinData(k, 0) = 2 And SinData(k, 2) = (Val(maincad.ListBox2.Items(i).ToString()) - 500000) / 10 Then
                    DataGridView任意Ｙ.Rows.Add("Y" & SinData(k, 9),
                       SinData(k, 18))
                End If
            Next k
        Next i

    End Sub

End Class
