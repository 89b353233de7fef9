' Draws the header of one printed page in millimetre units: a date and version line, the first
' item text, and optional qualification and name rows. It then settles the shared PTypeChk value,
' either from a work file and the running processes when helper executables sit in the startup
' folder, or from stored registry values handed to a PasswordCHK routine. When the resulting
' PTypeChk value is not one the acceptance test lists, large silver watermark text is stamped down
' the page and the PrintkakuninChk fields and Siyoban5 are given fixed values; every call first
' resets them to zero and empty. With page printing on, each call draws a page number and advances
' PrintMaisu, so calls must come in page order.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' g is the page's Graphics; its PageUnit is switched to millimetres here and not restored, so
    ''' the caller's later drawing on the same Graphics also works in millimetres.
    ''' </summary>
    Private Sub ヘッダー20作図(ByVal g As Graphics)
        Dim SoftName As String
        Dim DaiNO As Date
        Dim myPen As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim fontSize As Single = 9
        Dim objFont As Font = New Font(InsatuFont, fontSize, FontStyle.Regular)
        Dim p As Process
        Dim X, Y As Single
        Dim sf As New StringFormat
        Dim siz As SizeF
        Dim HEADBITdata() As Byte

        ' Jumps to the reset block at the end, which zeroes the ten PrintkakuninChk fields and
        ' empties Siyoban5 before coming back to the label below, so values set while drawing an
        ' earlier page never carry into this one.
        GoTo PASSWORDCHK0
PASSWORDCHK0Back:
        g.PageUnit = GraphicsUnit.Millimeter
        ' A printer hard offset of 5 mm or less is subtracted from the base margin, so an offset
        ' of 3 gives PLeft 17; larger offsets fall back to a fixed 15. The top margin follows the
        ' same rule with 15 and 10.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        ' Moves the whole header 4 mm left when the page number is to be centred at the bottom
        ' instead of placed top right.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If
        ' Val returns 0 for an empty or non-numeric DATEprint, so the date prefix is left out and
        ' only the version tag is printed.
        If Val(DATEprint) = 0 Then
            W = "/壁Check５ " & VERSION & "/"
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If
        ' Header text uses 8 point; the 9-point font made at declaration is disposed before being
        ' replaced, so its handle is released.
        fontSize = 8
        objFont.Dispose()
        objFont = New Font(InsatuFont, fontSize, FontStyle.Regular)
        X = PLeft
        ' At scale 1.4 the header rows sit 5 mm lower than at other scales: with PTop 15 the first
        ' row is at Y 10 instead of 5. Each later row lies 3 mm below the one before it.
        If HeimenBairitu = 1.4 Then
            Y = PTop - 5
        Else
            Y = PTop - 10
        End If
        g.DrawString(W, objFont, Brushes.Black, X, Y)

        ' Komoku(0) goes on the second row, under the date and version line.
        W = Komoku(0)
        X = PLeft
        If HeimenBairitu = 1.4 Then
            Y = PTop - 2
        Else
            Y = PTop - 7
        End If
        g.DrawString(W, objFont, Brushes.Black, X, Y)

        ' SikakuNamePrint 1 enables the qualification and name rows; when Komoku(7) is empty the
        ' name moves up into the qualification's row, so no blank row is left.
        If SikakuNamePrint = 1 Then
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                X = PLeft
                If HeimenBairitu = 1.4 Then
                    Y = PTop + 1
                Else
                    Y = PTop - 4
                End If
                g.DrawString(W, objFont, Brushes.Black, X, Y)
            End If
            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                If Komoku(7) <> "" Then
                    If HeimenBairitu = 1.4 Then
                        Y = PTop + 4
                    Else
                        Y = PTop - 1
                    End If
                Else
                    If HeimenBairitu = 1.4 Then
                        Y = PTop + 1
                    Else
                        Y = PTop - 4
                    End If
                End If
                X = PLeft
                g.DrawString(W, objFont, Brushes.Black, X, Y)
            End If
        End If

        '体験版
        If PTypeChk <> 1 Then
            ' Runs only while PTypeChk is not yet 1, so once a call leaves it at 1 later calls
            ' skip this block. If any of the three helper executables is present in the startup
            ' folder the work file decides; otherwise the registry path below is used.
            If Dir$(Application.StartupPath + "\Ka5HspCk2.exe") <> "" Or Dir$(Application.StartupPath + "\Ka5HspCk1.exe") <> "" Or Dir$(Application.StartupPath + "\Ka5HspCk3.exe") <> "" Then
                ' Without the work file PTypeChk falls to 1.
                If Dir$(TempPath + "ka5work.DAT") <> "" Then
                    ' The work file is read as three lines in fixed order: software label, USBID,
                    ' then a date; the third line is converted implicitly when assigned to the
                    ' Date variable DaiNO.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath + "ka5work.DAT", OpenMode.Input)
                    SoftName = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    DaiNO = LineInput(fileNO)
                    FileClose(fileNO)

                    ' Each software label is paired with one helper process name. If that process
                    ' is running and DaiNO differs from Datechk by zero whole days, PTypeChk takes
                    ' the label's value and the GoTo leaves the loop, skipping the assignment of
                    ' 1; a running process with a differing date closes the form instead. No
                    ' matching process leaves 1.
                    If SoftName = "一般壁量計算" Then
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk1" Then
                                '起動時間
                                If Math.Abs(DateDiff("d", Datechk, DaiNO)) < 1 Then
                                    PTypeChk = 2789100
                                    GoTo PTypeChkOUT
                                Else
                                    Me.Close()
                                    GoTo PTypeChkOUT
                                End If
                            End If
                        Next p
                        PTypeChk = 1
