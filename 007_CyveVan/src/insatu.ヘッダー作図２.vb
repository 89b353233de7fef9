Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the per-page header onto g. It prints a version/date line, Komoku(0), and optional
    ''' qualification and name lines. It then runs a license check that may close the form and that
    ''' decides whether silver "体験版" (trial version) text is stamped over the page, and finally
    ''' draws an optional page number. When SmollPrint1 is 1 the page uses a 0.7 scale with three
    ''' stamp rows centred at 143 mm; any other value gives full scale with five rows centred at 205
    ''' mm.
    ''' </summary>
    Private Sub ヘッダー作図２(ByVal g As System.Drawing.Graphics)
        Dim P1 As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim sb As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim sz As System.Drawing.SizeF
        Dim FontSize As Single
        Dim fn As System.Drawing.Font
        '文字列を描画する位置
        Dim x, y As Single
        ' Holds the mode label read from the first line of ka5work.DAT; the label picks which
        ' helper process must be running.
        Dim siyoukakuninn As String
        Dim fileDatechk As Date
        Dim PSecurry As Process
        '文字列の描画に使用するStringFormatオブジェクトを作成
        Dim sf As New System.Drawing.StringFormat()

        FontSize = 9
        fn = New System.Drawing.Font(InsatuFont, FontSize, System.Drawing.FontStyle.Regular)

        ' All ten PrintkakuninChk fields and Siyoban5 are cleared on every call, so they hold the
        ' non-zero values set further down only when the trial text was drawn on this page.
        PrintkakuninChk1 = 0
        PrintkakuninChk2 = 0
        PrintkakuninChk3 = 0
        PrintkakuninChk4 = 0
        PrintkakuninChk5 = 0
        PrintkakuninChk6 = 0
        PrintkakuninChk7 = 0
        PrintkakuninChk8 = 0
        PrintkakuninChk9 = 0
        PrintkakuninChk0 = 0
        Siyoban5 = ""

GO_FALSE:
        ' From here on, all coordinates and measured sizes are in millimetres, while font sizes
        ' stay in points.
        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter
        ' A printer offset of at most 5 mm is subtracted from a 20 mm left margin, so PrOffsetX =
        ' 3 gives PLeft = 17; a larger offset falls back to a fixed 15 mm.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        ' The top margin follows the same rule with a 15 mm base: PrOffsetY = 4 gives PTop = 11,
        ' and any offset above 5 gives 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        ' Reduced print moves the top down a further 10 mm and sets the 0.7 scale that later
        ' multiplies the page-number x position; for example, PTop 11 becomes 21.
        If SmollPrint1 = 1 Then
            Pbairitu = 0.7
            PTop = PTop + 10
        Else
            Pbairitu = 1
        End If

        ' Val reads only a leading number, so the date prefix appears only when DATEprint starts
        ' with a non-zero number; otherwise just the version line is printed.
        If Val(DATEprint) = 0 Then
            W = "/壁Check５ " + VERSION + "/"
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If
        ' The header lines use 8 pt; the 9 pt font made above is replaced before anything is drawn
        ' with it.
        FontSize = 8
        fn.Dispose()
        fn = New System.Drawing.Font(InsatuFont, FontSize, System.Drawing.FontStyle.Regular)
        x = PLeft
        ' The header stack sits above PTop in 3 mm steps: the version at PTop-10, Komoku(0) at
        ' PTop-7, the qualification at PTop-4 and the name at PTop-1.
        y = PTop - 10
        g.DrawString(W, fn, Brushes.Black, x, y)

        W = Komoku(0)
        x = PLeft
        y = PTop - 7
        g.DrawString(W, fn, Brushes.Black, x, y)

        ' Qualification and name are printed only when the option is on and the value is
        ' non-empty; without a qualification, the name moves up into the PTop-4 slot so no gap is
        ' left.
        If SikakuNamePrint = 1 Then
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                x = PLeft
                y = PTop - 4
                g.DrawString(W, fn, Brushes.Black, x, y)
            End If
            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                If Komoku(7) <> "" Then
                    y = PTop - 1
                Else
                    y = PTop - 4
                End If
                x = PLeft
                g.DrawString(W, fn, Brushes.Black, x, y)
            End If
        End If
        ' fn is disposed here but reassigned before each later use; the final Dispose at the end
        ' releases whichever font is current then.
        fn.Dispose()
        ' The license check runs only while PTypeChk is not 1; once a check has set it to 1, later
        ' calls skip this block.
        If PTypeChk <> 1 Then
