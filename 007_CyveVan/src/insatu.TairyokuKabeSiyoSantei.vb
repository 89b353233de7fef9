' Builds the table of distinct wall kinds used in the current drawing data and gives each a
' printable label, after first deciding whether the form may stay open. The gate sets the shared
' PTypeChk from helper executables beside the program, a work file in TempPath, running process
' names and registry values, and closes the form when it ends at 1. The table stage reads CadData,
' LineCount and TutinuriKABEChk, which must be filled before the call. It writes
' TairyokuKabeSyurui rows and TairyokuKabeSyuruiCount, then blanks labels that repeat an earlier
' row with the same value.
Imports Microsoft.Win32
Partial Public Class insatu
    Inherits Form

    Private Sub TairyokuKabeSiyoSantei()
        Dim TempWORK As String
        Dim tfnd As Integer
        Dim tfnd1 As Integer
        Dim tmpcnt1 As Integer
        Dim tmpcnt2 As Integer
        Dim TKCNT As Integer
        Dim p As Process
        Dim buff() As Single
        Dim bufs() As String
        Dim savetim As Date
        Dim reg As RegistryKey
        Dim mykey As Byte()
        ' The whole gate is skipped once PTypeChk already differs from 1, so a later call with a
        ' value set earlier goes straight to building the table.
        If PTypeChk <> 1 Then
            ' Finding any one of the three helper executables in the startup folder selects the
            ' work-file path. Finding none selects the registry path in the Else branch.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" _
          Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" _
          Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                ' With no work file present, PTypeChk falls to 1 and the form is closed at the end
                ' of the gate.
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    ' The work file is read line by line and its order is fixed: a mode name
                    ' first, then the value stored in the shared USBID, then a date that is
                    ' converted to Date.
                    TempWORK = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    savetim = LineInput(fileNO)
                    FileClose(fileNO)
                    ' Each mode name is paired with exactly one helper process name. A running
                    ' process with that name sets a distinct nonzero code, while an unknown mode
                    ' or no matching process leaves PTypeChk at 1.
                    If TempWORK = "一般壁量計算" Then
                        For Each p In Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk1" Then
                                ' Passes only when the saved date and Datechk differ by less than
                                ' one whole day. A date one day off gives 1, fails the test and
                                ' closes the form.
                                If Math.Abs(DateDiff("d", Datechk, savetim)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Close()
                                End If
                                ' The GoTo jumps past the PTypeChk = 1 below, so that assignment
                                ' runs only when the loop has checked every process without a
                                ' match.
                                GoTo ProcChkEnd1
                            End If
                        Next p
                        PTypeChk = 1
ProcChkEnd1:
                    ElseIf TempWORK = "一般壁量計算Pro" Then
                        For Each p In Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, savetim)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Close()
                                End If
                                GoTo ProcChkEnd3
                            End If
                        Next p
                        PTypeChk = 1
ProcChkEnd3:
                    ElseIf TempWORK = "性能表示計算" Then
                        For Each p In Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, savetim)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Close()
                                End If
                                GoTo ProcChkEnd2
                            End If
                        Next p
                        PTypeChk = 1
