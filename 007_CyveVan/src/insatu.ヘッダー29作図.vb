' Draws the header of a printed page onto a Graphics measured in millimetres: a date and version
' line, the first item line, optional qualification and name lines, then, depending on a licence
' state held in PTypeChk, five rows of large silver "体験版" text, and finally a page number at the
' top right or bottom centre. PTypeChk is refreshed either from the ka5work.DAT work file plus a
' matching running Ka5HspCk process, or from registry values handed to a PasswordCHK routine.
' Control first jumps to a reset block at the end that clears the PrintkakuninChk fields and
' Siyoban5, then jumps back to the layout code. PrintMaisu is a page counter kept across calls and
' advanced once for each numbered page.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets g.PageUnit to millimetres, so every X and Y below is in mm from the page origin.
    ''' Besides drawing, it writes the form's fields PLeft, PTop, W, PTypeChk, USBID, PASSWORD1,
    ''' Time_PASSWORD1, PrintMaisu, Siyoban5 and the ten PrintkakuninChk fields, and on some licence
    ''' outcomes it calls Me.Close.
    ''' </summary>
    Private Sub ヘッダー29作図(ByVal g As System.Drawing.Graphics)

        'ペン               '太さ、色
        Dim p As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Bc As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim T1 As String
        Dim hh As Date

        Dim FMat As System.Drawing.Font '変数宣言
        Dim SSS As Single

        SSS = 9
        ' Each font change disposes the previous Font before creating the next, so only one
        ' instance is held at a time; the Dispose just before Exit Sub releases whichever was
        ' created last.
        FMat = New System.Drawing.Font(InsatuFont, SSS, System.Drawing.FontStyle.Regular)

        Dim ppt As System.Diagnostics.Process
        Dim sf As New System.Drawing.StringFormat()
        Dim sz As System.Drawing.SizeF
        Dim X, Y As Single

        ' Runs the reset block at PrintT99 first, which then jumps back to Siyoban99. The reset
        ' therefore always happens before any drawing.
        GoTo PrintT99