GO_NEXT:
            ' If any of the three helper executables is in the startup folder, the state is read
            ' from ka5work.DAT in TempPath; otherwise it is read from the registry.
            If Not (Dir(Application.StartupPath & "\Ka5HspCk2.exe") = "") Or Not (Dir(Application.StartupPath & "\Ka5HspCk1.exe") = "") Or Not (Dir(Application.StartupPath & "\Ka5HspCk3.exe") = "") Then
                ' A missing work file sets PTypeChk to 1, which closes the form below.
                If Dir$(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    ' The file must hold at least three lines: a mode label, the id stored into
                    ' USBID, and a date. LineInput throws past the end of the file, and the third
                    ' line must convert to Date or the assignment throws.
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    siyoukakuninn = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    fileDatechk = LineInput(fileNO)

                    FileClose(fileNO)
                    ' Each mode label is paired with one helper process: "一般壁量計算" with Ka5HspCk1,
                    ' "一般壁量計算Pro" with Ka5HspCk3 and "性能表示計算" with Ka5HspCk2; any other label
                    ' gives 1.
                    If siyoukakuninn = "一般壁量計算" Then
                        ' The first process with the matching name decides the outcome. If Datechk
                        ' and the file date fall on the same calendar day, PTypeChk gets the
                        ' mode's code; otherwise the form is closed. DateDiff counts day
                        ' boundaries, so only 0 passes, and either way the GoTo skips the fallback
                        ' assignment.
                        For Each PSecurry In System.Diagnostics.Process.GetProcesses()
                            If PSecurry.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, fileDatechk)) < 1 Then
                                    PTypeChk = 2789100
                                    GoTo NUKE_NEXT1
                                Else
                                    ' Close() only asks the form to close; execution continues
                                    ' through the rest of this method, and PTypeChk keeps its
                                    ' current value.
                                    Close()
                                    GoTo NUKE_NEXT1
                                End If
                            End If
                        Next
                        ' This line is reached only when the loop found no process with the
                        ' matching name.
                        PTypeChk = 1
NUKE_NEXT1:
                    ElseIf siyoukakuninn = "一般壁量計算Pro" Then
                        For Each PSecurry In System.Diagnostics.Process.GetProcesses()
                            If PSecurry.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, fileDatechk)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo NUKE_NEXT2
                                Else
                                    Close()
                                    GoTo NUKE_NEXT2
                                End If
                            End If
                        Next
                        PTypeChk = 1
NUKE_NEXT2:
                    ElseIf siyoukakuninn = "性能表示計算" Then
                        For Each PSecurry In System.Diagnostics.Process.GetProcesses()
                            If PSecurry.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, fileDatechk)) < 1 Then
                                    PTypeChk = 3780268
                                    GoTo NUKE_NEXT3
                                Else
                                    Close()
                                    GoTo NUKE_NEXT3
                                End If
                            End If
                        Next
                        PTypeChk = 1
