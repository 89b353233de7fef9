' Keeps a most-recent-first list of up to 20 names in KOJIFOLDA and KOJIFOLDACount, stores it in
' 読込記録.dat under KihonFolder with one entry per line, and shows it in twenty fixed history menu
' items. 読込記録読込 fills the array from the file, 読込リスト作成 moves RirekiName to the front, 読込記録保存
' writes the array back, and 履歴リスト読込 shows one menu item per entry. The clear handler deletes the
' file and empties both the array and the menu. Each method uses only indices 0 through
' KOJIFOLDACount - 1, and none of them lets that count go above 20.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every slot is hidden first, so entries left over from a longer list disappear. Then slot n+1
    ''' is shown with the trimmed text of index n, for each n below KOJIFOLDACount. With a count of
    ''' 0 the parent menu stays disabled and the clear item stays hidden.
    ''' </summary>
    Private Sub 履歴リスト読込()
        読込履歴ToolStripMenuItem.Enabled = False
        読込履歴01ToolStripMenuItem.Visible = False
        読込履歴02ToolStripMenuItem.Visible = False
        読込履歴03ToolStripMenuItem.Visible = False
        読込履歴04ToolStripMenuItem.Visible = False
        読込履歴05ToolStripMenuItem.Visible = False
        読込履歴06ToolStripMenuItem.Visible = False
        読込履歴07ToolStripMenuItem.Visible = False
        読込履歴08ToolStripMenuItem.Visible = False
        読込履歴09ToolStripMenuItem.Visible = False
        読込履歴10ToolStripMenuItem.Visible = False
        読込履歴11ToolStripMenuItem.Visible = False
        読込履歴12ToolStripMenuItem.Visible = False
        読込履歴13ToolStripMenuItem.Visible = False
        読込履歴14ToolStripMenuItem.Visible = False
        読込履歴15ToolStripMenuItem.Visible = False
        読込履歴16ToolStripMenuItem.Visible = False
        読込履歴17ToolStripMenuItem.Visible = False
        読込履歴18ToolStripMenuItem.Visible = False
        読込履歴19ToolStripMenuItem.Visible = False
        読込履歴20ToolStripMenuItem.Visible = False
        読込履歴クリアToolStripMenuItem.Visible = False

        If KOJIFOLDACount > 0 Then

            For i As Integer = 0 To KOJIFOLDACount - 1
                ' Only indices 0 through 19 have a slot, so a count above 20 would still show just
                ' the first 20 entries.
                If i = 0 Then
                    読込履歴01ToolStripMenuItem.Visible = True
                    読込履歴01ToolStripMenuItem.Text = Trim(KOJIFOLDA(0))
                ElseIf i = 1 Then
                    読込履歴02ToolStripMenuItem.Visible = True
                    読込履歴02ToolStripMenuItem.Text = Trim(KOJIFOLDA(1))
                ElseIf i = 2 Then
                    読込履歴03ToolStripMenuItem.Visible = True
                    読込履歴03ToolStripMenuItem.Text = Trim(KOJIFOLDA(2))
                ElseIf i = 3 Then
                    読込履歴04ToolStripMenuItem.Visible = True
                    読込履歴04ToolStripMenuItem.Text = Trim(KOJIFOLDA(3))
                ElseIf i = 4 Then
                    読込履歴05ToolStripMenuItem.Visible = True
                    読込履歴05ToolStripMenuItem.Text = Trim(KOJIFOLDA(4))
                ElseIf i = 5 Then
                    読込履歴06ToolStripMenuItem.Visible = True
                    読込履歴06ToolStripMenuItem.Text = Trim(KOJIFOLDA(5))
                ElseIf i = 6 Then
                    読込履歴07ToolStripMenuItem.Visible = True
                    読込履歴07ToolStripMenuItem.Text = Trim(KOJIFOLDA(6))
                ElseIf i = 7 Then
                    読込履歴08ToolStripMenuItem.Visible = True
                    読込履歴08ToolStripMenuItem.Text = Trim(KOJIFOLDA(7))
                ElseIf i = 8 Then
                    読込履歴09ToolStripMenuItem.Visible = True
                    読込履歴09ToolStripMenuItem.Text = Trim(KOJIFOLDA(8))
                ElseIf i = 9 Then
                    読込履歴10ToolStripMenuItem.Visible = True
                    読込履歴10ToolStripMenuItem.Text = Trim(KOJIFOLDA(9))
                ElseIf i = 10 Then
                    読込履歴11ToolStripMenuItem.Visible = True
                    読込履歴11ToolStripMenuItem.Text = Trim(KOJIFOLDA(10))
                ElseIf i = 11 Then
                    読込履歴12ToolStripMenuItem.Visible = True
                    読込履歴12ToolStripMenuItem.Text = Trim(KOJIFOLDA(11))
                ElseIf i = 12 Then
                    読込履歴13ToolStripMenuItem.Visible = True
                    読込履歴13ToolStripMenuItem.Text = Trim(KOJIFOLDA(12))
                ElseIf i = 13 Then
                    読込履歴14ToolStripMenuItem.Visible = True
                    読込履歴14ToolStripMenuItem.Text = Trim(KOJIFOLDA(13))
                ElseIf i = 14 Then
                    読込履歴15ToolStripMenuItem.Visible = True
                    読込履歴15ToolStripMenuItem.Text = Trim(KOJIFOLDA(14))
                ElseIf i = 15 Then
                    読込履歴16ToolStripMenuItem.Visible = True
                    読込履歴16ToolStripMenuItem.Text = Trim(KOJIFOLDA(15))
                ElseIf i = 16 Then
                    読込履歴17ToolStripMenuItem.Visible = True
                    読込履歴17ToolStripMenuItem.Text = Trim(KOJIFOLDA(16))
                ElseIf i = 17 Then
                    読込履歴18ToolStripMenuItem.Visible = True
                    読込履歴18ToolStripMenuItem.Text = Trim(KOJIFOLDA(17))
                ElseIf i = 18 Then
                    読込履歴19ToolStripMenuItem.Visible = True
                    読込履歴19ToolStripMenuItem.Text = Trim(KOJIFOLDA(18))
                ElseIf i = 19 Then
                    読込履歴20ToolStripMenuItem.Visible = True
                    読込履歴20ToolStripMenuItem.Text = Trim(KOJIFOLDA(19))
                End If

            Next i

            読込履歴クリアToolStripMenuItem.Visible = True

            読込履歴ToolStripMenuItem.Enabled = True

        End If
    End Sub

    '読込記録削除
    Private Sub 読込履歴クリアToolStripMenuItem_Click_1(sender As System.Object, e As System.EventArgs) _
            Handles 読込履歴クリアToolStripMenuItem.Click
        ' Answering No leaves the file, the array and the menu unchanged.
        If MessageBox.Show("全読込履歴を削除します。" & vbCr & vbCr & _
                                    "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = vbNo Then
            Return
        End If

        Dim i As Integer
        Dim buf As String

        'ファイル削除
        buf = Dir(KihonFolder & "\読込記録.dat")
        ' Dir returns an empty string when the file is absent, so a missing file is simply
        ' skipped; HozonHenkoChk2 only chooses between File.Delete and Kill to remove it.
        If buf <> "" Then
            If HozonHenkoChk2 = True Then
                System.IO.File.Delete(KihonFolder & "\読込記録.dat")
            Else
                Kill(KihonFolder & "\読込記録.dat")
            End If
        End If

        'データ消去
        For i = 0 To 19
            KOJIFOLDA(i) = ""
        Next
        ' With the count at 0, 履歴リスト読込 shows no slots and 読込記録保存 writes no lines.
        KOJIFOLDACount = 0

        '履歴メニュー消去
        読込履歴ToolStripMenuItem.Enabled = False
        読込履歴01ToolStripMenuItem.Visible = False
        読込履歴02ToolStripMenuItem.Visible = False
        読込履歴03ToolStripMenuItem.Visible = False
        読込履歴04ToolStripMenuItem.Visible = False
        読込履歴05ToolStripMenuItem.Visible = False
        読込履歴06ToolStripMenuItem.Visible = False
        読込履歴07ToolStripMenuItem.Visible = False
        読込履歴08ToolStripMenuItem.Visible = False
        読込履歴09ToolStripMenuItem.Visible = False
        読込履歴10ToolStripMenuItem.Visible = False
        読込履歴11ToolStripMenuItem.Visible = False
        読込履歴12ToolStripMenuItem.Visible = False
        読込履歴13ToolStripMenuItem.Visible = False
        読込履歴14ToolStripMenuItem.Visible = False
        読込履歴15ToolStripMenuItem.Visible = False
        読込履歴16ToolStripMenuItem.Visible = False
        読込履歴17ToolStripMenuItem.Visible = False
        読込履歴18ToolStripMenuItem.Visible = False
        読込履歴19ToolStripMenuItem.Visible = False
        読込履歴20ToolStripMenuItem.Visible = False
        読込履歴クリアToolStripMenuItem.Visible = False


    End Sub

    ''' <summary>
    ''' Rebuilds the list with RirekiName at index 0 and the other entries after it in their old
    ''' order, dropping any earlier copy of RirekiName and any empty entry.
    ''' </summary>
    Private Sub 読込リスト作成()
        Dim i As Integer
        Dim wcnt As Integer = 0
        Dim aa As String = ""
        ' Slot 0 of AryTest is kept free for RirekiName, so wcnt starts at 1 and always counts
        ' that slot.
        Dim AryTest(19) As String

        For i = 0 To 19
            AryTest(i) = ""
        Next

        wcnt = 1
        For i = 0 To KOJIFOLDACount - 1
            ' Example: [A, B, C] with RirekiName B puts A in slot 1 and C in slot 2, leaving wcnt
            ' at 3 and the list [B, A, C]. A new name D gives [D, A, B, C] with a count of 4. The
            ' match is exact and untrimmed.
            If KOJIFOLDA(i) = RirekiName Or KOJIFOLDA(i) = "" Then
                GoTo Nextline
            End If
            AryTest(wcnt) = KOJIFOLDA(i)
            wcnt = wcnt + 1
            ' At 20 the list is full, so with 20 entries and a new name the entry at index 19 is
            ' dropped.
            If wcnt = 20 Then
                Exit For
            End If
Nextline:
        Next

        For i = 0 To 19
            KOJIFOLDA(i) = ""
        Next

        ' wcnt includes slot 0, so the count covers RirekiName plus the copied entries.
        KOJIFOLDACount = wcnt

        For i = 1 To KOJIFOLDACount - 1
            KOJIFOLDA(i) = AryTest(i)
        Next

        ' Set last because the copy loop above starts at index 1.
        KOJIFOLDA(0) = RirekiName

    End Sub

    ''' <summary>
    ''' Reloads the array from the file, one entry per line, and ignores any lines past the 20th. It
    ''' changes the menu only to disable the parent when the file is absent or damaged.
    ''' </summary>
    Private Sub 読込記録読込()
        Dim buf As String = ""
        Dim Filenm As String = ""
        Dim i As Integer = 0
        Dim icnt As Integer = 0

        'エラー処理
        On Error GoTo ErrorFinish


        ' Cleared first so that a short or missing file leaves no old entries behind.
        For i = 0 To 19
            KOJIFOLDA(i) = ""
        Next
        KOJIFOLDACount = 0


        Filenm = KihonFolder & "\読込記録.dat"

        buf = Dir(Filenm)

        icnt = 0
        If buf <> "" Then
            ' fileNO is the same handle variable that 読込記録保存 uses, and the error handler closes
            ' it.
            fileNO = FreeFile()
            FileOpen(fileNO, Filenm, OpenMode.Input)

            Do Until EOF(fileNO)
                KOJIFOLDA(icnt) = LineInput(fileNO)
                icnt = icnt + 1
                If icnt = 20 Then
                    Exit Do
                End If

            Loop
            FileClose(fileNO)

            KOJIFOLDACount = icnt
        Else
            読込履歴ToolStripMenuItem.Enabled = False
            Exit Sub  '---------------->
        End If

        Exit Sub    '---------------->

' Any read failure discards the history: the file is deleted and the array emptied, so the damaged
' file is not read again on the next load.
ErrorFinish:
        FileClose(fileNO)

        MessageBox.Show("読込記録ファイルに不具合が、生じています。" & vbCr & vbCr &
                        "今までの読込記録を、破棄します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)

        System.IO.File.Delete(Filenm)

        For i = 0 To 19
            KOJIFOLDA(i) = ""
        Next
        KOJIFOLDACount = 0

        読込履歴ToolStripMenuItem.Enabled = False

    End Sub

    ''' <summary>
    ''' Writes entries 0 through KOJIFOLDACount - 1 with PrintLine, one per line, which is the
    ''' layout 読込記録読込 reads back with LineInput. An empty list produces an empty file.
    ''' </summary>
    Private Sub 読込記録保存()
        Dim i As Integer
        Dim buf As String = ""
        Dim Filenm As String = ""
        Dim icnt As Integer = 0

        'エラー処理
        On Error GoTo ErrorFinish

        Filenm = KihonFolder & "\読込記録.dat"
        buf = Dir(Filenm)
        ' The old file is removed before OpenMode.Output writes the new one.
        If buf <> "" Then
            If HozonHenkoChk2 = True Then
                System.IO.File.Delete(Filenm)
            Else
                Kill(Filenm)
            End If
        End If

        fileNO = FreeFile()
        FileOpen(fileNO, Filenm, OpenMode.Output)

        For i = 0 To KOJIFOLDACount - 1
            PrintLine(fileNO, KOJIFOLDA(i))
        Next i

        FileClose(fileNO)

        Exit Sub    '______________>

' On a write failure the partly written file is deleted, while the array in memory is left as it
' was.
ErrorFinish:
        FileClose(fileNO)

        MessageBox.Show("読込記録ファイルに不具合が、生じています。" & vbCr & vbCr &
                        "今までの読込記録を、破棄します。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)

        buf = Dir(Filenm)
        If buf <> "" Then
            If HozonHenkoChk2 = True Then
                System.IO.File.Delete(Filenm)
            Else
                Kill(Filenm)
            End If
        End If


    End Sub
End Class