Siyoban99:

        ' Every coordinate that follows, including MeasureString results, is in millimetres once
        ' this unit is set.
        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter

        '余白(Ｘ)mm 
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
        ' With the page number at the bottom centre, the whole header is moved 4 mm to the left.
        If Check頁印刷中央下.Checked = True Then PLeft = PLeft - 4

        ' Val returns 0 for an empty string or one that does not start with a number, and then
        ' only the version text between slashes is printed.
        If Val(DATEprint) = 0 Then
            W = "/" & "壁Check５ " & VERSION & "/"
        Else
            W = DATEprint & "  /" & "壁Check５ " & VERSION & "/"
        End If
        ' The header text lines use this 8-point font. The page number later uses 10.5 points.
        SSS = 8
        FMat.Dispose()
        FMat = New System.Drawing.Font(InsatuFont, SSS, System.Drawing.FontStyle.Regular)

        X = PLeft
        ' This is an exact equality test on the scale, so only a value of exactly 1.4 takes the
        ' lower layout. The text lines are stacked 3 mm apart: at 1.4 they sit at PTop -5, -2, +1
        ' and +4, and otherwise at -10, -7, -4 and -1.
        If HeimenBairitu = 1.4 Then
            Y = PTop - 5
        Else
            Y = PTop - 10
        End If
        g.DrawString(W, FMat, Brushes.Black, X, Y)

        ' Komoku(0) is printed on the second header line for every page, whether or not the
        ' qualification and name lines follow.
        W = Komoku(0)
        X = PLeft
        If HeimenBairitu = 1.4 Then
            Y = PTop - 2
        Else
            Y = PTop - 7
        End If
        g.DrawString(W, FMat, Brushes.Black, X, Y)

        ' When Komoku(7) is empty, the name line moves up into the slot the qualification line
        ' would have used, so no blank gap is left.
        If SikakuNamePrint = 1 Then
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                X = PLeft
                If HeimenBairitu = 1.4 Then
                    Y = PTop + 1
                Else
                    Y = PTop - 4
                End If
                g.DrawString(W, FMat, Brushes.Black, X, Y)
            End If

            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                If Komoku(7) <> "" Then
                    If HeimenBairitu = 1.4 Then
                        Y = PTop + 4
                    Else
                        Y = PTop - 1
                    End If
                Else
                    If HeimenBairitu = 1.4 Then
                        Y = PTop + 1
                    Else
                        Y = PTop - 4
                    End If
                End If
                X = PLeft
                g.DrawString(W, FMat, Brushes.Black, X, Y)
            End If
        End If


        ' The licence state is re-read only when PTypeChk is not already 1. When it enters as 1,
        ' the refresh is skipped and the watermark decision below sees 1.
        If PTypeChk <> 1 Then

            ' If any of the three Ka5HspCk executables is in the startup folder, the work-file
            ' path is taken. Otherwise the state comes from the registry branch below.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or _
                 Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or _
                 Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                ' The file must hold at least three lines: program name, USB ID and a date.
                ' Assigning the third line to the Date variable hh converts it, so text that is
                ' not a date raises a conversion error.
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input, OpenAccess.Default, OpenShare.Default)

                    T1 = LineInput(fileNO)      ' プログラム名
                    USBID = LineInput(fileNO)        ' USBID
                    hh = LineInput(fileNO)      ' 日付

                    FileClose(fileNO)

                    ' The program name selects which helper process must be running. For the first
                    ' process found with that name, DateDiff "d" counts calendar-day boundaries,
                    ' so an absolute value below 1 means the same calendar day as Datechk. For
                    ' example, 23:59 against 00:01 the next day gives 1 and fails the test.
                    If T1 = "一般壁量計算" Then
                        For Each ppt In System.Diagnostics.Process.GetProcesses
                            If ppt.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, hh)) < 1 Then
                                    PTypeChk = 2789100
                                    GoTo PrintT500
                                Else
                                    ' After Close is requested, execution still continues to the
                                    ' label and on into drawing. PTypeChk keeps the value it had
                                    ' on entry.
                                    Me.Close()
                                    GoTo PrintT500

                                End If
                            End If
                        Next
                        ' This line is reached only when the loop ends without finding the helper
                        ' process, because both outcomes inside the loop jump past it.
                        PTypeChk = 1
PrintT500:

                    ElseIf T1 = "一般壁量計算Pro" Then
                        For Each ppt In System.Diagnostics.Process.GetProcesses
                            If ppt.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, hh)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo PrintT501
                                Else
                                    Me.Close()
                                    GoTo PrintT501

                                End If
                            End If
                        Next
                        PTypeChk = 1
PrintT501:

                    ElseIf T1 = "性能表示計算" Then
                        For Each ppt In System.Diagnostics.Process.GetProcesses
                            If ppt.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, hh)) < 1 Then
                                    PTypeChk = 3780268
                                    GoTo PrintT502
                                Else
                                    Me.Close()
                                    GoTo PrintT502

                                End If
                            End If
                        Next
                        PTypeChk = 1
