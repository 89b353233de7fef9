' Draws the per-page header of a printout onto the Graphics it is given, working in millimetres: a
' version line with an optional date, the title from Komoku(0), optional qualification and name
' lines, and a page number. Between the header text and the page number it decides whether the
' page gets a large silver "体験版" watermark. That decision uses PTypeChk, which is refreshed from a
' work file plus running helper processes, or from stored registry and settings values. The
' outcome is left in shared form state: Siyoban5 and the PrintkakuninChk fields are cleared first
' and filled only when a watermark is drawn, and PrintMaisu advances for the next page. Each call
' reads the printer offsets, HeimenBairitu and the form's check boxes afresh.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

#Region "　ヘッダー２作成サブルーチン"
    ''' <summary>
    ''' Called with one page's Graphics; it sets PageUnit on g to millimetres, so anything the
    ''' caller draws afterwards on the same Graphics is also measured in millimetres.
    ''' </summary>
    Private Sub ヘッダー02作図(ByVal g As Graphics)
        'ヘッダー
        Dim Shori As String
        Dim myPen As New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim mySb As New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim osw As Date
        Dim kaimei As Font
        Dim FontS As Single
        Dim FontP1 As Single
        Dim FontP2 As Single
        FontS = 9
        kaimei = New Font(InsatuFont, FontS, FontStyle.Regular)
        Dim pr As System.Diagnostics.Process
        Dim myPointSize As System.Drawing.SizeF

        ' Default StringFormat, used only for measuring; the large layout widths passed with it
        ' (5000 and 1000) keep each measured string on a single line.
        Dim sf As New System.Drawing.StringFormat

        ' Every check field and Siyoban5 start cleared, so after this call non-zero values come
        ' only from a watermark drawn on this page, not from an earlier page.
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

        '格納位置X1
        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter
        If PrOffsetX <= 5 Then
            ' The left margin absorbs up to 5 mm of printer offset from a 20 mm base, e.g.
            ' PrOffsetX 3 gives PLeft 17; any larger offset falls back to a fixed 15, so for
            ' non-negative offsets PLeft never drops below 15.
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        '格納位置X2
        If PrOffsetY <= 5 Then
            ' Same rule vertically from a 15 mm base, e.g. PrOffsetY 2 gives PTop 13; offsets
            ' above 5 use a fixed 10.
            PTop = 15 - PrOffsetY + 0
        Else
            PTop = 10
        End If

        ' Centre-bottom numbering moves the whole header 4 mm left, and since PLeft is also the
        ' base of the bottom page number, that number moves with it.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If

        ' Val returns 0 for an empty or non-numeric DATEprint; in that case only the version tag
        ' is printed, otherwise the date text goes in front of it.
        If Val(DATEprint) = 0 Then
            W = "/壁Check５ " & VERSION & "/"
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If


        ' Header lines are drawn at 8 pt, so the 9 pt font created above is replaced before
        ' anything is drawn.
        FontS = 8
        kaimei.Dispose()
        kaimei = New Font(InsatuFont, FontS, FontStyle.Regular)
        FontP1 = PLeft
        ' With HeimenBairitu exactly 1.4 the header block starts 5 mm above PTop, otherwise 10 mm
        ' above; each following line sits 3 mm lower, e.g. PTop 13 at another scale puts the lines
        ' at 3, 6, 9 and 12 mm.
        If HeimenBairitu = 1.4 Then
            FontP2 = PTop - 5
        Else
            FontP2 = PTop - 10
        End If
        g.DrawString(W, kaimei, System.Drawing.Brushes.Black, FontP1, FontP2)

        ' Komoku(0) is printed on the second line whatever it holds, even when empty.
        W = Komoku(0)
        FontP1 = PLeft
        If HeimenBairitu = 1.4 Then
            FontP2 = PTop - 2
        Else
            FontP2 = PTop - 7
        End If
        g.DrawString(W, kaimei, System.Drawing.Brushes.Black, FontP1, FontP2)

        ' Qualification and name lines appear only when SikakuNamePrint is 1 and their text is
        ' non-empty; without a qualification the name moves up into its slot, so no blank line is
        ' left.
        If SikakuNamePrint = 1 Then
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                FontP1 = PLeft
                If HeimenBairitu = 1.4 Then
                    FontP2 = PTop + 1
                Else
                    FontP2 = PTop - 4
                End If
                g.DrawString(W, kaimei, System.Drawing.Brushes.Black, FontP1, FontP2)
            End If
            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                If Komoku(7) <> "" Then
                    If HeimenBairitu = 1.4 Then
                        FontP2 = PTop + 4
                    Else
                        FontP2 = PTop - 1
                    End If
                Else
                    If HeimenBairitu = 1.4 Then
                        FontP2 = PTop + 1
                    Else
                        FontP2 = PTop - 4
                    End If
                End If
                FontP1 = PLeft
                g.DrawString(W, kaimei, System.Drawing.Brushes.Black, FontP1, FontP2)
            End If
        End If

        '試用版認証
        '----------------------------
        If PTypeChk <> 1 Then
            ' Skipped once PTypeChk is 1. If any of the three helper executables sits in the
            ' startup folder, the status comes from the work file and running processes; otherwise
            ' it is rebuilt from the registry and settings values below.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                ' The work file must hold three lines: a mode name, a value stored into USBID, and
                ' a date; LineInput throws at end of file and CDate throws on text that is not a
                ' date, while a missing file sets PTypeChk to 1.
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                    ' FreeFile gives an unused file number, and the file is closed straight after
                    ' reading, so no handle is held while processes are scanned.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    Shori = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    osw = CDate(LineInput(fileNO))
                    FileClose(fileNO)

                    ' The mode name picks which helper process must be running and which PTypeChk
                    ' code it grants; an unrecognised mode sets PTypeChk to 1.
                    If Shori = "一般壁量計算" Then
                        ' Scans every running process for the helper by bare name. When it is
                        ' found, the date test chooses between setting the code and calling
                        ' Close(), and either way GoTo jumps past the fallback, so PTypeChk = 1 is
                        ' reached only when no such process exists.
                        For Each pr In System.Diagnostics.Process.GetProcesses
                            If pr.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries, so the test
                                ' passes only when Datechk and the file's date fall on the same
                                ' day; a gap of one day in either direction gives 1 and takes the
                                ' Close() branch, after which the rest of this method still runs
                                ' for the current page.
                                If Math.Abs(DateDiff("d", Datechk, osw)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Close()
                                End If
                                GoTo END_PTYPECHK
                            End If
                        Next
                        PTypeChk = 1
END_PTYPECHK:
                    ElseIf Shori = "一般壁量計算Pro" Then
                        ' Same pattern for the Pro mode, with its own helper name and code.
                        For Each pr In System.Diagnostics.Process.GetProcesses
                            If pr.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, osw)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Close()
                                End If
                                GoTo END_PTYPECHK2
                            End If
                        Next
                        PTypeChk = 1
