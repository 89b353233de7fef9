' Draws the common header of one printed page in millimetre units: a date-and-version line, the
' title from Komoku(0), optional qualification and name lines, an optional page number, and a
' large silver 体験版 watermark whenever the licence state in PTypeChk is not one of the accepted
' values. Every position is derived from PLeft and PTop, which come from the printer offsets, and
' HeimenBairitu = 1.4 switches to a different header spacing and watermark placement. Licence
' state is refreshed either from ka5work.DAT plus a running helper process, when a helper
' executable sits in the startup folder, or from registry values handed to a PasswordCHK routine.
' The PrintkakuninChk fields and Siyoban5 are cleared on entry and set only on paths that draw the
' watermark, and the shared counter PrintMaisu advances on every call that prints a page number.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub ヘッダー07作図(ByVal g As Graphics) 'VER 1.5
        ' The pen and brush are disposed at the end; the text itself is painted with the stock
        ' Brushes.Black and Brushes.Silver, which must not be disposed.
        Dim myPen As Pen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim aBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0))) '黒
        Dim myFont As System.Drawing.Font
        Dim fsize As Single = 9
        ' This 9-point font is replaced by an 8-point one before anything is drawn, so InsatuFont
        ' only has to be a valid family name here.
        myFont = New Font(InsatuFont, fsize, FontStyle.Regular)
        Dim sf As New StringFormat
        Dim bnp As SizeF
        ' All ten PrintkakuninChk fields start at zero on every call and receive their fixed
        ' nonzero values only in the watermark branches, so after the call they are all zero
        ' exactly when no watermark was drawn on this page.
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
        ' Siyoban5 likewise stays empty unless a watermark branch copies the watermark text into
        ' it.
        Siyoban5 = ""
