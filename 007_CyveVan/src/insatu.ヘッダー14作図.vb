' Draws the page header for one printed page onto a Graphics measured in millimetres: a stamp line
' with the optional print date and VERSION, the Komoku(0) line, optional qualification and name
' lines, a large silver "体験版" watermark when the page is not accepted, and finally the page
' number. Control first jumps to the reset block at the end, which zeroes the PrintkakuninChk
' fields and clears Siyoban5, then returns to the main body. Whether the watermark is skipped
' depends on the shared PTypeChk value. When PTypeChk is not 1, it is first re-derived, either
' from a work file in TempPath plus the running process list, or from stored settings followed by
' one of PasswordCHK19, PasswordCHK20 or PasswordCHK21. PLeft, PTop and PrintMaisu are not
' declared here, so the margins and the running page counter set by one call carry over to later
' calls.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' g must be the page's Graphics; the method sets its PageUnit itself, so every coordinate
    ''' below is in millimetres regardless of the caller's setting.
    ''' </summary>
    Private Sub ヘッダー14作図(ByVal g As System.Drawing.Graphics)

        Dim MyFont As System.Drawing.Font
        Dim RR As String
        Dim sizes As SizeF
        Dim FontPoint As Single
        Dim bx As SolidBrush
        Dim Pn2 As New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        bx = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))   'Black
        FontPoint = 9
        ' This 9 pt font is replaced before any text is drawn; each later size change disposes the
        ' previous Font first so only one instance is alive at a time.
        MyFont = New Font(InsatuFont, FontPoint, FontStyle.Regular)

        ' A default StringFormat used only for MeasureString, so measured sizes match what
        ' DrawString with default formatting produces.
        Dim sf As New StringFormat()
        Dim x As Single
        Dim y As Single
        ' Runs the reset block at L11001 before anything is drawn, so a page that ends up without
        ' a watermark leaves every PrintkakuninChk at 0 and Siyoban5 empty.
        GoTo L11001
L11000:

        ' Switching to millimetres here is what makes the fixed offsets below (15, 20, 105, 275
        ' and so on) page distances rather than pixels.
        g.PageUnit = GraphicsUnit.Millimeter

        ' Left margin compensates for the printer's hard offset up to 5 mm; for example PrOffsetX
        ' = 3 gives PLeft = 17, while any offset above 5 falls back to a flat 15.
        If PrOffsetX > 5 Then
            PLeft = 15
        Else
            PLeft = 20 - PrOffsetX
        End If

        ' Same rule for the top: PrOffsetY = 4 gives PTop = 11, and an offset above 5 gives 10.
        If PrOffsetY > 5 Then
            PTop = 10
        Else
            PTop = 15 - PrOffsetY
        End If

        ' A centred bottom page number moves the whole header 4 mm to the left; PLeft is used by
        ' every x position that follows.
        If Check頁印刷中央下.Checked Then
            PLeft = PLeft - 4
        End If

        ' Val returns 0 when DATEprint is empty or does not start with a number, and the stamp
        ' then shows only the label and VERSION; otherwise the date text is prefixed with two
        ' spaces of separation.
        If Val(DATEprint) = 0 Then
            W = "/壁Check５ " + VERSION + "/"
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/"

        End If

        FontPoint = 8

        ' The 9 pt font is disposed before the 8 pt one is created; the header text lines all use
        ' this 8 pt font.
        MyFont.Dispose()
        MyFont = New Font(InsatuFont, FontPoint, FontStyle.Regular)
        x = PLeft
        ' Two vertical layouts: with HeimenBairitu = 1.4 the header starts 5 mm above PTop,
        ' otherwise 10 mm above, and each following line sits 3 mm lower.
        If HeimenBairitu = 1.4 Then
            y = PTop - 5
        Else
            y = PTop - 10
        End If
        g.DrawString(W, MyFont, Brushes.Black, x, y)
        ' Komoku(0) is drawn unconditionally on the second line, even when it is empty.
        W = Komoku(0)
        x = PLeft
        If HeimenBairitu = 1.4 Then
            y = PTop - 2
        Else
            y = PTop - 7
        End If
        g.DrawString(W, MyFont, Brushes.Black, x, y)
        ' Qualification and name lines are printed only when SikakuNamePrint is 1; an empty Komoku
        ' entry suppresses its own line.
        If SikakuNamePrint = 1 Then
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                x = PLeft
                If HeimenBairitu = 1.4 Then
                    y = PTop + 1
                Else
                    y = PTop - 4
                End If
                g.DrawString(W, MyFont, Brushes.Black, x, y)
            End If
            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                ' When there is no qualification line, the name moves up into the slot the
                ' qualification would have used (PTop + 1 or PTop - 4), so no blank line is left.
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
                g.DrawString(W, MyFont, Brushes.Black, x, y)
            End If
        End If

        '体験版
        If PTypeChk <> 1 Then
            ' The acceptance state is re-derived only when PTypeChk is already something other
            ' than 1; if any of the three helper executables is in the startup folder the
            ' work-file path is taken, otherwise the stored-settings path.
            If (Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "") Or
                (Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "") Or
                (Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "") Then

                ' Without the work file the page is treated as not accepted (PTypeChk = 1), even
                ' though a helper executable exists.
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then

                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)

                    ' The work file is read as three lines: a mode name, the USB identifier into
                    ' USBID, and a date; the third line must convert to Date, or the implicit
                    ' conversion throws.
                    RR = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Dim FDatestr As Date
                    FDatestr = LineInput(fileNO)

                    FileClose(fileNO)

                    ' The mode name picks which helper process must be running and which PTypeChk
                    ' value is assigned; an unrecognised mode falls through to PTypeChk = 1.
                    If RR = "一般壁量計算" Then

                        Dim p As System.Diagnostics.Process
                        ' Scans every running process for one with the exact process name required
                        ' by the mode.
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries, so the test
                                ' passes only when Datechk and the file date fall on the same day;
                                ' 23:00 on one day against 00:30 the next gives 1 and fails.
                                If Math.Abs(DateDiff("d", Datechk, FDatestr)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    ' Close does not leave this method, so drawing continues after
                                    ' it with PTypeChk unchanged.
                                    Me.Close()
                                End If
                                ' Jumps past the fallback, so a matching process keeps the value
                                ' just set instead of being reset to 1.
                                GoTo 11011
                            End If
                        Next
                        ' Reached only when no process with the required name was found.
                        PTypeChk = 1
11011:
                    ElseIf RR = "一般壁量計算Pro" Then
                        Dim p As System.Diagnostics.Process
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, FDatestr)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo 11012
                            End If
                        Next
                        PTypeChk = 1
