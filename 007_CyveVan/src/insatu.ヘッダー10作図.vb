' Draws the header of one printed page onto a millimetre-unit Graphics: a date and version line,
' the first Komoku entry, optional qualification and name lines, and then a page number at the top
' right or bottom centre. Between the header and the page number it refreshes PTypeChk, either
' from a work file plus a running helper process or from stored registry values passed to
' PasswordCHK37, 38 or 39, and unless PTypeChk qualifies it tiles a large silver "体験版" down the
' page. PrintkakuninChk0 to 9 and Siyoban5 are cleared on entry and set only when that silver text
' is drawn, so code that reads them after the call can tell which path ran. PrintMaisu is a page
' counter shared across calls and goes up by one per page only while page numbering is on.
Option Strict Off
Option Explicit On

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws on g for the current page; every position is worked out from PLeft and PTop, which it
    ''' sets itself from PrOffsetX, PrOffsetY and the centre-bottom check box, so it must run before
    ''' any caller code that relies on those margins for the same page.
    ''' </summary>
    Private Sub ヘッダー10作図(ByVal g As Graphics)

        Dim 黒ペン = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim 黒ブラシ = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim 表示倍率 As Single
        表示倍率 = 9
        Dim 窓 As Font
        窓 = New Font(InsatuFont, 表示倍率, FontStyle.Regular)

        Dim X座標, Y座標 As Single
        ' A default StringFormat is used only for MeasureString, so that measured sizes match the
        ' plain DrawString calls made without a format.
        Dim sf As New StringFormat
        Dim 文字寸法 As SizeF

        ' The ten markers are zeroed first so values left from an earlier page do not survive;
        ' they become nonzero again only in the branches that draw the silver text.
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
        ' Cleared together with the markers; it is set to the silver text itself whenever that
        ' text is drawn.
        Siyoban5 = ""

        ' From here on every coordinate and font-independent offset is in millimetres, so 105 is a
        ' horizontal position in mm, not pixels.
        g.PageUnit = GraphicsUnit.Millimeter
        '印刷開始位置
        If PrOffsetX <= 5 Then
            ' Both branches meet at an offset of 5: 20 - 5 = 15, the same as the fixed value, so
            ' the left margin never jumps; an offset of 3 gives 17, and a negative offset widens
            ' the margin past 20.
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        If PrOffsetY <= 5 Then
            ' Same shape as the left margin: an offset of 5 gives 15 - 5 = 10, equal to the fixed
            ' value, and an offset of 2 gives 13.
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        If Check頁印刷中央下.Checked = True Then
            ' With the page number centred at the bottom the whole layout moves 4 mm left, which
            ' also shifts the header lines drawn below.
            PLeft = PLeft - 4
        End If
        '印刷開始位置補正
        If Val(DATEprint) = 0 Then
            ' Val reads only a leading number, so when DATEprint is empty or does not begin with
            ' digits the date is left out and only the version text is printed.
            W = "/壁Check５ " & VERSION & "/"
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If


        表示倍率 = 8
        窓 = New Font(InsatuFont, 表示倍率, FontStyle.Regular)

        X座標 = PLeft
        ' The header lines are stacked 3 mm apart; with HeimenBairitu equal to 1.4 the stack
        ' starts 5 mm lower, at PTop - 5, -2, +1 and +4 instead of PTop - 10, -7, -4 and -1.
        If HeimenBairitu = 1.4 Then
            Y座標 = PTop - 5
        Else
            Y座標 = PTop - 10
        End If
        g.DrawString(W, 窓, Brushes.Black, X座標, Y座標)

        ' The first Komoku entry always goes on the second header line, even when it is empty, so
        ' the later lines keep their places.
        W = Komoku(0)
        X座標 = PLeft
        If HeimenBairitu = 1.4 Then
            Y座標 = PTop - 2
        Else
            Y座標 = PTop - 7
        End If
        g.DrawString(W, 窓, Brushes.Black, X座標, Y座標)


        ' Qualification and name are printed only when SikakuNamePrint is 1, and each is skipped
        ' when its Komoku entry is empty.
        If SikakuNamePrint = 1 Then
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                X座標 = PLeft
                If HeimenBairitu = 1.4 Then
                    Y座標 = PTop + 1
                Else
                    Y座標 = PTop - 4
                End If
                g.DrawString(W, 窓, Brushes.Black, X座標, Y座標)
            End If
            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                ' The name takes the line under the qualification when one was printed, otherwise
                ' it moves up into the qualification's slot; for example with PTop 10 and no
                ' qualification it lands at 6 mm instead of 9 mm in the standard layout.
                If Komoku(7) <> "" Then
                    If HeimenBairitu = 1.4 Then
                        Y座標 = PTop + 4
                    Else
                        Y座標 = PTop - 1
                    End If
                Else
                    If HeimenBairitu = 1.4 Then
                        Y座標 = PTop + 1
                    Else
                        Y座標 = PTop - 4
                    End If
                End If
                X座標 = PLeft
                g.DrawString(W, 窓, Brushes.Black, X座標, Y座標)
            End If
        End If


        ' A PTypeChk of 1 skips this first refresh entirely; any other value is checked again here
        ' before the page decides whether to draw the silver text.
        If PTypeChk = 1 Then
        Else
            'その他ドングル接続中
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                ' The work file in TempPath is read as three lines in a fixed order: a product
                ' name, the value kept in USBID, and a date; changing the writer's line order
                ' would misassign all three.
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    Dim st2 As String
                    Dim dat9 As Date
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    st2 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ' With Option Strict Off the third line is converted to Date implicitly, so a
                    ' line that is not a readable date raises an exception here instead of giving
                    ' a default.
                    dat9 = LineInput(fileNO)
                    FileClose(fileNO)
                    ' The product name picks both the helper process that must be running and the
                    ' PTypeChk value that is set when it is found.
                    If st2 = "一般壁量計算" Then
                        Dim pps As System.Diagnostics.Process
                        ' DateDiff with "d" counts calendar-day boundaries, so the absolute value
                        ' is below 1 only when dat9 falls on the same calendar day as Datechk; a
                        ' dat9 one day later gives 1 and leads to Me.Close.
                        For Each pps In System.Diagnostics.Process.GetProcesses
                            If pps.ProcessName = "Ka5HspCk1" Then
                                If System.Math.Abs(DateDiff("d", Datechk, dat9)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    ' Me.Close does not leave this method: control still jumps to
                                    ' the label, the header keeps drawing, and PTypeChk keeps the
                                    ' value it had on entry.
                                    Me.Close()
                                End If
                                ' Jumping past the fallback is what keeps the value just set; only
                                ' the first process with the matching name is looked at.
                                GoTo 確認済1
                            End If
                        Next
                        ' Reached only when no running process has the required name.
                        PTypeChk = 1
確認済1:
                    ElseIf st2 = "一般壁量計算Pro" Then
                        Dim pps As System.Diagnostics.Process
                        For Each pps In System.Diagnostics.Process.GetProcesses
                            If pps.ProcessName = "Ka5HspCk3" Then
                                If System.Math.Abs(DateDiff("d", Datechk, dat9)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo 確認済2
                            End If
                        Next
                        PTypeChk = 1
確認済2:
                    ElseIf st2 = "性能表示計算" Then
                        Dim pps As System.Diagnostics.Process
                        For Each pps In System.Diagnostics.Process.GetProcesses
                            If pps.ProcessName = "Ka5HspCk2" Then
                                If System.Math.Abs(DateDiff("d", Datechk, dat9)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                GoTo 確認済3
                            End If
                        Next
                        PTypeChk = 1
確認済3:
                    Else
                        ' A first line that matches none of the three names leaves PTypeChk at 1.
                        PTypeChk = 1
                    End If
                Else
                    ' The helper executables exist but no work file was found, so PTypeChk falls
                    ' back to 1.
                    PTypeChk = 1
                End If
            Else
                ' This path is taken when none of the three helper executables is in the startup
                ' folder; the stored text is Base64 and is decoded as UTF-8 below.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    ' Close does not end this method either; with an empty setting the decode
                    ' below yields an empty string, so PasswordCHK37 is not called and PTypeChk
                    ' ends at 1. Text that is not valid Base64 makes FromBase64String throw.
                    Me.Close()
                End If
                Dim drUnicode() As Byte = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(drUnicode)

                ' Time_PASSWORD1(0) is built from the second and third characters of each of
                ' Ktsc01 to Ktsc04, and a value whose length is not exactly 4 adds nothing; for
                ' example "A12B" contributes "12", so four valid values give eight characters.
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
                ' Time_PASSWORD1(3) is built the same way from ProNo01 to ProNo04 under the
                ' current-user key named by abhKbPw, and Time_PASSWORD1(2) joins ProNo08, ProNo09
                ' and ProNo10 with hyphens.
                Time_PASSWORD1(3) = ""
                Dim mu1 As Microsoft.Win32.RegistryKey
                mu1 = Microsoft.Win32.Registry.CurrentUser
                mu1 = mu1.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                ' A missing key leaves both entries empty; a missing single value comes back as
                ' Nothing, which has length 0 and is skipped, or becomes an empty part so
                ' Time_PASSWORD1(2) can end up as "--".
                If mu1 Is Nothing Then
                Else
                    W = mu1.GetValue("ProNo01")
                    If Len(W) = 4 Then

                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = mu1.GetValue("ProNo02")
                    If Len(W) = 4 Then

                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = mu1.GetValue("ProNo03")
                    If Len(W) = 4 Then

                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = mu1.GetValue("ProNo04")
                    If Len(W) = 4 Then

                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    Time_PASSWORD1(2) = mu1.GetValue("ProNo08")
                    W = mu1.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = mu1.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                End If
                ' PTypeChk is reset to 1 just before the call, so any other value after this
                ' branch must come from PasswordCHK37.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK37()
                End If
            End If
        End If
        ' In the condition below And binds tighter than Or: 3780268 and 1681963370 qualify on
        ' their own, while the four other values qualify only when TaiSinTokyu and TaiHuTokyu are
        ' both 1.
        If HeimenBairitu = 1.4 Then
            '縮小版
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                'その他ドングル接続中
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                    ' When PTypeChk already qualifies, the same refresh as above is repeated for
                    ' the 1.4 layout, using the labels numbered 4 to 6 and PasswordCHK38, and the
                    ' condition is then tested again.
                    If Dir(TempPath & "ka5work.DAT") <> "" Then
                        Dim st2 As String
                        Dim dat9 As Date
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        st2 = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        dat9 = LineInput(fileNO)
                        FileClose(fileNO)
                        If st2 = "一般壁量計算" Then
                            Dim pps As System.Diagnostics.Process
                            For Each pps In System.Diagnostics.Process.GetProcesses
                                If pps.ProcessName = "Ka5HspCk1" Then
                                    If System.Math.Abs(DateDiff("d", Datechk, dat9)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        ' As before, Close leaves PTypeChk unchanged and drawing
                                        ' continues after the jump.
                                        Me.Close()
                                    End If
                                    GoTo 確認済4
                                End If
                            Next
                            PTypeChk = 1
確認済4:
                        ElseIf st2 = "一般壁量計算Pro" Then
                            Dim pps As System.Diagnostics.Process
                            For Each pps In System.Diagnostics.Process.GetProcesses
                                If pps.ProcessName = "Ka5HspCk3" Then
                                    If System.Math.Abs(DateDiff("d", Datechk, dat9)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo 確認済5
                                End If
                            Next
                            PTypeChk = 1
確認済5:
                        ElseIf st2 = "性能表示計算" Then
                            Dim pps As System.Diagnostics.Process
                            For Each pps In System.Diagnostics.Process.GetProcesses
                                If pps.ProcessName = "Ka5HspCk2" Then
                                    If System.Math.Abs(DateDiff("d", Datechk, dat9)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo 確認済6
                                End If
                            Next
                            PTypeChk = 1
確認済6:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' Same registry path as the first refresh; an empty setting again ends with
                    ' PTypeChk at 1 because the decoded text is empty.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    Dim drUnicode() As Byte = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(drUnicode)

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
                    Dim mu1 As Microsoft.Win32.RegistryKey
                    mu1 = Microsoft.Win32.Registry.CurrentUser
                    mu1 = mu1.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    ' A missing key leaves Time_PASSWORD1(2) and (3) empty before PasswordCHK38
                    ' runs.
                    If mu1 Is Nothing Then
                    Else
                        W = mu1.GetValue("ProNo01")
                        If Len(W) = 4 Then

                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = mu1.GetValue("ProNo02")
                        If Len(W) = 4 Then

                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = mu1.GetValue("ProNo03")
                        If Len(W) = 4 Then

                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = mu1.GetValue("ProNo04")
                        If Len(W) = 4 Then

                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = mu1.GetValue("ProNo08")
                        W = mu1.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = mu1.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                    End If
                    ' Reset to 1 so only PasswordCHK38 can leave a qualifying value.
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        Call PasswordCHK38()
                    End If
                End If
                ' Tested with the refreshed PTypeChk; if it still qualifies nothing is drawn and
                ' the markers stay zero.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                    'ドングル接続中
                Else
                    表示倍率 = 72
                    窓 = New Font("ＭＳ ゴシック", 表示倍率, FontStyle.Bold)
                    ' Five copies of 72 pt bold text are centred on x = 105 mm at PTop + 40, 90,
                    ' 140, 190 and 240; with PTop 10 the centres fall at 50, 100, 150, 200 and 250
                    ' mm.
                    W = "体験版"
                    文字寸法 = g.MeasureString(W, 窓, 5000, sf)
                    X座標 = 105 - 文字寸法.Width / 2
                    Y座標 = PTop + 40 - 文字寸法.Height / 2
                    g.DrawString(W, 窓, Brushes.Silver, X座標, Y座標)
                    X座標 = 105 - 文字寸法.Width / 2
                    Y座標 = PTop + 90 - 文字寸法.Height / 2
                    g.DrawString(W, 窓, Brushes.Silver, X座標, Y座標)
                    ' Siyoban5 is set between draws; its position among them has no effect on the
                    ' output.
                    Siyoban5 = W
                    X座標 = 105 - 文字寸法.Width / 2
                    Y座標 = PTop + 140 - 文字寸法.Height / 2
                    g.DrawString(W, 窓, Brushes.Silver, X座標, Y座標)
                    X座標 = 105 - 文字寸法.Width / 2
                    Y座標 = PTop + 190 - 文字寸法.Height / 2
                    g.DrawString(W, 窓, Brushes.Silver, X座標, Y座標)
                    X座標 = 105 - 文字寸法.Width / 2
                    Y座標 = PTop + 240 - 文字寸法.Height / 2
                    g.DrawString(W, 窓, Brushes.Silver, X座標, Y座標)
                    ' These fixed values are set only together with the silver text, so a nonzero
                    ' marker after the call means it was drawn on this page.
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
                表示倍率 = 72
                窓 = New Font("ＭＳ ゴシック", 表示倍率, FontStyle.Bold)
                ' When PTypeChk did not qualify before the refresh in the 1.4 layout, no refresh
                ' runs and a wider two-copy line is centred on x = 205 mm instead, at the same
                ' five heights.
                W = "体験版　　　体験版"
                文字寸法 = g.MeasureString(W, 窓, 5000, sf)
                X座標 = 205 - 文字寸法.Width / 2
                Y座標 = PTop + 40 - 文字寸法.Height / 2
                g.DrawString(W, 窓, Brushes.Silver, X座標, Y座標)
                X座標 = 205 - 文字寸法.Width / 2
                Y座標 = PTop + 90 - 文字寸法.Height / 2
                g.DrawString(W, 窓, Brushes.Silver, X座標, Y座標)
                X座標 = 205 - 文字寸法.Width / 2
                Y座標 = PTop + 140 - 文字寸法.Height / 2
                g.DrawString(W, 窓, Brushes.Silver, X座標, Y座標)
                X座標 = 205 - 文字寸法.Width / 2
                Y座標 = PTop + 190 - 文字寸法.Height / 2
                g.DrawString(W, 窓, Brushes.Silver, X座標, Y座標)
                ' Here Siyoban5 holds the two-copy text, so a caller comparing it with the single
                ' text can tell the layouts apart.
                Siyoban5 = W
                X座標 = 205 - 文字寸法.Width / 2
                Y座標 = PTop + 240 - 文字寸法.Height / 2
                g.DrawString(W, 窓, Brushes.Silver, X座標, Y座標)
                ' Same marker values as the other silver-text branches.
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
            '標準版
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                'その他ドングル接続中
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                    ' Standard layout: the same refresh as in the 1.4 layout, with labels 7 to 9,
                    ' runs only when PTypeChk already qualifies, and ends in PasswordCHK39 on the
                    ' registry path.
                    If Dir(TempPath & "ka5work.DAT") <> "" Then
                        Dim st2 As String
                        Dim dat9 As Date
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        st2 = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        dat9 = LineInput(fileNO)
                        FileClose(fileNO)
                        If st2 = "一般壁量計算" Then
                            Dim pps As System.Diagnostics.Process
                            For Each pps In System.Diagnostics.Process.GetProcesses
                                If pps.ProcessName = "Ka5HspCk1" Then
                                    If System.Math.Abs(DateDiff("d", Datechk, dat9)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        ' Close leaves PTypeChk as it was and the method goes on
                                        ' to the jump.
                                        Me.Close()
                                    End If
                                    GoTo 確認済7
                                End If
                            Next
                            PTypeChk = 1
確認済7:
                        ElseIf st2 = "一般壁量計算Pro" Then
                            Dim pps As System.Diagnostics.Process
                            For Each pps In System.Diagnostics.Process.GetProcesses
                                If pps.ProcessName = "Ka5HspCk3" Then
                                    If System.Math.Abs(DateDiff("d", Datechk, dat9)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo 確認済8
                                End If
                            Next
                            PTypeChk = 1
確認済8:
                        ElseIf st2 = "性能表示計算" Then
                            Dim pps As System.Diagnostics.Process
                            For Each pps In System.Diagnostics.Process.GetProcesses
                                If pps.ProcessName = "Ka5HspCk2" Then
                                    If System.Math.Abs(DateDiff("d", Datechk, dat9)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo 確認済9
                                End If
                            Next
                            PTypeChk = 1
確認済9:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' An empty setting gives an empty decoded string, so PasswordCHK39 is skipped
                    ' and PTypeChk stays 1.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    Dim drUnicode() As Byte = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(drUnicode)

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
                    Dim mu1 As Microsoft.Win32.RegistryKey
                    mu1 = Microsoft.Win32.Registry.CurrentUser
                    mu1 = mu1.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    ' Without the key, Time_PASSWORD1(2) and (3) stay empty for PasswordCHK39.
                    If mu1 Is Nothing Then
                    Else
                        W = mu1.GetValue("ProNo01")
                        If Len(W) = 4 Then

                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = mu1.GetValue("ProNo02")
                        If Len(W) = 4 Then

                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = mu1.GetValue("ProNo03")
                        If Len(W) = 4 Then

                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = mu1.GetValue("ProNo04")
                        If Len(W) = 4 Then

                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = mu1.GetValue("ProNo08")
                        W = mu1.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = mu1.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                    End If
                    ' Reset to 1 so only PasswordCHK39 can leave a qualifying value.
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        Call PasswordCHK39()
                    End If
                End If
                ' Same precedence as before; a qualifying value leaves the page without silver
                ' text and the markers at zero.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                    'ドングル接続中
                Else
                    表示倍率 = 72
                    窓 = New Font("ＭＳ ゴシック", 表示倍率, FontStyle.Bold)
                    ' Same five single-text copies on x = 105 mm as in the 1.4 layout.
                    W = "体験版"
                    文字寸法 = g.MeasureString(W, 窓, 5000, sf)
                    X座標 = 105 - 文字寸法.Width / 2
                    Y座標 = PTop + 40 - 文字寸法.Height / 2
                    g.DrawString(W, 窓, Brushes.Silver, X座標, Y座標)
                    Siyoban5 = W
                    X座標 = 105 - 文字寸法.Width / 2
                    Y座標 = PTop + 90 - 文字寸法.Height / 2
                    g.DrawString(W, 窓, Brushes.Silver, X座標, Y座標)
                    X座標 = 105 - 文字寸法.Width / 2
                    Y座標 = PTop + 140 - 文字寸法.Height / 2
                    g.DrawString(W, 窓, Brushes.Silver, X座標, Y座標)
                    X座標 = 105 - 文字寸法.Width / 2
                    Y座標 = PTop + 190 - 文字寸法.Height / 2
                    g.DrawString(W, 窓, Brushes.Silver, X座標, Y座標)
                    X座標 = 105 - 文字寸法.Width / 2
                    Y座標 = PTop + 240 - 文字寸法.Height / 2
                    g.DrawString(W, 窓, Brushes.Silver, X座標, Y座標)
                    ' Markers set only because the text was drawn.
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
                    'ドングル非接続
                End If
            Else
                表示倍率 = 72
                窓 = New Font("ＭＳ ゴシック", 表示倍率, FontStyle.Bold)
                ' PTypeChk did not qualify before the refresh, so the single text is drawn at once
                ' without reading the work file or registry.
                W = "体験版"
                文字寸法 = g.MeasureString(W, 窓, 5000, sf)
                X座標 = 105 - 文字寸法.Width / 2
                Y座標 = PTop + 40 - 文字寸法.Height / 2
                g.DrawString(W, 窓, Brushes.Silver, X座標, Y座標)
                X座標 = 105 - 文字寸法.Width / 2
                Y座標 = PTop + 90 - 文字寸法.Height / 2
                g.DrawString(W, 窓, Brushes.Silver, X座標, Y座標)
                X座標 = 105 - 文字寸法.Width / 2
                Y座標 = PTop + 140 - 文字寸法.Height / 2
                g.DrawString(W, 窓, Brushes.Silver, X座標, Y座標)
                Siyoban5 = W
                X座標 = 105 - 文字寸法.Width / 2
                Y座標 = PTop + 190 - 文字寸法.Height / 2
                g.DrawString(W, 窓, Brushes.Silver, X座標, Y座標)
                X座標 = 105 - 文字寸法.Width / 2
                Y座標 = PTop + 240 - 文字寸法.Height / 2
                g.DrawString(W, 窓, Brushes.Silver, X座標, Y座標)
                ' Same marker values as every other silver-text branch.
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
        '文字サイズ
        表示倍率 = 10.5
        窓 = New Font(InsatuFont, 表示倍率, FontStyle.Regular)
        ' With page numbering off the method returns here, so PrintMaisu is not advanced and no
        ' number is drawn.
        If Me.Checkページ印刷.Checked = True Then
            ' For print type 31 with the plan view checked, the number jumps ahead to the recorded
            ' page when it is larger than the counter: PrintMaisu 3 and PageKiroku(1) 5 give "-
            ' 5", then PrintMaisu becomes 5 and is raised to 6 below.
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu Then
                W = "- " & PageKiroku(1)
                PrintMaisu = PageKiroku(1)
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True _
                And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
                ' + binds tighter than &, so this is "- " followed by PageKiroku(30) + 1; a
                ' recorded 7 prints "- 8".
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True _
                And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
                ' Gives the same number as the branch above; the two differ only in the state of
                ' the hardware-list check box.
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 33 And Check性能平面図.Checked = True And PageKiroku(9) > 0 And PageKiroku(9) > PrintMaisu Then
                ' Print type 33 uses the page recorded in PageKiroku(9) in the same way as type
                ' 31.
                W = "- " & PageKiroku(9)
                PrintMaisu = PageKiroku(9)
            ElseIf Check表紙.Checked = True Then
                ' With the cover page checked the plain counter is printed and the start number
                ' box is ignored.
                W = "- " & PrintMaisu
            ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                ' A blank, non-numeric, zero or negative start number leaves the counter as
                ' printed.
                W = "- " & PrintMaisu
            Else
                ' The start number shifts the counter: start 10 with PrintMaisu 1 prints "- 10",
                ' and the next page prints "- 11".
                W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
            End If

        Else
            Exit Sub
        End If
        ' Advanced once per page after the label is built, so the next call prints the following
        ' number.
        PrintMaisu = PrintMaisu + 1
        If Check頁印刷中央下.Checked = True Then
            ' Centred form adds a trailing dash, giving "- n -", whose width is measured before it
            ' is placed.
            W = W & " -"
            文字寸法 = g.MeasureString(W, 窓, 1000, sf)


            ' Any HeimenBairitu other than exactly 1, including 1.4, uses the wider centre at
            ' PLeft + 180.
            If HeimenBairitu = 1 Then
                X座標 = PLeft + 90 - 文字寸法.Width / 2
            Else
                X座標 = PLeft + 180 - 文字寸法.Width / 2
            End If
            ' The text's bottom edge sits at PTop + 275 mm, so a taller font moves its top up
            ' rather than off the page.
            Y座標 = PTop + 275 - 文字寸法.Height
            g.DrawString(W, 窓, Brushes.Black, X座標, Y座標)

        Else
            文字寸法 = g.MeasureString(W, 窓, 1000, sf)

            If HeimenBairitu = 1 Then
                ' Right-aligned: the text ends at PLeft + 175 mm, or PLeft + 385 mm when
                ' HeimenBairitu is not 1, and its top matches the first header line of the
                ' standard layout at PTop - 10.
                X座標 = PLeft + 175 - 文字寸法.Width
            Else
                X座標 = PLeft + 385 - 文字寸法.Width
            End If
            Y座標 = PTop - 10
            g.DrawString(W, 窓, Brushes.Black, X座標, Y座標)
        End If

    End Sub
End Class
