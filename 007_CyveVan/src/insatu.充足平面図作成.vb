Imports System.Drawing.Printing
Imports Microsoft.Win32

Partial Public Class insatu
    Inherits System.Windows.Forms.Form


    Private Sub 充足平面図作成１(ByVal g As Graphics)

        Dim fnt9, fnt12 As Font
        Dim fl9, fl12 As Single
        Dim fio9, fio12 As System.Drawing.StringFormat
        Dim fsz9, fsz12 As SizeF
        Dim font_py As Single
        Dim font_px As Single
        Dim strlist12 As String
        Dim strlist9 As String
        Dim work As String
        Dim dte As Date
        Dim myProcesses() As System.Diagnostics.Process
        Dim p As System.Diagnostics.Process

        fl9 = 9

        fnt9 = New Font(InsatuFont, fl9, FontStyle.Regular)
        fio9 = New StringFormat()


        ' A PTypeChk of 1 already set on entry skips every check below and goes straight to
        ' printing the title.
        If PTypeChk = 1 Then GoTo PasWordchk26

        ' The three helper executables are looked for in the startup folder, and control goes to
        ' the registry-based check at Passwordchk21 only when none of them exists.
        If Dir(Application.StartupPath & "\Ka5HspCk2.exe", vbNormal) = "" And Dir(Application.StartupPath _
                            & "\Ka5HspCk1.exe", vbNormal) = "" And Dir(Application.StartupPath _
                            & "\Ka5HspCk3.exe", vbNormal) = "" Then GoTo Passwordchk21

        '個別のプログラムがチェックされている
        If Dir(TempPath & "ka5work.DAT", vbNormal) <> "" Then
            '　一時ファイルの読み込み
            fileNO = FreeFile()
            ' The work file is read as three lines in order: a name, USBID, and a date. Assigning
            ' the third line to a Date throws if that text is not a date.
            FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input, OpenAccess.Default, OpenShare.Default)
            work = LineInput(fileNO)
            USBID = LineInput(fileNO)     'USB証番号の読み込み
            dte = LineInput(fileNO)           '更新日の読み込み

            FileClose(fileNO)

            ' Each name is paired with one helper process. A match needs that process to be
            ' running and DateDiff in whole days between Datechk and the file date to be 0. A
            ' one-day difference closes the form instead.
            If work = "一般壁量計算" Then
                myProcesses = System.Diagnostics.Process.GetProcesses
                For Each p In myProcesses
                    If p.ProcessName = "Ka5HspCk1" Then
                        If Math.Abs(DateDiff("d", Datechk, dte)) < 1 Then
                            PTypeChk = 2789100
                            GoTo Progrmachk
                        Else
                            Me.Close()
                            GoTo Progrmachk
                        End If
                    End If
                Next

                ' Reached only when no process in the list has the expected name, because both
                ' branches of the match jump past this line.
                PTypeChk = 1
Progrmachk:
            ElseIf work = "一般壁量計算Pro" Then
                myProcesses = System.Diagnostics.Process.GetProcesses
                For Each p In myProcesses
                    If p.ProcessName = "Ka5HspCk3" Then
                        If Math.Abs(DateDiff("d", Datechk, dte)) < 1 Then
                            PTypeChk = 2789200
                            GoTo Progrmachk1
                        Else
                            Me.Close()
                            GoTo Progrmachk1
                        End If
                    End If
                Next

                PTypeChk = 1
Progrmachk1:
            ElseIf work = "性能表示計算" Then
                myProcesses = System.Diagnostics.Process.GetProcesses
                For Each p In myProcesses
                    If p.ProcessName = "Ka5HspCk2" Then
                        If Math.Abs(DateDiff("d", Datechk, dte)) < 1 Then
                            PTypeChk = 3780268
                            GoTo Progrmachk3
                        Else
                            Me.Close()
                            GoTo Progrmachk3
                        End If
                    End If
                Next

                PTypeChk = 1
Progrmachk3:

            Else
                ' Any other name in the work file, or a missing work file, sets PTypeChk to 1.
                PTypeChk = 1
            End If
        Else
            PTypeChk = 1
        End If
        ' Skips the registry check; the form is then closed at PasWordchk25 if PTypeChk is still
        ' 1.
        GoTo PasWordchk25

