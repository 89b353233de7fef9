' Draws the shared header of a printed page onto a Graphics in millimetre units: a date and
' version tag, the Komoku(0) title, optional qualification and name lines, and the page number.
' Between header and page number it runs a check that decides the value of PTypeChk. The check
' either reads a work file and scans running processes, or reads registry values and calls a
' PasswordCHK routine. If PTypeChk and the TaiSinTokyu/TaiHuTokyu flags fail the accepted-value
' test, large silver "体験版" text is stamped five times down the page and the PrintkakuninChk fields
' get fixed values. PLeft, PTop and PrintMaisu are left set for the caller and later pages.
Partial Public Class insatu
    Inherits Form

    Private Sub ヘッダー38作図(ByVal g As Graphics)
        Dim Pen12 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim BackBrush1 As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim PSize1 As Single
        PSize1 = 9
        Dim Font1 As New Font(InsatuFont, PSize1, FontStyle.Regular)
        Dim PXL, PYL As Single
        Dim TSize As SizeF
        ' A default StringFormat, used only to measure the watermark and page-number text.
        Dim sf As New StringFormat

        ' The ten check fields and Siyoban5 are cleared on every call, so after the call they are
        ' non-zero or non-empty only when this page received a watermark.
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
        ' The unit change stays on g after return, and every coordinate below is in millimetres:
        ' margins such as 15 and 10, the 105 and 205 watermark columns and the 275 bottom offset.
        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter

        ' Left margin derived from the printer offset: an offset of 3 gives 20 - 3 = 17 mm, and
        ' any offset above 5 gives a fixed 15, which matches the value at exactly 5.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If

        ' Top margin follows the same rule: an offset of 2 gives 15 - 2 = 13 mm, and anything
        ' above 5 gives a fixed 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        ' With the page number centred at the bottom, the whole header moves 4 mm left, e.g.
        ' offset 0 gives PLeft 20 - 4 = 16.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If

        ' When Val(DATEprint) yields 0, for instance empty text or text not starting with a digit,
        ' only the bracketed version tag is printed.
        If Val(DATEprint) = 0 Then
            W = "/壁Check５ " & VERSION & "/"
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If

        ' All header text lines use 8 pt; each font replacement below disposes the previous
        ' instance first.
        PSize1 = 8
        Font1.Dispose()
        Font1 = New Font(InsatuFont, PSize1, FontStyle.Regular)

        ' At scale 1.4 every header line sits 5 mm lower than at other scales: the tag goes at
        ' PTop - 5 versus PTop - 10. Each following line steps 3 mm further down.
        If HeimenBairitu = 1.4 Then
            g.DrawString(W, Font1, System.Drawing.Brushes.Black, PLeft, PTop - 5)
        Else
            g.DrawString(W, Font1, System.Drawing.Brushes.Black, PLeft, PTop - 10)
        End If

        ' Komoku(0) is drawn 3 mm below the tag line.
        W = Komoku(0)
        If HeimenBairitu = 1.4 Then
            g.DrawString(W, Font1, System.Drawing.Brushes.Black, PLeft, PTop - 2)
        Else
            g.DrawString(W, Font1, System.Drawing.Brushes.Black, PLeft, PTop - 7)
        End If

        ' The qualification line is drawn only when Komoku(7) is non-empty. The name line then
        ' drops 3 mm below it, or takes its slot when there is no qualification. At scale 1.4 that
        ' puts the name at PTop + 4 or PTop + 1.
        If SikakuNamePrint = 1 Then
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                If HeimenBairitu = 1.4 Then
                    g.DrawString(W, Font1, System.Drawing.Brushes.Black, PLeft, PTop + 1)
                Else
                    g.DrawString(W, Font1, System.Drawing.Brushes.Black, PLeft, PTop - 4)
                End If
            End If

            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                If Komoku(7) <> "" Then
                    If HeimenBairitu = 1.4 Then
                        g.DrawString(W, Font1, System.Drawing.Brushes.Black, PLeft, PTop + 4)
                    Else
                        g.DrawString(W, Font1, System.Drawing.Brushes.Black, PLeft, PTop - 1)
                    End If
                Else
                    If HeimenBairitu = 1.4 Then
                        g.DrawString(W, Font1, System.Drawing.Brushes.Black, PLeft, PTop + 1)
                    Else
                        g.DrawString(W, Font1, System.Drawing.Brushes.Black, PLeft, PTop - 4)
                    End If
                End If
            End If
        End If

        ' The check below runs only when PTypeChk is not already 1. Each branch inside ends with
        ' PTypeChk at 1 or at a specific value, unless PasswordCHK34 changes it.
        If PTypeChk <> 1 Then

            ' The presence of any of the three Ka5HspCk executables in the startup folder selects
            ' the work-file route; otherwise the registry route in the Else branch is taken.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then

                Dim fileKa5Work As String
                Dim DatKa5Work As Date

                ' A missing work file ends this check with PTypeChk = 1.
                If Dir(TempPath & "ka5work.DAT") = "" Then
                    PTypeChk = 1
                    GoTo insatu_100
                End If

                ' The work file is read as three lines: a mode name, the USB id stored into USBID,
                ' and a date. The third line must convert to Date for the assignment to succeed.
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                fileKa5Work = LineInput(fileNO)
                USBID = LineInput(fileNO)
                DatKa5Work = LineInput(fileNO)
                FileClose(fileNO)
                ' The mode name picks both the process name searched for and the value assigned on
                ' success: Ka5HspCk1 → 2789100, Ka5HspCk3 → 2789200, Ka5HspCk2 → 3780268.
                If fileKa5Work = "一般壁量計算" Then

                    Dim myProcess As Process
                    ' The first process with the matching name decides the result. DateDiff with
                    ' "d" counts calendar-day boundaries, so the value is accepted only when
                    ' Datechk and the file's date fall on the same day; adjacent days give 1 and
                    ' fail.
                    For Each myProcess In Process.GetProcesses

                        If myProcess.ProcessName = "Ka5HspCk1" Then

                            If Math.Abs(DateDiff("d", Datechk, DatKa5Work)) < 1 Then
                                PTypeChk = 2789100
                                GoTo insatu_100
                            Else
                                ' Close does not end this method. Drawing continues at insatu_100
                                ' with PTypeChk unchanged from its value on entry.
                                Me.Close()
                                GoTo insatu_100
                            End If

                        End If

                    Next myProcess

                    ' No process with the expected name was running.
                    PTypeChk = 1

                ElseIf fileKa5Work = "一般壁量計算Pro" Then
                    Dim myProcess As Process
                    For Each myProcess In Process.GetProcesses

                        If myProcess.ProcessName = "Ka5HspCk3" Then

                            If Math.Abs(DateDiff("d", Datechk, DatKa5Work)) < 1 Then
                                PTypeChk = 2789200
                                GoTo insatu_100
                            Else
                                Me.Close()
                                GoTo insatu_100
                            End If

                        End If

                    Next myProcess

                    PTypeChk = 1
                ElseIf fileKa5Work = "性能表示計算" Then

                    Dim myProcess As Process
                    For Each myProcess In Process.GetProcesses

                        If myProcess.ProcessName = "Ka5HspCk2" Then

                            If Math.Abs(DateDiff("d", Datechk, DatKa5Work)) < 1 Then
                                PTypeChk = 3780268
                                GoTo insatu_100
                            Else
                                Me.Close()
                                GoTo insatu_100
                            End If

                        End If

                    Next myProcess

                    PTypeChk = 1

                Else
                    ' Any mode name other than the three known ones gives PTypeChk = 1.
                    PTypeChk = 1
                    GoTo insatu_100

                End If

            Else
                'パスワード読込
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                'パスワード解凍
                'パスワード確認
                If PASSWORD1 = "" Then
                    ' Close only requests closing the form; execution carries on to the decoding
                    ' step below.
                    Me.Close()
                End If
                ' The stored setting is Base64 text; it is decoded to bytes and read back as
                ' UTF-8.
                Dim PWbyteKa As Byte() = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(PWbyteKa)
                ' Time_PASSWORD1(0) is assembled from Ktsc01 to Ktsc04. Each value of exactly 4
                ' characters contributes its 2nd and 3rd characters, e.g. "A12B" adds "12". Values
                ' of any other length add nothing, so the result holds 0 to 8 characters.
                Time_PASSWORD1(0) = ""
                W = GetSetting("CyveVan", "Settei", "Ktsc01")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc02")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc03")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc04")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                Time_PASSWORD1(3) = ""
                ' A current-user subkey opened read-only; when it is absent, OpenSubKey returns
                ' Nothing and Time_PASSWORD1(2) and (3) stay empty.
                Dim Ka4 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                Ka4 = Ka4.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If Ka4 Is Nothing Then

                Else

                    ' ProNo01 to ProNo04 fill Time_PASSWORD1(3) by the same middle-two-characters
                    ' rule used for the Ktsc values.
                    W = Ka4.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = Ka4.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = Ka4.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = Ka4.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' Time_PASSWORD1(2) becomes ProNo08, ProNo09 and ProNo10 joined by hyphens,
                    ' e.g. "a-b-c"; a missing value leaves an empty segment.
                    Time_PASSWORD1(2) = Ka4.GetValue("ProNo08")
                    W = Ka4.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = Ka4.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' PTypeChk is forced to 1 here, so on this route only PasswordCHK34 can leave a
                ' different value for the test after insatu_100.
                PTypeChk = 1

                If PASSWORD1 <> "" Then
                    Call PasswordCHK34()
                End If
            End If
        End If
