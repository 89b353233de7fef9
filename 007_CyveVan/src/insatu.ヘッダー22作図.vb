Partial Public Class insatu
    Inherits System.Windows.Forms.Form

#Region "ヘッダー22作図"
    ''' <summary>
    ''' Draws the common page header onto g in millimetres: a version and date line, the title from
    ''' Komoku(0), optional qualification and name lines, a silver watermark when PTypeChk does not
    ''' end in an accepted value, and a page number. It reads and updates shared form state: PLeft
    ''' and PTop for later drawing, plus PTypeChk, PrintMaisu, Siyoban5 and the ten PrintkakuninChk
    ''' fields.
    ''' </summary>
    Private Sub ヘッダー22作図(ByVal g As System.Drawing.Graphics)
        ' Pen and BBrush are black and are disposed at the end of the routine.
        Dim Pen As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim BBrush As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Wsize As Single = 9
        ' This 9 pt font is replaced by an 8 pt one before any text is drawn.
        Dim FontS61 As New System.Drawing.Font(InsatuFont, Wsize, System.Drawing.FontStyle.Regular)
        Dim kakunin_name As String
        Dim kakunin_time As Date
        Dim PROCESS As System.Diagnostics.Process
        Dim PWidth As Single
        Dim kakunin As New System.Drawing.StringFormat()

        ' The ten check fields and Siyoban5 are cleared on each call. Only a branch that draws the
        ' watermark gives them fixed values and text, so after the call they show whether this
        ' page carried one.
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

StartPrint:
        ' Every coordinate below is in millimetres.
        g.PageUnit = GraphicsUnit.Millimeter

        ' The left margin absorbs the printer's hard offset up to 5 mm. PrOffsetX 3 gives PLeft
        ' 17, PrOffsetX 5 gives 15, and any larger offset also gives 15, so the two branches meet
        ' at 5. A negative offset falls in the first branch, so -2 gives 22.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        ' The top margin follows the same rule. PrOffsetY 2 gives PTop 13, and any offset above 5
        ' gives PTop 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        ' Bottom-centred page numbering moves the whole header 4 mm left, so PLeft 15 becomes 11.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If

        ' Val returns 0 when DATEprint does not begin with a number, and then only the version
        ' text is printed.
        If Val(DATEprint) = 0 Then
            W = "/壁Check５ " & VERSION & "/"
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If

        ' The 8 pt font made here is shared by the header lines that follow.
        FontS61.Dispose()
        Wsize = 8
        FontS61 = New System.Drawing.Font(InsatuFont, Wsize, System.Drawing.FontStyle.Regular)
        ' At HeimenBairitu 1.4 the header lines sit 5 mm lower than at any other scale. This line
        ' goes at PTop-5 instead of PTop-10, and each following line is placed 3 mm below the one
        ' before it.
        If (HeimenBairitu = 1.4) Then
            g.DrawString(W, FontS61, System.Drawing.Brushes.Black, CSng(PLeft), CSng(PTop - 5))
        Else
            g.DrawString(W, FontS61, System.Drawing.Brushes.Black, CSng(PLeft), CSng(PTop - 10))
        End If

        ' The title line goes 3 mm below the version line.
        W = Komoku(0)
        If (HeimenBairitu = 1.4) Then
            g.DrawString(W, FontS61, System.Drawing.Brushes.Black, CSng(PLeft), CSng(PTop - 2))
        Else
            g.DrawString(W, FontS61, System.Drawing.Brushes.Black, CSng(PLeft), CSng(PTop - 7))
        End If

        ' The qualification and name lines print only when SikakuNamePrint is 1, and each is
        ' skipped when its Komoku entry is empty.
        If SikakuNamePrint = 1 Then
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                If (HeimenBairitu = 1.4) Then
                    g.DrawString(W, FontS61, System.Drawing.Brushes.Black, CSng(PLeft), CSng(PTop + 1))
                Else
                    g.DrawString(W, FontS61, System.Drawing.Brushes.Black, CSng(PLeft), CSng(PTop - 4))
                End If
            End If
            ' The name takes the next 3 mm slot when a qualification was printed. Otherwise it
            ' moves up into the qualification's slot: at scale 1.4 that is PTop+4 against PTop+1.
            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                If Komoku(7) <> "" Then
                    If (HeimenBairitu = 1.4) Then
                        g.DrawString(W, FontS61, System.Drawing.Brushes.Black, CSng(PLeft), CSng(PTop + 4))
                    Else
                        g.DrawString(W, FontS61, System.Drawing.Brushes.Black, CSng(PLeft), CSng(PTop - 1))
                    End If
                Else
                    If (HeimenBairitu = 1.4) Then
                        g.DrawString(W, FontS61, System.Drawing.Brushes.Black, CSng(PLeft), CSng(PTop + 1))
                    Else
                        g.DrawString(W, FontS61, System.Drawing.Brushes.Black, CSng(PLeft), CSng(PTop - 4))
                    End If
                End If
            End If
        End If

        ' The 8 pt font is disposed here, and every path below creates FontS61 again before it is
        ' next used for drawing.
        FontS61.Dispose()
        Dim sizeMsr As System.Drawing.SizeF
        Dim PassBytes1 As Byte()
        Dim RegKey1 As Microsoft.Win32.RegistryKey
        Dim PassBytes2 As Byte()
        Dim RegKey2 As Microsoft.Win32.RegistryKey
        Dim PassBytes3 As Byte()
        Dim RegKey3 As Microsoft.Win32.RegistryKey

        ' When PTypeChk is already 1 this first check is skipped. Otherwise PTypeChk is resolved
        ' from the helper work file when any of the three helper executables sits beside the
        ' application, or from stored settings and registry values when none of them does.
        If PTypeChk <> 1 Then
            If (Dir$(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "") Or (Dir$(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "") Or (Dir$(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "") Then
                ' If the work file is missing, PTypeChk falls back to 1.
                If Dir$(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    ' The work file must hold at least three lines: a product name, the USBID
                    ' value, and a time stamp that converts to a Date.
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    kakunin_name = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    kakunin_time = LineInput(fileNO)
                    FileClose(fileNO)

                    ' Each known product name pairs with one helper process name and one PTypeChk
                    ' value. Any other name gives 1.
                    If (kakunin_name = "一般壁量計算") Then
                        ' This loop scans running processes for the matching helper. If the helper
                        ' is found and the time stamp's day difference from Datechk is 0, PTypeChk
                        ' gets the product value; if it is found with any other difference, the
                        ' form is closed. The GoTo skips the fallback, so a found process never
                        ' resets PTypeChk to 1.
                        For Each PROCESS In System.Diagnostics.Process.GetProcesses()
                            If PROCESS.ProcessName = ("Ka5HspCk1") Then
                                If Math.Abs(DateDiff("d", Datechk, kakunin_time)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Call Me.Close()
                                End If
                                GoTo ProcFound1
                            End If
                        Next
                        ' This fallback is reached only when no running process matched.
                        PTypeChk = 1
ProcFound1:
                    ElseIf (kakunin_name = "一般壁量計算Pro") Then
                        ' The same scan runs for the second product name and its own helper
                        ' process.
                        For Each PROCESS In System.Diagnostics.Process.GetProcesses()
                            If PROCESS.ProcessName = ("Ka5HspCk3") Then
                                If Math.Abs(DateDiff("d", Datechk, kakunin_time)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Call Me.Close()
                                End If
                                GoTo ProcFound2
                            End If
                        Next
                        PTypeChk = 1
ProcFound2:
                    ElseIf (kakunin_name = "性能表示計算") Then
                        ' The same scan runs for the third product name and its helper process.
                        For Each PROCESS In System.Diagnostics.Process.GetProcesses()
                            If PROCESS.ProcessName = ("Ka5HspCk2") Then
                                If Math.Abs(DateDiff("d", Datechk, kakunin_time)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Call Me.Close()
                                End If
                                GoTo ProcFound3
                            End If
                        Next
                        PTypeChk = 1
ProcFound3:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' Without helper executables, a stored value is read through GetSetting using the
                ' names held in RG1REED, RG2REED and RG3REED. An empty result closes the form.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Call Me.Close()
                End If
                ' The stored value is Base64 text of UTF-8 bytes. Convert.FromBase64String throws
                ' a FormatException when the text is not valid Base64.
                PassBytes1 = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(PassBytes1)
                ' Time_PASSWORD1(0) is built from four settings. Each value exactly 4 characters
                ' long adds its 2nd and 3rd characters, so "x12y" adds "12". A value of any other
                ' length adds nothing, so the result holds at most 8 characters.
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
                ' Time_PASSWORD1(3) and Time_PASSWORD1(2) stay empty when the subkey named by
                ' abhKbPw does not exist under HKEY_CURRENT_USER, because OpenSubKey then returns
                ' Nothing.
                RegKey1 = Microsoft.Win32.Registry.CurrentUser
                RegKey1 = RegKey1.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If RegKey1 Is Nothing Then
                Else
                    ' ProNo01 to ProNo04 follow the same 4-character rule as the four settings
                    ' above.
                    W = RegKey1.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = RegKey1.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = RegKey1.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = RegKey1.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens. A missing
                    ' value reads as Nothing and adds an empty part, so three missing values give
                    ' "--".
                    Time_PASSWORD1(2) = RegKey1.GetValue("ProNo08")
                    W = RegKey1.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = RegKey1.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' PTypeChk is set to 1 before PasswordCHK16 runs, so it stays outside the accepted
                ' set unless that call changes it. An empty decoded value skips the call.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK16()
                End If
            End If
        End If
        ' HeimenBairitu selects the watermark layout. At 1.4, an accepted PTypeChk is checked a
        ' second time, and a value still accepted jumps to Tail10. A value that was not accepted
        ' draws the wider, doubled text without a second check.
        If (HeimenBairitu = 1.4) Then
            ' The accepted values are 3780268 or 1681963370 on their own, or any of the four other
            ' values only when TaiSinTokyu and TaiHuTokyu are both 1.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                ' This second pass repeats the work-file or registry resolution from above and
                ' ends by calling PasswordCHK17.
                If (Dir$(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "") Or (Dir$(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "") Or (Dir$(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "") Then
                    If Dir$(TempPath & "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        kakunin_name = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        kakunin_time = LineInput(fileNO)
                        FileClose(fileNO)

                        If (kakunin_name = "一般壁量計算") Then
                            For Each PROCESS In System.Diagnostics.Process.GetProcesses()
                                If PROCESS.ProcessName = ("Ka5HspCk1") Then
                                    If Math.Abs(DateDiff("d", Datechk, kakunin_time)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        Call Me.Close()
                                    End If
                                    GoTo ProcFound4
                                End If
                            Next
                            PTypeChk = 1
ProcFound4:
                        ElseIf (kakunin_name = "一般壁量計算Pro") Then
                            For Each PROCESS In System.Diagnostics.Process.GetProcesses()
                                If PROCESS.ProcessName = ("Ka5HspCk3") Then
                                    If Math.Abs(DateDiff("d", Datechk, kakunin_time)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Call Me.Close()
                                    End If
                                    GoTo ProcFound5
                                End If
                            Next
                            PTypeChk = 1
ProcFound5:
                        ElseIf (kakunin_name = "性能表示計算") Then
                            For Each PROCESS In System.Diagnostics.Process.GetProcesses()
                                If PROCESS.ProcessName = ("Ka5HspCk2") Then
                                    If Math.Abs(DateDiff("d", Datechk, kakunin_time)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Call Me.Close()
                                    End If
                                    GoTo ProcFound6
                                End If
                            Next
                            PTypeChk = 1
ProcFound6:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' On the registry path, the stored value, the four settings and the subkey
                    ' values are read again exactly as in the first pass.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Call Me.Close()
                    End If
                    PassBytes2 = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(PassBytes2)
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
                    RegKey2 = Microsoft.Win32.Registry.CurrentUser
                    RegKey2 = RegKey2.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If RegKey2 Is Nothing Then
                    Else
                        W = RegKey2.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = RegKey2.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = RegKey2.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = RegKey2.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = RegKey2.GetValue("ProNo08")
                        W = RegKey2.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = RegKey2.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If
                    ' PTypeChk is reset before PasswordCHK17 runs, so only that call can keep the
                    ' value accepted.
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK17()
                    End If
                End If
                ' A value still accepted after the second pass skips the watermark entirely.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                    GoTo Tail10
                End If
                ' The watermark is 72 pt bold text drawn in silver.
                Wsize = 72
                FontS61 = New System.Drawing.Font(CType("ＭＳ ゴシック", String), Wsize, System.Drawing.FontStyle.Bold)
                W = "体験版"
                ' The text is measured with a 5000 width limit so that it is not wrapped, and the
                ' measured size is used to centre each copy.
                sizeMsr = g.MeasureString(W, FontS61, 5000, kakunin)
                ' Each copy is centred on x = 105 mm, with its centre at PTop+40, +90, +140, +190
                ' and +240 mm. With PTop 10 those centres are at 50, 100, 150, 200 and 250 mm.
                PWidth = 105 - (sizeMsr.Width / 2)
                g.DrawString(W, FontS61, System.Drawing.Brushes.Silver, CSng(PWidth), CSng(PTop + 40 - (sizeMsr.Height / 2)))
                PWidth = 105 - (sizeMsr.Width / 2)
                g.DrawString(W, FontS61, System.Drawing.Brushes.Silver, CSng(PWidth), CSng(PTop + 90 - (sizeMsr.Height / 2)))
                ' Siyoban5 records the watermark text that was drawn.
                Siyoban5 = W
                PWidth = 105 - (sizeMsr.Width / 2)
                g.DrawString(W, FontS61, System.Drawing.Brushes.Silver, CSng(PWidth), CSng(PTop + 140 - (sizeMsr.Height / 2)))
                PWidth = 105 - (sizeMsr.Width / 2)
                g.DrawString(W, FontS61, System.Drawing.Brushes.Silver, CSng(PWidth), CSng(PTop + 190 - (sizeMsr.Height / 2)))
                PWidth = 105 - (sizeMsr.Width / 2)
                g.DrawString(W, FontS61, System.Drawing.Brushes.Silver, CSng(PWidth), CSng(PTop + 240 - (sizeMsr.Height / 2)))
                ' These fixed values mark that a watermark was drawn on this page. Every watermark
                ' branch assigns the same ten values.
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
                ' When PTypeChk is not accepted at scale 1.4, the text is doubled with full-width
                ' spaces and centred on x = 205 mm, using the same five row heights.
                Wsize = 72
                FontS61 = New System.Drawing.Font(CType("ＭＳ ゴシック", String), Wsize, System.Drawing.FontStyle.Bold)
                W = "体験版　　　体験版"
                sizeMsr = g.MeasureString(W, FontS61, 5000, kakunin)
                PWidth = 205 - (sizeMsr.Width / 2)
                g.DrawString(W, FontS61, System.Drawing.Brushes.Silver, CSng(PWidth), CSng(PTop + 40 - (sizeMsr.Height / 2)))
                PWidth = 205 - (sizeMsr.Width / 2)
                g.DrawString(W, FontS61, System.Drawing.Brushes.Silver, CSng(PWidth), CSng(PTop + 90 - (sizeMsr.Height / 2)))
                PWidth = 205 - (sizeMsr.Width / 2)
                g.DrawString(W, FontS61, System.Drawing.Brushes.Silver, CSng(PWidth), CSng(PTop + 140 - (sizeMsr.Height / 2)))
                PWidth = 205 - (sizeMsr.Width / 2)
                g.DrawString(W, FontS61, System.Drawing.Brushes.Silver, CSng(PWidth), CSng(PTop + 190 - (sizeMsr.Height / 2)))
                Siyoban5 = W
                PWidth = 205 - (sizeMsr.Width / 2)
                g.DrawString(W, FontS61, System.Drawing.Brushes.Silver, CSng(PWidth), CSng(PTop + 240 - (sizeMsr.Height / 2)))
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
            ' At any other scale, an accepted value goes through the same recheck, and the
            ' registry path ends by calling PasswordCHK19.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                If (Dir$(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "") Or (Dir$(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "") Or (Dir$(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "") Then
                    If Dir$(TempPath & "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        kakunin_name = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        kakunin_time = LineInput(fileNO)
                        FileClose(fileNO)

                        If (kakunin_name = "一般壁量計算") Then
                            For Each PROCESS In System.Diagnostics.Process.GetProcesses()
                                If PROCESS.ProcessName = ("Ka5HspCk1") Then
                                    If Math.Abs(DateDiff("d", Datechk, kakunin_time)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        Call Me.Close()
                                    End If
                                    GoTo ProcFound7
                                End If
                            Next
                            PTypeChk = 1
ProcFound7:
                        ElseIf (kakunin_name = "一般壁量計算Pro") Then
                            For Each PROCESS In System.Diagnostics.Process.GetProcesses()
                                If PROCESS.ProcessName = ("Ka5HspCk3") Then
                                    If Math.Abs(DateDiff("d", Datechk, kakunin_time)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Call Me.Close()
                                    End If
                                    GoTo ProcFound8
                                End If
                            Next
                            PTypeChk = 1
ProcFound8:
                        ElseIf (kakunin_name = "性能表示計算") Then
                            For Each PROCESS In System.Diagnostics.Process.GetProcesses()
                                If PROCESS.ProcessName = ("Ka5HspCk2") Then
                                    If Math.Abs(DateDiff("d", Datechk, kakunin_time)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Call Me.Close()
                                    End If
                                    GoTo ProcFound9
                                End If
                            Next
                            PTypeChk = 1
ProcFound9:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Call Me.Close()
                    End If
                    PassBytes3 = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(PassBytes3)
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
                    RegKey3 = Microsoft.Win32.Registry.CurrentUser
                    RegKey3 = RegKey3.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If RegKey3 Is Nothing Then
                    Else
                        W = RegKey3.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = RegKey3.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = RegKey3.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = RegKey3.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = RegKey3.GetValue("ProNo08")
                        W = RegKey3.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = RegKey3.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If
                    ' PTypeChk is reset before PasswordCHK19 runs, for the same reason as in the
                    ' earlier passes.
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK19()
                    End If
                End If
                ' A value still accepted after this recheck skips the watermark.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                    GoTo Tail10
                End If
                ' At this scale the watermark is a single word per row, centred on x = 105 mm.
                Wsize = 72
                FontS61 = New System.Drawing.Font(CType("ＭＳ ゴシック", String), Wsize, System.Drawing.FontStyle.Bold)
                W = "体験版"
                sizeMsr = g.MeasureString(W, FontS61, 5000, kakunin)
                PWidth = 105 - (sizeMsr.Width / 2)
                g.DrawString(W, FontS61, System.Drawing.Brushes.Silver, CSng(PWidth), CSng(PTop + 40 - (sizeMsr.Height / 2)))
                Siyoban5 = W
                PWidth = 105 - (sizeMsr.Width / 2)
                g.DrawString(W, FontS61, System.Drawing.Brushes.Silver, CSng(PWidth), CSng(PTop + 90 - (sizeMsr.Height / 2)))
                PWidth = 105 - (sizeMsr.Width / 2)
                g.DrawString(W, FontS61, System.Drawing.Brushes.Silver, CSng(PWidth), CSng(PTop + 140 - (sizeMsr.Height / 2)))
                PWidth = 105 - (sizeMsr.Width / 2)
                g.DrawString(W, FontS61, System.Drawing.Brushes.Silver, CSng(PWidth), CSng(PTop + 190 - (sizeMsr.Height / 2)))
                PWidth = 105 - (sizeMsr.Width / 2)
                g.DrawString(W, FontS61, System.Drawing.Brushes.Silver, CSng(PWidth), CSng(PTop + 240 - (sizeMsr.Height / 2)))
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
                ' A value that was not accepted at this scale draws the same single text at the
                ' same positions, without a second check.
                Wsize = 72
                FontS61 = New System.Drawing.Font(CType("ＭＳ ゴシック", String), Wsize, System.Drawing.FontStyle.Bold)
                W = "体験版"
                sizeMsr = g.MeasureString(W, FontS61, 5000, kakunin)
                PWidth = 105 - (sizeMsr.Width / 2)
                g.DrawString(W, FontS61, System.Drawing.Brushes.Silver, CSng(PWidth), CSng(PTop + 40 - (sizeMsr.Height / 2)))
                PWidth = 105 - (sizeMsr.Width / 2)
                g.DrawString(W, FontS61, System.Drawing.Brushes.Silver, CSng(PWidth), CSng(PTop + 90 - (sizeMsr.Height / 2)))
                PWidth = 105 - (sizeMsr.Width / 2)
                g.DrawString(W, FontS61, System.Drawing.Brushes.Silver, CSng(PWidth), CSng(PTop + 140 - (sizeMsr.Height / 2)))
                Siyoban5 = W
                PWidth = 105 - (sizeMsr.Width / 2)
                g.DrawString(W, FontS61, System.Drawing.Brushes.Silver, CSng(PWidth), CSng(PTop + 190 - (sizeMsr.Height / 2)))
                PWidth = 105 - (sizeMsr.Width / 2)
                g.DrawString(W, FontS61, System.Drawing.Brushes.Silver, CSng(PWidth), CSng(PTop + 240 - (sizeMsr.Height / 2)))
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
' Every path continues here, with or without a watermark, to draw the page number.
Tail10:
        FontS61.Dispose()
        ' The page number uses a 10.5 pt font.
        Wsize = 10.5
        FontS61 = New System.Drawing.Font(InsatuFont, Wsize, System.Drawing.FontStyle.Regular)
        ' The page number is printed only when Checkページ印刷 is ticked. Otherwise PrintMaisu is left
        ' unchanged.
        If Checkページ印刷.Checked = True Then
            ' For print types 31 to 33, the counter can jump forward to a page recorded in
            ' PageKiroku when that record is positive and larger than the counter. For example,
            ' with INSATUNO 31, the plan box ticked, PageKiroku(1)=5 and PrintMaisu=3, the label
            ' is "- 5", and PrintMaisu becomes 5 and then 6 after the increment below.
            If (INSATUNO = 31) And (Check平面図.Checked = True) And (PageKiroku(1) > 0) And (PageKiroku(1) > PrintMaisu) Then
                W = "- " & PageKiroku(1)
                PrintMaisu = PageKiroku(1)
            ElseIf (INSATUNO = 32) And (Check金物一覧表.Checked = True) And (Check平面図金物.Checked = True) And (PageKiroku(30) + 1 > 0) And ((PageKiroku(30) + 1) > PrintMaisu) Then
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf (INSATUNO = 32) And (Check金物一覧表.Checked = False) And (Check平面図金物.Checked = True) And (PageKiroku(30) + 1 > 0) And ((PageKiroku(30) + 1) > PrintMaisu) Then
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf (INSATUNO = 33) And (Check性能平面図.Checked = True) And (PageKiroku(9) > 0) And (PageKiroku(9) > PrintMaisu) Then
                W = "- " & PageKiroku(9)
                PrintMaisu = PageKiroku(9)
            Else
                ' Otherwise the label is the running counter. It is offset by the start number
                ' only when there is no cover page and the whole part of the start number is
                ' positive. For example, PrintMaisu 3 with start number 10 prints "- 12".
                If Check表紙.Checked = True Then
                    W = "- " & PrintMaisu
                Else
                    If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                        W = "- " & PrintMaisu
                    Else
                        W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
                    End If

                End If
            End If
            ' The counter advances once for each header drawn with a page number.
            PrintMaisu = PrintMaisu + 1
            ' Bottom-centred numbers get a closing " -" and are centred on the page. Otherwise the
            ' label is right-aligned in the top margin.
            If (Check頁印刷中央下.Checked = True) Then
                W = W & " -"
                sizeMsr = g.MeasureString(W, FontS61, 1000, kakunin)
                ' At HeimenBairitu 1 the label is centred on PLeft+90 mm, and at any other scale
                ' on PLeft+180 mm. Its bottom edge sits at PTop+275.
                If (HeimenBairitu = 1) Then
                    PWidth = PLeft + 90 - (sizeMsr.Width / 2)
                Else
                    PWidth = PLeft + 180 - (sizeMsr.Width / 2)
                End If
                g.DrawString(W, FontS61, System.Drawing.Brushes.Black, CSng(PWidth), CSng(PTop + 275 - sizeMsr.Height))
            Else
                ' The label's right edge is at PLeft+175 mm at scale 1 and at PLeft+385 mm at
                ' other scales. For example, PLeft 15 and a 10 mm wide label start at x = 180 at
                ' scale 1.
                sizeMsr = g.MeasureString(W, FontS61, 1000, kakunin)
                If (HeimenBairitu = 1) Then
                    PWidth = PLeft + 175 - sizeMsr.Width
                Else
                    PWidth = PLeft + 385 - sizeMsr.Width
                End If
                g.DrawString(W, FontS61, System.Drawing.Brushes.Black, CSng(PWidth), CSng(PTop - 10))
            End If
        End If
        ' These calls release the page-number font, the brush and the pen created in this routine.
        FontS61.Dispose()
        BBrush.Dispose()
        Pen.Dispose()
    End Sub
#End Region
End Class