Passwordchk21:
        '　パスワードチェック
        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
        If PASSWORD1 = "" Then Me.Close()
        Dim bytTemp() As Byte

        ' The stored setting is Base64 of UTF-8 text, and FromBase64String throws on text that is
        ' not valid Base64.
        bytTemp = Convert.FromBase64String(PASSWORD1)
        PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytTemp)
        Time_PASSWORD1(0) = ""
        ' Time_PASSWORD1(0) is built from characters 2 and 3 of each setting Ktsc01 to Ktsc04. A
        ' value such as "X12Y" adds "12", so four valid values give 8 characters, while a value
        ' whose length is not 4 adds nothing.
        W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
        If Len(W) = 4 Then Time_PASSWORD1(0) = Mid(W, 2, 2)
        W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
        If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
        W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
        If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
        W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
        If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
        Time_PASSWORD1(3) = ""

        ' Time_PASSWORD1(3) is built the same way from ProNo01 to ProNo04 under the current-user
        ' key abhKbPw. Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with dashes, and all
        ' stay empty when the key does not exist.
        Dim regkey As RegistryKey = Registry.CurrentUser
        regkey = regkey.OpenSubKey(abhKbPw)
        Time_PASSWORD1(2) = ""
        If regkey Is Nothing Then
        Else
            W = CStr(regkey.GetValue("ProNo01"))
            If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
            W = CStr(regkey.GetValue("ProNo02"))
            If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
            W = CStr(regkey.GetValue("ProNo03"))
            If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
            W = CStr(regkey.GetValue("ProNo04"))
            If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
            Time_PASSWORD1(2) = CStr(regkey.GetValue("ProNo08"))
            W = CStr(regkey.GetValue("ProNo09"))
            Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
            W = CStr(regkey.GetValue("ProNo10"))
            Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

        End If

        ' Set to 1 first so that only PasswordCHK21 can change it; with an empty PASSWORD1 the
        ' value stays 1 and the form is closed.
        PTypeChk = 1
        If PASSWORD1 <> "" Then
            Call PasswordCHK21()
        End If
        If PTypeChk = 1 Then Me.Close()
PasWordchk25:
        If PTypeChk = 1 Then Me.Close()
