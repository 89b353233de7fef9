' Manages the opening-area records of this form: a click on the add, update or delete button picks
' its action from the sender's Tag, edits the shared Mado table, and then calls MadoMensekiKeisan
' to recompute the per-direction areas and percentages shown in the labels. Mado holds one record
' per row in rows 1..MadoCount, with the direction text, two dimensions, number of places and room
' name in columns 0 to 4. MadoIndex marks the record currently shown. Deletion compacts the table
' through the scratch array aaa. Every completed action ends by recounting how many records face
' each direction.
Partial Public Class HikariMain
    Inherits System.Windows.Forms.Form

    Private Sub Button窓面積関連_Click(sender As System.Object, e As System.EventArgs) Handles Button窓面積更新.Click, Button窓面積追加.Click, Button窓面積削除.Click

        ' Tag is read late-bound because sender is typed Object. Tag 0 appends a record, 1
        ' overwrites the current one, and 2 deletes it.
        If sender.tag = 0 Then
            ' Button2 (No) is the default, so pressing Enter cancels the action.
            If MessageBox.Show("追加登録します。" & vbCr & vbCr & "よろしいですか？", "開口部の面積ＤＡＴＡ", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            Else
                ' Only an exact match with one of the five direction texts passes; any other text,
                ' blanks included, ends the click.
                If Combo窓位置.Text = "東側" Or Combo窓位置.Text = "南側" Or Combo窓位置.Text = "西側" Or Combo窓位置.Text = "北側" Or Combo窓位置.Text = "真上" Then
                Else
                    MessageBox.Show("左記方向以外の文字は、受け付けません。", "窓の位置入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                ' Val reads only the leading number, so "abc" or "0" is rejected as zero, while
                ' "1.2x" is accepted as 1.2.
                If Text窓寸法１.Text = "" Or Text窓寸法２.Text = "" Or Text窓箇所.Text = "" Or
                    Val(Text窓寸法１.Text) = 0 Or Val(Text窓寸法２.Text) = 0 Or Val(Text窓箇所.Text) = 0 Then
                    MessageBox.Show("窓の縦横寸法及び箇所数が、入力されていません。", "窓の位置入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                Else
                    ' The count is raised before writing, so new records fill rows from 1 upward
                    ' and row 0 stays unused.
                    MadoCount += 1
                    Mado(MadoCount, 0) = Combo窓位置.Text
                    Mado(MadoCount, 1) = Val(Text窓寸法１.Text)
                    Mado(MadoCount, 2) = Val(Text窓寸法２.Text)
                    Mado(MadoCount, 3) = Val(Text窓箇所.Text)
                    Mado(MadoCount, 4) = Combo窓居室名.Text
                    ' Totals are rebuilt from the whole table rather than adjusted by the new row
                    ' alone.
                    MadoMensekiKeisan()
                    Label窓東面積.Text = Format(HigasiMadoMenseki, "0.00")
                    Label窓南面積.Text = Format(MinamiMadoMenseki, "0.00")
                    Label窓西面積.Text = Format(NisiMadoMenseki, "0.00")
                    Label窓北面積.Text = Format(KitaMadoMenseki, "0.00")
                    Label窓真上面積.Text = Format(MaueMadoMenseki, "0.00")
                    Label窓合計面積.Text = Format(MaxMadoMenseki, "0.00")
                    Label窓東割合.Text = HigasiMado
                    Label窓南割合.Text = MinamiMado
                    Label窓西割合.Text = NisiMado
                    Label窓北割合.Text = KitaMado
                    Label窓真上割合.Text = MaueMado
                    ' The appended record becomes current, so the counter reads, for example, "3 /
                    ' 3".
                    MadoIndex = MadoCount
                    Label窓登録数.Text = MadoIndex & " / " & MadoCount
                End If
            End If
        ElseIf sender.tag = 1 Then
            If MessageBox.Show("更新します。" & vbCr & vbCr & "よろしいですか？", "開口部の面積ＤＡＴＡ", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            Else
                If Combo窓位置.Text = "東側" Or Combo窓位置.Text = "南側" Or Combo窓位置.Text = "西側" Or Combo窓位置.Text = "北側" Or Combo窓位置.Text = "真上" Then
                Else
                    MessageBox.Show("左記方向以外の文字は、受け付けません。", "窓の位置入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
                If Text窓寸法１.Text = "" Or Text窓寸法２.Text = "" Or Text窓箇所.Text = "" Or
                    Val(Text窓寸法１.Text) = 0 Or Val(Text窓寸法２.Text) = 0 Or Val(Text窓箇所.Text) = 0 Then
                    MessageBox.Show("窓の縦横寸法及び箇所数が、入力されていません。", "窓の位置入力エラー", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                Else
                    ' An update rewrites row MadoIndex in place and leaves MadoCount unchanged.
                    Mado(MadoIndex, 0) = Combo窓位置.Text
                    Mado(MadoIndex, 1) = Val(Text窓寸法１.Text)
                    Mado(MadoIndex, 2) = Val(Text窓寸法２.Text)
                    Mado(MadoIndex, 3) = Val(Text窓箇所.Text)
                    Mado(MadoIndex, 4) = Combo窓居室名.Text
                    MadoMensekiKeisan()
                    Label窓東面積.Text = Format(HigasiMadoMenseki, "0.00")
                    Label窓南面積.Text = Format(MinamiMadoMenseki, "0.00")
                    Label窓西面積.Text = Format(NisiMadoMenseki, "0.00")
                    Label窓北面積.Text = Format(KitaMadoMenseki, "0.00")
                    Label窓真上面積.Text = Format(MaueMadoMenseki, "0.00")
                    Label窓合計面積.Text = Format(MaxMadoMenseki, "0.00")
                    Label窓東割合.Text = HigasiMado
                    Label窓南割合.Text = MinamiMado
                    Label窓西割合.Text = NisiMado
                    Label窓北割合.Text = KitaMado
                    Label窓真上割合.Text = MaueMado
                End If

            End If
        ElseIf sender.tag = 2 Then
            If MessageBox.Show("削除します。" & vbCr & vbCr & "よろしいですか？", "開口部の面積ＤＡＴＡ", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                Exit Sub
            Else
                ' With no records there is nothing to delete, and the direction counts below are
                ' skipped.
                If MadoCount = 0 Then
                    Exit Sub
                End If
                MadoCount -= 1
                ' The row becomes all blanks and zeros, which is the pattern the compaction loop
                ' treats as empty.
                Mado(MadoIndex, 0) = ""
                Mado(MadoIndex, 1) = 0
                Mado(MadoIndex, 2) = 0
                Mado(MadoIndex, 3) = 0
                Mado(MadoIndex, 4) = ""
                Dim row As Integer, col As Integer, newRow As Integer
                newRow = 0
                ' The scratch array is cleared first, so slots not refilled below carry Nothing
                ' back into Mado.
                For row = 0 To 1000
                    aaa(row) = Nothing
                Next
                'データーをaaaへ
                For row = 1 To 99
                    ' The row blanked above is skipped, so the surviving rows close the gap.
                    If Mado(row, 0) = "" And Mado(row, 1) = 0 And Mado(row, 2) = 0 And Mado(row, 3) = 0 And Mado(row, 4) = "" Then
                        Continue For
                    Else
                        newRow += 1
                        For col = 0 To 4
                            ' Each surviving row takes a block of ten slots, so the 2nd survivor's
                            ' column 3 lands in aaa(23). Row 99 reaches at most aaa(994).
                            aaa(newRow * 10 + col) = Mado(row, col)
                        Next
                    End If
                Next
                'aaaをMadoへ
                For row = 1 To 99
                    For col = 0 To 4
                        ' For example, with records in rows 1 to 3 and row 2 deleted, the old row
                        ' 3 moves to row 2 and row 3 receives Nothing from the cleared slots.
                        Mado(row, col) = aaa(row * 10 + col)
                    Next
                Next
                ' This keeps the current index at most one past MadoCount after the list has
                ' shrunk, so the step back below lands inside 1..MadoCount.
                If MadoIndex > MadoCount Then
                    MadoIndex = MadoCount + 1
                End If
                ' An emptied table resets the inputs and the counter to "0 / 0".
                If MadoCount = 0 Then
                    Combo窓位置.Text = ""
                    Text窓寸法１.Text = 0
                    Text窓寸法２.Text = 0
                    Text窓箇所.Text = 0
                    Combo窓居室名.Text = ""
                    MadoIndex = 0
                    Label窓登録数.Text = MadoIndex & " / " & MadoCount
                Else
                    ' The current record moves back one row to the record before the deleted one.
                    ' Deleting index 2 of 3 shows row 1. Deleting row 1 stays on row 1, which now
                    ' holds the former row 2.
                    If MadoIndex > 1 Then
                        MadoIndex = MadoIndex - 1
                    End If
                    Combo窓位置.Text = Mado(MadoIndex, 0)
                    Text窓寸法１.Text = Mado(MadoIndex, 1)
                    Text窓寸法２.Text = Mado(MadoIndex, 2)
                    Text窓箇所.Text = Mado(MadoIndex, 3)
                    Combo窓居室名.Text = Mado(MadoIndex, 4)
                    Label窓登録数.Text = MadoIndex & " / " & MadoCount
                End If
                ' Totals are recomputed only after compaction, because MadoMensekiKeisan reads
                ' rows 1..MadoCount.
                MadoMensekiKeisan()
                Label窓東面積.Text = Format(HigasiMadoMenseki, "0.00")
                Label窓南面積.Text = Format(MinamiMadoMenseki, "0.00")
                Label窓西面積.Text = Format(NisiMadoMenseki, "0.00")
                Label窓北面積.Text = Format(KitaMadoMenseki, "0.00")
                Label窓真上面積.Text = Format(MaueMadoMenseki, "0.00")
                Label窓合計面積.Text = Format(MaxMadoMenseki, "0.00")
                Label窓東割合.Text = HigasiMado
                Label窓南割合.Text = MinamiMado
                Label窓西割合.Text = NisiMado
                Label窓北割合.Text = KitaMado
                Label窓真上割合.Text = MaueMado
            End If
        End If


        ' These lines run only when no Exit Sub fired earlier, so a cancelled or rejected click
        ' leaves the previous counts in place.
        HigasiMadoCount = 0
        MinamiMadoCount = 0
        NisiMadoCount = 0
        KitaMadoCount = 0
        MaueMadoCount = 0

        Dim icnt As Integer
        ' Rows above MadoCount are ignored, which matches the compacted layout after a delete.
        For icnt = 1 To MadoCount
            If Mado(icnt, 0) = "東側" Then
                HigasiMadoCount += 1
            ElseIf Mado(icnt, 0) = "南側" Then
                MinamiMadoCount += 1
            ElseIf Mado(icnt, 0) = "西側" Then
                NisiMadoCount += 1
            ElseIf Mado(icnt, 0) = "北側" Then
                KitaMadoCount += 1
            ElseIf Mado(icnt, 0) = "真上" Then
                MaueMadoCount += 1
            End If
        Next

    End Sub

    ''' <summary>
    ''' Every field is reset and summed again from rows 1..MadoCount, so it does not matter which
    ''' action changed the table.
    ''' </summary>
    Private Sub MadoMensekiKeisan()

        MaxMadoMenseki = 0
        HigasiMadoMenseki = 0
        MinamiMadoMenseki = 0
        NisiMadoMenseki = 0
        KitaMadoMenseki = 0
        MaueMadoMenseki = 0
        HigasiMado = 0
        MinamiMado = 0
        NisiMado = 0
        KitaMado = 0
        MaueMado = 0
        ' With no records all results stay zero, and this also keeps the percentage division below
        ' from running with a zero total.
        If MadoCount = 0 Then
            Exit Sub
        End If
        Dim icnt
        For icnt = 1 To MadoCount
            If Mado(icnt, 0) = "東側" Then
                ' A row's area is its two dimensions times its number of places, truncated to two
                ' decimals. 1.65 × 0.9 × 2 = 2.97 is kept as is, while 1.234 × 1 × 1 becomes 1.23.
                HigasiMadoMenseki = HigasiMadoMenseki + Fix(Mado(icnt, 1) * Mado(icnt, 2) * Mado(icnt, 3) * 100) / 100
            ElseIf Mado(icnt, 0) = "南側" Then
                MinamiMadoMenseki = MinamiMadoMenseki + Fix(Mado(icnt, 1) * Mado(icnt, 2) * Mado(icnt, 3) * 100) / 100
            ElseIf Mado(icnt, 0) = "西側" Then
                NisiMadoMenseki = NisiMadoMenseki + Fix(Mado(icnt, 1) * Mado(icnt, 2) * Mado(icnt, 3) * 100) / 100
            ElseIf Mado(icnt, 0) = "北側" Then
                KitaMadoMenseki = KitaMadoMenseki + Fix(Mado(icnt, 1) * Mado(icnt, 2) * Mado(icnt, 3) * 100) / 100
            ElseIf Mado(icnt, 0) = "真上" Then
                MaueMadoMenseki = MaueMadoMenseki + Fix(Mado(icnt, 1) * Mado(icnt, 2) * Mado(icnt, 3) * 100) / 100
            End If
        Next
        ' The total is the sum of the five already-truncated direction areas.
        MaxMadoMenseki = HigasiMadoMenseki + MinamiMadoMenseki + NisiMadoMenseki + KitaMadoMenseki + MaueMadoMenseki
        ' Each share is truncated to a whole percent: 2.97 of 10.00 gives 29. The five shares can
        ' therefore add up to less than 100.
        HigasiMado = Fix(HigasiMadoMenseki * 100 / MaxMadoMenseki)
        MinamiMado = Fix(MinamiMadoMenseki * 100 / MaxMadoMenseki)
        NisiMado = Fix(NisiMadoMenseki * 100 / MaxMadoMenseki)
        KitaMado = Fix(KitaMadoMenseki * 100 / MaxMadoMenseki)
        MaueMado = Fix(MaueMadoMenseki * 100 / MaxMadoMenseki)
    End Sub

End Class