END_PTYPECHK2:
                    ElseIf Shori = "性能表示計算" Then
                        ' Same pattern again for the third mode name.
                        For Each pr In System.Diagnostics.Process.GetProcesses
                            If pr.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, osw)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Close()
                                End If
                                GoTo END_PTYPECHK3
                            End If
                        Next
                        PTypeChk = 1
END_PTYPECHK3:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' Without a helper executable, the setting named by RG1REED, RG2REED and RG3REED
                ' is read as Base64 text and decoded as UTF-8 into PASSWORD1. When it is missing,
                ' Close() is requested, FromBase64String of an empty string yields no bytes,
                ' PASSWORD1 stays empty and PasswordCHK16 is skipped; text that is not valid
                ' Base64 throws.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Close()
                End If
                Dim passbyte() As Byte
                passbyte = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(passbyte)
                ' Time_PASSWORD1(0) collects the middle two characters of each four-character Ktsc
                ' value in order, e.g. "a12b" then "c34d" gives "1234"; values of any other length
                ' add nothing, so the result is 0 to 8 characters long.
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
                ' Opened under HKEY_CURRENT_USER without write access; OpenSubKey returns Nothing
                ' when the key is absent, which leaves Time_PASSWORD1(2) and (3) empty.
                Dim K1 As Microsoft.Win32.RegistryKey = _
               Microsoft.Win32.Registry.CurrentUser
                '明示的に閉じる必要はない
                'それぞれ読み込み専用で開く
                K1 = K1.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If K1 Is Nothing Then
                Else
                    ' GetValue returns Nothing for a missing value and Len of Nothing is 0, so
                    ' missing ProNo01 to ProNo04 values are skipped under the same
                    ' middle-two-character rule used for the Ktsc values.
                    W = K1.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = K1.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If

                    W = K1.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = K1.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If

                    ' Joins ProNo08, ProNo09 and ProNo10 with hyphens; a missing value
                    ' concatenates as empty text, e.g. only ProNo08 = "AB" present gives "AB--".
                    Time_PASSWORD1(2) = K1.GetValue("ProNo08")
                    W = K1.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = K1.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                End If


                ' PTypeChk is set to 1 before PasswordCHK16 runs, so the value tested later is
                ' whatever that call leaves, or 1 when the call is skipped because PASSWORD1 is
                ' empty.
                PTypeChk = 1



                If PASSWORD1 <> "" Then PasswordCHK16()

            End If
        End If
        '----------------------------

        If HeimenBairitu = 1.4 Then
            ' Watermark test: PTypeChk must equal one of the two standalone codes, or one of the
            ' four other codes while both TaiSinTokyu and TaiHuTokyu are 1. A status that passes
            ' is re-verified below before the page is drawn; a status that fails goes straight to
            ' the watermark in the Else branch.
            If PTypeChk = 3780268 Or _
            PTypeChk = 1681963370 Or _
            ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then


                '試用版認証
                '----------------------------
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                    ' The re-check repeats the work-file, process and registry steps with
                    ' PasswordCHK17 in place of PasswordCHK16, so a status set earlier must still
                    ' hold while this page is drawn.
                    If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        Shori = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        osw = CDate(LineInput(fileNO))
                        FileClose(fileNO)

                        If Shori = "一般壁量計算" Then
                            For Each pr In System.Diagnostics.Process.GetProcesses
                                If pr.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, osw)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        Close()
                                    End If
                                    GoTo END_PTYPECHK4
                                End If
                            Next
                            PTypeChk = 1
