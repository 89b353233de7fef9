' Handles four menu commands of the maincad form. The export command for collapse analysis first
' clears ten check fields. It rejects the trial edition and grade-restricted editions, then
' confirms either that a matching checker process is running or that registry data passes
' PasswordCHK18. It then requires all ten check fields to hold fixed values, and validates area
' lines, wall framing type and joint-hardware results before calling 名前保存操作. The three
' floor-partition commands zero every CadData row of kind 14 within the current direction and
' floor, the current floor, or all floors, then flag unsaved changes, call DataSeiri, redraw and
' disable undo.
Imports System.Text
Imports Microsoft.Win32.Registry

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every gate that fails leaves through Exit Sub or a Close call, so 名前保存操作 runs only when the
    ''' edition code, the process or password check and the ten check fields all agree.
    ''' </summary>
    Private Sub 倒壊解析用ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 倒壊解析用ToolStripMenuItem.Click
        Dim PID As String = ""

GO1:
        ' Clearing all ten check fields first means the nested test at 264 can pass only if a
        ' later branch of this same call sets them again; values left from an earlier click cannot
        ' carry over.
        HozonkakuninChk1 = Nothing
        HozonkakuninChk2 = Nothing
        HozonkakuninChk3 = Nothing
        HozonkakuninChk4 = Nothing
        HozonkakuninChk5 = Nothing
        HozonkakuninChk6 = Nothing
        HozonkakuninChk7 = Nothing
        HozonkakuninChk8 = Nothing
        HozonkakuninChk9 = Nothing
        HozonkakuninChk0 = Nothing
        ' 概要設定２ runs before any check, so it still runs when a later check aborts the export.
        If JikuHyoji = 4 Then
            概要設定２()
        End If
        ' PTypeChk 1 is the value this method itself assigns when the key or password check fails,
        ' and here it blocks the export with a trial-edition message.
        If PTypeChk = 1 Then
            MessageBox.Show("体験版なので、保存できません。", "確認",
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' 1681963370 passes with no further test here, and 1986250000 and 1986350000 also skip the
        ' process check but are refused when TaiSinTokyu or TaiHuTokyu exceeds 1. Every other code
        ' goes to the process check in the Else branch.
        If PTypeChk = 1681963370 Then
        ElseIf PTypeChk = 1986250000 Or
            PTypeChk = 1986350000 Then
            If TaiSinTokyu > 1 Or TaiHuTokyu > 1 Then
                MessageBox.Show("ユーザー登録内容より、性能表示等級２・３は、保存できません。" & vbCr & vbCr & _
                                "性能表示計算で、「等級１」を選択してください。", "確認",
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

        Else
            ' For each of the three codes, the matching checker executable must exist in the
            ' startup folder and a process of that name must be running, and finding one jumps to
            ' HASPOK. The file name given to Dir and the process name compared must stay in step.
            If PTypeChk = 3780268 And Not Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) = "" Then
                For Each hProcess As Process In System.Diagnostics.Process.GetProcesses

                    If hProcess.ProcessName = "Ka5HspCk2" Then

                        GoTo HASPOK

                    End If

                Next
            End If
            If PTypeChk = 2789200 And Not Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) = "" Then
                For Each hProcess As Process In System.Diagnostics.Process.GetProcesses

                    If hProcess.ProcessName = "Ka5HspCk3" Then

                        GoTo HASPOK

                    End If

                Next
            End If
            If PTypeChk = 2789100 And Not Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) = "" Then
                For Each hProcess As Process In System.Diagnostics.Process.GetProcesses

                    If hProcess.ProcessName = "Ka5HspCk1" Then

                        GoTo HASPOK

                    End If

                Next
            End If
            ' Reached when no matching checker process was found, which includes any PTypeChk
            ' outside the three codes tested above. PTypeChk becomes 1, so later clicks stop at
            ' the trial check at the top.
            MessageBox.Show("HASP(USB)キーが、確認出来なくなりました。" & vbCr & vbCr & "以降、体験版となります。",
                            "HASP確認不可", MessageBoxButtons.OK, MessageBoxIcon.Error)
            PTypeChk = 1
            Exit Sub
