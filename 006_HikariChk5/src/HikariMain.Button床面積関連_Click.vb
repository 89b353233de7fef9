' Maintains a table of rooms in Yuka, rows 1 to YukaCount, each holding a name, two dimensions, an
' area and a floor. It keeps the on-screen total area, the "index / count" label and the per-floor
' counts in step with that table. One click handler serves the add, update and delete buttons,
' which it tells apart by each button's Tag. Add appends a row and selects it, update overwrites
' the row at YukaIndex, and delete clears that row, packs the remaining rows upward and selects a
' neighbour.
Partial Public Class HikariMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tag 0 adds, 1 updates the row at YukaIndex and 2 deletes it; any early Exit Sub leaves the
    ''' table, labels and floor counts unchanged.
    ''' </summary>
    Private Sub Button床面積関連_Click(sender As System.Object, e As System.EventArgs) Handles Button床面積追加.Click, Button床面積更新.Click, Button床面積削除.Click
        Dim i As Integer, ii As Integer, ix As Integer

        Select Case sender.tag
            Case 0 ' 登録
                If MessageBox.Show("追加登録します。" & vbCr & vbCr & "よろしいですか？", "居室の床面積ＤＡＴＡ", _
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
                ' Only the full-width strings "１階" and "２階" are accepted, because the floor counts
                ' at the end match on exactly these values.
                If Combo階数.Text = "１階" Or Combo階数.Text = "２階" Then
                Else
                    MessageBox.Show("左記階数以外の文字は、受け付けません。", "居室階数入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' Val returns 0 for text that does not start with a number, so non-numeric
                ' dimensions are rejected as well as blank ones.
                If Text部屋寸法１.Text = "" Or Text部屋寸法２.Text = "" Or Val(Text部屋寸法１.Text) = 0 Or Val(Text部屋寸法２.Text) = 0 Then
                    MessageBox.Show("部屋の縦横寸法が、入力されていません。", "居室の寸法入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                YukaCount += 1
                Yuka(YukaCount, 0) = Combo面積居室名.Text
                Yuka(YukaCount, 1) = Val(Text部屋寸法１.Text)
                Yuka(YukaCount, 2) = Val(Text部屋寸法２.Text)
                ' Area is truncated, not rounded, to two decimals: 3.64 by 2.73 gives 9.9372,
                ' times 100 is 993.72, Fix gives 993, so the area is 9.93.
                Yuka(YukaCount, 3) = Fix(Yuka(YukaCount, 1) * Yuka(YukaCount, 2) * 100) / 100
                Yuka(YukaCount, 4) = Combo階数.Text
                Label床面積.Text = Format(Yuka(YukaCount, 3), "0.00")

                ' The total is summed again from all rows rather than adjusted, so it matches the
                ' table after the change.
                YukaMenseki = 0
                For i = 1 To YukaCount
                    YukaMenseki = YukaMenseki + Yuka(i, 3)
                Next i
                Label床面積合計.Text = Format(YukaMenseki, "0.00")

                ' The new row becomes the current one and shows as, for example, "4 / 4".
                YukaIndex = YukaCount
                Label登録数.Text = YukaIndex & " / " & YukaCount

            Case 1 ' 更新
                If MessageBox.Show("更新します。" & vbCr & vbCr & "よろしいですか？", "居室の床面積ＤＡＴＡ", _
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
                If Combo階数.Text = "１階" Or Combo階数.Text = "２階" Then
                Else
                    MessageBox.Show("左記階数以外の文字は、受け付けません。", "居室階数入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                If Text部屋寸法１.Text = "" Or Text部屋寸法２.Text = "" Or Val(Text部屋寸法１.Text) = 0 Or Val(Text部屋寸法２.Text) = 0 Then
                    MessageBox.Show("部屋の縦横寸法が、入力されていません。", "居室の寸法入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' Overwrites whichever row YukaIndex selects; YukaCount does not change, so the
                ' count label is left as it is.
                Yuka(YukaIndex, 0) = Combo面積居室名.Text
                Yuka(YukaIndex, 1) = Val(Text部屋寸法１.Text)
                Yuka(YukaIndex, 2) = Val(Text部屋寸法２.Text)
                Yuka(YukaIndex, 3) = Fix(Yuka(YukaIndex, 1) * Yuka(YukaIndex, 2) * 100) / 100
                Yuka(YukaIndex, 4) = Combo階数.Text
                Label床面積.Text = Format(Yuka(YukaIndex, 3), "0.00")

                YukaMenseki = 0
                For i = 1 To YukaCount
                    YukaMenseki = YukaMenseki + Yuka(i, 3)
                Next i
                Label床面積合計.Text = Format(YukaMenseki, "0.00")

            Case 2 ' 削除
                If YukaCount = 0 Then Exit Sub
                If MessageBox.Show("削除します。" & vbCr & vbCr & "よろしいですか？", "居室の床面積ＤＡＴＡ", _
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
                ' The count drops before packing, and the row cleared here is then seen as empty
                ' and skipped.
                YukaCount -= 1
                Yuka(YukaIndex, 0) = ""
                Yuka(YukaIndex, 1) = 0
                Yuka(YukaIndex, 2) = 0
                Yuka(YukaIndex, 3) = 0
                Yuka(YukaIndex, 4) = ""

                ' aaa is a scratch buffer that holds row r, column c at r*10+c, so 99 rows reach
                ' at most slot 994. Clearing it first makes rows past the new count come back as
                ' Nothing when the buffer is copied back.
                ix = 0
                For i = 0 To 1000
                    aaa(i) = Nothing
                Next i
                ' A row counts as empty only when all five fields are blank or zero; every other
                ' row is copied to the next packed position ix, which closes gaps and keeps the
                ' order.
                For i = 1 To 99
                    If Yuka(i, 0) = "" And Yuka(i, 1) = 0 And Yuka(i, 2) = 0 And _
                       Yuka(i, 3) = 0 And Yuka(i, 4) = "" Then
                    Else
                        ix += 1
                        For ii = 0 To 4
                            aaa(ix * 10 + ii) = Yuka(i, ii)
                        Next ii
                    End If
                Next i
                For i = 1 To 99
                    For ii = 0 To 4
                        Yuka(i, ii) = aaa(i * 10 + ii)
                    Next ii
                Next i

                ' If the deleted row was the last one, the index is set one past the new count so
                ' the decrement below lands on the new last row; deleting row 3 of 3 leaves count
                ' 2 and index 3, which becomes 2.
                If YukaIndex > YukaCount Then
                    YukaIndex = YukaCount + 1
                End If

                If YukaCount = 0 Then
                    Combo面積居室名.Text = ""
                    Text部屋寸法１.Text = ""
                    Text部屋寸法２.Text = ""
                    Label床面積.Text = ""
                    Label床面積合計.Text = ""
                    Combo階数.Text = ""
                    YukaIndex = 0
                    Label登録数.Text = YukaIndex & " / " & YukaCount
                Else
                    ' Otherwise the selection moves back one row: deleting row 2 of 3 shows row 1,
                    ' and deleting row 1 keeps row 1 selected.
                    If YukaIndex > 1 Then
                        YukaIndex -= 1
                    End If
                    Combo面積居室名.Text = Yuka(YukaIndex, 0)
                    Text部屋寸法１.Text = Yuka(YukaIndex, 1)
                    Text部屋寸法２.Text = Yuka(YukaIndex, 2)
                    Label床面積.Text = Format(Yuka(YukaIndex, 3), "0.00")
                    Combo階数.Text = Yuka(YukaIndex, 4)

                    YukaMenseki = 0
                    For i = 1 To YukaCount
                        YukaMenseki = YukaMenseki + Yuka(i, 3)
                    Next i
                    Label床面積合計.Text = Format(YukaMenseki, "0.00")

                    Label登録数.Text = YukaIndex & " / " & YukaCount
                End If

        End Select

        ' Runs after every completed add, update or delete; a row whose floor is neither value is
        ' counted in neither total.
        Yuka1Count = 0
        Yuka2Count = 0
        For i = 1 To YukaCount
            If Yuka(i, 4) = "１階" Then
                Yuka1Count += 1
            ElseIf Yuka(i, 4) = "２階" Then
                Yuka2Count += 1
            End If
        Next

    End Sub

End Class
