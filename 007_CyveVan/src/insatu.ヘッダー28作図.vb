' Draws the fixed header of a printed page onto the Graphics it is given and decides whether a
' large silver watermark covers the page. It sets millimetre units and margins from the printer
' offsets, then prints a date and version line, an item line and optional qualification and name
' lines. It then sets the shared PTypeChk value by one of two routes. If a helper executable sits
' in the startup folder, it reads a work file and looks for a matching running process. Otherwise
' it reads values from the user registry and calls a PasswordCHK method. Unless PTypeChk passes a
' fixed test, the watermark is drawn and the PrintkakuninChk fields and Siyoban5 are set; the page
' number is always handled last.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes its whole layout from form-level state (PrOffsetX/Y, HeimenBairitu, Komoku,
    ''' PrintMaisu, the check boxes) and writes back PLeft, PTop, W, PTypeChk, PrintMaisu, Siyoban5
    ''' and the ten PrintkakuninChk fields, so it must run once per printed page, before anything
    ''' that reads those fields for that page.
    ''' </summary>
    Private Sub ヘッダー28作図(ByVal g As System.Drawing.Graphics)
        Dim myPen As New System.Drawing.Pen( _
System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New SolidBrush( _
            System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))

        Dim myFontSize As Single = 9
        Dim myFont As New System.Drawing.Font( _
            InsatuFont, myFontSize, System.Drawing. _
            FontStyle.Regular)
        Dim hC As System.Diagnostics.Process
        Dim x, y As Single
        Dim sf As New StringFormat   '
        Dim size As SizeF
        Dim PCheitai As String
        Dim PCHzuduke As Date
        Dim byteSrc As Byte()
        Dim registryKey As Microsoft.Win32.RegistryKey

        ' These ten fields and Siyoban5 are cleared first and keep these values only when control
        ' reaches Goout without drawing the watermark; every watermark branch below overwrites
        ' them with the same fixed numbers and the watermark text.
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

        '=============
        g.PageUnit = GraphicsUnit.Millimeter

        '    ------壁基準点調整-------

        If PrOffsetX <= 5 Then
            ' All coordinates from here on are millimetres, because PageUnit was just set. For
            ' offsets up to 5 the margin shrinks by the offset, e.g. PrOffsetX 3 gives PLeft 17
            ' and PrOffsetY 4 gives PTop 11; at exactly 5 both formulas meet the fixed 15 and 10
            ' used for larger offsets.
            PLeft = 20 - PrOffsetX   '左基準
        Else
            PLeft = 15
        End If

        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY    '上
        Else
            PTop = 10
        End If

        If Check頁印刷中央下.Checked = True Then
            ' A centred bottom page number moves the whole layout 4 mm to the left.
            PLeft = PLeft - 4
        End If

        ' Val returns 0 for an empty or non-numeric string, so the date prefix is added only when
        ' DATEprint starts with a non-zero number.
        If Val(DATEprint) = 0 Then
            W = "/壁Check５ " & VERSION & "/"
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If
        '***************
        myFontSize = 8
        ' Each font replacement disposes the previous Font first, because a Font holds an
        ' unmanaged GDI handle; the same pattern recurs before every resize below.
        myFont.Dispose()
        myFont = New System.Drawing.Font( _
            InsatuFont, myFontSize, System.Drawing. _
            FontStyle.Regular)
        ' Every header line is placed 5 mm lower when HeimenBairitu equals 1.4 (here PTop-5
        ' instead of PTop-10). Lines are spaced 3 mm apart, so the four possible lines sit at -10,
        ' -7, -4 and -1 relative to PTop, or -5, -2, +1 and +4 at scale 1.4.
        If HeimenBairitu = 1.4 Then
            g.DrawString(W, myFont, System.Drawing.Brushes.Black, PLeft, PTop - 5)
        Else
            g.DrawString(W, myFont, System.Drawing.Brushes.Black, PLeft, PTop - 10)
        End If
        ' -------壁量計算------------21.12.14
        W = Komoku(0)
        If HeimenBairitu = 1.4 Then
            g.DrawString(W, myFont, System.Drawing.Brushes.Black, PLeft, PTop - 2)
        Else
            g.DrawString(W, myFont, System.Drawing.Brushes.Black, PLeft, PTop - 7)
        End If

        ' The name line moves up into the qualification slot when Komoku(7) is empty, so there is
        ' no blank gap between the item line and the name.
        If SikakuNamePrint = 1 Then   '2018.6.10
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                If HeimenBairitu = 1.4 Then
                    g.DrawString(W, myFont, System.Drawing.Brushes.Black, PLeft, PTop + 1)
                Else
                    g.DrawString(W, myFont, System.Drawing.Brushes.Black, PLeft, PTop - 4)
                End If
            End If
            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                If Komoku(7) <> "" Then
                    If HeimenBairitu = 1.4 Then
                        g.DrawString(W, myFont, System.Drawing.Brushes.Black, PLeft, PTop + 4)
                    Else
                        g.DrawString(W, myFont, System.Drawing.Brushes.Black, PLeft, PTop - 1)
                    End If
                Else
                    If HeimenBairitu = 1.4 Then
                        g.DrawString(W, myFont, System.Drawing.Brushes.Black, PLeft, PTop + 1)
                    Else
                        g.DrawString(W, myFont, System.Drawing.Brushes.Black, PLeft, PTop - 4)
                    End If

                End If
            End If
        End If

        '2018.9.21'''''''''メイン用CCheck
        If PTypeChk <> 1 Then
            ' Only reached when PTypeChk is not already 1. Any one of the three executables in the
            ' startup folder selects the work-file route; when none exists the registry route
            ' below is used. Both routes leave PTypeChk at 1 unless a match sets one of the
            ' specific values.
            If (Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "") Or _
                (Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "") Or _
                (Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "") Then
                ' The work file is read as three lines in fixed order: a mode string, the USB
                ' identifier stored in USBID, and a date that LineInput's string is converted into
                ' for PCHzuduke.
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()   '2012.2.27
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    PCheitai = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    PCHzuduke = LineInput(fileNO)

                    FileClose(fileNO)

                    ' For each of the three mode strings the matching helper process is searched
                    ' for by name. If it is running and its date differs from Datechk by less than
                    ' one whole day in either direction, PTypeChk gets that mode's value;
                    ' otherwise Close is called. Either way the loop jumps to CkEnd, so the
                    ' fallback of 1 after the loop applies only when no such process is running.
                    If PCheitai = "一般壁量計算" Then
                        'すべてのプロセスを取得する
                        For Each hC In System.Diagnostics.Process.GetProcesses()
                            If hC.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff(DateInterval.Day, Datechk, PCHzuduke)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Close()
                                End If
                                GoTo CkEnd
                            End If
                        Next

                        PTypeChk = 1

                    ElseIf PCheitai = "一般壁量計算Pro" Then
                        'すべてのプロセスを取得する
                        For Each hC In System.Diagnostics.Process.GetProcesses()
                            If hC.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff(DateInterval.Day, Datechk, PCHzuduke)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Close()
                                End If
                                GoTo CkEnd
                            End If
                        Next

                        PTypeChk = 1

                    ElseIf PCheitai = "性能表示計算" Then
                        'すべてのプロセスを取得する
                        For Each hC In System.Diagnostics.Process.GetProcesses()
                            If hC.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff(DateInterval.Day, Datechk, PCHzuduke)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Close()
                                End If
                                GoTo CkEnd
                            End If
                        Next

                        PTypeChk = 1

                    Else
                        ' An unrecognised mode string and a missing work file both end with
                        ' PTypeChk = 1.
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If

            Else
                ' The setting named by RG1REED, RG2REED and RG3REED is read and Base64-decoded to
                ' a UTF-8 string; an empty setting leads to Close before the decode.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Close()
                End If

                ' 文字列復号化   2021.12.12
                byteSrc = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(byteSrc)
                Time_PASSWORD1(0) = ""
                ' Time_PASSWORD1(0) is built from the middle two characters of each four-character
                ' setting Ktsc01 to Ktsc04, e.g. "a12b" contributes "12". A setting of any other
                ' length contributes nothing, so the result is 0 to 8 characters long.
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
                Time_PASSWORD1(3) = "" '2021.12.09
                ' OpenSubKey returns Nothing when the key is absent, in which case
                ' Time_PASSWORD1(3) and Time_PASSWORD1(2) stay empty. Otherwise (3) is built from
                ' ProNo01 to ProNo04 by the same two-character rule, and (2) joins ProNo08,
                ' ProNo09 and ProNo10 with hyphens, e.g. "A-B-C".
                registryKey = Microsoft.Win32.Registry.CurrentUser
                registryKey = registryKey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                ' メイン用のkeyが存在していない場合
                If (registryKey Is Nothing) Then '2021.02.09

                Else
                    'レジストリからのデータの取り出し:
                    W = registryKey.GetValue("ProNo01") ' 取得
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = registryKey.GetValue("ProNo02") ' 取得
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = registryKey.GetValue("ProNo03") ' 取得
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = registryKey.GetValue("ProNo04") ' 取得
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    Time_PASSWORD1(2) = registryKey.GetValue("ProNo08")
                    W = registryKey.GetValue("ProNo09") '  W09保存
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = registryKey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                '２０１２．１．２３
                PTypeChk = 1
                ' PTypeChk was reset to 1 just above, so after this line it differs from 1 only if
                ' PasswordCHK34 changed it; that method is called only when the decoded value is
                ' not empty.
                If PASSWORD1 <> "" Then

                    PasswordCHK34()
                End If
            End If
        End If
