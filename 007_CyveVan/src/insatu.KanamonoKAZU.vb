' Verifies that the program may run and then tallies connection hardware counts across a result
' grid. KanamonoKAZU takes one of two checks. The first reads ka5work.DAT and looks for a running
' helper process. The second loads a stored password and registry digits into Time_PASSWORD1, then
' calls a password check. When a check runs and PTypeChk ends at 1, the form is closed. It then
' counts, per column, how many cells of Hyo3Kekka1 and Hyo3Kekka2 match the names in row 0 of
' KanaITIRAN. PasswordCHK26 decodes a code from PASSWORD1 and compares it with the registry
' digits, setting PTypeChk to a marker value on success or 1 on failure.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '=========================================================
    ' 金物集計
    '=========================================================
    Private Sub KanamonoKAZU()

        Dim item, SS4 As String

        Dim DATE1 As Date

        Dim X, Y, ix As Integer

        Dim prc As Process

        SS4 = ""

        ' The check runs only when PTypeChk is not already 1, so a value of 1 on entry skips
        ' straight to the tally; Close does not return from this method, so the tally runs after a
        ' close as well.
        If PTypeChk <> 1 Then
            If (Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "") Or
               (Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "") Or
               (Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "") Then

                ' ka5work.DAT must hold three lines in this order: a product name, the value kept
                ' in USBID, and a date; CDate throws if the third line is not a date.
                If (Dir(TempPath & "ka5work.DAT") <> "") Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)

                    item = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    DATE1 = CDate(LineInput(fileNO))

                    FileClose(fileNO)

                    If item = "一般壁量計算" Then
                        ' When the matching helper process is found, the file date must fall on
                        ' the same day as Datechk, because DateDiff counts day boundaries: 23:00
                        ' and 01:00 the next day give 1 and close the form.
                        For Each prc In Process.GetProcesses
                            If prc.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, DATE1, _
                                                FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Close()
                                End If
                                ' The jump skips the fallback below, so PTypeChk becomes 1 only
                                ' when no process with that name exists.
                                GoTo CHK1_END
                            End If
                        Next
                        PTypeChk = 1
CHK1_END:
                    ElseIf item = "一般壁量計算Pro" Then
                        For Each prc In Process.GetProcesses
                            If prc.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, DATE1, _
                                                FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Close()
                                End If
                                GoTo CHK2_END
                            End If
                        Next
                        PTypeChk = 1
CHK2_END:
                    ElseIf item = "性能表示計算" Then
                        For Each prc In Process.GetProcesses
                            If prc.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, DATE1, _
                                                FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Close()
                                End If
                                GoTo CHK3_END
                            End If
                        Next
                        PTypeChk = 1
