Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the page header for one printed page onto g: the version line, the first Komoku entry
    ''' and optional qualification and name lines. It then works out the licence state held in
    ''' PTypeChk and, when that state is not one of the accepted values, overlays the silver
    ''' trial-version watermark text. Last it prints the running page number and advances
    ''' PrintMaisu. Control first jumps to the block at the end, which resets the check fields, and
    ''' then comes back to HL32. Coordinates are in millimetres once PageUnit is set, and font sizes
    ''' stay in points.
    ''' </summary>
    Private Sub ヘッダー30作図(ByVal g As System.Drawing.Graphics)
        '共通
        Dim flpln As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))) '壁太
        Dim flbrush As System.Drawing.SolidBrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))   '文字入出用黒

        Dim fnt As System.Drawing.Font 'フォント
        Dim fntsize As Single   '文字入出用フォント 
        Dim Fujiline As System.Drawing.SizeF

        'プロセスを処理するため

        Dim USBIDBuf As String          ' ＵＳＢ対応中に使用する作業用
        Dim USBDateBuf As Date

        ' The 9-point font made here is only a placeholder: it is disposed and replaced by an
        ' 8-point font before any text is drawn.
        fntsize = 9
        fnt = New System.Drawing.Font(InsatuFont, fntsize, FontStyle.Regular)
        Dim px, py As Single


        ' This default StringFormat is shared by every MeasureString call below, so the watermark
        ' and the page number are measured with the same layout rules.
        Dim fmt As New StringFormat                     ' 追加2011.11.26

        'テストコード
        GoTo HL31
' Control reaches this point only from the GoTo at the end of the method, after the
' PrintkakuninChk fields and Siyoban5 have been cleared, so every header starts from that reset
' state.
HL32:
        'テストコード

        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter

        ' The left margin makes up for the printer's hard offset only while that offset is small.
        ' For example, PrOffsetX = 3 gives PLeft = 17, while any offset over 5 (say 8) falls back
        ' to a fixed 15.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        ' The top margin uses the same rule with a base of 15. For example, PrOffsetY = 2 gives
        ' PTop = 13, and any offset over 5 gives 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        ' When the page number is centred at the bottom, the whole header is moved 4 mm further
        ' left. With PrOffsetX = 3 this makes PLeft 13 instead of 17.
        If Check頁印刷中央下.Checked Then
            PLeft = PLeft - 4
        End If

        '１ページ目
        If Val(DATEprint) = 0 Then                  '文字２
            ' Val returns 0 for an empty DATEprint or for one that does not start with a number,
            ' so in that case the version line is printed without the date prefix.
            W = "/壁Check５ " & VERSION & "/"
        Else
            ' A non-zero DATEprint is put in front of the version text, separated by two spaces.
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If
        ' All header text lines below share this 8-point font, and it is released once the name
        ' block is done.
        fntsize = 8
        fnt.Dispose()
        fnt = New System.Drawing.Font(InsatuFont, fntsize, FontStyle.Regular)
        px = PLeft
        ' The header lines sit 5 mm higher up the page (PTop - 10 instead of PTop - 5) unless
        ' HeimenBairitu is exactly 1.4. For example, with PTop = 13 the version line is drawn at y
        ' = 8 at scale 1.4 and at y = 3 otherwise.
        If HeimenBairitu = 1.4 Then
            py = PTop - 5
        Else
            py = PTop - 10
        End If
        g.DrawString(W, fnt, System.Drawing.Brushes.Black, px, py)
        ' The first Komoku entry goes on the second header line, 3 mm below the version line in
        ' either layout.
        W = Komoku(0)                               '文字入出力

        px = PLeft
        If HeimenBairitu = 1.4 Then
            py = PTop - 2
        Else
            py = PTop - 7
        End If
        g.DrawString(W, fnt, System.Drawing.Brushes.Black, px, py)


        ' The qualification and name lines are printed only when SikakuNamePrint is 1. Each line
        ' is skipped when its Komoku entry is empty.
        If SikakuNamePrint = 1 Then

            ' The qualification line takes the next 3 mm slot under the Komoku(0) line.
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)                               '文字入出力
                px = PLeft
                If HeimenBairitu = 1.4 Then
                    py = PTop + 1
                Else
                    py = PTop - 4
                End If
                g.DrawString(W, fnt, System.Drawing.Brushes.Black, px, py)

            End If
            If Komoku(4) <> "" Then

                W = "氏名：" & Komoku(4)                   '文字入出力

                ' The name line moves down one more 3 mm slot when a qualification line was
                ' printed. Otherwise it takes the qualification's slot, so no blank gap is left.
                If Komoku(7) <> "" Then
                    If HeimenBairitu = 1.4 Then
                        py = PTop + 4
                    Else
                        py = PTop - 1
                    End If
                Else
                    If HeimenBairitu = 1.4 Then
                        py = PTop + 1
                    Else
                        py = PTop - 4
                    End If
                End If
                px = PLeft
                g.DrawString(W, fnt, System.Drawing.Brushes.Black, px, py)
            End If


        End If                                             '文字入出力 2016.10.6
        ' The header font is released here; the watermark branches below create their own 72-point
        ' font in fnt.
        fnt.Dispose()


        '*************************************************************************************
        '    プロセスを確認する                       2010 2/18   Ka5cwからKa5Pcwで判断,
        '*************************************************************************************
        If PTypeChk <> 1 Then                   'Add.2010.8.23=初期値をいれておく

            ' This block runs only when PTypeChk is not already 1. If any of the three helper
            ' executables is in the start-up folder, the state comes from the work file; otherwise
            ' it comes from the stored password.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then   'Add2016.2.3

                ' Without the work file in TempPath, the state simply falls back to 1.
                If Dir(TempPath & "ka5work.DAT") <> "" Then 'hsp自動取り込み変更 2012.10.5

                    'ファイルオープン 2012.10.5
                    fileNO = FreeFile()
                    ' The work file is read as exactly three lines: a label that selects the
                    ' branch below, the value stored into USBID, and a date that is converted
                    ' implicitly to a Date.
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    'タイトル
                    USBIDBuf = LineInput(fileNO)                        '使わないUSBを取り込む
                    USBID = LineInput(fileNO)
                    USBDateBuf = LineInput(fileNO)
                    FileClose(fileNO)
                    ' Each accepted label is paired with one helper process name and one PTypeChk
                    ' value. Any other label leaves PTypeChk at 1.
                    If USBIDBuf = "一般壁量計算" Then                                 'add 2012.10.5
                        Dim items As System.Diagnostics.Process
                        ' Every running process is scanned. The first one with the matching name
                        ' decides the outcome, and the GoTo then skips the fallback assignment of
                        ' 1 that follows the loop.
                        For Each items In System.Diagnostics.Process.GetProcesses
                            If items.ProcessName = "Ka5HspCk1" Then
                                ' The date read from the file must differ from Datechk by less
                                ' than one day as counted by DateDiff with the "d" interval. If it
                                ' does not, Close is called on the form.
                                If Math.Abs(DateDiff("d", Datechk, USBDateBuf)) < 1 Then       '使用期間チェック 
                                    PTypeChk = 2789100
                                Else
                                    Close()
                                End If
                                GoTo HL1
                            End If
                        Next
                        ' This line is reached only when no running process had the matching name.
                        PTypeChk = 1
HL1:

                    ElseIf USBIDBuf = "一般壁量計算Pro" Then                          'Add2016.2.3
                        Dim items As System.Diagnostics.Process
                        For Each items In System.Diagnostics.Process.GetProcesses
                            If items.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, USBDateBuf)) < 1 Then       '使用期間チェック 
                                    PTypeChk = 2789200
                                Else
                                    Close()
                                End If
                                GoTo HL2
                            End If
                        Next
                        PTypeChk = 1
HL2:

                    ElseIf USBIDBuf = "性能表示計算" Then
                        Dim items As System.Diagnostics.Process
                        For Each items In System.Diagnostics.Process.GetProcesses
                            If items.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, USBDateBuf)) < 1 Then       '使用期間チェック 
                                    PTypeChk = 3780268
                                Else
                                    Close()
                                End If
                                GoTo HL3
                            End If
                        Next
                        PTypeChk = 1
HL3:

                    Else
                        'USBはさしているが以前使用していないUSB かデフォルト
                        PTypeChk = 1
                    End If
                Else
                    ' The work file is missing, so the state falls back to 1.
                    PTypeChk = 1
                End If
            Else
                'パスワードチェック ２０１１. ２.２２
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                'パスワードのデコード処理
                If PASSWORD1 = "" Then Close()
                'パスワードの取り出し
                Dim DecString1() As Byte = System.Convert.FromBase64String(PASSWORD1)
                ' The stored setting is Base64 text; it is turned back into a UTF-8 string before
                ' the later check.
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(DecString1)
                '*************************************************
                'Add 2012 5/18 追加　【製品名１】があればそれをパスに
                Time_PASSWORD1(0) = ""
                ' Each of the four settings adds only its 2nd and 3rd characters to
                ' Time_PASSWORD1(0), and only when the value is exactly four characters long. For
                ' example, "x12y" adds "12", while a three- or five-character value adds nothing.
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
                '*************************************************
                'Add 2012 11/13 追加　【製品名１】があればそれをパスに
                Time_PASSWORD1(3) = ""
                ' Time_PASSWORD1(3) is built from ProNo01 to ProNo04 under the current user's
                ' registry key, using the same four-character 2nd-and-3rd-character rule.
                Dim rk2018 As Microsoft.Win32.RegistryKey
                ' レジストリキーのオープン（参照用）
                rk2018 = Microsoft.Win32.Registry.CurrentUser
                ' OpenSubKey returns Nothing when the key is absent. In that case
                ' Time_PASSWORD1(3) and Time_PASSWORD1(2) keep the empty strings set just before.
                rk2018 = rk2018.OpenSubKey(abhKbPw)
                ' Time_PASSWORD1(2) is cleared only after the key is opened, while index 3 was
                ' cleared before it; both are empty if the key is missing.
                Time_PASSWORD1(2) = ""
                If rk2018 Is Nothing Then
                Else
                    W = CStr(rk2018.GetValue("ProNo01"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = CStr(rk2018.GetValue("ProNo02"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(rk2018.GetValue("ProNo03"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(rk2018.GetValue("ProNo04"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens. CStr
                    ' turns a missing value into an empty string, so three missing values give
                    ' "--".
                    Time_PASSWORD1(2) = CStr(rk2018.GetValue("ProNo08"))
                    W = CStr(rk2018.GetValue("ProNo09"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = CStr(rk2018.GetValue("ProNo10"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                '*************************************************

                PTypeChk = 1
                ' PTypeChk was just set to 1, so unless PasswordCHK10 changes it, an empty decoded
                ' password leaves the state at 1.
                If PASSWORD1 <> "" Then PasswordCHK10()
            End If             '追加  2010 2 23
        End If

        ' The 1.4 scale and every other scale run the same licence logic. They differ only in how
        ' the watermark is laid out when the first test fails.
        If HeimenBairitu = 1.4 Then
            ' The state counts as accepted when PTypeChk is 3780268 or 1681963370, or when it is
            ' one of the other four listed values and both TaiSinTokyu and TaiHuTokyu are 1. Only
            ' an accepted state is checked a second time; any other state goes straight to the
            ' watermark.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1) Then

                ' This repeats the earlier work-file or password check, so the value found above
                ' must be confirmed again before the watermark can be left out.
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then   'Add2016.2.3

                    If Dir(TempPath & "ka5work.DAT") <> "" Then 'hsp自動取り込み変更 2012.10.5

                        'ファイルオープン 2012.10.5
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        'タイトル
                        USBIDBuf = LineInput(fileNO)                        '使わないUSBを取り込む
                        USBID = LineInput(fileNO)
                        USBDateBuf = LineInput(fileNO)
                        FileClose(fileNO)
                        If USBIDBuf = "一般壁量計算" Then                                 'add 2012.10.5
                            Dim items As System.Diagnostics.Process
                            For Each items In System.Diagnostics.Process.GetProcesses
                                If items.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, USBDateBuf)) < 1 Then       '使用期間チェック 
                                        PTypeChk = 2789100
                                    Else
                                        Close()
                                    End If
                                    GoTo HL4
                                End If
                            Next
                            PTypeChk = 1
HL4:

                        ElseIf USBIDBuf = "一般壁量計算Pro" Then                          'Add2016.2.3
                            Dim items As System.Diagnostics.Process
                            For Each items In System.Diagnostics.Process.GetProcesses
                                If items.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, USBDateBuf)) < 1 Then       '使用期間チェック 
                                        PTypeChk = 2789200
                                    Else
                                        Close()
                                    End If
                                    GoTo HL5
                                End If
                            Next
                            PTypeChk = 1
HL5:

                        ElseIf USBIDBuf = "性能表示計算" Then
                            Dim items As System.Diagnostics.Process
                            For Each items In System.Diagnostics.Process.GetProcesses
                                If items.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, USBDateBuf)) < 1 Then       '使用期間チェック 
                                        PTypeChk = 3780268
                                    Else
                                        Close()
                                    End If
                                    GoTo HL6
                                End If
                            Next
                            PTypeChk = 1
HL6:

                        Else
                            'USBはさしているが以前使用していないUSB かデフォルト
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    'パスワードチェック ２０１１. ２.２２
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    'パスワードのデコード処理
                    If PASSWORD1 = "" Then Close()
                    'パスワードの取り出し
                    Dim DecString1() As Byte = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(DecString1)
                    '*************************************************
                    'Add 2012 5/18 追加　【製品名１】があればそれをパスに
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
                    '*************************************************
                    'Add 2012 11/13 追加　【製品名１】があればそれをパスに
                    Time_PASSWORD1(3) = ""
                    Dim rk2018 As Microsoft.Win32.RegistryKey
                    ' レジストリキーのオープン（参照用）
                    rk2018 = Microsoft.Win32.Registry.CurrentUser
                    rk2018 = rk2018.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If rk2018 Is Nothing Then
                    Else
                        W = CStr(rk2018.GetValue("ProNo01"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = CStr(rk2018.GetValue("ProNo02"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = CStr(rk2018.GetValue("ProNo03"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = CStr(rk2018.GetValue("ProNo04"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = CStr(rk2018.GetValue("ProNo08"))
                        W = CStr(rk2018.GetValue("ProNo09"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = CStr(rk2018.GetValue("ProNo10"))

                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If
                    '*************************************************

                    PTypeChk = 1
                    ' On this path the password check is done by PasswordCHK11, not PasswordCHK10.
                    ' As before, PTypeChk stays 1 unless that call changes it.
                    If PASSWORD1 <> "" Then PasswordCHK11()
                End If             '追加  2010 2 23
                ' The same acceptance test is applied to the state after the second check. The
                ' watermark is drawn only when it fails.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                Else
                    ' The watermark uses a separate 72-point bold font. It is drawn in silver so
                    ' it shows behind the page content rather than hiding it.
                    fntsize = 72
                    fnt = New System.Drawing.Font("ＭＳ ゴシック", fntsize, FontStyle.Bold)
                    W = "体験版"
                    '２頁の画面枠
                    Fujiline = g.MeasureString(W, fnt, 5000, fmt)
                    px = Fujiline.Width
                    ' Each copy is centred horizontally on x = 105 mm. For example, text measured
                    ' 60 mm wide starts at 105 - 30 = 75.
                    px = 105 - (px / 2)
                    ' The copies are centred vertically at PTop + 40 and then every 50 mm down the
                    ' page. With PTop = 13 and a text height of 25, the first copy is drawn at y =
                    ' 53 - 12.5 = 40.5.
                    py = PTop + 40 - (Fujiline.Height / 2)
                    g.DrawString(W, fnt, System.Drawing.Brushes.Silver, px, py)

                    '３頁の画面枠
                    px = Fujiline.Width
                    px = 105 - (px / 2)
                    py = PTop + 40 + 50 - (Fujiline.Height / 2)
                    g.DrawString(W, fnt, System.Drawing.Brushes.Silver, px, py)
                    ' Siyoban5 receives the watermark text. It was cleared at the start of the
                    ' method, so it is non-empty only after a watermark has been drawn.
                    Siyoban5 = W

                    '４頁の画面枠
                    px = Fujiline.Width
                    px = 105 - (px / 2)
                    py = PTop + 40 + 100 - (Fujiline.Height / 2)
                    g.DrawString(W, fnt, System.Drawing.Brushes.Silver, px, py)

                    '５頁の画面枠
                    px = Fujiline.Width
                    px = 105 - (px / 2)
                    py = PTop + 40 + 150 - (Fujiline.Height / 2)
                    g.DrawString(W, fnt, System.Drawing.Brushes.Silver, px, py)

                    '６頁の画面枠
                    px = Fujiline.Width
                    px = 105 - (px / 2)
                    py = PTop + 40 + 150 + 50 - (Fujiline.Height / 2)
                    g.DrawString(W, fnt, System.Drawing.Brushes.Silver, px, py)
                    ' Every branch that draws a watermark stores this same fixed set into the ten
                    ' PrintkakuninChk fields. Those fields were zeroed at the start of the method,
                    ' so they hold these numbers only after a watermark has been drawn.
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

                ' At scale 1.4 a state that fails the first test gets a doubled watermark string
                ' instead of the single one.
                fntsize = 72
                fnt = New System.Drawing.Font("ＭＳ ゴシック", fntsize, FontStyle.Bold)
                W = "体験版　　　体験版"
                '２頁の画面枠
                Fujiline = g.MeasureString(W, fnt, 5000, fmt)                                ' 追加2011.11.26
                px = Fujiline.Width
                ' The doubled text is centred on x = 205 mm instead of 105. For example, a 190 mm
                ' wide measurement starts at 205 - 95 = 110.
                px = 105 + 100 - (px / 2)
                py = PTop + 40 - (Fujiline.Height / 2)
                g.DrawString(W, fnt, System.Drawing.Brushes.Silver, px, py)

                '３頁の画面枠
                px = Fujiline.Width
                px = 105 + 100 - (px / 2)
                py = PTop + 40 + 50 - (Fujiline.Height / 2)
                g.DrawString(W, fnt, System.Drawing.Brushes.Silver, px, py)

                '４頁の画面枠
                px = Fujiline.Width
                px = 105 + 100 - (px / 2)
                py = PTop + 40 + 100 - (Fujiline.Height / 2)
                g.DrawString(W, fnt, System.Drawing.Brushes.Silver, px, py)

                '５頁の画面枠
                px = Fujiline.Width
                px = 105 + 100 - (px / 2)
                py = PTop + 40 + 150 - (Fujiline.Height / 2)
                g.DrawString(W, fnt, System.Drawing.Brushes.Silver, px, py)

                '６頁の画面枠
                Siyoban5 = W

                px = Fujiline.Width
                px = 105 + 100 - (px / 2)
                py = PTop + 40 + 150 + 50 - (Fujiline.Height / 2)
                g.DrawString(W, fnt, System.Drawing.Brushes.Silver, px, py)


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
            ' The branch for every scale other than 1.4 mirrors the 1.4 branch, but the second
            ' password check goes through PasswordCHK12.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then   'Add2016.2.3
                    If Dir(TempPath & "ka5work.DAT") <> "" Then 'hsp自動取り込み変更 2012.10.5
                        'ファイルオープン 2012.10.5
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        'タイトル
                        USBIDBuf = LineInput(fileNO)                        '使わないUSBを取り込む
                        USBID = LineInput(fileNO)
                        USBDateBuf = LineInput(fileNO)
                        FileClose(fileNO)
                        If USBIDBuf = "一般壁量計算" Then                                 'add 2012.10.5
                            Dim items As System.Diagnostics.Process
                            For Each items In System.Diagnostics.Process.GetProcesses
                                If items.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, USBDateBuf)) < 1 Then       '使用期間チェック 
                                        PTypeChk = 2789100
                                    Else
                                        Close()
                                    End If
                                    GoTo HL7
                                End If
                            Next
                            PTypeChk = 1
HL7:
                        ElseIf USBIDBuf = "一般壁量計算Pro" Then                          'Add2016.2.3
                            Dim items As System.Diagnostics.Process
                            For Each items In System.Diagnostics.Process.GetProcesses
                                If items.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, USBDateBuf)) < 1 Then       '使用期間チェック 
                                        PTypeChk = 2789200
                                    Else
                                        Close()
                                    End If
                                    GoTo HL8
                                End If
                            Next
                            PTypeChk = 1
HL8:
                        ElseIf USBIDBuf = "性能表示計算" Then
                            Dim items As System.Diagnostics.Process
                            For Each items In System.Diagnostics.Process.GetProcesses
                                If items.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, USBDateBuf)) < 1 Then       '使用期間チェック 
                                        PTypeChk = 3780268
                                    Else
                                        Close()
                                    End If
                                    GoTo HL9
                                End If
                            Next
                            PTypeChk = 1
HL9:
                        Else
                            'USBはさしているが以前使用していないUSB かデフォルト
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    'パスワードチェック ２０１１. ２.２１
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    'パスワードのデコード処理
                    If PASSWORD1 = "" Then Close()
                    'パスワードの取り出し
                    Dim DecString1() As Byte = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(DecString1)
                    '*************************************************
                    'Add 2012 5/18 追加　【製品名１】があればそれをパスに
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
                    '*************************************************
                    'Add 2012 11/13 追加　【製品名１】があればそれをパスに
                    Time_PASSWORD1(3) = ""
                    Dim rk2021 As Microsoft.Win32.RegistryKey
                    ' レジストリキーのオープン（参照用）
                    rk2021 = Microsoft.Win32.Registry.CurrentUser
                    rk2021 = rk2021.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If rk2021 Is Nothing Then
                    Else
                        W = CStr(rk2021.GetValue("ProNo01"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = CStr(rk2021.GetValue("ProNo02"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = CStr(rk2021.GetValue("ProNo03"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = CStr(rk2021.GetValue("ProNo04"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = CStr(rk2021.GetValue("ProNo08"))
                        W = CStr(rk2021.GetValue("ProNo09"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = CStr(rk2021.GetValue("ProNo10"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If
                    '*************************************************

                    PTypeChk = 1
                    ' As in the other branches, PTypeChk was set to 1 just before, so it stays 1
                    ' unless PasswordCHK12 changes it.
                    If PASSWORD1 <> "" Then PasswordCHK12()
                End If             '追加  2010 2 23
                ' If the repeated check no longer gives an accepted state, the single watermark is
                ' drawn with the same layout as in the 1.4 branch.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                Else
                    fntsize = 72
                    fnt = New System.Drawing.Font("ＭＳ ゴシック", fntsize, FontStyle.Bold)
                    W = "体験版"
                    '２頁の画面枠
                    Fujiline = g.MeasureString(W, fnt, 5000, fmt)                                ' 追加2011.11.26
                    px = Fujiline.Width
                    px = 105 - (px / 2)
                    py = PTop + 40 - (Fujiline.Height / 2)
                    g.DrawString(W, fnt, System.Drawing.Brushes.Silver, px, py)
                    Siyoban5 = W
                    '３頁の画面枠
                    px = Fujiline.Width
                    px = 105 - (px / 2)
                    py = PTop + 40 + 50 - (Fujiline.Height / 2)
                    g.DrawString(W, fnt, System.Drawing.Brushes.Silver, px, py)

                    '４頁の画面枠
                    px = Fujiline.Width
                    px = 105 - (px / 2)
                    py = PTop + 40 + 100 - (Fujiline.Height / 2)
                    g.DrawString(W, fnt, System.Drawing.Brushes.Silver, px, py)

                    '５頁の画面枠
                    px = Fujiline.Width
                    px = 105 - (px / 2)
                    py = PTop + 40 + 150 - (Fujiline.Height / 2)
                    g.DrawString(W, fnt, System.Drawing.Brushes.Silver, px, py)

                    '６頁の画面枠
                    px = Fujiline.Width
                    px = 105 - (px / 2)
                    py = PTop + 40 + 150 + 50 - (Fujiline.Height / 2)
                    g.DrawString(W, fnt, System.Drawing.Brushes.Silver, px, py)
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
                ' Outside scale 1.4, a state that fails the first test gets the single watermark
                ' centred on 105 mm, not the doubled one.
                fntsize = 72
                fnt = New System.Drawing.Font("ＭＳ ゴシック", fntsize, FontStyle.Bold)
                W = "体験版"
                '２頁の画面枠
                Fujiline = g.MeasureString(W, fnt, 5000, fmt)
                '追加2011.11.26
                px = Fujiline.Width
                px = 105 - (px / 2)
                py = PTop + 40 - (Fujiline.Height / 2)
                g.DrawString(W, fnt, System.Drawing.Brushes.Silver, px, py)
                '３頁の画面枠
                px = Fujiline.Width
                px = 105 - (px / 2)
                py = PTop + 40 + 50 - (Fujiline.Height / 2)
                g.DrawString(W, fnt, System.Drawing.Brushes.Silver, px, py)
                '４頁の画面枠
                px = Fujiline.Width
                px = 105 - (px / 2)
                py = PTop + 40 + 100 - (Fujiline.Height / 2)
                g.DrawString(W, fnt, System.Drawing.Brushes.Silver, px, py)
                Siyoban5 = W
                '５頁の画面枠
                px = Fujiline.Width
                px = 105 - (px / 2)
                py = PTop + 40 + 150 - (Fujiline.Height / 2)
                g.DrawString(W, fnt, System.Drawing.Brushes.Silver, px, py)
                '６頁の画面枠
                px = Fujiline.Width
                px = 105 - (px / 2)
                py = PTop + 40 + 150 + 50 - (Fujiline.Height / 2)
                g.DrawString(W, fnt, System.Drawing.Brushes.Silver, px, py)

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

        End If                                          '追加  2010 2 23

        ' The page number uses its own 10.5-point font.
        fntsize = 10.5
        ' This Dispose releases either the 72-point watermark font or, when no watermark was
        ' drawn, the already released header font again; calling Dispose a second time has no
        ' effect.
        fnt.Dispose()
        fnt = New System.Drawing.Font(InsatuFont, fntsize, FontStyle.Regular)

        ' When page printing is off, no number is drawn and PrintMaisu is not advanced.
        If Checkページ印刷.Checked Then

            ' For job 31 with the plan drawing selected, numbering jumps ahead to PageKiroku(1),
            ' but only when that value is positive and larger than the running count. PrintMaisu
            ' is moved up to it so later pages continue from there.
            If ((INSATUNO = 31) And Check平面図.Checked) And (PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu) Then
                W = "- " & PageKiroku(1)
                PrintMaisu = PageKiroku(1)
                '床倍率図・計算過程 ２０２２．２．６
            ElseIf ((INSATUNO = 32) And Check金物一覧表.Checked And Check平面図金物.Checked) And (PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu) Then
                ' For job 32 the jump target is PageKiroku(30) + 1, the page after the recorded
                ' one. It applies whether or not the hardware list is selected, as long as the
                ' matching plan option is checked.
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
                '床倍率図・金物 ２０２２．２．５
            ElseIf ((INSATUNO = 32) And Check金物一覧表.Checked = False And Check平面図金物.Checked) And (PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu) Then
                ' This case sets the same page number as the previous one; it differs only in
                ' requiring the hardware list to be unchecked.
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
                '金物のみの場合
            ElseIf ((INSATUNO = 33) And Check性能平面図.Checked) And (PageKiroku(9) > 0 And PageKiroku(9) > PrintMaisu) Then
                ' For job 33 the jump target is PageKiroku(9), with the same positive and
                ' larger-than-count rule.
                W = "- " & PageKiroku(9)
                PrintMaisu = PageKiroku(9)
                '床倍率図１ ２０２２．２．6
            ElseIf Check表紙.Checked Then                                                                  '継ぎたしされなくなった！
                ' When the cover page is selected, the running count is printed as it is and the
                ' start-number box is ignored.
                W = "- " & PrintMaisu
            Else
                ' Fix(Val(...)) turns the start-number box into a whole number, and an empty,
                ' non-numeric or non-positive entry is treated as no offset. For example, a box
                ' value of 5 with PrintMaisu = 2 prints "- 6", while an empty box prints "- 2".
                If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                    W = "- " & PrintMaisu
                Else
                    W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
                End If
            End If
            ' The count goes up after every numbered page, including pages whose number came from
            ' a PageKiroku jump.
            PrintMaisu = PrintMaisu + 1
            ' A centred number gets a closing dash, so it reads for example "- 6 -", and is
            ' measured only after that dash is added.
            If Check頁印刷中央下.Checked Then
                W = W & " -"
                Fujiline = g.MeasureString(W, fnt, 1000, fmt)
                If HeimenBairitu = 1 Then
                    ' The page's horizontal centre is PLeft + 90 mm at scale 1 and PLeft + 180 mm
                    ' at any other scale, and half the measured width is taken off to centre the
                    ' text.
                    px = PLeft + 90 - (Fujiline.Width / 2)
                Else
                    px = PLeft + 180 - (Fujiline.Width / 2)
                End If

                ' The centred number is placed so that its bottom edge sits on PTop + 275 mm.
                py = PTop + 275 - Fujiline.Height
            Else
                ' Without centring, the number is right-aligned at the top of the page, level with
                ' the version line's y value for scales other than 1.4.
                Fujiline = g.MeasureString(W, fnt, 1000, fmt)
                If HeimenBairitu = 1 Then
                    ' The right edge is PLeft + 175 mm at scale 1 and PLeft + 385 mm otherwise.
                    ' For example, PLeft = 17 and a 12 mm wide number give x = 180 at scale 1.
                    px = PLeft + 175 - Fujiline.Width
                Else
                    px = PLeft + 385 - Fujiline.Width
                End If
                py = PTop - 10

            End If
            g.DrawString(W, fnt, System.Drawing.Brushes.Black, px, py)
        End If

        ' fnt now holds the 10.5-point page-number font, which is released here together with the
        ' pen and brush made at the start.
        fnt.Dispose()
        flpln.Dispose()
        flbrush.Dispose()
        ' The method ends here. The block below is reached only through the GoTo at the top and
        ' always returns to HL32.
        Exit Sub

        'テストコード
HL31:
        ' All ten PrintkakuninChk fields and Siyoban5 are cleared on every call, so values left
        ' from an earlier page cannot carry over. Only a branch that draws a watermark sets them
        ' again.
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
        ' Control goes back to HL32, where the normal drawing begins with the cleared fields.
        GoTo HL32

    End Sub
End Class
