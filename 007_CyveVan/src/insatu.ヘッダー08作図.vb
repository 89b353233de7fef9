Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the fixed header of a printed page onto g in millimetres: a version line, the
    ''' Komoku(0) title, and an optional qualification and name block. It then decides from
    ''' PTypeChk, a work file, running processes and stored settings whether to overlay the silver
    ''' 体験版 watermark, and finally draws the page number. It also writes the shared fields PLeft,
    ''' PTop, PTypeChk, Siyoban5, PrintMaisu and the PrintkakuninChk fields, so callers that read
    ''' them should call it before using them for the page.
    ''' </summary>
    Private Sub ヘッダー08作図(ByVal g As Graphics)
        Dim p1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim pblue3__1 As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim flnt___ As Single
        Dim f1 As Font

        Dim hh As Process
        Dim strr18 As String
        Dim pTp As Single
        Dim procFound As Boolean

        Dim DF1 As System.DateTime

        Dim sf As New StringFormat
        Dim sz As SizeF
        Dim BYTE4() As Byte

        Dim CUKEY_B As Microsoft.Win32.RegistryKey

        Dim key1 As Microsoft.Win32.RegistryKey
        Dim key2 As Microsoft.Win32.RegistryKey
        Dim BYTE1() As Byte
        Dim BYTE2() As Byte

        'フォントの計測に使うStringFormat

        flnt___ = 9
        ' Only the 9 pt font is created here, and it is disposed before any drawing. Every later
        ' size change disposes f1 before replacing it, so only one font handle is held at a time.
        f1 = New Font(InsatuFont, flnt___, FontStyle.Regular)

        ' The ten PrintkakuninChk fields and Siyoban5 are cleared on every call and set only in
        ' the watermark branches below. After the method returns, they are non-zero and non-empty
        ' exactly when the watermark was drawn on this page.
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

        ' With the page unit in millimetres, every coordinate and MeasureString result below is in
        ' mm.
        g.PageUnit = GraphicsUnit.Millimeter
        ' Keeps the left margin near 20 mm of paper by subtracting the printer's own offset when
        ' it is small. For example, PrOffsetX 3 gives PLeft 17, while any offset above 5 falls
        ' back to a flat 15.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        ' Uses the same rule vertically: PrOffsetY 4 gives PTop 11, and any offset above 5 gives
        ' 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        ' Centred-bottom page numbering moves the whole header block 4 mm to the left.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If

        ' Val returns 0 for an empty DATEprint or one that does not start with a number. In that
        ' case the version line is printed without a date prefix.
        If Val(DATEprint) = 0 Then
            W = "/壁Check５ " & VERSION & "/"
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If
        f1.Dispose()
        flnt___ = 8
        f1 = New Font(InsatuFont, flnt___, FontStyle.Regular)
        ' At scale 1.4 the header block starts at PTop-5, and at any other scale it starts at
        ' PTop-10. In both cases the following lines step down 3 mm each.
        If HeimenBairitu = 1.4 Then
            g.DrawString(W, f1, Brushes.Black, PLeft, PTop - 5)
        Else
            g.DrawString(W, f1, Brushes.Black, PLeft, PTop - 10)
        End If
        W = Komoku(0)
        If HeimenBairitu = 1.4 Then
            g.DrawString(W, f1, Brushes.Black, PLeft, PTop - 2)
        Else
            g.DrawString(W, f1, Brushes.Black, PLeft, PTop - 7)
        End If
        ' When Komoku(7) is present, it takes the first slot under the title and the name goes 3
        ' mm lower. When Komoku(7) is empty, the name moves up into the first slot, so no gap is
        ' left.
        If SikakuNamePrint = 1 Then
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                If HeimenBairitu = 1.4 Then
                    g.DrawString(W, f1, Brushes.Black, PLeft, PTop + 1)
                Else
                    g.DrawString(W, f1, Brushes.Black, PLeft, PTop - 4)
                End If
            End If
            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                If Komoku(7) <> "" Then
                    If HeimenBairitu = 1.4 Then
                        g.DrawString(W, f1, Brushes.Black, PLeft, PTop + 4)
                    Else
                        g.DrawString(W, f1, Brushes.Black, PLeft, PTop - 1)
                    End If
                Else
                    If HeimenBairitu = 1.4 Then
                        g.DrawString(W, f1, Brushes.Black, PLeft, PTop + 1)
                    Else
                        g.DrawString(W, f1, Brushes.Black, PLeft, PTop - 4)
                    End If
                End If
            End If
        End If

        ' Any PTypeChk other than 1 is re-verified on every page. The check uses ka5work.DAT when
        ' one of the Ka5HspCk executables sits beside the application, and the stored setting
        ' otherwise.
        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                ' Without the work file, the value drops to 1, and the watermark test further down
                ' treats it as not accepted.
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)

                    ' The work file must hold at least three lines in this order: a type string,
                    ' USBID and a date. LineInput past the end of the file throws. DF1 is
                    ' converted implicitly from text, so a third line that is not a date throws
                    ' InvalidCastException.
                    strr18 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    DF1 = LineInput(fileNO)
                    FileClose(fileNO)

                    ' Each accepted type string is paired with one process name: 一般壁量計算 with
                    ' Ka5HspCk1, 一般壁量計算Pro with Ka5HspCk3, and 性能表示計算 with Ka5HspCk2. Any other
                    ' string resets PTypeChk to 1.
                    If strr18 = "一般壁量計算" Then
                        procFound = False
                        ' ProcessName has no extension, so it is compared against the bare
                        ' executable name. The loop stops at the first match.
                        For Each hh In Process.GetProcesses
                            If hh.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries, so only a
                                ' work-file date on the same day as Datechk gives 0 and passes. A
                                ' date one day away gives 1 and leads to Close(). Close() does not
                                ' leave this method, so drawing continues after it.
                                If Math.Abs(DateDiff("d", Datechk, DF1)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Close()
                                End If
                                procFound = True
                                Exit For
                            End If
                        Next
                        ' If the type string matched but its process is not running, PTypeChk
                        ' becomes 1.
                        If Not procFound Then
                            PTypeChk = 1
                        End If

                    ElseIf strr18 = "一般壁量計算Pro" Then
                        procFound = False
                        For Each hh In Process.GetProcesses
                            If hh.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, DF1)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Close()
                                End If
                                procFound = True
                                Exit For
                            End If
                        Next
                        If Not procFound Then
                            PTypeChk = 1
                        End If

                    ElseIf strr18 = "性能表示計算" Then
                        procFound = False
                        For Each hh In Process.GetProcesses
                            If hh.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, DF1)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Close()
                                End If
                                procFound = True
                                Exit For
                            End If
                        Next
                        If Not procFound Then
                            PTypeChk = 1
                        End If

                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If

            Else

                ' When no Ka5HspCk executable is present, the value comes from a Base64 string in
                ' the VB settings store. An empty string closes the form but still reaches the
                ' decode, which yields an empty array. Text that is not valid Base64 throws
                ' FormatException.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Close()
                End If
                'Base64のデータをバイナリに変換
                BYTE4 = System.Convert.FromBase64String(PASSWORD1)
                'バイナリを文字列にする
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(BYTE4)
                ' Builds Time_PASSWORD1(0) from the middle two characters of each Ktsc01 to Ktsc04
                ' setting, in order. For example, a setting of "A12B" contributes "12". A setting
                ' whose length is not exactly 4 contributes nothing, so the result can be 0 to 8
                ' characters long.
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
                ' OpenSubKey returns Nothing when abhKbPw does not exist under HKEY_CURRENT_USER.
                ' In that case Time_PASSWORD1(2) and (3) stay empty.
                CUKEY_B = Microsoft.Win32.Registry.CurrentUser
                CUKEY_B = CUKEY_B.OpenSubKey(abhKbPw)

                Time_PASSWORD1(2) = ""
                If CUKEY_B Is Nothing Then
                Else
                    ' A missing value comes back as Nothing, which has Len 0, so it is skipped
                    ' like any value that is not 4 characters long.
                    W = CUKEY_B.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = CUKEY_B.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CUKEY_B.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CUKEY_B.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' Joins ProNo08, ProNo09 and ProNo10 with hyphens. Missing values concatenate
                    ' as empty text, so with all three absent the result is "--".
                    Time_PASSWORD1(2) = CUKEY_B.GetValue("ProNo08")
                    W = CUKEY_B.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = CUKEY_B.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' PTypeChk is reset to 1 before the check runs. Whatever PTypeChk holds after
                ' PasswordCHK31 returns is what the watermark test below reads, and the check is
                ' skipped when the decoded text is empty.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK31()
                End If
            End If
        End If
        ' Scale 1.4 and other scales take separate watermark branches. At 1.4 an accepted value is
        ' verified once more through the same steps with PasswordCHK32. A value that is not
        ' accepted goes straight to the wide double watermark.
        If HeimenBairitu = 1.4 Then
            ' The accepted set is 3780268 or 1681963370 on their own. The values 2789100, 2789200,
            ' 1986250000 and 1986350000 count only when both TaiSinTokyu and TaiHuTokyu are 1.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                    If Dir(TempPath & "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)

                        strr18 = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        DF1 = LineInput(fileNO)
                        FileClose(fileNO)

                        If strr18 = "一般壁量計算" Then
                            procFound = False
                            For Each hh In Process.GetProcesses
                                If hh.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, DF1)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        Close()
                                    End If
                                    procFound = True
                                    Exit For
                                End If
                            Next
                            If Not procFound Then
                                PTypeChk = 1
                            End If

                        ElseIf strr18 = "一般壁量計算Pro" Then
                            procFound = False
                            For Each hh In Process.GetProcesses
                                If hh.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, DF1)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Close()
                                    End If
                                    procFound = True
                                    Exit For
                                End If
                            Next
                            If Not procFound Then
                                PTypeChk = 1
                            End If

                        ElseIf strr18 = "性能表示計算" Then
                            procFound = False
                            For Each hh In Process.GetProcesses
                                If hh.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, DF1)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Close()
                                    End If
                                    procFound = True
                                    Exit For
                                End If
                            Next
                            If Not procFound Then
                                PTypeChk = 1
                            End If

                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If

                Else

                    ' Repeats the settings-store path above with BYTE1 and key1, ending in
                    ' PasswordCHK32 instead of PasswordCHK31.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Close()
                    End If
                    'Base64のデータをバイナリに変換
                    BYTE1 = System.Convert.FromBase64String(PASSWORD1)
                    'バイナリを文字列にする
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(BYTE1)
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
                    key1 = Microsoft.Win32.Registry.CurrentUser
                    'キーを開く
                    key1 = key1.OpenSubKey(abhKbPw)

                    Time_PASSWORD1(2) = ""
                    If key1 Is Nothing Then
                    Else
                        W = key1.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = key1.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = key1.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = key1.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = key1.GetValue("ProNo08")
                        W = key1.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = key1.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK32()
                    End If
                End If
                ' Re-tests PTypeChk after the second verification, so a value lowered to 1 by it
                ' still produces the watermark.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                Else
                    f1.Dispose()
                    flnt___ = 72
                    f1 = New Font("ＭＳ ゴシック", flnt___, FontStyle.Bold)
                    W = "体験版"
                    ' The 5000 mm layout width keeps the 72 pt text on one line. Its measured size
                    ' is used to centre each copy.
                    sz = g.MeasureString(W, f1, 5000, sf)
                    ' Centres the text on x=105 mm. For example, text 80 mm wide starts at 65. The
                    ' five copies sit 50 mm apart, at PTop+40 through PTop+240, each centred
                    ' vertically on its row.
                    pTp = 105 - (sz.Width / 2)
                    g.DrawString(W, f1, Brushes.Silver, pTp, PTop + 40 - (sz.Height / 2))
                    pTp = 105 - (sz.Width / 2)
                    g.DrawString(W, f1, Brushes.Silver, pTp, PTop + 90 - (sz.Height / 2))
                    Siyoban5 = W
                    pTp = 105 - (sz.Width / 2)
                    g.DrawString(W, f1, Brushes.Silver, pTp, PTop + 140 - (sz.Height / 2))
                    pTp = 105 - (sz.Width / 2)
                    g.DrawString(W, f1, Brushes.Silver, pTp, PTop + 190 - (sz.Height / 2))
                    pTp = 105 - (sz.Width / 2)
                    g.DrawString(W, f1, Brushes.Silver, pTp, PTop + 240 - (sz.Height / 2))
                    ' These fixed values mark the page as watermarked for code that reads the
                    ' PrintkakuninChk fields. Every watermark branch assigns the same ten values.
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
                ' This branch handles scale 1.4 when PTypeChk was not accepted before
                ' verification. It draws the doubled text centred on x=205 mm; for example, text
                ' 160 mm wide starts at 125.
                f1.Dispose()
                flnt___ = 72
                f1 = New Font("ＭＳ ゴシック", flnt___, FontStyle.Bold)
                W = "体験版　　　体験版"
                sz = g.MeasureString(W, f1, 5000, sf)
                pTp = 205 - (sz.Width / 2)
                g.DrawString(W, f1, Brushes.Silver, pTp, PTop + 40 - (sz.Height / 2))
                pTp = 205 - (sz.Width / 2)
                g.DrawString(W, f1, Brushes.Silver, pTp, PTop + 90 - (sz.Height / 2))
                pTp = 205 - (sz.Width / 2)
                g.DrawString(W, f1, Brushes.Silver, pTp, PTop + 140 - (sz.Height / 2))
                pTp = 205 - (sz.Width / 2)
                g.DrawString(W, f1, Brushes.Silver, pTp, PTop + 190 - (sz.Height / 2))
                Siyoban5 = W
                pTp = 205 - (sz.Width / 2)
                g.DrawString(W, f1, Brushes.Silver, pTp, PTop + 240 - (sz.Height / 2))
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
        ElseIf PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)

                    strr18 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    DF1 = LineInput(fileNO)
                    FileClose(fileNO)

                    If strr18 = "一般壁量計算" Then
                        procFound = False
                        For Each hh In Process.GetProcesses
                            If hh.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, DF1)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Close()
                                End If
                                procFound = True
                                Exit For
                            End If
                        Next
                        If Not procFound Then
                            PTypeChk = 1
                        End If

                    ElseIf strr18 = "一般壁量計算Pro" Then
                        procFound = False
                        For Each hh In Process.GetProcesses
                            If hh.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, DF1)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Close()
                                End If
                                procFound = True
                                Exit For
                            End If
                        Next
                        If Not procFound Then
                            PTypeChk = 1
                        End If

                    ElseIf strr18 = "性能表示計算" Then
                        procFound = False
                        For Each hh In Process.GetProcesses
                            If hh.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, DF1)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Close()
                                End If
                                procFound = True
                                Exit For
                            End If
                        Next
                        If Not procFound Then
                            PTypeChk = 1
                        End If

                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If

            Else

                ' Mirrors the settings-store path of the first block, ending in PasswordCHK33.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Close()
                End If
                'Base64のデータをバイナリに変換
                BYTE2 = System.Convert.FromBase64String(PASSWORD1)
                'バイナリを文字列にする
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(BYTE2)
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
                key2 = Microsoft.Win32.Registry.CurrentUser
                'キーを開く
                key2 = key2.OpenSubKey(abhKbPw)

                Time_PASSWORD1(2) = ""
                If key2 Is Nothing Then
                Else
                    W = key2.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = key2.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = key2.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = key2.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    Time_PASSWORD1(2) = key2.GetValue("ProNo08")
                    W = key2.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = key2.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK33()
                End If
            End If
            ' If the value is no longer accepted after verification, the single-column watermark
            ' is drawn centred on x=105 mm.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
            Else

                f1.Dispose()
                flnt___ = 72
                f1 = New Font("ＭＳ ゴシック", flnt___, FontStyle.Bold)
                W = "体験版"
                sz = g.MeasureString(W, f1, 5000, sf)
                g.DrawString(W, f1, Brushes.Silver, 105 - sz.Width / 2, PTop + 40 - (sz.Height / 2))
                Siyoban5 = W
                g.DrawString(W, f1, Brushes.Silver, 105 - sz.Width / 2, PTop + 90 - (sz.Height / 2))
                g.DrawString(W, f1, Brushes.Silver, 105 - sz.Width / 2, PTop + 140 - (sz.Height / 2))
                g.DrawString(W, f1, Brushes.Silver, 105 - sz.Width / 2, PTop + 190 - (sz.Height / 2))
                g.DrawString(W, f1, Brushes.Silver, 105 - sz.Width / 2, PTop + 240 - (sz.Height / 2))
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
            ' When PTypeChk was never in the accepted set at a scale other than 1.4, the
            ' single-column watermark is drawn without any verification step.
            f1.Dispose()
            flnt___ = 72
            f1 = New Font("ＭＳ ゴシック", flnt___, FontStyle.Bold)
            W = "体験版"
            sz = g.MeasureString(W, f1, 5000, sf)
            g.DrawString(W, f1, Brushes.Silver, 105 - sz.Width / 2, PTop + 40 - (sz.Height / 2))
            g.DrawString(W, f1, Brushes.Silver, 105 - sz.Width / 2, PTop + 90 - (sz.Height / 2))
            g.DrawString(W, f1, Brushes.Silver, 105 - sz.Width / 2, PTop + 140 - (sz.Height / 2))
            Siyoban5 = W
            g.DrawString(W, f1, Brushes.Silver, 105 - sz.Width / 2, PTop + 190 - (sz.Height / 2))
            g.DrawString(W, f1, Brushes.Silver, 105 - sz.Width / 2, PTop + 240 - (sz.Height / 2))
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
        f1.Dispose()
        flnt___ = 10.5
        f1 = New Font(InsatuFont, flnt___, FontStyle.Regular)
        ' Page numbers come from the shared PrintMaisu counter. Certain report kinds jump the
        ' counter forward to a page recorded in PageKiroku, so numbering continues after pages
        ' printed elsewhere.
        If Checkページ印刷.Checked = True Then

            ' The jump happens only when the recorded page is ahead of the counter. For example,
            ' PrintMaisu 3 and PageKiroku(1) 5 print "- 5" and leave the counter at 5 before the
            ' increment below.
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu Then
                W = "- " & PageKiroku(1)
                PrintMaisu = PageKiroku(1)

            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
                ' In VB, + binds tighter than &, so the addition happens first. A PageKiroku(30)
                ' of 4 prints "- 5", not "- 41".
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1

            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1

            ElseIf INSATUNO = 33 And Check性能平面図.Checked = True And PageKiroku(9) > 0 And PageKiroku(9) > PrintMaisu Then
                W = "- " & PageKiroku(9)
                PrintMaisu = PageKiroku(9)
            ElseIf Check表紙.Checked = True Then
                W = "- " & PrintMaisu
            ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                W = "- " & PrintMaisu
            Else
                ' Otherwise the start number shifts the sequence. For example, counter 2 with
                ' start number 10 prints "- 11". Fix truncates, so "3.7" is taken as 3.
                W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1

            End If
            ' The counter advances on every call that prints a number. Pages whose number came
            ' from PageKiroku therefore continue one past the recorded page.
            PrintMaisu = PrintMaisu + 1
            ' Centred numbering adds a trailing dash to give "- 5 -". The text is centred on
            ' PLeft+90 at scale 1, or PLeft+180 at any other scale, with its bottom at PTop+275.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                sz = g.MeasureString(W, f1, 1000, sf)

                If HeimenBairitu = 1 Then
                    pTp = PLeft + 90 - (sz.Width / 2)
                Else
                    pTp = PLeft + 180 - (sz.Width / 2)

                End If
                g.DrawString(W, f1, Brushes.Black, pTp, PTop + 275 - sz.Height)
            Else

                ' Corner numbering is right-aligned to PLeft+175 at scale 1, or PLeft+385
                ' otherwise, on the version line's baseline height of PTop-10.
                sz = g.MeasureString(W, f1, 1000, sf)
                If HeimenBairitu = 1 Then
                    pTp = PLeft + 175 - sz.Width
                Else
                    pTp = PLeft + 385 - sz.Width

                End If
                g.DrawString(W, f1, Brushes.Black, pTp, PTop - 10)
            End If
        End If
        ' Releases the last font and the other GDI objects created for this call. The stock
        ' Brushes.* objects are not disposed because they are shared.
        f1.Dispose()
        sf.Dispose()
        p1.Dispose()
        pblue3__1.Dispose()
    End Sub

End Class