NUKE_NEXT3:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                '個人情報の読み込み
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")

                ' Without a stored value the form is asked to close, but execution still carries
                ' on into the decoding below.
                If PASSWORD1 = "" Then
                    Close()
                End If
                'BASE64からの変換
                Dim byteData As Byte() = System.Convert.FromBase64String(PASSWORD1)
                ' The stored value is Base64 text: FromBase64String throws on malformed input, and
                ' the decoded bytes are read as UTF-8.
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(byteData)
                ' Time_PASSWORD1(0) joins the middle two characters of each of Ktsc01 to Ktsc04
                ' and skips any value that is not exactly 4 characters long; for example, "a12b"
                ' adds "12", so four valid values give 8 characters.
                Time_PASSWORD1(0) = ""
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                End If

                Time_PASSWORD1(3) = ""
                ' Time_PASSWORD1(3) is built the same way from ProNo01 to ProNo04 under the
                ' current-user subkey named by abhKbPw; when that subkey is absent, both (2) and
                ' (3) stay empty.
                Dim regkeyCYVEVAN As Microsoft.Win32.RegistryKey
                regkeyCYVEVAN = Microsoft.Win32.Registry.CurrentUser
                regkeyCYVEVAN = regkeyCYVEVAN.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If regkeyCYVEVAN Is Nothing Then
                Else
                    W = regkeyCYVEVAN.GetVALUE("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If

                    W = regkeyCYVEVAN.GetVALUE("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If

                    W = regkeyCYVEVAN.GetVALUE("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If

                    W = regkeyCYVEVAN.GetVALUE("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If

                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens, so "A",
                    ' "B" and "C" give "A-B-C".
                    Time_PASSWORD1(2) = regkeyCYVEVAN.GetVALUE("ProNo08")
                    W = regkeyCYVEVAN.GetVALUE("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W

                    W = regkeyCYVEVAN.GetVALUE("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W

                End If

                ' PTypeChk is reset to 1 first, so only PasswordCHK10 can change it, and that call
                ' is made only when the decoded value is non-empty.
                PTypeChk = 1

                If PASSWORD1 <> "" Then
                    Call PasswordCHK10()
                End If

                ' If PTypeChk is still 1 after that call, the form is closed.
                If PTypeChk = 1 Then
                    Close()
                End If
            End If
            ' This line covers the work-file branch, where a missing file, an unknown label or no
            ' matching process leaves PTypeChk at 1.
            If PTypeChk = 1 Then
                Close()
            End If
        End If
        'フリーソフトチェック2020.3.8-------------------------->>>
        If SmollPrint1 = 1 Then
            ' The accepted codes are 3780268 or 1681963370 on their own, or 2789100, 2789200,
            ' 1986250000 or 1986350000 only when TaiSinTokyu and TaiHuTokyu are both 1. The same
            ' test guards the stamp and the full-size branch below.
            If ((PTypeChk = 3780268 Or PTypeChk = 1681963370) Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1))) Then
GO_FREE:
                ' When the code is already accepted, the reduced-size path runs the same
                ' file-or-registry check again, so the result reflects the processes and date at
                ' the time this page is drawn.
                If Not (Dir(Application.StartupPath & "\Ka5HspCk2.exe") = "") Or Not (Dir(Application.StartupPath & "\Ka5HspCk1.exe") = "") Or Not (Dir(Application.StartupPath & "\Ka5HspCk3.exe") = "") Then
                    If Dir$(TempPath & "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        siyoukakuninn = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        fileDatechk = LineInput(fileNO)

                        FileClose(fileNO)
                        If siyoukakuninn = "一般壁量計算" Then
                            For Each PSecurry In System.Diagnostics.Process.GetProcesses()
                                If PSecurry.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, fileDatechk)) < 1 Then
                                        PTypeChk = 2789100
                                        GoTo NUKE_NEXT4
                                    Else
                                        Close()
                                        GoTo NUKE_NEXT4
                                    End If
                                End If
                            Next
                            ' As above, this is reached only when no matching process was found.
                            PTypeChk = 1
NUKE_NEXT4:
                        ElseIf siyoukakuninn = "一般壁量計算Pro" Then
                            For Each PSecurry In System.Diagnostics.Process.GetProcesses()
                                If PSecurry.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, fileDatechk)) < 1 Then
                                        PTypeChk = 2789200
                                        GoTo NUKE_NEXT5
                                    Else
                                        Close()
                                        GoTo NUKE_NEXT5
                                    End If
                                End If
                            Next
                            PTypeChk = 1
NUKE_NEXT5:
                        ElseIf siyoukakuninn = "性能表示計算" Then
                            For Each PSecurry In System.Diagnostics.Process.GetProcesses()
                                If PSecurry.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, fileDatechk)) < 1 Then
                                        PTypeChk = 3780268
                                        GoTo NUKE_NEXT6
                                    Else
                                        Close()
                                        GoTo NUKE_NEXT6
                                    End If
                                End If
                            Next
                            PTypeChk = 1
