Imports System.Text
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the page header, a watermark when the license state is not accepted, and an optional
    ''' page number onto g, all measured in millimetres. Along the way it refreshes PTypeChk,
    ''' Siyoban5 and the ten PrintkakuninChk fields, which keep those values after it returns. Each
    ''' call advances PrintMaisu by one when page numbering is on.
    ''' </summary>
    Private Sub ヘッダー34作図(ByVal g As System.Drawing.Graphics)

        Dim PENbig As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Brush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FontSize As Single = 9
        ' drawFont is replaced several times below. Each replacement disposes the previous
        ' instance first, so only one font is held at a time, and the last one is disposed at
        ' Exit_Pro.
        Dim drawFont As New Font(InsatuFont, FontSize, FontStyle.Regular)
        ' A default StringFormat, used only as the layout argument to MeasureString when sizing
        ' the watermark and the page number.
        Dim sf As New System.Drawing.StringFormat()
        Dim draw As String
        Dim DateFile As Date
        Dim myPro As Process
        Dim drawX As Single
        Dim drawY As Single

        ' Every call first clears the ten PrintkakuninChk fields and Siyoban5. They get nonzero
        ' values, or the watermark text, only on the watermark paths below, so values from a
        ' previous page never carry over to a page that is drawn without a watermark.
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