HASPOK:
            ' The grade limit covers 2789100, 2789200 and the two 1986 codes but not 3780268; for
            ' example 3780268 with TaiSinTokyu 2 passes.
            If (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And
                (TaiSinTokyu > 1 Or TaiHuTokyu > 1) Then
                MessageBox.Show("ユーザー登録内容より、性能表示等級２・３は、保存できません。" & vbCr & vbCr & _
                                "性能表示計算で、「等級１」を選択してください。", "確認",
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If
        ' Val returning 0 covers empty, non-numeric and zero input alike, and the text box is
        ' refilled from GRID before leaving.
        If Val(Text単位グリッド.Text) = 0 Then
            MessageBox.Show("グリッド寸法を、入力してください。", "確認",
                            MessageBoxButtons.OK, MessageBoxIcon.Question)
            Text単位グリッド.Text = GRID
            Exit Sub
        End If
        ' Timer2 stays off from here on and is switched back only at GoCk004 according to
        ' JidoHozonChk, so any exit before that leaves it off.
        Timer2.Enabled = False
        If PTypeChk = 1 Then
            Exit Sub
        End If
        ' If any one of the three checker executables is present, the edition comes from the
        ' ka5work.DAT work file; otherwise it comes from registry data and PasswordCHK18.
        If Not Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) = "" Or
           Not Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) = "" Or
           Not Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) = "" Then
            ' Without the work file the form is closed.
            If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) = "" Then
                Me.Close()
            Else
                Dim PROTYPE01 As String
                Dim FileDate As Date
                fileNO = FreeFile()
                ' The file is read as three lines in order: the edition name, the key ID stored in
                ' USBID, and a date parsed with CDate. A third line that CDate cannot parse raises
                ' an exception.
                FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)

                PROTYPE01 = LineInput(fileNO)
                USBID = LineInput(fileNO)
                FileDate = CDate(LineInput(fileNO))
                FileClose(fileNO)
                If PROTYPE01 = "一般壁量計算" Then
                    For Each hProcess As Process In System.Diagnostics.Process.GetProcesses
                        If hProcess.ProcessName = "Ka5HspCk1" Then
                            ' DateDiff with "d" counts whole day boundaries, so an absolute value
                            ' below 1 means 0, that is, the file date and Datechk fall on the same
                            ' calendar day.
                            If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                PTypeChk = 2789100
                            Else
                                Me.Close()
                            End If
                            ' PID 取得 marks this work-file branch, and the test at 274 pairs it
                            ' only with 2789100, 2789200 and 3780268.
                            PID = "取得"
                            HozonkakuninChk4 = 29
                            HozonkakuninChk7 = 12
                            HozonkakuninChk5 = 47
                            HozonkakuninChk1 = 38
                            HozonkakuninChk6 = 33
                            HozonkakuninChk8 = 76
                            HozonkakuninChk3 = 15
                            HozonkakuninChk2 = 98
                            HozonkakuninChk9 = 82
                            HozonkakuninChk0 = 66
                            GoTo PTPGO
                        End If
                    Next
                    ' Leaving the loop without the jump means no Ka5HspCk1 process was found, so
                    ' the form is closed.
                    Me.Close()
PTPGO:
                ElseIf PROTYPE01 = "一般壁量計算Pro" Then
                    ' Same pattern as the branch above, pairing Ka5HspCk3 with 2789200.
                    For Each hProcess As Process In System.Diagnostics.Process.GetProcesses
                        If hProcess.ProcessName = "Ka5HspCk3" Then
                            If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                PTypeChk = 2789200
                            Else
                                Me.Close()
                            End If
                            PID = "取得"
                            HozonkakuninChk4 = 29
                            HozonkakuninChk7 = 12
                            HozonkakuninChk5 = 47
                            HozonkakuninChk1 = 38
                            HozonkakuninChk6 = 33
                            HozonkakuninChk8 = 76
                            HozonkakuninChk3 = 15
                            HozonkakuninChk2 = 98
                            HozonkakuninChk9 = 82
                            HozonkakuninChk0 = 66
                            GoTo Pro_GO
                        End If
                    Next
                    Me.Close()
