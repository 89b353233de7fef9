' Draws the header of each printed page on a Graphics set to millimetres: a version line, the
' first Komoku item, optional qualification and name lines, then a page number, and in some
' licence states five rows of large silver 体験版 text. The licence state is held in the shared field
' PTypeChk. When PTypeChk is not 1 on entry, and again when it is one of the accepted values, it
' is re-derived in one of two ways. If a helper executable sits beside the program, the method
' reads a work file in TempPath and looks for a running helper process. Otherwise it reads
' registry values and passes them to PasswordCHK28, PasswordCHK29 or PasswordCHK30. The
' PrintkakuninChk fields and Siyoban5 are cleared on entry and set only when the watermark is
' drawn, and PrintMaisu carries the running page count from one call to the next.
Option Explicit On
Imports Microsoft.Win32

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once per printed page with that page's Graphics. Setting g.PageUnit to millimetres is
    ''' not undone here, so it stays in force for anything drawn afterwards on the same Graphics
    ''' object.
    ''' </summary>
    Private Sub ヘッダー26作図(ByVal g As System.Drawing.Graphics)

        Dim TXTBRUSH As New System.Drawing.Pen( _
                                                System.Drawing.ColorTranslator.FromOle _
                                                (RGB(0, 0, 0)))

        Dim MojiBrush As New System.Drawing.SolidBrush( _
                                                    System.Drawing.ColorTranslator.FromOle _
                                                    (RGB(0, 0, 0)))
        Dim fontSize As Single = 9
        ' This 9 pt font is replaced before any text is drawn. Each later size change disposes the
        ' previous Font first, so only one font is held at a time.
        Dim fInfo As New System.Drawing.Font(InsatuFont, fontSize, System.Drawing.FontStyle.Regular)
        Dim X As Single
        Dim Y As Single


        'stringFormatの生成
        Dim stringFormat As New System.Drawing.StringFormat()

        ' Clear these fields so they read zero and empty for this page unless a watermark branch
        ' below sets them.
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

Upagain20:
        '単位をミリメートルに設定
        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter

        ' The left margin shrinks as the printer's hard offset grows, up to 5 mm. For example,
        ' PrOffsetX = 3 gives PLeft = 17, while any offset above 5 falls back to a fixed 15.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        ' Same rule for the top margin, starting from 15: PrOffsetY = 2 gives PTop = 13, and
        ' offsets over 5 give 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        ' When the page number is placed in the bottom centre, every item drawn from PLeft is
        ' shifted 4 mm to the left.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If


        ' Val returns 0 for an empty or non-numeric DATEprint. In that case the date is left off
        ' and only the title text with VERSION is printed.
        If Val(DATEprint) = 0 Then
            W = "/壁Check５ " & VERSION & "/"

        Else
            W = DATEprint & "  " & "/壁Check５ " & VERSION & "/"

        End If

        ' The header lines use 8 pt.
        fontSize = 8
        fInfo.Dispose()
        fInfo = New System.Drawing.Font(InsatuFont, fontSize, System.Drawing.FontStyle.Regular)

        X = PLeft
        ' A HeimenBairitu of exactly 1.4 puts the header block 5 mm lower than any other scale.
        ' Each following line is 3 mm below the one before; with PTop = 13 on scale 1.4, the
        ' version line is at 8 mm and Komoku(0) at 11 mm.
        If HeimenBairitu = 1.4 Then
            Y = PTop - 5
        Else
            Y = PTop - 10
        End If

        g.DrawString(W, fInfo, System.Drawing.Brushes.Black, X, Y)
        W = Komoku(0)

        X = PLeft
        If HeimenBairitu = 1.4 Then
            Y = PTop - 2
        Else
            Y = PTop - 7
        End If

        g.DrawString(W, fInfo, System.Drawing.Brushes.Black, X, Y)

        ' The qualification and name lines print only when SikakuNamePrint is 1, and each only
        ' when its own text is non-empty.
        If SikakuNamePrint = 1 Then
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)

                X = PLeft
                If HeimenBairitu = 1.4 Then
                    Y = PTop + 1
                Else
                    Y = PTop - 4
                End If

                g.DrawString(W, fInfo, System.Drawing.Brushes.Black, X, Y)

            End If
            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)


                ' With no qualification text the name moves up into the qualification's slot, so
                ' no blank line is left between the header lines.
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
                g.DrawString(W, fInfo, System.Drawing.Brushes.Black, X, Y)

            End If
        End If

        ' A PTypeChk of 1 skips this block. Any other value is recomputed here before the scale
        ' and watermark decision below.
        If PTypeChk <> 1 Then
            ' Dir returns an empty string for an absent file. This path is therefore taken when at
            ' least one of the three helper executables is in Application.StartupPath; otherwise
            ' the registry path in the Else branch is used.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or _
           Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or _
            Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                ' If the work file is missing, PTypeChk drops to 1.
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then

                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)

                    Dim ProNames As String
                    ' The work file is read as three lines in a fixed order: a program name, a
                    ' value stored into the shared USBID, and a date. A missing line makes
                    ' LineInput throw, and a third line that is not a date makes the Date
                    ' conversion throw.
                    ProNames = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Dim CRTDte24 As Date
                    CRTDte24 = LineInput(fileNO)
                    FileClose(fileNO)

                    ' Each of the three known program names is paired with exactly one helper
                    ' process name. An unrecognised name sets PTypeChk to 1.
                    If ProNames = "一般壁量計算" Then

                        Dim devLpc As Process
                        ' Scans every running process for the helper paired with this name; the
                        ' first match decides the outcome.
                        For Each devLpc In Process.GetProcesses
                            If devLpc.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries, so the
                                ' absolute difference is below 1 only when Datechk and the file's
                                ' date fall on the same day. For example, 23:00 and 01:00 the next
                                ' morning give 1 and fail.
                                If System.Math.Abs(DateDiff("d", Datechk, CRTDte24)) < 1 Then
                                    PTypeChk = 2789100
                                    ' The GoTo jumps over the PTypeChk = 1 below so the value just
                                    ' set survives.
                                    GoTo Upagain21
                                Else
                                    ' Closing the form does not end this method. Control continues
                                    ' through the label with PTypeChk unchanged from entry, and
                                    ' the rest of the page is still drawn.
                                    Call Me.Close()
                                    GoTo Upagain21
                                End If
                            End If
                        Next devLpc

                        ' Reached only when the loop finds no matching process.
                        PTypeChk = 1
Upagain21:

                    ElseIf ProNames = "一般壁量計算Pro" Then

                        Dim devLpc As Process
                        ' The second program name is paired with the third helper process, and the
                        ' next name with the second.
                        For Each devLpc In Process.GetProcesses
                            If devLpc.ProcessName = "Ka5HspCk3" Then
                                If System.Math.Abs(DateDiff("d", Datechk, CRTDte24)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo Upagain22
                                Else
                                    Call Me.Close()
                                    GoTo Upagain22
                                End If
                            End If
                        Next devLpc

                        PTypeChk = 1
Upagain22:

                    ElseIf ProNames = "性能表示計算" Then

                        Dim devLpc As Process
                        For Each devLpc In Process.GetProcesses
                            If devLpc.ProcessName = "Ka5HspCk2" Then
                                If System.Math.Abs(DateDiff("d", Datechk, CRTDte24)) < 1 Then
                                    PTypeChk = 3780268
                                    GoTo Upagain23
                                Else
                                    Call Me.Close()
                                    GoTo Upagain23
                                End If
                            End If

                        Next devLpc

                        PTypeChk = 1
Upagain23:

                    Else
                        PTypeChk = 1
                    End If

                Else
                    PTypeChk = 1
                End If
            Else
                ''レジストリよりユーザー情報の読込み
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                ' An empty stored value closes the form but execution carries on. FromBase64String
                ' on an empty string returns an empty array, so PASSWORD1 stays empty and the
                ' check routine below is skipped.
                If PASSWORD1 = "" Then
                    Call Me.Close()
                End If

                ' The stored value is Base64 of UTF-8 text. A value that is not valid Base64 makes
                ' FromBase64String throw a FormatException.
                Dim bytes As Byte() = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes)

                'キー情報の取得
                Time_PASSWORD1(0) = ""
                ' Each of the four settings contributes its middle two characters only when it is
                ' exactly four characters long. So "a12b" adds "12", and a missing or wrong-length
                ' value adds nothing and leaves a shorter key.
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
                ''キー情報の取得
                Dim rKey As RegistryKey = Registry.CurrentUser

                ' OpenSubKey returns Nothing when the subkey does not exist. Time_PASSWORD1(3) and
                ' Time_PASSWORD1(2) then stay empty.
                rKey = rKey.OpenSubKey(abhKbPw)

                Time_PASSWORD1(2) = ""
                If rKey Is Nothing Then
                Else

                    W = rKey.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = rKey.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = rKey.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = rKey.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If

                    ' Joins ProNo08, ProNo09 and ProNo10 with hyphens, for example "A-B-C".
                    ' Because & treats Nothing as empty, missing values give empty parts such as
                    ' "--".
                    Time_PASSWORD1(2) = rKey.GetValue("ProNo08")
                    W = rKey.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = rKey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                End If

                ' PTypeChk is set to 1 before the check routine runs, so it stays 1 unless
                ' PasswordCHK28 changes it.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK28()
                End If
            End If

        End If
        ' Scale 1.4 uses its own watermark layout and PasswordCHK29. Every other scale goes to the
        ' outer Else branch, which uses PasswordCHK30.
        If HeimenBairitu = 1.4 Then
            ' A PTypeChk in the first pair is accepted outright. One of the other four values is
            ' accepted only when TaiSinTokyu and TaiHuTokyu are both 1. Any other value, including
            ' 1, goes straight to the watermark in the Else branch.
            If (PTypeChk = 3780268 Or PTypeChk = 1681963370) _
                    Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 _
                         Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) _
                        And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then

                ' The same re-check as above, repeated for accepted values just before the
                ' watermark decision. Its result is tested again below.
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or _
          Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or _
           Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                    If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then

                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)

                        Dim ProNames As String
                        ProNames = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        Dim CRTDte24 As Date
                        CRTDte24 = LineInput(fileNO)
                        FileClose(fileNO)

                        If ProNames = "一般壁量計算" Then

                            Dim devLpc As Process
                            For Each devLpc In Process.GetProcesses
                                If devLpc.ProcessName = "Ka5HspCk1" Then
                                    If System.Math.Abs(DateDiff("d", Datechk, CRTDte24)) < 1 Then
                                        PTypeChk = 2789100
                                        GoTo Upagain240
                                    Else
                                        Call Me.Close()
                                        GoTo Upagain240
                                    End If
                                End If
                            Next devLpc

                            PTypeChk = 1
Upagain240:

                        ElseIf ProNames = "一般壁量計算Pro" Then

                            Dim devLpc As Process
                            For Each devLpc In Process.GetProcesses
                                If devLpc.ProcessName = "Ka5HspCk3" Then
                                    If System.Math.Abs(DateDiff("d", Datechk, CRTDte24)) < 1 Then
                                        PTypeChk = 2789200
                                        GoTo Upagain247
                                    Else
                                        Call Me.Close()
                                        GoTo Upagain247
                                    End If
                                End If
                            Next devLpc

                            PTypeChk = 1
Upagain247:

                        ElseIf ProNames = "性能表示計算" Then

                            Dim devLpc As Process
                            For Each devLpc In Process.GetProcesses
                                If devLpc.ProcessName = "Ka5HspCk2" Then
                                    If System.Math.Abs(DateDiff("d", Datechk, CRTDte24)) < 1 Then
                                        PTypeChk = 3780268
                                        GoTo Upagain248
                                    Else
                                        Call Me.Close()
                                        GoTo Upagain248
                                    End If
                                End If

                            Next devLpc

                            PTypeChk = 1
Upagain248:

                        Else
                            PTypeChk = 1
                        End If

                    Else
                        PTypeChk = 1
                    End If

                Else
                    ''レジストリよりユーザー情報の読込み
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Call Me.Close()
                    End If

                    Dim bytes As Byte() = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes)

                    'キー情報の取得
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
                    ''キー情報の取得
                    Dim rKey As RegistryKey = Registry.CurrentUser

                    rKey = rKey.OpenSubKey(abhKbPw)

                    Time_PASSWORD1(2) = ""
                    If rKey Is Nothing Then
                    Else

                        W = rKey.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = rKey.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = rKey.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = rKey.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If

                        Time_PASSWORD1(2) = rKey.GetValue("ProNo08")
                        W = rKey.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = rKey.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                    End If

                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        ' As in the first copy, PTypeChk stays 1 unless PasswordCHK29 changes it.
                        Call PasswordCHK29()
                    End If
                End If
                ' The accepted branch is empty. Only a value that fails this test after the
                ' re-check draws the watermark.
                If (PTypeChk = 3780268 Or PTypeChk = 1681963370) _
                    Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 _
                         Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) _
                        And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                Else
                    ' The watermark uses a 72 pt bold font, drawn in silver.
                    fontSize = 72
                    fInfo.Dispose()
                    fInfo = New System.Drawing.Font("ＭＳ ゴシック", fontSize, System.Drawing.FontStyle.Bold)
                    W = "体験版"
                    ' A 5000-unit layout width keeps the text on one line. The returned size is in
                    ' millimetres because of PageUnit.
                    Dim fSize As Drawing.SizeF = g.MeasureString(W, fInfo, 5000, stringFormat)

                    '描画位置を求める
                    X = 105 - fSize.Width / 2
                    ' Subtracting half the width centres the text on 105 mm, and subtracting half
                    ' the height centres it on PTop + 40. The five copies are 50 mm apart; with
                    ' PTop = 13 their centres fall at 53, 103, 153, 203 and 253 mm.
                    Y = PTop + 40 - fSize.Height / 2
                    '描画
                    g.DrawString(W, fInfo, System.Drawing.Brushes.Silver, X, Y)
                    '描画位置を求める
                    X = 105 - fSize.Width / 2
                    Y = PTop + 90 - fSize.Height / 2
                    '描画
                    g.DrawString(W, fInfo, System.Drawing.Brushes.Silver, X, Y)

                    ' Siyoban5 records the watermark text so that later code can see this page was
                    ' marked.
                    Siyoban5 = W

                    '描画位置を求める
                    X = 105 - fSize.Width / 2
                    Y = PTop + 140 - fSize.Height / 2
                    '描画
                    g.DrawString(W, fInfo, System.Drawing.Brushes.Silver, X, Y)
                    '描画位置を求める
                    X = 105 - fSize.Width / 2
                    Y = PTop + 190 - fSize.Height / 2
                    '描画
                    g.DrawString(W, fInfo, System.Drawing.Brushes.Silver, X, Y)
                    '描画位置を求める
                    X = 105 - fSize.Width / 2
                    Y = PTop + 240 - fSize.Height / 2
                    '描画
                    g.DrawString(W, fInfo, System.Drawing.Brushes.Silver, X, Y)
                    ' These fields receive a fixed set of values together only when the watermark
                    ' is drawn. On unmarked pages they keep the zeros set at the top.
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
                ' Not accepted on scale 1.4: a doubled watermark string is drawn with no re-check.
                fontSize = 72
                fInfo.Dispose()
                fInfo = New System.Drawing.Font("ＭＳ ゴシック", fontSize, System.Drawing.FontStyle.Bold)
                W = "体験版　　　体験版"
                Dim fSize As Drawing.SizeF = g.MeasureString(W, fInfo, 5000, stringFormat)

                '描画位置を求める
                X = 205 - fSize.Width / 2
                ' The doubled string is centred on 205 mm instead of 105, with the same five rows
                ' 50 mm apart.
                Y = PTop + 40 - fSize.Height / 2
                '描画
                g.DrawString(W, fInfo, System.Drawing.Brushes.Silver, X, Y)
                '描画位置を求める
                X = 205 - fSize.Width / 2
                Y = PTop + 90 - fSize.Height / 2
                '描画
                g.DrawString(W, fInfo, System.Drawing.Brushes.Silver, X, Y)
                '描画位置を求める
                X = 205 - fSize.Width / 2
                Y = PTop + 140 - fSize.Height / 2
                '描画
                g.DrawString(W, fInfo, System.Drawing.Brushes.Silver, X, Y)
                '描画位置を求める
                X = 205 - fSize.Width / 2
                Y = PTop + 190 - fSize.Height / 2
                '描画
                g.DrawString(W, fInfo, System.Drawing.Brushes.Silver, X, Y)

                Siyoban5 = W

                '描画位置を求める
                X = 205 - fSize.Width / 2
                Y = PTop + 240 - fSize.Height / 2
                '描画
                g.DrawString(W, fInfo, System.Drawing.Brushes.Silver, X, Y)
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

            ' The same acceptance test for scales other than 1.4. Here the watermark, when drawn,
            ' is always the single word centred on 105 mm.
            If (PTypeChk = 3780268 Or PTypeChk = 1681963370) _
                    Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 _
                         Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) _
                        And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then

                ' The same helper-file or registry re-check; this copy ends with PasswordCHK30.
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or _
          Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or _
           Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                    If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then

                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)

                        Dim ProNames As String
                        ProNames = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        Dim CRTDte24 As Date
                        CRTDte24 = LineInput(fileNO)
                        FileClose(fileNO)

                        If ProNames = "一般壁量計算" Then

                            Dim devLpc As Process
                            For Each devLpc In Process.GetProcesses
                                If devLpc.ProcessName = "Ka5HspCk1" Then
                                    If System.Math.Abs(DateDiff("d", Datechk, CRTDte24)) < 1 Then
                                        PTypeChk = 2789100
                                        GoTo Upagain25
                                    Else
                                        Call Me.Close()
                                        GoTo Upagain25
                                    End If
                                End If
                            Next devLpc

                            PTypeChk = 1
Upagain25:

                        ElseIf ProNames = "一般壁量計算Pro" Then

                            Dim devLpc As Process
                            For Each devLpc In Process.GetProcesses
                                If devLpc.ProcessName = "Ka5HspCk3" Then
                                    If System.Math.Abs(DateDiff("d", Datechk, CRTDte24)) < 1 Then
                                        PTypeChk = 2789200
                                        GoTo Upagain26
                                    Else
                                        Call Me.Close()
                                        GoTo Upagain26
                                    End If
                                End If
                            Next devLpc

                            PTypeChk = 1
Upagain26:

                        ElseIf ProNames = "性能表示計算" Then

                            Dim devLpc As Process
                            For Each devLpc In Process.GetProcesses
                                If devLpc.ProcessName = "Ka5HspCk2" Then
                                    If System.Math.Abs(DateDiff("d", Datechk, CRTDte24)) < 1 Then
                                        PTypeChk = 3780268
                                        GoTo Upagain
                                    Else
                                        Call Me.Close()
                                        GoTo Upagain
                                    End If
                                End If

                            Next devLpc

                            PTypeChk = 1
Upagain:

                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ''レジストリよりユーザー情報の読込み
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Call Me.Close()
                    End If

                    Dim bytes As Byte() = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes)

                    'キー情報の取得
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
                    ''キー情報の取得
                    Dim rKey As RegistryKey = Registry.CurrentUser

                    rKey = rKey.OpenSubKey(abhKbPw)

                    Time_PASSWORD1(2) = ""
                    If rKey Is Nothing Then
                    Else

                        W = rKey.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = rKey.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = rKey.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = rKey.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If

                        Time_PASSWORD1(2) = rKey.GetValue("ProNo08")
                        W = rKey.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = rKey.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                    End If

                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        ' PTypeChk stays 1 unless PasswordCHK30 changes it.
                        Call PasswordCHK30()
                    End If
                End If

                ' The outcome of the re-check decides whether the five rows below are drawn.
                If (PTypeChk = 3780268 Or PTypeChk = 1681963370) _
                    Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 _
                         Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) _
                        And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                Else
                    fontSize = 72
                    fInfo.Dispose()
                    fInfo = New System.Drawing.Font("ＭＳ ゴシック", fontSize, System.Drawing.FontStyle.Bold)
                    W = "体験版"
                    Dim fSize As Drawing.SizeF = g.MeasureString(W, fInfo, 5000, stringFormat)

                    '描画位置を求める
                    X = 105 - fSize.Width / 2
                    Y = PTop + 40 - fSize.Height / 2
                    '描画
                    g.DrawString(W, fInfo, System.Drawing.Brushes.Silver, X, Y)

                    Siyoban5 = W

                    '描画位置を求める
                    X = 105 - fSize.Width / 2
                    Y = PTop + 90 - fSize.Height / 2
                    '描画
                    g.DrawString(W, fInfo, System.Drawing.Brushes.Silver, X, Y)
                    '描画位置を求める
                    X = 105 - fSize.Width / 2
                    Y = PTop + 140 - fSize.Height / 2
                    '描画
                    g.DrawString(W, fInfo, System.Drawing.Brushes.Silver, X, Y)
                    '描画位置を求める
                    X = 105 - fSize.Width / 2
                    Y = PTop + 190 - fSize.Height / 2
                    '描画
                    g.DrawString(W, fInfo, System.Drawing.Brushes.Silver, X, Y)
                    '描画位置を求める
                    X = 105 - fSize.Width / 2
                    Y = PTop + 240 - fSize.Height / 2
                    '描画
                    g.DrawString(W, fInfo, System.Drawing.Brushes.Silver, X, Y)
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
                ' Not accepted on the first test: the watermark is drawn without any re-check.
                fontSize = 72
                fInfo.Dispose()
                fInfo = New System.Drawing.Font("ＭＳ ゴシック", fontSize, System.Drawing.FontStyle.Bold)
                W = "体験版"
                Dim fSize As Drawing.SizeF = g.MeasureString(W, fInfo, 5000, stringFormat)

                '描画位置を求める
                X = 105 - fSize.Width / 2
                Y = PTop + 40 - fSize.Height / 2
                '描画
                g.DrawString(W, fInfo, System.Drawing.Brushes.Silver, X, Y)
                '描画位置を求める
                X = 105 - fSize.Width / 2
                Y = PTop + 90 - fSize.Height / 2
                '描画
                g.DrawString(W, fInfo, System.Drawing.Brushes.Silver, X, Y)
                '描画位置を求める
                X = 105 - fSize.Width / 2
                Y = PTop + 140 - fSize.Height / 2
                '描画
                g.DrawString(W, fInfo, System.Drawing.Brushes.Silver, X, Y)

                ' Siyoban5 is set after the third row here rather than the first or second. Only
                ' its final value is used, so the position does not matter.
                Siyoban5 = W

                '描画位置を求める
                X = 105 - fSize.Width / 2
                Y = PTop + 190 - fSize.Height / 2
                '描画
                g.DrawString(W, fInfo, System.Drawing.Brushes.Silver, X, Y)
                '描画位置を求める
                X = 105 - fSize.Width / 2
                Y = PTop + 240 - fSize.Height / 2
                '描画
                g.DrawString(W, fInfo, System.Drawing.Brushes.Silver, X, Y)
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
Keikan:
        ' The page number uses 10.5 pt.
        fontSize = 10.5
        fInfo.Dispose()
        fInfo = New System.Drawing.Font(InsatuFont, fontSize, System.Drawing.FontStyle.Regular)

        ' With page numbering off, the method returns here after disposing its drawing objects.
        ' PrintMaisu is not advanced, so the count only moves on pages that show a number.
        If Checkページ印刷.Checked = False Then
            fInfo.Dispose()
            stringFormat.Dispose()
            MojiBrush.Dispose()
            TXTBRUSH.Dispose()
            Exit Sub
        End If

        ' For print types 31, 32 and 33, a recorded page number in PageKiroku that is ahead of the
        ' running count replaces the count. For example, PageKiroku(1) = 5 with PrintMaisu = 3
        ' prints "- 5", and PrintMaisu becomes 6 after the increment below.
        If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(1) > 0 _
                                And PageKiroku(1) > PrintMaisu Then
            W = "- " & PageKiroku(1)
            PrintMaisu = PageKiroku(1)
        ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True _
                                And PageKiroku(30) + 1 > 0 _
                                And PageKiroku(30) + 1 > PrintMaisu Then
            ' & binds more loosely than + and -, so PageKiroku(30) + 1 is added before being
            ' joined to "- ". The two type-32 branches give the same result whichever way the list
            ' checkbox is set.
            W = "- " & PageKiroku(30) + 1
            PrintMaisu = PageKiroku(30) + 1
        ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True _
                                And PageKiroku(30) + 1 > 0 _
                                And PageKiroku(30) + 1 > PrintMaisu Then
            W = "- " & PageKiroku(30) + 1
            PrintMaisu = PageKiroku(30) + 1
        ElseIf INSATUNO = 33 And Check性能平面図.Checked = True _
                               And PageKiroku(9) > 0 _
                               And PageKiroku(9) > PrintMaisu Then
            ' Type 33 takes its number from PageKiroku(9) under the same rules.
            W = "- " & PageKiroku(9)
            PrintMaisu = PageKiroku(9)
        ElseIf Check表紙.Checked = True Then
            ' When the cover page option is selected, the start-number box is ignored.
            W = "- " & PrintMaisu
        Else
            ' Fix(Val(...)) turns the box text into a whole number, giving 0 for empty or
            ' non-numeric text. Numbering then runs straight from PrintMaisu.
            If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                W = "- " & PrintMaisu
            Else
                ' A start number offsets the count: PrintMaisu = 2 with a start of 10 prints "-
                ' 11".
                W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
            End If
        End If

        ' Advanced for every numbered page, including pages where PrintMaisu was just set from
        ' PageKiroku.
        PrintMaisu = PrintMaisu + 1

        ' The centred style appends " -" to give text such as "- 5 -" and places it at the bottom
        ' of the page.
        If Check頁印刷中央下.Checked = True Then
            W = W & " -"
            Dim fSize2 As Drawing.SizeF = g.MeasureString(W, fInfo, 1000, stringFormat)
            '描画位置を求める

            If HeimenBairitu = 1 Then
                ' A HeimenBairitu of exactly 1 centres the number on PLeft + 90; every other scale
                ' uses PLeft + 180.
                X = PLeft + 90 - fSize2.Width / 2
            Else
                X = PLeft + 180 - fSize2.Width / 2
            End If

            ' Subtracting the full height puts the bottom of the text at PTop + 275, which is 288
            ' mm when PTop is 13.
            Y = PTop + 275 - fSize2.Height
            '描画
            g.DrawString(W, fInfo, System.Drawing.Brushes.Black, X, Y)
        Else
            Dim fSize2 As Drawing.SizeF = g.MeasureString(W, fInfo, 1000, stringFormat)
            If HeimenBairitu = 1 Then
                ' Otherwise the number is right-aligned at the top: its right edge lands at PLeft
                ' + 175 on scale 1 and at PLeft + 385 on other scales.
                X = PLeft + 175 - fSize2.Width
            Else
                X = PLeft + 385 - fSize2.Width
            End If

            ' PTop - 10 is the same height as the version line on scales other than 1.4.
            Y = PTop - 10
            g.DrawString(W, fInfo, System.Drawing.Brushes.Black, X, Y)
        End If
        ' Both exits dispose the same four objects.
        fInfo.Dispose()
        stringFormat.Dispose()
        MojiBrush.Dispose()
        TXTBRUSH.Dispose()
        Exit Sub

    End Sub
End Class