11012:

                    ElseIf RR = "性能表示計算" Then
                        Dim p As System.Diagnostics.Process
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, FDatestr)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                GoTo 11013
                            End If
                        Next
                        PTypeChk = 1
11013:

                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If

            Else

                ' Stored-settings path: the value named by RG1REED, RG2REED and RG3REED is read as
                ' Base64 text and decoded as UTF-8 into PASSWORD1.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)

                ' An empty setting calls Close but execution carries on; FromBase64String on an
                ' empty string gives an empty array, so PASSWORD1 stays empty and PasswordCHK19 is
                ' not called.
                If PASSWORD1 = "" Then Me.Close()
                Dim arr As Byte() = System.Convert.FromBase64String(PASSWORD1)

                PASSWORD1 = System.Text.Encoding.UTF8.GetString(arr)

                ' Time_PASSWORD1(0) is built from the middle two characters of each of four
                ' settings; a value such as "X12Y" contributes "12", and any value not exactly
                ' four characters long is skipped, so the result can be 0 to 8 characters.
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
                ' current-user key named by abhKbPw.
                Dim RegistryKey = Microsoft.Win32.Registry.CurrentUser
                RegistryKey = RegistryKey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""

                ' If that key does not exist, Time_PASSWORD1(3) and Time_PASSWORD1(2) remain empty
                ' strings.
                If RegistryKey Is Nothing Then
                Else

                    W = RegistryKey.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If

                    W = RegistryKey.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If

                    W = RegistryKey.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If

                    W = RegistryKey.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If

                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens, for
                    ' example "A-B-C".
                    Time_PASSWORD1(2) = RegistryKey.GetValue("ProNo08")
                    W = RegistryKey.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                    W = RegistryKey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W

                End If

                ' PTypeChk is forced to 1 first, so on this path only PasswordCHK19 can leave it
                ' at any other value.
                PTypeChk = 1

                If PASSWORD1 <> "" Then Call PasswordCHK19()

            End If
        End If

        ' With HeimenBairitu = 1.4, an accepted PTypeChk is checked again before the watermark is
        ' skipped; a value outside the accepted set draws the wide double watermark instead.
        If HeimenBairitu = 1.4 Then

            ' Accepted set: either of the first two values alone, or any of the other four only
            ' when both TaiSinTokyu and TaiHuTokyu are 1.
            If ((PTypeChk = 3780268 Or PTypeChk = 1681963370) Or
                ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or
                PTypeChk = 1986250000 Or PTypeChk = 1986350000) And
                (TaiSinTokyu = 1 And TaiHuTokyu = 1))) Then

                ' Second pass of the same work-file and process check as above, run with the
                ' current PTypeChk.
                If (Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "") Or
                    (Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "") Or
                    (Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "") Then
                    If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then

                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)

                        RR = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        Dim FDatestr As Date
                        FDatestr = LineInput(fileNO)

                        FileClose(fileNO)

                        If RR = "一般壁量計算" Then
                            Dim p As System.Diagnostics.Process
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, FDatestr)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo 11001
                                End If
                            Next
                            PTypeChk = 1