PrintT502:

                    Else
                        ' An unrecognised program name in the work file is treated the same way as
                        ' a missing helper.
                        PTypeChk = 1

                    End If
                Else
                    ' If the work file is missing, PTypeChk also falls back to 1.
                    PTypeChk = 1
                End If

            Else

                ' The stored setting is Base64 text that is decoded as UTF-8. An empty setting
                ' requests Close and then decodes to an empty string, so PasswordCHK37 is not
                ' called. A non-Base64 value raises a FormatException.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If

                Dim byteData() As Byte = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(byteData)

                ' Each of the four settings contributes its 2nd and 3rd characters only when it is
                ' exactly 4 characters long. Values "a12b", "c34d", "e56f" and "g78h" give
                ' "12345678". A missing or differently sized value is skipped, so the result can
                ' be shorter.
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
                Dim ToDayOpen1 As Microsoft.Win32.RegistryKey
                ToDayOpen1 = Microsoft.Win32.Registry.CurrentUser

                ' OpenSubKey opens the key read-only and returns Nothing when it does not exist.
                ' In that case Time_PASSWORD1(2) and (3) stay empty.
                ToDayOpen1 = ToDayOpen1.OpenSubKey(abhKbPw)

                Time_PASSWORD1(2) = ""
                If ToDayOpen1 Is Nothing Then
                Else
                    ' A missing value comes back as Nothing, and Len of Nothing is 0, so absent
                    ' ProNo values are skipped just like values of the wrong length.
                    W = ToDayOpen1.GetValue("ProNo01")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                    W = ToDayOpen1.GetValue("ProNo02")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = ToDayOpen1.GetValue("ProNo03")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = ToDayOpen1.GetValue("ProNo04")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)

                    ' Builds a dash-joined string from ProNo08, ProNo09 and ProNo10, for example
                    ' "A-B-C". A missing part leaves an empty segment, such as "A--C".
                    Time_PASSWORD1(2) = ToDayOpen1.GetValue("ProNo08")
                    W = ToDayOpen1.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = ToDayOpen1.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If


                ' PTypeChk is set to 1 before the check, so it can only hold another value
                ' afterwards if PasswordCHK37 changes it.
                PTypeChk = 1
                If PASSWORD1 <> "" Then Call PasswordCHK37()
            End If
        End If

        ' At scale 1.4 the watermark is either the single-word text or, in the non-qualifying
        ' branch, a doubled and wider text centred further right.
        If HeimenBairitu = 1.4 Then

            ' The state qualifies when PTypeChk is one of the first two codes on its own, or one
            ' of the other four codes with both TaiSinTokyu and TaiHuTokyu equal to 1. For
            ' example, 2789100 with TaiHuTokyu = 0 does not qualify.
            If (PTypeChk = 3780268 Or PTypeChk = 1681963370) Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then

                ' A qualifying state is refreshed again with the same steps as above. Here the
                ' registry branch calls PasswordCHK38.
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or _
                     Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or _
                     Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                    If Dir(TempPath & "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input, OpenAccess.Default, OpenShare.Default)

                        T1 = LineInput(fileNO)      ' プログラム名
                        USBID = LineInput(fileNO)        ' USBID
                        hh = LineInput(fileNO)      ' 日付

                        FileClose(fileNO)

                        If T1 = "一般壁量計算" Then
                            For Each ppt In System.Diagnostics.Process.GetProcesses
                                If ppt.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, hh)) < 1 Then
                                        PTypeChk = 2789100
                                        GoTo PrintT503
                                    Else
                                        Me.Close()
                                        GoTo PrintT503

                                    End If
                                End If
                            Next
                            PTypeChk = 1
PrintT503:

                        ElseIf T1 = "一般壁量計算Pro" Then
                            For Each ppt In System.Diagnostics.Process.GetProcesses
                                If ppt.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, hh)) < 1 Then
                                        PTypeChk = 2789200
                                        GoTo PrintT504
                                    Else
                                        Me.Close()
                                        GoTo PrintT504

                                    End If
                                End If
                            Next
                            PTypeChk = 1
PrintT504:

                        ElseIf T1 = "性能表示計算" Then
                            For Each ppt In System.Diagnostics.Process.GetProcesses
                                If ppt.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, hh)) < 1 Then
                                        PTypeChk = 3780268
                                        GoTo PrintT505
                                    Else
                                        Me.Close()
                                        GoTo PrintT505

                                    End If
                                End If
                            Next
                            PTypeChk = 1
