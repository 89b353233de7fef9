Imports Microsoft.Win32
Imports System.Text

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the page header onto g in millimetres, decides whether to overlay the silver "体験版"
    ''' watermark, and then adds an optional page number. It reads and writes form-level fields such
    ''' as PLeft, PTop, W, PTypeChk and PrintMaisu rather than locals. Successive calls therefore
    ''' share the check result held in PTypeChk and the running page counter in PrintMaisu.
    ''' </summary>
    Private Sub ヘッダー12作図(ByVal g As System.Drawing.Graphics)
        Dim pena As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))   '黒
        Dim brosi As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))   '黒
        Dim シート As String
        Dim 印刷日付 As Date
        Dim フォント As System.Drawing.Font
        Dim p As RegistryKey
        Dim pt As Process
        Dim フォントサイズ As Single
        Dim SF As New System.Drawing.StringFormat()
        Dim StringSize As SizeF
        Dim B() As Byte
        Dim p2 As RegistryKey
        Dim B4() As Byte
        Dim p4 As RegistryKey
        Dim posx As Single
        Dim posy As Single

        'フォントの種類を再設定
        フォントサイズ = 9.0
        フォント = New System.Drawing.Font(InsatuFont, フォントサイズ, FontStyle.Regular)

        ' All ten PrintkakuninChk fields and Siyoban5 are cleared on every call. They are assigned
        ' again only in the branches that draw the watermark, so after the call they show whether
        ' this page received it.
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

        '=========================================================== page12
        g.PageUnit = GraphicsUnit.Millimeter

        'PrOffsetX()/PrOffsetY() = OriginAtMargins -0.21588*4

        If PrOffsetX <= 5 Then PLeft = 20 - PrOffsetX Else PLeft = 15
        ' A printer hard offset of 5 mm or less is subtracted from a nominal margin (20 mm left,
        ' 15 mm top) so the text lands at the same place on paper. Larger offsets fall back to the
        ' fixed 15 and 10. Example: PrOffsetX 4 and PrOffsetY 3 give PLeft 16 and PTop 12. Every
        ' later position is built on these two values.
        If PrOffsetY <= 5 Then PTop = 15 - PrOffsetY Else PTop = 10

        ' Centring the page number at the bottom shifts the whole header 4 mm left, because every
        ' later x position starts from PLeft.
        If Check頁印刷中央下.Checked Then
            PLeft = PLeft - 4
        End If
        ' Val reads only the leading number of DATEprint, so an empty string or text that does not
        ' start with digits gives 0. In that case the line carries only the version tag.
        If Val(DATEprint) = 0 Then
            W = "/壁Check５ " & VERSION & "/"
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If

        フォントサイズ = 8.0
        フォント.Dispose()
        フォント = New System.Drawing.Font(InsatuFont, フォントサイズ, FontStyle.Regular)

        ' The header rows sit 3 mm apart. With HeimenBairitu 1.4 they start at PTop-5, otherwise
        ' at PTop-10. Example: PTop 10 at 1.4 puts the version, title, qualification and name rows
        ' at 5, 8, 11 and 14 mm.
        posx = PLeft  '下限
        If HeimenBairitu = 1.4 Then
            posy = PTop - 5 '下限
        Else
            posy = PTop - 10 '下限
        End If
        g.DrawString(W, フォント, Brushes.Black, posx, posy)

        ' The title from Komoku(0) goes one row (3 mm) below the version line, in the same 8-point
        ' font.
        W = Komoku(0)  'タイトル
        posx = PLeft  '下限
        If HeimenBairitu = 1.4 Then
            posy = PTop - 2 '下限
        Else
            posy = PTop - 7 '下限
        End If
        g.DrawString(W, フォント, Brushes.Black, posx, posy)               '印刷位置

        ' The qualification and name rows are drawn only when SikakuNamePrint is 1, and each row
        ' is skipped when its Komoku entry is empty.
        If SikakuNamePrint = 1 Then
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)

                posx = PLeft  '下限
                If HeimenBairitu = 1.4 Then
                    posy = PTop + 1 '下限
                Else
                    posy = PTop - 4 '下限
                End If

                g.DrawString(W, フォント, Brushes.Black, posx, posy)
            End If

            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)

                ' When there is no qualification, the name moves up into the qualification row, so
                ' no blank row is left between the title and the name.
                If Komoku(7) <> "" Then
                    If HeimenBairitu = 1.4 Then
                        posy = PTop + 4 '下限
                    Else
                        posy = PTop - 1 '下限
                    End If
                Else
                    If HeimenBairitu = 1.4 Then
                        posy = PTop + 1 '下限
                    Else
                        posy = PTop - 4 '下限
                    End If
                End If
                posx = PLeft  '下限

                g.DrawString(W, フォント, Brushes.Black, posx, posy)
            End If
        End If


        ' This block runs only while PTypeChk is not 1. Every path inside it that does not reach
        ' one of the values labelled 'パスワード leaves PTypeChk at 1. Later calls then skip straight
        ' to the watermark decision.
        If PTypeChk <> 1 Then
            ' If any of the three Ka5HspCk executables sits in the startup folder, the state comes
            ' from the work file and a running companion process. Otherwise it comes from the
            ' registry password below.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then       '自分自身のパス
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    ' The work file is read as three lines in fixed order: sheet name, USBID and
                    ' date. The third line is converted implicitly to Date, so text that does not
                    ' parse as a date throws at this point.
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    シート = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    印刷日付 = LineInput(fileNO)

                    FileClose(fileNO)
                    ' The sheet name selects which companion process must be running and which
                    ' PTypeChk value is assigned. The three branches are otherwise identical.
                    If シート = "一般壁量計算" Then
                        ' Each running process is checked by name. On a match, a whole-day
                        ' DateDiff of 0 between Datechk and the file date sets PTypeChk, while any
                        ' other difference calls Close on this form. Both cases jump over the
                        ' fallback assignment below.
                        For Each pt In Process.GetProcesses
                            If pt.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, 印刷日付)) < 1 Then        '同じ日付なら
                                    PTypeChk = 2789100     'パスワード
                                    GoTo NextLoop1
                                Else
                                    Close()
                                    GoTo NextLoop1
                                End If
                            End If
                        Next
                        ' This line is reached only when no process with the required name was
                        ' found, so PTypeChk drops to 1.
                        PTypeChk = 1