CHK3_END:
                    Else
                        ' Any other product name fails the check.
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' An empty setting closes the form but execution continues; the stored text is
                ' Base64-decoded as UTF-8, and FromBase64String throws on malformed text.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then Close()
                Dim base64Bytes As Byte()
                base64Bytes = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(base64Bytes)

                Time_PASSWORD1(0) = ""

                ' Each Ktsc value adds only its middle two characters and only when it is exactly
                ' four long, so "A12B" adds "12" and four values build up to eight digits.
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)

                Time_PASSWORD1(3) = ""
                Dim Key2 As RegistryKey
                Key2 = Registry.CurrentUser
                Key2 = Key2.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                ' When the subkey is missing, Time_PASSWORD1(2) and (3) stay empty, so the
                ' equality test in PasswordCHK26 can only pass if (0) is empty too.
                If Key2 Is Nothing Then

                Else
                    W = Key2.GetValue("ProNo01")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                    W = Key2.GetValue("ProNo02")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = Key2.GetValue("ProNo03")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = Key2.GetValue("ProNo04")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)

                    Time_PASSWORD1(2) = Key2.GetValue("ProNo08")
                    W = Key2.GetValue("ProNo09")

                    ' Time_PASSWORD1(2) ends up as ProNo08, ProNo09 and ProNo10 joined by hyphens.
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = Key2.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                End If

                ' Starting from 1 means only the password check can raise PTypeChk.
                PTypeChk = 1

                If PASSWORD1 <> "" Then PasswordCHK16()

                If PTypeChk = 1 Then Close()

            End If
            If PTypeChk = 1 Then Close()
        End If
        '-----------------------------------------------
        KanaNyurokuChk1 = False
        KanaNyurokuChk2 = False
        ' Only the count rows 1 and 2 are cleared for the eleven columns; row 0 keeps the names
        ' being matched.
        For Y = 1 To 2
            For X = 0 To 10
                KanaITIRAN(Y, X) = 0
            Next
        Next

        ' Grid data starts at offset 2 in both dimensions of the result tables.
        For Y = 0 To SetugoTenX - 1
            For X = 0 To SetugoTenY - 1
                W = Hyo3Kekka1(Y + 2, X + 2)
                ' "*" is stripped before "@", so "*@X" becomes "X" and sets the flag, while "@*X"
                ' leaves "*X".
                If Strings.Left(W, 1) = "*" Then W = Mid(W, 2)
                If Strings.Left(W, 1) = "@" Then W = Mid(W, 2) : KanaNyurokuChk1 = True
                SS4 = Hyo3Kekka2(Y + 2, X + 2)
                If Strings.Left(SS4, 1) = "*" Then SS4 = Mid(SS4, 2)
                If Strings.Left(SS4, 1) = "@" Then SS4 = Mid(SS4, 2) : KanaNyurokuChk2 = True

                ' Every name is tested, so a name repeated in row 0 counts the same cell in each
                ' of its columns.
                For ix = 0 To 10
                    If W = KanaITIRAN(0, ix) Then
                        KanaITIRAN(1, ix) = KanaITIRAN(1, ix) + 1
                    End If
                    If SS4 = KanaITIRAN(0, ix) Then
                        KanaITIRAN(2, ix) = KanaITIRAN(2, ix) + 1
                    End If
                Next
            Next
        Next

    End Sub

    ''' <summary>
    ''' Accepts PASSWORD1 only when its decoded body reproduces the digits held in both
    ''' Time_PASSWORD1(0) and Time_PASSWORD1(3).
    ''' </summary>
    Private Sub PasswordCHK26()
        Dim sbb, SaB As String
        Dim sdd As String
        Dim Sa1 As Integer
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then

            PTypeChk = 1
            Exit Sub


        End If
        SaB = ""
        sbb = ""
        sdd = ""
        ' The key needs one of two five-character prefixes and one of three three-character
        ' suffixes; on the jump PTypeChk is left unchanged.
        If Strings.Left(PASSWORD1, 5) = abcKbPw Or Strings.Left(PASSWORD1, 5) = RbcKbPw Then
            If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Or Strings.Right(PASSWORD1, 3) = abeKbPw Then
                If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                    'OK
                Else
                    If Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Right(Time_PASSWORD1(2), 3) = abfKbPw Then
                        'OK
                    Else
                        GoTo YOUKO_RETU
                    End If
                End If
                ' After the prefix is removed, the suffix is cut off by keeping the text before
                ' its first occurrence.
                sbb = Mid(PASSWORD1, 6)

                Dim tmp3, tmp4, tmp5 As String
                If Strings.Right(sbb, 3) = abdKbPw Then
                    SaB = Strings.Left(sbb, InStr(sbb, abdKbPw) - 1)
                    sbb = SaB
                    SaB = ""
                ElseIf Strings.Right(sbb, 3) = RbdKbPw Then
                    SaB = Strings.Left(sbb, InStr(sbb, RbdKbPw) - 1)
                    sbb = SaB
                    SaB = ""
                ElseIf Strings.Right(sbb, 3) = abeKbPw Then
                    SaB = Strings.Left(sbb, InStr(sbb, abeKbPw) - 1)
                    sbb = SaB
                    SaB = ""
                    ' From the ninth character of Time_PASSWORD1(2) up to abfKbPw, the text is
                    ' split at its first hyphen and the halves swapped, so "P-Q" becomes "Q-P";
                    ' Left throws if abfKbPw or the hyphen is absent.
                    tmp3 = Mid(Time_PASSWORD1(2), 9)
                    tmp4 = Strings.Left(tmp3, InStr(tmp3, abfKbPw) - 1)
                    tmp5 = Mid(tmp4, InStr(tmp4, "-") + 1)
                    tmp3 = tmp5 & "-" & Strings.Left(tmp4, InStr(tmp4, "-") - 1)
                    tmp4 = ""
                    tmp5 = ""
                    If sbb <> tmp3 Then
                        PTypeChk = 1
                        Exit Sub
                    End If
                End If


                ' Hyphens are dropped, and the remaining digits are read in pairs as character
                ' codes, so "4950" yields ChrW(49) & ChrW(50) = "12".
                For Sa1 = 1 To Len(sbb)
                    W = Mid(sbb, Sa1, 1)
                    If W <> "-" Then SaB = SaB & W
                Next
                sbb = ""
                sdd = ""
                For Sa1 = 1 To Len(SaB) Step 2
                    sbb = sbb & ChrW(Mid(SaB, Sa1, 2))
                Next
                ' The decoded number is halved, and its digit pairs are reordered 1, 3, 4, 2, so
                ' "11223344" becomes "11334422".
                sbb = Trim(Str(Val(sbb) / 2))
                sdd = sdd & Mid(sbb, 1, 2)
                sdd = sdd & Mid(sbb, 5, 2)
                sdd = sdd & Mid(sbb, 7, 2)
                sdd = sdd & Mid(sbb, 3, 2)
                ' The offset subtracted depends on which suffix the key carries.
                If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                    SaB = Trim(Str(Val(sdd) - SaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                    SaB = Trim(Str(Val(sdd) - RaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw Then
                    SaB = Trim(Str(Val(sdd) - GtcMeW))
                End If

                ' The result is padded to eight digits, reordered as pairs 1, 4, 3, 2 ("11223344"
                ' gives "11443322"), multiplied by 3 and padded again.
                If Len(SaB) < 8 Then
                    For Sa1 = 1 To 8 - Len(SaB)
                        SaB = "0" & SaB
                    Next
                End If
                sbb = ""
                sbb = sbb & Mid(SaB, 1, 2)
                sbb = sbb & Mid(SaB, 7, 2)
                sbb = sbb & Mid(SaB, 5, 2)
                sbb = sbb & Mid(SaB, 3, 2)
                sbb = Trim(Str(Val(sbb) * 3))

                If Len(sbb) < 8 Then
                    For Sa1 = 1 To 8 - Len(sbb)
                        sbb = "0" & sbb
                    Next
                End If

                ' The marker value is chosen by suffix; the abeKbPw form also needs the first
                ' eight characters of Time_PASSWORD1(2) to equal abgKbPw.
                If sbb = Time_PASSWORD1(0) And sbb = Time_PASSWORD1(3) Then


                    If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                        PTypeChk = 1986250000
                    ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                        PTypeChk = 1986350000
                    ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
                        PTypeChk = 1681963370
                    Else

                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            End If
        End If
YOUKO_RETU:

    End Sub

End Class
