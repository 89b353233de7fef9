Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the header of a printed page in millimetres and decides whether the page gets the
    ''' trial watermark. It first resets the PrintkakuninChk fields and Siyoban5, sets the margins
    ''' PLeft and PTop from the printer offsets, and prints the title, the Komoku(0) line and the
    ''' optional qualification and name lines. A license check then sets the shared PTypeChk, using
    ''' either a helper process plus a work file or a stored registry value plus PasswordCHK13,
    ''' PasswordCHK14 or PasswordCHK15. If PTypeChk is not one of the accepted values, five rows of
    ''' large silver text are drawn and the check fields get fixed values. Last, the page number is
    ''' printed and PrintMaisu is advanced, so each call consumes one page number.
    ''' </summary>
    Private Sub ヘッダー31作図(ByVal g As Graphics)
        Dim PenN As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim BlackBr As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FontSize As Single = 9
        Dim IFont As New Font(InsatuFont, FontSize, FontStyle.Regular)
        Dim sf As New StringFormat
        Dim DrawX As Single
        Dim DrawY As Single
        ' Every check field and Siyoban5 starts cleared on each call. They hold non-zero or
        ' non-empty values after this method only if the watermark branch below ran on this page.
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
        'サイズの単位をmmにする
        g.PageUnit = GraphicsUnit.Millimeter
        '印刷可能範囲判定
        If PrOffsetX <= 5 Then
            ' Printers with a small hardware offset get a margin measured from the physical edge.
            ' For example, PrOffsetX = 3 gives PLeft = 17, and any offset above 5 gives a fixed
            ' 15.
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        If PrOffsetY <= 5 Then
            ' This follows the same rule vertically. For example, PrOffsetY = 4 gives PTop = 11,
            ' and larger offsets give 10. Every later y coordinate, including the watermark rows
            ' and the page number, is measured from PTop.
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        ' A centred page number at the bottom moves the whole header 4 mm to the left. For
        ' example, PLeft 17 becomes 13.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If
        'タイトル印字
        If Val(DATEprint) = 0 Then
            ' Val of an empty or non-numeric DATEprint is 0, so the title then carries only the
            ' version text, without a date prefix.
            W = "/壁Check５ " & VERSION & "/"
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If

        ' The title block uses 8 points instead of the initial 9. The old font is disposed before
        ' it is replaced so that its GDI handle is released.
        FontSize = 8
        IFont.Dispose()
        IFont = New Font(InsatuFont, FontSize, FontStyle.Regular)

        If HeimenBairitu = 1.4 Then
            ' At a scale of 1.4 the whole title block sits 5 mm lower than at other scales. Each
            ' following line keeps the same 5 mm difference.
            g.DrawString(W, IFont, Brushes.Black, PLeft, PTop - 5)
        Else
            g.DrawString(W, IFont, Brushes.Black, PLeft, PTop - 10)
        End If
        ' Komoku(0) is drawn 3 mm below the title in both scale cases.
        W = Komoku(0)
        If HeimenBairitu = 1.4 Then
            g.DrawString(W, IFont, Brushes.Black, PLeft, PTop - 2)
        Else
            g.DrawString(W, IFont, Brushes.Black, PLeft, PTop - 7)
        End If
        ' The qualification and name lines are printed only when SikakuNamePrint is 1. Each line
        ' is skipped when its Komoku entry is empty.
        If SikakuNamePrint = 1 Then
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                If HeimenBairitu = 1.4 Then
                    g.DrawString(W, IFont, Brushes.Black, PLeft, PTop + 1)
                Else
                    g.DrawString(W, IFont, Brushes.Black, PLeft, PTop - 4)
                End If

            End If
            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                ' The name moves down one more 3 mm step when the qualification line above it was
                ' printed. Otherwise it takes the qualification's slot, so no blank line is left.
                If Komoku(7) <> "" Then
                    If HeimenBairitu = 1.4 Then
                        g.DrawString(W, IFont, Brushes.Black, PLeft, PTop + 4)
                    Else
                        g.DrawString(W, IFont, Brushes.Black, PLeft, PTop - 1)
                    End If

                Else
                    If HeimenBairitu = 1.4 Then
                        g.DrawString(W, IFont, Brushes.Black, PLeft, PTop + 1)
                    Else
                        g.DrawString(W, IFont, Brushes.Black, PLeft, PTop - 4)
                    End If

                End If

            End If
        End If

        ' ライセンス認証
        'マッチング
        If PTypeChk <> 1 Then
            ' The helper-process route is used when any of the three helper executables exists
            ' next to the application. Otherwise the registry route in the Else branch is used.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", vbNormal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", vbNormal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", vbNormal) <> "" Then


                ' Without the work file in TempPath, verification fails at once with PTypeChk = 1.
                If Dir(TempPath & "ka5work.DAT", vbNormal) = "" Then
                    PTypeChk = 1
                Else
                    Dim UsbName As String
                    Dim Datecmp As Date
                    Dim p As System.Diagnostics.Process
                    ' The work file is read as three lines, in this order: a name, the USBID kept
                    ' in the shared field, and a date. The file is closed before any process
                    ' checks run.
                    fileNO = FreeFile()
                    'ファイルを開く（入力用として開く）
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    UsbName = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ' The third line is converted to a Date on assignment. A line that cannot be
                    ' parsed as a date raises an error here.
                    Datecmp = LineInput(fileNO)
                    FileClose(fileNO)
                    ' The name in the work file picks which helper process must be running and
                    ' which PTypeChk value a match grants. An unknown name falls to the final Else
                    ' and gets PTypeChk = 1.
                    If UsbName = "一般壁量計算" Then
                        Dim HspFound As Boolean = False
                        ' The process list is scanned by name. The loop stops at the first
                        ' matching process, whether it passes or fails the date test.
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk1" Then
                                HspFound = True
                                '登録日とソフト起動日を確認
                                If System.Math.Abs(DateDiff("d", Datechk, Datecmp)) < 1 Then
                                    ' DateDiff with "d" counts day boundaries, so the test passes
                                    ' only when Datechk and the file date fall on the same
                                    ' calendar day. A file dated the previous day gives 1, and the
                                    ' form is closed.
                                    PTypeChk = 2789100
                                    Exit For
                                Else
                                    ' On a date mismatch the form is closed and PTypeChk keeps
                                    ' whatever value it had before this block.
                                    Me.Close()
                                    Exit For
                                End If
                            End If
                        Next
                        ' If no process with the required name is running, verification fails with
                        ' PTypeChk = 1.
                        If Not HspFound Then
                            PTypeChk = 1

                        End If
                    ElseIf UsbName = "一般壁量計算Pro" Then
                        ' This is the same scan as above for the second name, with its own helper
                        ' process and its own granted value.
                        Dim HspFound As Boolean = False
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk3" Then
                                HspFound = True
                                '登録日とソフト起動日を確認
                                If System.Math.Abs(DateDiff("d", Datechk, Datecmp)) < 1 Then
                                    PTypeChk = 2789200
                                    Exit For
                                Else
                                    Me.Close()
                                    Exit For
                                End If
                            End If
                        Next
                        If Not HspFound Then
                            PTypeChk = 1

                        End If
                    ElseIf UsbName = "性能表示計算" Then
                        ' This is the same scan for the third name, which grants the value that
                        ' the later acceptance test admits on its own, without the TaiSinTokyu and
                        ' TaiHuTokyu conditions.
                        Dim HspFound As Boolean = False
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk2" Then
                                HspFound = True

                                '登録日とソフト起動日を確認

                                If System.Math.Abs(DateDiff("d", Datechk, Datecmp)) < 1 Then
                                    PTypeChk = 3780268
                                    Exit For
                                Else
                                    Me.Close()
                                    Exit For
                                End If

                            End If
                        Next
                        If Not HspFound Then
                            PTypeChk = 1
                        End If
                    Else
                        ' A work-file name matching none of the three names counts as a failure.
                        PTypeChk = 1
                    End If
                End If
            Else
                '値の取得を試みる
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                ' An empty stored value closes the form. Execution still continues with the lines
                ' below in this call.
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                ' The stored value is held as Base64 text of UTF-8 bytes. A value that is not
                ' valid Base64 makes FromBase64String throw.
                Dim bytes As Byte() = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes)
                Time_PASSWORD1(0) = ""
                ' Time_PASSWORD1(0) is assembled from up to four settings. Each one contributes
                ' only its 2nd and 3rd characters, and only when it is exactly 4 characters long.
                ' For example, four valid values give an 8-character string, and a missing or
                ' wrong-length value is skipped without leaving a gap.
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

                ' Time_PASSWORD1(3) and Time_PASSWORD1(2) are cleared first, so both stay empty
                ' when the key under HKEY_CURRENT_USER named by abhKbPw does not exist.
                Time_PASSWORD1(3) = ""
                Dim regkey As Microsoft.Win32.RegistryKey
                regkey = Microsoft.Win32.Registry.CurrentUser
                ' OpenSubKey returns Nothing for a missing key and opens it read-only otherwise.
                regkey = regkey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If regkey Is Nothing Then
                Else
                    ' ProNo01 to ProNo04 are joined into Time_PASSWORD1(3) by the same
                    ' middle-two-characters rule as the Ktsc settings.
                    W = regkey.GetValue("ProNo01")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                    W = regkey.GetValue("ProNo02")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = regkey.GetValue("ProNo03")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = regkey.GetValue("ProNo04")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens. A missing
                    ' value still leaves its hyphen, so three missing values give "--".
                    Time_PASSWORD1(2) = regkey.GetValue("ProNo08")
                    W = regkey.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = regkey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                End If
                ' PTypeChk is set to 1 before the password routine runs, so any accepted value has
                ' to come from the call that follows.
                PTypeChk = 1

                If PASSWORD1 <> "" Then
                    ' The password routine runs only when the decoded value is non-empty. It works
                    ' from PASSWORD1 and the Time_PASSWORD1 entries filled in above.
                    PasswordCHK13()
                End If
            End If
        End If
        ' The watermark section splits first on scale. Scale 1.4 uses PasswordCHK14 and can draw a
        ' double-width watermark. Any other scale uses PasswordCHK15 and always uses the
        ' single-width layout.
        If HeimenBairitu = 1.4 Then
            ' This is the acceptance test. Two values pass by themselves, while the other four
            ' pass only when TaiSinTokyu and TaiHuTokyu are both 1. Verification repeats only for
            ' a value that already passes here, and any other value goes straight to the watermark
            ' in the Else branch.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                Dim UsbName As String
                Dim Datecmp As Date
                Dim p As System.Diagnostics.Process

                ' This repeats the verification of the header section with the same file, process
                ' and date rules. Its registry route ends in PasswordCHK14 instead.
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe", vbNormal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", vbNormal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", vbNormal) <> "" Then


                    If Dir(TempPath & "ka5work.DAT", vbNormal) = "" Then
                        PTypeChk = 1
                    Else

                        fileNO = FreeFile()
                        'ファイルを開く（入力用として開く）
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        UsbName = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        Datecmp = LineInput(fileNO)
                        FileClose(fileNO)
                        If UsbName = "一般壁量計算" Then
                            Dim HspFound As Boolean = False
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk1" Then
                                    HspFound = True
                                    '登録日とソフト起動日を確認
                                    If System.Math.Abs(DateDiff("d", Datechk, Datecmp)) < 1 Then
                                        PTypeChk = 2789100
                                        Exit For
                                    Else
                                        Me.Close()
                                        Exit For
                                    End If
                                End If
                            Next
                            If Not HspFound Then
                                PTypeChk = 1

                            End If
                        ElseIf UsbName = "一般壁量計算Pro" Then
                            Dim HspFound As Boolean = False
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk3" Then
                                    HspFound = True
                                    '登録日とソフト起動日を確認
                                    If System.Math.Abs(DateDiff("d", Datechk, Datecmp)) < 1 Then
                                        PTypeChk = 2789200
                                        Exit For
                                    Else
                                        Me.Close()
                                        Exit For
                                    End If
                                End If
                            Next
                            If Not HspFound Then
                                PTypeChk = 1

                            End If
                        ElseIf UsbName = "性能表示計算" Then
                            Dim HspFound As Boolean = False
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk2" Then
                                    HspFound = True

                                    '登録日とソフト起動日を確認

                                    If System.Math.Abs(DateDiff("d", Datechk, Datecmp)) < 1 Then
                                        PTypeChk = 3780268
                                        Exit For
                                    Else
                                        Me.Close()
                                        Exit For
                                    End If

                                End If
                            Next
                            If Not HspFound Then
                                PTypeChk = 1
                            End If
                        Else
                            PTypeChk = 1
                        End If
                    End If
                Else

                    '値の取得を試みる
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    Dim bytes As Byte() = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes)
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
                    Dim regkey As Microsoft.Win32.RegistryKey
                    regkey = Microsoft.Win32.Registry.CurrentUser
                    regkey = regkey.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If regkey Is Nothing Then
                    Else
                        W = regkey.GetValue("ProNo01")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                        W = regkey.GetValue("ProNo02")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        W = regkey.GetValue("ProNo03")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        W = regkey.GetValue("ProNo04")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        Time_PASSWORD1(2) = regkey.GetValue("ProNo08")
                        W = regkey.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = regkey.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                    End If
                    ' PTypeChk is reset to 1 before the call, so a failed or skipped PasswordCHK14
                    ' leaves the page unaccepted and watermarked.
                    PTypeChk = 1

                    If PASSWORD1 <> "" Then
                        PasswordCHK14()
                    End If
                End If


                ' The acceptance test is applied again to the value produced by the second
                ' verification. Only a failure draws the watermark.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                Else
                    FontSize = 72
                    IFont.Dispose()
                    ' The watermark uses a fixed font name in bold at 72 points, independent of
                    ' InsatuFont. The previous font is disposed before it is replaced.
                    IFont = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)

                    W = "体験版"
                    ' The layout width of 5000 mm keeps the text from wrapping, so sizeZ is the
                    ' true single-line size used for centring.
                    Dim sizeZ As SizeF = g.MeasureString(W, IFont, 5000, sf)

                    ' Each row is centred on x = 105 mm, and each row's vertical centre sits at
                    ' PTop + 40, 90, 140, 190 and 240. For example, PTop = 11 puts the centres at
                    ' 51, 101, 151, 201 and 251 mm.
                    DrawX = 105 - (sizeZ.Width / 2)
                    DrawY = PTop + 40 - sizeZ.Height / 2
                    g.DrawString(W, IFont, Brushes.Silver, DrawX, DrawY)

                    DrawX = 105 - (sizeZ.Width / 2)
                    DrawY = PTop + 90 - sizeZ.Height / 2
                    g.DrawString(W, IFont, Brushes.Silver, DrawX, DrawY)
                    ' Siyoban5 records the watermark text, so it is non-empty after this method
                    ' exactly when a watermark was drawn.
                    Siyoban5 = W
                    DrawX = 105 - (sizeZ.Width / 2)
                    DrawY = PTop + 140 - sizeZ.Height / 2
                    g.DrawString(W, IFont, Brushes.Silver, DrawX, DrawY)
                    DrawX = 105 - (sizeZ.Width / 2)
                    DrawY = PTop + 190 - sizeZ.Height / 2
                    g.DrawString(W, IFont, Brushes.Silver, DrawX, DrawY)
                    DrawX = 105 - (sizeZ.Width / 2)
                    DrawY = PTop + 240 - sizeZ.Height / 2
                    g.DrawString(W, IFont, Brushes.Silver, DrawX, DrawY)
                    ' The check fields get a fixed set of non-zero values only in a watermark
                    ' branch. Every call resets them to 0 at the start, so they describe the
                    ' current page.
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
                FontSize = 72
                IFont.Dispose()
                IFont = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)

                ' When PTypeChk failed the test on entry at scale 1.4, a two-copy string is drawn
                ' instead, centred on x = 205 mm so that it spans the wider page area.
                W = "体験版　　　体験版"
                Dim sizeZ As SizeF = g.MeasureString(W, IFont, 5000, sf)

                DrawX = 205 - (sizeZ.Width / 2)
                DrawY = PTop + 40 - sizeZ.Height / 2
                g.DrawString(W, IFont, Brushes.Silver, DrawX, DrawY)

                DrawX = 205 - (sizeZ.Width / 2)
                DrawY = PTop + 90 - sizeZ.Height / 2
                g.DrawString(W, IFont, Brushes.Silver, DrawX, DrawY)
                DrawX = 205 - (sizeZ.Width / 2)
                DrawY = PTop + 140 - sizeZ.Height / 2
                g.DrawString(W, IFont, Brushes.Silver, DrawX, DrawY)
                DrawX = 205 - (sizeZ.Width / 2)
                DrawY = PTop + 190 - sizeZ.Height / 2
                g.DrawString(W, IFont, Brushes.Silver, DrawX, DrawY)
                ' Siyoban5 is set to the double-width string here, not the single word used in the
                ' other branches.
                Siyoban5 = W
                DrawX = 205 - (sizeZ.Width / 2)
                DrawY = PTop + 240 - sizeZ.Height / 2
                g.DrawString(W, IFont, Brushes.Silver, DrawX, DrawY)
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
            ' This branch is for every scale other than 1.4. It follows the same pattern as the
            ' 1.4 branch: it re-verifies only an already accepted PTypeChk, and its registry route
            ' ends in PasswordCHK15.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                Dim UsbName As String
                Dim Datecmp As Date
                Dim p As System.Diagnostics.Process

                ' The helper-process check is the same as in the earlier blocks.
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe", vbNormal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", vbNormal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", vbNormal) <> "" Then


                    If Dir(TempPath & "ka5work.DAT", vbNormal) = "" Then
                        PTypeChk = 1
                    Else

                        fileNO = FreeFile()
                        'ファイルを開く（入力用として開く）
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        UsbName = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        Datecmp = LineInput(fileNO)
                        FileClose(fileNO)
                        If UsbName = "一般壁量計算" Then
                            Dim HspFound As Boolean = False
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk1" Then
                                    HspFound = True
                                    '登録日とソフト起動日を確認
                                    If System.Math.Abs(DateDiff("d", Datechk, Datecmp)) < 1 Then
                                        PTypeChk = 2789100
                                        Exit For
                                    Else
                                        Me.Close()
                                        Exit For
                                    End If
                                End If
                            Next
                            If Not HspFound Then
                                PTypeChk = 1

                            End If
                        ElseIf UsbName = "一般壁量計算Pro" Then
                            Dim HspFound As Boolean = False
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk3" Then
                                    HspFound = True
                                    '登録日とソフト起動日を確認
                                    If System.Math.Abs(DateDiff("d", Datechk, Datecmp)) < 1 Then
                                        PTypeChk = 2789200
                                        Exit For
                                    Else
                                        Me.Close()
                                        Exit For
                                    End If
                                End If
                            Next
                            If Not HspFound Then
                                PTypeChk = 1

                            End If
                        ElseIf UsbName = "性能表示計算" Then
                            Dim HspFound As Boolean = False
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk2" Then
                                    HspFound = True

                                    '登録日とソフト起動日を確認

                                    If System.Math.Abs(DateDiff("d", Datechk, Datecmp)) < 1 Then
                                        PTypeChk = 3780268
                                        Exit For
                                    Else
                                        Me.Close()
                                        Exit For
                                    End If

                                End If
                            Next
                            If Not HspFound Then
                                PTypeChk = 1
                            End If
                        Else
                            PTypeChk = 1
                        End If
                    End If
                Else

                    '値の取得を試みる
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    Dim bytes As Byte() = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes)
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
                    Dim regkey As Microsoft.Win32.RegistryKey
                    regkey = Microsoft.Win32.Registry.CurrentUser
                    regkey = regkey.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If regkey Is Nothing Then
                    Else
                        W = regkey.GetValue("ProNo01")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                        W = regkey.GetValue("ProNo02")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        W = regkey.GetValue("ProNo03")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        W = regkey.GetValue("ProNo04")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        Time_PASSWORD1(2) = regkey.GetValue("ProNo08")
                        W = regkey.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = regkey.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                    End If
                    ' As in the other blocks, 1 is the default, and only PasswordCHK15 can replace
                    ' it before the test below.
                    PTypeChk = 1

                    If PASSWORD1 <> "" Then
                        PasswordCHK15()
                    End If
                End If

                ' The re-verified value is tested again, and a failure draws the single-width
                ' watermark centred on x = 105 mm.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                Else


                    FontSize = 72
                    IFont.Dispose()
                    IFont = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)

                    W = "体験版"
                    Dim sizeZ As SizeF = g.MeasureString(W, IFont, 5000, sf)

                    DrawX = 105 - (sizeZ.Width / 2)
                    DrawY = PTop + 40 - sizeZ.Height / 2
                    g.DrawString(W, IFont, Brushes.Silver, DrawX, DrawY)
                    ' Siyoban5 is assigned after the first row in this branch. The value it ends
                    ' with is the same, since the rows all use the same text.
                    Siyoban5 = W

                    DrawX = 105 - (sizeZ.Width / 2)
                    DrawY = PTop + 90 - sizeZ.Height / 2
                    g.DrawString(W, IFont, Brushes.Silver, DrawX, DrawY)
                    DrawX = 105 - (sizeZ.Width / 2)
                    DrawY = PTop + 140 - sizeZ.Height / 2
                    g.DrawString(W, IFont, Brushes.Silver, DrawX, DrawY)
                    DrawX = 105 - (sizeZ.Width / 2)
                    DrawY = PTop + 190 - sizeZ.Height / 2
                    g.DrawString(W, IFont, Brushes.Silver, DrawX, DrawY)
                    DrawX = 105 - (sizeZ.Width / 2)
                    DrawY = PTop + 240 - sizeZ.Height / 2
                    g.DrawString(W, IFont, Brushes.Silver, DrawX, DrawY)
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
                ' A PTypeChk that failed the test on entry at this scale draws the single-width
                ' watermark with no re-verification.
                FontSize = 72
                IFont.Dispose()
                IFont = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)

                W = "体験版"
                Dim sizeZ As SizeF = g.MeasureString(W, IFont, 5000, sf)

                DrawX = 105 - (sizeZ.Width / 2)
                DrawY = PTop + 40 - sizeZ.Height / 2
                g.DrawString(W, IFont, Brushes.Silver, DrawX, DrawY)

                DrawX = 105 - (sizeZ.Width / 2)
                DrawY = PTop + 90 - sizeZ.Height / 2
                g.DrawString(W, IFont, Brushes.Silver, DrawX, DrawY)
                DrawX = 105 - (sizeZ.Width / 2)
                DrawY = PTop + 140 - sizeZ.Height / 2
                g.DrawString(W, IFont, Brushes.Silver, DrawX, DrawY)
                Siyoban5 = W
                DrawX = 105 - (sizeZ.Width / 2)
                DrawY = PTop + 190 - sizeZ.Height / 2
                g.DrawString(W, IFont, Brushes.Silver, DrawX, DrawY)
                DrawX = 105 - (sizeZ.Width / 2)
                DrawY = PTop + 240 - sizeZ.Height / 2
                g.DrawString(W, IFont, Brushes.Silver, DrawX, DrawY)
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

        ' The page number uses InsatuFont at 10.5 points and is drawn only when page printing is
        ' checked. PrintMaisu is left unchanged otherwise.
        FontSize = 10.5
        IFont.Dispose()
        IFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        If Checkページ印刷.Checked = True Then
            ' For print type 31 with the plan drawing checked, the number jumps forward to the
            ' recorded page PageKiroku(1) when that is ahead of the running count. For example, a
            ' PrintMaisu of 2 and a PageKiroku(1) of 5 print "- 5" and leave PrintMaisu at 6.
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu Then
                W = "- " & PageKiroku(1)
                PrintMaisu = PageKiroku(1)

            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And ((PageKiroku(30) + 1) > 0) And (PageKiroku(30) + 1) > PrintMaisu Then
                ' Type 32 jumps to PageKiroku(30) + 1 when the hardware plan box is checked. The
                ' next two branches do the same thing whether or not the hardware list box is
                ' checked.
                W = "- " & (PageKiroku(30) + 1)
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And ((PageKiroku(30) + 1) > 0) And (PageKiroku(30) + 1) > PrintMaisu Then
                W = "- " & (PageKiroku(30) + 1)
                PrintMaisu = PageKiroku(30) + 1

            ElseIf INSATUNO = 33 And Check性能平面図.Checked = True And PageKiroku(9) > 0 And PageKiroku(9) > PrintMaisu Then
                ' Type 33 jumps to PageKiroku(9) under the same ahead-of-count rule when its plan
                ' box is checked.
                W = "- " & PageKiroku(9)
                PrintMaisu = PageKiroku(9)


            ElseIf Check表紙.Checked = True Then
                ' With a cover page, the running count is printed as it is and the start number is
                ' ignored.
                W = "- " & PrintMaisu
            ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                ' Fix(Val(...)) turns an empty, non-numeric, zero or negative start number into no
                ' offset.
                W = "- " & PrintMaisu
            Else
                ' A positive start number shifts the printed number without changing PrintMaisu.
                ' For example, a PrintMaisu of 3 with a start number of 10 prints "- 12".
                W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
            End If

            ' PrintMaisu advances once per header drawn. A later page's number depends on how many
            ' times this method has already run.
            PrintMaisu = PrintMaisu + 1


            If Check頁印刷中央下.Checked = True Then
                ' A centred number gets a closing dash, for example "- 5 -". Its width is measured
                ' after this so that the centring includes both dashes.
                W = W & " -"
                Dim sizeZ As SizeF = g.MeasureString(W, IFont, 1000, sf)

                If HeimenBairitu = 1 Then
                    ' At scale 1 the bottom number is centred on PLeft + 90. At any other scale it
                    ' is centred on PLeft + 180, so that it sits under the wider layout.
                    DrawX = PLeft + 90 - (sizeZ.Width / 2)
                Else
                    DrawX = PLeft + 180 - (sizeZ.Width / 2)
                End If

                ' Subtracting the text height puts the bottom of the number at PTop + 275 mm.
                DrawY = PTop + 275 - sizeZ.Height
                g.DrawString(W, IFont, Brushes.Black, DrawX, DrawY)
            Else
                Dim sizeZ As SizeF = g.MeasureString(W, IFont, 1000, sf)

                If HeimenBairitu = 1 Then
                    ' The right-aligned number ends at PLeft + 175 at scale 1 and at PLeft + 385
                    ' otherwise. It is drawn 10 mm above PTop, level with the upper header lines.
                    DrawX = PLeft + 175 - sizeZ.Width
                Else
                    DrawX = PLeft + 385 - sizeZ.Width
                End If
                DrawY = PTop - 10
                g.DrawString(W, IFont, Brushes.Black, DrawX, DrawY)
            End If
        End If
        ' The font last created is released, along with the pen and brush made at the start, so no
        ' GDI handles outlive the call.
        IFont.Dispose()
        PenN.Dispose()
        BlackBr.Dispose()


    End Sub

End Class
