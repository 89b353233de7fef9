' Draws the top-of-page header, any watermark and the page number onto one printed page of the
' insatu form, and decides along the way whether the watermark is needed. It first writes a date
' and version line and the Komoku heading lines near the top margin. It then sets the shared field
' PTypeChk either by checking for a running helper process named in a work file, or by reading
' registry values and calling PasswordCHK31, PasswordCHK32 or PasswordCHK33. PTypeChk keeps its
' value between calls, so later pages can skip the first check once it has fallen to 1. When
' PTypeChk is not one of the accepted codes, large silver "体験版" text is stamped down the page and
' the PrintkakuninChk fields and Siyoban5 are set. Last, it draws the page number from PrintMaisu
' and advances that counter, so it must be called once per page, in page order.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Everything is drawn through g in millimetres. PLeft, PTop, W, PTypeChk, PrintMaisu and the
    ''' PrintkakuninChk fields are written here and keep their values for the next call.
    ''' </summary>
    Private Sub ヘッダー27作図(ByVal g As System.Drawing.Graphics)

        ' Hold the first and third lines of ka5work.DAT while the file is checked. They are reused
        ' by each of the three checking blocks below.
        Dim LASTcode As String
        Dim LASTDate As Date


        Dim bl As New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim brs As New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim aFnt As Font
        Dim aFtsize As Single
        Dim SF As New StringFormat
        Dim aSize As SizeF


        ' This 9 pt font is never drawn with, because it is replaced by an 8 pt font before the
        ' first DrawString. Each font is disposed before the next one is created, so only one is
        ' alive at a time.
        aFtsize = 9
        aFnt = New System.Drawing.Font(InsatuFont, aFtsize, System.Drawing.FontStyle.Regular)

        ' All ten check fields start each page at 0 and only become nonzero when a watermark is
        ' drawn further down. Their values therefore show whether this call stamped the page.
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
        ' Siyoban5 is cleared here and is only set again to the watermark text, so it stays empty
        ' on pages without a watermark.
        Siyoban5 = ""

        ' From here on, every coordinate and every MeasureString result is in millimetres. Font
        ' sizes are still given in points.
        g.PageUnit = GraphicsUnit.Millimeter

        '見出し
        '開始X
        If PrOffsetX <= 5 Then PLeft = 20 - PrOffsetX Else PLeft = 15
        '開始Y
        If PrOffsetY <= 5 Then PTop = 15 - PrOffsetY Else PTop = 10

        ' The margins make up for printer offsets of up to 5 mm. For example, PrOffsetX = 3 gives
        ' PLeft = 17, while PrOffsetX = 8 gives a fixed 15. The centre-bottom page-number option
        ' moves the whole header 4 mm further left.
        If Check頁印刷中央下.Checked = True Then PLeft = PLeft - 4
        ' Val returns 0 for an empty or non-numeric DATEprint, and then the version line is
        ' written without a date prefix.
        If Val(DATEprint) = 0 Then
            W = "/壁Check５ " & VERSION & "/"
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If
        aFtsize = 8
        aFnt.Dispose()
        aFnt = New System.Drawing.Font(InsatuFont, aFtsize, System.Drawing.FontStyle.Regular)

        ' When HeimenBairitu is exactly 1.4, the header lines sit at PTop-5, -2, +1 and +4. Any
        ' other value moves them 5 mm higher, to -10, -7, -4 and -1. Both sets keep a 3 mm line
        ' spacing.
        If HeimenBairitu = 1.4 Then
            g.DrawString(W, aFnt, Brushes.Black, CSng(PLeft), CSng(PTop - 5))
        Else
            g.DrawString(W, aFnt, Brushes.Black, CSng(PLeft), CSng(PTop - 10))
        End If

        ' The Komoku(0) heading always takes the second header line.
        W = Komoku(0)
        If HeimenBairitu = 1.4 Then
            g.DrawString(W, aFnt, Brushes.Black, CSng(PLeft), CSng(PTop - 2))
        Else
            g.DrawString(W, aFnt, Brushes.Black, CSng(PLeft), CSng(PTop - 7))
        End If
        ' The qualification and name lines appear only when SikakuNamePrint is 1, and an empty
        ' Komoku entry drops its own line.
        If SikakuNamePrint = 1 Then
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                If HeimenBairitu = 1.4 Then
                    g.DrawString(W, aFnt, Brushes.Black, CSng(PLeft), CSng(PTop + 1))
                Else
                    g.DrawString(W, aFnt, Brushes.Black, CSng(PLeft), CSng(PTop - 4))
                End If
            End If

            ' Without a qualification line, the name moves up into that slot, so no gap is left.
            ' For example, with HeimenBairitu 1.4 it is drawn at PTop+1 instead of PTop+4.
            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                If Komoku(7) <> "" Then
                    If HeimenBairitu = 1.4 Then
                        g.DrawString(W, aFnt, Brushes.Black, CSng(PLeft), CSng(PTop + 4))
                    Else
                        g.DrawString(W, aFnt, Brushes.Black, CSng(PLeft), CSng(PTop - 1))
                    End If
                Else
                    If HeimenBairitu = 1.4 Then
                        g.DrawString(W, aFnt, Brushes.Black, CSng(PLeft), CSng(PTop + 1))
                    Else
                        g.DrawString(W, aFnt, Brushes.Black, CSng(PLeft), CSng(PTop - 4))
                    End If
                End If

            End If

        End If


        ' Once PTypeChk has been set to 1 on an earlier page, this whole check is skipped. The
        ' later re-checks only run when PTypeChk already holds an accepted code.
        If PTypeChk <> 1 Then

            ' Dir returns an empty string when no file matches. If any one of the three helper
            ' executables is present in the startup folder, the process route is taken instead of
            ' the registry route.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or _
              Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or _
              Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then

                ' When the work file is absent, PTypeChk falls to 1.
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)

                    ' The file must hold at least three lines: a label, a value stored in USBID,
                    ' and a date that is converted to Date. Fewer lines, or a third line that is
                    ' not a date, raise an error here.
                    LASTcode = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    LASTDate = LineInput(fileNO)

                    FileClose(fileNO)


                    ' Each label is paired with one helper process name and one PTypeChk code. A
                    ' label that matches none of the three leaves PTypeChk at 1.
                    If LASTcode = "一般壁量計算" Then
                        Dim procFound As Boolean = False
                        For Each proc As Process In Process.GetProcesses()
                            If proc.ProcessName = "Ka5HspCk1" Then

                                ' The code is only accepted when Datechk and the file's date are
                                ' less than one day apart as DateDiff counts days. Otherwise the
                                ' form is closed.
                                If Math.Abs(DateDiff("d", Datechk, LASTDate)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If

                                procFound = True
                                Exit For
                            End If

                        Next
                        ' When no running process has the required name, PTypeChk becomes 1 even
                        ' though the file's label was recognised.
                        If Not procFound Then
                            PTypeChk = 1
                        End If

                    ElseIf LASTcode = "一般壁量計算Pro" Then
                        Dim procFound As Boolean = False
                        For Each proc As Process In Process.GetProcesses()
                            If proc.ProcessName = "Ka5HspCk3" Then

                                If Math.Abs(DateDiff("d", Datechk, LASTDate)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If

                                procFound = True
                                Exit For
                            End If

                        Next
                        If Not procFound Then
                            PTypeChk = 1
                        End If

                    ElseIf LASTcode = "性能表示計算" Then
                        Dim procFound As Boolean = False
                        For Each proc As Process In Process.GetProcesses()
                            If proc.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, LASTDate)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If

                                procFound = True
                                Exit For
                            End If

                        Next
                        If Not procFound Then
                            PTypeChk = 1
                        End If
                    Else

                        ' The work file named a label other than the three that are handled.
                        PTypeChk = 1
                    End If
                Else

                    ' One of the helper executables exists, but there is no work file.
                    PTypeChk = 1
                End If


            Else

                ' On this route the stored setting is Base64 text holding UTF-8. An empty setting
                ' closes the form.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then Me.Close()
                Dim bytBuff As Byte() = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytBuff)

                ' Time_PASSWORD1(0) is built from up to four settings under CyveVan\Settei.
                Time_PASSWORD1(0) = ""
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                ' Only values exactly four characters long count, and each adds its 2nd and 3rd
                ' characters; "a12b", for example, adds "12". Four valid keys give eight
                ' characters, and any key of another length is simply left out.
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


                ' Time_PASSWORD1(3) uses the same two-characters-from-four rule, reading ProNo01
                ' to ProNo04 from the HKCU subkey named by abhKbPw.
                Time_PASSWORD1(3) = ""
                Dim regkey As Microsoft.Win32.RegistryKey
                regkey = Microsoft.Win32.Registry.CurrentUser

                ' OpenSubKey returns Nothing when the subkey does not exist. Time_PASSWORD1(2) and
                ' (3) then stay empty.
                regkey = regkey.OpenSubKey(abhKbPw)

                Time_PASSWORD1(2) = ""
                If (regkey Is Nothing) Then

                    '存在しない場合

                Else
                    W = CStr(regkey.GetValue("ProNo01"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = CStr(regkey.GetValue("ProNo02"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(regkey.GetValue("ProNo03"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(regkey.GetValue("ProNo04"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If

                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with dashes. The &
                    ' operator treats missing values as empty, so with no values set the result is
                    ' "--".
                    Time_PASSWORD1(2) = CStr(regkey.GetValue("ProNo08"))
                    W = CStr(regkey.GetValue("ProNo09"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = CStr(regkey.GetValue("ProNo10"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W


                End If

                ' PTypeChk is set to 1 before the call, so the tests that follow only see another
                ' value if PasswordCHK31 changes it.
                PTypeChk = 1

                If PASSWORD1 <> "" Then
                    PasswordCHK31()

                End If


            End If

        End If


        ' When HeimenBairitu is 1.4, a failed first test draws a wider, doubled watermark centred
        ' at x = 205 mm. Every other case centres a single word at x = 105 mm.
        If HeimenBairitu = 1.4 Then

            ' And binds tighter than Or in VB. So 3780268 and 1681963370 pass on their own, while
            ' the four codes in parentheses pass only when TaiSinTokyu and TaiHuTokyu are both 1.
            ' For example, PTypeChk = 2789100 with TaiSinTokyu = 0 fails this test.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) _
                And TaiSinTokyu = 1 And TaiHuTokyu = 1 Then

                ' An accepted code is checked again on every page by running the same process or
                ' registry check as before, so a code set on an earlier page is not simply
                ' trusted.
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or _
                  Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or _
                  Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then

                    If Dir(TempPath & "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)

                        LASTcode = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        LASTDate = LineInput(fileNO)

                        FileClose(fileNO)


                        If LASTcode = "一般壁量計算" Then
                            Dim procFound As Boolean = False
                            For Each proc As Process In Process.GetProcesses()
                                If proc.ProcessName = "Ka5HspCk1" Then

                                    If Math.Abs(DateDiff("d", Datechk, LASTDate)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        Me.Close()
                                    End If

                                    procFound = True
                                    Exit For
                                End If

                            Next
                            If Not procFound Then
                                PTypeChk = 1
                            End If

                        ElseIf LASTcode = "一般壁量計算Pro" Then
                            Dim procFound As Boolean = False
                            For Each proc As Process In Process.GetProcesses()
                                If proc.ProcessName = "Ka5HspCk3" Then

                                    If Math.Abs(DateDiff("d", Datechk, LASTDate)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Me.Close()
                                    End If

                                    procFound = True
                                    Exit For
                                End If

                            Next
                            If Not procFound Then
                                PTypeChk = 1
                            End If

                        ElseIf LASTcode = "性能表示計算" Then
                            Dim procFound As Boolean = False
                            For Each proc As Process In Process.GetProcesses()
                                If proc.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, LASTDate)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Me.Close()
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

                    ' This is the same registry route as above, but it ends by calling
                    ' PasswordCHK32.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then Me.Close()
                    Dim bytBuff As Byte() = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytBuff)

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
                    If (regkey Is Nothing) Then

                        '存在しない場合

                    Else
                        W = CStr(regkey.GetValue("ProNo01"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = CStr(regkey.GetValue("ProNo02"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = CStr(regkey.GetValue("ProNo03"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = CStr(regkey.GetValue("ProNo04"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If

                        Time_PASSWORD1(2) = CStr(regkey.GetValue("ProNo08"))
                        W = CStr(regkey.GetValue("ProNo09"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = CStr(regkey.GetValue("ProNo10"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W


                    End If

                    ' PTypeChk is reset to 1, so the test below passes only if PasswordCHK32 sets
                    ' an accepted code.
                    PTypeChk = 1

                    If PASSWORD1 <> "" Then
                        PasswordCHK32()

                    End If


                End If

                ' The watermark is drawn only when the re-check has left PTypeChk outside the
                ' accepted codes. The empty Then branch draws nothing.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) _
                    And TaiSinTokyu = 1 And TaiHuTokyu = 1 Then
                Else

                    ' The watermark uses a fixed 72 pt bold font instead of InsatuFont.
                    aFtsize = 72
                    aFnt.Dispose()
                    aFnt = New System.Drawing.Font("ＭＳ ゴシック", aFtsize, Drawing.FontStyle.Bold)

                    W = "体験版"

                    ' The 5000 mm width limit keeps the text from wrapping. The size comes back in
                    ' millimetres because of PageUnit.
                    aSize = g.MeasureString(W, aFnt, 5000, SF)

                    ' Five copies are drawn, each centred on x = 105 mm, at PTop+40, +90, +140,
                    ' +190 and +240, which is 50 mm apart. The half width and half height are
                    ' subtracted so that each point is the centre of the text.
                    g.DrawString(W, aFnt, Brushes.Silver, 105 - aSize.Width / 2, CSng(PTop + 40 - aSize.Height / 2))

                    g.DrawString(W, aFnt, Brushes.Silver, 105 - aSize.Width / 2, CSng(PTop + 90 - aSize.Height / 2))

                    ' Siyoban5 records the text that was stamped.
                    Siyoban5 = W

                    g.DrawString(W, aFnt, Brushes.Silver, 105 - aSize.Width / 2, CSng(PTop + 140 - aSize.Height / 2))

                    g.DrawString(W, aFnt, Brushes.Silver, 105 - aSize.Width / 2, CSng(PTop + 190 - aSize.Height / 2))

                    g.DrawString(W, aFnt, Brushes.Silver, 105 - aSize.Width / 2, CSng(PTop + 240 - aSize.Height / 2))

                    ' The ten check fields are given fixed nonzero values whenever a watermark is
                    ' stamped. The same assignments appear in every watermark branch.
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

                ' This branch is reached when HeimenBairitu is 1.4 and PTypeChk was not accepted
                ' on entry. It stamps the word twice per row, with full-width spaces between, and
                ' centres each row on x = 205 mm.
                aFtsize = 72
                aFnt.Dispose()
                aFnt = New System.Drawing.Font("ＭＳ ゴシック", aFtsize, Drawing.FontStyle.Bold)
                W = "体験版" & "　　　" & "体験版"

                aSize = g.MeasureString(W, aFnt, 5000, SF)


                g.DrawString(W, aFnt, Brushes.Silver, 205 - aSize.Width / 2, CSng(PTop + 40 - aSize.Height / 2))

                g.DrawString(W, aFnt, Brushes.Silver, 205 - aSize.Width / 2, CSng(PTop + 90 - aSize.Height / 2))

                g.DrawString(W, aFnt, Brushes.Silver, 205 - aSize.Width / 2, CSng(PTop + 140 - aSize.Height / 2))

                g.DrawString(W, aFnt, Brushes.Silver, 205 - aSize.Width / 2, CSng(PTop + 190 - aSize.Height / 2))

                Siyoban5 = W

                g.DrawString(W, aFnt, Brushes.Silver, 205 - aSize.Width / 2, CSng(PTop + 240 - aSize.Height / 2))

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
            ' For any HeimenBairitu other than 1.4, this test is applied the same way, with the
            ' same Or/And grouping as the 1.4 case.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) _
                And TaiSinTokyu = 1 And TaiHuTokyu = 1 Then

                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or _
                  Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or _
                  Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then

                    If Dir(TempPath & "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)

                        LASTcode = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        LASTDate = LineInput(fileNO)

                        FileClose(fileNO)


                        If LASTcode = "一般壁量計算" Then
                            Dim procFound As Boolean = False
                            For Each proc As Process In Process.GetProcesses()
                                If proc.ProcessName = "Ka5HspCk1" Then

                                    If Math.Abs(DateDiff("d", Datechk, LASTDate)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        Me.Close()
                                    End If

                                    procFound = True
                                    Exit For
                                End If

                            Next
                            If Not procFound Then
                                PTypeChk = 1
                            End If

                        ElseIf LASTcode = "一般壁量計算Pro" Then
                            Dim procFound As Boolean = False
                            For Each proc As Process In Process.GetProcesses()
                                If proc.ProcessName = "Ka5HspCk3" Then

                                    If Math.Abs(DateDiff("d", Datechk, LASTDate)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Me.Close()
                                    End If

                                    procFound = True
                                    Exit For
                                End If

                            Next
                            If Not procFound Then
                                PTypeChk = 1
                            End If

                        ElseIf LASTcode = "性能表示計算" Then
                            Dim procFound As Boolean = False
                            For Each proc As Process In Process.GetProcesses()
                                If proc.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, LASTDate)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Me.Close()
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

                    ' This is the same registry route as above, but it ends by calling
                    ' PasswordCHK33.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then Me.Close()
                    Dim bytBuff As Byte() = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytBuff)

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
                    If (regkey Is Nothing) Then

                        '存在しない場合

                    Else
                        W = CStr(regkey.GetValue("ProNo01"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = CStr(regkey.GetValue("ProNo02"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = CStr(regkey.GetValue("ProNo03"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = CStr(regkey.GetValue("ProNo04"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If

                        Time_PASSWORD1(2) = CStr(regkey.GetValue("ProNo08"))
                        W = CStr(regkey.GetValue("ProNo09"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = CStr(regkey.GetValue("ProNo10"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W


                    End If

                    ' As above, only PasswordCHK33 can lift PTypeChk from 1 before the test that
                    ' follows.
                    PTypeChk = 1

                    If PASSWORD1 <> "" Then
                        PasswordCHK33()

                    End If


                End If

                ' If the re-check failed, the single-word watermark is stamped five times.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) _
                    And TaiSinTokyu = 1 And TaiHuTokyu = 1 Then
                Else

                    aFtsize = 72
                    aFnt.Dispose()
                    aFnt = New System.Drawing.Font("ＭＳ ゴシック", aFtsize, Drawing.FontStyle.Bold)

                    W = "体験版"

                    aSize = g.MeasureString(W, aFnt, 5000, SF)

                    g.DrawString(W, aFnt, Brushes.Silver, 105 - aSize.Width / 2, CSng(PTop + 40 - aSize.Height / 2))

                    Siyoban5 = W

                    g.DrawString(W, aFnt, Brushes.Silver, 105 - aSize.Width / 2, CSng(PTop + 90 - aSize.Height / 2))

                    g.DrawString(W, aFnt, Brushes.Silver, 105 - aSize.Width / 2, CSng(PTop + 140 - aSize.Height / 2))

                    g.DrawString(W, aFnt, Brushes.Silver, 105 - aSize.Width / 2, CSng(PTop + 190 - aSize.Height / 2))

                    g.DrawString(W, aFnt, Brushes.Silver, 105 - aSize.Width / 2, CSng(PTop + 240 - aSize.Height / 2))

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

                ' PTypeChk was not accepted on entry, so the single-word watermark is drawn
                ' without any re-check.
                aFtsize = 72
                aFnt.Dispose()
                aFnt = New System.Drawing.Font("ＭＳ ゴシック", aFtsize, Drawing.FontStyle.Bold)

                W = "体験版"

                aSize = g.MeasureString(W, aFnt, 5000, SF)

                g.DrawString(W, aFnt, Brushes.Silver, 105 - aSize.Width / 2, CSng(PTop + 40 - aSize.Height / 2))

                g.DrawString(W, aFnt, Brushes.Silver, 105 - aSize.Width / 2, CSng(PTop + 90 - aSize.Height / 2))

                g.DrawString(W, aFnt, Brushes.Silver, 105 - aSize.Width / 2, CSng(PTop + 140 - aSize.Height / 2))

                Siyoban5 = W

                g.DrawString(W, aFnt, Brushes.Silver, 105 - aSize.Width / 2, CSng(PTop + 190 - aSize.Height / 2))

                g.DrawString(W, aFnt, Brushes.Silver, 105 - aSize.Width / 2, CSng(PTop + 240 - aSize.Height / 2))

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

        ' The page number uses a 10.5 pt font in InsatuFont.
        aFtsize = 10.5
        aFnt.Dispose()
        aFnt = New System.Drawing.Font(InsatuFont, aFtsize, System.Drawing.FontStyle.Regular)

        ' W receives the page label and PrintMaisu is advanced only when page printing is checked.
        ' If it is unchecked, the counter stays unchanged.
        If Checkページ印刷.Checked = True Then
            ' For these report kinds, the counter jumps forward to the recorded page when that
            ' page is larger. For example, PageKiroku(1) = 5 with PrintMaisu = 3 prints "- 5" and
            ' leaves the counter at 6 after the increment below.
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu Then             '平面図 頁
                W = "- " & PageKiroku(1)
                PrintMaisu = PageKiroku(1)
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then             '平面図 頁

                ' Both INSATUNO = 32 branches produce the same result whether Check金物一覧表 is
                ' checked or not. The label uses the recorded page plus one.
                W = "- " & (PageKiroku(30) + 1)
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then '平面図 頁
                W = "- " & (PageKiroku(30) + 1)
                PrintMaisu = PageKiroku(30) + 1


            ElseIf INSATUNO = 33 And Check性能平面図.Checked = True And PageKiroku(9) > 0 And PageKiroku(9) > PrintMaisu Then 'ページ数
                W = "- " & PageKiroku(9)
                PrintMaisu = PageKiroku(9)
            ElseIf Check表紙.Checked = True Then 'ページ数
                ' With a cover page selected, the raw counter is printed and the start number is
                ' ignored.
                W = "- " & CStr(PrintMaisu)
            ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then 'ページ数
                ' A start number that is blank, non-numeric, zero or negative falls back to the
                ' raw counter.
                W = "- " & CStr(PrintMaisu)
            Else
                ' The start number only shifts the printed label and never the counter. For
                ' example, PrintMaisu = 1 with start number 10 prints "- 10", and the next page
                ' prints "- 11".
                W = "- " & CStr(PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1)
            End If

            ' The counter moves on by one for every page drawn while page printing is on.
            PrintMaisu = PrintMaisu + 1


            ' The centred style adds a trailing " -", giving labels such as "- 5 -". The label is
            ' placed so that its bottom edge sits at PTop+275.
            If Check頁印刷中央下.Checked = True Then       'ページ数
                W = W & " -"
                aSize = g.MeasureString(W, aFnt, 1000, SF)

                ' Here the page-number layout tests HeimenBairitu = 1, not 1.4. Any other value,
                ' 1.4 included, uses the wider centre at PLeft+180.
                If HeimenBairitu = 1 Then
                    g.DrawString(W, aFnt, Brushes.Black, CSng(PLeft + 90 - aSize.Width / 2), CSng(PTop + 275 - aSize.Height))
                Else
                    g.DrawString(W, aFnt, Brushes.Black, CSng(PLeft + 180 - aSize.Width / 2), CSng(PTop + 275 - aSize.Height))
                End If
            Else
                ' The top-right label is right-aligned, ending at PLeft+175, or at PLeft+385 when
                ' HeimenBairitu is not 1. It sits on the same line as the version header at
                ' PTop-10.
                aSize = g.MeasureString(W, aFnt, 1000, SF)
                If HeimenBairitu = 1 Then
                    g.DrawString(W, aFnt, Brushes.Black, CSng(PLeft + 175 - aSize.Width), CSng(PTop - 10))
                Else
                    g.DrawString(W, aFnt, Brushes.Black, CSng(PLeft + 385 - aSize.Width), CSng(PTop - 10))
                End If
            End If
        End If

        ' All GDI objects created in this method are released here, including the last font,
        ' whichever branch created it.
        aFnt.Dispose()
        SF.Dispose()
        brs.Dispose()
        bl.Dispose()

    End Sub
End Class