PrintT505:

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

                    Dim byteData() As Byte = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(byteData)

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
                    Dim ToDayOpen1 As Microsoft.Win32.RegistryKey
                    ToDayOpen1 = Microsoft.Win32.Registry.CurrentUser

                    ToDayOpen1 = ToDayOpen1.OpenSubKey(abhKbPw)

                    Time_PASSWORD1(2) = ""
                    If ToDayOpen1 Is Nothing Then
                    Else
                        W = ToDayOpen1.GetValue("ProNo01")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                        W = ToDayOpen1.GetValue("ProNo02")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        W = ToDayOpen1.GetValue("ProNo03")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        W = ToDayOpen1.GetValue("ProNo04")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)

                        Time_PASSWORD1(2) = ToDayOpen1.GetValue("ProNo08")
                        W = ToDayOpen1.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = ToDayOpen1.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If


                    PTypeChk = 1
                    If PASSWORD1 <> "" Then Call PasswordCHK38()
                End If

                ' Only the refreshed value decides whether the watermark is skipped. A state that
                ' qualified on entry but fails after the refresh still gets the watermark.
                If (PTypeChk = 3780268 Or PTypeChk = 1681963370) Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                    GoTo PrintT1
                End If

                ' Five copies are centred horizontally on x = 105 mm, with vertical centres 50 mm
                ' apart from PTop+40 to PTop+240. For text measuring 60 by 20 mm, the first copy
                ' starts at X = 75 and Y = PTop+30.
                SSS = 72
                FMat.Dispose()
                FMat = New System.Drawing.Font("ＭＳ ゴシック", SSS, System.Drawing.FontStyle.Bold)
                W = "体験版"
                ' The 5000 mm layout width is far wider than the page, so the text is measured on
                ' a single unwrapped line.
                sz = g.MeasureString(W, FMat, 5000, sf)
                X = (110 - 5) - CSng(sz.Width / 2)
                Y = PTop + 40 - CSng(sz.Height / 2)
                g.DrawString(W, FMat, Brushes.Silver, X, Y)

                X = (110 - 5) - CSng(sz.Width / 2)
                Y = PTop + 90 - CSng(sz.Height / 2)
                g.DrawString(W, FMat, Brushes.Silver, X, Y)

                ' Siyoban5 is emptied in the reset block and set to the watermark text here, so
                ' after the call it is non-empty only when a watermark was drawn.
                Siyoban5 = W

                X = (110 - 5) - CSng(sz.Width / 2)
                Y = PTop + 140 - CSng(sz.Height / 2)
                g.DrawString(W, FMat, Brushes.Silver, X, Y)

                X = (110 - 5) - CSng(sz.Width / 2)
                Y = PTop + 190 - CSng(sz.Height / 2)
                g.DrawString(W, FMat, Brushes.Silver, X, Y)

                X = (110 - 5) - CSng(sz.Width / 2)
                Y = PTop + 240 - CSng(sz.Height / 2)
                g.DrawString(W, FMat, Brushes.Silver, X, Y)

                ' The ten PrintkakuninChk fields are zeroed in the reset block. They receive this
                ' fixed set of values only in the watermark branches.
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

                ' This non-qualifying state at scale 1.4 gets no refresh. The doubled text is
                ' centred on x = 205 mm instead of 105 mm.
                SSS = 72
                FMat.Dispose()
                FMat = New System.Drawing.Font("ＭＳ ゴシック", SSS, System.Drawing.FontStyle.Bold)
                W = "体験版　　　体験版"
                sz = g.MeasureString(W, FMat, 5000, sf)
                X = (210 - 5) - CSng(sz.Width / 2)
                Y = PTop + 40 - CSng(sz.Height / 2)
                g.DrawString(W, FMat, Brushes.Silver, X, Y)

                X = (210 - 5) - CSng(sz.Width / 2)
                Y = PTop + 90 - CSng(sz.Height / 2)
                g.DrawString(W, FMat, Brushes.Silver, X, Y)

                X = (210 - 5) - CSng(sz.Width / 2)
                Y = PTop + 140 - CSng(sz.Height / 2)
                g.DrawString(W, FMat, Brushes.Silver, X, Y)

                X = (210 - 5) - CSng(sz.Width / 2)
                Y = PTop + 190 - CSng(sz.Height / 2)
                g.DrawString(W, FMat, Brushes.Silver, X, Y)

                Siyoban5 = W

                X = (210 - 5) - CSng(sz.Width / 2)
                Y = PTop + 240 - CSng(sz.Height / 2)
                g.DrawString(W, FMat, Brushes.Silver, X, Y)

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

        ElseIf (PTypeChk = 3780268 Or PTypeChk = 1681963370) Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then

            ' This is a qualifying state at any scale other than 1.4. It is refreshed the same
            ' way, and the registry branch calls PasswordCHK39.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or _
                 Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or _
                 Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input, OpenAccess.Default, OpenShare.Default)

                    T1 = LineInput(fileNO)      ' プログラム名
                    USBID = LineInput(fileNO)        ' USBID
                    hh = LineInput(fileNO)      ' 日付

                    FileClose(fileNO)

                    If T1 = "一般壁量計算" Then
                        For Each ppt In System.Diagnostics.Process.GetProcesses
                            If ppt.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, hh)) < 1 Then
                                    PTypeChk = 2789100
                                    GoTo PrintT506
                                Else
                                    Me.Close()
                                    GoTo PrintT506

                                End If
                            End If
                        Next
                        PTypeChk = 1