NextLoop1:
                    ElseIf シート = "一般壁量計算Pro" Then
                        For Each pt In Process.GetProcesses
                            If pt.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, 印刷日付)) < 1 Then        '同じ日付なら
                                    PTypeChk = 2789200     'パスワード
                                    GoTo NextLoop2
                                Else
                                    Close()
                                    GoTo NextLoop2
                                End If
                            End If
                        Next
                        PTypeChk = 1
NextLoop2:

                    ElseIf シート = "性能表示計算" Then
                        For Each pt In Process.GetProcesses
                            If pt.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, 印刷日付)) < 1 Then        '同じ日付なら
                                    PTypeChk = 3780268     'パスワード
                                    GoTo NextLoop3
                                Else
                                    Close()
                                    GoTo NextLoop3
                                End If
                            End If
                        Next
                        PTypeChk = 1
NextLoop3:
                    Else
                        ' A sheet name that matches none of the three known names also ends at 1.
                        PTypeChk = 1
                    End If
                Else
                    ' If the executables are present but the work file is missing, the result is
                    ' 1.
                    PTypeChk = 1
                End If
            Else
                ' The password is a registry setting whose location is held in RG1REED, RG2REED
                ' and RG3REED. It is stored as Base64 of UTF-8 text and decoded on the two lines
                ' after the empty check.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    'OSでつけられたレジストリは無効に＝消されている
                    Close()
                End If

                B = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = Encoding.UTF8.GetString(B)
                ' Time_PASSWORD1(0) is built from characters 2 and 3 of each Ktsc01–Ktsc04
                ' setting, taken in that order. A value whose length is not exactly 4 contributes
                ' nothing. Example: "x12y" adds "12", and four valid settings give 8 characters.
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

                ' Time_PASSWORD1(3) is built from ProNo01–ProNo04 under HKCU\abhKbPw using the
                ' same four-character rule. If the key is absent, both (3) and (2) stay empty.
                Time_PASSWORD1(3) = ""
                p = Registry.CurrentUser

                p = p.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If p Is Nothing Then
                Else
                    'データの読み込み
                    W = p.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = p.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = p.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = p.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If

                    ''レジストリー書き込み時刻
                    Time_PASSWORD1(2) = p.GetValue("ProNo08")
                    W = p.GetValue("ProNo09")           'リセット or パスワード再入力回数
                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with "-". A missing
                    ' value returns Nothing, which the & operator treats as empty. Example: values
                    ' A, (missing) and C give "A--C".
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = p.GetValue("ProNo10")           '状態  1:初期状態   = ""     0:パスワード入力　３回失敗
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' PTypeChk is forced to 1 before the call, so any other value after this point can
                ' only come from PasswordCHK13, which receives the decoded password and the three
                ' Time_PASSWORD1 strings as shared fields.
                PTypeChk = 1

                If PASSWORD1 <> "" Then
                    Call PasswordCHK13()
                End If
            End If
        End If

        ' In the watermark decision, the first branch covers HeimenBairitu 1.4. Within it, a
        ' PTypeChk that passes the test is checked again, and one that fails gets the wide
        ' double-word watermark.
        If HeimenBairitu = 1.4 Then
            ' The test passes when PTypeChk equals either of the first two values outright, or
            ' equals one of the other four while TaiSinTokyu and TaiHuTokyu are both 1. The same
            ' expression is repeated at each later decision point.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then

                ' This repeats the work-file or registry check above. It uses p2 and calls
                ' PasswordCHK14 instead of PasswordCHK13, so a state that has changed since the
                ' previous page is picked up here.
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then       '自分自身のパス
                    If Dir(TempPath & "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        シート = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        印刷日付 = LineInput(fileNO)

                        FileClose(fileNO)
                        If シート = "一般壁量計算" Then
                            For Each pt In Process.GetProcesses
                                If pt.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, 印刷日付)) < 1 Then        '同じ日付なら
                                        PTypeChk = 2789100     'パスワード
                                        GoTo NextLoop1ab
                                    Else
                                        Close()
                                        GoTo NextLoop1ab
                                    End If
                                End If
                            Next
                            PTypeChk = 1
