' Event handlers that enable or disable input controls, keep the room-name file 室名一覧.DAT in
' KihonFolder in step with Combo部屋名 and with maincad's List室名一覧, rescale X and Y lengths from a
' diagonal length, work out zone floor amounts, highlight the chosen radio option and filter
' keystrokes. Several handlers serve many controls and branch on sender.Tag, so each control's Tag
' value decides what it does. The room-name handler reads the whole file into the shared array
' aaa, edits the names there, then rewrites the file and rebuilds both lists from it. The length
' handler keeps its proportions in the three KabeKobai fields between clicks.
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Proportions of the X, Y and diagonal lengths used by the tag-7 recalculation; a zero in any
    ''' of them makes that branch do nothing, and each recalculation replaces them with the new
    ''' lengths truncated to one decimal.
    ''' </summary>
    Dim KabeKobaiXY, KabeKobaiX, KabeKobaiY As Object

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

        ' For these two values, checking the box forces the X direction and locks out Y;
        ' unchecking only re-enables Y and leaves the X selection as it is.
        If WorkSentakuSyile = 1 Or WorkSentakuSyile = 9 Then '壁幅長さ・壁長さの場合
            If CheckBox1.Checked = True Then
                RadioButtonＸ方向.Checked = True : RadioButtonＹ方向.Enabled = False
            Else
                RadioButtonＹ方向.Enabled = True
            End If
        End If

        ' The rotation-angle box and its labels follow the check state whatever WorkSentakuSyile
        ' holds.
        If CheckBox1.Checked = False Then
            Label12.Enabled = False : Label13.Enabled = False : Text回転角度.Enabled = False
        Else
            Label12.Enabled = True : Label13.Enabled = True : Text回転角度.Enabled = True
        End If
    End Sub
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = False Then
            ' Unchecking clears the three zone-2 correction values before disabling them, so
            ' checking again re-enables them empty.
            Textゾーン２補正距離.Text = "" : Textゾーン２補正床倍.Text = "" : Textゾーン２補正種類.Text = ""
            Textゾーン２補正距離.Enabled = False : Textゾーン２補正床倍.Enabled = False : Textゾーン２補正種類.Enabled = False
            Label67.Enabled = False : Label71.Enabled = False : Label72.Enabled = False

        Else
            Textゾーン２補正距離.Enabled = True : Textゾーン２補正床倍.Enabled = True : Textゾーン２補正種類.Enabled = True
            Label67.Enabled = True : Label71.Enabled = True : Label72.Enabled = True
        End If
    End Sub
    Private Sub Combo部屋名_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo部屋名.Click

        ' With Kaidate equal to 0 these three names are rejected and the box is emptied.
        If Kaidate = 0 And (Combo部屋名.Text = "Bal" Or Combo部屋名.Text = "OH" Or Combo部屋名.Text = "吹抜") Then
            MessageBox.Show("平家建の場合、該当の部屋名では、入力できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Combo部屋名.Text = ""
        End If
    End Sub
    Private Sub Button部屋名追加_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
         Handles ButtonRadio部屋名Bal.Click, Button部屋名削除.Click, Button部屋名追加.Click
        On Error GoTo L1
        Dim 登録数 As Object
        Dim FNo As Integer
        Dim i As Integer
        ' aaa holds up to 101 names in indices 0 to 100; it is blanked first so slots beyond the
        ' lines read stay empty.
        For i = 0 To 100
            aaa(i) = ""
        Next
        Dim n As Integer
        Dim 削除名 As String, ファイル名 As String
        If Dir(KihonFolder & "\室名一覧.DAT") = "" Then
            ' Without the file a delete has nothing to act on; add and the Bal button go on with
            ' an empty list.
            If sender.tag = 1 Then Exit Sub
        Else
            FNo = FreeFile()
            FileOpen(FNo, KihonFolder & "\室名一覧.DAT", OpenMode.Input)
            n = 0
            Do Until EOF(FNo)
                aaa(n) = LineInput(FNo)
                n = n + 1
                ' At most 101 lines are read; any further lines are ignored and are lost when the
                ' file is rewritten.
                If n = 101 Then Exit Do
            Loop
            FileClose(FNo)
        End If

        If sender.tag = 0 Then
            If MessageBox.Show("この室名を、「室名一覧」に追加登録します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
            ファイル名 = Dir(KihonFolder & "\室名一覧.DAT")
            If ファイル名 <> "" Then
                ' When no duplicate is found the loop leaves i at n, so the new name goes right
                ' after the last line read; only a file of 101 lines runs i to 101. For example,
                ' with 3 lines read 登録数 becomes 3, the name is stored in aaa(3) and four lines are
                ' written back.
                For i = 0 To 100
                    ' The lines read from the file end the list; blank lines among them are kept.
                    If i >= n Then Exit For
                    If Combo部屋名.Text = aaa(i) Then
                        MessageBox.Show("既に登録済みです。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        Exit Sub
                    End If
                Next
                登録数 = i
                If 登録数 = 101 Then
                    MessageBox.Show("既に可能登録件数が一杯で、追加できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
            Else
                登録数 = 0
            End If
            aaa(登録数) = Combo部屋名.Text
            登録数 = 登録数 + 1
            ' The file is deleted and rewritten from aaa in order while the combo box is refilled
            ' with the same entries, so the two match after an add.
            Combo部屋名.Items.Clear()
            If Dir(KihonFolder & "\室名一覧.DAT") <> "" Then
                System.IO.File.Delete(KihonFolder & "\室名一覧.DAT")
            End If
            FNo = FreeFile()
            FileOpen(FNo, KihonFolder & "\室名一覧.DAT", OpenMode.Output)
            If 登録数 <> 0 Then
                For i = 0 To 登録数 - 1
                    PrintLine(FNo, aaa(i))
                    Combo部屋名.Items.Add(aaa(i))
                Next
            End If
            FileClose(FNo)
            ' The newly added name is left selected.
            Combo部屋名.Text = aaa(登録数 - 1)
            My.Forms.maincad.List室名一覧.Items.Clear()
            FNo = FreeFile()
            ' The main form's list is rebuilt from the file just written, with a blank first entry
            ' and Bal plus a blank at the end; the delete branch builds it the same way.
            FileOpen(FNo, KihonFolder & "\室名一覧.DAT", OpenMode.Input)
            My.Forms.maincad.List室名一覧.Items.Add("")
            Do Until EOF(FNo)
                My.Forms.maincad.List室名一覧.Items.Add(LineInput(FNo))
            Loop
            FileClose(FNo)
            My.Forms.maincad.List室名一覧.Items.Add("Bal")
            My.Forms.maincad.List室名一覧.Items.Add("")
            Exit Sub
        End If

        If sender.tag = 1 Then
            If MessageBox.Show("この室名を、「室名一覧」から削除します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
            ファイル名 = Dir(KihonFolder & "\室名一覧.DAT")
            If ファイル名 <> "" Then
                ' The search covers all 101 slots; i ends at 101 only when no slot matches.
                For i = 0 To 100
                    If Combo部屋名.Text = aaa(i) Then Exit For
                Next
                If i > 100 Then
                    MessageBox.Show("削除できるＤＡＴＡがありません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
            End If
            削除名 = Combo部屋名.Text
            Combo部屋名.Items.Clear()
            If Dir(KihonFolder & "\室名一覧.DAT") <> "" Then
                System.IO.File.Delete(KihonFolder & "\室名一覧.DAT")
            End If
            FNo = FreeFile()
            FileOpen(FNo, KihonFolder & "\室名一覧.DAT", OpenMode.Output)
            ' Only the lines read are written back, and every line equal to the deleted name is
            ' dropped, so duplicates of it go together.
            For i = 0 To 100
                If i >= n Then Exit For
                If 削除名 <> aaa(i) Then
                    PrintLine(FNo, aaa(i))
                    Combo部屋名.Items.Add(aaa(i))
                End If
            Next
            FileClose(FNo)
            My.Forms.maincad.List室名一覧.Items.Clear()
            FNo = FreeFile()
            FileOpen(FNo, KihonFolder & "\室名一覧.DAT", OpenMode.Input)
            My.Forms.maincad.List室名一覧.Items.Add("")
            Do Until EOF(FNo)
                My.Forms.maincad.List室名一覧.Items.Add(LineInput(FNo))
            Loop
            FileClose(FNo)
            My.Forms.maincad.List室名一覧.Items.Add("Bal")
            My.Forms.maincad.List室名一覧.Items.Add("")
            Exit Sub
        End If

        ' The Bal button only sets the combo text; it does not touch the file.
        If sender.tag = 2 Then
            If Kaidate = 0 Then
                MessageBox.Show("平家建の場合、入力できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Combo部屋名.Text = ""
            Else
                Combo部屋名.Text = "Bal"
            End If
        End If
        Exit Sub
L1:
        ' FNo stays 0 until a file number is taken, so an error before any open skips the close;
        ' any error in this handler ends here with the same message.
        If FNo <> 0 Then FileClose(FNo)
        MessageBox.Show("「室名一覧.DAT」のファイルが、壊れている可能性があります。" & vbCr & vbCr & "一旦フォルダから削除し、新しい「室名一覧.DAT」を、入れて下さい。", "読込不能", MessageBoxButtons.OK, MessageBoxIcon.Hand)
    End Sub
    Private Sub Button大きさ長さ算定_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
         Handles Button1.Click, Button2.Click, Button3.Click, Button4.Click, Button5.Click, Button6.Click, Button7.Click

        If sender.tag = 7 Then
            ' The new diagonal is the current value plus the increment and must be positive; a
            ' zero KabeKobaiXY would divide by zero below, and a zero X or Y proportion ends the
            ' branch without a message.
            If Val(Text斜め軸長.Text) + Val(Text斜め軸増減.Text) <= 0 Then
                MessageBox.Show("長さが、０以下なので、処理できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            ElseIf KabeKobaiX = 0 Or KabeKobaiY = 0 Or KabeKobaiXY = 0 Then
                Exit Sub
            End If
            Text斜め軸長.Text = Val(Text斜め軸長.Text) + Val(Text斜め軸増減.Text) : Text斜め軸増減.Text = "0.0"
            ' Each axis keeps its share of the diagonal: with proportions 3, 4 and 5 and a
            ' diagonal of 5 raised by 5 to 10, X becomes 3 × 10 / 5 = 6.0 and Y becomes 8.0.
            TextＸ方向長.Text = Format(Math.Abs(KabeKobaiX * Val(Text斜め軸長.Text) / KabeKobaiXY), "0.0")
            TextＹ方向長.Text = Format(Math.Abs(KabeKobaiY * Val(Text斜め軸長.Text) / KabeKobaiXY), "0.0")
            ' The new lengths become the proportions for the next click, truncated rather than
            ' rounded to one decimal, so each click scales from the lengths shown.
            KabeKobaiX = Fix(Val(TextＸ方向長.Text) * 10) / 10 : KabeKobaiY = Fix(Val(TextＹ方向長.Text) * 10) / 10
            KabeKobaiXY = Fix(Val(Text斜め軸長.Text) * 10) / 10
        ElseIf sender.tag = 1 Then
            ' Tags 1 to 3 store the typed increments in ZoGenChi(0) to ZoGenChi(2); tags 4 to 6
            ' write the stored values back into the same boxes.
            ZoGenChi(0) = Val(TextＸ方向増減.Text)
        ElseIf sender.tag = 2 Then
            ZoGenChi(1) = Val(TextＹ方向増減.Text)
        ElseIf sender.tag = 3 Then
            ZoGenChi(2) = Val(Text斜め軸増減.Text)
        ElseIf sender.tag = 4 Then
            TextＸ方向増減.Text = Format(ZoGenChi(0), "0.0")
        ElseIf sender.tag = 5 Then
            TextＹ方向増減.Text = Format(ZoGenChi(1), "0.0")
        ElseIf sender.tag = 6 Then
            Text斜め軸増減.Text = Format(ZoGenChi(2), "0.0")
        End If
    End Sub
    Private Sub Text合成ゾーン１床倍_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text合成ゾーン１床倍.TextChanged,
        Text合成ゾーン２床倍.TextChanged, Text合成ゾーン３床倍.TextChanged, Text合成ゾーン４床倍.TextChanged,
                Text合成ゾーン１距離.TextChanged, Text合成ゾーン２距離.TextChanged, Text合成ゾーン３距離.TextChanged, Text合成ゾーン４距離.TextChanged
        ' Tag pairs 2/3, 6/7, 10/11 and 14/15 select zones 1 to 4, and each recomputes only its
        ' own zone as 床倍 times 距離 divided by 1000, e.g. 2.0 and 910 give 1.82; a zero result is
        ' shown blank, and any other tag changes nothing.
        If sender.tag = 2 Or sender.tag = 3 Then
            Text合成ゾーン１床量.Text = Format(Val(Text合成ゾーン１床倍.Text) * Val(Text合成ゾーン１距離.Text) / 1000, "0.00")
            If Val(Text合成ゾーン１床量.Text) = 0 Then Text合成ゾーン１床量.Text = ""
        ElseIf sender.tag = 6 Or sender.tag = 7 Then
            Text合成ゾーン２床量.Text = Format(Val(Text合成ゾーン２床倍.Text) * Val(Text合成ゾーン２距離.Text) / 1000, "0.00")
            If Val(Text合成ゾーン２床量.Text) = 0 Then Text合成ゾーン２床量.Text = ""
        ElseIf sender.tag = 10 Or sender.tag = 11 Then
            Text合成ゾーン３床量.Text = Format(Val(Text合成ゾーン３床倍.Text) * Val(Text合成ゾーン３距離.Text) / 1000, "0.00")
            If Val(Text合成ゾーン３床量.Text) = 0 Then Text合成ゾーン３床量.Text = ""
        ElseIf sender.tag = 14 Or sender.tag = 15 Then
            Text合成ゾーン４床量.Text = Format(Val(Text合成ゾーン４床倍.Text) * Val(Text合成ゾーン４距離.Text) / 1000, "0.00")
            If Val(Text合成ゾーン４床量.Text) = 0 Then Text合成ゾーン４床量.Text = ""
        End If
    End Sub
    Private Sub RadioT1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radioなし.CheckedChanged, RadioT1.CheckedChanged, RadioT2.CheckedChanged, RadioT3.CheckedChanged
        ' All four backgrounds go back to the control colour before the one matching the sender's
        ' tag (0 RadioT1, 1 RadioT2, 2 RadioT3, 3 Radioなし) is tinted; CheckedChanged fires for the
        ' button losing its check as well as the one gaining it.
        RadioT1.BackColor = Color.FromKnownColor(KnownColor.Control)
        RadioT2.BackColor = Color.FromKnownColor(KnownColor.Control)
        RadioT3.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radioなし.BackColor = Color.FromKnownColor(KnownColor.Control)
        If sender.tag = 0 Then RadioT1.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 1 Then RadioT2.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 2 Then RadioT3.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 3 Then Radioなし.BackColor = Color.FromArgb(192, 255, 255)
    End Sub
    Private Sub Text数字以外_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
         Handles TextＸ方向増減.KeyPress, TextＹ方向増減.KeyPress, Text斜め軸増減.KeyPress, TextＹ方向長.KeyPress, Text斜め軸長.KeyPress, _
        Text火打Ｘオフセット.KeyPress, Text火打Ｙオフセット.KeyPress, Text回転角度.KeyPress, Text物置高.KeyPress, TextＸ座標オフセット.KeyPress, TextＸ座標基準.KeyPress, TextＹ座標基準.KeyPress, TextＹ座標オフセット.KeyPress, _
        TextBox1.KeyPress

        ' Digits, Backspace, '.' and '-' pass through and any other key is swallowed; the position
        ' and count of '.' and '-' are not checked, and boxes read elsewhere in this class go
        ' through Val, which uses only the leading numeric part.
        If e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> vbBack And e.KeyChar <> "." And e.KeyChar <> "-" Then
                '押されたキーが 0～9以外で、かつBackSpaceキーでもなく、.（ドット）でもない場合、イベントをキャンセルする
                e.Handled = True
            End If
        End If
    End Sub
End Class