PrintT506:

                    ElseIf T1 = "一般壁量計算Pro" Then
                        For Each ppt In System.Diagnostics.Process.GetProcesses
                            If ppt.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, hh)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo PrintT507
                                Else
                                    Me.Close()
                                    GoTo PrintT507

                                End If
                            End If
                        Next
                        PTypeChk = 1
PrintT507:

                    ElseIf T1 = "性能表示計算" Then
                        For Each ppt In System.Diagnostics.Process.GetProcesses
                            If ppt.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, hh)) < 1 Then
                                    PTypeChk = 3780268
                                    GoTo PrintT508
                                Else
                                    Me.Close()
                                    GoTo PrintT508

                                End If
                            End If
                        Next
                        PTypeChk = 1
PrintT508:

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

                Dim byteData() As Byte = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(byteData)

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
                Dim ToDayOpen1 As Microsoft.Win32.RegistryKey
                ToDayOpen1 = Microsoft.Win32.Registry.CurrentUser

                ToDayOpen1 = ToDayOpen1.OpenSubKey(abhKbPw)

                Time_PASSWORD1(2) = ""
                If ToDayOpen1 Is Nothing Then
                Else
                    W = ToDayOpen1.GetValue("ProNo01")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                    W = ToDayOpen1.GetValue("ProNo02")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = ToDayOpen1.GetValue("ProNo03")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = ToDayOpen1.GetValue("ProNo04")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)

                    Time_PASSWORD1(2) = ToDayOpen1.GetValue("ProNo08")
                    W = ToDayOpen1.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = ToDayOpen1.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If


                PTypeChk = 1
                If PASSWORD1 <> "" Then Call PasswordCHK39()
            End If

            ' As in the 1.4 branch, only the refreshed state can skip the watermark.
            If (PTypeChk = 3780268 Or PTypeChk = 1681963370) Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                GoTo PrintT1
            End If

            ' At this scale a single word is centred on x = 105 mm, five times, 50 mm apart
            ' vertically.
            SSS = 72
            FMat.Dispose()
            FMat = New System.Drawing.Font("ＭＳ ゴシック", SSS, System.Drawing.FontStyle.Bold)
            W = "体験版"
            sz = g.MeasureString(W, FMat, 5000, sf)
            X = (110 - 5) - CSng(sz.Width / 2)
            Y = PTop + 40 - CSng(sz.Height / 2)
            g.DrawString(W, FMat, Brushes.Silver, X, Y)

            Siyoban5 = W

            X = (110 - 5) - CSng(sz.Width / 2)
            Y = PTop + 90 - CSng(sz.Height / 2)
            g.DrawString(W, FMat, Brushes.Silver, X, Y)

            X = (110 - 5) - CSng(sz.Width / 2)
            Y = PTop + 140 - CSng(sz.Height / 2)
            g.DrawString(W, FMat, Brushes.Silver, X, Y)

            X = (110 - 5) - CSng(sz.Width / 2)
            Y = PTop + 190 - CSng(sz.Height / 2)
            g.DrawString(W, FMat, Brushes.Silver, X, Y)

            X = (110 - 5) - CSng(sz.Width / 2)
            Y = PTop + 240 - CSng(sz.Height / 2)
            g.DrawString(W, FMat, Brushes.Silver, X, Y)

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

            ' This state does not qualify at a scale other than 1.4, so no refresh is made and the
            ' watermark is drawn directly.
            SSS = 72
            FMat.Dispose()
            FMat = New System.Drawing.Font("ＭＳ ゴシック", SSS, System.Drawing.FontStyle.Bold)
            W = "体験版"
            sz = g.MeasureString(W, FMat, 5000, sf)
            X = (110 - 5) - CSng(sz.Width / 2)
            Y = PTop + 40 - CSng(sz.Height / 2)
            g.DrawString(W, FMat, Brushes.Silver, X, Y)

            X = (110 - 5) - CSng(sz.Width / 2)
            Y = PTop + 90 - CSng(sz.Height / 2)
            g.DrawString(W, FMat, Brushes.Silver, X, Y)

            X = (110 - 5) - CSng(sz.Width / 2)
            Y = PTop + 140 - CSng(sz.Height / 2)
            g.DrawString(W, FMat, Brushes.Silver, X, Y)

            Siyoban5 = W

            X = (110 - 5) - CSng(sz.Width / 2)
            Y = PTop + 190 - CSng(sz.Height / 2)
            g.DrawString(W, FMat, Brushes.Silver, X, Y)

            X = (110 - 5) - CSng(sz.Width / 2)
            Y = PTop + 240 - CSng(sz.Height / 2)
            g.DrawString(W, FMat, Brushes.Silver, X, Y)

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