11001:

                        ElseIf RR = "一般壁量計算Pro" Then
                            Dim p As System.Diagnostics.Process
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, FDatestr)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo 11002
                                End If
                            Next
                            PTypeChk = 1
11002:

                        ElseIf RR = "性能表示計算" Then
                            Dim p As System.Diagnostics.Process
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, FDatestr)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo 11003
                                End If
                            Next
                            PTypeChk = 1
11003:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If

                Else

                    ' Same stored-settings rebuild as the first pass, ending in PasswordCHK20
                    ' instead of PasswordCHK19.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)

                    If PASSWORD1 = "" Then Me.Close()
                    Dim arr As Byte() = System.Convert.FromBase64String(PASSWORD1)

                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(arr)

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
                    Dim RegistryKey = Microsoft.Win32.Registry.CurrentUser
                    RegistryKey = RegistryKey.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""

                    If RegistryKey Is Nothing Then
                    Else

                        W = RegistryKey.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If

                        W = RegistryKey.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                        End If

                        W = RegistryKey.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                        End If

                        W = RegistryKey.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                        End If

                        Time_PASSWORD1(2) = RegistryKey.GetValue("ProNo08")
                        W = RegistryKey.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                        W = RegistryKey.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W

                    End If

                    PTypeChk = 1

                    If PASSWORD1 <> "" Then Call PasswordCHK20()

                End If

                ' Only a value still in the accepted set after the second check jumps to L11010
                ' and skips the watermark.
                If ((PTypeChk = 3780268 Or PTypeChk = 1681963370) Or
                    ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or
                    PTypeChk = 1986250000 Or PTypeChk = 1986350000) And
                    (TaiSinTokyu = 1 And TaiHuTokyu = 1))) Then
                    GoTo L11010
                End If

                ' 72 pt bold gothic text drawn in silver as a watermark; the size is measured once
                ' and reused for all five copies.
                FontPoint = 72
                MyFont.Dispose()
                MyFont = New Font("ＭＳ ゴシック", FontPoint, FontStyle.Bold)
                W = "体験版"
                sizes = g.MeasureString(W, MyFont, 5000, sf)
                ' Horizontal centring on 105 mm: a measured width of 100 mm gives x = 105 - 50 =
                ' 55; the five copies are centred vertically on PTop + 40, 90, 140, 190 and 240.
                x = 105 - sizes.Width / 2
                y = PTop + 40 - sizes.Height / 2
                g.DrawString(W, MyFont, Brushes.Silver, x, y)

                x = 105 - sizes.Width / 2
                y = PTop + 90 - sizes.Height / 2
                g.DrawString(W, MyFont, Brushes.Silver, x, y)

                ' Siyoban5 takes the watermark text, replacing the empty value set by the reset
                ' block.
                Siyoban5 = W

                x = 105 - sizes.Width / 2
                y = PTop + 140 - sizes.Height / 2
                g.DrawString(W, MyFont, Brushes.Silver, x, y)

                x = 105 - sizes.Width / 2
                y = PTop + 190 - sizes.Height / 2
                g.DrawString(W, MyFont, Brushes.Silver, x, y)

                x = 105 - sizes.Width / 2
                y = PTop + 240 - sizes.Height / 2
                g.DrawString(W, MyFont, Brushes.Silver, x, y)

                ' Fixed non-zero values replace the zeros set at entry; these assignments happen
                ' only on pages where the watermark was drawn.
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
                ' Not-accepted pages with HeimenBairitu = 1.4 get the text twice on one line,
                ' separated by full-width spaces, centred on 205 mm instead of 105 mm.
                FontPoint = 72
                MyFont.Dispose()
                MyFont = New Font("ＭＳ ゴシック", FontPoint, FontStyle.Bold)
                W = "体験版　　　体験版"
                sizes = g.MeasureString(W, MyFont, 5000, sf)
                x = 205 - sizes.Width / 2
                y = PTop + 40 - sizes.Height / 2
                g.DrawString(W, MyFont, Brushes.Silver, x, y)

                x = 205 - sizes.Width / 2
                y = PTop + 90 - sizes.Height / 2
                g.DrawString(W, MyFont, Brushes.Silver, x, y)

                x = 205 - sizes.Width / 2
                y = PTop + 140 - sizes.Height / 2
                g.DrawString(W, MyFont, Brushes.Silver, x, y)

                x = 205 - sizes.Width / 2
                y = PTop + 190 - sizes.Height / 2
                g.DrawString(W, MyFont, Brushes.Silver, x, y)

                Siyoban5 = W

                x = 205 - sizes.Width / 2
                y = PTop + 240 - sizes.Height / 2
                g.DrawString(W, MyFont, Brushes.Silver, x, y)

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
        ElseIf ((PTypeChk = 3780268 Or PTypeChk = 1681963370) Or
                ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or
                PTypeChk = 1986250000 Or PTypeChk = 1986350000) And
                (TaiSinTokyu = 1 And TaiHuTokyu = 1))) Then
            ' Without the 1.4 layout, an accepted PTypeChk is re-checked the same way before the
            ' watermark is skipped.
            If (Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "") Or
                (Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "") Or
                (Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "") Then
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then

                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)

                    RR = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Dim FDatestr As Date
                    FDatestr = LineInput(fileNO)

                    FileClose(fileNO)

                    If RR = "一般壁量計算" Then
                        Dim p As System.Diagnostics.Process
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, FDatestr)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                GoTo 11004
                            End If
                        Next
                        PTypeChk = 1