Pro_GO:
                ElseIf PROTYPE01 = "性能表示計算" Then
                    ' Same pattern again, pairing Ka5HspCk2 with 3780268.
                    For Each hProcess As Process In System.Diagnostics.Process.GetProcesses
                        If hProcess.ProcessName = "Ka5HspCk2" Then
                            If Math.Abs(DateDiff("d", Datechk, FileDate)) < 1 Then
                                PTypeChk = 3780268
                            Else
                                Me.Close()
                            End If
                            PID = "取得"
                            HozonkakuninChk4 = 29
                            HozonkakuninChk7 = 12
                            HozonkakuninChk5 = 47
                            HozonkakuninChk1 = 38
                            HozonkakuninChk6 = 33
                            HozonkakuninChk8 = 76
                            HozonkakuninChk3 = 15
                            HozonkakuninChk2 = 98
                            HozonkakuninChk9 = 82
                            HozonkakuninChk0 = 66
                            GoTo PTPHSGO
                        End If
                    Next
                    Me.Close()
PTPHSGO:
                Else
                    ' Any other edition name in the work file closes the form.
                    Me.Close()
                End If
            End If
        Else
            ' The setting named by RG1REED, RG2REED and RG3REED holds Base64 text that is decoded
            ' to UTF-8; an empty setting stays empty, and PasswordCHK18 is then skipped below.
            ' Malformed Base64 throws a FormatException.
            PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
            If PASSWORD1 = "" Then
            Else
                Dim PASbuff01 As Byte() = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(PASbuff01)
            End If
            Dim r1 As String
            ' Time_PASSWORD1(0) joins characters 2 and 3 of each CyveVan Settei value Ktsc01 to
            ' Ktsc04 that is exactly four characters long; for example A12B, C34D, E56F and G78H
            ' give 12345678. Values of any other length add nothing.
            Time_PASSWORD1(0) = ""
            r1 = GetSetting("CyveVan", "Settei", "Ktsc01")
            If Len(r1) = 4 Then
                Time_PASSWORD1(0) = Mid(r1, 2, 2)
            End If
            r1 = GetSetting("CyveVan", "Settei", "Ktsc02")
            If Len(r1) = 4 Then
                Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(r1, 2, 2)
            End If
            r1 = GetSetting("CyveVan", "Settei", "Ktsc03")
            If Len(r1) = 4 Then
                Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(r1, 2, 2)
            End If
            r1 = GetSetting("CyveVan", "Settei", "Ktsc04")
            If Len(r1) = 4 Then
                Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(r1, 2, 2)
            End If

            ' Time_PASSWORD1(3) is built the same way from ProNo01 to ProNo04 under the
            ' current-user key abhKbPw. Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with
            ' hyphens, giving a-b-c. When the key is missing, both stay empty.
            Time_PASSWORD1(3) = ""
            Dim rkey3 As Microsoft.Win32.RegistryKey
            rkey3 = CurrentUser
            rkey3 = rkey3.OpenSubKey(abhKbPw)
            Time_PASSWORD1(2) = ""
            ' PID 特定 marks this registry branch, and the test at 274 accepts it only with
            ' 1986250000, 1986350000 or 1681963370.
            PID = "特定"
            If rkey3 Is Nothing Then
            Else
                r1 = CType(rkey3.GetValue("ProNo01"), String)
                If Len(r1) = 4 Then
                    Time_PASSWORD1(3) = Mid(r1, 2, 2)
                End If
                r1 = CType(rkey3.GetValue("ProNo02"), String)
                If Len(r1) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(r1, 2, 2)
                End If
                r1 = CType(rkey3.GetValue("ProNo03"), String)
                If Len(r1) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(r1, 2, 2)
                End If
                r1 = CType(rkey3.GetValue("ProNo04"), String)
                If Len(r1) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(r1, 2, 2)
                End If
                Time_PASSWORD1(2) = CType(rkey3.GetValue("ProNo08"), String)
                r1 = CType(rkey3.GetValue("ProNo09"), String)
                Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & r1
                r1 = CType(rkey3.GetValue("ProNo10"), String)
                Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & r1
            End If
            HozonkakuninChk4 = 29
            HozonkakuninChk7 = 12
            HozonkakuninChk5 = 47
            HozonkakuninChk1 = 38
            HozonkakuninChk6 = 33
            HozonkakuninChk8 = 76
            HozonkakuninChk3 = 15
            HozonkakuninChk2 = 98
            HozonkakuninChk9 = 82
            HozonkakuninChk0 = 66
            ' PTypeChk is reset to 1 before PasswordCHK18, so afterwards the edition code comes
            ' only from that call. If no password is stored, or the call leaves PTypeChk at 1, the
            ' form is closed.
            PTypeChk = 1
            If PASSWORD1 = "" Then
            Else
                PasswordCHK18()
            End If
            If PTypeChk = 1 Then
                Close()
            End If
        End If

        ' All ten check fields must hold exactly the values assigned in the branches above. Any
        ' mismatch falls through to the Exit Sub at 320 without a message.
        If HozonkakuninChk6 = 33 Then
            If HozonkakuninChk3 = 15 Then
                If HozonkakuninChk5 = 47 Then
                    If HozonkakuninChk7 = 12 Then
                        If HozonkakuninChk2 = 98 Then
                            If HozonkakuninChk4 = 29 Then
                                If HozonkakuninChk9 = 82 Then
                                    If HozonkakuninChk8 = 76 Then
                                        If HozonkakuninChk0 = 66 Then
                                            If HozonkakuninChk1 = 38 Then
                                                ' And binds tighter than Or, so this reads as
                                                ' (work-file codes And PID 取得) Or (registry codes
                                                ' And PID 特定).
                                                If (PTypeChk = 2789100 Or
                                                    PTypeChk = 2789200 Or
                                                    PTypeChk = 3780268) And PID = "取得" Or
                                                    (PTypeChk = 1986250000 Or
                                                    PTypeChk = 1986350000 Or
                                                    PTypeChk = 1681963370) And PID = "特定" Then
                                                    ' With no area lines the user may still continue,
                                                    ' but No is the default button.
                                                    If MensekiCount = 0 Then
                                                        If MessageBox.Show(
                                                            "面積ラインが入力されていません。" & vbCr & vbCr &
                                                            "「壁Ｃｈｅｃｋ５」では、面積ラインが入力されて" & vbCr &
                                                            "いなくても、床入力内容により、面積計算を行いますが、" & vbCr &
                                                            "「倒壊解析Converter for wallstat」では、" & vbCr &
                                                            "面積ラインを元に、面積計算を行います。" & vbCr & vbCr &
                                                            "このままでは、「倒壊解析Converter for wallstat」で、" & vbCr &
                                                            "入力する必要があります。" & vbCr & vbCr &
                                                            "出力操作を続けますが、よろしいですか？", "確認",
                                           MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) =
                                                                DialogResult.No Then Exit Sub
                                                    End If
                                                    階上ＤＡＴＡ削除()

                                                    ' FileChk is set to 200 before the framing and joint
                                                    ' checks, so it keeps that value even when one of
                                                    ' them exits.
                                                    FileChk = 200
                                                    If Check枠組壁工法.Checked = True Then
                                                        MessageBox.Show("枠組壁工法なので、" & vbCr & "ここから出力できません。" & vbCr,
                                                                         "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                                        Exit Sub
                                                    End If
                                                    If Check枠組壁工法.Checked = False And SetugoKekkaKeisanCHK = False Then
                                                        MessageBox.Show("「接合金物結果一覧」の計算がされていませんので、" & vbCr &
                                                            "ここから出力できません。",
                                         "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                                        Exit Sub
                                                    End If
                                                    名前保存操作()
                                                End If
                                                ' GoCk004 is reached whenever the ten fields match,
                                                ' even when the edition test at 274 failed and
                                                ' nothing was exported.
                                                GoTo GoCk004
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
        Exit Sub
GoCk004:
        ' Restores Timer2 from JidoHozonChk and resets TimerHozonChk and HozonTime.
        If JidoHozonChk = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If
        TimerHozonChk = False
        HozonTime = Nothing
        ' When ToolStrip概要 is checked, focus returns to the panel of the selected tab. Tabs 4 and
        ' 5 get no focus change.
        If ToolStrip概要.Checked = True Then
            If TabControl1.SelectedIndex = 0 Then
                Panel設計概要.Select()
            ElseIf TabControl1.SelectedIndex = 1 Then
                Panel性能表示.Select()
            ElseIf TabControl1.SelectedIndex = 2 Then
                Panel床面積.Select()
            ElseIf TabControl1.SelectedIndex = 3 Then
                Panel特殊壁.Select()
            ElseIf TabControl1.SelectedIndex = 4 Then
            ElseIf TabControl1.SelectedIndex = 5 Then
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the floor partitions shown now, which are rows of kind 14 on floor Kaisu whose column
    ''' 6 equals YukaKukakuHoko. No is the default answer.
    ''' </summary>
    Private Sub 現在の方向床区画削除ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 現在の方向床区画削除ToolStripMenuItem.Click
        Dim ArrayN As Integer
        Dim ArrayI As Integer
        If MessageBox.Show("現在表示されている床区画を、全て削除します。" & vbCr & vbCr &
                    "よろしいですか？", "確認",
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
        ' With LineCount 0 nothing is cleared, row 0 included.
        If LineCount = 0 Then Exit Sub
        ' Rows 0 to LineCount inclusive are scanned, and each match has columns 0 to 15 set to 0,
        ' turning it into a kind-0 row before DataSeiri and GamenSaihyoji run.
        For ArrayN = 0 To LineCount
            If CadData(ArrayN, 0) = 14 And
                CadData(ArrayN, 8) = Kaisu And
                CadData(ArrayN, 6) = YukaKukakuHoko Then
                For ArrayI = 0 To 15
                    CadData(ArrayN, ArrayI) = 0
                Next
            End If
        Next
        ' HozonCHK flags unsaved changes, and undo is switched off in both the menu and the
        ' toolbar.
        HozonCHK = True
        DataSeiri()
        GamenSaihyoji()
        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub

    ''' <summary>
    ''' Same as the direction version above, but column 6 is ignored, so every kind-14 row on floor
    ''' Kaisu is cleared; Yes is the default answer here.
    ''' </summary>
    Private Sub 階別床区画削除ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 階別床区画削除ToolStripMenuItem.Click
        Dim ArrayN As Integer
        Dim ArrayI As Integer
        If MessageBox.Show("この階の床区画を、全て削除します。" & vbCr & vbCr &
                    "よろしいですか？", "確認",
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then Exit Sub
        If LineCount = 0 Then Exit Sub

        For ArrayN = 0 To LineCount
            If CadData(ArrayN, 0) = 14 And
                CadData(ArrayN, 8) = Kaisu Then
                For ArrayI = 0 To 15
                    CadData(ArrayN, ArrayI) = 0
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
    ''' Clears kind-14 rows on every floor, with the same zeroing, save flag, DataSeiri call, redraw
    ''' and undo disabling as the two commands above.
    ''' </summary>
    Private Sub 全階床区画削除ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 全階床区画削除ToolStripMenuItem.Click
        Dim ArrayN As Integer
        Dim ArrayI As Integer
        If MessageBox.Show("全階の床区画を、全て削除します。" & vbCr & vbCr &
                    "よろしいですか？", "確認",
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then Exit Sub
        If LineCount = 0 Then Exit Sub
        For ArrayN = 0 To LineCount
            If CadData(ArrayN, 0) = 14 Then
                For ArrayI = 0 To 15
                    CadData(ArrayN, ArrayI) = 0
                Next
            End If
        Next
        HozonCHK = True
        DataSeiri()
        GamenSaihyoji()
        戻るToolStripMenuItem.Enabled = False
        ToolStrip戻る.Enabled = False
    End Sub

End Class
