Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Callers pass the page's Graphics object. Each font built here is disposed before pfont is
    ''' reassigned, so only one font is live at a time, and the last one is disposed at the end. The
    ''' method also leaves PLeft, PTop, PTypeChk, PrintMaisu, Siyoban5 and the ten check fields set
    ''' for whatever draws or checks the page afterwards.
    ''' </summary>
    Private Sub ヘッダー32作図(ByVal g As Drawing.Graphics)

        Dim f As New Pen(ColorTranslator.FromOle(RGB(&H0, &H0, &H0)))

        Dim blackBrush As New SolidBrush(Drawing.ColorTranslator.FromOle(RGB(&H0, &H0, &H0)))
        Dim psize As Single = 9
        Dim pfont As Font = New Font(InsatuFont, psize, FontStyle.Regular)

        Dim FileName As String
        Dim beForm As DateTime
        Dim p As System.Diagnostics.Process
        Dim PL, PT As Single
        Dim sf As New StringFormat
        Dim mojibaestKaku As SizeF
        Dim pwBytes As Byte()
        Dim regKey As Microsoft.Win32.RegistryKey
        Dim ProcFound As Boolean

        ' The ten check fields and Siyoban5 are reset at the start of every page. They therefore
        ' stay zero or empty on any page where none of the watermark branches below runs.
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

        ' After this call every coordinate below is in millimetres. For example, the horizontal
        ' centre 210/2 puts the middle of the text 105 mm from the page origin.
        g.PageUnit = Drawing.GraphicsUnit.Millimeter
        ' The margins subtract the printer offsets. With PrOffsetX = 3, PLeft = 20 - 3 = 17. Any
        ' offset above 5 falls back to a fixed 15, and PTop follows the same rule with 15 and 10.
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
        ' When the page number is printed centred at the bottom, the whole header block shifts 4
        ' mm to the left.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If
        ' Val returns 0 for empty or non-numeric text, so the date prefix appears only when
        ' DATEprint starts with a non-zero number.
        If Val(DATEprint) = 0 Then
            W = "/壁Check５ " & VERSION & "/"
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If
        psize = 8
        pfont.Dispose()
        pfont = New Font(InsatuFont, psize, FontStyle.Regular)
        PL = PLeft
        ' At HeimenBairitu 1.4 each header line sits 5 mm lower than at other scales. For example,
        ' the version line is at PTop - 5 instead of PTop - 10, and Komoku(0) follows 3 mm below
        ' it.
        If HeimenBairitu = 1.4 Then
            PT = PTop - 5
        Else
            PT = PTop - 10
        End If
        g.DrawString(W, pfont, Drawing.Brushes.Black, PL, PT)

        W = Komoku(0)

        PL = PLeft
        If HeimenBairitu = 1.4 Then
            PT = PTop - 2
        Else
            PT = PTop - 7
        End If
        g.DrawString(W, pfont, Drawing.Brushes.Black, PL, PT)

        ' The qualification and name lines print only when SikakuNamePrint is 1. If Komoku(7) is
        ' empty, the name line moves up into the qualification line's slot, so no blank gap is
        ' left.
        If SikakuNamePrint = 1 Then
            If Komoku(7) <> "" Then

                W = "資格：" & Komoku(7)
                PL = PLeft
                If HeimenBairitu = 1.4 Then
                    PT = PTop + 1
                Else
                    PT = PTop - 4
                End If
                g.DrawString(W, pfont, Drawing.Brushes.Black, PL, PT)
            End If

            If Komoku(4) <> "" Then

                W = "氏名：" & Komoku(4)
                If Komoku(7) <> "" Then
                    If HeimenBairitu = 1.4 Then
                        PT = PTop + 4
                    Else
                        PT = PTop - 1
                    End If
                Else
                    If HeimenBairitu = 1.4 Then
                        PT = PTop + 1
                    Else
                        PT = PTop - 4
                    End If
                End If
                PL = PLeft
                g.DrawString(W, pfont, Drawing.Brushes.Black, PL, PT)
            End If
        End If

        ' A status already at 1 skips this first re-check. Any other value is re-derived here
        ' before the scale-dependent test below.
        If PTypeChk <> 1 Then

            ' The file-based check runs if at least one of the three helper executables is present
            ' next to the application. If the work file is absent, the status drops to 1.
            If Not Dir(Application.StartupPath & "\Ka5HspCk2.exe") = "" Or Not Dir(Application.StartupPath & "\Ka5HspCk1.exe") = "" Or Not Dir(Application.StartupPath & "\Ka5HspCk3.exe") = "" Then

                If Dir(TempPath & "ka5work.DAT") = "" Then
                    PTypeChk = 1

                Else

                    ' The work file is read as three lines in a fixed order: a mode name, the
                    ' value kept in USBID, and a date. Assigning the third line to a DateTime
                    ' means its text must parse as a date.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    FileName = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    beForm = LineInput(fileNO)
                    FileClose(fileNO)

                    ' Each of the three mode names pairs with exactly one helper process name. The
                    ' mode code is set only if that process is running and the stored date is less
                    ' than one day from Datechk, as DateDiff reports it. An unknown mode name, or
                    ' no matching process, leaves the status at 1.
                    If FileName = "一般壁量計算" Then
                        ProcFound = False
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk1" Then

                                If System.Math.Abs(DateDiff("d", Datechk, beForm)) < 1 Then
                                    PTypeChk = 2789100
                                Else

                                    ' Me.Close asks the form to close, but execution continues
                                    ' through the rest of this method with PTypeChk unchanged by
                                    ' this branch.
                                    Me.Close()

                                End If
                                ProcFound = True
                                Exit For
                            End If

                        Next p
                        If ProcFound = False Then
                            PTypeChk = 1
                        End If
                    ElseIf FileName = "一般壁量計算Pro" Then
                        ProcFound = False
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk3" Then

                                If System.Math.Abs(DateDiff("d", Datechk, beForm)) < 1 Then
                                    PTypeChk = 2789200
                                Else

                                    Me.Close()

                                End If
                                ProcFound = True
                                Exit For
                            End If

                        Next p
                        If ProcFound = False Then
                            PTypeChk = 1
                        End If

                    ElseIf FileName = "性能表示計算" Then
                        ProcFound = False
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk2" Then

                                If System.Math.Abs(DateDiff("d", Datechk, beForm)) < 1 Then
                                    PTypeChk = 3780268
                                Else

                                    Me.Close()

                                End If
                                ProcFound = True
                                Exit For
                            End If

                        Next p
                        If ProcFound = False Then
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                End If
            Else
                ' Without the helpers, the status comes from stored settings instead. PASSWORD1 is
                ' read through GetSetting using the names held in RG1REED, RG2REED and RG3REED,
                ' then Base64-decoded into UTF-8 text.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                pwBytes = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(pwBytes)
                ' Time_PASSWORD1(0) joins characters 2 and 3 of each of the four settings Ktsc01
                ' to Ktsc04. A value of any length other than 4 adds nothing; for example, "a12b"
                ' and "c34d" give "1234".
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
                ' Time_PASSWORD1(3) is built from ProNo01 to ProNo04 under the current-user subkey
                ' abhKbPw, using the same rule. If the subkey is missing, both index 3 and index 2
                ' stay empty.
                Time_PASSWORD1(3) = ""
                regKey = Microsoft.Win32.Registry.CurrentUser
                regKey = regKey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If regKey Is Nothing Then
                Else
                    W = regKey.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = regKey.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = regKey.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = regKey.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens. For
                    ' example, values A, B and C give "A-B-C".
                    Time_PASSWORD1(2) = regKey.GetValue("ProNo08")
                    W = regKey.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = regKey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' The status is forced to 1 before the check runs, so it stays 1 unless
                ' PasswordCHK16 changes it. An empty decoded password skips the call entirely.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK16()
                End If
            End If
        End If

        ' At scale 1.4 the accepted codes are 3780268 and 1681963370. Four further codes also
        ' count, but only when TaiSinTokyu and TaiHuTokyu are both 1. An accepted status is
        ' re-checked once more through PasswordCHK17; any other status goes straight to the wide
        ' watermark at the Else branch.
        If HeimenBairitu = 1.4 Then
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then

                ' This block repeats the same file, process and settings logic as above, except
                ' that it ends with PasswordCHK17.
                If Not Dir(Application.StartupPath & "\Ka5HspCk2.exe") = "" Or Not Dir(Application.StartupPath & "\Ka5HspCk1.exe") = "" Or Not Dir(Application.StartupPath & "\Ka5HspCk3.exe") = "" Then

                    If Dir(TempPath & "ka5work.DAT") = "" Then
                        PTypeChk = 1

                    Else
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        FileName = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        beForm = LineInput(fileNO)
                        FileClose(fileNO)

                        If FileName = "一般壁量計算" Then
                            ProcFound = False
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk1" Then

                                    If System.Math.Abs(DateDiff("d", Datechk, beForm)) < 1 Then
                                        PTypeChk = 2789100
                                    Else

                                        Me.Close()

                                    End If
                                    ProcFound = True
                                    Exit For
                                End If

                            Next
                            If ProcFound = False Then
                                PTypeChk = 1
                            End If
                        ElseIf FileName = "一般壁量計算Pro" Then
                            ProcFound = False
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk3" Then

                                    If System.Math.Abs(DateDiff("d", Datechk, beForm)) < 1 Then
                                        PTypeChk = 2789200
                                    Else

                                        Me.Close()

                                    End If
                                    ProcFound = True
                                    Exit For
                                End If

                            Next
                            If ProcFound = False Then
                                PTypeChk = 1
                            End If
                        ElseIf FileName = "性能表示計算" Then
                            ProcFound = False
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk2" Then

                                    If System.Math.Abs(DateDiff("d", Datechk, beForm)) < 1 Then
                                        PTypeChk = 3780268
                                    Else

                                        Me.Close()

                                    End If
                                    ProcFound = True
                                    Exit For
                                End If

                            Next
                            If ProcFound = False Then
                                PTypeChk = 1
                            End If
                        Else
                            PTypeChk = 1
                        End If
                    End If
                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    pwBytes = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(pwBytes)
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
                    regKey = Microsoft.Win32.Registry.CurrentUser
                    regKey = regKey.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If regKey Is Nothing Then
                    Else
                        W = regKey.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = regKey.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = regKey.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = regKey.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = regKey.GetValue("ProNo08")
                        W = regKey.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = regKey.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK17()
                    End If
                End If

                ' The same accepted-code test is applied after the re-check. Only a status that
                ' still passes suppresses the watermark.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                Else
                    psize = 72
                    pfont.Dispose()
                    pfont = New Font("ＭＳ ゴシック", psize, FontStyle.Bold)

                    ' The watermark text is measured once and drawn five times. Each copy's centre
                    ' sits at x = 105 and at PTop + 40, 90, 140, 190 and 240. For example, with a
                    ' 30 mm tall measure the first copy's top is PTop + 25.
                    W = "体験版"
                    mojibaestKaku = g.MeasureString(W, pfont, 5000, sf)
                    PL = (210.0F / 2) - (mojibaestKaku.Width / 2)
                    PT = (((PTop + 40) - (mojibaestKaku.Height / 2)))
                    g.DrawString(W, pfont, Brushes.Silver, PL, PT)

                    PL = (210.0F / 2) - (mojibaestKaku.Width / 2)
                    PT = (((PTop + 90) - (mojibaestKaku.Height / 2)))
                    g.DrawString(W, pfont, Brushes.Silver, PL, PT)
                    ' Siyoban5 records the watermark text, so it is non-empty only on pages that
                    ' carry the watermark.
                    Siyoban5 = W

                    PL = (210.0F / 2) - (mojibaestKaku.Width / 2)
                    PT = (((PTop + 140) - (mojibaestKaku.Height / 2)))
                    g.DrawString(W, pfont, Brushes.Silver, PL, PT)

                    PL = (210.0F / 2) - (mojibaestKaku.Width / 2)
                    PT = (((PTop + 190) - (mojibaestKaku.Height / 2)))
                    g.DrawString(W, pfont, Brushes.Silver, PL, PT)

                    PL = (210.0F / 2) - (mojibaestKaku.Width / 2)
                    PT = (((PTop + 240) - (mojibaestKaku.Height / 2)))
                    g.DrawString(W, pfont, Brushes.Silver, PL, PT)
                    ' Every watermark branch writes the same fixed values into the ten check
                    ' fields. Any page without a watermark keeps the zeros set at the start.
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
                psize = 72
                pfont.Dispose()
                pfont = New Font("ＭＳ ゴシック", psize, FontStyle.Bold)

                ' When the status was not accepted on entry at scale 1.4, the text is doubled with
                ' full-width spaces between the copies. It is centred on 410/2 = 205 instead of
                ' 105.
                W = "体験版　　　体験版"
                mojibaestKaku = g.MeasureString(W, pfont, 5000, sf)
                PL = (410.0F / 2) - (mojibaestKaku.Width / 2)
                PT = (((PTop + 40) - (mojibaestKaku.Height / 2)))
                g.DrawString(W, pfont, Brushes.Silver, PL, PT)

                PL = (410.0F / 2) - (mojibaestKaku.Width / 2)
                PT = (((PTop + 90) - (mojibaestKaku.Height / 2)))
                g.DrawString(W, pfont, Brushes.Silver, PL, PT)

                PL = (410.0F / 2) - (mojibaestKaku.Width / 2)
                PT = (((PTop + 140) - (mojibaestKaku.Height / 2)))
                g.DrawString(W, pfont, Brushes.Silver, PL, PT)

                PL = (410.0F / 2) - (mojibaestKaku.Width / 2)
                PT = (((PTop + 190) - (mojibaestKaku.Height / 2)))
                g.DrawString(W, pfont, Brushes.Silver, PL, PT)
                Siyoban5 = W

                PL = (410.0F / 2) - (mojibaestKaku.Width / 2)
                PT = (((PTop + 240) - (mojibaestKaku.Height / 2)))
                g.DrawString(W, pfont, Brushes.Silver, PL, PT)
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
        ElseIf PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then

            ' The logic here matches the scale-1.4 re-check, except that the settings path calls
            ' PasswordCHK18.
            If Not Dir(Application.StartupPath & "\Ka5HspCk2.exe") = "" Or Not Dir(Application.StartupPath & "\Ka5HspCk1.exe") = "" Or Not Dir(Application.StartupPath & "\Ka5HspCk3.exe") = "" Then

                If Dir(TempPath & "ka5work.DAT") = "" Then
                    PTypeChk = 1

                Else
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    FileName = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    beForm = LineInput(fileNO)
                    FileClose(fileNO)

                    If FileName = "一般壁量計算" Then
                        ProcFound = False
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk1" Then

                                If System.Math.Abs(DateDiff("d", Datechk, beForm)) < 1 Then
                                    PTypeChk = 2789100
                                Else

                                    Me.Close()

                                End If
                                ProcFound = True
                                Exit For
                            End If

                        Next
                        If ProcFound = False Then
                            PTypeChk = 1
                        End If
                    ElseIf FileName = "一般壁量計算Pro" Then
                        ProcFound = False
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk3" Then

                                If System.Math.Abs(DateDiff("d", Datechk, beForm)) < 1 Then
                                    PTypeChk = 2789200
                                Else

                                    Me.Close()

                                End If
                                ProcFound = True
                                Exit For
                            End If

                        Next
                        If ProcFound = False Then
                            PTypeChk = 1
                        End If
                    ElseIf FileName = "性能表示計算" Then
                        ProcFound = False
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk2" Then

                                If System.Math.Abs(DateDiff("d", Datechk, beForm)) < 1 Then
                                    PTypeChk = 3780268
                                Else

                                    Me.Close()

                                End If
                                ProcFound = True
                                Exit For
                            End If

                        Next
                        If ProcFound = False Then
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                End If
            Else
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                pwBytes = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(pwBytes)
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
                regKey = Microsoft.Win32.Registry.CurrentUser
                regKey = regKey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If regKey Is Nothing Then
                Else
                    W = regKey.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = regKey.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = regKey.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = regKey.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    Time_PASSWORD1(2) = regKey.GetValue("ProNo08")
                    W = regKey.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = regKey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' Here too the status defaults to 1 before the call, so a failed or skipped
                ' PasswordCHK18 leaves the watermark in place.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK18()
                End If
            End If

            ' If the status fails the test again after the re-check, the single-copy watermark is
            ' drawn, centred at 105.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
            Else
                psize = 72
                pfont.Dispose()
                pfont = New Font("ＭＳ ゴシック", psize, FontStyle.Bold)

                W = "体験版"
                mojibaestKaku = g.MeasureString(W, pfont, 5000, sf)
                PL = (210.0F / 2) - (mojibaestKaku.Width / 2)
                PT = (((PTop + 40) - (mojibaestKaku.Height / 2)))
                g.DrawString(W, pfont, Brushes.Silver, PL, PT)
                Siyoban5 = W

                PL = (210.0F / 2) - (mojibaestKaku.Width / 2)
                PT = (((PTop + 90) - (mojibaestKaku.Height / 2)))
                g.DrawString(W, pfont, Brushes.Silver, PL, PT)

                PL = (210.0F / 2) - (mojibaestKaku.Width / 2)
                PT = (((PTop + 140) - (mojibaestKaku.Height / 2)))
                g.DrawString(W, pfont, Brushes.Silver, PL, PT)

                PL = (210.0F / 2) - (mojibaestKaku.Width / 2)
                PT = (((PTop + 190) - (mojibaestKaku.Height / 2)))
                g.DrawString(W, pfont, Brushes.Silver, PL, PT)

                PL = (210.0F / 2) - (mojibaestKaku.Width / 2)
                PT = (((PTop + 240) - (mojibaestKaku.Height / 2)))
                g.DrawString(W, pfont, Brushes.Silver, PL, PT)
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
            ' A status that was not accepted on entry at scales other than 1.4 always gets the
            ' five-copy watermark, with no re-check.
            psize = 72
            pfont.Dispose()
            pfont = New Font("ＭＳ ゴシック", psize, FontStyle.Bold)

            W = "体験版"
            mojibaestKaku = g.MeasureString(W, pfont, 5000, sf)
            PL = (210.0F / 2) - (mojibaestKaku.Width / 2)
            PT = (((PTop + 40) - (mojibaestKaku.Height / 2)))
            g.DrawString(W, pfont, Brushes.Silver, PL, PT)

            PL = (210.0F / 2) - (mojibaestKaku.Width / 2)
            PT = (((PTop + 90) - (mojibaestKaku.Height / 2)))
            g.DrawString(W, pfont, Brushes.Silver, PL, PT)

            PL = (210.0F / 2) - (mojibaestKaku.Width / 2)
            PT = (((PTop + 140) - (mojibaestKaku.Height / 2)))
            g.DrawString(W, pfont, Brushes.Silver, PL, PT)
            Siyoban5 = W

            PL = (210.0F / 2) - (mojibaestKaku.Width / 2)
            PT = (((PTop + 190) - (mojibaestKaku.Height / 2)))
            g.DrawString(W, pfont, Brushes.Silver, PL, PT)

            PL = (210.0F / 2) - (mojibaestKaku.Width / 2)
            PT = (((PTop + 240) - (mojibaestKaku.Height / 2)))
            g.DrawString(W, pfont, Brushes.Silver, PL, PT)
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

        ' The page number is drawn in 10.5 pt, and only when the page-print box is checked.
        psize = 10.5
        pfont.Dispose()
        pfont = New Font(InsatuFont, psize, FontStyle.Regular)
        If Checkページ印刷.Checked = True Then
            ' For print jobs 31, 32 and 33, the number jumps to a recorded start page if that page
            ' is positive and larger than the running counter, and PrintMaisu adopts it. For
            ' example, with PageKiroku(1) = 7 and PrintMaisu = 3, job 31 prints "- 7", and
            ' PrintMaisu becomes 8 after the increment below.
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
            Else
                ' Otherwise the counter is printed as it stands when a cover page is selected, or
                ' when the start number is 0, negative or non-numeric. If not, the start number
                ' minus one is added: PrintMaisu 2 with start 5 prints "- 6".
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

            ' The counter advances after the text is chosen, so the next page gets the following
            ' number.
            PrintMaisu = PrintMaisu + 1
            ' In centred-bottom mode a closing " -" is appended. The text is centred at PLeft + 90
            ' at scale 1, or PLeft + 180 otherwise, with its bottom edge at PTop + 275.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                mojibaestKaku = g.MeasureString(W, pfont, 1000, sf)

                If HeimenBairitu = 1 Then
                    PL = PLeft + 90 - (mojibaestKaku.Width / 2)
                Else
                    PL = PLeft + 180 - (mojibaestKaku.Width / 2)
                End If

                PT = PTop + 275 - (mojibaestKaku.Height)
                g.DrawString(W, pfont, Brushes.Black, PL, PT)
            Else
                ' In the other mode the number is right-aligned so that it ends at PLeft + 175, or
                ' PLeft + 385 at scales other than 1. It sits on the same height as the version
                ' line at the lower scale, PTop - 10.
                mojibaestKaku = g.MeasureString(W, pfont, 1000, sf)

                If HeimenBairitu = 1 Then
                    PL = PLeft + 175 - (mojibaestKaku.Width)
                Else
                    PL = PLeft + 385 - (mojibaestKaku.Width)
                End If


                PT = PTop - 10
                g.DrawString(W, pfont, Brushes.Black, PL, PT)
            End If
        End If

        ' The last font and the brush and pen built at entry are released here, because each page
        ' draw creates them anew.
        pfont.Dispose()
        blackBrush.Dispose()
        f.Dispose()
    End Sub
End Class