ProcChkEnd2:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' The stored value is Base64 text. An empty setting closes the form, but the
                ' decode below still runs.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then Close()
                mykey = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(mykey)
                Time_PASSWORD1(0) = ""
                ' Time_PASSWORD1(0) is put together from the middle two characters of each
                ' four-character value Ktsc01 to Ktsc04, in that order, so "abcd" adds "bc". A
                ' value of any other length adds nothing.
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If

                Time_PASSWORD1(3) = ""
                reg = Registry.CurrentUser
                ' A missing subkey makes OpenSubKey return Nothing. Time_PASSWORD1(2) and (3) then
                ' stay empty.
                reg = reg.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If IsNothing(reg) Then
                Else
                    ' ProNo01 to ProNo04 feed Time_PASSWORD1(3) with the same
                    ' middle-two-characters rule used for the Ktsc values.
                    W = reg.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = reg.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = reg.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = reg.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' パスワード確認（ＰＣ始動期日取得)
                    Time_PASSWORD1(2) = reg.GetValue("ProNo08")
                    ' Time_PASSWORD1(2) becomes ProNo08, ProNo09 and ProNo10 joined by dashes, for
                    ' example "x-y-z".
                    W = reg.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = reg.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If

                ' PTypeChk is preset to 1. Unless PasswordCHK15 changes it, the form is closed on
                ' the next line.
                PTypeChk = 1
                ' PasswordCHK15 runs only when the decoded text is non-empty, and it reads the
                ' Time_PASSWORD1 entries prepared above.
                If PASSWORD1 <> "" Then PasswordCHK15()
                If PTypeChk = 1 Then Close()
            End If
            If PTypeChk = 1 Then Close()
        End If
        ' W holds one of two wall names. It is used as the label part that is appended by the
        ' codes paired with " ＋ " below.
        If TutinuriKABEChk = True Then
            W = "土塗り壁"
        Else
            W = "木摺り壁"
        End If
        ' All 21 rows and all four columns are reset to 0, including the label column, before rows
        ' are collected.
        For tmpcnt1 = 0 To 20
            For tmpcnt2 = 0 To 3
                TairyokuKabeSyurui(tmpcnt1, tmpcnt2) = 0
            Next tmpcnt2
        Next tmpcnt1
        TKCNT = 0
        If LineCount <> 0 Then
            For tmpcnt2 = 1 To LineCount Step 1
                ' Only CadData rows whose column 0 is 4 count as walls. Columns 9, 10 and 15 form
                ' the key for a table row.
                If CadData(tmpcnt2, 0) = 4 Then
                    tmpcnt1 = 0
                    Do
                        ' The scan compares against all 21 rows, including unused ones still at 0.
                        ' A wall whose three key values are all 0 therefore matches a blank row
                        ' and is never added.
                        If CadData(tmpcnt2, 9) = TairyokuKabeSyurui(tmpcnt1, 0) _
                       And CadData(tmpcnt2, 10) = TairyokuKabeSyurui(tmpcnt1, 1) _
                       And CadData(tmpcnt2, 15) = TairyokuKabeSyurui(tmpcnt1, 3) Then
                            ' Continue For applies to the outer For over CadData, so a key that is
                            ' already present skips to the next drawing line.
                            Continue For
                        End If
                        tmpcnt1 = tmpcnt1 + 1
                    Loop Until tmpcnt1 > 20
                    ' Column 0 holds the value of CadData column 9, column 1 the type code from
                    ' column 10, and column 3 the special-wall index from column 15. Column 2 is
                    ' filled with the label later.
                    TairyokuKabeSyurui(TKCNT, 0) = CadData(tmpcnt2, 9)
                    TairyokuKabeSyurui(TKCNT, 1) = CadData(tmpcnt2, 10)
                    TairyokuKabeSyurui(TKCNT, 3) = CadData(tmpcnt2, 15)
                    TKCNT = TKCNT + 1
                    ' Collection stops at 21 distinct keys, which matches the table size. Walls
                    ' after that point are not listed.
                    If TKCNT = 21 Then Exit For
                End If
            Next tmpcnt2
        End If
        ' When LineCount is 0 the count is 0, and every loop below is skipped.
        TairyokuKabeSyuruiCount = TKCNT
        For tmpcnt1 = 0 To TairyokuKabeSyuruiCount - 1 Step 1
            ' The label depends on the pair of column 0 value and column 1 code. For example, 1.5
            ' with code 5 gives the 15×90 brace label plus " ＋ " plus W. A pair not listed, or a
            ' column 0 value in Case Else, keeps the reset value in column 2.
            Select Case TairyokuKabeSyurui(tmpcnt1, 0)
                Case 0.5
                    TairyokuKabeSyurui(tmpcnt1, 2) = W
                Case 1
                    If TairyokuKabeSyurui(tmpcnt1, 1) = 1 Or TairyokuKabeSyurui(tmpcnt1, 1) = 2 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "片筋かい　１５×９０"
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 4 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "合板等"
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 30 Then
                        ' Code 30 under any listed value leads to the special-wall labels, which
                        ' are chosen only by column 3.
                        GoTo TokusyuKabe
                    End If
                Case 1.5
                    If TairyokuKabeSyurui(tmpcnt1, 1) = 1 Or TairyokuKabeSyurui(tmpcnt1, 1) = 2 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "片筋かい　３０×９０"
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 4 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "合板等"
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 5 Or TairyokuKabeSyurui(tmpcnt1, 1) = 6 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "片筋かい　１５×９０" & " ＋ " & W
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 8 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "合板等" & " ＋ " & W
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 30 Then
                        GoTo TokusyuKabe
                    End If
                Case 2
                    If TairyokuKabeSyurui(tmpcnt1, 1) = 1 Or TairyokuKabeSyurui(tmpcnt1, 1) = 2 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "片筋かい　４５×９０"
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 3 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "たすき掛　１５×９０"
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 4 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "合板等"
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 5 Or TairyokuKabeSyurui(tmpcnt1, 1) = 6 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "片筋かい　３０×９０" & " ＋ " & W
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 8 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "合板等" & " ＋ " & W
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 30 Then
                        GoTo TokusyuKabe
                    End If
                Case 2.5
                    If TairyokuKabeSyurui(tmpcnt1, 1) = 4 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "構造用合板"
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 5 Or TairyokuKabeSyurui(tmpcnt1, 1) = 6 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "片筋かい　４５×９０" & " ＋ " & W
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 7 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "たすき掛　１５×９０" & " ＋ " & W
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 8 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "合板等" & " ＋ " & W
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 9 Or TairyokuKabeSyurui(tmpcnt1, 1) = 10 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "片筋かい　３０×９０" & " ＋ " & "合板等"
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 30 Then
                        GoTo TokusyuKabe
                    End If
                Case 3
                    If TairyokuKabeSyurui(tmpcnt1, 1) = 1 Or TairyokuKabeSyurui(tmpcnt1, 1) = 2 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "片筋かい　９０×９０"
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 3 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "たすき掛　３０×９０"
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 8 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "構造用合板" & " ＋ " & W
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 9 Or TairyokuKabeSyurui(tmpcnt1, 1) = 10 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "片筋かい　４５×９０" & " ＋ " & "合板等"
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 30 Then
                        GoTo TokusyuKabe
                    End If
                Case 3.5
                    If TairyokuKabeSyurui(tmpcnt1, 1) = 5 Or TairyokuKabeSyurui(tmpcnt1, 1) = 6 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "片筋かい　９０×９０" & " ＋ " & W
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 7 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "たすき掛　３０×９０" & " ＋ " & W
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 9 Or TairyokuKabeSyurui(tmpcnt1, 1) = 10 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "片筋かい　４５×９０" & " ＋ " & "合板等"
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 11 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "たすき掛　１５×９０" & " ＋ " & "構造用合板"
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 30 Then
                        GoTo TokusyuKabe
                    End If
                Case 4
                    If TairyokuKabeSyurui(tmpcnt1, 1) = 3 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "たすき掛　４５×９０"
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 9 Or TairyokuKabeSyurui(tmpcnt1, 1) = 10 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "片筋かい　３０×９０" & " ＋ " & "構造用合板"
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 14 Or TairyokuKabeSyurui(tmpcnt1, 1) = 15 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "片筋かい　４５×９０" & " ＋ " & "構造用合板"
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 30 Then
                        GoTo TokusyuKabe
                    End If
                Case 4.5
                    If TairyokuKabeSyurui(tmpcnt1, 1) = 7 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "たすき掛　４５×９０" & " ＋ " & W
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 9 Or TairyokuKabeSyurui(tmpcnt1, 1) = 10 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "片筋かい　４５×９０" & " ＋ " & "構造用合板"
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 12 Or TairyokuKabeSyurui(tmpcnt1, 1) = 13 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "片筋かい　３０×９０" & " ＋ " & "合板等" & " ＋ " & W
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 30 Then
                        GoTo TokusyuKabe
                    End If
                Case 5
                    If TairyokuKabeSyurui(tmpcnt1, 1) = 3 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "たすき掛　９０×９０"
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 12 Or TairyokuKabeSyurui(tmpcnt1, 1) = 13 Then
                        TairyokuKabeSyurui(tmpcnt1, 2) = "片筋かい　４５×９０" & " ＋ " & "構造用合板" & " ＋ " & W
                    ElseIf TairyokuKabeSyurui(tmpcnt1, 1) = 30 Then
                        GoTo TokusyuKabe
                    End If
                Case Else
            End Select
            ' Rows handled by the Select skip the special-wall block. That block is reached only
            ' through GoTo TokusyuKabe.
            Continue For