11004:
                    ElseIf RR = "一般壁量計算Pro" Then
                        Dim p As System.Diagnostics.Process
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, FDatestr)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo 11005
                            End If
                        Next
                        PTypeChk = 1
11005:

                    ElseIf RR = "性能表示計算" Then
                        Dim p As System.Diagnostics.Process
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, FDatestr)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                GoTo 11006
                            End If
                        Next
                        PTypeChk = 1
11006:

                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If

            Else

                ' Same stored-settings rebuild, ending in PasswordCHK21.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)

                If PASSWORD1 = "" Then Me.Close()
                Dim arr As Byte() = System.Convert.FromBase64String(PASSWORD1)

                PASSWORD1 = System.Text.Encoding.UTF8.GetString(arr)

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
                Dim RegistryKey = Microsoft.Win32.Registry.CurrentUser
                RegistryKey = RegistryKey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""

                If RegistryKey Is Nothing Then
                Else

                    W = RegistryKey.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If

                    W = RegistryKey.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If

                    W = RegistryKey.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If

                    W = RegistryKey.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If

                    Time_PASSWORD1(2) = RegistryKey.GetValue("ProNo08")
                    W = RegistryKey.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                    W = RegistryKey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W

                End If

                PTypeChk = 1

                If PASSWORD1 <> "" Then Call PasswordCHK21()
            End If

            ' Only a value still in the accepted set after this check skips the single-column
            ' watermark.
            If ((PTypeChk = 3780268 Or PTypeChk = 1681963370) Or
                ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or
                PTypeChk = 1986250000 Or PTypeChk = 1986350000) And
                (TaiSinTokyu = 1 And TaiHuTokyu = 1))) Then
                GoTo L11010
            End If

            ' Watermark for a re-checked page that failed, centred on 105 mm.
            FontPoint = 72
            MyFont.Dispose()
            MyFont = New Font("ＭＳ ゴシック", FontPoint, FontStyle.Bold)
            W = "体験版"
            sizes = g.MeasureString(W, MyFont, 5000, sf)
            x = 105 - sizes.Width / 2
            y = PTop + 40 - sizes.Height / 2
            g.DrawString(W, MyFont, Brushes.Silver, x, y)

            Siyoban5 = W

            x = 105 - sizes.Width / 2
            y = PTop + 90 - sizes.Height / 2
            g.DrawString(W, MyFont, Brushes.Silver, x, y)

            x = 105 - sizes.Width / 2
            y = PTop + 140 - sizes.Height / 2
            g.DrawString(W, MyFont, Brushes.Silver, x, y)

            x = 105 - sizes.Width / 2
            y = PTop + 190 - sizes.Height / 2
            g.DrawString(W, MyFont, Brushes.Silver, x, y)

            x = 105 - sizes.Width / 2
            y = PTop + 240 - sizes.Height / 2
            g.DrawString(W, MyFont, Brushes.Silver, x, y)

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
            ' PTypeChk outside the accepted set without the 1.4 layout: watermark drawn directly,
            ' with no re-check.
            FontPoint = 72
            MyFont.Dispose()
            MyFont = New Font("ＭＳ ゴシック", FontPoint, FontStyle.Bold)
            W = "体験版"
            sizes = g.MeasureString(W, MyFont, 5000, sf)
            x = 105 - sizes.Width / 2
            y = PTop + 40 - sizes.Height / 2
            g.DrawString(W, MyFont, Brushes.Silver, x, y)

            x = 105 - sizes.Width / 2
            y = PTop + 90 - sizes.Height / 2
            g.DrawString(W, MyFont, Brushes.Silver, x, y)

            x = 105 - sizes.Width / 2
            y = PTop + 140 - sizes.Height / 2
            g.DrawString(W, MyFont, Brushes.Silver, x, y)

            Siyoban5 = W

            x = 105 - sizes.Width / 2
            y = PTop + 190 - sizes.Height / 2
            g.DrawString(W, MyFont, Brushes.Silver, x, y)

            x = 105 - sizes.Width / 2
            y = PTop + 240 - sizes.Height / 2
            g.DrawString(W, MyFont, Brushes.Silver, x, y)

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

