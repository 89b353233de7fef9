Imports Microsoft.Win32

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick
        Dim wkST As String
        Dim wkStrD1 As Date
        Dim wkProcess As System.Diagnostics.Process
        Dim SubKNAME As String

        Dim dataTIMECHK() As Byte
        Dim asdRock As Microsoft.Win32.RegistryKey


        ' PTypeChk value 1 means the check has failed and the program is closing. Any other value,
        ' including the success codes set below, lets this block run again, so the licence check
        ' repeats on every tick and not just the first.
        If PTypeChk <> 1 Then

            ' If none of the three helper executables is in the startup folder, the licence comes
            ' from the registry password. Otherwise it comes from a temp file written alongside a
            ' running helper process.
            If Dir(Application.StartupPath + "\Ka5HspCk2.exe") = "" _
            And Dir(Application.StartupPath + "\Ka5HspCk1.exe") = "" _
            And Dir(Application.StartupPath + "\Ka5HspCk3.exe") = "" Then

                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                Else
                    dataTIMECHK = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(dataTIMECHK)
                End If

                ' Builds an 8-character sequence from Ktsc01 to Ktsc04. Each value that is exactly
                ' 4 characters long adds its 2nd and 3rd characters, so "a12b" adds "12". A
                ' missing or wrongly sized value adds nothing, which shortens the result so that
                ' later comparisons fail.
                Time_PASSWORD1(0) = ""
                SubKNAME = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(SubKNAME) = 4 Then
                    Time_PASSWORD1(0) = Mid(SubKNAME, 2, 2)
                End If
                SubKNAME = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(SubKNAME) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(SubKNAME, 2, 2)
                End If
                SubKNAME = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(SubKNAME) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(SubKNAME, 2, 2)
                End If
                SubKNAME = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(SubKNAME) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(SubKNAME, 2, 2)
                End If

                ' Builds the same kind of sequence into index 3, this time from ProNo01 to ProNo04
                ' under the current-user subkey named by abhKbPw. MojiH turns that field from
                ' Base64 into text in place.
                Time_PASSWORD1(3) = ""
                asdRock = Registry.CurrentUser
                asdRock = asdRock.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If asdRock Is Nothing Then
                Else
                    ' GetValue returns Nothing for a missing value. Len of Nothing is 0, so a
                    ' missing key is simply skipped, the same as a wrongly sized one.
                    SubKNAME = asdRock.GetValue("ProNo01")
                    If Len(SubKNAME) = 4 Then
                        Time_PASSWORD1(3) = Mid(SubKNAME, 2, 2)
                    End If
                    SubKNAME = asdRock.GetValue("ProNo02")
                    If Len(SubKNAME) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(SubKNAME, 2, 2)
                    End If
                    SubKNAME = asdRock.GetValue("ProNo03")
                    If Len(SubKNAME) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(SubKNAME, 2, 2)
                    End If
                    SubKNAME = asdRock.GetValue("ProNo04")
                    If Len(SubKNAME) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(SubKNAME, 2, 2)
                    End If
                    ' Index 2 becomes ProNo08-ProNo09-ProNo10 joined with dashes. PasswordCHK20
                    ' reads its first 8 characters and its tail.
                    Time_PASSWORD1(2) = asdRock.GetValue("ProNo08")
                    SubKNAME = asdRock.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & SubKNAME
                    SubKNAME = asdRock.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & SubKNAME

                End If

                ' PTypeChk is preset to the failure value. Only a full match inside PasswordCHK20
                ' replaces it, so a missing password or any early exit from that method closes the
                ' form.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK20()
                End If
                If PTypeChk = 1 Then
                    Me.Close()
                End If

            Else
                Dim workST As String
                ' The temp file holds three lines: a product name, the USB id, and a date. The
                ' date line is converted implicitly to Date and throws if it cannot be parsed.
                workST = Dir(TempPath & "ka5work.DAT")     '現在のテンポラリーファイルが読み込みアプリを示すか

                If workST <> "" Then

                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    wkST = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    wkStrD1 = LineInput(fileNO)
                    FileClose(fileNO)

                    ' Each product name is paired with one helper process name and one success
                    ' code. If the matching process is running and the file's date is the same day
                    ' as Datechk, the code is set. If the process is running with a different
                    ' date, the form closes. If no process matches, the loop ends and the value
                    ' falls to 1.
                    If wkST = "一般壁量計算" Then
                        For Each wkProcess In System.Diagnostics.Process.GetProcesses()
                            If wkProcess.ProcessName = "Ka5HspCk1" Then
                                If System.Math.Abs(DateDiff("d", Datechk, wkStrD1)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                ' The jump skips the failure assignment that follows the loop.
                                ' Without it, a match would be overwritten with 1.
                                GoTo ProcessCHKEND1
                            End If
                        Next
                        PTypeChk = 1
ProcessCHKEND1:
                    ElseIf wkST = "一般壁量計算Pro" Then
                        For Each wkProcess In System.Diagnostics.Process.GetProcesses()
                            If wkProcess.ProcessName = "Ka5HspCk3" Then
                                If System.Math.Abs(DateDiff("d", Datechk, wkStrD1)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo ProcessCHKEND2
                            End If
                        Next
                        PTypeChk = 1
ProcessCHKEND2:
                    ElseIf wkST = "性能表示計算" Then
                        For Each wkProcess In System.Diagnostics.Process.GetProcesses()
                            If wkProcess.ProcessName = "Ka5HspCk2" Then
                                If System.Math.Abs(DateDiff("d", Datechk, wkStrD1)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                GoTo ProcessCHKEND3
                            End If
                        Next
                        PTypeChk = 1
ProcessCHKEND3:
                    Else
                        PTypeChk = 1
                    End If

                Else
                    PTypeChk = 1
                End If

            End If
            If PTypeChk = 1 Then
                Me.Close()

            End If

        End If


        ' A failed check never reaches the autosave counter.
        If PTypeChk = 1 Then
            Exit Sub
        End If

        ' For the two wall-quantity codes and the two password codes, autosave is suspended while
        ' TaiSinTokyu or TaiHuTokyu is above 1. The counter is also frozen, not reset.
        If ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu > 1 Or TaiHuTokyu > 1)) Then
            Exit Sub
        End If
        ' HozonTime counts ticks. With JidoHozonTime = 5, a save is due on the 300th counted tick.
        ' The counter is reset even when HozonCHK is False, so no save is attempted until the
        ' interval passes again.
        HozonTime = HozonTime + 1

        If HozonTime >= JidoHozonTime * 60 Then
            ' TimerHozonChk and FileChk = 3 are set before savefileALL, so that routine can tell
            ' it was started by the timer. The flag is cleared right after.
            TimerHozonChk = True

            FileChk = 3

            If HozonCHK = True Then
                Call savefileALL()
            End If
            TimerHozonChk = False
            HozonTime = 0
        End If

    End Sub

    ''' <summary>
    ''' Decodes three fields from Base64 to UTF-8 text, overwriting each field. A second call would
    ''' try to decode plain text and could throw, so it must run only once.
    ''' </summary>
    Private Sub MojiH()

        Dim aus As String
        Dim dataTIME() As Byte

        aus = SaTpmB
        dataTIME = System.Convert.FromBase64String(aus)
        SaTpmB = System.Text.Encoding.UTF8.GetString(dataTIME)

        aus = RaTpmB
        dataTIME = System.Convert.FromBase64String(aus)
        RaTpmB = System.Text.Encoding.UTF8.GetString(dataTIME)

        dataTIME = System.Convert.FromBase64String(abhKbPw)
        abhKbPw = System.Text.Encoding.UTF8.GetString(dataTIME)
    End Sub


    Private Sub PasswordCHK20()

        Dim WRC As Integer
        Dim Chk001 As String
        Dim Chk002 As String
        Dim Chk003 As String
        ' The two 8-character sequences from the Settei and ProNo keys must agree before the
        ' password is even looked at.
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            PTypeChk = 1
            Exit Sub
        End If

        Chk001 = ""
        Chk002 = ""
        Chk003 = ""

        ' The password needs one of two 5-character prefixes and one of three 3-character
        ' suffixes. The abeKbPw suffix also requires the index-2 text to end with abfKbPw; any
        ' other combination jumps to the end with PTypeChk unchanged.
        If (Strings.Left(PASSWORD1, 5) = abcKbPw Or Strings.Left(PASSWORD1, 5) = RbcKbPw) AndAlso (Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Or Strings.Right(PASSWORD1, 3) = abeKbPw) Then

            If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Then

            ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Right(Time_PASSWORD1(2), 3) = abfKbPw Then

            Else
                GoTo PasswordCHKEND
            End If

            Chk002 = Mid(PASSWORD1, 6)

            Dim wkST1 As String
            Dim wkST2 As String
            Dim wkST3 As String
            Dim wkST4 As String

            ' The body is cut at the first occurrence of the suffix text. If that text also
            ' appears earlier in the body, the cut happens there rather than at the end.
            If Strings.Right(Chk002, 3) = abdKbPw Then
                Chk001 = Strings.Left(Chk002, InStr(Chk002, abdKbPw) - 1)
                Chk002 = Chk001
                Chk001 = ""

            ElseIf Strings.Right(Chk002, 3) = RbdKbPw Then
                Chk001 = Strings.Left(Chk002, InStr(Chk002, RbdKbPw) - 1)
                Chk002 = Chk001
                Chk001 = ""

            ElseIf Strings.Right(Chk002, 3) = abeKbPw Then
                Chk001 = Strings.Left(Chk002, InStr(Chk002, abeKbPw) - 1)
                Chk002 = Chk001
                Chk001 = ""

                ' For the abeKbPw type, the index-2 text is taken from character 9 up to abfKbPw,
                ' and the two parts around its first dash are swapped, so "A-B" becomes "B-A". The
                ' password body must equal that swapped text exactly.
                wkST1 = Mid(Time_PASSWORD1(2), 9)
                wkST2 = Strings.Left(wkST1, InStr(wkST1, abfKbPw) - 1)
                wkST3 = Mid(wkST2, InStr(wkST2, "-") + 1)
                wkST1 = wkST3 & "-" & Strings.Left(wkST2, (InStr(wkST2, "-")) - 1)
                wkST2 = ""
                wkST3 = ""

                If Chk002 <> wkST1 Then
                    PTypeChk = 1
                    Exit Sub
                End If

            End If

            ' Dashes are dropped, leaving a run of digit pairs.
            For WRC = 1 To Len(Chk002)
                wkST4 = Mid(Chk002, WRC, 1)
                If wkST4 = "-" Then

                Else
                    Chk001 = Chk001 & wkST4
                End If
            Next

            Chk002 = ""
            Chk003 = ""

            ' Each 2-digit pair is read as a character code, so "5152" gives "34". A pair that is
            ' not numeric makes CInt throw.
            For WRC = 1 To Len(Chk001) Step 2
                Chk002 = Chk002 & ChrW(CInt(Mid(Chk001, WRC, 2)))
            Next
            ' The decoded digits are halved, and Str's leading space is trimmed, so "24681356"
            ' becomes "12340678". An odd value keeps a ".5" and breaks the later 8-digit layout.
            Chk002 = Trim(Str(Val(Chk002) / 2))

            ' The 2-digit groups are reordered as 1, 3, 4, 2, so "12340678" becomes "12067834".
            Chk003 = Chk003 & Mid(Chk002, 1, 2)
            Chk003 = Chk003 & Mid(Chk002, 5, 2)
            Chk003 = Chk003 & Mid(Chk002, 7, 2)
            Chk003 = Chk003 & Mid(Chk002, 3, 2)

            ' A different constant is subtracted for each suffix type. The result is then
            ' left-padded with zeros to 8 digits.
            If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                Chk001 = Trim(Str(Val(Chk003) - SaTpmA))
            ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                Chk001 = Trim(Str(Val(Chk003) - RaTpmA))
            ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw Then
                Chk001 = Trim(Str(Val(Chk003) - GtcMeW))
            End If

            If Len(Chk001) < 8 Then
                For WRC = 1 To 8 - Len(Chk001)
                    Chk001 = "0" & Chk001
                Next
            End If

            ' Groups are reordered as 1, 4, 3, 2, multiplied by 3 and padded to 8 digits. The
            ' result must equal both registry sequences built in Timer2_Tick.
            Chk002 = ""
            Chk002 = Chk002 & Mid(Chk001, 1, 2)
            Chk002 = Chk002 & Mid(Chk001, 7, 2)
            Chk002 = Chk002 & Mid(Chk001, 5, 2)
            Chk002 = Chk002 & Mid(Chk001, 3, 2)
            Chk002 = Trim(Str(Val(Chk002) * 3))
            If Len(Chk002) < 8 Then
                For WRC = 1 To 8 - Len(Chk002)
                    Chk002 = "0" & Chk002
                Next
            End If

            ' Each success code also sets two derived values, the code plus 9321 and the code plus
            ' 8374. For example, 1986250000 gives 1986259321 and 1986258374.
            If Chk002 = Time_PASSWORD1(0) And Chk002 = Time_PASSWORD1(3) Then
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

PasswordCHKEND:

        End If
    End Sub


End Class