TokusyuKabe:
            ' Indexes 0 to 20 map to the plain label and the suffixes Ａ to Ｔ, so 3 gives "特殊壁Ｃ".
            ' Any other index keeps the reset value.
            If TairyokuKabeSyurui(tmpcnt1, 3) = 0 Then
                TairyokuKabeSyurui(tmpcnt1, 2) = "特殊壁"
            End If
            If TairyokuKabeSyurui(tmpcnt1, 3) = 1 Then
                TairyokuKabeSyurui(tmpcnt1, 2) = "特殊壁Ａ"
            End If
            If TairyokuKabeSyurui(tmpcnt1, 3) = 2 Then
                TairyokuKabeSyurui(tmpcnt1, 2) = "特殊壁Ｂ"
            End If
            If TairyokuKabeSyurui(tmpcnt1, 3) = 3 Then
                TairyokuKabeSyurui(tmpcnt1, 2) = "特殊壁Ｃ"
            End If
            If TairyokuKabeSyurui(tmpcnt1, 3) = 4 Then
                TairyokuKabeSyurui(tmpcnt1, 2) = "特殊壁Ｄ"
            End If
            If TairyokuKabeSyurui(tmpcnt1, 3) = 5 Then
                TairyokuKabeSyurui(tmpcnt1, 2) = "特殊壁Ｅ"
            End If
            If TairyokuKabeSyurui(tmpcnt1, 3) = 6 Then
                TairyokuKabeSyurui(tmpcnt1, 2) = "特殊壁Ｆ"
            End If
            If TairyokuKabeSyurui(tmpcnt1, 3) = 7 Then
                TairyokuKabeSyurui(tmpcnt1, 2) = "特殊壁Ｇ"
            End If
            If TairyokuKabeSyurui(tmpcnt1, 3) = 8 Then
                TairyokuKabeSyurui(tmpcnt1, 2) = "特殊壁Ｈ"
            End If
            If TairyokuKabeSyurui(tmpcnt1, 3) = 9 Then
                TairyokuKabeSyurui(tmpcnt1, 2) = "特殊壁Ｉ"
            End If
            If TairyokuKabeSyurui(tmpcnt1, 3) = 10 Then
                TairyokuKabeSyurui(tmpcnt1, 2) = "特殊壁Ｊ"
            End If
            If TairyokuKabeSyurui(tmpcnt1, 3) = 11 Then
                TairyokuKabeSyurui(tmpcnt1, 2) = "特殊壁Ｋ"
            End If
            If TairyokuKabeSyurui(tmpcnt1, 3) = 12 Then
                TairyokuKabeSyurui(tmpcnt1, 2) = "特殊壁Ｌ"
            End If
            If TairyokuKabeSyurui(tmpcnt1, 3) = 13 Then
                TairyokuKabeSyurui(tmpcnt1, 2) = "特殊壁Ｍ"
            End If
            If TairyokuKabeSyurui(tmpcnt1, 3) = 14 Then
                TairyokuKabeSyurui(tmpcnt1, 2) = "特殊壁Ｎ"
            End If
            If TairyokuKabeSyurui(tmpcnt1, 3) = 15 Then
                TairyokuKabeSyurui(tmpcnt1, 2) = "特殊壁Ｏ"
            End If
            If TairyokuKabeSyurui(tmpcnt1, 3) = 16 Then
                TairyokuKabeSyurui(tmpcnt1, 2) = "特殊壁Ｐ"
            End If
            If TairyokuKabeSyurui(tmpcnt1, 3) = 17 Then
                TairyokuKabeSyurui(tmpcnt1, 2) = "特殊壁Ｑ"
            End If
            If TairyokuKabeSyurui(tmpcnt1, 3) = 18 Then
                TairyokuKabeSyurui(tmpcnt1, 2) = "特殊壁Ｒ"
            End If
            If TairyokuKabeSyurui(tmpcnt1, 3) = 19 Then
                TairyokuKabeSyurui(tmpcnt1, 2) = "特殊壁Ｓ"
            End If
            If TairyokuKabeSyurui(tmpcnt1, 3) = 20 Then
                TairyokuKabeSyurui(tmpcnt1, 2) = "特殊壁Ｔ"
            End If
        Next tmpcnt1
        ' Two-element buffers hold the pair being compared: numbers from column 0 through Val, and
        ' labels from column 2.
        ReDim buff(1)
        ReDim bufs(1)
        ' Every pair with i < j is compared, so a later row is checked against all earlier rows.
        ' With fewer than two rows the loop does not run.
        For tfnd = 0 To TairyokuKabeSyuruiCount - 2 Step 1
            For tfnd1 = tfnd + 1 To TairyokuKabeSyuruiCount - 1 Step 1
                buff(0) = Val(TairyokuKabeSyurui(tfnd, 0))
                buff(1) = Val(TairyokuKabeSyurui(tfnd1, 0))
                bufs(0) = TairyokuKabeSyurui(tfnd, 2)
                bufs(1) = TairyokuKabeSyurui(tfnd1, 2)
                If bufs(0) <> "" And bufs(0) = bufs(1) And buff(0) = buff(1) Then
                    TairyokuKabeSyurui(tfnd1, 2) = ""
                End If
            Next tfnd1
        Next tfnd
    End Sub
End Class