NextLoop1ab:
                        ElseIf シート = "一般壁量計算Pro" Then
                            For Each pt In Process.GetProcesses
                                If pt.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, 印刷日付)) < 1 Then        '同じ日付なら
                                        PTypeChk = 2789200     'パスワード
                                        GoTo NextLoop2ab
                                    Else
                                        Close()
                                        GoTo NextLoop2ab
                                    End If
                                End If
                            Next
                            PTypeChk = 1
NextLoop2ab:

                        ElseIf シート = "性能表示計算" Then
                            For Each pt In Process.GetProcesses
                                If pt.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, 印刷日付)) < 1 Then        '同じ日付なら
                                        PTypeChk = 3780268     'パスワード
                                        GoTo NextLoop3ab
                                    Else
                                        Close()
                                        GoTo NextLoop3ab
                                    End If
                                End If
                            Next
                            PTypeChk = 1
NextLoop3ab:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' As in the first check, an empty registry value calls Close, and the value is
                    ' then decoded from Base64 before the Ktsc and ProNo strings are rebuilt.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        'OSでつけられたレジストリは無効に＝消されている
                        Close()
                    End If
                    B = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = Encoding.UTF8.GetString(B)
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
                    p2 = Registry.CurrentUser

                    p2 = p2.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If p2 Is Nothing Then
                    Else
                        'データの読み込み
                        W = p2.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = p2.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = p2.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = p2.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If

                        ''レジストリー書き込み時刻
                        Time_PASSWORD1(2) = p2.GetValue("ProNo08")
                        W = p2.GetValue("ProNo09")           'リセット or パスワード再入力回数
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = p2.GetValue("ProNo10")           '状態  1:初期状態   = ""     0:パスワード入力　３回失敗
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W   '状態  1:初期状態   = ""     0:パスワード入力　３回失敗
                    End If
                    ' PTypeChk is reset to 1 here, so only PasswordCHK14 can restore a passing
                    ' value.
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        Call PasswordCHK14()
                    End If
                End If

                ' If the re-check still passes, control jumps to NextPrint1. The watermark is
                ' skipped and the PrintkakuninChk fields keep the zeros set at the top.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                    GoTo NextPrint1
                End If

                フォントサイズ = 72
                フォント.Dispose()
                フォント = New System.Drawing.Font("ＭＳ ゴシック", フォントサイズ, FontStyle.Bold)
                ' The watermark uses 72-point bold MS Gothic in silver. MeasureString returns its
                ' size in the current page unit (millimetres), so the centring arithmetic below
                ' works in millimetres.
                W = "体験版"
                StringSize = g.MeasureString(W, フォント, 5000, SF)
                ' Each copy is centred horizontally on x = 105 mm, and the five copies are centred
                ' vertically at PTop+40, +90, +140, +190 and +240. Example: a 60 mm wide string
                ' starts at posx 75.
                posx = 105 - (StringSize.Width / 2)
                posy = PTop + 40 - (StringSize.Height / 2) '中心
                g.DrawString(W, フォント, Brushes.Silver, posx, posy)

                posx = 105 - (StringSize.Width / 2)
                posy = PTop + 90 - (StringSize.Height / 2) '中心
                g.DrawString(W, フォント, Brushes.Silver, posx, posy)

                ' Siyoban5 takes the watermark text, so code that reads it afterwards can tell
                ' that this page was watermarked.
                Siyoban5 = W

                posx = 105 - (StringSize.Width / 2)
                posy = PTop + 140 - (StringSize.Height / 2) '中心
                g.DrawString(W, フォント, Brushes.Silver, posx, posy)

                posx = 105 - (StringSize.Width / 2)
                posy = PTop + 190 - (StringSize.Height / 2) '中心
                g.DrawString(W, フォント, Brushes.Silver, posx, posy)

                posx = 105 - (StringSize.Width / 2)
                posy = PTop + 240 - (StringSize.Height / 2) '中心
                g.DrawString(W, フォント, Brushes.Silver, posx, posy)

                ' The same ten fixed values are assigned in all four watermark branches, always in
                ' this order.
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
                フォントサイズ = 72
                フォント.Dispose()
                フォント = New System.Drawing.Font("ＭＳ ゴシック", フォントサイズ, FontStyle.Bold)

                ' For a HeimenBairitu 1.4 page that fails the test, the word is drawn twice with
                ' three full-width spaces between. The pair is centred on x = 205 mm instead of
                ' 105 mm.
                W = "体験版" & "　　　" & "体験版"
                StringSize = g.MeasureString(W, フォント, 5000, SF)

                posx = 205 - (StringSize.Width / 2)
                posy = PTop + 40 - (StringSize.Height / 2) '中心
                g.DrawString(W, フォント, Brushes.Silver, posx, posy)

                posx = 205 - (StringSize.Width / 2)
                posy = PTop + 90 - (StringSize.Height / 2) '中心
                g.DrawString(W, フォント, Brushes.Silver, posx, posy)

                posx = 205 - (StringSize.Width / 2)
                posy = PTop + 140 - (StringSize.Height / 2) '中心
                g.DrawString(W, フォント, Brushes.Silver, posx, posy)

                posx = 205 - (StringSize.Width / 2)
                posy = PTop + 190 - (StringSize.Height / 2) '中心
                g.DrawString(W, フォント, Brushes.Silver, posx, posy)

                ' Siyoban5 here holds the double-word string rather than the single word.
                Siyoban5 = W

                posx = 205 - (StringSize.Width / 2)
                posy = PTop + 240 - (StringSize.Height / 2) '中心
                g.DrawString(W, フォント, Brushes.Silver, posx, posy)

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
        ElseIf PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then

            ' This branch covers HeimenBairitu other than 1.4 with a passing PTypeChk. It repeats
            ' the same check using p4 and PasswordCHK15, then skips the watermark if the test
            ' still holds.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then       '自分自身のパス
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    シート = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    印刷日付 = LineInput(fileNO)

                    FileClose(fileNO)
                    If シート = "一般壁量計算" Then
                        For Each pt In Process.GetProcesses
                            If pt.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, 印刷日付)) < 1 Then        '同じ日付なら
                                    PTypeChk = 2789100     'パスワード
                                    GoTo NextLoopa1
                                Else
                                    Close()
                                    GoTo NextLoopa1
                                End If
                            End If
                        Next
                        PTypeChk = 1
