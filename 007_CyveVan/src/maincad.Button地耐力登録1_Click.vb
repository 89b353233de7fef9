' Event handlers on the main form that edit two shared tables. One handler clears this floor's
' wall-length lines in KabetyoData, then tidies and redraws only if at least one row matched. The
' nine registration handlers ask for confirmation, copy text-box values into their own fixed slots
' of the shared ChitairyokuKankyo array, and then rewrite the whole array to 地耐力環境設定.dat in
' KihonFolder. Because the entire array is written on each save, one handler's save also stores
' any slots other handlers changed in memory earlier. All of them share the same save sequence:
' delete any existing file, open it in binary write mode, write, close.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '----------------------------------------------
    Private Sub 全壁長ライン削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全壁長ライン削除ToolStripMenuItem.Click

        ' Button2 is the default, so pressing Enter answers No and a stray keypress cannot clear
        ' the lines.
        If MessageBox.Show("この階の全壁長ラインを、削除します。" & vbCr & vbCr & _
                           "よろしいですか？", _
                           "確認", _
                           MessageBoxButtons.YesNo, _
                           MessageBoxIcon.Question, _
                           MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

            ' Chk counts the rows cleared on this floor. It only decides between tidying and
            ' redrawing, or telling the user there was nothing to clear.
            Dim Chk As Integer = 0
            Dim i As Integer
            Dim j As Integer
            ' Column 0 holds the floor number and is compared through Val with Kaisu. For example,
            ' a row whose column 0 holds 2 is cleared when Kaisu is 2. Rows are only zeroed here,
            ' not removed, so KabetyoCount does not change in this loop.
            For i = 0 To KabetyoCount - 1

                If Val(KabetyoData(i, 0)) = Kaisu Then
                    Chk = Chk + 1
                    ' All ten columns 0 to 9 are zeroed, including the floor number in column 0.
                    For j = 0 To 9
                        KabetyoData(i, j) = 0
                    Next
                End If
            Next
            If Chk > 0 Then
                ' This runs only after something was zeroed, and before the redraw, so the screen
                ' is refreshed from the data after ＤＡＴＡ整理 has run.
                Call ＤＡＴＡ整理()
                Call GamenSaihyoji()
            Else
                ' No row matched, so KabetyoData is untouched and no redraw happens.
                MessageBox.Show("この階に、壁長ラインは、ありません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If
        End If

    End Sub

    '----------------------------------------------
    Private Sub Button地耐力登録1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button地耐力登録1.Click

        Dim filename As String
        Dim W_chk As String = ""
        filename = ""

        ' Enter defaults to No here as well. Answering No leaves both the array and the file
        ' unchanged.
        If MessageBox.Show("階高を登録します。" & vbCr & vbCr & _
                           "よろしいですか？", _
                            "確認", _
                            MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question, _
                            MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then

            Exit Sub

        End If

        ' Slots 1, 2 and 3 take the heights for floors 1 to 3. Val reads only the leading number,
        ' so "2.9m" gives 2.9, while a blank or non-numeric box gives 0 instead of raising an
        ' error.
        ChitairyokuKankyo(1) = Val(Text地耐力階高１階.Text)
        ChitairyokuKankyo(2) = Val(Text地耐力階高２階.Text)
        ChitairyokuKankyo(3) = Val(Text地耐力階高３階.Text)

        ' Every handler in this class writes to this same path, and the file always receives the
        ' whole array, not just the slots set here.
        filename = KihonFolder & "\地耐力環境設定.dat"

        ' Dir returns a name only when the file exists, so the delete below is attempted only for
        ' an existing file.
        W_chk = Dir(filename)

        If W_chk <> "" Then
            ' HozonHenkoChk2 chooses between File.Delete and Kill; either way the old file is
            ' removed. Removing it first matters because opening in Binary mode does not truncate,
            ' so a shorter write over a longer old file would leave its trailing bytes behind.
            If HozonHenkoChk2 = True Then
                System.IO.File.Delete(filename)
            Else
                Kill(filename)
            End If
        End If
        ' fileNO is a form-level field rather than a local; FreeFile supplies a file number that
        ' is not currently open.
        fileNO = FreeFile()
        FileOpen(fileNO, filename, OpenMode.Binary, OpenAccess.Write)

        ' The whole ChitairyokuKankyo array is written from the start of the new file in one call.
        FilePut(fileNO, ChitairyokuKankyo)

        ' Closing releases the file number and finishes the write. An exception before this line
        ' would leave the number open.
        FileClose(fileNO)


    End Sub
    '----------------------------------------------
    Private Sub Button地耐力登録2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button地耐力登録2.Click

        Dim filename As String
        Dim W_chk As String = ""
        filename = ""

        ' The roofing radio button chooses which slot triple receives the same three text boxes:
        ' 11 goes to 10–12, 12 to 13–15, 13 to 16–18 and 14 to 19–21. Each roofing type therefore
        ' keeps its own values in the array and the file.
        If Radio屋根仕上11.Checked = True Then

            If MessageBox.Show("鉄板瓦棒の屋根仕上荷重を、登録します。" & vbCr & vbCr & _
                               "屋根葺材・小屋組・天井仕上・積載荷重" & vbCr & vbCr & _
                               "よろしいですか？", _
                                "確認", _
                                MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question, _
                                MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                ' Cancelling at any of these prompts exits before anything is stored, including
                ' slot 22.
                Exit Sub
            End If

            ChitairyokuKankyo(10) = Val(Text屋根仕上重量11.Text)
            ChitairyokuKankyo(11) = Val(Text屋根仕上重量12.Text)
            ChitairyokuKankyo(12) = Val(Text屋根仕上重量13.Text)

        ElseIf Radio屋根仕上12.Checked = True Then

            If MessageBox.Show("繊維混入セメント瓦の屋根仕上荷重を、登録します。" & vbCr & vbCr & _
                               "屋根葺材・小屋組・天井仕上・積載荷重" & vbCr & vbCr & _
                               "よろしいですか？", _
                                "確認", _
                                MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question, _
                                MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ChitairyokuKankyo(13) = Val(Text屋根仕上重量11.Text)
            ChitairyokuKankyo(14) = Val(Text屋根仕上重量12.Text)
            ChitairyokuKankyo(15) = Val(Text屋根仕上重量13.Text)

        ElseIf Radio屋根仕上13.Checked = True Then

            If MessageBox.Show("瓦屋根（葺き土なし）の仕上荷重を、登録します。" & vbCr & vbCr & _
                               "屋根葺材・小屋組・天井仕上・積載荷重" & vbCr & vbCr & _
                               "よろしいですか？", _
                                "確認", _
                                MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question, _
                                MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ChitairyokuKankyo(16) = Val(Text屋根仕上重量11.Text)
            ChitairyokuKankyo(17) = Val(Text屋根仕上重量12.Text)
            ChitairyokuKankyo(18) = Val(Text屋根仕上重量13.Text)

        ElseIf Radio屋根仕上14.Checked = True Then

            If MessageBox.Show("瓦屋根（葺き土あり）の仕上荷重を、登録します。" & vbCr & vbCr & _
                               "屋根葺材・小屋組・天井仕上・積載荷重" & vbCr & vbCr & _
                               "よろしいですか？", _
                                "確認", _
                                MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question, _
                                MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ChitairyokuKankyo(19) = Val(Text屋根仕上重量11.Text)
            ChitairyokuKankyo(20) = Val(Text屋根仕上重量12.Text)
            ChitairyokuKankyo(21) = Val(Text屋根仕上重量13.Text)

        ElseIf Radio屋根仕上10.Checked = True Then
            ' Radio10 exits without saving. If none of the five buttons is checked, no triple is
            ' written, but slot 22 and the file still are.
            Exit Sub
        End If

        ' Slot 22 is a single shared value. It is overwritten whichever roofing type was saved.
        ChitairyokuKankyo(22) = Val(Text屋根積載1.Text)

        filename = KihonFolder & "\地耐力環境設定.dat"

        ' This is the same delete-then-write save as the other handlers, again writing the entire
        ' array.
        W_chk = Dir(filename)

        If W_chk <> "" Then
            If HozonHenkoChk2 = True Then
                System.IO.File.Delete(filename)
            Else
                Kill(filename)
            End If
        End If
        fileNO = FreeFile()
        FileOpen(fileNO, filename, OpenMode.Binary, OpenAccess.Write)

        FilePut(fileNO, ChitairyokuKankyo)

        FileClose(fileNO)

    End Sub
    '----------------------------------------------
    Private Sub Button地耐力登録3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button地耐力登録3.Click

        Dim filename As String
        Dim W_chk As String = ""
        filename = ""

        ' There is no radio choice here, so confirming always overwrites slots 30 and 31.
        If MessageBox.Show("小屋裏物置仕上荷重を、登録します。" & vbCr & vbCr & _
                           "小屋裏荷重・積載荷重" & vbCr & vbCr & _
                           "よろしいですか？", _
                            "確認", _
                            MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question, _
                            MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' As elsewhere, Val turns a blank box into 0, so confirming with empty fields stores
        ' zeros.
        ChitairyokuKankyo(30) = Val(Text小屋裏荷重1.Text)
        ChitairyokuKankyo(31) = Val(Text小屋裏積載1.Text)

        ' The path and save steps match every other handler, so this also persists any slots
        ' changed elsewhere in memory.
        filename = KihonFolder & "\地耐力環境設定.dat"

        W_chk = Dir(filename)

        If W_chk <> "" Then
            If HozonHenkoChk2 = True Then
                System.IO.File.Delete(filename)
            Else
                Kill(filename)
            End If
        End If
        fileNO = FreeFile()
        FileOpen(fileNO, filename, OpenMode.Binary, OpenAccess.Write)

        FilePut(fileNO, ChitairyokuKankyo)

        FileClose(fileNO)


    End Sub
    '----------------------------------------------
    Private Sub Button地耐力登録4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button地耐力登録4.Click

        Dim filename As String
        Dim W_chk As String = ""
        filename = ""

        ' Exterior-wall choices map to slots 40–42, 43–45 and 46–48 from the same three text
        ' boxes. Unlike the roof and floor handlers, no extra shared slot is written.
        If Radio外壁仕上11.Checked = True Then
            If MessageBox.Show("軽い外壁仕上荷重を、登録します。" & vbCr & vbCr & _
                               "外部・内部・軸組" & vbCr & vbCr & _
                               "よろしいですか？", _
                                "確認", _
                                MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question, _
                                MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            ChitairyokuKankyo(40) = Val(Text外壁仕上重量11.Text)
            ChitairyokuKankyo(41) = Val(Text外壁仕上重量12.Text)
            ChitairyokuKankyo(42) = Val(Text外壁仕上重量13.Text)

        ElseIf Radio外壁仕上12.Checked = True Then

            If MessageBox.Show("重い外壁仕上荷重を、登録します。" & vbCr & vbCr & _
                               "外部・内部・軸組" & vbCr & vbCr & _
                               "よろしいですか？", _
                                "確認", _
                                MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question, _
                                MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ChitairyokuKankyo(43) = Val(Text外壁仕上重量11.Text)
            ChitairyokuKankyo(44) = Val(Text外壁仕上重量12.Text)
            ChitairyokuKankyo(45) = Val(Text外壁仕上重量13.Text)

        ElseIf Radio外壁仕上13.Checked = True Then

            If MessageBox.Show("非常に重い外壁仕上荷重を、登録します。" & vbCr & vbCr & _
                               "外部・内部・軸組" & vbCr & vbCr & _
                               "よろしいですか？", _
                                "確認", _
                                MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question, _
                                MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If


            ChitairyokuKankyo(46) = Val(Text外壁仕上重量11.Text)
            ChitairyokuKankyo(47) = Val(Text外壁仕上重量12.Text)
            ChitairyokuKankyo(48) = Val(Text外壁仕上重量13.Text)

        ElseIf Radio外壁仕上10.Checked = True Then

            ' Radio10 saves nothing. If none of the four buttons is checked, the file is still
            ' rewritten with the array as it stands.
            Exit Sub

        End If

        ' Same file and sequence: delete if present, then write the whole array.
        filename = KihonFolder & "\地耐力環境設定.dat"

        W_chk = Dir(filename)

        If W_chk <> "" Then
            If HozonHenkoChk2 = True Then
                System.IO.File.Delete(filename)
            Else
                Kill(filename)
            End If
        End If
        fileNO = FreeFile()
        FileOpen(fileNO, filename, OpenMode.Binary, OpenAccess.Write)

        FilePut(fileNO, ChitairyokuKankyo)

        FileClose(fileNO)

    End Sub
    '----------------------------------------------
    Private Sub Button地耐力登録5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button地耐力登録5.Click

        Dim filename As String
        Dim W_chk As String = ""
        filename = ""

        ' Only two interior-wall choices exist: 11 fills slots 50–52 and 12 fills slots 53–55.
        If Radio内壁仕上11.Checked = True Then
            If MessageBox.Show("軽い内壁仕上荷重を、登録します。" & vbCr & vbCr & _
                               "内部・内部・軸組" & vbCr & vbCr & _
                               "よろしいですか？", _
                                "確認", _
                                MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question, _
                                MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ChitairyokuKankyo(50) = Val(Text内壁仕上重量11.Text)
            ChitairyokuKankyo(51) = Val(Text内壁仕上重量12.Text)
            ChitairyokuKankyo(52) = Val(Text内壁仕上重量13.Text)

        ElseIf Radio内壁仕上12.Checked = True Then

            If MessageBox.Show("重い内壁仕上荷重を、登録します。" & vbCr & vbCr & _
                               "内部・内部・軸組" & vbCr & vbCr & _
                               "よろしいですか？", _
                                "確認", _
                                MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question, _
                                MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ChitairyokuKankyo(53) = Val(Text内壁仕上重量11.Text)
            ChitairyokuKankyo(54) = Val(Text内壁仕上重量12.Text)
            ChitairyokuKankyo(55) = Val(Text内壁仕上重量13.Text)

        ElseIf Radio内壁仕上10.Checked = True Then
            ' Radio10 stops without writing. With no button checked, the file is still rewritten
            ' unchanged.
            Exit Sub

        End If


        ' The shared save sequence follows, writing every slot of the array.
        filename = KihonFolder & "\地耐力環境設定.dat"

        W_chk = Dir(filename)

        If W_chk <> "" Then
            If HozonHenkoChk2 = True Then
                System.IO.File.Delete(filename)
            Else
                Kill(filename)
            End If
        End If
        fileNO = FreeFile()
        FileOpen(fileNO, filename, OpenMode.Binary, OpenAccess.Write)

        FilePut(fileNO, ChitairyokuKankyo)

        FileClose(fileNO)

    End Sub
    '----------------------------------------------
    Private Sub Button地耐力登録6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button地耐力登録6.Click

        Dim filename As String
        Dim W_chk As String = ""
        filename = ""

        ' Floor-finish choice 11 fills slots 60–62 and choice 12 fills slots 63–65 from the same
        ' three boxes.
        If Radio床仕上11.Checked = True Then

            If MessageBox.Show("板張(根太)仕上荷重を、登録します。" & vbCr & vbCr & _
                               "床仕上・床ばり・天井・積載荷重" & vbCr & vbCr & _
                               "よろしいですか？", _
                                "確認", _
                                MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question, _
                                MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ChitairyokuKankyo(60) = Val(Text床仕上重量11.Text)
            ChitairyokuKankyo(61) = Val(Text床仕上重量12.Text)
            ChitairyokuKankyo(62) = Val(Text床仕上重量13.Text)

        ElseIf Radio床仕上12.Checked = True Then

            If MessageBox.Show("畳敷(床板・根太)仕上荷重を、登録します。" & vbCr & vbCr & _
                               "床仕上・床ばり・天井・積載荷重" & vbCr & vbCr & _
                               "よろしいですか？", _
                                "確認", _
                                MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Question, _
                                MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ChitairyokuKankyo(63) = Val(Text床仕上重量11.Text)
            ChitairyokuKankyo(64) = Val(Text床仕上重量12.Text)
            ChitairyokuKankyo(65) = Val(Text床仕上重量13.Text)


        ElseIf Radio床仕上10.Checked = True Then
            ' Radio10 exits before slot 66 or the file is touched.
            Exit Sub

        End If

        ' Slot 66 holds one value shared by both floor-finish types, and it is written whenever a
        ' type is saved.
        ChitairyokuKankyo(66) = Val(Text床積載荷重1.Text)

        ' Same save steps as the other handlers.
        filename = KihonFolder & "\地耐力環境設定.dat"

        W_chk = Dir(filename)

        If W_chk <> "" Then
            If HozonHenkoChk2 = True Then
                System.IO.File.Delete(filename)
            Else
                Kill(filename)
            End If
        End If
        fileNO = FreeFile()
        FileOpen(fileNO, filename, OpenMode.Binary, OpenAccess.Write)

        FilePut(fileNO, ChitairyokuKankyo)

        FileClose(fileNO)

    End Sub
    '----------------------------------------------
    Private Sub Button地耐力登録7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button地耐力登録7.Click

        Dim filename As String
        Dim W_chk As String = ""
        filename = ""

        ' There is no type choice here, so confirming always overwrites slots 70 and 71.
        If MessageBox.Show("バルコニー仕上荷重を、登録します。" & vbCr & vbCr & _
                           "床荷重・積載荷重" & vbCr & vbCr & _
                           "よろしいですか？", _
                            "確認", _
                            MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question, _
                            MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ChitairyokuKankyo(70) = Val(Textバル荷重1.Text)
        ChitairyokuKankyo(71) = Val(Textバル積載1.Text)

        ' The whole array is rewritten, not just slots 70 and 71.
        filename = KihonFolder & "\地耐力環境設定.dat"

        W_chk = Dir(filename)

        If W_chk <> "" Then
            If HozonHenkoChk2 = True Then
                System.IO.File.Delete(filename)
            Else
                Kill(filename)
            End If
        End If
        fileNO = FreeFile()
        FileOpen(fileNO, filename, OpenMode.Binary, OpenAccess.Write)

        FilePut(fileNO, ChitairyokuKankyo)

        FileClose(fileNO)


    End Sub
    '----------------------------------------------
    Private Sub Button地耐力登録8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button地耐力登録8.Click

        Dim filename As String
        Dim W_chk As String = ""
        filename = ""

        ' Button1 is the default here, so Enter confirms. This differs from the other registration
        ' prompts, where Enter cancels.
        If MessageBox.Show("ベタ基礎諸条件を、登録します。" & vbCr & vbCr & _
                           "よろしいですか？", _
                            "確認", _
                            MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question, _
                            MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' These slots take the Text directly without Val. How the text is stored therefore depends
        ' on the array's element type, rather than reducing a blank box to 0 as the other handlers
        ' do. Slots 80 to 85 receive the six values.
        ChitairyokuKankyo(80) = Textベタ基礎外立厚.Text
        ChitairyokuKankyo(81) = Textベタ基礎外立高.Text
        ChitairyokuKankyo(82) = Textベタ基礎内立厚.Text
        ChitairyokuKankyo(83) = Textベタ基礎内立高.Text
        ChitairyokuKankyo(84) = Textベタ基礎厚.Text
        ChitairyokuKankyo(85) = Textベタ基礎コン重.Text

        ' The same delete-then-write save follows.
        filename = KihonFolder & "\地耐力環境設定.dat"

        W_chk = Dir(filename)

        If W_chk <> "" Then
            If HozonHenkoChk2 = True Then
                System.IO.File.Delete(filename)
            Else
                Kill(filename)
            End If
        End If
        fileNO = FreeFile()
        FileOpen(fileNO, filename, OpenMode.Binary, OpenAccess.Write)

        FilePut(fileNO, ChitairyokuKankyo)

        FileClose(fileNO)

    End Sub
    '----------------------------------------------
    Private Sub Button地耐力登録9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button地耐力登録9.Click

        Dim filename As String
        Dim W_chk As String = ""
        filename = ""

        ' Enter confirms here too, because Button1 is the default.
        If MessageBox.Show("布基礎諸条件を、登録します。" & vbCr & vbCr & _
                           "よろしいですか？", _
                            "確認", _
                            MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Question, _
                            MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Slots 90 to 96 take the seven text values directly, again without Val.
        ChitairyokuKankyo(90) = Text布基礎立壁厚.Text
        ChitairyokuKankyo(91) = Text布基礎立壁高1.Text
        ChitairyokuKankyo(92) = Text布基礎立壁高2.Text
        ChitairyokuKankyo(93) = Text布基礎ベース巾.Text
        ChitairyokuKankyo(94) = Text布基礎コン重.Text
        ChitairyokuKankyo(95) = Text布基礎土コン重.Text
        ChitairyokuKankyo(96) = Text布基礎単位重.Text

        ' This is the same path and save sequence, so this save also stores every other slot
        ' currently in memory.
        filename = KihonFolder & "\地耐力環境設定.dat"

        W_chk = Dir(filename)

        If W_chk <> "" Then
            If HozonHenkoChk2 = True Then
                System.IO.File.Delete(filename)
            Else
                Kill(filename)
            End If
        End If
        fileNO = FreeFile()
        FileOpen(fileNO, filename, OpenMode.Binary, OpenAccess.Write)

        FilePut(fileNO, ChitairyokuKankyo)

        FileClose(fileNO)


    End Sub

End Class