PTypeChkOUT:
                    ElseIf SoftName = "一般壁量計算Pro" Then
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk3" Then
                                '起動時間
                                If Math.Abs(DateDiff("d", Datechk, DaiNO)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo PTypeChkOUTPRO
                                Else
                                    Me.Close()
                                    GoTo PTypeChkOUTPRO
                                End If
                            End If
                        Next p
                        PTypeChk = 1
PTypeChkOUTPRO:
                    ElseIf SoftName = "性能表示計算" Then
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk2" Then
                                '起動時間
                                If Math.Abs(DateDiff("d", Datechk, DaiNO)) < 1 Then
                                    PTypeChk = 3780268
                                    GoTo PTypeChkOUT2
                                Else
                                    Me.Close()
                                    GoTo PTypeChkOUT2
                                End If
                            End If
                        Next p
                        PTypeChk = 1
PTypeChkOUT2:
                    Else
                        ' A label matching none of the three sets PTypeChk to 1.
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' Registry path: the stored value is read as Base64, turned back into bytes and
                ' decoded as UTF-8 text before use.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If

                '暗号化されたデータをBase64形式の文字列から、バイト型配列に変換
                HEADBITdata = System.Convert.FromBase64String(PASSWORD1)
                'バイト型配列を文字列に変換
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(HEADBITdata)

                ' Time_PASSWORD1(0) is built from four settings, each adding its middle two
                ' characters only when it is exactly four characters long; "a12b" adds "12". A
                ' value of any other length is skipped, so the result can be shorter than eight
                ' characters.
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

                Time_PASSWORD1(3) = ""
                'キーを開く
                Dim RK As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                ' Opens the subkey under the current user for reading; when it is absent RK is
                ' Nothing and Time_PASSWORD1(2) and (3) stay empty.
                RK = RK.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If RK Is Nothing Then
                Else
                    ' ProNo01 to ProNo04 feed Time_PASSWORD1(3) by the same four-character rule as
                    ' above.
                    W = CStr(RK.GetValue("ProNo01"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = CStr(RK.GetValue("ProNo02"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(RK.GetValue("ProNo03"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(RK.GetValue("ProNo04"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens; CStr
                    ' turns a missing value into an empty string, so the result can be "--".
                    Time_PASSWORD1(2) = CStr(RK.GetValue("ProNo08"))
                    W = CStr(RK.GetValue("ProNo09"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = CStr(RK.GetValue("ProNo10"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' PTypeChk is preset to 1 before PasswordCHK10 runs, so it ends at 1 unless that
                ' routine changes it, and it also stays 1 when the decoded text is empty and the
                ' routine is not called.
                PTypeChk = 1

                If PASSWORD1 <> "" Then
                    PasswordCHK10()
                End If
            End If
        End If
        '体験版文字入れる
        If HeimenBairitu = 1.4 Then
            ' Acceptance test: 3780268 and 1681963370 pass outright, and the other four listed
            ' values pass only when TaiSinTokyu and TaiHuTokyu are both 1. At scale 1.4 a pass
            ' reruns the whole check, using PasswordCHK11 on the registry path, and tests the new
            ' value again; a fail goes straight to the wide watermark further down.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                '体験版
                If Dir$(Application.StartupPath + "\Ka5HspCk2.exe") <> "" Or Dir$(Application.StartupPath + "\Ka5HspCk1.exe") <> "" Or Dir$(Application.StartupPath + "\Ka5HspCk3.exe") <> "" Then
                    ' Repeats the work-file reading and process matching from the first block,
                    ' with its own jump labels.
                    If Dir$(TempPath + "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath + "ka5work.DAT", OpenMode.Input)
                        SoftName = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        DaiNO = LineInput(fileNO)
                        FileClose(fileNO)

                        If SoftName = "一般壁量計算" Then
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk1" Then
                                    '起動時間
                                    If Math.Abs(DateDiff("d", Datechk, DaiNO)) < 1 Then
                                        PTypeChk = 2789100
                                        GoTo PTypeChkOUT3
                                    Else
                                        Me.Close()
                                        GoTo PTypeChkOUT3
                                    End If
                                End If
                            Next p
                            PTypeChk = 1
PTypeChkOUT3:
                        ElseIf SoftName = "一般壁量計算Pro" Then
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk3" Then
                                    '起動時間
                                    If Math.Abs(DateDiff("d", Datechk, DaiNO)) < 1 Then
                                        PTypeChk = 2789200
                                        GoTo PTypeChkOUTPRO2
                                    Else
                                        Me.Close()
                                        GoTo PTypeChkOUTPRO2
                                    End If
                                End If
                            Next p
                            PTypeChk = 1
PTypeChkOUTPRO2:
                        ElseIf SoftName = "性能表示計算" Then
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk2" Then
                                    '起動時間
                                    If Math.Abs(DateDiff("d", Datechk, DaiNO)) < 1 Then
                                        PTypeChk = 3780268
                                        GoTo PTypeChkOUT4
                                    Else
                                        Me.Close()
                                        GoTo PTypeChkOUT4
                                    End If
                                End If
                            Next p
                            PTypeChk = 1
PTypeChkOUT4:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' Repeats the registry reading from the first block, ending with PasswordCHK11
                    ' instead of PasswordCHK10.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    '暗号化されたデータをBase64形式の文字列から、バイト型配列に変換
                    HEADBITdata = System.Convert.FromBase64String(PASSWORD1)
                    'バイト型配列を文字列に変換
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(HEADBITdata)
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
                    Time_PASSWORD1(3) = ""
                    'キーを開く
                    Dim RK As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                    RK = RK.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If RK Is Nothing Then
                    Else
                        W = CStr(RK.GetValue("ProNo01"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = CStr(RK.GetValue("ProNo02"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = CStr(RK.GetValue("ProNo03"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = CStr(RK.GetValue("ProNo04"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = CStr(RK.GetValue("ProNo08"))
                        W = CStr(RK.GetValue("ProNo09"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = CStr(RK.GetValue("ProNo10"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK11()
                    End If
                End If

                '体験版文字入れる
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then

                Else
                    ' 72-point bold text measured once and drawn five times, centred on x = 105 mm
                    ' and stepping 50 mm down from PTop + 40; with PTop 15 the centres fall at 55,
                    ' 105, 155, 205 and 255 mm.
                    fontSize = 72
                    objFont.Dispose()
                    objFont = New Font("ＭＳ ゴシック", fontSize, FontStyle.Bold)
                    W = "体験版"
                    siz = g.MeasureString(W, objFont, 5000, sf)
                    X = 105 - siz.Width / 2
                    Y = (PTop + 40) - (siz.Height / 2)
                    g.DrawString(W, objFont, Brushes.Silver, X, Y)
                    X = 105 - siz.Width / 2
                    Y = (PTop + 90) - (siz.Height / 2)
                    g.DrawString(W, objFont, Brushes.Silver, X, Y)
                    ' Siyoban5 receives the watermark text. The PrintkakuninChk fields below then
                    ' take fixed non-zero values in place of the zeros set at the start of the
                    ' call, for other code to read.
                    Siyoban5 = W
                    X = 105 - siz.Width / 2
                    Y = (PTop + 140) - (siz.Height / 2)
                    g.DrawString(W, objFont, Brushes.Silver, X, Y)
                    X = 105 - siz.Width / 2
                    Y = (PTop + 190) - (siz.Height / 2)
                    g.DrawString(W, objFont, Brushes.Silver, X, Y)
                    X = 105 - siz.Width / 2
                    Y = (PTop + 240) - (siz.Height / 2)
                    g.DrawString(W, objFont, Brushes.Silver, X, Y)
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
                ' At scale 1.4, a value that fails the first test gets a wider text holding two
                ' copies of the word, centred on x = 205 mm rather than 105, in the same five
                ' rows.
                fontSize = 72
                objFont.Dispose()
                objFont = New Font("ＭＳ ゴシック", fontSize, FontStyle.Bold)
                W = "体験版　　　体験版"
                siz = g.MeasureString(W, objFont, 5000, sf)
                X = 205 - siz.Width / 2
                Y = (PTop + 40) - (siz.Height / 2)
                g.DrawString(W, objFont, Brushes.Silver, X, Y)
                X = 205 - siz.Width / 2
                Y = (PTop + 90) - (siz.Height / 2)
                g.DrawString(W, objFont, Brushes.Silver, X, Y)
                X = 205 - siz.Width / 2
                Y = (PTop + 140) - (siz.Height / 2)
                g.DrawString(W, objFont, Brushes.Silver, X, Y)
                X = 205 - siz.Width / 2
                Y = (PTop + 190) - (siz.Height / 2)
                g.DrawString(W, objFont, Brushes.Silver, X, Y)
                Siyoban5 = W
                X = 205 - siz.Width / 2
                Y = (PTop + 240) - (siz.Height / 2)
                g.DrawString(W, objFont, Brushes.Silver, X, Y)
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
            ' Scales other than 1.4 follow the same structure as above, using PasswordCHK12 on the
            ' registry path.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                '体験版
                If Dir$(Application.StartupPath + "\Ka5HspCk2.exe") <> "" Or Dir$(Application.StartupPath + "\Ka5HspCk1.exe") <> "" Or Dir$(Application.StartupPath + "\Ka5HspCk3.exe") <> "" Then
                    ' Same work-file reading and process matching, with a third set of jump
                    ' labels.
                    If Dir$(TempPath + "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath + "ka5work.DAT", OpenMode.Input)
                        SoftName = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        DaiNO = LineInput(fileNO)
                        FileClose(fileNO)

                        If SoftName = "一般壁量計算" Then
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk1" Then
                                    '起動時間
                                    If Math.Abs(DateDiff("d", Datechk, DaiNO)) < 1 Then
                                        PTypeChk = 2789100
                                        GoTo PTypeChkOUT5
                                    Else
                                        Me.Close()
                                        GoTo PTypeChkOUT5
                                    End If
                                End If
                            Next p
                            PTypeChk = 1
PTypeChkOUT5:
                        ElseIf SoftName = "一般壁量計算Pro" Then
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk3" Then
                                    '起動時間
                                    If Math.Abs(DateDiff("d", Datechk, DaiNO)) < 1 Then
                                        PTypeChk = 2789200
                                        GoTo PTypeChkOUTPRO3
                                    Else
                                        Me.Close()
                                        GoTo PTypeChkOUTPRO3
                                    End If
                                End If
                            Next p
                            PTypeChk = 1
PTypeChkOUTPRO3:
                        ElseIf SoftName = "性能表示計算" Then
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk2" Then
                                    '起動時間
                                    If Math.Abs(DateDiff("d", Datechk, DaiNO)) < 1 Then
                                        PTypeChk = 3780268
                                        GoTo PTypeChkOUT6
                                    Else
                                        Me.Close()
                                        GoTo PTypeChkOUT6
                                    End If
                                End If
                            Next p
                            PTypeChk = 1
PTypeChkOUT6:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' Same registry reading, ending with PasswordCHK12.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    '暗号化されたデータをBase64形式の文字列から、バイト型配列に変換
                    HEADBITdata = System.Convert.FromBase64String(PASSWORD1)
                    'バイト型配列を文字列に変換
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(HEADBITdata)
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
                    Time_PASSWORD1(3) = ""
                    'キーを開く
                    Dim RK As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                    RK = RK.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If RK Is Nothing Then
                    Else
                        W = CStr(RK.GetValue("ProNo01"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = CStr(RK.GetValue("ProNo02"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = CStr(RK.GetValue("ProNo03"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = CStr(RK.GetValue("ProNo04"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = CStr(RK.GetValue("ProNo08"))
                        W = CStr(RK.GetValue("ProNo09"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = CStr(RK.GetValue("ProNo10"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK12()
                    End If
                End If

                '体験版文字入れる
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then

                Else
                    ' Same five-row watermark centred on 105 mm as at scale 1.4.
                    fontSize = 72
                    objFont.Dispose()
                    objFont = New Font("ＭＳ ゴシック", fontSize, FontStyle.Bold)
                    W = "体験版"
                    siz = g.MeasureString(W, objFont, 5000, sf)
                    X = 105 - siz.Width / 2
                    Y = (PTop + 40) - (siz.Height / 2)
                    g.DrawString(W, objFont, Brushes.Silver, X, Y)
                    Siyoban5 = W
                    X = 105 - siz.Width / 2
                    Y = (PTop + 90) - (siz.Height / 2)
                    g.DrawString(W, objFont, Brushes.Silver, X, Y)
                    X = 105 - siz.Width / 2
                    Y = (PTop + 140) - (siz.Height / 2)
                    g.DrawString(W, objFont, Brushes.Silver, X, Y)
                    X = 105 - siz.Width / 2
                    Y = (PTop + 190) - (siz.Height / 2)
                    g.DrawString(W, objFont, Brushes.Silver, X, Y)
                    X = 105 - siz.Width / 2
                    Y = (PTop + 240) - (siz.Height / 2)
                    g.DrawString(W, objFont, Brushes.Silver, X, Y)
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
                ' At other scales, a value that fails the first test also gets the single-word
                ' watermark at 105 mm, not the doubled one.
                fontSize = 72
                objFont.Dispose()
                objFont = New Font("ＭＳ ゴシック", fontSize, FontStyle.Bold)
                W = "体験版"
                siz = g.MeasureString(W, objFont, 5000, sf)
                X = 105 - siz.Width / 2
                Y = (PTop + 40) - (siz.Height / 2)
                g.DrawString(W, objFont, Brushes.Silver, X, Y)
                X = 105 - siz.Width / 2
                Y = (PTop + 90) - (siz.Height / 2)
                g.DrawString(W, objFont, Brushes.Silver, X, Y)
                X = 105 - siz.Width / 2
                Y = (PTop + 140) - (siz.Height / 2)
                g.DrawString(W, objFont, Brushes.Silver, X, Y)
                Siyoban5 = W
                X = 105 - siz.Width / 2
                Y = (PTop + 190) - (siz.Height / 2)
                g.DrawString(W, objFont, Brushes.Silver, X, Y)
                X = 105 - siz.Width / 2
                Y = (PTop + 240) - (siz.Height / 2)
                g.DrawString(W, objFont, Brushes.Silver, X, Y)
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

        ' The page number is drawn at 10.5 point.
        fontSize = 10.5F
        objFont.Dispose()
        objFont = New Font(InsatuFont, fontSize, FontStyle.Regular)
        If Checkページ印刷.Checked = True Then
            ' For print jobs 31, 32 and 33 with their matching boxes ticked, the number jumps
            ' forward to a page recorded in PageKiroku when that is larger than the current count,
            ' and PrintMaisu is moved up to it.
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu Then
                W = "- " & PageKiroku(1)
                PrintMaisu = PageKiroku(1)
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
                ' & binds looser than +, so the sum is worked out first: PageKiroku(30) = 4 prints
                ' "- 5".
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 33 And Check性能平面図.Checked = True And PageKiroku(9) > 0 And PageKiroku(9) > PrintMaisu Then
                W = "- " & PageKiroku(9)
                PrintMaisu = PageKiroku(9)
            ElseIf Check表紙.Checked = True Then
                W = "- " & PrintMaisu
            ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                W = "- " & PrintMaisu
            Else
                ' Otherwise the count is offset by the start number minus one: PrintMaisu 3 with
                ' start 10 prints "- 12".
                W = "- " & (PrintMaisu + Fix(Val(Text印刷開始番号.Text))) - 1
            End If
            ' Incremented after use, so the next call gets the next page number.
            PrintMaisu = PrintMaisu + 1
            ' Centred layout adds a closing dash and centres the text on PLeft + 90 mm at scale 1
            ' or PLeft + 180 mm at other scales, with its bottom edge at PTop + 275.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                siz = g.MeasureString(W, objFont, 1000, sf)
                If HeimenBairitu = 1 Then
                    X = (PLeft + 90) - (siz.Width / 2)
                Else
                    X = (PLeft + 180) - (siz.Width / 2)
                End If
                Y = (PTop + 275) - siz.Height
                g.DrawString(W, objFont, Brushes.Black, X, Y)
            Else
                ' Otherwise the number is right-aligned to PLeft + 175 mm at scale 1 or PLeft +
                ' 385 mm at other scales, with its top at PTop - 10.
                siz = g.MeasureString(W, objFont, 1000, sf)
                If HeimenBairitu = 1 Then
                    X = (PLeft + 175) - siz.Width
                Else
                    X = (PLeft + 385) - siz.Width
                End If
                Y = PTop - 10
                g.DrawString(W, objFont, Brushes.Black, X, Y)
            End If
        End If
        ' Releases the GDI objects made for this page; the pen and solid brush are created and
        ' disposed without being used, since all drawing goes through the stock brushes.
        objFont.Dispose()
        myPen.Dispose()
        myBrush.Dispose()
        sf.Dispose()
        ' Keeps normal flow from falling into the reset block, which is reached only through the
        ' jump at the start.
        Exit Sub
PASSWORDCHK0:
        ' Reset block: clears the ten PrintkakuninChk fields and Siyoban5, then returns to the
        ' drawing code.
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
        GoTo PASSWORDCHK0Back
    End Sub
End Class