PasWordchk26:

        fl12 = 12

        fnt12 = New Font(InsatuFont, fl12, FontStyle.Regular)
        fio12 = New StringFormat()

        ' W keeps whatever it held before if MMkai is not 1, 2 or 3.
        If MMkai = 1 Then W = "１階 壁率比用平面図"
        If MMkai = 2 Then W = "２階 壁率比用平面図"
        If MMkai = 3 Then W = "３階 壁率比用平面図"

        '横倍率用平面図
        fsz12 = g.MeasureString(W, fnt12, 2000, fio12)
        ' Centres the title in a 170-unit width starting at PLeft; a title 50 units wide starts at
        ' PLeft + 60.
        font_px = PLeft + Math.Round((170 - fsz12.Width) / 2, 0)
        font_py = PTop + 2
        g.DrawString(W, fnt12, Brushes.Black, font_px, font_py)
        fnt9.Dispose()
        fio9.Dispose()
        fnt12.Dispose()
        fio12.Dispose()


    End Sub

    ''' <summary>
    ''' Draws the current floor's rows from CadData, where column 0 is the type, 1 to 4 the
    ''' coordinates and 8 the floor. Type 4 is an 80-wide line with a mark at each end, type 41 the
    ''' two end marks alone, and type 6 one mark at its first point.
    ''' </summary>
    Private Sub 充足平面図作成２(ByVal g As Graphics)
        Dim CL As Pen
        Dim Hatt As SolidBrush

        Dim X(6) As Single
        Dim i, xx As Integer

        CL = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))

        Hatt = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))

        ' With no rows, both drawing objects are disposed before leaving.
        If LineCount = 0 Then CL.Dispose() : Hatt.Dispose() : Exit Sub

        For i = 1 To LineCount
            If CadData(i, 8) = MMkai And CadData(i, 0) = 4 Then
                CL.Width = 80
                For xx = 1 To 4
                    ' Val reads the text coordinate and Int rounds it down, so "123.7" gives 123
                    ' and "-1.5" gives -2.
                    X(xx) = Int(Val(CadData(i, xx)))
                Next
                g.DrawLine(CL, X(1), X(2), X(3), X(4))
                ' Each mark is a 160-unit square offset by 80 so its centre sits on the point; an
                ' end at (1000,500) fills x 920 to 1080 and y 420 to 580.
                g.FillRectangle(Brushes.Black, X(1) - 80, X(2) - 80, 160, 160)
                g.FillRectangle(Brushes.Black, X(3) - 80, X(4) - 80, 160, 160)

            ElseIf CadData(i, 8) = MMkai And CadData(i, 0) = 41 Then
                For xx = 1 To 4
                    X(xx) = Int(Val(CadData(i, xx)))
                Next
                g.FillRectangle(Brushes.Black, X(1) - 80, X(2) - 80, 160, 160)
                g.FillRectangle(Brushes.Black, X(3) - 80, X(4) - 80, 160, 160)

            ElseIf CadData(i, 8) = MMkai And CadData(i, 0) = 6 Then
                For xx = 1 To 2
                    X(xx) = Int(Val(CadData(i, xx)))
                Next
                g.FillRectangle(Brushes.Black, X(1) - 80, X(2) - 80, 160, 160)

            End If
        Next i
        CL.Dispose()
        Hatt.Dispose()

    End Sub

    ''' <summary>
    ''' Derives an 8-digit code from the body of PASSWORD1 by the same steps as PasswordCHK39 and
    ''' compares it with the stored codes. On a match it sets one of three PTypeChk values chosen by
    ''' the suffix, and on a mismatch it sets 1. A prefix or suffix matching none of the expected
    ''' values jumps to ok25, leaving PTypeChk unchanged.
    ''' </summary>
    Private Sub PasswordCHK25()
        Dim KYU As String
        Dim EX1 As String
        Dim EX2 As String
        Dim xpos As Integer

        ' Both stored codes must agree, because the final test compares the derived code with each
        ' of them.
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            PTypeChk = 1
            Exit Sub
        End If

        EX1 = ""
        EX2 = ""
        KYU = ""

        If (Microsoft.VisualBasic.Left(PASSWORD1, 5) <> abcKbPw And Microsoft.VisualBasic.Left(PASSWORD1, 5) <> RbcKbPw) Then GoTo ok25

        If (Microsoft.VisualBasic.Right(PASSWORD1, 3) <> abdKbPw And Microsoft.VisualBasic.Right(PASSWORD1, 3) <> RbdKbPw And Microsoft.VisualBasic.Right(PASSWORD1, 3) <> abeKbPw) Then GoTo ok25
        ' The abdKbPw and RbdKbPw suffixes need nothing more, while abeKbPw also needs
        ' Time_PASSWORD1(2) to end with abfKbPw.
        If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Or Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
        ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw And Microsoft.VisualBasic.Right(Time_PASSWORD1(2), 3) = abfKbPw Then

        Else
            GoTo ok25
        End If

        ' Drops the 5-character prefix; each branch below then cuts the body at the first
        ' occurrence of its suffix.
        EX2 = Mid(PASSWORD1, 6)

        ' パスワードの分析
        If Microsoft.VisualBasic.Right(EX2, 3) = abdKbPw Then
            '標準版の場合
            EX1 = Microsoft.VisualBasic.Left(EX2, InStr(EX2, abdKbPw) - 1)
            EX2 = EX1
            EX1 = ""
        ElseIf Microsoft.VisualBasic.Right(EX2, 3) = RbdKbPw Then
            'Ra5系の場合
            EX1 = Microsoft.VisualBasic.Left(EX2, InStr(EX2, RbdKbPw) - 1)
            EX2 = EX1
            EX1 = ""
        ElseIf Microsoft.VisualBasic.Right(EX2, 3) = abeKbPw Then
            EX1 = Microsoft.VisualBasic.Left(EX2, InStr(EX2, abeKbPw) - 1)
            EX2 = EX1
            EX1 = ""
            Dim EX3 As String
            Dim EX4 As String
            Dim EX5 As String
            ' The text from the 9th character of Time_PASSWORD1(2) up to abfKbPw is split at its
            ' first dash and the halves are swapped, so "AB-CD" becomes "CD-AB". The body must
            ' equal this or PTypeChk is set to 1.
            EX5 = Mid(Time_PASSWORD1(2), 9)
            EX4 = Microsoft.VisualBasic.Left(EX5, InStr(EX5, abfKbPw) - 1)
            EX3 = Mid(EX4, InStr(EX4, "-") + 1)
            EX5 = EX3 & "-" & Microsoft.VisualBasic.Left(EX4, InStr(EX4, "-") - 1)
            EX4 = ""
            EX3 = ""

            If EX2 <> EX5 Then
                PTypeChk = 1
                Exit Sub
            End If
        End If

        ' Removes every dash so the body becomes an unbroken run of digit pairs.
        For xpos = 1 To Len(EX2)
            W = Mid(EX2, xpos, 1)
            If W <> "-" Then
                EX1 = EX1 & W
            End If
        Next
        EX2 = ""
        KYU = ""

        ' Each two-digit pair becomes the character with that code, so "5052" becomes "24".
        For xpos = 1 To Len(EX1) Step 2
            EX2 = EX2 & ChrW(Mid(EX1, xpos, 2))
        Next

        ' The number is halved and Trim removes the leading space that Str adds to positive
        ' numbers. Its pairs are then reordered 1, 5, 7, 3, so "12345678" becomes "12567834".
        EX2 = Trim(Str(Val(EX2) / 2))

        KYU = KYU & Mid(EX2, 1, 2)
        KYU = KYU & Mid(EX2, 5, 2)
        KYU = KYU & Mid(EX2, 7, 2)
        KYU = KYU & Mid(EX2, 3, 2)

        ' A different constant is subtracted for each suffix; the earlier checks ensure one of
        ' these branches applies.
        If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Then
            EX1 = Trim(Str(Val(KYU) - SaTpmA))
        ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
            'Ra5系の場合
            EX1 = Trim(Str(Val(KYU) - RaTpmA))
        ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw Then
            EX1 = Trim(Str(Val(KYU) - GtcMeW))
        End If
        ' The subtraction can drop leading zeros, and the pair positions below need exactly 8
        ' digits.
        If Len(EX1) < 8 Then
            For xpos = 1 To 8 - Len(EX1)
                EX1 = "0" + EX1
            Next xpos
        End If

        EX2 = ""
        ' Pairs are reordered 1, 7, 5, 3, so "12345678" becomes "12785634", and the result is then
        ' tripled and left-padded to 8 digits.
        EX2 = EX2 & Mid(EX1, 1, 2)
        EX2 = EX2 & Mid(EX1, 7, 2)
        EX2 = EX2 & Mid(EX1, 5, 2)
        EX2 = EX2 & Mid(EX1, 3, 2)

        EX2 = Trim(Str(Val(EX2) * 3))

        If Len(EX2) < 8 Then
            For xpos = 1 To 8 - Len(EX2)
                EX2 = "0" + EX2
            Next xpos
        End If

        ' The derived code must equal both stored codes. For the abeKbPw suffix, the first 8
        ' characters of Time_PASSWORD1(2) must also equal abgKbPw, or PTypeChk becomes 1.
        If (EX2 = Time_PASSWORD1(0) And EX2 = Time_PASSWORD1(3)) Then
            If Microsoft.VisualBasic.Right(PASSWORD1, 3) = abdKbPw Then
                PTypeChk = 1986250000
            ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = RbdKbPw Then
                'Ra5系の場合
                PTypeChk = 1986350000
            ElseIf Microsoft.VisualBasic.Right(PASSWORD1, 3) = abeKbPw And Microsoft.VisualBasic.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
                PTypeChk = 1681963370
            Else
                PTypeChk = 1
            End If
        Else
            PTypeChk = 1
        End If
ok25:

    End Sub

End Class