RESTART34:

        ' Every coordinate and size below is in millimetres, including the 105/205 watermark
        ' centres and the 275 mm page-number baseline.
        g.PageUnit = GraphicsUnit.Millimeter

        ' Left margin: offsets up to 5 are subtracted from 20, so an offset of 3 gives PLeft = 17
        ' and an offset of 0 gives 20. Any larger offset falls back to a fixed 15. The top margin
        ' uses the same scheme with 15 and 10.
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

        ' Centred page numbering moves the whole layout 4 mm left. Header lines, watermark checks
        ' and the page-number position all read PLeft after this point.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If


        ' Val returns 0 for an empty or non-numeric DATEprint, and then the first header line
        ' carries only the version text. Otherwise the DATEprint string is prefixed as it stands.
        If Val(DATEprint) = 0 Then
            W = "/壁Check５ " & VERSION & "/"
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If

        ' Header lines use a smaller 8 pt font, and the old 9 pt font is disposed before it is
        ' replaced.
        FontSize = 8
        drawFont.Dispose()
        drawFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        drawX = PLeft
        ' Header rows are 3 mm apart. With HeimenBairitu exactly 1.4 the block starts 5 mm above
        ' PTop, and for any other value it starts 10 mm above. For PTop = 15 that gives a first
        ' row at 10 or 5.
        If HeimenBairitu = 1.4 Then
            drawY = PTop - 5
        Else
            drawY = PTop - 10
        End If
        g.DrawString(W, drawFont, Brushes.Black, drawX, drawY)

        ' Komoku(0) always occupies the second header row, 3 mm below the first.
        W = Komoku(0)
        drawX = PLeft
        If HeimenBairitu = 1.4 Then
            drawY = PTop - 2
        Else
            drawY = PTop - 7
        End If
        g.DrawString(W, drawFont, Brushes.Black, drawX, drawY)


        ' The optional rows appear only when SikakuNamePrint is 1. Komoku(7) takes the third row
        ' when it is non-empty. Komoku(4) then drops to the fourth row, or moves up into the third
        ' row when Komoku(7) is empty, so no blank row is left between them.
        If SikakuNamePrint = 1 Then
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                drawX = PLeft
                If HeimenBairitu = 1.4 Then
                    drawY = PTop + 1
                Else
                    drawY = PTop - 4
                End If
                g.DrawString(W, drawFont, Brushes.Black, drawX, drawY)
            End If

            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)

                If Komoku(7) <> "" Then
                    If HeimenBairitu = 1.4 Then
                        drawY = PTop + 4
                    Else
                        drawY = PTop - 1
                    End If

                Else
                    If HeimenBairitu = 1.4 Then
                        drawY = PTop + 1
                    Else
                        drawY = PTop - 4
                    End If
                End If
                drawX = PLeft
                g.DrawString(W, drawFont, Brushes.Black, drawX, drawY)
            End If
        End If

        ' The license state is re-derived only while PTypeChk is not 1. Once any path below sets
        ' it to 1, later calls skip this block and go straight to the layout branch, which then
        ' draws the watermark.
        If PTypeChk <> 1 Then
            ' If any of the three helper executables sits in the startup folder, the state comes
            ' from the work file and a running helper process. Otherwise it comes from the stored
            ' registry settings in the Else branch.
            If ((Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "") Or (Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "") Or (Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "")) Then
                ' The work file is read as three lines: a mode string, USBID, and a date parsed
                ' with CDate. A missing file gives PTypeChk = 1. A third line that CDate cannot
                ' parse raises an exception out of this method.
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    draw = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    DateFile = CDate(LineInput(fileNO))
                    FileClose(fileNO)

                    ' The mode string selects which helper process must be running and which code
                    ' is stored. A match is accepted only when DateDiff("d") between Datechk and
                    ' the file date is 0. DateDiff counts calendar-day boundaries, so two times on
                    ' the same date pass, while times on adjacent dates give 1 and reach Me.Close.
                    If draw = "一般壁量計算" Then
                        For Each myPro In Process.GetProcesses()
                            If myPro.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, DateFile)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                Exit For
                            End If
                        Next
                        ' When the loop exits through Exit For, myPro is the matching process.
                        ' When the loop runs out, myPro is the last process enumerated, or Nothing
                        ' if there were none. The name test therefore tells "helper not running"
                        ' apart from a match.
                        If myPro Is Nothing OrElse myPro.ProcessName <> "Ka5HspCk1" Then
                            PTypeChk = 1
                        End If

                    ElseIf draw = "一般壁量計算Pro" Then
                        For Each myPro In Process.GetProcesses()
                            If myPro.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, DateFile)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                Exit For
                            End If
                        Next
                        If myPro Is Nothing OrElse myPro.ProcessName <> "Ka5HspCk3" Then
                            PTypeChk = 1
                        End If

                    ElseIf draw = "性能表示計算" Then
                        For Each myPro In Process.GetProcesses()
                            If myPro.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, DateFile)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                Exit For
                            End If
                        Next
                        If myPro Is Nothing OrElse myPro.ProcessName <> "Ka5HspCk2" Then
                            PTypeChk = 1
                        End If

                    Else
                        ' A mode string other than the three recognised ones counts the same as a
                        ' missing file: PTypeChk = 1.
                        PTypeChk = 1
                    End If

                Else
                    PTypeChk = 1
                End If

            Else
                ' Registry path: the stored value is read using the key names held in RG1REED,
                ' RG2REED and RG3REED, then Base64-decoded and read as UTF-8 text.
                ' FromBase64String throws on input that is not valid Base64.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim src As Byte() = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(src)
                ' Time_PASSWORD1(0) is built from four settings values. Each value exactly 4
                ' characters long contributes its 2nd and 3rd characters, so "1234" adds "23", and
                ' values of any other length add nothing. The result is 0 to 8 characters long.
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
                ' If the abhKbPw subkey under HKEY_CURRENT_USER is missing, OpenSubKey returns
                ' Nothing, and Time_PASSWORD1(2) and (3) stay empty.
                Dim regMykey5 As Microsoft.Win32.RegistryKey
                regMykey5 = Microsoft.Win32.Registry.CurrentUser
                regMykey5 = regMykey5.OpenSubKey(abhKbPw)

                Time_PASSWORD1(2) = ""
                If regMykey5 Is Nothing Then
                Else
                    ' GetValue returns Nothing for an absent value. Len(Nothing) is 0, so an
                    ' absent ProNo value is skipped exactly like one of the wrong length.
                    W = regMykey5.GetValue("ProNo01")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                    W = regMykey5.GetValue("ProNo02")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = regMykey5.GetValue("ProNo03")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = regMykey5.GetValue("ProNo04")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)

                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens, for
                    ' example "A-B-C". Absent values leave empty slots such as "A--C".
                    Time_PASSWORD1(2) = regMykey5.GetValue("ProNo08")
                    W = regMykey5.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = regMykey5.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                End If
                ' PTypeChk is set to 1 before the check routine runs. An empty decoded value, or a
                ' run of PasswordCHK22 that leaves PTypeChk alone, therefore ends with 1.
                PTypeChk = 1
                If PASSWORD1 = "" Then
                Else
                    PasswordCHK22()
                End If
            End If
        End If

        ' Three layout cases follow. When HeimenBairitu is 1.4, an accepted code is re-checked,
        ' and a code that is not accepted gets the wide watermark. When HeimenBairitu is not 1.4,
        ' an accepted code is re-checked. Any other state draws the standard watermark directly.
        If HeimenBairitu = 1.4 Then
            ' Accepted codes are 3780268 and 1681963370 without further conditions. Four more
            ' codes (2789100, 2789200, 1986250000, 1986350000) are accepted only when TaiSinTokyu
            ' and TaiHuTokyu are both 1. The same test repeats after each re-check below.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                ' This re-runs the same work-file or registry check as above, with the registry
                ' path ending in PasswordCHK23, so an accepted code from an earlier page is
                ' confirmed again before this page is printed without a watermark.
                If ((Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "") Or (Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "") Or (Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "")) Then
                    If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        draw = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        DateFile = CDate(LineInput(fileNO))
                        FileClose(fileNO)

                        If draw = "一般壁量計算" Then
                            For Each myPro In Process.GetProcesses()
                                If myPro.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, DateFile)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        Me.Close()
                                    End If
                                    Exit For
                                End If
                            Next
                            If myPro Is Nothing OrElse myPro.ProcessName <> "Ka5HspCk1" Then
                                PTypeChk = 1
                            End If

                        ElseIf draw = "一般壁量計算Pro" Then
                            For Each myPro In Process.GetProcesses()
                                If myPro.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, DateFile)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Me.Close()
                                    End If
                                    Exit For
                                End If
                            Next
                            If myPro Is Nothing OrElse myPro.ProcessName <> "Ka5HspCk3" Then
                                PTypeChk = 1
                            End If

                        ElseIf draw = "性能表示計算" Then
                            For Each myPro In Process.GetProcesses()
                                If myPro.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, DateFile)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Me.Close()
                                    End If
                                    Exit For
                                End If
                            Next
                            If myPro Is Nothing OrElse myPro.ProcessName <> "Ka5HspCk2" Then
                                PTypeChk = 1
                            End If

                        Else
                            PTypeChk = 1
                        End If

                    Else
                        PTypeChk = 1
                    End If

                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    Dim src As Byte() = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(src)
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
                    Dim regMykey5 As Microsoft.Win32.RegistryKey
                    regMykey5 = Microsoft.Win32.Registry.CurrentUser
                    regMykey5 = regMykey5.OpenSubKey(abhKbPw)

                    Time_PASSWORD1(2) = ""
                    If regMykey5 Is Nothing Then
                    Else
                        W = regMykey5.GetValue("ProNo01")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                        W = regMykey5.GetValue("ProNo02")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        W = regMykey5.GetValue("ProNo03")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        W = regMykey5.GetValue("ProNo04")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)

                        Time_PASSWORD1(2) = regMykey5.GetValue("ProNo08")
                        W = regMykey5.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = regMykey5.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                    End If
                    PTypeChk = 1
                    If PASSWORD1 = "" Then
                    Else
                        PasswordCHK23()
                    End If
                End If

                ' The state is re-tested after the re-check. Only a failure draws the watermark. A
                ' code that is still accepted leaves the page clean and leaves the PrintkakuninChk
                ' fields at 0.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                Else
                    ' The watermark is drawn five times in 72 pt silver. Its horizontal centre is
                    ' x = 105 and its vertical centres are PTop+40 to PTop+240, 50 mm apart. After
                    ' drawing, the ten PrintkakuninChk fields get fixed nonzero values, and every
                    ' watermark branch sets the same values.
                    FontSize = 72
                    drawFont.Dispose()
                    drawFont = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
                    W = "体験版"
                    Dim drawStringSize As SizeF = g.MeasureString(W, drawFont, 5000, sf)
                    ' Centring subtracts half the measured size, so a string 60 mm wide starts at
                    ' x = 75. The same drawStringSize is reused for all five copies.
                    drawX = 105 - drawStringSize.Width / 2
                    drawY = PTop + 40 - (drawStringSize.Height / 2)
                    g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

                    drawX = 105 - drawStringSize.Width / 2
                    drawY = PTop + 90 - (drawStringSize.Height / 2)
                    g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

                    ' Siyoban5 receives the watermark text on every watermark path. It stays
                    ' empty, from the reset at the top, whenever the page is drawn without one.
                    Siyoban5 = W
                    drawX = 105 - drawStringSize.Width / 2
                    drawY = PTop + 140 - (drawStringSize.Height / 2)
                    g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

                    drawX = 105 - drawStringSize.Width / 2
                    drawY = PTop + 190 - (drawStringSize.Height / 2)
                    g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

                    drawX = 105 - drawStringSize.Width / 2
                    drawY = PTop + 240 - (drawStringSize.Height / 2)
                    g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)
                    '金物
                    PrintkakuninChk5 = 12
                    '平面図
                    PrintkakuninChk3 = 47
                    '１面
                    PrintkakuninChk6 = 63
                    '意匠図
                    PrintkakuninChk4 = 88
                    '性能平面図
                    PrintkakuninChk9 = 42
                    '性能１面
                    PrintkakuninChk0 = 64
                    '土台伏図
                    PrintkakuninChk2 = 35
                    '２階床伏図
                    PrintkakuninChk7 = 57
                    '小屋伏図
                    PrintkakuninChk8 = 19
                    '従属資料の用途
                    PrintkakuninChk1 = 98
                End If
            Else
                ' With HeimenBairitu 1.4 and a code that is not accepted, the watermark text is
                ' doubled with spacing between the copies and centred at x = 205, 100 mm further
                ' right than the other branches, with the same five 50 mm rows.
                FontSize = 72
                drawFont.Dispose()
                drawFont = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
                W = "体験版　　　体験版"
                Dim drawStringSize As SizeF = g.MeasureString(W, drawFont, 5000, sf)
                drawX = 205 - drawStringSize.Width / 2
                drawY = PTop + 40 - (drawStringSize.Height / 2)
                g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

                drawX = 205 - drawStringSize.Width / 2
                drawY = PTop + 90 - (drawStringSize.Height / 2)
                g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

                drawX = 205 - drawStringSize.Width / 2
                drawY = PTop + 140 - (drawStringSize.Height / 2)
                g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

                drawX = 205 - drawStringSize.Width / 2
                drawY = PTop + 190 - (drawStringSize.Height / 2)
                g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

                Siyoban5 = W
                drawX = 205 - drawStringSize.Width / 2
                drawY = PTop + 240 - (drawStringSize.Height / 2)
                g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)
                '金物
                PrintkakuninChk5 = 12
                '平面図
                PrintkakuninChk3 = 47
                '１面
                PrintkakuninChk6 = 63
                '意匠図
                PrintkakuninChk4 = 88
                '性能平面図
                PrintkakuninChk9 = 42
                '性能１面
                PrintkakuninChk0 = 64
                '土台伏図
                PrintkakuninChk2 = 35
                '２階床伏図
                PrintkakuninChk7 = 57
                '小屋伏図
                PrintkakuninChk8 = 19
                '従属資料の用途
                PrintkakuninChk1 = 98
            End If

        ElseIf PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
            ' With HeimenBairitu not 1.4 and a code that is currently accepted, the same re-check
            ' runs again, this time ending in PasswordCHK24 on the registry path.
            If ((Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "") Or (Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "") Or (Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "")) Then
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    draw = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    DateFile = CDate(LineInput(fileNO))
                    FileClose(fileNO)

                    If draw = "一般壁量計算" Then
                        For Each myPro In Process.GetProcesses()
                            If myPro.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, DateFile)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                Exit For
                            End If
                        Next
                        If myPro Is Nothing OrElse myPro.ProcessName <> "Ka5HspCk1" Then
                            PTypeChk = 1
                        End If

                    ElseIf draw = "一般壁量計算Pro" Then
                        For Each myPro In Process.GetProcesses()
                            If myPro.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, DateFile)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                Exit For
                            End If
                        Next
                        If myPro Is Nothing OrElse myPro.ProcessName <> "Ka5HspCk3" Then
                            PTypeChk = 1
                        End If

                    ElseIf draw = "性能表示計算" Then
                        For Each myPro In Process.GetProcesses()
                            If myPro.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, DateFile)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                Exit For
                            End If
                        Next
                        If myPro Is Nothing OrElse myPro.ProcessName <> "Ka5HspCk2" Then
                            PTypeChk = 1
                        End If

                    Else
                        PTypeChk = 1
                    End If

                Else
                    PTypeChk = 1
                End If

            Else
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim src As Byte() = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(src)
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
                Dim regMykey5 As Microsoft.Win32.RegistryKey
                regMykey5 = Microsoft.Win32.Registry.CurrentUser
                regMykey5 = regMykey5.OpenSubKey(abhKbPw)

                Time_PASSWORD1(2) = ""
                If regMykey5 Is Nothing Then
                Else
                    W = regMykey5.GetValue("ProNo01")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                    W = regMykey5.GetValue("ProNo02")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = regMykey5.GetValue("ProNo03")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = regMykey5.GetValue("ProNo04")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)

                    Time_PASSWORD1(2) = regMykey5.GetValue("ProNo08")
                    W = regMykey5.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = regMykey5.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                End If
                PTypeChk = 1
                If PASSWORD1 = "" Then
                Else
                    PasswordCHK24()
                End If
            End If

            ' The re-check has failed here, so the standard five-row watermark is drawn at x = 105
            ' and the PrintkakuninChk fields are set.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
            Else
                FontSize = 72
                drawFont.Dispose()
                drawFont = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
                W = "体験版"
                Dim drawStringSize As SizeF = g.MeasureString(W, drawFont, 5000, sf)
                drawX = 105 - drawStringSize.Width / 2
                drawY = PTop + 40 - (drawStringSize.Height / 2)
                g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

                Siyoban5 = W
                drawX = 105 - drawStringSize.Width / 2
                drawY = PTop + 90 - (drawStringSize.Height / 2)
                g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

                drawX = 105 - drawStringSize.Width / 2
                drawY = PTop + 140 - (drawStringSize.Height / 2)
                g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

                drawX = 105 - drawStringSize.Width / 2
                drawY = PTop + 190 - (drawStringSize.Height / 2)
                g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

                drawX = 105 - drawStringSize.Width / 2
                drawY = PTop + 240 - (drawStringSize.Height / 2)
                g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)
                '金物
                PrintkakuninChk5 = 12
                '平面図
                PrintkakuninChk3 = 47
                '１面
                PrintkakuninChk6 = 63
                '意匠図
                PrintkakuninChk4 = 88
                '性能平面図
                PrintkakuninChk9 = 42
                '性能１面
                PrintkakuninChk0 = 64
                '土台伏図
                PrintkakuninChk2 = 35
                '２階床伏図
                PrintkakuninChk7 = 57
                '小屋伏図
                PrintkakuninChk8 = 19
                '従属資料の用途
                PrintkakuninChk1 = 98
            End If

        Else
            ' Any state that is not accepted, outside the 1.4 case, draws the watermark without a
            ' re-check. This includes PTypeChk = 1, which was fixed by an earlier page.
            FontSize = 72
            drawFont.Dispose()
            drawFont = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
            W = "体験版"
            Dim drawStringSize As SizeF = g.MeasureString(W, drawFont, 5000, sf)
            drawX = 105 - drawStringSize.Width / 2
            drawY = PTop + 40 - (drawStringSize.Height / 2)
            g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

            drawX = 105 - drawStringSize.Width / 2
            drawY = PTop + 90 - (drawStringSize.Height / 2)
            g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

            drawX = 105 - drawStringSize.Width / 2
            drawY = PTop + 140 - (drawStringSize.Height / 2)
            g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)

            Siyoban5 = W
            drawX = 105 - drawStringSize.Width / 2
            drawY = PTop + 190 - (drawStringSize.Height / 2)
            g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)


            drawX = 105 - drawStringSize.Width / 2
            drawY = PTop + 240 - (drawStringSize.Height / 2)
            g.DrawString(W, drawFont, Brushes.Silver, drawX, drawY)
            '金物
            PrintkakuninChk5 = 12
            '平面図
            PrintkakuninChk3 = 47
            '１面
            PrintkakuninChk6 = 63
            '意匠図
            PrintkakuninChk4 = 88
            '性能平面図
            PrintkakuninChk9 = 42
            '性能１面
            PrintkakuninChk0 = 64
            '土台伏図
            PrintkakuninChk2 = 35
            '２階床伏図
            PrintkakuninChk7 = 57
            '小屋伏図
            PrintkakuninChk8 = 19
            '従属資料の用途
            PrintkakuninChk1 = 98
        End If

        ' The page number uses 10.5 pt in the normal print font, which replaces whichever font the
        ' watermark or header left in drawFont.
        FontSize = 10.5
        drawFont.Dispose()
        drawFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        If Checkページ印刷.Checked = True Then
            ' For INSATUNO 31, 32 or 33 with the matching view option ticked, the counter jumps
            ' forward to the page recorded in PageKiroku, and only when that page is ahead of it.
            ' For example, PageKiroku(1) = 5 and PrintMaisu = 3 print "- 5", and the counter ends
            ' at 6 after the increment.
            If (INSATUNO = 31) And Check平面図.Checked = True And PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu Then
                W = "- " & PageKiroku(1)
                PrintMaisu = PageKiroku(1)
            ElseIf (INSATUNO = 32) And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And (PageKiroku(30) + 1) > 0 And (PageKiroku(30) + 1) > PrintMaisu Then
                ' In this expression + binds tighter than &, so PageKiroku(30) + 1 is added as a
                ' number before it is appended. A recorded 7 prints "- 8".
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf (INSATUNO = 32) And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And (PageKiroku(30) + 1) > 0 And (PageKiroku(30) + 1) > PrintMaisu Then
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf (INSATUNO = 33) And Check性能平面図.Checked = True And PageKiroku(9) > 0 And PageKiroku(9) > PrintMaisu Then
                W = "- " & PageKiroku(9)
                PrintMaisu = PageKiroku(9)
            ElseIf Check表紙.Checked = True Then
                W = "- " & PrintMaisu
            ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                W = "- " & PrintMaisu
            Else
                ' The shift is the counter plus the start number minus 1. Fix truncates the start
                ' number, so a counter of 2 with a start of "10.7" prints "- 11".
                W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
            End If
            ' The counter advances exactly once per numbered page, after whichever branch chose
            ' the printed value.
            PrintMaisu = PrintMaisu + 1

            ' The centred style appends " -" to give "- n -". It is centred on PLeft+90 when
            ' HeimenBairitu is exactly 1 and on PLeft+180 otherwise, including 1.4. Its bottom
            ' edge sits at PTop+275.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                Dim drawStringSize As SizeF = g.MeasureString(W, drawFont, 1000, sf)
                If HeimenBairitu = 1 Then
                    drawX = PLeft + 90 - drawStringSize.Width / 2
                Else
                    drawX = PLeft + 180 - drawStringSize.Width / 2
                End If
                drawY = PTop + 275 - drawStringSize.Height
                g.DrawString(W, drawFont, Brushes.Black, drawX, drawY)
            Else
                ' The corner style right-aligns the number at PLeft+175, or at PLeft+385 when
                ' HeimenBairitu is not 1, and places it 10 mm above PTop. A number 8 mm wide with
                ' PLeft = 17 starts at x = 184.
                Dim drawStringSize As SizeF = g.MeasureString(W, drawFont, 1000, sf)
                If HeimenBairitu = 1 Then
                    drawX = PLeft + 175 - drawStringSize.Width
                Else
                    drawX = PLeft + 385 - drawStringSize.Width
                End If
                drawY = PTop - 10
                g.DrawString(W, drawFont, Brushes.Black, drawX, drawY)
            End If
        End If
Exit_Pro:
        ' Releases the last font built above, together with the brush and pen created at the start
        ' of the method.
        drawFont.Dispose()
        Brush.Dispose()
        PENbig.Dispose()

    End Sub

End Class
