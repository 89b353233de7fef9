' Prints the first page's header block onto a print surface and decides whether to lay large
' silver watermark text across the page. The method sets millimetre units and works out the page
' origin from the printer offsets. It prints a stamp line, the Komoku title and optional
' qualification and name lines. Next it runs a check that sets PTypeChk, either from a temp work
' file plus a matching running process or from stored registry values and a PasswordCHK routine.
' PTypeChk, the HeimenBairitu scale and the TaiSinTokyu/TaiHuTokyu flags then decide the
' watermark. Last, the page number is printed and the shared PrintMaisu counter moves on.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Microsoft.Win32

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

#Region "はじめ（１ページ目）"
    ''' <summary>
    ''' Expects g to be a print page surface. Every coordinate below is in millimetres once PageUnit
    ''' is set. Leaves PLeft, PTop, PTypeChk, Siyoban5, PrintMaisu and the PrintkakuninChk fields
    ''' set as form state, so they reflect this page after the call.
    ''' </summary>
    Private Sub ヘッダー21作図(ByVal g As Graphics)
        Dim pn1 As Pen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim brs1 As SolidBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim ヘッダー21Font As Font
        Dim fontsize As Single
        ' 9 pt is only the first size; the font is disposed and recreated at 8 pt before anything
        ' is drawn with it.
        fontsize = 9.0
        ヘッダー21Font = New Font(InsatuFont, fontsize, FontStyle.Regular)
        Dim prc As Process '他壁チェックとの連動
        Dim xPos As Single
        Dim yPos As Single
        Dim sf As New StringFormat()
        ' All ten PrintkakuninChk fields are zeroed on every call, so they hold their nonzero
        ' values only if a watermark branch below runs on this call.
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
        ' Cleared here and set to the watermark text only in the branches that draw it, so an
        ' empty Siyoban5 after this call means no watermark was drawn.
        Siyoban5 = ""
        ' From here on, positions such as PTop + 275 or x = 105 are millimetres on the page, not
        ' pixels.
        g.PageUnit = GraphicsUnit.Millimeter
        '開始位置
        If PrOffsetX <= 5 Then
            ' Small printer offsets are subtracted so the printed margin stays fixed, for example
            ' offset 3 gives PLeft 17. At offset 5 the result is 15, which meets the Else value,
            ' so the margin does not jump at the boundary.
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        If PrOffsetY <= 5 Then
            ' Same scheme vertically: offset 2 gives PTop 13, and offset 5 gives 10, matching the
            ' Else branch.
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        If Check頁印刷中央下.Checked = True Then
            ' When the page number goes centred at the bottom, the whole layout shifts 4 mm left.
            PLeft = PLeft - 4
        End If
        ' Val reads only leading digits, so a DATEprint that is empty or starts with a non-digit
        ' gives 0 and the stamp line is printed without the date.
        If Val(DATEprint) = 0 Then
            W = "/壁Check５ " + VERSION + "/" '前のバージョンにも合わせる
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/" '今後はこちらに（印刷日ニアウトプットするから）
        End If

        ' The stamp, title and name lines all use this 8 pt font. The old font is disposed before
        ' the variable is reassigned so its handle is not left open.
        fontsize = 8.0
        ヘッダー21Font.Dispose()
        ヘッダー21Font = New Font(InsatuFont, fontsize, FontStyle.Regular)
        xPos = PLeft
        ' At scale 1.4 the header lines sit 5 mm lower than at other scales. With PTop 10 the
        ' stamp is at y 5 instead of 0.
        If HeimenBairitu = 1.4 Then
            yPos = PTop - 5
        Else
            yPos = PTop - 10
        End If
        g.DrawString(W, ヘッダー21Font, Brushes.Black, xPos, yPos)

        ' The title line goes 3 mm below the stamp line at either scale.
        W = Komoku(0)
        xPos = PLeft
        If HeimenBairitu = 1.4 Then
            yPos = PTop - 2
        Else
            yPos = PTop - 7
        End If
        g.DrawString(W, ヘッダー21Font, Brushes.Black, xPos, yPos)

        ' Qualification and name are printed only when SikakuNamePrint is 1. Each is skipped when
        ' its Komoku entry is empty.
        If SikakuNamePrint = 1 Then
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                xPos = PLeft
                If HeimenBairitu = 1.4 Then
                    yPos = PTop + 1
                Else
                    yPos = PTop - 4
                End If
                g.DrawString(W, ヘッダー21Font, Brushes.Black, xPos, yPos)
            End If
            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                ' The name moves up into the qualification's row when there is no qualification,
                ' so no blank line is left. With PTop 10 at scale 1.4, the name is at y 14 after a
                ' qualification and at y 11 without one.
                If Komoku(7) <> "" Then
                    If HeimenBairitu = 1.4 Then
                        yPos = PTop + 4
                    Else
                        yPos = PTop - 1
                    End If
                Else
                    If HeimenBairitu = 1.4 Then
                        yPos = PTop + 1
                    Else
                        yPos = PTop - 4
                    End If
                End If
                xPos = PLeft
                g.DrawString(W, ヘッダー21Font, Brushes.Black, xPos, yPos)
            End If
        End If
        '体験版
        If PTypeChk <> 1 Then

            ' Which check runs depends on whether any of the three helper executables is present
            ' in the application folder. If one is, the temp work file path is used; if none is,
            ' the registry path in the Else is used.
            If Dir(Application.StartupPath + "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath + "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath + "\Ka5HspCk3.exe") <> "" Then

                ' A missing work file ends this path with PTypeChk = 1.
                If Dir(TempPath + "ka5work.DAT") <> "" Then
                    Dim USBID1 As String
                    Dim DateU As Date
                    'ファイルを入力用に開く
                    fileNO = FreeFile()
                    ' The work file is read as three lines in fixed order: a kind label, an id
                    ' stored in the form field USBID, and a date. The third line is converted
                    ' implicitly to Date, so it must hold text that converts to a date.
                    FileOpen(fileNO, TempPath + "ka5work.DAT", OpenMode.Input)
                    USBID1 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    DateU = LineInput(fileNO)
                    FileClose(fileNO)
                    ' Each recognised label is paired with one process name and one PTypeChk code.
                    ' Any other label falls through to PTypeChk = 1.
                    If USBID1 = "一般壁量計算" Then
                        'プロセスが稼働しているか？
                        Dim found As Boolean = False
                        ' Scans the running processes for the paired name, and the first match
                        ' decides the result. found records whether any match existed, so the
                        ' check after the loop can tell "not running" apart from "running".
                        For Each prc In Process.GetProcesses()
                            If prc.ProcessName = "Ka5HspCk1" Then
                                found = True
                                '同じ日か？
                                If Math.Abs(DateDiff("d", Datechk, DateU)) < 1 Then '変数
                                    PTypeChk = 2789100
                                    Exit For
                                Else
                                    Me.Close()
                                    Exit For
                                End If
                            End If
                        Next prc
                        ' No matching process means the work file alone is not accepted, and
                        ' PTypeChk becomes 1.
                        If found = False Then
                            PTypeChk = 1
                        End If
                    ElseIf USBID1 = "一般壁量計算Pro" Then
                        'プロセスが稼働しているか？
                        Dim found As Boolean = False
                        For Each prc In Process.GetProcesses()
                            If prc.ProcessName = "Ka5HspCk3" Then
                                found = True
                                '同じ日か？
                                If Math.Abs(DateDiff("d", Datechk, DateU)) < 1 Then '変数
                                    PTypeChk = 2789200
                                    Exit For
                                Else
                                    Me.Close()
                                    Exit For
                                End If
                            End If
                        Next prc
                        If found = False Then
                            PTypeChk = 1
                        End If
                    ElseIf USBID1 = "性能表示計算" Then
                        'プロセスが稼働しているか？
                        Dim found As Boolean = False
                        For Each prc In Process.GetProcesses()
                            If prc.ProcessName = "Ka5HspCk2" Then
                                found = True
                                '同じ日か？
                                If Math.Abs(DateDiff("d", Datechk, DateU)) < 1 Then
                                    PTypeChk = 3780268
                                    Exit For
                                Else
                                    Me.Close()
                                    Exit For
                                End If
                            End If
                        Next prc
                        If found = False Then
                            PTypeChk = 1
                        End If
                    Else
                        ' Unrecognised labels end with PTypeChk = 1.
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' Registry path. The value read under the names in RG1REED, RG2REED and RG3REED is
                ' stored Base64-encoded and is decoded below into UTF-8 text. An empty value
                ' closes the form.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim bytSwapped() As Byte
                bytSwapped = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytSwapped)

                '時間のレジストRY　のパスワードと合致しない時終了
                Time_PASSWORD1(0) = ""

                ' Time_PASSWORD1(0) is built from four settings. Each one that is exactly 4
                ' characters long contributes its 2nd and 3rd characters, so "a12b" adds "12".
                ' Entries of any other length are skipped, giving a shorter result.
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "") '初期値
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "") '初期値
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc03", "") '初期値
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc04", "") '初期値
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                End If

                Time_PASSWORD1(3) = ""
                '      HKEY_CURRENT_USER のキーをオープンする
                Dim regkey As RegistryKey = Registry.CurrentUser
                regkey = regkey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = "" 'バージョン
                If regkey Is Nothing Then
                Else
                    W = CStr(regkey.GetValue("ProNo01")) '初期値
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = CStr(regkey.GetValue("ProNo02")) '初期値
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If
                    W = CStr(regkey.GetValue("ProNo03")) '初期値
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If
                    W = CStr(regkey.GetValue("ProNo04")) '初期値
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If

                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens. A missing
                    ' value converts to an empty string, so three missing values give "--".
                    Time_PASSWORD1(2) = CStr(regkey.GetValue("ProNo08")) 'バージョン
                    W = CStr(regkey.GetValue("ProNo09")) 'バージョン
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                    W = CStr(regkey.GetValue("ProNo10")) 'バージョン
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                End If
                ' PTypeChk is forced to 1 before the call, so in this method only PasswordCHK13
                ' can move it to an accepted code on this path. Without a decoded password it
                ' stays 1.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK13()
                End If
            End If
        End If
        ' The second stage splits on scale. 1.4 uses a wide layout centred at x 205; any other
        ' scale uses x 105.
        If HeimenBairitu = 1.4 Then
            ' In Visual Basic And binds tighter than Or. So 3780268 and 1681963370 are accepted on
            ' their own, while the other four codes need both TaiSinTokyu and TaiHuTokyu to be 1.
            ' For example, 2789100 with TaiSinTokyu = 0 fails and goes to the watermark in the
            ' Else.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1) Then

                ' Accepted values are checked again by the same work-file or registry logic as
                ' above. The registry side here calls PasswordCHK14 instead of PasswordCHK13.
                If Dir(Application.StartupPath + "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath + "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath + "\Ka5HspCk3.exe") <> "" Then
                    'USBデバックファイルが存在するか？
                    If Dir(TempPath + "ka5work.DAT") <> "" Then
                        Dim USBID1 As String
                        Dim DateU As Date
                        'ファイルを入力用に開く
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath + "ka5work.DAT", OpenMode.Input)
                        USBID1 = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        DateU = LineInput(fileNO)
                        FileClose(fileNO)
                        If USBID1 = "一般壁量計算" Then
                            'プロセスが稼働しているか？
                            Dim found As Boolean = False
                            For Each prc In Process.GetProcesses()
                                If prc.ProcessName = "Ka5HspCk1" Then
                                    found = True
                                    '同じ日か？
                                    If Math.Abs(DateDiff("d", Datechk, DateU)) < 1 Then '変数
                                        PTypeChk = 2789100
                                        Exit For
                                    Else
                                        Me.Close()
                                        Exit For
                                    End If
                                End If
                            Next prc
                            If found = False Then
                                PTypeChk = 1
                            End If
                        ElseIf USBID1 = "一般壁量計算Pro" Then
                            'プロセスが稼働しているか？
                            Dim found As Boolean = False
                            For Each prc In Process.GetProcesses()
                                If prc.ProcessName = "Ka5HspCk3" Then
                                    found = True
                                    '同じ日か？
                                    If Math.Abs(DateDiff("d", Datechk, DateU)) < 1 Then '変数
                                        PTypeChk = 2789200
                                        Exit For
                                    Else
                                        Me.Close()
                                        Exit For
                                    End If
                                End If
                            Next prc
                            If found = False Then
                                PTypeChk = 1
                            End If
                        ElseIf USBID1 = "性能表示計算" Then
                            'プロセスが稼働しているか？
                            Dim found As Boolean = False
                            For Each prc In Process.GetProcesses()
                                If prc.ProcessName = "Ka5HspCk2" Then
                                    found = True
                                    '同じ日か？
                                    If Math.Abs(DateDiff("d", Datechk, DateU)) < 1 Then
                                        PTypeChk = 3780268
                                        Exit For
                                    Else
                                        Me.Close()
                                        Exit For
                                    End If
                                End If
                            Next prc
                            If found = False Then
                                PTypeChk = 1
                            End If
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' If the stored registry value is empty the form is closed, as on the first
                    ' pass.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    Dim bytSwapped() As Byte
                    bytSwapped = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytSwapped)

                    '時間のレジストRY　のパスワードと合致しない時終了
                    Time_PASSWORD1(0) = ""

                    W = GetSetting("CyveVan", "Settei", "Ktsc01", "") '初期値
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc02", "") '初期値
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc03", "") '初期値
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc04", "") '初期値
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                    End If

                    Time_PASSWORD1(3) = ""
                    '      HKEY_CURRENT_USER のキーをオープンする
                    Dim regkey As RegistryKey = Registry.CurrentUser
                    regkey = regkey.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = "" 'バージョン
                    If regkey Is Nothing Then
                    Else
                        W = CStr(regkey.GetValue("ProNo01")) '初期値
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = CStr(regkey.GetValue("ProNo02")) '初期値
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                        End If
                        W = CStr(regkey.GetValue("ProNo03")) '初期値
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                        End If
                        W = CStr(regkey.GetValue("ProNo04")) '初期値
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                        End If

                        Time_PASSWORD1(2) = CStr(regkey.GetValue("ProNo08")) 'バージョン
                        W = CStr(regkey.GetValue("ProNo09")) 'バージョン
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                        W = CStr(regkey.GetValue("ProNo10")) 'バージョン
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                    End If
                    ' Reset to 1 again so the result depends on PasswordCHK14 alone on this path.
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        Call PasswordCHK14()
                    End If
                End If
                ' The acceptance test is repeated on the refreshed PTypeChk. Only a failure here
                ' leads to the watermark at scale 1.4.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                Else
                    ' The watermark uses a fixed 72 pt bold font rather than InsatuFont. The
                    ' previous font is disposed first.
                    fontsize = 72
                    ヘッダー21Font.Dispose()
                    ヘッダー21Font = New Font("ＭＳ ゴシック", fontsize, FontStyle.Bold)
                    W = "体験版"
                    ' A layout width of 5000 mm keeps the text on one line. Its measured width and
                    ' height then centre each copy on x = 105 and on rows 40, 90, 140, 190 and 240
                    ' mm below PTop.
                    Dim mszSize As SizeF = g.MeasureString(W, ヘッダー21Font, 5000, sf)
                    xPos = 105.0! - (mszSize.Width / 2.0!)
                    yPos = PTop + 40 - (mszSize.Height / 2.0!)
                    g.DrawString(W, ヘッダー21Font, Brushes.Silver, xPos, yPos)
                    xPos = 105.0! - (mszSize.Width / 2.0!)
                    yPos = PTop + 90 - (mszSize.Height / 2.0!)
                    g.DrawString(W, ヘッダー21Font, Brushes.Silver, xPos, yPos)
                    ' Siyoban5 is given the watermark text so a non-empty value shows that a
                    ' watermark went onto this page.
                    Siyoban5 = W '体験版でセーブした時はここを表発行で使用した時のメッセージ
                    xPos = 105.0! - (mszSize.Width / 2.0!)
                    yPos = PTop + 140 - (mszSize.Height / 2.0!)
                    g.DrawString(W, ヘッダー21Font, Brushes.Silver, xPos, yPos)
                    xPos = 105.0! - (mszSize.Width / 2.0!)
                    yPos = PTop + 190 - (mszSize.Height / 2.0!)
                    g.DrawString(W, ヘッダー21Font, Brushes.Silver, xPos, yPos)
                    xPos = 105.0! - (mszSize.Width / 2.0!)
                    yPos = PTop + 240 - (mszSize.Height / 2.0!)
                    g.DrawString(W, ヘッダー21Font, Brushes.Silver, xPos, yPos)
                    ' These fixed values are assigned only alongside a drawn watermark. Otherwise
                    ' the reset at the top leaves them 0.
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
                ' Scale 1.4 with a value that failed the first acceptance test. The watermark is
                ' drawn straight away without a second check, as a doubled word centred on x = 205
                ' on the same five rows.
                fontsize = 72
                ヘッダー21Font.Dispose()
                ヘッダー21Font = New Font("ＭＳ ゴシック", fontsize, FontStyle.Bold)
                W = "体験版　　　体験版"
                ' Same no-wrap measuring as the single-word watermark. The wider string is centred
                ' on the larger x so both words fit across the page.
                Dim mszSize As SizeF = g.MeasureString(W, ヘッダー21Font, 5000, sf)
                xPos = 205.0! - (mszSize.Width / 2.0!)
                yPos = PTop + 40 - (mszSize.Height / 2.0!)
                g.DrawString(W, ヘッダー21Font, Brushes.Silver, xPos, yPos)
                xPos = 205.0! - (mszSize.Width / 2.0!)
                yPos = PTop + 90 - (mszSize.Height / 2.0!)
                g.DrawString(W, ヘッダー21Font, Brushes.Silver, xPos, yPos)
                xPos = 205.0! - (mszSize.Width / 2.0!)
                yPos = PTop + 140 - (mszSize.Height / 2.0!)
                g.DrawString(W, ヘッダー21Font, Brushes.Silver, xPos, yPos)
                xPos = 205.0! - (mszSize.Width / 2.0!)
                yPos = PTop + 190 - (mszSize.Height / 2.0!)
                g.DrawString(W, ヘッダー21Font, Brushes.Silver, xPos, yPos)
                ' Set here too, so Siyoban5 holds the doubled string on this path.
                Siyoban5 = W '体験版でセーブした時はここを表発行で使用した時のメッセージ
                xPos = 205.0! - (mszSize.Width / 2.0!)
                yPos = PTop + 240 - (mszSize.Height / 2.0!)
                g.DrawString(W, ヘッダー21Font, Brushes.Silver, xPos, yPos)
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

        ElseIf PTypeChk = 3780268 Or PTypeChk = 1681963370 Or (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1) Then

            If Dir(Application.StartupPath + "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath + "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath + "\Ka5HspCk3.exe") <> "" Then
                'USBデバックファイルが存在するか？
                If Dir(TempPath + "ka5work.DAT") <> "" Then
                    Dim USBID1 As String
                    Dim DateU As Date
                    'ファイルを入力用に開く
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath + "ka5work.DAT", OpenMode.Input)
                    USBID1 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    DateU = LineInput(fileNO)
                    FileClose(fileNO)
                    If USBID1 = "一般壁量計算" Then
                        'プロセスが稼働しているか？
                        Dim found As Boolean = False
                        For Each prc In Process.GetProcesses()
                            If prc.ProcessName = "Ka5HspCk1" Then
                                found = True
                                '同じ日か？
                                If Math.Abs(DateDiff("d", Datechk, DateU)) < 1 Then '変数
                                    PTypeChk = 2789100
                                    Exit For
                                Else
                                    Me.Close()
                                    Exit For
                                End If
                            End If
                        Next prc
                        If found = False Then
                            PTypeChk = 1
                        End If
                    ElseIf USBID1 = "一般壁量計算Pro" Then
                        'プロセスが稼働しているか？
                        Dim found As Boolean = False
                        For Each prc In Process.GetProcesses()
                            If prc.ProcessName = "Ka5HspCk3" Then
                                found = True
                                '同じ日か？
                                If Math.Abs(DateDiff("d", Datechk, DateU)) < 1 Then '変数
                                    PTypeChk = 2789200
                                    Exit For
                                Else
                                    Me.Close()
                                    Exit For
                                End If
                            End If
                        Next prc
                        If found = False Then
                            PTypeChk = 1
                        End If
                    ElseIf USBID1 = "性能表示計算" Then
                        'プロセスが稼働しているか？
                        Dim found As Boolean = False
                        For Each prc In Process.GetProcesses()
                            If prc.ProcessName = "Ka5HspCk2" Then
                                found = True
                                '同じ日か？
                                If Math.Abs(DateDiff("d", Datechk, DateU)) < 1 Then
                                    PTypeChk = 3780268
                                    Exit For
                                Else
                                    Me.Close()
                                    Exit For
                                End If
                            End If
                        Next prc
                        If found = False Then
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' An empty stored value closes the form here as well.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim bytSwapped() As Byte
                bytSwapped = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytSwapped)

                '時間のレジストRY　のパスワードと合致しない時終了
                Time_PASSWORD1(0) = ""

                W = GetSetting("CyveVan", "Settei", "Ktsc01", "") '初期値
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "") '初期値
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc03", "") '初期値
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc04", "") '初期値
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                End If

                Time_PASSWORD1(3) = ""
                '      HKEY_CURRENT_USER のキーをオープンする
                Dim regkey As RegistryKey = Registry.CurrentUser
                regkey = regkey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = "" 'バージョン
                If regkey Is Nothing Then
                Else
                    W = CStr(regkey.GetValue("ProNo01")) '初期値
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = CStr(regkey.GetValue("ProNo02")) '初期値
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If
                    W = CStr(regkey.GetValue("ProNo03")) '初期値
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If
                    W = CStr(regkey.GetValue("ProNo04")) '初期値
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If

                    Time_PASSWORD1(2) = CStr(regkey.GetValue("ProNo08")) 'バージョン
                    W = CStr(regkey.GetValue("ProNo09")) 'バージョン
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                    W = CStr(regkey.GetValue("ProNo10")) 'バージョン
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                End If
                ' Reset so PasswordCHK16 alone decides the result on this path.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK16()
                End If

            End If
            ' If the refreshed value fails the acceptance test, the single-word watermark is drawn
            ' at x = 105.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
            Else
                fontsize = 72
                ヘッダー21Font.Dispose()
                ヘッダー21Font = New Font("ＭＳ ゴシック", fontsize, FontStyle.Bold)
                W = "体験版"
                Dim mszSize As SizeF = g.MeasureString(W, ヘッダー21Font, 5000, sf)
                xPos = 105.0! - (mszSize.Width / 2.0!)
                yPos = PTop + 40 - (mszSize.Height / 2.0!)
                g.DrawString(W, ヘッダー21Font, Brushes.Silver, xPos, yPos)
                ' Siyoban5 marks that a watermark was drawn.
                Siyoban5 = W '体験版でセーブした時はここを表発行で使用した時のメッセージ
                xPos = 105.0! - (mszSize.Width / 2.0!)
                yPos = PTop + 90 - (mszSize.Height / 2.0!)
                g.DrawString(W, ヘッダー21Font, Brushes.Silver, xPos, yPos)
                xPos = 105.0! - (mszSize.Width / 2.0!)
                yPos = PTop + 140 - (mszSize.Height / 2.0!)
                g.DrawString(W, ヘッダー21Font, Brushes.Silver, xPos, yPos)
                xPos = 105.0! - (mszSize.Width / 2.0!)
                yPos = PTop + 190 - (mszSize.Height / 2.0!)
                g.DrawString(W, ヘッダー21Font, Brushes.Silver, xPos, yPos)
                xPos = 105.0! - (mszSize.Width / 2.0!)
                yPos = PTop + 240 - (mszSize.Height / 2.0!)
                g.DrawString(W, ヘッダー21Font, Brushes.Silver, xPos, yPos)
                ' Same fixed PrintkakuninChk values as every other watermark branch.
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
            ' Scales other than 1.4 whose value failed the acceptance test get the watermark
            ' directly, with no second check.
            fontsize = 72
            ヘッダー21Font.Dispose()
            ヘッダー21Font = New Font("ＭＳ ゴシック", fontsize, FontStyle.Bold)
            W = "体験版"
            Dim mszSize As SizeF = g.MeasureString(W, ヘッダー21Font, 5000, sf)
            xPos = 105.0! - (mszSize.Width / 2.0!)
            yPos = PTop + 40 - (mszSize.Height / 2.0!)
            g.DrawString(W, ヘッダー21Font, Brushes.Silver, xPos, yPos)
            xPos = 105.0! - (mszSize.Width / 2.0!)
            yPos = PTop + 90 - (mszSize.Height / 2.0!)
            g.DrawString(W, ヘッダー21Font, Brushes.Silver, xPos, yPos)
            xPos = 105.0! - (mszSize.Width / 2.0!)
            yPos = PTop + 140 - (mszSize.Height / 2.0!)
            g.DrawString(W, ヘッダー21Font, Brushes.Silver, xPos, yPos)
            ' Siyoban5 is set to the watermark text on this path too.
            Siyoban5 = W '体験版でセーブした時はここを表発行で使用した時のメッセージ
            xPos = 105.0! - (mszSize.Width / 2.0!)
            yPos = PTop + 190 - (mszSize.Height / 2.0!)
            g.DrawString(W, ヘッダー21Font, Brushes.Silver, xPos, yPos)
            xPos = 105.0! - (mszSize.Width / 2.0!)
            yPos = PTop + 240 - (mszSize.Height / 2.0!)
            g.DrawString(W, ヘッダー21Font, Brushes.Silver, xPos, yPos)
            ' Same fixed PrintkakuninChk values, set only because a watermark was drawn.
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
        ' The page number uses 10.5 pt InsatuFont, recreated after any 72 pt watermark font is
        ' disposed.
        fontsize = 10.5
        ヘッダー21Font.Dispose()
        ヘッダー21Font = New Font(InsatuFont, fontsize, FontStyle.Regular)
        ' Nothing below runs unless page numbering is on, so PrintMaisu is neither printed nor
        ' advanced otherwise.
        If Checkページ印刷.Checked = True Then
            ' For print kinds 31, 32 and 33 the number can jump forward to a page recorded in
            ' PageKiroku, but only when that page is ahead of PrintMaisu. For example, PrintMaisu
            ' 3 and PageKiroku(1) 5 prints "- 5", and PrintMaisu then ends as 6.
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu Then
                W = "- " & PageKiroku(1)
                PrintMaisu = CInt(PageKiroku(1))
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And (PageKiroku(30) + 1) > 0 And (PageKiroku(30) + 1) > PrintMaisu Then
                W = "- " & (PageKiroku(30) + 1)
                PrintMaisu = CInt(PageKiroku(30) + 1)
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And (PageKiroku(30) + 1) > 0 And (PageKiroku(30) + 1) > PrintMaisu Then
                W = "- " & (PageKiroku(30) + 1)
                PrintMaisu = CInt(PageKiroku(30) + 1)
            ElseIf INSATUNO = 33 And Check性能平面図.Checked = True And PageKiroku(9) > 0 And PageKiroku(9) > PrintMaisu Then
                W = "- " & PageKiroku(9)
                PrintMaisu = CInt(PageKiroku(9))
            ElseIf Check表紙.Checked = True Then
                W = "- " + CStr(PrintMaisu)
            ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                W = "- " + CStr(PrintMaisu)
            Else
                ' Otherwise the count is offset by the start number minus 1. With start 10,
                ' PrintMaisu 1 prints "- 10" and 2 prints "- 11". Only the text is shifted;
                ' PrintMaisu itself stays the raw count.
                W = "- " + CStr(PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1)
            End If
            ' Advanced after every numbered page, including after a jump, so the next page
            ' continues from the printed value.
            PrintMaisu = PrintMaisu + 1
            ' The centred style adds a closing dash, giving "- 3 -".
            If Check頁印刷中央下.Checked = True Then
                W = W + " -"
                ' The text is measured so it can be centred horizontally and its bottom edge
                ' placed at PTop + 275.
                Dim mszSize As SizeF = g.MeasureString(W, ヘッダー21Font, 1000, sf)
                ' This tests for scale 1, not 1.4. Any other scale, 1.4 included, centres at PLeft
                ' + 180 instead of PLeft + 90.
                If HeimenBairitu = 1 Then
                    xPos = (PLeft + 90) - (mszSize.Width / 2.0!)
                Else
                    xPos = (PLeft + 180) - (mszSize.Width / 2.0!)
                End If
                yPos = (PTop + 275) - (mszSize.Height)
                g.DrawString(W, ヘッダー21Font, Brushes.Black, xPos, yPos)
            Else
                ' The top-right style right-aligns the number, ending at PLeft + 175 for scale 1
                ' or PLeft + 385 otherwise, on the stamp line's 10 mm-above-PTop row.
                Dim mszSize As SizeF = g.MeasureString(W, ヘッダー21Font, 1000, sf)
                If HeimenBairitu = 1 Then
                    xPos = (PLeft + 175) - (mszSize.Width)
                Else
                    xPos = (PLeft + 385) - (mszSize.Width)
                End If
                yPos = PTop - 10
                g.DrawString(W, ヘッダー21Font, Brushes.Black, xPos, yPos)
            End If
        End If
        ヘッダー21Font.Dispose()
        ' The pen and brush are released at the end. All drawing above used the stock
        ' Brushes.Black and Brushes.Silver instead.
        brs1.Dispose()
        pn1.Dispose()
    End Sub
#End Region

End Class