StartLoop0:     ' オフセット

        ' Switching to millimetres before any drawing makes every coordinate below a page
        ' distance, e.g. ux = 105 is 105 mm from the left edge.
        g.PageUnit = GraphicsUnit.Millimeter

        ' The printer's hard-margin offset is subtracted from a 20 mm left margin but capped at 5,
        ' e.g. PrOffsetX = 3 gives PLeft = 17 while PrOffsetX = 8 gives 15; a negative offset
        ' widens the margin.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 20 - 5
        End If
        ' Same capping for the 15 mm top margin, e.g. PrOffsetY = 4 gives PTop = 11 and anything
        ' above 5 gives 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 15 - 5
        End If

        ' Centred-bottom page numbering pulls the whole layout 4 mm further left, and it must
        ' happen before PLeft is used by any drawing call below.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If
        Dim s As String
        Dim basedate As DateTime

        ' Val returns 0 for an empty or non-numeric DATEprint, in which case the line shows only
        ' the version text without a date prefix.
        If Val(DATEprint) = 0 Then
            W = "/壁Check５ " & VERSION & "/"
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If

        fsize = 8
        ' Each font change disposes the previous Font before replacing it, so only one font object
        ' is alive at a time and the last one is disposed at the end.
        myFont.Dispose()
        myFont = New Font(InsatuFont, fsize, FontStyle.Regular)
        Dim ux, uy As Single
        ux = PLeft
        ' With HeimenBairitu = 1.4 the header lines sit at PTop − 5, −2, +1 and +4; any other
        ' value puts them 5 mm higher at PTop − 10, −7, −4 and −1, keeping a 3 mm step in both
        ' cases.
        If HeimenBairitu = 1.4 Then
            uy = PTop - 5
        Else
            uy = PTop - 10
        End If

        g.DrawString(W, myFont, Brushes.Black, ux, uy)

        W = Komoku(0)
        ux = PLeft
        If HeimenBairitu = 1.4 Then
            uy = PTop - 2
        Else
            uy = PTop - 7

        End If

        g.DrawString(W, myFont, Brushes.Black, ux, uy)

        ' The qualification and name lines are printed only when SikakuNamePrint is 1, and each is
        ' skipped when its Komoku entry is empty.
        If SikakuNamePrint = 1 Then
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                ux = PLeft
                If HeimenBairitu = 1.4 Then
                    uy = PTop + 1
                Else
                    uy = PTop - 4
                End If

                g.DrawString(W, myFont, Brushes.Black, ux, uy)
            End If

            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                ' The name moves down one 3 mm slot when a qualification line was printed above
                ' it, otherwise it takes the qualification's slot, so no blank gap is left.
                If Komoku(7) <> "" Then
                    If HeimenBairitu = 1.4 Then
                        uy = PTop + 4
                    Else
                        uy = PTop - 1
                    End If
                Else
                    If HeimenBairitu = 1.4 Then
                        uy = PTop + 1
                    Else
                        uy = PTop - 4
                    End If
                End If
                ux = PLeft

                g.DrawString(W, myFont, Brushes.Black, ux, uy)
            End If
        End If

        '体験版での印刷では「体験版」と印字

        If PTypeChk <> 1 Then
            ' Dir returns an empty string when a file is missing, so this branch runs if at least
            ' one of the three helper executables exists next to the program.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    ' ka5work.DAT is read as three lines in a fixed order: a product name, a value
                    ' stored in USBID and a date; a missing line or a third line that cannot be
                    ' converted to a Date raises an exception here.
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    s = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    basedate = LineInput(fileNO)
                    Call FileClose(fileNO)
                    ' The product name selects which helper process must be running and which
                    ' PTypeChk value is granted; an unrecognised name falls through to PTypeChk =
                    ' 1.
                    If s = "一般壁量計算" Then
                        Dim proc As Process
                        Dim p1 As Process = Nothing
                        ' The loop stops at the first process with the matching name; p1 stays
                        ' Nothing when none is found, which is tested after the loop.
                        For Each proc In System.Diagnostics.Process.GetProcesses()
                            If proc.ProcessName = "Ka5HspCk1" Then
                                p1 = proc
                                ' DateDiff with "d" counts calendar-day boundaries, so the file
                                ' date must fall on the same day as Datechk, e.g. 23:59 against
                                ' 00:01 the next day gives 1 and leads to Close().
                                If Math.Abs(DateDiff("d", Datechk, basedate)) >= 1 Then
                                    Close()
                                Else
                                    PTypeChk = 2789100
                                End If
                                Exit For
                            End If
                        Next
                        ' No running helper process means the stored product name is not accepted
                        ' and the licence state drops to 1.
                        If p1 Is Nothing Then
                            PTypeChk = 1
                        End If
                    ElseIf s = "一般壁量計算Pro" Then
                        Dim proc As Process
                        Dim p1 As Process = Nothing
                        For Each proc In System.Diagnostics.Process.GetProcesses()
                            If proc.ProcessName = "Ka5HspCk3" Then
                                p1 = proc
                                If Math.Abs(DateDiff("d", Datechk, basedate)) >= 1 Then
                                    Close()
                                Else
                                    PTypeChk = 2789200
                                End If
                                Exit For
                            End If
                        Next
                        If p1 Is Nothing Then
                            PTypeChk = 1
                        End If
                    ElseIf s = "性能表示計算" Then
                        Dim proc As Process
                        Dim p1 As Process = Nothing
                        For Each proc In System.Diagnostics.Process.GetProcesses()
                            If proc.ProcessName = "Ka5HspCk2" Then
                                p1 = proc
                                If Math.Abs(DateDiff("d", Datechk, basedate)) >= 1 Then
                                    Close()
                                Else
                                    PTypeChk = 3780268
                                End If
                                Exit For
                            End If
                        Next
                        If p1 Is Nothing Then
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' Without a helper executable the stored password setting is read instead; Close()
                ' is called on the form when it is empty.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Close()
                End If
                ' The setting is stored Base64-encoded and decodes to UTF-8 text; a value that is
                ' not valid Base64 makes FromBase64String throw a FormatException.
                Dim bytes As Byte() = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes)
                Time_PASSWORD1(0) = ""
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                ' Only 4-character settings contribute, and each adds its middle two characters,
                ' e.g. "a12b" adds "12"; four valid settings build an 8-character string, and
                ' missing or wrong-length ones are silently skipped.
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
                Dim abkDKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                ' OpenSubKey returns Nothing when the key is absent, which leaves both
                ' Time_PASSWORD1(3) and Time_PASSWORD1(2) as empty strings.
                abkDKey = abkDKey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If abkDKey Is Nothing Then
                Else
                    ' GetValue returns Nothing for a missing value, Len(Nothing) is 0, so absent
                    ' ProNo entries are skipped like wrong-length ones.
                    W = abkDKey.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = abkDKey.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = abkDKey.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = abkDKey.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' ProNo08, ProNo09 and ProNo10 are joined with hyphens, e.g. "A", "B", "C"
                    ' gives "A-B-C"; when all three are missing the result is just "--".
                    Time_PASSWORD1(2) = abkDKey.GetValue("ProNo08")
                    W = abkDKey.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = abkDKey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' PTypeChk is reset to 1 before the password check, so afterwards only the value
                ' PasswordCHK28 leaves in it is tested by the watermark decision below.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK28()
                End If
            End If
        End If

        '体験版	--------------------------------------------------------------
        If HeimenBairitu = 1.4 Then
            ' The accepted set is 3780268 or 1681963370 on their own, or one of the four other
            ' listed values only when both TaiSinTokyu and TaiHuTokyu equal 1; anything else goes
            ' straight to the watermark.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                ' An already accepted state is verified again with the same helper-file, process
                ' and date checks as above, ending in PasswordCHK29 on the registry path.
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                    If Dir(TempPath & "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        s = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        basedate = LineInput(fileNO)
                        Call FileClose(fileNO)
                        If s = "一般壁量計算" Then
                            Dim proc As Process
                            Dim p1 As Process = Nothing
                            For Each proc In System.Diagnostics.Process.GetProcesses()
                                If proc.ProcessName = "Ka5HspCk1" Then
                                    p1 = proc
                                    If Math.Abs(DateDiff("d", Datechk, basedate)) >= 1 Then
                                        Close()
                                    Else
                                        PTypeChk = 2789100
                                    End If
                                    Exit For
                                End If
                            Next
                            If p1 Is Nothing Then
                                PTypeChk = 1
                            End If
                        ElseIf s = "一般壁量計算Pro" Then
                            Dim proc As Process
                            Dim p1 As Process = Nothing
                            For Each proc In System.Diagnostics.Process.GetProcesses()
                                If proc.ProcessName = "Ka5HspCk3" Then
                                    p1 = proc
                                    If Math.Abs(DateDiff("d", Datechk, basedate)) >= 1 Then
                                        Close()
                                    Else
                                        PTypeChk = 2789200
                                    End If
                                    Exit For
                                End If
                            Next
                            If p1 Is Nothing Then
                                PTypeChk = 1
                            End If
                        ElseIf s = "性能表示計算" Then
                            Dim proc As Process
                            Dim p1 As Process = Nothing
                            For Each proc In System.Diagnostics.Process.GetProcesses()
                                If proc.ProcessName = "Ka5HspCk2" Then
                                    p1 = proc
                                    If Math.Abs(DateDiff("d", Datechk, basedate)) >= 1 Then
                                        Close()
                                    Else
                                        PTypeChk = 3780268
                                    End If
                                    Exit For
                                End If
                            Next
                            If p1 Is Nothing Then
                                PTypeChk = 1
                            End If
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' Same registry path as in the first block, differing only in calling
                    ' PasswordCHK29 at the end.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Close()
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
                    Dim abkDKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                    abkDKey = abkDKey.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If abkDKey Is Nothing Then
                    Else
                        W = abkDKey.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = abkDKey.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = abkDKey.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = abkDKey.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = abkDKey.GetValue("ProNo08")
                        W = abkDKey.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = abkDKey.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK29()
                    End If
                End If
                ' The state is tested again after the fresh verification, so a licence that
                ' stopped verifying between the two checks still gets the watermark.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                Else
                    fsize = 72
                    myFont.Dispose()
                    ' The watermark uses a fixed 72-point bold ＭＳ ゴシック instead of InsatuFont so
                    ' that its size does not depend on the user's print font.
                    myFont = New Font("ＭＳ ゴシック", fsize, FontStyle.Bold)
                    W = "体験版"
                    bnp = g.MeasureString(W, myFont, 5000, sf)
                    ' Each copy is centred on x = 105 mm and on rows 50 mm apart starting at PTop
                    ' + 40, e.g. PTop = 10 puts the centres at 50, 100, 150, 200 and 250 mm.
                    ux = 105 - bnp.Width / 2
                    uy = PTop + 40 - bnp.Height / 2

                    g.DrawString(W, myFont, Brushes.Silver, ux, uy)

                    ux = 105 - bnp.Width / 2
                    uy = PTop + 90 - bnp.Height / 2

                    g.DrawString(W, myFont, Brushes.Silver, ux, uy)
                    Siyoban5 = W
                    ux = 105 - bnp.Width / 2
                    uy = PTop + 140 - bnp.Height / 2

                    g.DrawString(W, myFont, Brushes.Silver, ux, uy)

                    ux = 105 - bnp.Width / 2
                    uy = PTop + 190 - bnp.Height / 2

                    g.DrawString(W, myFont, Brushes.Silver, ux, uy)

                    ux = 105 - bnp.Width / 2
                    uy = PTop + 240 - bnp.Height / 2

                    g.DrawString(W, myFont, Brushes.Silver, ux, uy)
                    ' These fixed values are set together on every watermark path; nothing here
                    ' reads them back, so all ten must stay in step if a value is changed.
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
                fsize = 72
                myFont.Dispose()
                myFont = New Font("ＭＳ ゴシック", fsize, FontStyle.Bold)
                ' In this 1.4 branch the text holds two copies separated by full-width spaces and
                ' is centred on x = 205 mm, so each of the five rows shows the word twice across
                ' the page.
                W = "体験版　　　体験版"
                bnp = g.MeasureString(W, myFont, 5000, sf)
                ux = 205 - bnp.Width / 2
                uy = PTop + 40 - bnp.Height / 2

                g.DrawString(W, myFont, Brushes.Silver, ux, uy)

                ux = 205 - bnp.Width / 2
                uy = PTop + 90 - bnp.Height / 2

                g.DrawString(W, myFont, Brushes.Silver, ux, uy)

                ux = 205 - bnp.Width / 2
                uy = PTop + 140 - bnp.Height / 2

                g.DrawString(W, myFont, Brushes.Silver, ux, uy)

                ux = 205 - bnp.Width / 2
                uy = PTop + 190 - bnp.Height / 2

                g.DrawString(W, myFont, Brushes.Silver, ux, uy)
                Siyoban5 = W
                ux = 205 - bnp.Width / 2
                uy = PTop + 240 - bnp.Height / 2

                g.DrawString(W, myFont, Brushes.Silver, ux, uy)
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
            ' Branch for HeimenBairitu other than 1.4: the same accepted set and re-verification
            ' as above, ending in PasswordCHK30 on the registry path.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                    If Dir(TempPath & "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        s = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        basedate = LineInput(fileNO)
                        Call FileClose(fileNO)
                        If s = "一般壁量計算" Then
                            Dim proc As Process
                            Dim p1 As Process = Nothing
                            For Each proc In System.Diagnostics.Process.GetProcesses()
                                If proc.ProcessName = "Ka5HspCk1" Then
                                    p1 = proc
                                    If Math.Abs(DateDiff("d", Datechk, basedate)) >= 1 Then
                                        Close()
                                    Else
                                        PTypeChk = 2789100
                                    End If
                                    Exit For
                                End If
                            Next
                            If p1 Is Nothing Then
                                PTypeChk = 1
                            End If
                        ElseIf s = "一般壁量計算Pro" Then
                            Dim proc As Process
                            Dim p1 As Process = Nothing
                            For Each proc In System.Diagnostics.Process.GetProcesses()
                                If proc.ProcessName = "Ka5HspCk3" Then
                                    p1 = proc
                                    If Math.Abs(DateDiff("d", Datechk, basedate)) >= 1 Then
                                        Close()
                                    Else
                                        PTypeChk = 2789200
                                    End If
                                    Exit For
                                End If
                            Next
                            If p1 Is Nothing Then
                                PTypeChk = 1
                            End If
                        ElseIf s = "性能表示計算" Then
                            Dim proc As Process
                            Dim p1 As Process = Nothing
                            For Each proc In System.Diagnostics.Process.GetProcesses()
                                If proc.ProcessName = "Ka5HspCk2" Then
                                    p1 = proc
                                    If Math.Abs(DateDiff("d", Datechk, basedate)) >= 1 Then
                                        Close()
                                    Else
                                        PTypeChk = 3780268
                                    End If
                                    Exit For
                                End If
                            Next
                            If p1 Is Nothing Then
                                PTypeChk = 1
                            End If
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' Same registry path as in the first block, differing only in calling
                    ' PasswordCHK30 at the end.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Close()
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
                    Dim abkDKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                    abkDKey = abkDKey.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If abkDKey Is Nothing Then
                    Else
                        W = abkDKey.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = abkDKey.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = abkDKey.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = abkDKey.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = abkDKey.GetValue("ProNo08")
                        W = abkDKey.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = abkDKey.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK30()
                    End If
                End If
                ' As in the 1.4 branch, the state is re-tested after verification, and a failure
                ' draws five single-word rows centred at x = 105 mm.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                Else
                    fsize = 72
                    myFont.Dispose()
                    myFont = New Font("ＭＳ ゴシック", fsize, FontStyle.Bold)
                    W = "体験版"
                    bnp = g.MeasureString(W, myFont, 5000, sf)
                    ux = 105 - bnp.Width / 2
                    uy = PTop + 40 - bnp.Height / 2

                    g.DrawString(W, myFont, Brushes.Silver, ux, uy)
                    Siyoban5 = W
                    ux = 105 - bnp.Width / 2
                    uy = PTop + 90 - bnp.Height / 2

                    g.DrawString(W, myFont, Brushes.Silver, ux, uy)

                    ux = 105 - bnp.Width / 2
                    uy = PTop + 140 - bnp.Height / 2

                    g.DrawString(W, myFont, Brushes.Silver, ux, uy)

                    ux = 105 - bnp.Width / 2
                    uy = PTop + 190 - bnp.Height / 2

                    g.DrawString(W, myFont, Brushes.Silver, ux, uy)

                    ux = 105 - bnp.Width / 2
                    uy = PTop + 240 - bnp.Height / 2

                    g.DrawString(W, myFont, Brushes.Silver, ux, uy)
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
                ' A state that was not accepted from the start gets the same five rows without any
                ' re-verification.
                fsize = 72
                myFont.Dispose()
                myFont = New Font("ＭＳ ゴシック", fsize, FontStyle.Bold)
                W = "体験版"
                bnp = g.MeasureString(W, myFont, 5000, sf)
                ux = 105 - bnp.Width / 2
                uy = PTop + 40 - bnp.Height / 2

                g.DrawString(W, myFont, Brushes.Silver, ux, uy)

                ux = 105 - bnp.Width / 2
                uy = PTop + 90 - bnp.Height / 2

                g.DrawString(W, myFont, Brushes.Silver, ux, uy)

                ux = 105 - bnp.Width / 2
                uy = PTop + 140 - bnp.Height / 2

                g.DrawString(W, myFont, Brushes.Silver, ux, uy)
                Siyoban5 = W
                ux = 105 - bnp.Width / 2
                uy = PTop + 190 - bnp.Height / 2

                g.DrawString(W, myFont, Brushes.Silver, ux, uy)

                ux = 105 - bnp.Width / 2
                uy = PTop + 240 - bnp.Height / 2

                g.DrawString(W, myFont, Brushes.Silver, ux, uy)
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
        fsize = 10.5
        myFont.Dispose()
        myFont = New Font(InsatuFont, fsize, FontStyle.Regular)
        ' The page number is drawn only when page printing is ticked; otherwise PrintMaisu is left
        ' unchanged by this call.
        If Checkページ印刷.Checked Then

            ' For print jobs 31, 32 and 33 a page number recorded in PageKiroku overrides the
            ' running counter when it is positive and larger than PrintMaisu, and PrintMaisu jumps
            ' to it so later pages continue from there.
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu Then '評価書
                W = "- " & PageKiroku(1)
                PrintMaisu = PageKiroku(1)
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then '金物表
                ' The + binds tighter than &, so the number is computed before concatenation, e.g.
                ' PageKiroku(30) = 4 gives "- 5" and sets PrintMaisu to 5.
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then '金物表
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 33 And Check性能平面図.Checked = True And PageKiroku(9) > 0 And PageKiroku(9) > PrintMaisu Then '性能表示計算用
                W = "- " & PageKiroku(9)
                PrintMaisu = PageKiroku(9)
            Else
                ' A cover page, or a start number that is zero, negative or non-numeric, prints
                ' the raw counter; otherwise the start number shifts it, e.g. PrintMaisu = 3 with
                ' start 10 prints "- 12".
                If Check表紙.Checked = True Then
                    W = "- " & PrintMaisu
                Else
                    If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                        W = "- " & PrintMaisu
                    Else
                        W = "- " + CStr(PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1)
                    End If
                End If
            End If
            ' The counter is advanced after the number is formatted, so the value drawn is the one
            ' this page held on entry or the one an override set above.
            PrintMaisu = PrintMaisu + 1
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                ' MeasureString with the same StringFormat gives the text size in millimetres here
                ' because PageUnit was set above, which is what the centring needs.
                bnp = g.MeasureString(W, myFont, 1000, sf)
                ' Only HeimenBairitu exactly 1 uses the narrow page centre at PLeft + 90; every
                ' other value, 1.4 included, centres at PLeft + 180.
                If HeimenBairitu = 1 Then

                    ux = PLeft + 90 - bnp.Width / 2
                Else
                    ux = PLeft + 180 - bnp.Width / 2
                End If

                ' Subtracting the text height puts the bottom of the "- n -" text at PTop + 275
                ' mm.
                uy = PTop + 275 - bnp.Height
                g.DrawString(W, myFont, Brushes.Black, ux, uy)
            Else
                bnp = g.MeasureString(W, myFont, 1000, sf)
                If HeimenBairitu = 1 Then
                    ' Otherwise the number is right-aligned so that its right edge ends at PLeft +
                    ' 175, or PLeft + 385 for any HeimenBairitu other than 1, at the height of the
                    ' top header line.
                    ux = PLeft + 175 - bnp.Width
                Else
                    ux = PLeft + 385 - bnp.Width
                End If
                uy = PTop - 10
                g.DrawString(W, myFont, Brushes.Black, ux, uy)
            End If
        End If
        ' The last font is disposed along with the pen and brush; the Graphics object belongs to
        ' the caller and stays open.
        myFont.Dispose()
        myPen.Dispose()
        aBrush.Dispose()
    End Sub
End Class
