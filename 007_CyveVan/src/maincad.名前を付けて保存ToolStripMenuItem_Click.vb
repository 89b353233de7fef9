' Allows the "save as" command only under a license state held in PTypeChk, and rebuilds that
' state each time the command runs. The click handler first turns away trial mode and blocked
' grade settings. It then confirms the license again, either from a work file plus a running
' Ka5HspCk helper process, or from registry fragments put together and passed to a password check.
' Ten HozonkakuninChk fields are zeroed on entry and given fixed values only on the confirming
' paths, and saving happens only when all ten hold those values and PTypeChk matches the route
' recorded in busyFS. PasswordCHK15 turns PASSWORD1 and the Time_PASSWORD1 entries into a PTypeChk
' value through digit reordering and arithmetic.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets PTypeChk, WsKtnoJc and XsKtnoGc from PASSWORD1 and Time_PASSWORD1 entries 0, 2 and 3;
    ''' the exits at the prefix and suffix checks leave PTypeChk as it was, while the other failures
    ''' set it to 1.
    ''' </summary>
    Private Sub PasswordCHK15()
        Dim i As Integer
        Dim PASS001 As String = ""
        Dim PASS002 As String = ""
        Dim PASS003 As String = ""

        ' The two digit strings read from separate settings locations must be equal before any
        ' other check; a mismatch sets trial mode at once.
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            PTypeChk = 1
            Exit Sub
        End If

        ' The first five characters must equal one of two prefixes, and the last three characters
        ' must be one of three suffixes; the third suffix also requires Time_PASSWORD1(2) to end
        ' with abfKbPw.
        If Strings.Left(PASSWORD1, 5) = abcKbPw Or Strings.Left(PASSWORD1, 5) = RbcKbPw Then
        Else
            Exit Sub
        End If

        '共通
        If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Then
        ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Right(Time_PASSWORD1(2), 3) = abfKbPw Then
        Else
            Exit Sub
        End If

        ' Drops the five-character prefix, and each branch cuts the body at the first occurrence
        ' of its suffix, so a suffix text found earlier in the body shortens it there.
        PASS002 = Mid(PASSWORD1, 6)
        Dim PASS004 As String
        If Strings.Right(PASS002, 3) = abdKbPw Then
            PASS001 = Strings.Left(PASS002, InStr(PASS002, abdKbPw) - 1)
            PASS002 = PASS001
            PASS001 = ""
        ElseIf Strings.Right(PASS002, 3) = RbdKbPw Then
            PASS001 = Strings.Left(PASS002, InStr(PASS002, RbdKbPw) - 1)
            PASS002 = PASS001
            PASS001 = ""
        ElseIf Strings.Right(PASS002, 3) = abeKbPw Then
            PASS001 = Strings.Left(PASS002, InStr(PASS002, abeKbPw) - 1)
            PASS002 = PASS001
            PASS001 = ""

            ' For the third suffix, the text of Time_PASSWORD1(2) from character 9 up to abfKbPw
            ' is split at its first hyphen and swapped, so "12-34" becomes "34-12", and the
            ' password body must equal that result.
            PASS004 = Mid(Time_PASSWORD1(2), 9)

            PASS003 = Strings.Left(PASS004, InStr(PASS004, abfKbPw) - 1)


            Dim PASS005 As String
            Dim PASS006 As String

            PASS005 = Mid(PASS003, InStr(PASS003, "-") + 1)
            PASS006 = Strings.Left(PASS003, InStr(PASS003, "-") - 1)

            PASS004 = PASS005 + "-" + PASS006

            PASS003 = ""
            PASS005 = ""
            PASS006 = ""

            If PASS002 <> PASS004 Then
                PTypeChk = 1
                Exit Sub
            End If

        End If

        ' Removes hyphens from the body, for example "51-52" becomes "5152".
        For i = 1 To Len(PASS002)
            PASS003 = Mid(PASS002, i, 1)
            If PASS003 <> "-" Then
                PASS001 = PASS001 + PASS003
            End If
        Next i
        PASS002 = ""
        PASS003 = ""
        ' Each two-digit pair is treated as a character code through ChrW, which builds a new
        ' string one character per pair; the pair is converted implicitly because Option Strict is
        ' Off.
        For i = 1 To Len(PASS001) Step 2
            PASS002 = PASS002 + ChrW((Mid(PASS001, i, 2)))
        Next i


        ' Val takes the value and halves it, and Str puts a leading space before positive numbers,
        ' which Trim removes; the digit pairs are then taken in the order 1-2, 5-6, 7-8, 3-4, so
        ' "12345678" gives "12567834".
        PASS002 = Trim(Str(Val(PASS002) / 2))
        PASS003 = PASS003 + Mid(PASS002, 1, 2)
        PASS003 = PASS003 + Mid(PASS002, 5, 2)
        PASS003 = PASS003 + Mid(PASS002, 7, 2)
        PASS003 = PASS003 + Mid(PASS002, 3, 2)

        ' Subtracts a constant chosen by the suffix; the suffix check earlier means one of these
        ' three branches applies.
        If Strings.Right(PASSWORD1, 3) = abdKbPw Then
            PASS001 = Trim(Str(Val(PASS003) - SaTpmA))
        ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
            PASS001 = Trim(Str(Val(PASS003) - RaTpmA))
        ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw Then
            PASS001 = Trim(Str(Val(PASS003) - GtcMeW))
        End If

        ' Pads on the left to eight digits, for example "4321" becomes "00004321".
        If Len(PASS001) < 8 Then
            For i = 1 To 8 - Len(PASS001)
                PASS001 = "0" + PASS001
            Next i
        End If

        ' Reorders the pairs as 1-2, 7-8, 5-6, 3-4, so "00004321" becomes "00214300".
        PASS002 = ""
        PASS002 = PASS002 + Mid(PASS001, 1, 2)
        PASS002 = PASS002 + Mid(PASS001, 7, 2)
        PASS002 = PASS002 + Mid(PASS001, 5, 2)
        PASS002 = PASS002 + Mid(PASS001, 3, 2)

        ' Triples and pads back to eight digits; the result must equal both stored digit strings
        ' before a licensed value is set.
        PASS002 = Trim(Str(Val(PASS002) * 3))
        If Len(PASS002) < 8 Then
            For i = 1 To 8 - Len(PASS002)
                PASS002 = "0" + PASS002
            Next i
        End If

        ' WsKtnoJc and XsKtnoGc are fixed offsets from PTypeChk; in the Else branch just below,
        ' they keep whatever values they had before.
        If PASS002 = Time_PASSWORD1(0) And PASS002 = Time_PASSWORD1(3) Then
            If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                PTypeChk = 1986250000

                WsKtnoJc = PTypeChk + 9321
                XsKtnoGc = PTypeChk + 8374
            ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                PTypeChk = 1986350000

                WsKtnoJc = PTypeChk + 9321
                XsKtnoGc = PTypeChk + 8374
            ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
                PTypeChk = 1681963370

                WsKtnoJc = PTypeChk + 9321
                XsKtnoGc = PTypeChk + 8374
            Else
                PTypeChk = 1
            End If
        Else
            PTypeChk = 1
            WsKtnoJc = 0
            XsKtnoGc = 0
        End If


    End Sub


    ''' <summary>
    ''' Saves under a new name only after the license and the grid value pass their checks. Each
    ''' failure shows a message and returns, or closes the form.
    ''' </summary>
    Private Sub 名前を付けて保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 名前を付けて保存ToolStripMenuItem.Click
        ' Closes the reference drawing window first if it is open.
        If Sankozu = 100 And SankoFormChk = True Then
            SankozuSansyo.Close()
        End If

        Dim busyFS As String = ""
        Dim proc As System.Diagnostics.Process
        Dim PassWSK As String
        Dim datet As Date
        Dim sKeyB64 As String
        Dim sKey() As Byte
        Dim regkey As RegistryKey

        ' Zeroed so that the final ten-field check fails unless a confirming path below sets every
        ' field again.
        HozonkakuninChk1 = 0
        HozonkakuninChk2 = 0
        HozonkakuninChk3 = 0
        HozonkakuninChk4 = 0
        HozonkakuninChk5 = 0
        HozonkakuninChk6 = 0
        HozonkakuninChk7 = 0
        HozonkakuninChk8 = 0
        HozonkakuninChk9 = 0
        HozonkakuninChk0 = 0
        If JikuHyoji = 4 Then
            概要設定２()
        End If

        'キー確認
        If PTypeChk = 1 Then
            MessageBox.Show("体験版なので、保存できません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' This value has no grade restriction, while the other two registry-derived values allow
        ' only grade 1 on both grade settings.
        If PTypeChk = 1681963370 Then
        ElseIf PTypeChk = 1986250000 Or PTypeChk = 1986350000 Then
            If TaiSinTokyu > 1 Or TaiHuTokyu > 1 Then
                MessageBox.Show("ユーザー登録内容より、性能表示等級２・３は、保存できません。" + vbCr + vbCr + "性能表示計算で、「等級１」を選択してください。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Else
            ' For each USB-key value, the matching helper executable must exist in the startup
            ' folder and its process must be running; the GoTo skips the failure message.
            If PTypeChk = 3780268 And Dir$(Application.StartupPath + "\Ka5HspCk2.exe") <> "" Then
                For Each proc In System.Diagnostics.Process.GetProcesses()
                    If proc.ProcessName = "Ka5HspCk2" Then
                        GoTo HaspKakuninOK
                    End If
                Next
            End If
            If PTypeChk = 2789200 And Dir$(Application.StartupPath + "\Ka5HspCk3.exe") <> "" Then
                For Each proc In System.Diagnostics.Process.GetProcesses()
                    If proc.ProcessName = "Ka5HspCk3" Then
                        GoTo HaspKakuninOK
                    End If
                Next
            End If
            If PTypeChk = 2789100 And Dir$(Application.StartupPath + "\Ka5HspCk1.exe") <> "" Then
                For Each proc In System.Diagnostics.Process.GetProcesses()
                    If proc.ProcessName = "Ka5HspCk1" Then
                        GoTo HaspKakuninOK
                    End If
                Next
            End If
            MessageBox.Show("HASP(USB)キーが、確認出来なくなりました。" + vbCr + vbCr +
                            "以降、体験版となります。", "HASP確認不可", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Trial mode from here on, so later saves stop at the trial check above.
            PTypeChk = 1
            Exit Sub
HaspKakuninOK:
            ' After the helper process is confirmed, two of the USB-key values carry the same
            ' grade restriction.
            If (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And
                (TaiSinTokyu > 1 Or TaiHuTokyu > 1) Then
                MessageBox.Show("ユーザー登録内容より、性能表示等級２・３は、保存できません。" + vbCr + vbCr +
                                "性能表示計算で、「等級１」を選択してください。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        '単位グリッド確認
        If Val(Text単位グリッド.Text) = 0 Then
            MessageBox.Show("グリッド寸法を、入力してください。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Question)
            ' Puts the GRID value back into the box before returning.
            Text単位グリッド.Text = GRID
            Exit Sub
        End If
        ' Autosave is paused during the checks; it is switched back on only on the successful path
        ' at the end.
        Timer2.Enabled = False
        If PTypeChk <> 1 Then
            ' If any helper executable is present, the USB route is used; otherwise the registry
            ' route.
            If Dir$(Application.StartupPath + "\Ka5HspCk2.exe") <> "" Or Dir$(Application.StartupPath + "\Ka5HspCk1.exe") <> "" Or Dir$(Application.StartupPath + "\Ka5HspCk3.exe") <> "" Then
                'プロセスいなければ保存できない
                If Dir$(TempPath + "ka5work.DAT") <> "" Then

                    ' The work file is read as three lines in order: product label, USBID, and a
                    ' date.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath + "ka5work.DAT", OpenMode.Input)
                    sKeyB64 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    datet = LineInput(fileNO)
                    FileClose(fileNO)

                    If sKeyB64 = "一般壁量計算" Then
                        For Each proc In System.Diagnostics.Process.GetProcesses()
                            If proc.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff with "d" counts day boundaries crossed, so the file
                                ' date must fall on the same calendar day as Datechk; otherwise
                                ' the form is closed.
                                If Math.Abs(DateDiff("d", Datechk, datet)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If

                                ' Marks the USB route; the final check pairs this marker with the
                                ' USB-key values only.
                                busyFS = "取得"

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

                                Exit For
                            End If
                        Next
                        ' No matching helper process was found, so the form is closed.
                        If busyFS = "" Then
                            Me.Close()
                        End If
                    ElseIf sKeyB64 = "一般壁量計算Pro" Then
                        For Each proc In System.Diagnostics.Process.GetProcesses()
                            If proc.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, datet)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If

                                busyFS = "取得"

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

                                Exit For
                            End If
                        Next
                        If busyFS = "" Then
                            Me.Close()
                        End If
                    ElseIf sKeyB64 = "性能表示計算" Then
                        For Each proc In System.Diagnostics.Process.GetProcesses()
                            If proc.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, datet)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If

                                busyFS = "取得"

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

                                Exit For
                            End If
                        Next
                        If busyFS = "" Then
                            Me.Close()
                        End If
                    Else
                        Me.Close()
                    End If
                Else
                    Me.Close()
                End If
            Else
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)

                If PASSWORD1 = "" Then
                Else
                    ' The stored value is base64 text decoded as UTF-8 bytes; text that is not
                    ' valid base64 makes FromBase64String throw a FormatException.
                    sKey = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(sKey)
                End If

                ' Put together from characters 2 and 3 of four settings, and a value whose length
                ' is not four adds nothing, so "a12b" adds "12".
                Time_PASSWORD1(0) = ""
                PassWSK = GetSetting("CyveVan", "Settei", "Ktsc01")
                If Len(PassWSK) = 4 Then
                    Time_PASSWORD1(0) = Mid(PassWSK, 2, 2)
                End If
                PassWSK = GetSetting("CyveVan", "Settei", "Ktsc02")
                If Len(PassWSK) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(PassWSK, 2, 2)
                End If
                PassWSK = GetSetting("CyveVan", "Settei", "Ktsc03")
                If Len(PassWSK) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(PassWSK, 2, 2)
                End If
                PassWSK = GetSetting("CyveVan", "Settei", "Ktsc04")
                If Len(PassWSK) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(PassWSK, 2, 2)
                End If

                ' Time_PASSWORD1(3) is built the same way from a current-user registry subkey; if
                ' the subkey is missing, it and Time_PASSWORD1(2) stay empty.
                Time_PASSWORD1(3) = ""
                regkey = Registry.CurrentUser
                regkey = regkey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                ' Marks the registry route, which the final check pairs with the registry-derived
                ' values.
                busyFS = "特定"

                If regkey Is Nothing Then
                Else
                    PassWSK = CStr(regkey.GetValue("ProNo01"))
                    If Len(PassWSK) = 4 Then
                        Time_PASSWORD1(3) = Mid(PassWSK, 2, 2)
                    End If
                    PassWSK = CStr(regkey.GetValue("ProNo02"))
                    If Len(PassWSK) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(PassWSK, 2, 2)
                    End If
                    PassWSK = CStr(regkey.GetValue("ProNo03"))
                    If Len(PassWSK) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(PassWSK, 2, 2)
                    End If
                    PassWSK = CStr(regkey.GetValue("ProNo04"))
                    If Len(PassWSK) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(PassWSK, 2, 2)
                    End If
                    ' Three values joined with hyphens; a missing value becomes empty text between
                    ' the hyphens, because CStr of Nothing gives "".
                    Time_PASSWORD1(2) = CStr(regkey.GetValue("ProNo08"))
                    PassWSK = CStr(regkey.GetValue("ProNo09"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + PassWSK
                    PassWSK = CStr(regkey.GetValue("ProNo10"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + PassWSK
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

                ' Reset to 1 so that only PasswordCHK18 can grant a license; an empty stored
                ' password stays in trial mode and closes the form.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK18()
                End If
                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If
            ' All ten fields must hold the values set on a confirming path.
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
                                                    ' And binds tighter than Or, so this reads as (USB
                                                    ' value and USB marker) or (registry value and
                                                    ' registry marker).
                                                    If (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 3780268) And busyFS = "取得" Or (PTypeChk = 1986250000 Or PTypeChk = 1986350000 Or PTypeChk = 1681963370) And busyFS = "特定" Then
                                                        階上ＤＡＴＡ削除()
                                                        ' FileChk is set to 2 before the save routine runs,
                                                        ' after the upper-floor data is cleared.
                                                        FileChk = 2
                                                        名前保存操作()
                                                    End If
                                                    ' Autosave follows the JidoHozonChk setting, and the
                                                    ' autosave countdown state is reset.
                                                    If JidoHozonChk = True Then
                                                        Timer2.Enabled = True
                                                    Else
                                                        Timer2.Enabled = False
                                                    End If
                                                    TimerHozonChk = False
                                                    HozonTime = 0

                                                    ' Returns focus to the panel of the selected tab
                                                    ' when the overview pane is shown; tabs 4 and 5 get
                                                    ' no panel.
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
                                                        End If
                                                    End If

                                                    Exit Sub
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
        End If
    End Sub
End Class