NextLoopa1:
                    ElseIf シート = "一般壁量計算Pro" Then
                        For Each pt In Process.GetProcesses
                            If pt.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, 印刷日付)) < 1 Then        '同じ日付なら
                                    PTypeChk = 2789200     'パスワード
                                    GoTo NextLoopa2
                                Else
                                    Close()
                                    GoTo NextLoopa2
                                End If
                            End If
                        Next
                        PTypeChk = 1
NextLoopa2:

                    ElseIf シート = "性能表示計算" Then
                        For Each pt In Process.GetProcesses
                            If pt.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, 印刷日付)) < 1 Then        '同じ日付なら
                                    PTypeChk = 3780268     'パスワード
                                    GoTo NextLoopa3
                                Else
                                    Close()
                                    GoTo NextLoopa3
                                End If
                            End If
                        Next
                        PTypeChk = 1
NextLoopa3:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' An empty registry password calls Close; otherwise the value is Base64-decoded
                ' into B4 and read as UTF-8.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    'OSでつけられたレジストリは無効に＝消されている
                    Close()
                End If
                B4 = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = Encoding.UTF8.GetString(B4)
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
                p4 = Registry.CurrentUser

                p4 = p4.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If p4 Is Nothing Then
                Else
                    'データの読み込み
                    W = p4.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = p4.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = p4.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = p4.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If

                    ''レジストリー書き込み時刻
                    Time_PASSWORD1(2) = p4.GetValue("ProNo08")
                    W = p4.GetValue("ProNo09")           'リセット or パスワード再入力回数
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = p4.GetValue("ProNo10")           '状態  1:初期状態   = ""     0:パスワード入力　３回失敗
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' PTypeChk is reset to 1 before PasswordCHK15, so that call alone decides whether
                ' the test on the next line can pass.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK15()
                End If
            End If

            ' A pass jumps to NextPrint1, leaving Siyoban5 empty and the PrintkakuninChk fields at
            ' 0.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                GoTo NextPrint1
            End If

            フォントサイズ = 72
            フォント.Dispose()
            フォント = New System.Drawing.Font("ＭＳ ゴシック", フォントサイズ, FontStyle.Bold)

            ' A page that fails the re-check gets a single-word watermark centred on 105 mm, drawn
            ' at the same five heights as the other branches.
            W = "体験版"
            StringSize = g.MeasureString(W, フォント, 5000, SF)

            posx = 105 - (StringSize.Width / 2)
            posy = PTop + 40 - (StringSize.Height / 2) '中心
            g.DrawString(W, フォント, Brushes.Silver, posx, posy)

            Siyoban5 = W

            posx = 105 - (StringSize.Width / 2)
            posy = PTop + 90 - (StringSize.Height / 2) '中心
            g.DrawString(W, フォント, Brushes.Silver, posx, posy)

            posx = 105 - (StringSize.Width / 2)
            posy = PTop + 140 - (StringSize.Height / 2) '中心
            g.DrawString(W, フォント, Brushes.Silver, posx, posy)

            posx = 105 - (StringSize.Width / 2)
            posy = PTop + 190 - (StringSize.Height / 2) '中心
            g.DrawString(W, フォント, Brushes.Silver, posx, posy)

            posx = 105 - (StringSize.Width / 2)
            posy = PTop + 240 - (StringSize.Height / 2) '中心
            g.DrawString(W, フォント, Brushes.Silver, posx, posy)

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
            フォントサイズ = 72
            フォント.Dispose()
            フォント = New System.Drawing.Font("ＭＳ ゴシック", フォントサイズ, FontStyle.Bold)

            ' When HeimenBairitu is not 1.4 and PTypeChk fails the test, the watermark is drawn
            ' without any re-check.
            W = "体験版"
            StringSize = g.MeasureString(W, フォント, 5000, SF)

            posx = 105 - (StringSize.Width / 2)
            posy = PTop + 40 - (StringSize.Height / 2) '中心
            g.DrawString(W, フォント, Brushes.Silver, posx, posy)

            posx = 105 - (StringSize.Width / 2)
            posy = PTop + 90 - (StringSize.Height / 2) '中心
            g.DrawString(W, フォント, Brushes.Silver, posx, posy)

            posx = 105 - (StringSize.Width / 2)
            posy = PTop + 140 - (StringSize.Height / 2) '中心
            g.DrawString(W, フォント, Brushes.Silver, posx, posy)

            Siyoban5 = W
            posx = 105 - (StringSize.Width / 2)
            posy = PTop + 190 - (StringSize.Height / 2) '中心
            g.DrawString(W, フォント, Brushes.Silver, posx, posy)

            posx = 105 - (StringSize.Width / 2)
            posy = PTop + 240 - (StringSize.Height / 2) '中心
            g.DrawString(W, フォント, Brushes.Silver, posx, posy)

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
' All branches meet here, whether the watermark was drawn or skipped, before the page number is
' handled.
NextPrint1:


        フォントサイズ = 10.5
        フォント.Dispose()
        フォント = New System.Drawing.Font(InsatuFont, フォントサイズ, FontStyle.Regular)

        ' The conditions are tested in order, and the first match supplies the number. The
        ' INSATUNO 31, 32 and 33 branches use a recorded PageKiroku entry only when it is positive
        ' and larger than PrintMaisu, so numbering never moves backwards. Otherwise the running
        ' counter is used, with a start-number offset applied unless the cover page is checked.
        If Checkページ印刷.Checked Then
            If INSATUNO = 31 And Check平面図.Checked And PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu Then
                W = "- " & PageKiroku(1)
                PrintMaisu = PageKiroku(1)
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked And Check平面図金物.Checked And (PageKiroku(30) + 1) > 0 And (PageKiroku(30) + 1) > PrintMaisu Then
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked And (PageKiroku(30) + 1) > 0 And (PageKiroku(30) + 1) > PrintMaisu Then
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 33 And Check性能平面図.Checked And PageKiroku(9) > 0 And PageKiroku(9) > PrintMaisu Then
                W = "- " & PageKiroku(9)
                PrintMaisu = PageKiroku(9)
            ElseIf Check表紙.Checked = True Then
                W = "- " & PrintMaisu
            ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then        '印刷開始番号が0以下ならば
                W = "- " & PrintMaisu
            Else
                ' The start number shifts the counter so the first numbered page shows the start
                ' value. Example: PrintMaisu 3 with start 10 prints "- 12".
                W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
            End If
            ' The counter advances after each numbered page. When a PageKiroku branch fired, it
            ' was first raised to that entry, so the next page continues from entry + 1.
            PrintMaisu = PrintMaisu + 1
            ' In centred mode the text becomes "- n -". It is centred on PLeft+90 when
            ' HeimenBairitu is 1, or PLeft+180 otherwise, and its bottom edge sits at PTop+275.
            If Check頁印刷中央下.Checked Then
                W = W + " -"
                StringSize = g.MeasureString(W, フォント, 1000, SF)
                If HeimenBairitu = 1 Then
                    posx = PLeft + 90 - (StringSize.Width / 2) '平面図の中心
                Else
                    posx = PLeft + 180 - (StringSize.Width / 2) '平面図の中心
                End If
                posy = PTop + 275 - (StringSize.Height) '中心
                g.DrawString(W, フォント, Brushes.Black, posx, posy)           '印刷位置
            Else
                ' Otherwise the number is right-aligned, with its right edge at PLeft+175 when
                ' HeimenBairitu is 1 or PLeft+385 otherwise. It is placed at PTop-10, which is the
                ' version-line height when HeimenBairitu is not 1.4.
                StringSize = g.MeasureString(W, フォント, 1000, SF)
                If HeimenBairitu = 1 Then
                    posx = PLeft + 175 - StringSize.Width '下限
                Else
                    posx = PLeft + 385 - StringSize.Width '下限
                End If

                posy = PTop - 10 '下限
                g.DrawString(W, フォント, Brushes.Black, posx, posy)           '印刷位置
            End If
        End If

        フォント.Dispose()
        ' The pen and brush created at the top are released together with the last font; every
        ' font replaced earlier was disposed just before its successor was created.
        pena.Dispose()
        brosi.Dispose()
    End Sub
End Class