' Every path, watermarked or not, ends here to draw the page number in 10.5 pt.
L11010:
        FontPoint = 10.5
        MyFont.Dispose()
        MyFont = New Font(InsatuFont, FontPoint, FontStyle.Regular)

        ' The page number and the increment of PrintMaisu happen only when page printing is
        ' checked, so with it unchecked PrintMaisu does not advance.
        If Checkページ印刷.Checked = True Then
            ' A recorded start page in PageKiroku can move the number forward but never back: with
            ' PrintMaisu = 3 and PageKiroku(1) = 7, the page shows "- 7" and PrintMaisu becomes 7.
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu Then
                W = "- " & PageKiroku(1)
                PrintMaisu = PageKiroku(1)
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 33 And Check性能平面図.Checked = True And PageKiroku(9) > 0 And PageKiroku(9) > PrintMaisu Then
                W = "- " & PageKiroku(9)
                PrintMaisu = PageKiroku(9)
            ElseIf Check表紙.Checked = True Then
                W = "- " + CStr(PrintMaisu)
            ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                W = "- " + CStr(PrintMaisu)
            Else
                ' The start number shifts the count by start - 1: PrintMaisu = 2 with a start of
                ' 10 prints "- 11".
                W = "- " + CStr(PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1)
            End If
            ' Advanced after the text is built, so the next page gets the following number.
            PrintMaisu = PrintMaisu + 1

            ' Centred bottom style wraps the number as "- n -" and measures it again so the
            ' closing dash is included in the width.
            If Check頁印刷中央下.Checked = True Then
                W = W + " -"
                sizes = g.MeasureString(W, MyFont, 1000, sf)

                If HeimenBairitu = 1 Then
                    ' Centred on PLeft + 90 when HeimenBairitu is 1, otherwise on PLeft + 180; the
                    ' baseline is set so the text's bottom edge sits at PTop + 275.
                    x = PLeft + 90 - sizes.Width / 2
                Else
                    x = PLeft + 180 - sizes.Width / 2
                End If
                y = PTop + 275 - sizes.Height
                g.DrawString(W, MyFont, Brushes.Black, x, y)
            Else

                ' Top-right style measures the text without the closing dash.
                sizes = g.MeasureString(W, MyFont, 1000, sf)
                If HeimenBairitu = 1 Then
                    ' Right-aligned: the text ends at PLeft + 175 when HeimenBairitu is 1,
                    ' otherwise at PLeft + 385; a 10 mm-wide number starts 10 mm before that edge.
                    x = PLeft + 175 - sizes.Width
                Else
                    x = PLeft + 385 - sizes.Width
                End If

                ' Drawn at the same height as the stamp line of the layout without the 1.4
                ' setting.
                y = PTop - 10
                g.DrawString(W, MyFont, Brushes.Black, x, y)
            End If
        End If

        ' Releases the last Font together with the pen, brush and StringFormat created at entry;
        ' the drawing above used the shared Brushes objects, which are not disposed.
        MyFont.Dispose()
        Pn2.Dispose()
        bx.Dispose()
        sf.Dispose()

        ' Exit Sub keeps the normal path from falling into the reset block below.
        Exit Sub
' Reset block reached only by the jump at entry: zeroes all ten PrintkakuninChk fields and clears
' Siyoban5 before the main body runs.
L11001:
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

        ' Returns to the main body at L11000; this is the only way the body is entered.
        GoTo L11000

    End Sub

End Class
