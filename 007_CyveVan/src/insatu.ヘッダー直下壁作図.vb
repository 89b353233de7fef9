Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the page header in millimetre units: a version title with an optional date, the first
    ''' header item, and, if enabled, a qualification and a name. It then uses the state in PTypeChk
    ''' to decide whether to overlay a large silver "体験版" watermark. A passing state is checked a
    ''' second time by repeating the same steps for the current layout. The result is left in
    ''' Siyoban5 and the ten PrintkakuninChk fields.
    ''' </summary>
    Private Sub ヘッダー直下壁作図(ByVal g As Graphics)
        'ヘッダー直下の壁作図

        Dim myPen As Pen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush1 As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' b holds a font size in points. It is reused for the 9 pt start font, the 8 pt header
        ' font and the 72 pt watermark font.
        Dim b As Single = 9
        Dim myfont As Font = New Font(InsatuFont, b, FontStyle.Regular)
        ' Loop variable for the scans of running processes in each work-file check below.
        Dim gp1 As Process

        ' A default StringFormat, passed to MeasureString so the watermark text can be measured
        ' before it is centred.
        Dim sf As New StringFormat
        Dim SS1 As SizeF
        Dim x As Single
        Dim y As Single
        ' These hold the first and third lines of the work file: the kind name that selects a
        ' process to look for, and the date compared against Datechk.
        Dim USBCHK21 As String
        Dim Datechk21 As Date

PASSWORDchk1:

        ' The ten flags and Siyoban5 are cleared on every call. Only the watermark branches below
        ' set them again, so nothing carries over from an earlier page.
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
        ' From here on, drawing coordinates and MeasureString results are in millimetres, while
        ' Font sizes stay in points.
        g.PageUnit = GraphicsUnit.Millimeter

        '左上開始座標の調整

        If PrOffsetX <= 5 Then
            ' Small printer offsets are subtracted from a 20 mm margin. For example, PrOffsetX = 3
            ' gives PLeft = 17. At exactly 5 the result is 15, the same fixed value used for
            ' larger offsets, so the margin does not jump at the boundary.
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If

        ' Same rule for the top margin from a 15 mm base: PrOffsetY = 2 gives PTop = 13, and
        ' offsets above 5 give a fixed 10, equal to the value at exactly 5.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        ' Val reads only leading numeric text. An empty or non-numeric DATEprint therefore yields
        ' 0, and the title line is printed without a date.
        If Val(DATEprint) = 0 Then
            '日付省略

            W = "/壁Check５ " & VERSION & "/"
        Else
            '日付付き
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If
        b = 8

        ' The 9 pt font is disposed before being replaced by an 8 pt font of the same face, so its
        ' handle is released.
        myfont.Dispose()
        myfont = New Font(InsatuFont, b, FontStyle.Regular)
        '年月日に引き続き　(建物名)
        x = PLeft
        If HeimenBairitu = 1.4 Then
            y = PTop - 5
        Else
            y = PTop - 10
        End If

        g.DrawString(W, myfont, Brushes.Black, x, y)

        'ヘッダー項目名
        W = Komoku(0)
        ' Komoku(0) goes on the second header line, 3 mm below the title.
        x = PLeft
        If HeimenBairitu = 1.4 Then
            y = PTop - 2
        Else
            y = PTop - 7
        End If

        g.DrawString(W, myfont, Brushes.Black, x, y)

        '資格名　氏名印刷かどうか
        If SikakuNamePrint = 1 Then
            ' Qualification and name are printed only when SikakuNamePrint is 1, and each line
            ' only when its text is non-empty.
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                x = PLeft
                If HeimenBairitu = 1.4 Then
                    y = PTop + 1
                Else
                    y = PTop - 4
                End If
                g.DrawString(W, myfont, Brushes.Black, x, y)
            End If

            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                ' With a qualification line present, the name moves 3 mm down. Without one, the
                ' name takes the qualification's position, so no blank line is left.
                If Komoku(7) <> "" Then
                    If HeimenBairitu = 1.4 Then
                        y = PTop + 4
                    Else
                        y = PTop - 1
                    End If
                Else
                    If HeimenBairitu = 1.4 Then
                        y = PTop + 1
                    Else
                        y = PTop - 4
                    End If
                End If

                x = PLeft
                g.DrawString(W, myfont, Brushes.Black, x, y)
            End If
        End If

        ' The header font is released here. Each watermark branch below creates its own 72 pt bold
        ' font before drawing.
        myfont.Dispose()

        ' PTypeChk = 1 skips all checks on this pass and keeps the value. Because every failing
        ' path below also leaves 1, a failed state goes straight to the evaluation at PASSWORDchk2
        ' on later calls. Otherwise the settings route is taken only when none of the three
        ' checker executables is in the startup folder; failing that, the work file is used.
        If PTypeChk = 1 Then
        ElseIf Dir$(Application.StartupPath & "\" & "Ka5HspCk2.exe", FileAttribute.Normal) = "" And Dir$(Application.StartupPath & "\" & "Ka5HspCk1.exe", FileAttribute.Normal) = "" And Dir$(Application.StartupPath & "\" & "Ka5HspCk3.exe", FileAttribute.Normal) = "" Then
            'パスワードチェック２
            PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
            ' Me.Close() does not leave this method, so the steps below still run.
            ' Convert.FromBase64String returns an empty array for an empty string, leaving
            ' PASSWORD1 empty so PasswordCHK21 is skipped. Text that is not valid Base64 throws
            ' FormatException instead.
            If PASSWORD1 = "" Then Me.Close()

            Dim Gbc1() As Byte = System.Convert.FromBase64String(PASSWORD1)  'デコード
            PASSWORD1 = System.Text.Encoding.UTF8.GetString(Gbc1)
            Time_PASSWORD1(0) = ""
            W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
            ' Time_PASSWORD1(0) is built from four settings, taking characters 2 and 3 of each
            ' value only when it is exactly 4 characters long. Four such values give 8 characters;
            ' a missing or differently sized value is skipped, shortening the result.
            If Len(W) = 4 Then Time_PASSWORD1(0) = Mid(W, 2, 2)
            W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
            If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
            W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
            If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
            W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
            If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)


            Time_PASSWORD1(3) = ""
            Dim objReg1 As Microsoft.Win32.RegistryKey
            objReg1 = Microsoft.Win32.Registry.CurrentUser
            ' OpenSubKey returns Nothing when the subkey does not exist. In that case
            ' Time_PASSWORD1(3) and Time_PASSWORD1(2) both stay empty.
            objReg1 = objReg1.OpenSubKey(abhKbPw)

            Time_PASSWORD1(2) = ""

            If objReg1 Is Nothing Then
            Else
                W = objReg1.GetValue("ProNo01")
                ' Time_PASSWORD1(3) is built from ProNo01 to ProNo04 using the same two-character
                ' extraction as above.
                If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                W = objReg1.GetValue("ProNo02")
                If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                W = objReg1.GetValue("ProNo03")
                If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                W = objReg1.GetValue("ProNo04")
                If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens, so values A,
                ' B and C give "A-B-C". A missing value is concatenated as empty text, leaving an
                ' empty part between hyphens.
                Time_PASSWORD1(2) = objReg1.GetValue("ProNo08")
                W = objReg1.GetValue("ProNo09")
                Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                W = objReg1.GetValue("ProNo10")
                Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
            End If
            ' PTypeChk is set to 1 before PasswordCHK21 runs. It therefore stays in the failing
            ' state unless that call assigns another value.
            PTypeChk = 1
            If PASSWORD1 <> "" Then

                PasswordCHK21()

            End If
        ElseIf Dir$(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then

            ' The work file must hold at least three lines: a kind name, the value stored in
            ' USBID, and a date text converted to Date on assignment. A shorter file or non-date
            ' text raises an exception here.
            fileNO = FreeFile()

            FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
            USBCHK21 = LineInput(fileNO)
            USBID = LineInput(fileNO)
            Datechk21 = LineInput(fileNO)
            FileClose(fileNO)
            ' Each known kind name is paired with one checker process name, and the first running
            ' process with that name decides the outcome. If Datechk and the file's date differ by
            ' less than one day according to DateDiff, that kind's code is stored; otherwise the
            ' form is closed. Either way, control jumps to PASSWORDchk2.
            If USBCHK21 = "一般壁量計算" Then
                For Each gp1 In System.Diagnostics.Process.GetProcesses

                    If gp1.ProcessName = "Ka5HspCk1" Then
                        If Math.Abs(DateDiff("d", Datechk, Datechk21)) < 1 Then
                            PTypeChk = 2789100
                            GoTo PASSWORDchk2
                        Else
                            ' After Me.Close(), PTypeChk keeps whatever value it had on entry to
                            ' this method. That value is what gets evaluated at PASSWORDchk2.
                            Me.Close()
                            GoTo PASSWORDchk2
                        End If
                    End If
                Next gp1
                ' Reached only when no process with the matching name is running, so the kind
                ' counts as failing.
                PTypeChk = 1

            ElseIf USBCHK21 = "一般壁量計算Pro" Then
                For Each gp1 In System.Diagnostics.Process.GetProcesses

                    If gp1.ProcessName = "Ka5HspCk3" Then
                        If Math.Abs(DateDiff("d", Datechk, Datechk21)) < 1 Then
                            PTypeChk = 2789200
                            GoTo PASSWORDchk2
                        Else
                            Me.Close()
                            GoTo PASSWORDchk2
                        End If
                    End If
                Next gp1
                PTypeChk = 1

            ElseIf USBCHK21 = "性能表示計算" Then
                For Each gp1 In System.Diagnostics.Process.GetProcesses

                    If gp1.ProcessName = "Ka5HspCk2" Then
                        If Math.Abs(DateDiff("d", Datechk, Datechk21)) < 1 Then
                            PTypeChk = 3780268
                            GoTo PASSWORDchk2
                        Else
                            Me.Close()
                            GoTo PASSWORDchk2
                        End If
                    End If
                Next gp1
                PTypeChk = 1
            Else
                ' A kind name other than the three handled above also counts as failing.
                PTypeChk = 1
            End If
        Else
            ' When neither the settings route nor a work file applies, the state is set to
            ' failing.
            PTypeChk = 1
        End If

PASSWORDchk2:

        ' The layout decides both the rule's follow-up and how a failing page is marked. The rule
        ' itself: 3780268 or 1681963370 pass on their own, while 2789100, 2789200, 1986250000 and
        ' 1986350000 pass only when TaiSinTokyu and TaiHuTokyu are both 1. For example, 2789100
        ' with TaiSinTokyu = 2 fails.
        If HeimenBairitu = 1.4 Then
            'NGコード付き確認
            If (PTypeChk = 3780268 Or PTypeChk = 1681963370) Or _
               ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or _
               PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
               (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then

                ' A passing state is checked again using the same settings and work-file steps,
                ' calling PasswordCHK22 and jumping to PASSWORDchk22. The page stays unmarked only
                ' if the recomputed state passes the rule a second time.
                If Dir$(Application.StartupPath & "\" & "Ka5HspCk2.exe", FileAttribute.Normal) = "" And _
                                        Dir$(Application.StartupPath & "\" & "Ka5HspCk1.exe", FileAttribute.Normal) = "" And _
                                        Dir$(Application.StartupPath & "\" & "Ka5HspCk3.exe", FileAttribute.Normal) = "" Then
                    'パスワードチェック２
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then Me.Close()

                    Dim Gbc1() As Byte = System.Convert.FromBase64String(PASSWORD1)  'デコード
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(Gbc1)
                    Time_PASSWORD1(0) = ""
                    W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                    If Len(W) = 4 Then Time_PASSWORD1(0) = Mid(W, 2, 2)
                    W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                    If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                    If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                    If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)


                    Time_PASSWORD1(3) = ""
                    Dim objReg1 As Microsoft.Win32.RegistryKey
                    objReg1 = Microsoft.Win32.Registry.CurrentUser
                    objReg1 = objReg1.OpenSubKey(abhKbPw)

                    Time_PASSWORD1(2) = ""

                    If objReg1 Is Nothing Then
                    Else
                        W = objReg1.GetValue("ProNo01")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                        W = objReg1.GetValue("ProNo02")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        W = objReg1.GetValue("ProNo03")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        W = objReg1.GetValue("ProNo04")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        Time_PASSWORD1(2) = objReg1.GetValue("ProNo08")
                        W = objReg1.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = objReg1.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then


                        PasswordCHK22()

                    End If
                ElseIf Dir$(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then

                    ' Same work-file reading and process scan as the first check, with the result
                    ' feeding the evaluation at PASSWORDchk22.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    USBCHK21 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Datechk21 = LineInput(fileNO)
                    FileClose(fileNO)
                    If USBCHK21 = "一般壁量計算" Then
                        For Each gp1 In System.Diagnostics.Process.GetProcesses

                            If gp1.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, Datechk21)) < 1 Then
                                    PTypeChk = 2789100
                                    GoTo PASSWORDchk22
                                Else
                                    Me.Close()
                                    GoTo PASSWORDchk22
                                End If
                            End If
                        Next gp1
                        PTypeChk = 1

                    ElseIf USBCHK21 = "一般壁量計算Pro" Then
                        For Each gp1 In System.Diagnostics.Process.GetProcesses

                            If gp1.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, Datechk21)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo PASSWORDchk22
                                Else
                                    Me.Close()
                                    GoTo PASSWORDchk22
                                End If
                            End If
                        Next gp1
                        PTypeChk = 1

                    ElseIf USBCHK21 = "性能表示計算" Then
                        For Each gp1 In System.Diagnostics.Process.GetProcesses

                            If gp1.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, Datechk21)) < 1 Then
                                    PTypeChk = 3780268
                                    GoTo PASSWORDchk22
                                Else
                                    Me.Close()
                                    GoTo PASSWORDchk22
                                End If
                            End If
                        Next gp1
                        PTypeChk = 1
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If

PASSWORDchk22:

                ' Same rule as the first evaluation, applied to the state just recomputed. Only a
                ' failing result reaches the watermark branch.
                If (PTypeChk = 3780268 Or PTypeChk = 1681963370) Or _
                    ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or _
                      PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                     (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then


                Else

                    ' Five copies of the word are drawn in silver at 72 pt bold. Each is centred
                    ' on x = 105 mm and on y = PTop + 40, 90, 140, 190 and 240 mm, 50 mm apart.
                    ' For example, a measured width of 60 mm puts each copy's left edge at 75 mm.
                    b = 72
                    myfont = New Font("ＭＳ ゴシック", b, FontStyle.Bold)
                    W = "体験版"
                    ' The 5000 argument only bounds wrapping. Width and height come back in
                    ' millimetres because of the page unit set earlier, which is what makes the
                    ' centring arithmetic consistent.
                    SS1 = g.MeasureString(W, myfont, 5000, sf)
                    x = 105 - SS1.Width / 2
                    y = PTop + 40 - SS1.Height / 2
                    g.DrawString(W, myfont, Brushes.Silver, x, y)
                    x = 105 - SS1.Width / 2
                    y = PTop + 90 - SS1.Height / 2
                    g.DrawString(W, myfont, Brushes.Silver, x, y)
                    ' Siyoban5 records the watermark text. Since every watermark branch sets it
                    ' and the start of the method clears it, it is non-empty exactly when this
                    ' call drew a watermark.
                    Siyoban5 = W
                    x = 105 - SS1.Width / 2
                    y = PTop + 140 - SS1.Height / 2
                    g.DrawString(W, myfont, Brushes.Silver, x, y)
                    x = 105 - SS1.Width / 2
                    y = PTop + 190 - SS1.Height / 2
                    g.DrawString(W, myfont, Brushes.Silver, x, y)
                    x = 105 - SS1.Width / 2
                    y = PTop + 240 - SS1.Height / 2
                    g.DrawString(W, myfont, Brushes.Silver, x, y)

                    ' The ten flags receive the same fixed nonzero values in the same order in
                    ' every watermark branch, and keep zero on unmarked pages.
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
                ' When the 1.4 layout fails the first evaluation, no second check is made. A
                ' doubled text is drawn instead, centred on x = 205 mm rather than 105, at the
                ' same five heights.
                b = 72
                myfont = New Font("ＭＳ ゴシック", b, FontStyle.Bold)
                W = "体験版　　　体験版"
                SS1 = g.MeasureString(W, myfont, 5000, sf)
                x = 205 - SS1.Width / 2
                y = PTop + 40 - SS1.Height / 2
                g.DrawString(W, myfont, Brushes.Silver, x, y)
                x = 205 - SS1.Width / 2
                y = PTop + 90 - SS1.Height / 2
                g.DrawString(W, myfont, Brushes.Silver, x, y)
                x = 205 - SS1.Width / 2
                y = PTop + 140 - SS1.Height / 2
                g.DrawString(W, myfont, Brushes.Silver, x, y)
                x = 205 - SS1.Width / 2
                y = PTop + 190 - SS1.Height / 2
                g.DrawString(W, myfont, Brushes.Silver, x, y)
                Siyoban5 = W
                x = 205 - SS1.Width / 2
                y = PTop + 240 - SS1.Height / 2
                g.DrawString(W, myfont, Brushes.Silver, x, y)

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
            ' Other layouts use the same first evaluation. On success the check is repeated
            ' through PasswordCHK23 and the PASSWORDchk23 label.
            If (PTypeChk = 3780268 Or PTypeChk = 1681963370) Or _
               ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or _
               PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
               (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then

                If Dir$(Application.StartupPath & "\" & "Ka5HspCk2.exe", FileAttribute.Normal) = "" And _
                                        Dir$(Application.StartupPath & "\" & "Ka5HspCk1.exe", FileAttribute.Normal) = "" And _
                                        Dir$(Application.StartupPath & "\" & "Ka5HspCk3.exe", FileAttribute.Normal) = "" Then
                    'パスワードチェック２
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then Me.Close()

                    Dim Gbc1() As Byte = System.Convert.FromBase64String(PASSWORD1)  'デコード
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(Gbc1)
                    Time_PASSWORD1(0) = ""
                    W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                    If Len(W) = 4 Then Time_PASSWORD1(0) = Mid(W, 2, 2)
                    W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                    If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                    If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                    If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)


                    Time_PASSWORD1(3) = ""
                    Dim objReg1 As Microsoft.Win32.RegistryKey
                    objReg1 = Microsoft.Win32.Registry.CurrentUser
                    objReg1 = objReg1.OpenSubKey(abhKbPw)

                    Time_PASSWORD1(2) = ""

                    If objReg1 Is Nothing Then
                    Else
                        W = objReg1.GetValue("ProNo01")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                        W = objReg1.GetValue("ProNo02")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        W = objReg1.GetValue("ProNo03")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        W = objReg1.GetValue("ProNo04")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        Time_PASSWORD1(2) = objReg1.GetValue("ProNo08")
                        W = objReg1.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = objReg1.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then

                        PasswordCHK23()

                    End If
                ElseIf Dir$(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then

                    ' Same work-file steps as before, jumping to PASSWORDchk23 when a matching
                    ' process is found.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    USBCHK21 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Datechk21 = LineInput(fileNO)
                    FileClose(fileNO)
                    If USBCHK21 = "一般壁量計算" Then
                        For Each gp1 In System.Diagnostics.Process.GetProcesses

                            If gp1.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, Datechk21)) < 1 Then
                                    PTypeChk = 2789100
                                    GoTo PASSWORDchk23
                                Else
                                    Me.Close()
                                    GoTo PASSWORDchk23
                                End If
                            End If
                        Next gp1
                        PTypeChk = 1

                    ElseIf USBCHK21 = "一般壁量計算Pro" Then
                        For Each gp1 In System.Diagnostics.Process.GetProcesses

                            If gp1.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, Datechk21)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo PASSWORDchk23
                                Else
                                    Me.Close()
                                    GoTo PASSWORDchk23
                                End If
                            End If
                        Next gp1
                        PTypeChk = 1

                    ElseIf USBCHK21 = "性能表示計算" Then
                        For Each gp1 In System.Diagnostics.Process.GetProcesses

                            If gp1.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, Datechk21)) < 1 Then
                                    PTypeChk = 3780268
                                    GoTo PASSWORDchk23
                                Else
                                    Me.Close()
                                    GoTo PASSWORDchk23
                                End If
                            End If
                        Next gp1
                        PTypeChk = 1
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If

PASSWORDchk23:

                ' Second evaluation for layouts other than 1.4. A failing result draws the
                ' single-word watermark.
                If (PTypeChk = 3780268 Or PTypeChk = 1681963370) Or _
                    ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or _
                      PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                     (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then


                Else

                    b = 72
                    myfont = New Font("ＭＳ ゴシック", b, FontStyle.Bold)
                    W = "体験版"
                    SS1 = g.MeasureString(W, myfont, 5000, sf)
                    x = 105 - SS1.Width / 2
                    y = PTop + 40 - SS1.Height / 2
                    g.DrawString(W, myfont, Brushes.Silver, x, y)
                    Siyoban5 = W
                    x = 105 - SS1.Width / 2
                    y = PTop + 90 - SS1.Height / 2
                    g.DrawString(W, myfont, Brushes.Silver, x, y)
                    x = 105 - SS1.Width / 2
                    y = PTop + 140 - SS1.Height / 2
                    g.DrawString(W, myfont, Brushes.Silver, x, y)
                    x = 105 - SS1.Width / 2
                    y = PTop + 190 - SS1.Height / 2
                    g.DrawString(W, myfont, Brushes.Silver, x, y)
                    x = 105 - SS1.Width / 2
                    y = PTop + 240 - SS1.Height / 2
                    g.DrawString(W, myfont, Brushes.Silver, x, y)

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
                ' In this layout, a failing first evaluation is marked directly with the
                ' single-word watermark at x = 105 mm, the same marking used after a failing
                ' second evaluation.
                b = 72
                myfont = New Font("ＭＳ ゴシック", b, FontStyle.Bold)
                W = "体験版"
                SS1 = g.MeasureString(W, myfont, 5000, sf)
                x = 105 - SS1.Width / 2
                y = PTop + 40 - SS1.Height / 2
                g.DrawString(W, myfont, Brushes.Silver, x, y)
                x = 105 - SS1.Width / 2
                y = PTop + 90 - SS1.Height / 2
                g.DrawString(W, myfont, Brushes.Silver, x, y)
                x = 105 - SS1.Width / 2
                y = PTop + 140 - SS1.Height / 2
                g.DrawString(W, myfont, Brushes.Silver, x, y)
                Siyoban5 = W
                x = 105 - SS1.Width / 2
                y = PTop + 190 - SS1.Height / 2
                g.DrawString(W, myfont, Brushes.Silver, x, y)
                x = 105 - SS1.Width / 2
                y = PTop + 240 - SS1.Height / 2
                g.DrawString(W, myfont, Brushes.Silver, x, y)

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

        ' Releases the drawing objects. Here myfont is the 72 pt font if a watermark was drawn;
        ' otherwise it is the header font already released earlier.
        myfont.Dispose()
        sf.Dispose()
        myBrush1.Dispose()
        myPen.Dispose()

    End Sub

End Class
