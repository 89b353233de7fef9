' Draws a printed report onto the supplied Graphics surface: a wall-quantity coefficient table, a
' required wall quantity table, a wall quantity judgment table and an eccentricity table, for one
' or two storeys, all read from shared state. Before anything is drawn, PTypeChk is set from the
' helper executables beside the program, the work file ka5work.DAT, the running process list, and
' stored settings handed to PasswordCHK24 or PasswordCHK34; that value decides whether drawing
' starts at all. During drawing, the shared InjiTop cursor moves down in 4-unit steps, and
' InjiWW1/InjiWW2 record where each table starts so its vertical borders can be drawn once its
' height is known. Gate checks between sections can end the method partway, leaving only the part
' already drawn. Any runtime error branches to PrnErr, which draws a large "Print Error" text on
' the same surface.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Draws the whole report from PLeft/PTop downward and leaves InjiTop at the bottom of the last
    ''' line drawn. It may return with nothing drawn or with only the first tables drawn, and it may
    ''' call Me.Close partway through. Because Close does not end the method, the steps after such a
    ''' call still run.
    ''' </summary>
    Private Sub 性能表示判定表(ByVal g As System.Drawing.Graphics)
        Dim Msg0 As String
        Dim BDATE As Date
        Dim Font As System.Drawing.Font
        Dim K As Integer
        Dim LenB7a As Integer
        Dim PP As Single
        ' One black pen is reused for every rule. Its Width is switched between 0.1 for inner grid
        ' lines and 0.3 for outer borders and heavier rules, so each section sets the width it
        ' needs before drawing.
        Dim Pens As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' Process variable reused by every scan of System.Diagnostics.Process.GetProcesses in both
        ' verification stages and in the final check.
        Dim p As System.Diagnostics.Process

        PP = 9
        ' This 9-point font is replaced at 301 by the 12-point title font before any text is
        ' drawn.
        Font = New System.Drawing.Font(InsatuFont, PP, System.Drawing.FontStyle.Regular)
        ' A default StringFormat passed to every MeasureString call. The widths and heights
        ' measured with it drive the right-aligned, centred and vertically centred placement used
        ' throughout.
        Dim SF As New System.Drawing.StringFormat

        '次行以下側日付チェック起動チェック ****************************************************************************
        On Error GoTo PrnErr
        ' First verification stage. It runs only when PTypeChk is not already 1; with PTypeChk = 1
        ' on entry, control goes straight to 166, which is also skipped, and drawing starts at
        ' 300. The outcome is a new PTypeChk value that 155 and 158 test.
        If PTypeChk <> 1 Then

            ' If any of the three helper executables sits in the startup folder, the check uses
            ' the work file and running processes. Otherwise it falls to the stored-setting branch
            ' at 86.
            If Dir(Application.StartupPath & "\" & "Ka5HspCk2.exe", vbNormal) <> "" Or _
               Dir(Application.StartupPath & "\" & "Ka5HspCk1.exe", vbNormal) <> "" Or _
               Dir(Application.StartupPath & "\" & "Ka5HspCk3.exe", vbNormal) <> "" Then
                ' ka5work.DAT must hold at least three lines: a label, a value stored in USBID,
                ' and a date. A missing line, or a third line that cannot convert to Date, raises
                ' an error and jumps to PrnErr.
                If Dir(TempPath & "ka5work.DAT", vbNormal) <> "" Then
                    ' FreeFile returns an unused file number, held in the shared fileNO. The file
                    ' is closed at 35 before any process scan.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input, , OpenShare.Default)

                    Msg0 = LineInput(fileNO)
                    USBID = LineInput(fileNO)

                    ' The implicit String-to-Date conversion uses the current culture. A date
                    ' written in another culture's format can fail here and send control to
                    ' PrnErr.
                    BDATE = LineInput(fileNO)
                    FileClose(fileNO)
                    ' The label in the first line picks the helper process that must be running.
                    ' 一般壁量計算 needs Ka5HspCk1, 一般壁量計算Pro needs Ka5HspCk3 and 性能表示計算 needs
                    ' Ka5HspCk2. Any other label sets PTypeChk to 1 at 79.
                    If Msg0 = "一般壁量計算" Then
                        ' Processes are scanned in the order GetProcesses returns them. The first
                        ' process with the matching name decides the outcome, and the jump to
                        ' ProcChk1 ends the scan.
                        For Each p In System.Diagnostics.Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk1" Then
                                ' BDATE must be within one day of Datechk as DateDiff counts days;
                                ' the absolute value makes the order irrelevant. For example, a
                                ' difference of 0 sets the code, while a difference of 1 or -1
                                ' takes the Close branch.
                                If System.Math.Abs(DateDiff("d", Datechk, BDATE)) < 1 Then
                                    PTypeChk = 2789100
                                    ' The jump skips the fallback at 48, so the code just set is
                                    ' kept.
                                    GoTo ProcChk1
                                Else
                                    ' Me.Close does not leave this method. Control continues at
                                    ' ProcChk1 with PTypeChk unchanged from its value on entry,
                                    ' and the tests at 155 and 158 then decide what happens.
                                    Me.Close()
                                    GoTo ProcChk1
                                End If
                            End If
                        Next
                        ' Reached only when the scan found no process named Ka5HspCk1.
                        PTypeChk = 1
ProcChk1:
                    ElseIf Msg0 = "一般壁量計算Pro" Then
                        For Each p In System.Diagnostics.Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk3" Then
                                ' Same date rule as 39, applied for the Ka5HspCk3 process.
                                If System.Math.Abs(DateDiff("d", Datechk, BDATE)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo ProcChk2
                                Else
                                    Me.Close()
                                    GoTo ProcChk2
                                End If
                            End If
                        Next
                        ' Reached only when no process named Ka5HspCk3 was found.
                        PTypeChk = 1
ProcChk2:
                    ElseIf Msg0 = "性能表示計算" Then
                        For Each p In System.Diagnostics.Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk2" Then
                                ' Same date rule as 39. A match here gives 3780268, one of the two
                                ' codes that 155 accepts without further conditions.
                                If System.Math.Abs(DateDiff("d", Datechk, BDATE)) < 1 Then
                                    PTypeChk = 3780268
                                    GoTo ProcChk3
                                Else
                                    Me.Close()
                                    GoTo ProcChk3
                                End If
                            End If
                        Next
                        ' Reached only when no process named Ka5HspCk2 was found.
                        PTypeChk = 1
ProcChk3:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' A helper executable exists but the work file does not, so the stage ends
                    ' with PTypeChk = 1.
                    PTypeChk = 1
                End If

            Else
                ' The stored-setting branch reads a value saved under the application, section and
                ' key held in RG1REED, RG2REED and RG3REED. An empty default is returned when the
                ' value is absent.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                ' Neither the Close call nor this test stops the Base64 decode that follows. A
                ' stored value that is not valid Base64 raises an error and jumps to PrnErr.
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                'base64復号処理
                Dim bin_data_utf8() As Byte = System.Convert.FromBase64String(PASSWORD1)

                'デコード
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bin_data_utf8)

                ' Time_PASSWORD1(0) is built from four settings, Ktsc01 to Ktsc04, taking
                ' characters 2 and 3 of each one that is exactly 4 characters long. For example,
                ' "a12b" contributes "12". Settings of any other length are skipped, so the result
                ' is 0 to 8 characters long.
                Time_PASSWORD1(0) = ""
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

                ' Time_PASSWORD1(3) is assembled the same way from ProNo01 to ProNo04 under
                ' HKEY_CURRENT_USER. It stays empty when the subkey is absent.
                Time_PASSWORD1(3) = ""
                Dim regkey As Microsoft.Win32.RegistryKey
                'HKEY_CURRENT_USER\abhKbPw を開く
                regkey = Microsoft.Win32.Registry.CurrentUser
                ' OpenSubKey opens the key read-only and returns Nothing when the subkey named by
                ' abhKbPw does not exist. The empty Then branch at 120 handles that case by
                ' leaving all three entries empty.
                regkey = regkey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If regkey Is Nothing Then
                Else
                    ' CStr of a missing value (Nothing) gives an empty string, which fails the
                    ' length-4 test. A missing ProNo value is therefore skipped, not an error.
                    W = CStr(regkey.GetValue("ProNo01"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = CStr(regkey.GetValue("ProNo02"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(regkey.GetValue("ProNo03"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(regkey.GetValue("ProNo04"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens. Missing
                    ' values leave empty parts, so only ProNo08 = "A" gives "A--".
                    Time_PASSWORD1(2) = CStr(regkey.GetValue("ProNo08"))
                    W = CStr(regkey.GetValue("ProNo09"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = CStr(regkey.GetValue("ProNo10"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If

                ' PTypeChk is set to 1 first, so it stays 1 unless PasswordCHK24 changes it.
                ' PasswordCHK24 is called only when the decoded value is not empty.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK24()
                End If
                ' A result of 1 closes the form. Execution still reaches 155, where PTypeChk = 1
                ' matches neither test, so the method returns before drawing.
                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If


            ' Only 3780268 and 1681963370 pass straight to the second stage at 166.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then

            Else
                ' The other four accepted codes also continue, but only when Siyoban5 is not empty
                ' and PrintkakuninChk9 equals 42. Drawing then starts at 300 without the second
                ' stage, because 166 tests only the two codes of 155.
                If (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And Siyoban5 <> "" And PrintkakuninChk9 = 42 Then

                Else
                    ' Any other first-stage result returns with nothing drawn.
                    Exit Sub
                End If
            End If
        End If

        ' Second verification stage. It runs only for the two codes accepted at 155 and repeats
        ' the first stage, except that the stored-setting branch calls PasswordCHK34. Its result
        ' is tested again at 293.
        If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
            ' Same helper-executable test as 24. The outcome is decided here for this stage and is
            ' not reused from the first stage.
            If Dir(Application.StartupPath & "\" & "Ka5HspCk2.exe", vbNormal) <> "" Or _
               Dir(Application.StartupPath & "\" & "Ka5HspCk1.exe", vbNormal) <> "" Or _
               Dir(Application.StartupPath & "\" & "Ka5HspCk3.exe", vbNormal) <> "" Then
                ' Same three-line work-file format and error behaviour as 27.
                If Dir(TempPath & "ka5work.DAT", vbNormal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input, , OpenShare.Default)

                    Msg0 = LineInput(fileNO)
                    USBID = LineInput(fileNO)

                    ' Same culture-dependent String-to-Date conversion as 34.
                    BDATE = LineInput(fileNO)
                    FileClose(fileNO)
                    ' Same label-to-process mapping as 36. Note that a match for the first two
                    ' labels gives a code that 293 does not accept.
                    If Msg0 = "一般壁量計算" Then
                        For Each p In System.Diagnostics.Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk1" Then
                                ' Same one-day DateDiff rule as 39.
                                If System.Math.Abs(DateDiff("d", Datechk, BDATE)) < 1 Then
                                    PTypeChk = 2789100
                                    GoTo ProcChk4
                                Else
                                    ' As at 43, Close does not end the method. PTypeChk keeps its
                                    ' incoming value, which is one of the two codes from 155, so
                                    ' 293 lets drawing continue.
                                    Me.Close()
                                    GoTo ProcChk4
                                End If
                            End If
                        Next
                        ' No process named Ka5HspCk1 was found.
                        PTypeChk = 1
ProcChk4:
                    ElseIf Msg0 = "一般壁量計算Pro" Then
                        For Each p In System.Diagnostics.Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk3" Then
                                ' Same one-day DateDiff rule as 39, applied for Ka5HspCk3.
                                If System.Math.Abs(DateDiff("d", Datechk, BDATE)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo ProcChk5
                                Else
                                    Me.Close()
                                    GoTo ProcChk5
                                End If
                            End If
                        Next
                        ' No process named Ka5HspCk3 was found.
                        PTypeChk = 1
ProcChk5:
                    ElseIf Msg0 = "性能表示計算" Then
                        For Each p In System.Diagnostics.Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk2" Then
                                ' Same one-day DateDiff rule as 39, applied for Ka5HspCk2.
                                If System.Math.Abs(DateDiff("d", Datechk, BDATE)) < 1 Then
                                    PTypeChk = 3780268
                                    GoTo ProcChk6
                                Else
                                    Me.Close()
                                    GoTo ProcChk6
                                End If
                            End If
                        Next
                        ' No process named Ka5HspCk2 was found.
                        PTypeChk = 1
ProcChk6:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' No work file, so this stage ends with PTypeChk = 1.
                    PTypeChk = 1
                End If
            Else
                ' Same stored-setting read as 86. The same Base64 decode follows, and it jumps to
                ' PrnErr on an invalid value.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                'base64復号処理
                Dim bin_data_utf8() As Byte = System.Convert.FromBase64String(PASSWORD1)

                'デコード
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bin_data_utf8)

                ' Same four-setting assembly as 96, rebuilding Time_PASSWORD1(0) for
                ' PasswordCHK34.
                Time_PASSWORD1(0) = ""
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

                ' Same HKEY_CURRENT_USER assembly as 114 to 142, rebuilding entries 2 and 3.
                Time_PASSWORD1(3) = ""
                Dim regkey As Microsoft.Win32.RegistryKey
                'HKEY_CURRENT_USER\abhKbPw を開く
                regkey = Microsoft.Win32.Registry.CurrentUser
                regkey = regkey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If regkey Is Nothing Then
                Else
                    W = CStr(regkey.GetValue("ProNo01"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = CStr(regkey.GetValue("ProNo02"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(regkey.GetValue("ProNo03"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(regkey.GetValue("ProNo04"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    Time_PASSWORD1(2) = CStr(regkey.GetValue("ProNo08"))
                    W = CStr(regkey.GetValue("ProNo09"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = CStr(regkey.GetValue("ProNo10"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If

                ' PTypeChk is reset to 1, so only a value set by PasswordCHK34 survives. Unlike
                ' 149, there is no Close here; 293 returns instead.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK34()
                End If
            End If

            ' After the second stage, only the same two codes as 155 continue to drawing. Every
            ' other result returns with nothing drawn.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
            Else
                Exit Sub
            End If
        End If


        ' Title drawn at 12 points and centred over the 180-unit table width: X = PLeft + (180 -
        ' width) / 2. For example, a measured width of 60 places it at PLeft + 60.
        PP = 12
        Font = New System.Drawing.Font(InsatuFont, PP, System.Drawing.FontStyle.Regular)
        W = "性 能 表 示 壁 量 判 定 表"
        Dim SZF As System.Drawing.SizeF = g.MeasureString(W, Font, 6000, SF)
        Dim X As Single = PLeft + ((180 - SZF.Width) / 2)
        Dim Y As Single
        ' KaiDate and Kaidate are the same variable, because VB names are not case-sensitive. With
        ' one storey (0), the whole report is pushed down 67 units. Any value other than 0 or 1
        ' leaves Y at 0 and InjiTop unset here.
        If KaiDate = 1 Then
            Y = PTop + 2
        ElseIf KaiDate = 0 Then
            Y = PTop + 2 + 67
        End If
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)


        PP = 9
        ' The 9-point font is used for all the remaining table text. The thin pen is used for the
        ' first table's rules.
        Font = New System.Drawing.Font(InsatuFont, PP, System.Drawing.FontStyle.Regular)
        Pens.Width = 0.1
        If KaiDate = 1 Then

            InjiTop = PTop + 8
        ElseIf KaiDate = 0 Then
            InjiTop = PTop + 8 + 67
        End If
        ' InjiWW1 keeps the first table's top edge so the outer verticals at 1037 can span the
        ' full table once its bottom is known.
        InjiWW1 = InjiTop
        g.DrawLine(Pens, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Each table row is 8 units tall. Text is vertically centred on InjiTop + 4, and the row's
        ' rule is drawn 4 units further down.
        InjiTop = InjiTop + 4


        ' Gate: when the code is neither of the two full codes and either grade is above 1,
        ' drawing stops unless Siyoban5 is set and PrintkakuninChk3 equals 47. This same pattern,
        ' with a different PrintkakuninChk variable and value, recurs before each later section.
        If (PTypeChk <> 3780268 And PTypeChk <> 1681963370) And (TaiSinTokyu > 1 Or TaiHuTokyu > 1) And (Siyoban5 = "" Or PrintkakuninChk3 <> 47) Then
            Exit Sub

        End If

        'タイトル文字列
        W = "壁量係数諸元"

        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + ((180 - SZF.Width) / 2)
        ' Subtracting half the measured height centres the text vertically on InjiTop. Every later
        ' DrawString uses this same rule.
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        InjiTop = InjiTop + 4
        g.DrawLine(Pens, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 4
        W = "*"

        ' Only the height of "*" is used, as a one-line height for centring the grade strings that
        ' follow, so those strings are not measured themselves.
        SZF = g.MeasureString(W, Font, 2000, SF)

        ' Any TaiSinTokyu value other than 1 or 2 prints grade 3.
        If TaiSinTokyu = 1 Then
            W = "耐震等級 ＝ １"
        ElseIf TaiSinTokyu = 2 Then
            W = "耐震等級 ＝ ２"
        Else
            W = "耐震等級 ＝ ３"
        End If

        X = PLeft + 10
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        ' The snow text goes in the middle column at PLeft + 40. SekisetuHukasa is compared
        ' exactly against 1, 1.5 and 2.
        If TasetuTiku = 1 Then
            W = "積雪考慮なし"
        ElseIf TasetuTiku = 2 And SekisetuHukasa = 1 Then
            W = "多雪地域  1.0m"
        ElseIf TasetuTiku = 2 And SekisetuHukasa = 1.5 Then
            W = "多雪地域  1.5m"
        ElseIf TasetuTiku = 2 And SekisetuHukasa = 2 Then
            W = "多雪地域  2.0m"
        End If

        X = PLeft + 40
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        ' Any TaiHuTokyu value other than 1 prints grade 2.
        If TaiHuTokyu = 1 Then
            W = "耐風等級 ＝ １"
        Else
            W = "耐風等級 ＝ ２"
        End If

        X = PLeft + 100
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        InjiTop = InjiTop + 4
        ' InjiWW2 marks the bottom of the grades row, so the divider at PLeft + 40 drawn at 1040
        ' starts below that row.
        InjiWW2 = InjiTop
        g.DrawLine(Pens, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' With one storey, the Rf, K1 and K2 rows are skipped, and the coefficient rows start
        ' directly below the grades row.
        If KaiDate = 0 Then
            GoTo KeisuGyo
        End If
        InjiTop = InjiTop + 4

        ' Gate before the Rf, K1 and K2 rows, checking PrintkakuninChk6 against 63.
        If (PTypeChk <> 3780268 And PTypeChk <> 1681963370) And (TaiSinTokyu > 1 Or TaiHuTokyu > 1) And (Siyoban5 = "" Or PrintkakuninChk6 <> 63) Then
            Exit Sub

        End If

        '諸係数　Ｒｆ
        W = "諸係数　Ｒｆ"
        X = PLeft + 5
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        ' The Rf row prints upper-floor area ÷ ground-floor area = Seino_Rf using the stored
        ' values; nothing is divided here. For example, 40.00 ÷ 80.00 = 0.50.
        W = Format(Seino_SumYukaMenseki(2), "0.00")
        ' Left-padding to 10 characters gives a right-aligned column. A formatted value longer
        ' than 10 characters makes Space's count negative, which raises an error and jumps to
        ' PrnErr.
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        ' Numbers are right-aligned: their right edge sits at PLeft + 55, operators are centred at
        ' PLeft + 60, and later operands end at 75, 95, 115 and so on.
        X = PLeft + 55 - SZF.Width
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "÷"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 60 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(Seino_SumYukaMenseki(1), "0.00")
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 75 - SZF.Width
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "＝"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 80 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(Seino_Rf, "0.00")
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 95 - SZF.Width
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        InjiTop = InjiTop + 4
        g.DrawLine(Pens, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 4

        ' The K1 row prints the formula 0.40 + 0.60 × Rf = Seino_K1 with the stored K1 value. For
        ' example, Rf 0.50 corresponds to 0.40 + 0.30 = 0.70.
        W = "*"
        SZF = g.MeasureString(W, Font, 2000, SF)
        W = "　　　　Ｋ１"
        X = PLeft + 5
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "0.40"
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 55 - SZF.Width
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "＋"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 60 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "0.60"
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 75 - SZF.Width
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)


        W = "×"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 80 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(Seino_Rf, "0.00")
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 95 - SZF.Width
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "＝"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 100 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(Seino_K1, "0.00")
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 115 - SZF.Width
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        InjiTop = InjiTop + 4
        g.DrawLine(Pens, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 4

        ' Gate before the K2 row, checking PrintkakuninChk5 against 12.
        If (PTypeChk <> 3780268 And PTypeChk <> 1681963370) And (TaiSinTokyu > 1 Or TaiHuTokyu > 1) And (Siyoban5 = "" Or PrintkakuninChk5 <> 12) Then
            Exit Sub

        End If

        W = "*"
        SZF = g.MeasureString(W, Font, 2000, SF)

        W = "　　　　Ｋ２"
        X = PLeft + 5
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        ' When Rf is below 0.1, one explanatory text replaces the formula and Seino_K2 is not
        ' printed. Otherwise the row reads 1.30 + 0.07 ÷ Rf = Seino_K2. For example, Rf 0.50
        ' corresponds to 1.30 + 0.14 = 1.44.
        If Seino_Rf < 0.1 Then
            W = "Seino_Rf < 0.1　　∴ K2 = 2"
            X = PLeft + 45
            Y = InjiTop - (SZF.Height / 2)
            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)
        Else
            W = "1.30"
            W = Space(10 - Len(W)) & W
            SZF = g.MeasureString(W, Font, 3000, SF)
            X = PLeft + 55 - SZF.Width
            Y = InjiTop - (SZF.Height / 2)
            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

            W = "＋"
            SZF = g.MeasureString(W, Font, 2000, SF)
            X = PLeft + 60 - (SZF.Width / 2)
            Y = InjiTop - (SZF.Height / 2)
            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

            W = "0.07"
            W = Space(10 - Len(W)) & W
            SZF = g.MeasureString(W, Font, 3000, SF)
            X = PLeft + 75 - SZF.Width
            Y = InjiTop - (SZF.Height / 2)
            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

            W = "÷"
            SZF = g.MeasureString(W, Font, 2000, SF)
            X = PLeft + 80 - (SZF.Width / 2)
            Y = InjiTop - (SZF.Height / 2)
            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

            W = Format(Seino_Rf, "0.00")
            W = Space(10 - Len(W)) & W
            SZF = g.MeasureString(W, Font, 3000, SF)
            X = PLeft + 95 - SZF.Width
            Y = InjiTop - (SZF.Height / 2)
            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

            W = "＝"
            SZF = g.MeasureString(W, Font, 2000, SF)
            X = PLeft + 100 - (SZF.Width / 2)
            Y = InjiTop - (SZF.Height / 2)
            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

            W = Format(Seino_K2, "0.00")
            W = Space(10 - Len(W)) & W
            SZF = g.MeasureString(W, Font, 3000, SF)
            X = PLeft + 115 - SZF.Width
            Y = InjiTop - (SZF.Height / 2)
            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)
        End If

        InjiTop = InjiTop + 4
        g.DrawLine(Pens, PLeft, InjiTop, PLeft + 180, InjiTop)

KeisuGyo:
        ' One pass per storey: K runs from 1 up to Kaidate + 1, so a one-storey building gives a
        ' single pass and a two-storey building gives two. Each pass prints the seismic
        ' wall-quantity coefficient formula for storey K.
        For K = 1 To Kaidate + 1
            InjiTop = InjiTop + 4
            W = "*"

            ' The "*" height is used again only for vertical centring of the storey label.
            SZF = g.MeasureString(W, Font, 2000, SF)
            If K = 1 Then
                W = "１階地震壁量係数"
            End If
            If K = 2 Then
                W = "２階地震壁量係数"
            End If
            X = PLeft + 5
            Y = InjiTop - (SZF.Height / 2)
            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

            ' No snow (TasetuTiku = 1). The formula starts with the base quantity and multiplies
            ' in the regional factor, then optionally the scatter factor TaisinSeinoBaratuki and
            ' the ground factor JibanBairitu.
            If TasetuTiku = 1 Then
                ' Single storey: TaiSinKabeRyo(0) × TiikiKeisu, then any optional factors, =
                ' Seino_TanJisinKaberyo(1).
                If Kaidate = 0 Then
                    W = Format(TaiSinKabeRyo(0), "0.00")
                    W = Space(10 - Len(W)) & W
                    SZF = g.MeasureString(W, Font, 3000, SF)
                    X = PLeft + 55 - SZF.Width
                    Y = InjiTop - (SZF.Height / 2)
                    g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                    W = "×"
                    SZF = g.MeasureString(W, Font, 2000, SF)
                    X = PLeft + 60 - (SZF.Width / 2)
                    Y = InjiTop - (SZF.Height / 2)
                    g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                    W = Format(TiikiKeisu, "0.00")
                    W = Space(10 - Len(W)) & W
                    SZF = g.MeasureString(W, Font, 3000, SF)
                    X = PLeft + 75 - SZF.Width
                    Y = InjiTop - (SZF.Height / 2)
                    g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)
                    ' Gate inside the loop, checking PrintkakuninChk4 against 88, after the base
                    ' and regional-factor operands are drawn.
                    If (PTypeChk <> 3780268 And PTypeChk <> 1681963370) And (TaiSinTokyu > 1 Or TaiHuTokyu > 1) And (Siyoban5 = "" Or PrintkakuninChk4 <> 88) Then
                        Exit Sub

                    End If
                    ' Each optional factor adds one "×" operand, so the "=" and the result move 20
                    ' units right for each factor present.
                    If SeinoTaisinBaratukiChk = 0 Then
                        If JibanSyubetuKeisuChk = 1 Then
                            W = "×"
                            SZF = g.MeasureString(W, Font, 2000, SF)
                            X = PLeft + 80 - (SZF.Width / 2)
                            Y = InjiTop - (SZF.Height / 2)
                            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                            W = Format(JibanBairitu, "0.00")
                            W = Space(10 - Len(W)) & W
                            SZF = g.MeasureString(W, Font, 3000, SF)
                            X = PLeft + 95 - SZF.Width
                            Y = InjiTop - (SZF.Height / 2)
                            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                            W = "＝"
                            SZF = g.MeasureString(W, Font, 2000, SF)
                            X = PLeft + 100 - (SZF.Width / 2)
                            Y = InjiTop - (SZF.Height / 2)
                            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                            ' The right-alignment position is measured from the two-decimal form,
                            ' but the four-decimal form is drawn with the same padding count. For
                            ' example, 1.25 gives 6 spaces in both, so "      1.2500" starts where
                            ' "      1.25" would start.
                            W = Format(Seino_TanJisinKaberyo(1), "0.00")
                            LenB7a = Len(W)
                            W = Space(10 - LenB7a) & W
                            SZF = g.MeasureString(W, Font, 3000, SF)
                            X = PLeft + 115 - SZF.Width
                            Y = InjiTop - (SZF.Height / 2)
                            W = Format(Seino_TanJisinKaberyo(1), "0.0000")
                            W = Space(10 - LenB7a) & W
                            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)
                        Else
                            W = "＝"
                            SZF = g.MeasureString(W, Font, 2000, SF)
                            X = PLeft + 80 - (SZF.Width / 2)
                            Y = InjiTop - (SZF.Height / 2)
                            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                            W = Format(Seino_TanJisinKaberyo(1), "0.00")
                            LenB7a = Len(W)
                            W = Space(10 - LenB7a) & W
                            SZF = g.MeasureString(W, Font, 3000, SF)
                            X = PLeft + 95 - SZF.Width
                            Y = InjiTop - (SZF.Height / 2)
                            W = Format(Seino_TanJisinKaberyo(1), "0.0000")
                            W = Space(10 - LenB7a) & W
                            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)
                        End If
                    Else
                        ' The scatter factor comes right after the regional factor, so the ground
                        ' factor and the result move to the next 20-unit slot.
                        W = "×"
                        SZF = g.MeasureString(W, Font, 2000, SF)
                        X = PLeft + 80 - (SZF.Width / 2)
                        Y = InjiTop - (SZF.Height / 2)
                        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                        W = Format(TaisinSeinoBaratuki, "0.00")
                        W = Space(10 - Len(W)) & W
                        SZF = g.MeasureString(W, Font, 3000, SF)
                        X = PLeft + 95 - SZF.Width
                        Y = InjiTop - (SZF.Height / 2)
                        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                        If JibanSyubetuKeisuChk = 1 Then

                            W = "×"
                            SZF = g.MeasureString(W, Font, 2000, SF)
                            X = PLeft + 100 - (SZF.Width / 2)
                            Y = InjiTop - (SZF.Height / 2)
                            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                            W = Format(JibanBairitu, "0.00")
                            W = Space(10 - Len(W)) & W
                            SZF = g.MeasureString(W, Font, 3000, SF)
                            X = PLeft + 115 - SZF.Width
                            Y = InjiTop - (SZF.Height / 2)
                            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                            W = "＝"
                            SZF = g.MeasureString(W, Font, 2000, SF)
                            X = PLeft + 120 - (SZF.Width / 2)
                            Y = InjiTop - (SZF.Height / 2)
                            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                            W = Format(Seino_TanJisinKaberyo(1), "0.00")
                            LenB7a = Len(W)
                            W = Space(10 - LenB7a) & W
                            SZF = g.MeasureString(W, Font, 3000, SF)
                            X = PLeft + 135 - SZF.Width
                            Y = InjiTop - (SZF.Height / 2)
                            W = Format(Seino_TanJisinKaberyo(1), "0.0000")
                            W = Space(10 - LenB7a) & W
                            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)
                        Else
                            W = "＝"
                            SZF = g.MeasureString(W, Font, 2000, SF)
                            X = PLeft + 100 - (SZF.Width / 2)
                            Y = InjiTop - (SZF.Height / 2)
                            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                            W = Format(Seino_TanJisinKaberyo(1), "0.00")
                            LenB7a = Len(W)
                            W = Space(10 - LenB7a) & W
                            SZF = g.MeasureString(W, Font, 3000, SF)
                            X = PLeft + 115 - SZF.Width
                            Y = InjiTop - (SZF.Height / 2)
                            W = Format(Seino_TanJisinKaberyo(1), "0.0000")
                            W = Space(10 - LenB7a) & W
                            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                        End If
                    End If
                ElseIf Kaidate = 1 Then
                    ' Two storeys, no snow: storey 1 uses TaiSinKabeRyo(0) × Seino_K1, and storey
                    ' 2 uses TaiSinKabeRyo(2) × Seino_K2. TiikiKeisu follows, so every later
                    ' operand sits 20 units further right than in the single-storey layout.
                    If K = 1 Then
                        W = Format(TaiSinKabeRyo(0), "0.00")
                    End If
                    If K = 2 Then
                        W = Format(TaiSinKabeRyo(2), "0.00")
                    End If
                    W = Space(10 - Len(W)) & W
                    SZF = g.MeasureString(W, Font, 3000, SF)
                    X = PLeft + 55 - SZF.Width
                    Y = InjiTop - (SZF.Height / 2)
                    g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                    W = "×"
                    SZF = g.MeasureString(W, Font, 2000, SF)
                    X = PLeft + 60 - (SZF.Width / 2)
                    Y = InjiTop - (SZF.Height / 2)
                    g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                    If K = 1 Then
                        W = Format(Seino_K1, "0.00")
                    End If
                    If K = 2 Then
                        W = Format(Seino_K2, "0.00")
                    End If
                    W = Space(10 - Len(W)) & W
                    SZF = g.MeasureString(W, Font, 3000, SF)
                    X = PLeft + 75 - SZF.Width
                    Y = InjiTop - (SZF.Height / 2)
                    g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                    W = "×"
                    SZF = g.MeasureString(W, Font, 2000, SF)
                    X = PLeft + 80 - (SZF.Width / 2)
                    Y = InjiTop - (SZF.Height / 2)
                    g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                    W = Format(TiikiKeisu, "0.00")
                    W = Space(10 - Len(W)) & W
                    SZF = g.MeasureString(W, Font, 3000, SF)
                    X = PLeft + 95 - SZF.Width
                    Y = InjiTop - (SZF.Height / 2)
                    g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                    ' Optional factors work as at 613, but start from PLeft + 100 because of the
                    ' extra K operand.
                    If SeinoTaisinBaratukiChk = 0 Then
                        If JibanSyubetuKeisuChk = 1 Then
                            W = "×"
                            SZF = g.MeasureString(W, Font, 2000, SF)
                            X = PLeft + 100 - (SZF.Width / 2)
                            Y = InjiTop - (SZF.Height / 2)
                            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                            W = Format(JibanBairitu, "0.00")
                            W = Space(10 - Len(W)) & W
                            SZF = g.MeasureString(W, Font, 3000, SF)
                            X = PLeft + 115 - SZF.Width
                            Y = InjiTop - (SZF.Height / 2)
                            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                            W = "＝"
                            SZF = g.MeasureString(W, Font, 2000, SF)
                            X = PLeft + 120 - (SZF.Width / 2)
                            Y = InjiTop - (SZF.Height / 2)
                            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                            ' Same measure-at-two-decimals, draw-at-four-decimals placement as
                            ' 634, now indexed by storey K.
                            W = Format(Seino_TanJisinKaberyo(K), "0.00")
                            LenB7a = Len(W)
                            W = Space(10 - LenB7a) & W
                            SZF = g.MeasureString(W, Font, 3000, SF)
                            X = PLeft + 135 - SZF.Width
                            Y = InjiTop - (SZF.Height / 2)
                            W = Format(Seino_TanJisinKaberyo(K), "0.0000")
                            W = Space(10 - LenB7a) & W
                            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)
                        Else
                            W = "＝"
                            SZF = g.MeasureString(W, Font, 2000, SF)
                            X = PLeft + 100 - (SZF.Width / 2)
                            Y = InjiTop - (SZF.Height / 2)
                            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                            W = Format(Seino_TanJisinKaberyo(K), "0.00")
                            LenB7a = Len(W)
                            W = Space(10 - LenB7a) & W
                            SZF = g.MeasureString(W, Font, 3000, SF)
                            X = PLeft + 115 - SZF.Width
                            Y = InjiTop - (SZF.Height / 2)
                            W = Format(Seino_TanJisinKaberyo(K), "0.0000")
                            W = Space(10 - LenB7a) & W
                            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)
                        End If
                    Else
                        ' The scatter factor takes the 115 slot, so the ground factor and the
                        ' result move out to 135 and 155.
                        W = "×"
                        SZF = g.MeasureString(W, Font, 2000, SF)
                        X = PLeft + 100 - (SZF.Width / 2)
                        Y = InjiTop - (SZF.Height / 2)
                        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                        W = Format(TaisinSeinoBaratuki, "0.00")
                        W = Space(10 - Len(W)) & W
                        SZF = g.MeasureString(W, Font, 3000, SF)
                        X = PLeft + 115 - SZF.Width
                        Y = InjiTop - (SZF.Height / 2)
                        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                        If JibanSyubetuKeisuChk = 1 Then

                            W = "×"
                            SZF = g.MeasureString(W, Font, 2000, SF)
                            X = PLeft + 120 - (SZF.Width / 2)
                            Y = InjiTop - (SZF.Height / 2)
                            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                            W = Format(JibanBairitu, "0.00")
                            W = Space(10 - Len(W)) & W
                            SZF = g.MeasureString(W, Font, 3000, SF)
                            X = PLeft + 135 - SZF.Width
                            Y = InjiTop - (SZF.Height / 2)
                            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                            W = "＝"
                            SZF = g.MeasureString(W, Font, 2000, SF)
                            X = PLeft + 140 - (SZF.Width / 2)
                            Y = InjiTop - (SZF.Height / 2)
                            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                            W = Format(Seino_TanJisinKaberyo(K), "0.00")
                            LenB7a = Len(W)
                            W = Space(10 - LenB7a) & W
                            SZF = g.MeasureString(W, Font, 3000, SF)
                            X = PLeft + 155 - SZF.Width
                            Y = InjiTop - (SZF.Height / 2)
                            W = Format(Seino_TanJisinKaberyo(K), "0.0000")
                            W = Space(10 - LenB7a) & W
                            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)
                        Else
                            W = "＝"
                            SZF = g.MeasureString(W, Font, 2000, SF)
                            X = PLeft + 120 - (SZF.Width / 2)
                            Y = InjiTop - (SZF.Height / 2)
                            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                            W = Format(Seino_TanJisinKaberyo(K), "0.00")
                            LenB7a = Len(W)
                            W = Space(10 - LenB7a) & W
                            SZF = g.MeasureString(W, Font, 3000, SF)
                            X = PLeft + 135 - SZF.Width
                            Y = InjiTop - (SZF.Height / 2)
                            W = Format(Seino_TanJisinKaberyo(K), "0.0000")
                            W = Space(10 - LenB7a) & W
                            g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)
                        End If
                    End If
                End If
            ElseIf TasetuTiku = 2 Then
                ' Snow region (TasetuTiku = 2) gate, checking PrintkakuninChk7 against 57, before
                ' any operand of the snow formula is drawn.
                If (PTypeChk <> 3780268 And PTypeChk <> 1681963370) And (TaiSinTokyu > 1 Or TaiHuTokyu > 1) And (Siyoban5 = "" Or PrintkakuninChk7 <> 57) Then
                    Exit Sub

                End If
                If Kaidate = 0 Then
                    ' Single storey with snow: the base and snow quantities are printed as one
                    ' bracketed sum, (TaiSinKabeRyo(0) + TaiSinKabeRyo(1)), right-aligned at PLeft
                    ' + 70. No scatter factor is printed in the snow layouts.
                    W = "(" & Format(TaiSinKabeRyo(0), "0.00") & " + " & Format(TaiSinKabeRyo(1), "0.00") & ")"
                    SZF = g.MeasureString(W, Font, 5000, SF)
                    X = PLeft + 70 - SZF.Width
                    Y = InjiTop - (SZF.Height / 2)
                    g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                    W = "×"
                    SZF = g.MeasureString(W, Font, 2000, SF)
                    X = PLeft + 80 - (SZF.Width / 2)
                    Y = InjiTop - (SZF.Height / 2)
                    g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                    W = Format(TiikiKeisu, "0.00")
                    W = Space(10 - Len(W)) & W
                    SZF = g.MeasureString(W, Font, 3000, SF)
                    X = PLeft + 95 - SZF.Width
                    Y = InjiTop - (SZF.Height / 2)
                    g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                    ' The optional ground factor adds one operand, as at 613.
                    If JibanSyubetuKeisuChk = 1 Then
                        W = "×"
                        SZF = g.MeasureString(W, Font, 2000, SF)
                        X = PLeft + 100 - (SZF.Width / 2)
                        Y = InjiTop - (SZF.Height / 2)
                        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                        W = Format(JibanBairitu, "0.00")
                        W = Space(10 - Len(W)) & W
                        SZF = g.MeasureString(W, Font, 3000, SF)
                        X = PLeft + 115 - SZF.Width
                        Y = InjiTop - (SZF.Height / 2)
                        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                        W = "＝"
                        SZF = g.MeasureString(W, Font, 2000, SF)
                        X = PLeft + 120 - (SZF.Width / 2)
                        Y = InjiTop - (SZF.Height / 2)
                        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                        W = Format(Seino_TanJisinKaberyo(1), "0.00")
                        LenB7a = Len(W)
                        W = Space(10 - LenB7a) & W
                        SZF = g.MeasureString(W, Font, 3000, SF)
                        X = PLeft + 135 - SZF.Width
                        Y = InjiTop - (SZF.Height / 2)
                        W = Format(Seino_TanJisinKaberyo(1), "0.0000")
                        W = Space(10 - LenB7a) & W
                        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)
                    Else
                        W = "＝"
                        SZF = g.MeasureString(W, Font, 2000, SF)
                        X = PLeft + 100 - (SZF.Width / 2)
                        Y = InjiTop - (SZF.Height / 2)
                        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                        W = Format(Seino_TanJisinKaberyo(1), "0.00")
                        LenB7a = Len(W)
                        W = Space(10 - LenB7a) & W
                        SZF = g.MeasureString(W, Font, 3000, SF)
                        X = PLeft + 115 - SZF.Width
                        Y = InjiTop - (SZF.Height / 2)
                        W = Format(Seino_TanJisinKaberyo(1), "0.0000")
                        W = Space(10 - LenB7a) & W
                        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)
                    End If
                ElseIf Kaidate = 1 Then

                    ' The "*" height is used again only for centring the bracketed expression
                    ' below.
                    W = "*"
                    SZF = g.MeasureString(W, Font, 2000, SF)
                    If K = 1 Then
                        ' Two storeys with snow. Storey 1 prints (base × K1 + snow), and storey 2
                        ' prints (base + snow) × K2. The whole expression is one left-aligned
                        ' string starting at PLeft + 45, with the regional factor following at
                        ' 100.
                        W = "(" & Format(TaiSinKabeRyo(0), "0.00") & "× " & Format(Seino_K1, "0.00") & "＋ " & Format(TaiSinKabeRyo(1), "0.00") & ")"
                    End If
                    If K = 2 Then
                        W = "(" & Format(TaiSinKabeRyo(2), "0.00") & "＋ " & Format(TaiSinKabeRyo(3), "0.00") & ")× " & Format(Seino_K2, "0.00")
                    End If
                    X = PLeft + 45
                    Y = InjiTop - (SZF.Height / 2)
                    g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                    W = "×"
                    SZF = g.MeasureString(W, Font, 2000, SF)
                    X = PLeft + 100 - (SZF.Width / 2)
                    Y = InjiTop - (SZF.Height / 2)
                    g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                    W = Format(TiikiKeisu, "0.00")
                    W = Space(10 - Len(W)) & W
                    SZF = g.MeasureString(W, Font, 3000, SF)
                    X = PLeft + 115 - SZF.Width
                    Y = InjiTop - (SZF.Height / 2)
                    g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                    If JibanSyubetuKeisuChk = 1 Then
                        W = "×"
                        SZF = g.MeasureString(W, Font, 2000, SF)
                        X = PLeft + 120 - (SZF.Width / 2)
                        Y = InjiTop - (SZF.Height / 2)
                        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                        W = Format(JibanBairitu, "0.00")
                        W = Space(10 - Len(W)) & W
                        SZF = g.MeasureString(W, Font, 3000, SF)
                        X = PLeft + 135 - SZF.Width
                        Y = InjiTop - (SZF.Height / 2)
                        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                        W = "＝"
                        SZF = g.MeasureString(W, Font, 2000, SF)
                        X = PLeft + 140 - (SZF.Width / 2)
                        Y = InjiTop - (SZF.Height / 2)
                        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                        ' Same measure-at-two-decimals, draw-at-four-decimals placement as 634.
                        W = Format(Seino_TanJisinKaberyo(K), "0.00")
                        LenB7a = Len(W)
                        W = Space(10 - LenB7a) & W
                        SZF = g.MeasureString(W, Font, 3000, SF)
                        X = PLeft + 155 - SZF.Width
                        Y = InjiTop - (SZF.Height / 2)
                        W = Format(Seino_TanJisinKaberyo(K), "0.0000")
                        W = Space(10 - LenB7a) & W
                        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)
                    Else
                        W = "＝"
                        SZF = g.MeasureString(W, Font, 2000, SF)
                        X = PLeft + 120 - (SZF.Width / 2)
                        Y = InjiTop - (SZF.Height / 2)
                        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

                        W = Format(Seino_TanJisinKaberyo(K), "0.00")
                        LenB7a = Len(W)
                        W = Space(10 - LenB7a) & W
                        SZF = g.MeasureString(W, Font, 3000, SF)
                        X = PLeft + 135 - SZF.Width
                        Y = InjiTop - (SZF.Height / 2)
                        W = Format(Seino_TanJisinKaberyo(K), "0.0000")
                        W = Space(10 - LenB7a) & W
                        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)
                    End If
                End If
            End If

            ' The loop ends after its last row without a rule. The table's closing rule at 1034 is
            ' drawn instead, so no rule is drawn twice.
            If Kaidate = 0 Then
                Exit For
            ElseIf K = 2 Then
                Exit For
            End If

            ' Separator between the storey 1 and storey 2 coefficient rows.
            InjiTop = InjiTop + 4
            g.DrawLine(Pens, PLeft, InjiTop, PLeft + 180, InjiTop)
        Next K

        InjiTop = InjiTop + 4
        g.DrawLine(Pens, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' The outer verticals run from InjiWW1 at the table top to the current bottom. The divider
        ' at PLeft + 40 starts at InjiWW2, below the grades row.
        g.DrawLine(Pens, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(Pens, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        g.DrawLine(Pens, PLeft + 40, InjiWW2, PLeft + 40, InjiTop)

        ' Gate before the required wall quantity table, checking PrintkakuninChk2 against 35.
        If (PTypeChk <> 3780268 And PTypeChk <> 1681963370) And (TaiSinTokyu > 1 Or TaiHuTokyu > 1) And (Siyoban5 = "" Or PrintkakuninChk2 <> 35) Then
            Exit Sub

        End If

        Pens.Width = 0.3

        ' Each new table starts 5 units below the previous one. InjiWW1 is reassigned to this
        ' table's top.
        InjiTop = InjiTop + 5
        InjiWW1 = InjiTop
        g.DrawLine(Pens, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 4
        W = "性能表示必要壁量計算"
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 90 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        Pens.Width = 0.3
        InjiTop = InjiTop + 4
        InjiWW2 = InjiTop
        g.DrawLine(Pens, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' The header text centres (6.25, 18.75, 35, 55, 77.5, 100, 120, 142.5, 167.5) are the
        ' midpoints between the column dividers drawn at 1415 to 1422. For example, the column
        ' between 12.5 and 25 is centred at 18.75.
        InjiTop = InjiTop + 4
        W = "階"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 6.25 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "方向"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 18.75 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "床面積"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 35 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "壁量係数"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 55 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "地震時必要"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 77.5 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "壁見付"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 100 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "風圧係数"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 120 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "風圧時必要"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 142.5 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "設計必要"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 167.5 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        ' Second header line holding the units, under the same column centres.
        InjiTop = InjiTop + 4

        W = "㎡"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 35 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "㎝/㎡"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 55 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "壁量 ㎝"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 77.5 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "面積 ㎡"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 100 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "㎝/㎡"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 120 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "壁量 ㎝"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 142.5 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "壁量 ㎝"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 167.5 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        ' Header underline. Storey rows follow only if the next gate (PrintkakuninChk9 against 42)
        ' passes.
        InjiTop = InjiTop + 4
        g.DrawLine(Pens, PLeft, InjiTop, PLeft + 180, InjiTop)

        '================2=======================2=======================2=======================2=======================
        If (PTypeChk <> 3780268 And PTypeChk <> 1681963370) And (TaiSinTokyu > 1 Or TaiHuTokyu > 1) And (Siyoban5 = "" Or PrintkakuninChk9 <> 42) Then
            ' Returns with only this table's headers drawn, leaving its verticals undrawn.
            Exit Sub

        End If

        ' With one storey, the storey 2 rows are skipped.
        If Kaidate = 0 Then
            GoTo Hituyo1
        End If

        ' Each storey takes two rows, X then Y. The storey label, floor area, coefficient and
        ' seismic quantity are drawn at InjiTop + 4, so they sit centred across both rows; the
        ' direction and wind columns are drawn per row.
        InjiTop = InjiTop + 4
        W = "２"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 6.25 - (SZF.Width / 2)
        Y = InjiTop + 4 - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "Ｘ"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 18.75 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(Seino_SumYukaMenseki(2), "0.00")
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 40 - SZF.Width
        Y = InjiTop + 4 - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        ' The coefficient is shown to four decimals, centred on its column at PLeft + 55.
        W = Format(Seino_TanJisinKaberyo(2), "0.0000")
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 55 - (SZF.Width / 2)
        Y = InjiTop + 4 - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(Seino_JisinjiKabeRyo(2), "0.00")
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 85 - SZF.Width
        Y = InjiTop + 4 - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)


        ' The Radio簡易計算 option on the maincad form chooses between the KaniMitukeMenseki and
        ' MitukeMenseki arrays for the exposed-area column. The same choice is made for every row.
        If My.Forms.maincad.Radio簡易計算.Checked Then
            W = Format(KaniMitukeMensekiX(2), "0.00")

        Else
            W = Format(MitukeMensekiX(2), "0.00")
        End If
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 105 - SZF.Width
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        ' The same TaiHuKabeRyo wind coefficient is printed on every row.
        W = Format(TaiHuKabeRyo, "0.00")
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 120 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(Seino_HuatujiKabeRyoX(2), "0.00")
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 150 - SZF.Width
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(Seino_HituyoKabeRyoX(2), "0.00")
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 175 - SZF.Width
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        Pens.Width = 0.1
        InjiTop = InjiTop + 4
        ' Between the X and Y rows, only the direction column and the wind columns from 90 to 180
        ' get a rule. The cells spanning both rows stay merged.
        g.DrawLine(Pens, PLeft + 12.5, InjiTop, PLeft + 25, InjiTop)
        g.DrawLine(Pens, PLeft + 90, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 4
        W = "Ｙ"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 18.75 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        If My.Forms.maincad.Radio簡易計算.Checked Then
            W = Format(KaniMitukeMensekiY(2), "0.00")

        Else
            W = Format(MitukeMensekiY(2), "0.00")
        End If
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 105 - SZF.Width
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(TaiHuKabeRyo, "0.00")
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 120 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(Seino_HuatujiKabeRyoY(2), "0.00")
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 150 - SZF.Width
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(Seino_HituyoKabeRyoY(2), "0.00")
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        ' Only here is the measured width rounded to a whole unit before subtracting. This value's
        ' right edge can therefore be up to half a unit off the other values aligned at 175.
        X = PLeft + 175 - System.Math.Round(SZF.Width, 0)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        InjiTop = InjiTop + 4
        g.DrawLine(Pens, PLeft, InjiTop, PLeft + 180, InjiTop)

Hituyo1:

        '1========================1=======================1=======================1=======================1================
        InjiTop = InjiTop + 4
        ' Gate before the storey 1 rows, checking PrintkakuninChk8 against 19.
        If (PTypeChk <> 3780268 And PTypeChk <> 1681963370) And (TaiSinTokyu > 1 Or TaiHuTokyu > 1) And (Siyoban5 = "" Or PrintkakuninChk8 <> 19) Then
            Exit Sub

        End If

        ' Storey 1 rows use the same two-row layout and column positions as storey 2, with index 1
        ' in every array.
        W = "１"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 6.25 - (SZF.Width / 2)
        Y = InjiTop + 4 - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "Ｘ"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 18.75 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(Seino_SumYukaMenseki(1), "0.00")
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 40 - SZF.Width
        Y = InjiTop + 4 - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(Seino_TanJisinKaberyo(1), "0.0000")
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 55 - (SZF.Width / 2)
        Y = InjiTop + 4 - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(Seino_JisinjiKabeRyo(1), "0.00")
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 85 - SZF.Width
        Y = InjiTop + 4 - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        If My.Forms.maincad.Radio簡易計算.Checked Then
            W = Format(KaniMitukeMensekiX(1), "0.00")

        Else
            W = Format(MitukeMensekiX(1), "0.00")
        End If
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 105 - SZF.Width
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(TaiHuKabeRyo, "0.00")
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 120 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(Seino_HuatujiKabeRyoX(1), "0.00")
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 150 - SZF.Width
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(Seino_HituyoKabeRyoX(1), "0.00")
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 175 - SZF.Width
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        Pens.Width = 0.1
        InjiTop = InjiTop + 4
        g.DrawLine(Pens, PLeft + 12.5, InjiTop, PLeft + 25, InjiTop)
        g.DrawLine(Pens, PLeft + 90, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 4
        W = "Ｙ"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 18.75 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        If My.Forms.maincad.Radio簡易計算.Checked Then
            W = Format(KaniMitukeMensekiY(1), "0.00")

        Else
            W = Format(MitukeMensekiY(1), "0.00")
        End If
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 105 - SZF.Width
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(TaiHuKabeRyo, "0.00")
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 120 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(Seino_HuatujiKabeRyoY(1), "0.00")
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 150 - SZF.Width
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(Seino_HituyoKabeRyoY(1), "0.00")
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 175 - SZF.Width
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        ' Heavier bottom rule and outer verticals for the required wall quantity table.
        Pens.Width = 0.3
        InjiTop = InjiTop + 4
        g.DrawLine(Pens, PLeft, InjiTop, PLeft + 180, InjiTop)

        g.DrawLine(Pens, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(Pens, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' The thin inner dividers run from InjiWW2 (below the title row) down, so the title row
        ' stays undivided.
        Pens.Width = 0.1
        g.DrawLine(Pens, PLeft + 12.5, InjiWW2, PLeft + 12.5, InjiTop)
        g.DrawLine(Pens, PLeft + 25, InjiWW2, PLeft + 25, InjiTop)
        g.DrawLine(Pens, PLeft + 45, InjiWW2, PLeft + 45, InjiTop)
        g.DrawLine(Pens, PLeft + 65, InjiWW2, PLeft + 65, InjiTop)
        g.DrawLine(Pens, PLeft + 90, InjiWW2, PLeft + 90, InjiTop)
        g.DrawLine(Pens, PLeft + 110, InjiWW2, PLeft + 110, InjiTop)
        g.DrawLine(Pens, PLeft + 130, InjiWW2, PLeft + 130, InjiTop)
        g.DrawLine(Pens, PLeft + 155, InjiWW2, PLeft + 155, InjiTop)

        Pens.Width = 0.3

        ' Judgment table. Its three data columns are centred at 50, 100 and 152.5, between
        ' dividers at 25, 75, 125 and 180.
        InjiTop = InjiTop + 5
        InjiWW1 = InjiTop
        g.DrawLine(Pens, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 4
        W = "性能表示壁量判定"
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 90 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        Pens.Width = 0.3
        InjiTop = InjiTop + 4
        InjiWW2 = InjiTop
        g.DrawLine(Pens, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 4
        W = "階"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 6.25 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "方向"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 18.75 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "有効壁量"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 50 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "設計必要壁量"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 100 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "判　　定"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 152.5 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        InjiTop = InjiTop + 4
        W = "㎝"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 50 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        ' W still holds "㎝", so the first measurement is reused to centre the second unit label at
        ' PLeft + 100.
        X = PLeft + 100 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        InjiTop = InjiTop + 4
        g.DrawLine(Pens, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Gate before the judgment rows, checking PrintkakuninChk1 against 98.
        If (PTypeChk <> 3780268 And PTypeChk <> 1681963370) And (TaiSinTokyu > 1 Or TaiHuTokyu > 1) And (Siyoban5 = "" Or PrintkakuninChk1 <> 98) Then
            Exit Sub

        End If

        ' With one storey, the storey 2 judgment rows are skipped.
        If Kaidate = 0 Then
            GoTo Hantei1
        End If

        InjiTop = InjiTop + 4
        W = "２"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 6.25 - (SZF.Width / 2)
        Y = InjiTop + 4 - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "Ｘ"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 18.75 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(Seino_SumKabeRyoX(2), "0.00")
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 55 - SZF.Width
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(Seino_HituyoKabeRyoX(2), "0.00")
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 105 - SZF.Width
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        ' The ratio of effective to required wall quantity is truncated, not rounded, to two
        ' decimals. For example, 1234.5 / 1000 becomes 123.45, Fix gives 123, and the printed
        ' value is 1.23.
        W = Format(Fix(Seino_SumKabeRyoX(2) * 100 / Seino_HituyoKabeRyoX(2)) / 100, "0.00")
        ' The OK/NG suffix compares the raw values, not the truncated ratio. For example, 1000.4
        ' against 1000 prints "1.00 > 1.00 OK", while 999.9 against 1000 prints "0.99 < 1.00 NG".
        If Seino_HituyoKabeRyoX(2) < Seino_SumKabeRyoX(2) Then
            W &= " > 1.00 OK"
        ElseIf Seino_HituyoKabeRyoX(2) = Seino_SumKabeRyoX(2) Then
            W &= " = 1.00 OK"
        Else
            W &= " < 1.00 NG"
        End If
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 152.5 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        Pens.Width = 0.1
        InjiTop = InjiTop + 4
        ' The rule between X and Y starts at 12.5, leaving the storey cell merged across both
        ' rows.
        g.DrawLine(Pens, PLeft + 12.5, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 4
        W = "Ｙ"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 18.75 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(Seino_SumKabeRyoY(2), "0.00")
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 55 - SZF.Width
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(Seino_HituyoKabeRyoY(2), "0.00")
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 105 - SZF.Width
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        ' Same truncated ratio as 1523, for the Y direction.
        W = Format(Fix(Seino_SumKabeRyoY(2) * 100 / Seino_HituyoKabeRyoY(2)) / 100, "0.00")
        If Seino_HituyoKabeRyoY(2) < Seino_SumKabeRyoY(2) Then
            W &= " > 1.00 OK"
        ElseIf Seino_HituyoKabeRyoY(2) = Seino_SumKabeRyoY(2) Then
            W &= " = 1.00 OK"
        Else
            W &= " < 1.00 NG"
        End If
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 152.5 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        InjiTop = InjiTop + 4
        g.DrawLine(Pens, PLeft, InjiTop, PLeft + 180, InjiTop)

' Storey 1 judgment rows, with the same layout and OK/NG rule as the storey 2 rows.
Hantei1:
        InjiTop = InjiTop + 4
        W = "１"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 6.25 - (SZF.Width / 2)
        Y = InjiTop + 4 - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "Ｘ"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 18.75 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(Seino_SumKabeRyoX(1), "0.00")
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 55 - SZF.Width
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(Seino_HituyoKabeRyoX(1), "0.00")
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 105 - SZF.Width
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        ' Same truncation and raw-value verdict as 1523 and 1524, for storey 1 in the X direction.
        W = Format(Fix(Seino_SumKabeRyoX(1) * 100 / Seino_HituyoKabeRyoX(1)) / 100, "0.00")
        If Seino_HituyoKabeRyoX(1) < Seino_SumKabeRyoX(1) Then
            W &= " > 1.00 OK"
        ElseIf Seino_HituyoKabeRyoX(1) = Seino_SumKabeRyoX(1) Then
            W &= " = 1.00 OK"
        Else
            W &= " < 1.00 NG"
        End If
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 153 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        Pens.Width = 0.1
        InjiTop = InjiTop + 4
        g.DrawLine(Pens, PLeft + 12.5, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 4
        W = "Ｙ"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 18.75 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(Seino_SumKabeRyoY(1), "0.00")
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 55 - SZF.Width
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(Seino_HituyoKabeRyoY(1), "0.00")
        W = Space(10 - Len(W)) & W
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 105 - SZF.Width
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        ' Same truncation and raw-value verdict, for storey 1 in the Y direction.
        W = Format(Fix(Seino_SumKabeRyoY(1) * 100 / Seino_HituyoKabeRyoY(1)) / 100, "0.00")
        If Seino_HituyoKabeRyoY(1) < Seino_SumKabeRyoY(1) Then
            W &= " > 1.00 OK"
        ElseIf Seino_HituyoKabeRyoY(1) = Seino_SumKabeRyoY(1) Then
            W &= " = 1.00 OK"
        Else
            W &= " < 1.00 NG"
        End If
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 152.5 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        Pens.Width = 0.3
        InjiTop = InjiTop + 4
        g.DrawLine(Pens, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' The outer borders close the judgment table, and the thin dividers separate its storey,
        ' direction and three value columns.
        g.DrawLine(Pens, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(Pens, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        Pens.Width = 0.1
        g.DrawLine(Pens, PLeft + 12.5, InjiWW2, PLeft + 12.5, InjiTop)
        g.DrawLine(Pens, PLeft + 25, InjiWW2, PLeft + 25, InjiTop)
        g.DrawLine(Pens, PLeft + 75, InjiWW2, PLeft + 75, InjiTop)
        g.DrawLine(Pens, PLeft + 125, InjiWW2, PLeft + 125, InjiTop)

        ' Gate before the eccentricity table, checking PrintkakuninChk0 against 64.
        If (PTypeChk <> 3780268 And PTypeChk <> 1681963370) And (TaiSinTokyu > 1 Or TaiHuTokyu > 1) And (Siyoban5 = "" Or PrintkakuninChk0 <> 64) Then
            Exit Sub

        End If

        Pens.Width = 0.3

        ' Eccentricity table, with the same column layout as the judgment table.
        InjiTop = InjiTop + 5
        InjiWW1 = InjiTop
        g.DrawLine(Pens, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 4
        W = "性能表示偏心率計算"
        SZF = g.MeasureString(W, Font, 3000, SF)

        X = PLeft + 90 - (SZF.Width / 2)

        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        Pens.Width = 0.3
        InjiTop = InjiTop + 4
        InjiWW2 = InjiTop
        g.DrawLine(Pens, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 4
        W = "階"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 6.25 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "方向"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 18.75 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "偏心率"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 50 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "許容偏心率"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 100 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "判　定"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 152.5 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        InjiTop = InjiTop + 4
        g.DrawLine(Pens, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' With one storey, the storey 2 eccentricity rows are skipped.
        If Kaidate = 0 Then
            GoTo Hensin1
        End If

        InjiTop = InjiTop + 4
        W = "２"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 6.25 - (SZF.Width / 2)
        Y = InjiTop + 4 - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "Ｘ"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 18.75 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        ' The eccentricity ratio is raised to two decimals by adding 0.9 before truncating. For
        ' example, 0.301 gives 31.0, so 0.31; 0.30 gives 30.9, so 0.30. A remainder below 0.1
        ' hundredth is not raised: 0.3005 gives 30.95, so 0.30.
        W = Format(Fix(Seino_HensinRituX(2) * 100 + 0.9) / 100, "0.00")
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 50 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(KyoyoHensinRitu, "0.00")
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 100 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        ' The raised value, not the raw one, is compared with KyoyoHensinRitu. A value equal to
        ' the limit prints OK.
        If Fix(Seino_HensinRituX(2) * 100 + 0.9) / 100 <= KyoyoHensinRitu Then
            W = "OK"
        Else
            W = "NG"
        End If
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 152.5 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        Pens.Width = 0.1
        InjiTop = InjiTop + 4
        g.DrawLine(Pens, PLeft + 12.5, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 4
        W = "Ｙ"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 18.75 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(Fix(Seino_HensinRituY(2) * 100 + 0.9) / 100, "0.00")
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 50 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(KyoyoHensinRitu, "0.00")
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 100 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        ' Same raised-value comparison for the Y direction.
        If Fix(Seino_HensinRituY(2) * 100 + 0.9) / 100 <= KyoyoHensinRitu Then
            W = "OK"
        Else
            W = "NG"
        End If
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 152.5 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        InjiTop = InjiTop + 4
        g.DrawLine(Pens, PLeft, InjiTop, PLeft + 180, InjiTop)

' Storey 1 eccentricity rows, using the same raise-then-compare rule.
Hensin1:
        InjiTop = InjiTop + 4
        W = "１"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 6.25 - (SZF.Width / 2)
        Y = InjiTop + 4 - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = "Ｘ"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 18.75 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(Fix(Seino_HensinRituX(1) * 100 + 0.9) / 100, "0.00")
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 50 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(KyoyoHensinRitu, "0.00")
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 100 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        ' Same raised-value test as 1757, for storey 1 in the X direction.
        If Fix(Seino_HensinRituX(1) * 100 + 0.9) / 100 <= KyoyoHensinRitu Then
            W = "OK"
        Else
            W = "NG"
        End If
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 152.5 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        Pens.Width = 0.1
        InjiTop = InjiTop + 4
        g.DrawLine(Pens, PLeft + 12.5, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 4
        W = "Ｙ"
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 18.75 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(Fix(Seino_HensinRituY(1) * 100 + 0.9) / 100, "0.00")
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 50 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        W = Format(KyoyoHensinRitu, "0.00")
        SZF = g.MeasureString(W, Font, 3000, SF)
        X = PLeft + 100 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        ' Same raised-value test, for storey 1 in the Y direction.
        If Fix(Seino_HensinRituY(1) * 100 + 0.9) / 100 <= KyoyoHensinRitu Then
            W = "OK"
        Else
            W = "NG"
        End If
        SZF = g.MeasureString(W, Font, 2000, SF)
        X = PLeft + 152.5 - (SZF.Width / 2)
        Y = InjiTop - (SZF.Height / 2)
        g.DrawString(W, Font, System.Drawing.Brushes.Black, X, Y)

        Pens.Width = 0.3
        InjiTop = InjiTop + 4
        g.DrawLine(Pens, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' The outer borders and inner dividers close the eccentricity table, the last table drawn.
        g.DrawLine(Pens, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(Pens, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        Pens.Width = 0.1

        g.DrawLine(Pens, PLeft + 12.5, InjiWW2, PLeft + 12.5, InjiTop)
        g.DrawLine(Pens, PLeft + 25, InjiWW2, PLeft + 25, InjiTop)
        g.DrawLine(Pens, PLeft + 75, InjiWW2, PLeft + 75, InjiTop)
        g.DrawLine(Pens, PLeft + 125, InjiWW2, PLeft + 125, InjiTop)

        '=====================================================
        If PTypeChk <> 1 Then
            ' Final check after drawing, made when PTypeChk is not 1. Only the first helper
            ' executable found, tried in the order Ck2, Ck3, Ck1, decides: if its process is
            ' running, the method returns normally. Otherwise control falls to Me.Close at 1922.
            If Dir(Application.StartupPath & "\" & "Ka5HspCk2.exe", vbNormal) <> "" Then
                For Each p In System.Diagnostics.Process.GetProcesses
                    If p.ProcessName = "Ka5HspCk2" Then
                        Exit Sub
                    End If
                Next
            ElseIf Dir(Application.StartupPath & "\" & "Ka5HspCk3.exe", vbNormal) <> "" Then
                For Each p In System.Diagnostics.Process.GetProcesses
                    If p.ProcessName = "Ka5HspCk3" Then
                        Exit Sub
                    End If
                Next
            ElseIf Dir(Application.StartupPath & "\" & "Ka5HspCk1.exe", vbNormal) <> "" Then
                For Each p In System.Diagnostics.Process.GetProcesses
                    If p.ProcessName = "Ka5HspCk1" Then
                        Exit Sub
                    End If
                Next
            Else
                ' With no helper executables present, the stored setting is decoded again. The
                ' method returns only when its first 5 characters equal abcKbPw or RbcKbPw and its
                ' last 3 equal abdKbPw, RbdKbPw or abeKbPw. An invalid Base64 value jumps to
                ' PrnErr, and the drawing stays on the surface.
                W = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If W <> "" Then
                    'base64復号処理
                    Dim bin_data_utf8() As Byte = System.Convert.FromBase64String(W)

                    'デコード
                    W = System.Text.Encoding.UTF8.GetString(bin_data_utf8)

                    If Strings.Left(W, 5) = abcKbPw Or Strings.Left(W, 5) = RbcKbPw Then
                        If Strings.Right(W, 3) = abdKbPw Or Strings.Right(W, 3) = RbdKbPw Or Strings.Right(W, 3) = abeKbPw Then
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' Reached when none of the final checks returned. The form is closed after all four
            ' tables have already been drawn.
            Me.Close()
        End If
        ' Normal exit, placed so that the error handler below runs only on a jump from On Error.
        Exit Sub

' Any runtime error after On Error GoTo PrnErr lands here, with whatever was already drawn left in
' place. A large silver "Print Error" is drawn over it, horizontally centred on 105 (half of 210)
' and vertically centred on PTop + 140.
PrnErr:
        PP = 72
        ' A fixed 72-point bold font is used here, not InsatuFont.
        Font = New System.Drawing.Font("ＭＳ ゴシック", PP, System.Drawing.FontStyle.Bold)
        W = "Print Error"

        SZF = g.MeasureString(W, Font, 5000, SF)
        X = 210 / 2 - SZF.Width / 2
        Y = PTop + 140 - SZF.Height / 2


        g.DrawString(W, Font, System.Drawing.Brushes.Silver, X, Y)
    End Sub

End Class