NUKE_NEXT6:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    '個人情報の読み込み
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")

                    If PASSWORD1 = "" Then
                        Close()
                    End If
                    'BASE64からの変換
                    Dim byteData As Byte() = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(byteData)
                    Time_PASSWORD1(0) = ""
                    W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                    End If

                    Time_PASSWORD1(3) = ""
                    Dim regkeyCYVEVAN As Microsoft.Win32.RegistryKey
                    regkeyCYVEVAN = Microsoft.Win32.Registry.CurrentUser
                    regkeyCYVEVAN = regkeyCYVEVAN.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If regkeyCYVEVAN Is Nothing Then
                    Else
                        W = regkeyCYVEVAN.GetVALUE("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If

                        W = regkeyCYVEVAN.GetVALUE("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                        End If

                        W = regkeyCYVEVAN.GetVALUE("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                        End If

                        W = regkeyCYVEVAN.GetVALUE("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                        End If

                        Time_PASSWORD1(2) = regkeyCYVEVAN.GetVALUE("ProNo08")
                        W = regkeyCYVEVAN.GetVALUE("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W

                        W = regkeyCYVEVAN.GetVALUE("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W

                    End If

                    ' As in the first check, only PasswordCHK10 can move PTypeChk off 1, and the
                    ' form is closed if it does not.
                    PTypeChk = 1

                    If PASSWORD1 <> "" Then
                        Call PasswordCHK10()
                    End If

                    If PTypeChk = 1 Then
                        Close()
                    End If
                End If
            End If
            ' A page whose code is still not accepted gets the trial stamp; the empty Then branch
            ' leaves accepted pages unmarked.
            If ((PTypeChk = 3780268 Or PTypeChk = 1681963370) Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1))) Then
            Else

                FontSize = 72
                ' The stamp uses 72 pt bold. The measurement below uses the default sf with a 5000
                ' layout width, so the size comes back in millimetres for this single line.
                fn = New System.Drawing.Font("ＭＳ ゴシック", FontSize, System.Drawing.FontStyle.Bold)
                W = "体験版　　　体験版"
                'フォントの大きさを計測
                sz = g.MeasureString(W, fn, 5000, sf)
                ' Each row is centred on x = 143 mm, and the rows sit 50 mm apart starting at
                ' PTop+40; for example, a string 200 mm wide starts at x = 43.
                x = 143 - sz.Width / 2
                y = PTop + 40 - sz.Height / 2
                g.DrawString(W, fn, Brushes.Silver, x, y)
                x = 143 - sz.Width / 2
                y = PTop + 90 - sz.Height / 2
                g.DrawString(W, fn, Brushes.Silver, x, y)
                x = 143 - sz.Width / 2
                y = PTop + 140 - sz.Height / 2
                g.DrawString(W, fn, Brushes.Silver, x, y)
                ' Siyoban5 and the ten PrintkakuninChk fields are non-zero only on pages where the
                ' stamp was drawn.
                Siyoban5 = W

                PrintkakuninChk5 = 12
                PrintkakuninChk3 = 47
                PrintkakuninChk6 = 63
                PrintkakuninChk4 = 88
                PrintkakuninChk9 = 42
                PrintkakuninChk0 = 64
                PrintkakuninChk2 = 35
                PrintkakuninChk7 = 57
                PrintkakuninChk8 = 19
                PrintkakuninChk1 = 98

            End If
        Else
            ' Full-size pages re-run the check only when the code is already accepted, using the
            ' same branches as above.
            If ((PTypeChk = 3780268 Or PTypeChk = 1681963370) Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1))) Then
                If Not (Dir(Application.StartupPath & "\Ka5HspCk2.exe") = "") Or Not (Dir(Application.StartupPath & "\Ka5HspCk1.exe") = "") Or Not (Dir(Application.StartupPath & "\Ka5HspCk3.exe") = "") Then
                    If Dir$(TempPath & "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        siyoukakuninn = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        fileDatechk = LineInput(fileNO)

                        FileClose(fileNO)
                        If siyoukakuninn = "一般壁量計算" Then
                            For Each PSecurry In System.Diagnostics.Process.GetProcesses()
                                If PSecurry.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, fileDatechk)) < 1 Then
                                        PTypeChk = 2789100
                                        GoTo NUKE_NEXT7
                                    Else
                                        Close()
                                        GoTo NUKE_NEXT7
                                    End If
                                End If
                            Next
                            PTypeChk = 1
NUKE_NEXT7:
                        ElseIf siyoukakuninn = "一般壁量計算Pro" Then
                            For Each PSecurry In System.Diagnostics.Process.GetProcesses()
                                If PSecurry.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, fileDatechk)) < 1 Then
                                        PTypeChk = 2789200
                                        GoTo NUKE_NEXT8
                                    Else
                                        Close()
                                        GoTo NUKE_NEXT8
                                    End If
                                End If
                            Next
                            PTypeChk = 1