END_PTYPECHK4:
                        ElseIf Shori = "一般壁量計算Pro" Then
                            For Each pr In System.Diagnostics.Process.GetProcesses
                                If pr.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, osw)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Close()
                                    End If
                                    GoTo END_PTYPECHK5
                                End If
                            Next
                            PTypeChk = 1
END_PTYPECHK5:
                        ElseIf Shori = "性能表示計算" Then
                            For Each pr In System.Diagnostics.Process.GetProcesses
                                If pr.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, osw)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Close()
                                    End If
                                    GoTo END_PTYPECHK6
                                End If
                            Next
                            PTypeChk = 1
END_PTYPECHK6:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Close()
                    End If
                    Dim passbyte() As Byte
                    passbyte = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(passbyte)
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
                    Dim K1 As Microsoft.Win32.RegistryKey = _
                   Microsoft.Win32.Registry.CurrentUser
                    '明示的に閉じる必要はない
                    'それぞれ読み込み専用で開く
                    K1 = K1.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If K1 Is Nothing Then
                    Else
                        W = K1.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If

                        W = K1.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If

                        W = K1.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = K1.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = K1.GetValue("ProNo08")
                        W = K1.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = K1.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                    End If


                    PTypeChk = 1



                    ' As on the first pass, PTypeChk is 1 until PasswordCHK17 runs, and the second
                    ' test below reads whatever is left after it.
                    If PASSWORD1 <> "" Then PasswordCHK17()

                End If
                '----------------------------


                If PTypeChk = 3780268 Or _
                PTypeChk = 1681963370 Or _
                ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then

                Else

                    ' Reached when the status fails after re-verification: the watermark uses 72
                    ' pt bold text in silver.
                    FontS = 72
                    kaimei.Dispose()
                    kaimei = New Font("ＭＳ ゴシック", FontS, FontStyle.Bold)
                    W = "体験版"
                    ' Measured once; the same size centres all five copies, since neither the text
                    ' nor the font changes between them.
                    myPointSize = g.MeasureString(W, kaimei, 5000, sf)
                    ' Each copy is centred on x = 105 mm and on y = PTop + 40, 90, 140, 190 and
                    ' 240 mm, 50 mm apart; e.g. PTop 13 puts the centres at 53, 103, 153, 203 and
                    ' 253 mm.
                    FontP1 = 105 - myPointSize.Width / 2
                    FontP2 = PTop + 40 - (myPointSize.Height / 2)

                    g.DrawString(W, kaimei, System.Drawing.Brushes.Silver, FontP1, FontP2)

                    FontP1 = 105 - myPointSize.Width / 2
                    FontP2 = PTop + 90 - (myPointSize.Height / 2)

                    g.DrawString(W, kaimei, System.Drawing.Brushes.Silver, FontP1, FontP2)
                    ' Siyoban5 keeps the watermark text; all four watermark branches set it, so it
                    ' is non-empty after this call exactly when a watermark was drawn.
                    Siyoban5 = W

                    FontP1 = 105 - myPointSize.Width / 2
                    FontP2 = PTop + 140 - (myPointSize.Height / 2)

                    g.DrawString(W, kaimei, System.Drawing.Brushes.Silver, FontP1, FontP2)

                    FontP1 = 105 - myPointSize.Width / 2
                    FontP2 = PTop + 190 - (myPointSize.Height / 2)

                    g.DrawString(W, kaimei, System.Drawing.Brushes.Silver, FontP1, FontP2)

                    FontP1 = 105 - myPointSize.Width / 2
                    FontP2 = PTop + 240 - (myPointSize.Height / 2)

                    g.DrawString(W, kaimei, System.Drawing.Brushes.Silver, FontP1, FontP2)
                    ' These fixed values replace the zeros set at the start; this method writes
                    ' them only in its four watermark branches.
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
                ' When the first test fails at scale 1.4, the page is watermarked without any
                ' re-check, using a string that holds the word twice, centred on x = 205 mm
                ' instead of 105 mm and at the same five heights.
                FontS = 72
                kaimei.Dispose()
                kaimei = New Font("ＭＳ ゴシック", FontS, FontStyle.Bold)
                W = "体験版　　　体験版"
                myPointSize = g.MeasureString(W, kaimei, 5000, sf)
                FontP1 = 205 - myPointSize.Width / 2
                FontP2 = PTop + 40 - (myPointSize.Height / 2)

                g.DrawString(W, kaimei, System.Drawing.Brushes.Silver, FontP1, FontP2)

                FontP1 = 205 - myPointSize.Width / 2
                FontP2 = PTop + 90 - (myPointSize.Height / 2)

                g.DrawString(W, kaimei, System.Drawing.Brushes.Silver, FontP1, FontP2)

                FontP1 = 205 - myPointSize.Width / 2
                FontP2 = PTop + 140 - (myPointSize.Height / 2)

                g.DrawString(W, kaimei, System.Drawing.Brushes.Silver, FontP1, FontP2)

                FontP1 = 205 - myPointSize.Width / 2
                FontP2 = PTop + 190 - (myPointSize.Height / 2)

                g.DrawString(W, kaimei, System.Drawing.Brushes.Silver, FontP1, FontP2)
                Siyoban5 = W

                FontP1 = 205 - myPointSize.Width / 2
                FontP2 = PTop + 240 - (myPointSize.Height / 2)

                g.DrawString(W, kaimei, System.Drawing.Brushes.Silver, FontP1, FontP2)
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
            ' Other scales use the same two-stage test, with PasswordCHK18 in the re-check; here
            ' both a failed re-check and a failed first test draw the single word centred on 105
            ' mm.
            If PTypeChk = 3780268 Or _
            PTypeChk = 1681963370 Or _
            ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then


                '試用版認証
                '----------------------------
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                    If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        Shori = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        osw = CDate(LineInput(fileNO))
                        FileClose(fileNO)

                        If Shori = "一般壁量計算" Then
                            For Each pr In System.Diagnostics.Process.GetProcesses
                                If pr.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, osw)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        Close()
                                    End If
                                    GoTo END_PTYPECHK7
                                End If
                            Next
                            PTypeChk = 1