' Both the watermark branches and the skip jumps arrive here, so page numbering runs in every
' case.
PrintT1:

        SSS = 10.5
        FMat.Dispose()
        FMat = New System.Drawing.Font(InsatuFont, SSS, System.Drawing.FontStyle.Regular)

        If Checkページ印刷.Checked = True Then
            ' INSATUNO chooses which PageKiroku entry may push the page number forward, and only
            ' when that entry is larger than the counter. For example, with INSATUNO 31,
            ' PageKiroku(1) = 5 and PrintMaisu = 3, the text is "- 5" and the counter ends at 6.
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu Then
                W = "- " & PageKiroku(1)
                PrintMaisu = PageKiroku(1)
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
                ' The + binds more tightly than &, so the number is added first. A PageKiroku(30)
                ' of 7 prints "- 8".
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 33 And Check性能平面図.Checked = True And PageKiroku(9) > 0 And PageKiroku(9) > PrintMaisu Then
                W = "- " & PageKiroku(9)
                PrintMaisu = PageKiroku(9)
            Else

                ' When there is no cover page, a start number offsets the counter. A start of 5
                ' with PrintMaisu 1 prints "- 5". Fix truncates the value, and a start of zero or
                ' less, or non-numeric text, adds no offset.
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
            ' The counter advances once for each numbered page, after any jump forward above.
            PrintMaisu = PrintMaisu + 1

            ' The bottom-centre form becomes "- 5 -". It is centred on PLeft+90 at scale 1, or
            ' PLeft+180 for any other scale, with its bottom edge at PTop+275.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                sz = g.MeasureString(W, FMat, 1000, sf)
                If HeimenBairitu = 1 Then
                    X = (90 + PLeft) - CSng(sz.Width / 2)
                Else
                    X = (180 + PLeft) - CSng(sz.Width / 2)
                End If

                Y = (275 + PTop) - CSng(sz.Height)
                g.DrawString(W, FMat, Brushes.Black, X, Y)
            Else

                ' The top-right form is right-aligned to PLeft+175 at scale 1, or PLeft+385
                ' otherwise, at the same height as the date line when the scale is not 1.4.
                sz = g.MeasureString(W, FMat, 1000, sf)
                If HeimenBairitu = 1 Then
                    X = (175 + PLeft) - CSng(sz.Width)
                Else
                    X = (385 + PLeft) - CSng(sz.Width)
                End If

                Y = (PTop - 10)

                g.DrawString(W, FMat, Brushes.Black, X, Y)
            End If
        End If


        FMat.Dispose()
        p.Dispose()
        Bc.Dispose()
        ' Exit Sub keeps execution from falling into the reset block a second time.
        Exit Sub
PrintT99:

        ' All ten fields and Siyoban5 are cleared here, so they only hold the watermark values if
        ' a watermark branch runs during this call.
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
        ' Returns to the start of the layout code after the reset.
        GoTo Siyoban99

    End Sub
  
End Class