NUKE_NEXT8:
                        ElseIf siyoukakuninn = "性能表示計算" Then
                            For Each PSecurry In System.Diagnostics.Process.GetProcesses()
                                If PSecurry.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, fileDatechk)) < 1 Then
                                        PTypeChk = 3780268
                                        GoTo NUKE_NEXT9
                                    Else
                                        Close()
                                        GoTo NUKE_NEXT9
                                    End If
                                End If
                            Next
                            PTypeChk = 1
NUKE_NEXT9:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    '個人情報の読み込み
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")

                    If PASSWORD1 = "" Then
                        Close()
                    End If
                    'BASE64からの変換
                    Dim byteData As Byte() = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(byteData)
                    Time_PASSWORD1(0) = ""
                    W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                    End If

                    Time_PASSWORD1(3) = ""
                    Dim regkeyCYVEVAN As Microsoft.Win32.RegistryKey
                    regkeyCYVEVAN = Microsoft.Win32.Registry.CurrentUser
                    regkeyCYVEVAN = regkeyCYVEVAN.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If regkeyCYVEVAN Is Nothing Then
                    Else
                        W = regkeyCYVEVAN.GetVALUE("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If

                        W = regkeyCYVEVAN.GetVALUE("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                        End If

                        W = regkeyCYVEVAN.GetVALUE("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                        End If

                        W = regkeyCYVEVAN.GetVALUE("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                        End If

                        Time_PASSWORD1(2) = regkeyCYVEVAN.GetVALUE("ProNo08")
                        W = regkeyCYVEVAN.GetVALUE("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W

                        W = regkeyCYVEVAN.GetVALUE("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W

                    End If

                    ' Unlike the two earlier copies, this path does not close the form when
                    ' PasswordCHK10 leaves PTypeChk at 1; that result only decides the stamp
                    ' below.
                    PTypeChk = 1

                    If PASSWORD1 <> "" Then
                        Call PasswordCHK10()
                    End If

                End If
            End If
            ' The full-size stamp has five rows 50 mm apart, from PTop+40 to PTop+240, each
            ' centred on x = 205 mm.
            If ((PTypeChk = 3780268 Or PTypeChk = 1681963370) Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1))) Then
            Else
                FontSize = 72
                fn = New System.Drawing.Font("ＭＳ ゴシック", FontSize, System.Drawing.FontStyle.Bold)
                W = "体験版　　　体験版"
                'フォントの大きさを計測
                sz = g.MeasureString(W, fn, 5000, sf)
                x = 205 - sz.Width / 2
                y = PTop + 40 - sz.Height / 2
                g.DrawString(W, fn, Brushes.Silver, x, y)
                x = 205 - sz.Width / 2
                y = PTop + 90 - sz.Height / 2
                g.DrawString(W, fn, Brushes.Silver, x, y)
                x = 205 - sz.Width / 2
                y = PTop + 140 - sz.Height / 2
                g.DrawString(W, fn, Brushes.Silver, x, y)
                x = 205 - sz.Width / 2
                y = PTop + 190 - sz.Height / 2
                g.DrawString(W, fn, Brushes.Silver, x, y)
                x = 205 - sz.Width / 2
                y = PTop + 240 - sz.Height / 2
                g.DrawString(W, fn, Brushes.Silver, x, y)
                Siyoban5 = W

                PrintkakuninChk5 = 12
                PrintkakuninChk3 = 47
                PrintkakuninChk6 = 63
                PrintkakuninChk4 = 88
                PrintkakuninChk9 = 42
                PrintkakuninChk0 = 64
                PrintkakuninChk2 = 35
                PrintkakuninChk7 = 57
                PrintkakuninChk8 = 19
                PrintkakuninChk1 = 98

            End If
        End If
        '<<<-------------------------------------------------------
        FontSize = 10.5
        ' Page numbers use a 10.5 pt font in InsatuFont.
        fn.Dispose()
        fn = New System.Drawing.Font(InsatuFont, FontSize, System.Drawing.FontStyle.Regular)
        ' PrintMaisu is the running page count and is advanced once each time a number is drawn.
        If Checkページ印刷.Checked = True Then
            ' A positive PageKirokuYukabai seeds PageKiroku(17), but only while that slot is still
            ' 0.
            If PageKirokuYukabai > 0 And PageKiroku(17) = 0 Then
                PageKiroku(17) = PageKirokuYukabai
            End If
            ' When the recorded number is ahead of the count, the count jumps to it; for example,
            ' PageKiroku(17) = 8 with PrintMaisu = 5 prints "- 8" and numbering continues from 9.
            If PageKiroku(17) > 0 And PageKiroku(17) > PrintMaisu Then
                W = "- " & PageKiroku(17)
                PrintMaisu = PageKiroku(17)
            Else
                ' With a cover page the count is printed as is. Without one, a positive start
                ' number offsets it: + binds tighter than &, so PrintMaisu 3 with start 10 prints
                ' "- 12".
                If Check表紙.Checked = True Then
                    W = "- " & PrintMaisu
                Else
                    ' Fix(Val(...)) truncates the text box value; zero, negative or non-numeric
                    ' text means no offset.
                    If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                        W = "- " & PrintMaisu
                    Else
                        W = "- " & (PrintMaisu) + (Fix(Val(Text印刷開始番号.Text)) - 1)
                    End If
                End If
            End If
            PrintMaisu = PrintMaisu + 1

            ' The bottom placement appends " -" and right-aligns the text at PLeft + 180 ×
            ' Pbairitu mm; with PLeft 17, scale 1 and a 10 mm wide string, the text starts at x =
            ' 187.
            If Check頁印刷中央下.Checked = True Then
                W = W + " -"
                'フォントの大きさを計測
                sz = g.MeasureString(W, fn, 1000, sf)
                x = PLeft + 180 * Pbairitu - sz.Width
                ' The number's bottom edge sits at PTop+180 on reduced pages and at PTop+275
                ' otherwise.
                If SmollPrint1 = 1 Then
                    y = PTop + 180 - sz.Height
                Else
                    y = PTop + 275 - sz.Height
                End If
                g.DrawString(W, fn, Brushes.Black, x, y)
            Else
                'フォントの大きさを計測
                sz = g.MeasureString(W, fn, 1000, sf)
                ' Otherwise the number is right-aligned at PLeft + 380 × Pbairitu near the top, at
                ' PTop on reduced pages and 5 mm above it otherwise.
                x = PLeft + 380 * Pbairitu - sz.Width
                If SmollPrint1 = 1 Then
                    y = PTop
                Else
                    y = PTop - 5
                End If
                g.DrawString(W, fn, Brushes.Black, x, y)
            End If

        End If
        ' Releases the current font together with the pen and brush created at the start.
        fn.Dispose()
        P1.Dispose()
        sb.Dispose()
    End Sub
End Class