' From here the layout splits on the scale. At 1.4 a page already passing the test is checked
' again, ending at insatu_200, and a failing page gets the wide doubled watermark. Other scales
' follow the same pattern through insatu_300 with the single watermark.
insatu_100:

        If HeimenBairitu = 1.4 Then
            ' And binds tighter than Or, so 3780268 and 1681963370 pass regardless of the flags.
            ' The four other values pass only when TaiSinTokyu and TaiHuTokyu are both 1: PTypeChk
            ' 2789100 with TaiHuTokyu 0 fails.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                ' The second pass repeats the work-file and registry check, this time calling
                ' PasswordCHK35; its result feeds the test at insatu_200.
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                    Dim fileKa5Work As String
                    Dim DatKa5Work As Date
                    If Dir(TempPath & "ka5work.DAT") = "" Then
                        PTypeChk = 1
                        GoTo insatu_200
                    End If
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    fileKa5Work = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    DatKa5Work = LineInput(fileNO)
                    FileClose(fileNO)
                    If fileKa5Work = "一般壁量計算" Then

                        Dim myProcess As Process
                        For Each myProcess In Process.GetProcesses

                            If myProcess.ProcessName = "Ka5HspCk1" Then

                                If Math.Abs(DateDiff("d", Datechk, DatKa5Work)) < 1 Then
                                    PTypeChk = 2789100
                                    GoTo insatu_200
                                Else
                                    Me.Close()
                                    GoTo insatu_200
                                End If

                            End If

                        Next myProcess

                        PTypeChk = 1

                    ElseIf fileKa5Work = "一般壁量計算Pro" Then
                        Dim myProcess As Process
                        For Each myProcess In Process.GetProcesses

                            If myProcess.ProcessName = "Ka5HspCk3" Then

                                If Math.Abs(DateDiff("d", Datechk, DatKa5Work)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo insatu_200
                                Else
                                    Me.Close()
                                    GoTo insatu_200
                                End If

                            End If

                        Next myProcess

                        PTypeChk = 1
                    ElseIf fileKa5Work = "性能表示計算" Then

                        Dim myProcess As Process
                        For Each myProcess In Process.GetProcesses

                            If myProcess.ProcessName = "Ka5HspCk2" Then

                                If Math.Abs(DateDiff("d", Datechk, DatKa5Work)) < 1 Then
                                    PTypeChk = 3780268
                                    GoTo insatu_200
                                Else
                                    Me.Close()
                                    GoTo insatu_200
                                End If

                            End If

                        Next myProcess

                        PTypeChk = 1

                    Else
                        PTypeChk = 1
                        GoTo insatu_200

                    End If

                Else
                    'パスワード読込
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    'パスワード解凍
                    'パスワード確認
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    Dim PWbyteKa As Byte() = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(PWbyteKa)
                    Time_PASSWORD1(0) = ""
                    W = GetSetting("CyveVan", "Settei", "Ktsc01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    End If
                    Time_PASSWORD1(3) = ""
                    Dim Ka4 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                    Ka4 = Ka4.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If Ka4 Is Nothing Then

                    Else

                        W = Ka4.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = Ka4.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = Ka4.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = Ka4.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = Ka4.GetValue("ProNo08")
                        W = Ka4.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = Ka4.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If
                    PTypeChk = 1

                    If PASSWORD1 <> "" Then
                        Call PasswordCHK35()
                    End If
                End If
insatu_200:
                ' Same predicate as before; when it holds, nothing is stamped on this page.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1) Then

                Else
                    ' The watermark uses 72 pt bold and is measured once. Each of the five copies
                    ' is centred on x = 105 mm at PTop + 40, 90, 140, 190 and 240, which places
                    ' them 50 mm apart. A measured width of 60 mm gives PXL = 75.
                    PSize1 = 72
                    Font1.Dispose()
                    Font1 = New Font("ＭＳ ゴシック", PSize1, FontStyle.Bold)
                    W = "体験版"
                    TSize = g.MeasureString(W, Font1, 5000, sf)

                    PXL = 105 - (TSize.Width / 2)
                    PYL = PTop + 40 - (TSize.Height / 2)
                    g.DrawString(W, Font1, System.Drawing.Brushes.Silver, PXL, PYL)

                    PXL = 105 - (TSize.Width / 2)
                    PYL = PTop + 90 - (TSize.Height / 2)
                    g.DrawString(W, Font1, System.Drawing.Brushes.Silver, PXL, PYL)
                    ' Siyoban5 keeps the stamped text; W does not change between copies, so the
                    ' position of this assignment among them has no effect.
                    Siyoban5 = W

                    PXL = 105 - (TSize.Width / 2)
                    PYL = PTop + 140 - (TSize.Height / 2)
                    g.DrawString(W, Font1, System.Drawing.Brushes.Silver, PXL, PYL)

                    PXL = 105 - (TSize.Width / 2)
                    PYL = PTop + 190 - (TSize.Height / 2)
                    g.DrawString(W, Font1, System.Drawing.Brushes.Silver, PXL, PYL)

                    PXL = 105 - (TSize.Width / 2)
                    PYL = PTop + 240 - (TSize.Height / 2)
                    g.DrawString(W, Font1, System.Drawing.Brushes.Silver, PXL, PYL)
                    ' The fixed values mark that a watermark was drawn. The fields were zeroed at
                    ' the start, so they stay zero on pages that pass the test.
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
                ' At scale 1.4 a value failing the first test gets the doubled text, centred on x
                ' = 205 mm, with no recheck.
                PSize1 = 72
                Font1.Dispose()
                Font1 = New Font("ＭＳ ゴシック", PSize1, FontStyle.Bold)
                W = "体験版　　　体験版"
                TSize = g.MeasureString(W, Font1, 5000, sf)

                PXL = 205 - (TSize.Width / 2)
                PYL = PTop + 40 - (TSize.Height / 2)
                g.DrawString(W, Font1, System.Drawing.Brushes.Silver, PXL, PYL)

                PXL = 205 - (TSize.Width / 2)
                PYL = PTop + 90 - (TSize.Height / 2)
                g.DrawString(W, Font1, System.Drawing.Brushes.Silver, PXL, PYL)

                PXL = 205 - (TSize.Width / 2)
                PYL = PTop + 140 - (TSize.Height / 2)
                g.DrawString(W, Font1, System.Drawing.Brushes.Silver, PXL, PYL)

                PXL = 205 - (TSize.Width / 2)
                PYL = PTop + 190 - (TSize.Height / 2)
                g.DrawString(W, Font1, System.Drawing.Brushes.Silver, PXL, PYL)
                Siyoban5 = W

                PXL = 205 - (TSize.Width / 2)
                PYL = PTop + 240 - (TSize.Height / 2)
                g.DrawString(W, Font1, System.Drawing.Brushes.Silver, PXL, PYL)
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
            ' Other scales run the same recheck as the 1.4 path, but with PasswordCHK36 and the
            ' label insatu_300.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                    Dim fileKa5Work As String
                    Dim DatKa5Work As Date
                    If Dir(TempPath & "ka5work.DAT") = "" Then
                        PTypeChk = 1
                        GoTo insatu_300
                    End If
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    fileKa5Work = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    DatKa5Work = LineInput(fileNO)
                    FileClose(fileNO)
                    If fileKa5Work = "一般壁量計算" Then

                        Dim myProcess As Process
                        For Each myProcess In Process.GetProcesses

                            If myProcess.ProcessName = "Ka5HspCk1" Then

                                If Math.Abs(DateDiff("d", Datechk, DatKa5Work)) < 1 Then
                                    PTypeChk = 2789100
                                    GoTo insatu_300
                                Else
                                    Me.Close()
                                    GoTo insatu_300
                                End If

                            End If

                        Next myProcess

                        PTypeChk = 1

                    ElseIf fileKa5Work = "一般壁量計算Pro" Then
                        Dim myProcess As Process
                        For Each myProcess In Process.GetProcesses

                            If myProcess.ProcessName = "Ka5HspCk3" Then

                                If Math.Abs(DateDiff("d", Datechk, DatKa5Work)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo insatu_300
                                Else
                                    Me.Close()
                                    GoTo insatu_300
                                End If

                            End If

                        Next myProcess

                        PTypeChk = 1
                    ElseIf fileKa5Work = "性能表示計算" Then

                        Dim myProcess As Process
                        For Each myProcess In Process.GetProcesses

                            If myProcess.ProcessName = "Ka5HspCk2" Then

                                If Math.Abs(DateDiff("d", Datechk, DatKa5Work)) < 1 Then
                                    PTypeChk = 3780268
                                    GoTo insatu_300
                                Else
                                    Me.Close()
                                    GoTo insatu_300
                                End If

                            End If

                        Next myProcess

                        PTypeChk = 1

                    Else
                        PTypeChk = 1
                        GoTo insatu_300

                    End If

                Else
                    'パスワード読込
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    'パスワード解凍
                    'パスワード確認
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    Dim PWbyteKa As Byte() = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(PWbyteKa)
                    Time_PASSWORD1(0) = ""
                    W = GetSetting("CyveVan", "Settei", "Ktsc01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    End If
                    Time_PASSWORD1(3) = ""
                    Dim Ka4 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                    Ka4 = Ka4.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If Ka4 Is Nothing Then

                    Else

                        W = Ka4.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = Ka4.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = Ka4.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = Ka4.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = Ka4.GetValue("ProNo08")
                        W = Ka4.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = Ka4.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If
                    PTypeChk = 1

                    If PASSWORD1 <> "" Then
                        ' Whatever PasswordCHK36 leaves in PTypeChk is what the test at insatu_300
                        ' evaluates.
                        Call PasswordCHK36()
                    End If
                End If
insatu_300:
                ' Passing here leaves the page without a watermark, exactly as at insatu_200.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1) Then

                Else
                    PSize1 = 72
                    Font1.Dispose()
                    Font1 = New Font("ＭＳ ゴシック", PSize1, FontStyle.Bold)
                    W = "体験版"
                    TSize = g.MeasureString(W, Font1, 5000, sf)

                    PXL = 105 - (TSize.Width / 2)
                    PYL = PTop + 40 - (TSize.Height / 2)
                    g.DrawString(W, Font1, System.Drawing.Brushes.Silver, PXL, PYL)
                    Siyoban5 = W

                    PXL = 105 - (TSize.Width / 2)
                    PYL = PTop + 90 - (TSize.Height / 2)
                    g.DrawString(W, Font1, System.Drawing.Brushes.Silver, PXL, PYL)

                    PXL = 105 - (TSize.Width / 2)
                    PYL = PTop + 140 - (TSize.Height / 2)
                    g.DrawString(W, Font1, System.Drawing.Brushes.Silver, PXL, PYL)

                    PXL = 105 - (TSize.Width / 2)
                    PYL = PTop + 190 - (TSize.Height / 2)
                    g.DrawString(W, Font1, System.Drawing.Brushes.Silver, PXL, PYL)

                    PXL = 105 - (TSize.Width / 2)
                    PYL = PTop + 240 - (TSize.Height / 2)
                    g.DrawString(W, Font1, System.Drawing.Brushes.Silver, PXL, PYL)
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
                ' A value failing the first test at these scales gets the single-text watermark on
                ' the 105 mm column, with no recheck.
                PSize1 = 72
                Font1.Dispose()
                Font1 = New Font("ＭＳ ゴシック", PSize1, FontStyle.Bold)
                W = "体験版"
                TSize = g.MeasureString(W, Font1, 5000, sf)

                PXL = 105 - (TSize.Width / 2)
                PYL = PTop + 40 - (TSize.Height / 2)
                g.DrawString(W, Font1, System.Drawing.Brushes.Silver, PXL, PYL)

                PXL = 105 - (TSize.Width / 2)
                PYL = PTop + 90 - (TSize.Height / 2)
                g.DrawString(W, Font1, System.Drawing.Brushes.Silver, PXL, PYL)

                PXL = 105 - (TSize.Width / 2)
                PYL = PTop + 140 - (TSize.Height / 2)
                g.DrawString(W, Font1, System.Drawing.Brushes.Silver, PXL, PYL)
                Siyoban5 = W

                PXL = 105 - (TSize.Width / 2)
                PYL = PTop + 190 - (TSize.Height / 2)
                g.DrawString(W, Font1, System.Drawing.Brushes.Silver, PXL, PYL)

                PXL = 105 - (TSize.Width / 2)
                PYL = PTop + 240 - (TSize.Height / 2)
                g.DrawString(W, Font1, System.Drawing.Brushes.Silver, PXL, PYL)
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

insatu_500:
        ' The page number uses 10.5 pt in the configured print font.
        PSize1 = 10.5
        Font1.Dispose()
        Font1 = New Font(InsatuFont, PSize1, FontStyle.Regular)
        ' PrintMaisu advances only when page numbering is switched on; otherwise the counter is
        ' untouched.
        If Checkページ印刷.Checked = True Then

            ' For print jobs 31, 32 and 33, the number can jump ahead to a recorded start page but
            ' never goes backwards. With PrintMaisu 3 and PageKiroku(1) = 7 the text is "- 7", and
            ' the counter ends at 8. The two job-32 branches differ only in Check金物一覧表, so
            ' together they use PageKiroku(30) + 1 whatever that box holds.
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu Then
                W = "- " & PageKiroku(1)
                PrintMaisu = PageKiroku(1)
            ElseIf INSATUNO = 32 And (Check金物一覧表.Checked = True) And Check平面図金物.Checked = True And (PageKiroku(30) + 1) > 0 And (PageKiroku(30) + 1) > PrintMaisu Then
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked <> True And Check平面図金物.Checked = True And (PageKiroku(30) + 1) > 0 And (PageKiroku(30) + 1) > PrintMaisu Then
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 33 And Check性能平面図.Checked = True And PageKiroku(9) > 0 And PageKiroku(9) > PrintMaisu Then
                W = "- " & PageKiroku(9)
                PrintMaisu = PageKiroku(9)
            Else
                ' Without a cover page the user's start number shifts the count. Start 5 with
                ' PrintMaisu 1 prints "- 5", while an empty or non-positive start prints the raw
                ' counter.
                If Check表紙.Checked = True Then
                    W = "- " & CStr(PrintMaisu)
                Else
                    If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                        W = "- " & CStr(PrintMaisu)
                    Else
                        W = "- " & CStr(PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1)
                    End If
                End If
            End If
            ' The counter advances after formatting, so the next page gets the next number.
            PrintMaisu = PrintMaisu + 1

            ' The centred form becomes "- n -", with its bottom edge at PTop + 275. The centre is
            ' PLeft + 90 at scale 1, otherwise PLeft + 180; PLeft 16 gives a centre of 106 mm.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                TSize = (g.MeasureString(W, Font1, 1000, sf))
                If HeimenBairitu = 1 Then
                    PXL = PLeft + 90 - (TSize.Width / 2)
                Else
                    PXL = PLeft + 180 - (TSize.Width / 2)
                End If
                PYL = PTop + 275 - (TSize.Height)
                g.DrawString(W, Font1, System.Drawing.Brushes.Black, PXL, PYL)
            Else
                ' The right-aligned form ends at PLeft + 175 at scale 1, or PLeft + 385 at any
                ' other scale including 1.4, and sits 10 mm above PTop.
                TSize = (g.MeasureString(W, Font1, 1000, sf))
                If HeimenBairitu = 1 Then
                    PXL = PLeft + 175 - TSize.Width
                Else
                    PXL = PLeft + 385 - TSize.Width
                End If
                PYL = PTop - 10
                g.DrawString(W, Font1, System.Drawing.Brushes.Black, PXL, PYL)
            End If
        End If

        ' Each earlier replacement of Font1 disposed the old instance, so only the last font plus
        ' the pen, brush and format are released here.
        Font1.Dispose()
        Pen12.Dispose()
        BackBrush1.Dispose()
        sf.Dispose()
    End Sub


End Class