' Every work-file outcome jumps here or falls through to here with PTypeChk settled.
CkEnd:      '2012.2.22
        '=========================

        If HeimenBairitu = 1.4 Then
            ' In VB, And binds tighter than Or, so this reads as 3780268 Or 1681963370 Or (one of
            ' the four other values And both Tokyu flags equal 1). PTypeChk 3780268 passes
            ' whatever the flags are, but 2789100 with TaiSinTokyu 0 fails. The same test guards
            ' each later skip of the watermark.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or _
                (PTypeChk = 2789100 Or PTypeChk = 2789200 Or _
                 PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                (TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                ' At scale 1.4 a passing value is checked again by the same two routes, this time
                ' jumping to CkEnd2 and calling PasswordCHK35, so a stale PTypeChk from an earlier
                ' page cannot skip the watermark on its own.
                If (Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "") Or _
                    (Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "") Or _
                    (Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "") Then
                    If Dir(TempPath & "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        PCheitai = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        PCHzuduke = LineInput(fileNO)

                        FileClose(fileNO)

                        If PCheitai = "一般壁量計算" Then
                            'すべてのプロセスを取得する
                            For Each hC In System.Diagnostics.Process.GetProcesses()
                                If hC.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff(DateInterval.Day, Datechk, PCHzuduke)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        Close()
                                    End If
                                    GoTo CkEnd2
                                End If
                            Next

                            PTypeChk = 1

                        ElseIf PCheitai = "一般壁量計算Pro" Then
                            'すべてのプロセスを取得する
                            For Each hC In System.Diagnostics.Process.GetProcesses()
                                If hC.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff(DateInterval.Day, Datechk, PCHzuduke)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Close()
                                    End If
                                    GoTo CkEnd2
                                End If
                            Next

                            PTypeChk = 1

                        ElseIf PCheitai = "性能表示計算" Then
                            'すべてのプロセスを取得する
                            For Each hC In System.Diagnostics.Process.GetProcesses()
                                If hC.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff(DateInterval.Day, Datechk, PCHzuduke)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Close()
                                    End If
                                    GoTo CkEnd2
                                End If
                            Next

                            PTypeChk = 1

                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If

                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Close()
                    End If

                    ' 文字列復号化
                    byteSrc = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(byteSrc)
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
                    registryKey = Microsoft.Win32.Registry.CurrentUser
                    registryKey = registryKey.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    ' メイン用のkeyが存在していない場合
                    If (registryKey Is Nothing) Then

                    Else
                        'レジストリからのデータの取り出し:
                        W = registryKey.GetValue("ProNo01") ' 取得
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = registryKey.GetValue("ProNo02") ' 取得
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = registryKey.GetValue("ProNo03") ' 取得
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = registryKey.GetValue("ProNo04") ' 取得
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = registryKey.GetValue("ProNo08")
                        W = registryKey.GetValue("ProNo09") '  W09保存
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = registryKey.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then

                        PasswordCHK35()
                    End If
                End If
CkEnd2:
                ' Only a value that still passes after the recheck skips the watermark; anything
                ' else falls into the drawing below.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or _
                    (PTypeChk = 2789100 Or PTypeChk = 2789200 Or _
                     PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                    (TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                    GoTo Goout
                End If

                ' The watermark is 72 pt bold, measured once and centred horizontally on 105 mm
                ' (210 \ 2). For example, a measured width of 60 mm gives x = 75. Five copies are
                ' centred vertically at PTop+40, +90, +140, +190 and +240, which puts them 50 mm
                ' apart.
                myFontSize = 72
                myFont.Dispose()
                myFont = New System.Drawing.Font("ＭＳ ゴシック", myFontSize, FontStyle.Bold)
                W = "体験版"
                size = g.MeasureString(W, myFont, 5000, sf)
                x = (210 \ 2) - (size.Width / 2)  ' 文字列の左上のX座標
                y = PTop + 40 - (size.Height / 2) ' 文字列の左上のY座標

                g.DrawString(W, myFont, System.Drawing.Brushes.Silver, x, y)

                x = (210 \ 2) - (size.Width / 2)      ' 文字列の左上のX座標
                y = PTop + 90 - (size.Height / 2)     ' 文字列の左上のY座標

                g.DrawString(W, myFont, System.Drawing.Brushes.Silver, x, y)
                ' Siyoban5 keeps the watermark text, so after this method it is non-empty exactly
                ' when a watermark was drawn.
                Siyoban5 = W
                x = (210 \ 2) - (size.Width / 2)      ' 文字列の左上のX座標
                y = PTop + 140 - (size.Height / 2)     ' 文字列の左上のY座標

                g.DrawString(W, myFont, System.Drawing.Brushes.Silver, x, y)

                x = (210 \ 2) - (size.Width / 2)      ' 文字列の左上のX座標
                y = PTop + 190 - (size.Height / 2)     ' 文字列の左上のY座標

                g.DrawString(W, myFont, System.Drawing.Brushes.Silver, x, y)
                x = (210 \ 2) - (size.Width / 2)      ' 文字列の左上のX座標
                y = PTop + 240 - (size.Height / 2)     ' 文字列の左上のY座標

                g.DrawString(W, myFont, System.Drawing.Brushes.Silver, x, y)

                '''''''''''''''''PrintKaku
                PrintkakuninChk5 = 12
                ' These fixed values are set whenever a watermark is drawn, unlike the zeros left
                ' by the skip path; each watermark branch sets the same ten numbers.
                PrintkakuninChk3 = 47
                PrintkakuninChk6 = 63
                PrintkakuninChk4 = 88
                PrintkakuninChk9 = 42
                PrintkakuninChk0 = 64
                PrintkakuninChk2 = 35
                PrintkakuninChk7 = 57
                PrintkakuninChk8 = 19
                PrintkakuninChk1 = 98

            Else
                ' At scale 1.4, a PTypeChk that fails the first test draws the text twice per row,
                ' centred on 205 mm (410 \ 2), at the same five heights, with no recheck.
                myFontSize = 72
                myFont.Dispose()
                myFont = New System.Drawing.Font("ＭＳ ゴシック", myFontSize, FontStyle.Bold)
                W = "体験版　　　体験版"
                size = g.MeasureString(W, myFont, 5000, sf)
                x = (410 \ 2) - (size.Width / 2)      ' 文字列の左上のX座標
                y = PTop + 40 - (size.Height / 2)     ' 文字列の左上のY座標

                g.DrawString(W, myFont, System.Drawing.Brushes.Silver, x, y)
                x = (410 \ 2) - (size.Width / 2)      ' 文字列の左上のX座標
                y = PTop + 90 - (size.Height / 2)     ' 文字列の左上のY座標

                g.DrawString(W, myFont, System.Drawing.Brushes.Silver, x, y)
                x = (410 \ 2) - (size.Width / 2)      ' 文字列の左上のX座標
                y = PTop + 140 - (size.Height / 2)     ' 文字列の左上のY座標

                g.DrawString(W, myFont, System.Drawing.Brushes.Silver, x, y)

                x = (410 \ 2) - (size.Width / 2)      ' 文字列の左上のX座標
                y = PTop + 190 - (size.Height / 2)     ' 文字列の左上のY座標

                g.DrawString(W, myFont, System.Drawing.Brushes.Silver, x, y)
                Siyoban5 = W

                x = (410 \ 2) - (size.Width / 2)      ' 文字列の左上のX座標
                y = PTop + 240 - (size.Height / 2)     ' 文字列の左上のY座標

                g.DrawString(W, myFont, System.Drawing.Brushes.Silver, x, y)
                '''''''''''''''''PrintKaku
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

        ElseIf PTypeChk = 3780268 Or PTypeChk = 1681963370 Or _
            (PTypeChk = 2789100 Or PTypeChk = 2789200 Or _
             PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
            (TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
            ' At scales other than 1.4 a passing value gets the same recheck, here jumping to
            ' CkEnd3 and calling PasswordCHK36.
            If (Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "") Or _
                (Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "") Or _
                (Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "") Then
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    PCheitai = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    PCHzuduke = LineInput(fileNO)

                    FileClose(fileNO)

                    If PCheitai = "一般壁量計算" Then
                        'すべてのプロセスを取得する
                        For Each hC In System.Diagnostics.Process.GetProcesses()
                            If hC.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff(DateInterval.Day, Datechk, PCHzuduke)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Close()
                                End If
                                GoTo CkEnd3
                            End If
                        Next

                        PTypeChk = 1

                    ElseIf PCheitai = "一般壁量計算Pro" Then
                        'すべてのプロセスを取得する
                        For Each hC In System.Diagnostics.Process.GetProcesses()
                            If hC.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff(DateInterval.Day, Datechk, PCHzuduke)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Close()
                                End If
                                GoTo CkEnd3
                            End If
                        Next

                        PTypeChk = 1

                    ElseIf PCheitai = "性能表示計算" Then
                        'すべてのプロセスを取得する
                        For Each hC In System.Diagnostics.Process.GetProcesses()
                            If hC.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff(DateInterval.Day, Datechk, PCHzuduke)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Close()
                                End If
                                GoTo CkEnd3
                            End If
                        Next

                        PTypeChk = 1

                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If

            Else
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Close()
                End If

                ' 文字列復号化
                byteSrc = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(byteSrc)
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
                registryKey = Microsoft.Win32.Registry.CurrentUser
                registryKey = registryKey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                ' メイン用のkeyが存在していない場合
                If (registryKey Is Nothing) Then

                Else
                    'レジストリからのデータの取り出し:
                    W = registryKey.GetValue("ProNo01") ' 取得
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = registryKey.GetValue("ProNo02") ' 取得
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = registryKey.GetValue("ProNo03") ' 取得
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = registryKey.GetValue("ProNo04") ' 取得
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    Time_PASSWORD1(2) = registryKey.GetValue("ProNo08")
                    W = registryKey.GetValue("ProNo09") '  W09保存
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = registryKey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                PTypeChk = 1
                If PASSWORD1 <> "" Then

                    PasswordCHK36()
                End If
            End If
CkEnd3:
            ' This is the same test as at the start of the branch; a pass skips straight to Goout
            ' and a failure draws the single-width watermark below.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or _
                (PTypeChk = 2789100 Or PTypeChk = 2789200 Or _
                 PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                (TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                GoTo Goout
            End If

            ' This layout is the same as the single-width scale-1.4 watermark: five copies centred
            ' on 105 mm at PTop+40 to +240.
            myFontSize = 72
            myFont.Dispose()
            myFont = New System.Drawing.Font("ＭＳ ゴシック", myFontSize, FontStyle.Bold)
            W = "体験版"
            size = g.MeasureString(W, myFont, 5000, sf)
            x = (210 \ 2) - (size.Width / 2)  ' 文字列の左上のX座標
            y = PTop + 40 - (size.Height / 2) ' 文字列の左上のY座標

            g.DrawString(W, myFont, System.Drawing.Brushes.Silver, x, y)
            Siyoban5 = W

            x = (210 \ 2) - (size.Width / 2)      ' 文字列の左上のX座標
            y = PTop + 90 - (size.Height / 2)     ' 文字列の左上のY座標

            g.DrawString(W, myFont, System.Drawing.Brushes.Silver, x, y)
            x = (210 \ 2) - (size.Width / 2)      ' 文字列の左上のX座標
            y = PTop + 140 - (size.Height / 2)     ' 文字列の左上のY座標

            g.DrawString(W, myFont, System.Drawing.Brushes.Silver, x, y)

            x = (210 \ 2) - (size.Width / 2)      ' 文字列の左上のX座標
            y = PTop + 190 - (size.Height / 2)     ' 文字列の左上のY座標

            g.DrawString(W, myFont, System.Drawing.Brushes.Silver, x, y)
            x = (210 \ 2) - (size.Width / 2)      ' 文字列の左上のX座標
            y = PTop + 240 - (size.Height / 2)     ' 文字列の左上のY座標

            g.DrawString(W, myFont, System.Drawing.Brushes.Silver, x, y)

            '''''''''''''''''PrintKaku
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

        Else
            ' At scales other than 1.4 a value that fails the first test is watermarked directly,
            ' without the recheck.
            myFontSize = 72
            myFont.Dispose()
            myFont = New System.Drawing.Font("ＭＳ ゴシック", myFontSize, FontStyle.Bold)
            W = "体験版"
            size = g.MeasureString(W, myFont, 5000, sf)
            x = (210 \ 2) - (size.Width / 2)  ' 文字列の左上のX座標
            y = PTop + 40 - (size.Height / 2) ' 文字列の左上のY座標

            g.DrawString(W, myFont, System.Drawing.Brushes.Silver, x, y)

            x = (210 \ 2) - (size.Width / 2)      ' 文字列の左上のX座標
            y = PTop + 90 - (size.Height / 2)     ' 文字列の左上のY座標

            g.DrawString(W, myFont, System.Drawing.Brushes.Silver, x, y)
            x = (210 \ 2) - (size.Width / 2)      ' 文字列の左上のX座標
            y = PTop + 140 - (size.Height / 2)     ' 文字列の左上のY座標

            g.DrawString(W, myFont, System.Drawing.Brushes.Silver, x, y)
            Siyoban5 = W

            x = (210 \ 2) - (size.Width / 2)      ' 文字列の左上のX座標
            y = PTop + 190 - (size.Height / 2)     ' 文字列の左上のY座標

            g.DrawString(W, myFont, System.Drawing.Brushes.Silver, x, y)
            x = (210 \ 2) - (size.Width / 2)      ' 文字列の左上のX座標
            y = PTop + 240 - (size.Height / 2)     ' 文字列の左上のY座標

            g.DrawString(W, myFont, System.Drawing.Brushes.Silver, x, y)

            '''''''''''''''''PrintKaku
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

' Reached by the skip jumps or by falling through after any watermark, so the page number is drawn
' on every page either way.
Goout:

        myFontSize = 10.5

        myFont.Dispose()
        myFont = New System.Drawing.Font( _
            InsatuFont, myFontSize, System.Drawing. _
            FontStyle.Regular)
        ' Page numbers are optional. For INSATUNO 31, 32 and 33 with the matching boxes ticked, a
        ' PageKiroku entry larger than PrintMaisu is printed and also becomes PrintMaisu, so
        ' numbering jumps forward to it. For example, PageKiroku(1) = 4 with PrintMaisu 2 prints
        ' "- 4", and the increment below leaves 5.
        If Checkページ印刷.Checked Then
            If (INSATUNO = 31) And (Check平面図.Checked) And _
                            PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu Then
                W = "- " & PageKiroku(1)
                PrintMaisu = PageKiroku(1)
            ElseIf (INSATUNO = 32) And (Check金物一覧表.Checked) And (Check平面図金物.Checked) And _
                (PageKiroku(30) + 1) > 0 And (PageKiroku(30) + 1) > PrintMaisu Then
                W = "- " & (PageKiroku(30) + 1)
                PrintMaisu = PageKiroku(30) + 1
            ElseIf (INSATUNO = 32) And (Not Check金物一覧表.Checked) And (Check平面図金物.Checked) And _
                (PageKiroku(30) + 1 > 0) And (PageKiroku(30) + 1) > PrintMaisu Then
                W = "- " & (PageKiroku(30) + 1)
                PrintMaisu = PageKiroku(30) + 1
            ElseIf (INSATUNO = 33) And (Check性能平面図.Checked) And _
                (PageKiroku(9) > 0) And PageKiroku(9) > PrintMaisu Then
                W = "- " & PageKiroku(9)
                PrintMaisu = PageKiroku(9)
            ElseIf Check表紙.Checked Then
                W = "- " & PrintMaisu
            Else
                ' The start number offsets the running count. For example, a start of 5 with
                ' PrintMaisu 1 prints "- 5". A start that is zero, negative or non-numeric (Val
                ' gives 0) prints PrintMaisu as it is; Fix drops any fraction, so 2.7 counts as 2.
                If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                    W = "- " & PrintMaisu
                Else
                    W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
                End If
            End If

            ' The count advances after every numbered page, including pages that took a PageKiroku
            ' value.
            PrintMaisu = PrintMaisu + 1
            ' The centred style appends " -" to give "- n -" and centres it on PLeft+90 at scale
            ' 1, or PLeft+180 otherwise. Subtracting the text height puts its bottom edge at
            ' PTop+275.
            If Check頁印刷中央下.Checked = True Then

                W = W & " -"
                size = g.MeasureString(W, myFont, 1000, sf)
                If HeimenBairitu = 1 Then  ' 2020.12.19
                    x = PLeft + 90 - (size.Width / 2)  ' 文字列の左上のX座標
                Else
                    x = PLeft + 180 - (size.Width / 2)  ' 文字列の左上のX座標
                End If
                y = PTop + 275 - size.Height
                g.DrawString(W, myFont, System.Drawing.Brushes.Black, x, y)
            Else
                ' Without centring, the number is right-aligned so its right edge sits at
                ' PLeft+175 at scale 1 or PLeft+385 otherwise, on the same row as the first header
                ' line at PTop-10.
                size = g.MeasureString(W, myFont, 1000, sf)
                If HeimenBairitu = 1 Then  ' 2020.12.19
                    x = PLeft + 175 - size.Width
                Else
                    x = PLeft + 385 - size.Width
                End If

                y = PTop - 10
                g.DrawString(W, myFont, System.Drawing.Brushes.Black, x, y)

            End If
        End If

        ' The font disposed here is whichever one was created last, after the resizes above; the
        ' pen and brush are the ones created at the start of the method.
        myFont.Dispose()
        myPen.Dispose()
        myBrush.Dispose()
    End Sub
End Class