END_PTYPECHK7:
                        ElseIf Shori = "一般壁量計算Pro" Then
                            For Each pr In System.Diagnostics.Process.GetProcesses
                                If pr.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, osw)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Close()
                                    End If
                                    GoTo END_PTYPECHK8
                                End If
                            Next
                            PTypeChk = 1
END_PTYPECHK8:
                        ElseIf Shori = "性能表示計算" Then
                            For Each pr In System.Diagnostics.Process.GetProcesses
                                If pr.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, osw)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Close()
                                    End If
                                    GoTo END_PTYPECHK9
                                End If
                            Next
                            PTypeChk = 1
END_PTYPECHK9:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Close()
                    End If
                    Dim passbyte() As Byte
                    passbyte = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(passbyte)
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
                    Dim K1 As Microsoft.Win32.RegistryKey = _
                   Microsoft.Win32.Registry.CurrentUser
                    '明示的に閉じる必要はない
                    'それぞれ読み込み専用で開く
                    K1 = K1.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If K1 Is Nothing Then
                    Else
                        W = K1.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = K1.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If

                        W = K1.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = K1.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If

                        Time_PASSWORD1(2) = K1.GetValue("ProNo08")
                        W = K1.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = K1.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                    End If


                    PTypeChk = 1


                    If PASSWORD1 <> "" Then PasswordCHK18()

                End If
                '----------------------------

                If PTypeChk = 3780268 Or _
               PTypeChk = 1681963370 Or _
               ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then

                Else

                    FontS = 72
                    kaimei.Dispose()
                    kaimei = New Font("ＭＳ ゴシック", FontS, FontStyle.Bold)
                    W = "体験版"
                    myPointSize = g.MeasureString(W, kaimei, 5000, sf)
                    FontP1 = 105 - myPointSize.Width / 2
                    FontP2 = PTop + 40 - (myPointSize.Height / 2)

                    g.DrawString(W, kaimei, System.Drawing.Brushes.Silver, FontP1, FontP2)
                    Siyoban5 = W

                    FontP1 = 105 - myPointSize.Width / 2
                    FontP2 = PTop + 90 - (myPointSize.Height / 2)

                    g.DrawString(W, kaimei, System.Drawing.Brushes.Silver, FontP1, FontP2)

                    FontP1 = 105 - myPointSize.Width / 2
                    FontP2 = PTop + 140 - (myPointSize.Height / 2)

                    g.DrawString(W, kaimei, System.Drawing.Brushes.Silver, FontP1, FontP2)

                    FontP1 = 105 - myPointSize.Width / 2
                    FontP2 = PTop + 190 - (myPointSize.Height / 2)

                    g.DrawString(W, kaimei, System.Drawing.Brushes.Silver, FontP1, FontP2)

                    FontP1 = 105 - myPointSize.Width / 2
                    FontP2 = PTop + 240 - (myPointSize.Height / 2)

                    g.DrawString(W, kaimei, System.Drawing.Brushes.Silver, FontP1, FontP2)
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
                ' No re-check in this branch: a status that fails the first test is watermarked
                ' straight away.
                FontS = 72
                kaimei.Dispose()
                kaimei = New Font("ＭＳ ゴシック", FontS, FontStyle.Bold)
                W = "体験版"
                myPointSize = g.MeasureString(W, kaimei, 5000, sf)
                FontP1 = 105 - myPointSize.Width / 2
                FontP2 = PTop + 40 - (myPointSize.Height / 2)

                g.DrawString(W, kaimei, System.Drawing.Brushes.Silver, FontP1, FontP2)

                FontP1 = 105 - myPointSize.Width / 2
                FontP2 = PTop + 90 - (myPointSize.Height / 2)

                g.DrawString(W, kaimei, System.Drawing.Brushes.Silver, FontP1, FontP2)

                FontP1 = 105 - myPointSize.Width / 2
                FontP2 = PTop + 140 - (myPointSize.Height / 2)

                g.DrawString(W, kaimei, System.Drawing.Brushes.Silver, FontP1, FontP2)
                Siyoban5 = W

                FontP1 = 105 - myPointSize.Width / 2
                FontP2 = PTop + 190 - (myPointSize.Height / 2)

                g.DrawString(W, kaimei, System.Drawing.Brushes.Silver, FontP1, FontP2)

                FontP1 = 105 - myPointSize.Width / 2
                FontP2 = PTop + 240 - (myPointSize.Height / 2)

                g.DrawString(W, kaimei, System.Drawing.Brushes.Silver, FontP1, FontP2)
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

        ' The page number is drawn at 10.5 pt; the previous font, whether header or watermark, is
        ' disposed first.
        FontS = 10.5
        kaimei.Dispose()
        kaimei = New Font(InsatuFont, FontS, FontStyle.Regular)

        ' Without page printing the method ends here, disposing its drawing objects and leaving
        ' PrintMaisu unchanged.
        If Checkページ印刷.Checked Then
            ' A page number recorded in PageKiroku is adopted only when it is positive and ahead
            ' of PrintMaisu, so numbering never moves backwards; e.g. PrintMaisu 3 and
            ' PageKiroku(1) 7 prints "- 7", and PrintMaisu then becomes 8 below.
            If (INSATUNO = 31 And Check平面図.Checked = True) And PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu Then
                W = "- " & PageKiroku(1)
                PrintMaisu = PageKiroku(1)
            ElseIf (INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True) And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
                ' For INSATUNO 32 the page after PageKiroku(30) is used; + binds tighter than &,
                ' so a value of 4 prints "- 5". Both INSATUNO 32 branches need Check平面図金物 and give
                ' the same text whichever state Check金物一覧表 is in.
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf (INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True) And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf (INSATUNO = 33 And Check性能平面図.Checked = True) And PageKiroku(9) > 0 And PageKiroku(9) > PrintMaisu Then
                ' INSATUNO 33 follows the same rule with PageKiroku(9).
                W = "- " & PageKiroku(9)
                PrintMaisu = PageKiroku(9)
            ElseIf Check表紙.Checked Then
                ' A cover page, or a start number that is blank, non-numeric or not positive,
                ' prints the running count as it stands.
                W = "- " & PrintMaisu
            ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                W = "- " & PrintMaisu
            Else
                ' Otherwise the count is shifted by the start number, e.g. PrintMaisu 3 with start
                ' 10 gives "- 12"; Fix drops any fraction, so "10.7" counts as 10.
                W = "- " & (PrintMaisu) + (Fix(Val(Text印刷開始番号.Text))) - 1
            End If

        Else
            kaimei.Dispose()
            myPen.Dispose()
            mySb.Dispose()
            Exit Sub
        End If

        ' Advanced only after the text is built, so the next call prints the following number.
        PrintMaisu = PrintMaisu + 1

        ' Centre-bottom numbers get a closing " -" and are centred on PLeft + 90 mm when
        ' HeimenBairitu is 1, or PLeft + 180 mm for any other value, with the text's bottom edge
        ' at PTop + 275 mm.
        If Check頁印刷中央下.Checked Then
            W = W & " -"
            myPointSize = g.MeasureString(W, kaimei, 1000, sf)
            If HeimenBairitu = 1 Then
                FontP1 = PLeft + 90 - (myPointSize.Width / 2)
            Else
                FontP1 = PLeft + 180 - (myPointSize.Width / 2)
            End If
            FontP2 = PTop + 275 - (myPointSize.Height)
            g.DrawString(W, kaimei, System.Drawing.Brushes.Black, FontP1, FontP2)
        Else
            ' Otherwise the number is right-aligned to PLeft + 175 mm or PLeft + 385 mm and drawn
            ' at PTop − 10, level with the version line whenever HeimenBairitu is not 1.4.
            myPointSize = g.MeasureString(W, kaimei, 1000, sf)
            If HeimenBairitu = 1 Then
                FontP1 = PLeft + 175 - (myPointSize.Width)
            Else
                FontP1 = PLeft + 385 - (myPointSize.Width)
            End If
            FontP2 = PTop - 10
            g.DrawString(W, kaimei, System.Drawing.Brushes.Black, FontP1, FontP2)
        End If
        ' Both exit paths dispose the font, pen and brush created in this method.
        kaimei.Dispose()
        myPen.Dispose()
        mySb.Dispose()
        Exit Sub
    End Sub
#End Region
End Class
