' Draws the header of one printed page onto a Graphics measured in millimetres, and on the same
' pass decides whether the page gets a large silver watermark. It first sets the margins PLeft and
' PTop from the printer offsets. It then prints a version/date line, Komoku(0), and optional
' qualification and name rows at heights that depend on HeimenBairitu. Next it sets the shared
' PTypeChk, either from ka5work.DAT plus a scan of running processes, or from assembled registry
' values passed to a PasswordCHK routine. When the resulting code fails the acceptance test, the
' watermark is drawn five times down the page and the PrintkakuninChk fields and Siyoban5 are
' filled. Finally it prints the page number and advances the shared PrintMaisu counter, so it must
' be called once per page, in print order.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Takes the page's Graphics and returns nothing; its results are the drawing plus writes to
    ''' form-level fields such as PLeft, PTop, W, PTypeChk, PrintMaisu, Time_PASSWORD1, USBID and
    ''' fileNO, which later pages and other routines in the class see.
    ''' </summary>
    Private Sub ヘッダー06作図(ByVal g As System.Drawing.Graphics)

        Dim pn As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim br As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim fontsize As Single = 9
        ' f is rebuilt several times below at different sizes. Each time, the previous font is
        ' disposed before the new one is created, and the last one is disposed at the end of the
        ' method.
        Dim f As New Font(InsatuFont, fontsize, FontStyle.Regular)
        Dim p As Process
        Dim TEMPA As String
        Dim TEMPDATE As Date
        Dim x As Single
        Dim y As Single
        Dim sz As SizeF
        ' A default StringFormat used only with MeasureString, so centring and right alignment can
        ' be worked out from the measured width and height.
        Dim sf As New StringFormat

        ' All ten PrintkakuninChk fields and Siyoban5 are cleared on every call, so after the call
        ' they are non-zero or non-empty only if this call drew the watermark.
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

        ' From here on every coordinate and every MeasureString result is in millimetres.
        g.PageUnit = GraphicsUnit.Millimeter

        ' The left margin absorbs a printer offset of up to 5 mm: PrOffsetX = 3 gives PLeft = 17,
        ' while anything above 5 falls back to a flat 15.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If

        ' The same rule applies at the top: PrOffsetY = 2 gives PTop = 13, and anything above 5
        ' gives 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        ' When the page number is centred at the bottom, the whole header is shifted 4 mm to the
        ' left.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If

        ' Val yields 0 for an empty or non-numeric DATEprint, so in that case the line carries
        ' only the version text; otherwise the date is placed in front of it.
        If Val(DATEprint) = 0 Then
            W = "/壁Check５ " & VERSION & "/"
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If
        ' The header rows are drawn at 8 pt, so the initial 9 pt font is disposed and replaced
        ' before any text is drawn.
        fontsize = 8
        f.Dispose()
        f = New Font(InsatuFont, fontsize, FontStyle.Regular)

        ' Header rows sit 3 mm apart. At HeimenBairitu = 1.4 the block starts at PTop - 5; for any
        ' other value it starts 5 mm higher, at PTop - 10, and every later row keeps that same 5
        ' mm difference.
        If HeimenBairitu = 1.4 Then
            g.DrawString(W, f, Brushes.Black, PLeft, PTop - 5)
        Else
            g.DrawString(W, f, Brushes.Black, PLeft, PTop - 10)
        End If


        ' Second row: Komoku(0), 3 mm below the version line.
        W = Komoku(0)
        If HeimenBairitu = 1.4 Then
            g.DrawString(W, f, Brushes.Black, PLeft, PTop - 2)
        Else
            g.DrawString(W, f, Brushes.Black, PLeft, PTop - 7)
        End If

        ' The qualification and name rows are printed only when SikakuNamePrint is 1, and each row
        ' is skipped when its Komoku entry is empty.
        If SikakuNamePrint = 1 Then

            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                If HeimenBairitu = 1.4 Then
                    g.DrawString(W, f, Brushes.Black, PLeft, PTop + 1)
                Else
                    g.DrawString(W, f, Brushes.Black, PLeft, PTop - 4)
                End If
            End If

            ' With Komoku(7) empty, the name moves up into the qualification's row so no gap is
            ' left; when both are present, the name sits 3 mm lower.
            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                If Komoku(7) <> "" Then
                    If HeimenBairitu = 1.4 Then
                        g.DrawString(W, f, Brushes.Black, PLeft, PTop + 4)
                    Else
                        g.DrawString(W, f, Brushes.Black, PLeft, PTop - 1)
                    End If
                Else
                    If HeimenBairitu = 1.4 Then
                        g.DrawString(W, f, Brushes.Black, PLeft, PTop + 1)
                    Else
                        g.DrawString(W, f, Brushes.Black, PLeft, PTop - 4)
                    End If
                End If
            End If
        End If

        '********************************************** 18.09.21
        If PTypeChk <> 1 Then
            ' Runs only while PTypeChk is not already 1. If any of the three helper executables is
            ' in the startup folder, the state comes from ka5work.DAT plus a running-process
            ' check; otherwise it comes from registry values passed to PasswordCHK27.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or _
               Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or _
               Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                ' If ka5work.DAT is absent, the else branch sets PTypeChk to 1.
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    ' The file must hold at least three lines in this order: a kind string, an ID
                    ' kept in the shared USBID, and a date parsed into TEMPDATE. Fewer lines or an
                    ' unparsable date raises an exception at these reads.
                    TEMPA = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    TEMPDATE = LineInput(fileNO)
                    FileClose(fileNO)
                    ' Each kind string is paired with one process name. The first running process
                    ' with that name decides the outcome, and GoTo skips the fallback assignment
                    ' of 1 after the loop.
                    If TEMPA = "一般壁量計算" Then
                        For Each p In Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk1" Then
                                ' The day difference between Datechk and the file date must be 0,
                                ' since its absolute value has to be under 1; a gap of one day or
                                ' more closes the form. Me.Close does not leave this method, so
                                ' the rest of the header is still drawn.
                                If Math.Abs(DateDiff("d", Datechk, TEMPDATE)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                GoTo ProcChkEnd1
                            End If
                        Next
                        ' Reached only when no process with the expected name is running.
                        PTypeChk = 1
ProcChkEnd1:
                    ElseIf TEMPA = "一般壁量計算Pro" Then
                        For Each p In Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, TEMPDATE)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo ProcChkEnd2
                            End If
                        Next
                        PTypeChk = 1
ProcChkEnd2:
                    ElseIf TEMPA = "性能表示計算" Then
                        For Each p In Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, TEMPDATE)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                GoTo ProcChkEnd3
                            End If
                        Next
                        PTypeChk = 1
ProcChkEnd3:
                    Else
                        ' A kind string that matches none of the three also ends with PTypeChk =
                        ' 1.
                        PTypeChk = 1
                    End If
                Else
                    '不足エラー時対応
                    PTypeChk = 1
                End If
            Else
                '不足エラー時対応
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                ' GetSetting returns the empty default when the value is absent, and the form is
                ' then closed. Execution still continues: FromBase64String of an empty string
                ' gives an empty array, PASSWORD1 stays empty, and PasswordCHK27 is not called.
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                ' The stored value is Base64 text; a value that is not valid Base64 makes
                ' Convert.FromBase64String throw a FormatException here.
                Dim pw1 As Byte() = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(pw1)
                '最終CHK時間
                Time_PASSWORD1(0) = ""
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                ' Each of the four settings contributes its middle two characters only when it is
                ' exactly four characters long, so "X34Y" adds "34". A missing or wrongly sized
                ' piece is skipped, which can leave Time_PASSWORD1(0) shorter than eight
                ' characters.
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

                'プロダクトNO及び日付確認
                Time_PASSWORD1(3) = ""
                Dim objReg_Kakunin As Microsoft.Win32.RegistryKey
                'サブキー（下位のキー）を開く
                objReg_Kakunin = Microsoft.Win32.Registry.CurrentUser
                ' OpenSubKey returns Nothing when the key does not exist, and in that case
                ' Time_PASSWORD1(2) and Time_PASSWORD1(3) stay empty.
                objReg_Kakunin = objReg_Kakunin.OpenSubKey(abhKbPw)

                Time_PASSWORD1(2) = ""
                'NULL チェック
                If objReg_Kakunin Is Nothing Then
                Else
                    ' The same four-character, middle-two rule builds Time_PASSWORD1(3) from
                    ' ProNo01 to ProNo04.
                    W = objReg_Kakunin.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = objReg_Kakunin.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = objReg_Kakunin.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = objReg_Kakunin.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If

                    ' Time_PASSWORD1(2) becomes ProNo08, ProNo09 and ProNo10 joined by hyphens, so
                    ' values A, B and C give "A-B-C". Missing values leave empty parts between the
                    ' hyphens.
                    Time_PASSWORD1(2) = objReg_Kakunin.GetValue("ProNo08")

                    W = objReg_Kakunin.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                    W = objReg_Kakunin.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' PTypeChk is reset to 1 just before the call, so on this path any other value
                ' afterwards is set by PasswordCHK27.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK27()
                End If
            End If
        End If
        '*******************************************
        If HeimenBairitu = 1.4 Then
            '*********************************************** 18.10.17
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or _
                ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) _
                And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                '製品版対応
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or _
                   Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or _
                   Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                    ' At HeimenBairitu = 1.4 the acceptance test passes for two codes outright,
                    ' and for four others only when TaiSinTokyu and TaiHuTokyu are both 1. On a
                    ' pass, the check above is repeated, ending in PasswordCHK28, and the test is
                    ' applied again; on a first failure, the two-column watermark further down is
                    ' drawn instead.
                    If Dir(TempPath & "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        TEMPA = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        TEMPDATE = LineInput(fileNO)
                        FileClose(fileNO)
                        If TEMPA = "一般壁量計算" Then
                            For Each p In Process.GetProcesses
                                If p.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, TEMPDATE)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo ProcChkEnd4
                                End If
                            Next
                            ' As before, no matching running process leaves PTypeChk at 1, which
                            ' fails the second test and leads to the watermark.
                            PTypeChk = 1
ProcChkEnd4:
                        ElseIf TEMPA = "一般壁量計算Pro" Then
                            For Each p In Process.GetProcesses
                                If p.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, TEMPDATE)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo ProcChkEnd5
                                End If
                            Next
                            PTypeChk = 1
ProcChkEnd5:
                        ElseIf TEMPA = "性能表示計算" Then
                            For Each p In Process.GetProcesses
                                If p.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, TEMPDATE)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo ProcChkEnd6
                                End If
                            Next
                            PTypeChk = 1
ProcChkEnd6:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        '不足エラー時対応
                        PTypeChk = 1
                    End If
                Else
                    '不足エラー時対応
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        ' Same as the earlier registry path: an empty setting closes the form, but
                        ' execution continues into the decoding below.
                        Me.Close()
                    End If
                    Dim pw1 As Byte() = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(pw1)
                    '最終CHK時間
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

                    'プロダクトNO及び日付確認
                    Time_PASSWORD1(3) = ""
                    Dim objReg_Kakunin As Microsoft.Win32.RegistryKey
                    'サブキー（下位のキー）を開く
                    objReg_Kakunin = Microsoft.Win32.Registry.CurrentUser
                    objReg_Kakunin = objReg_Kakunin.OpenSubKey(abhKbPw)

                    Time_PASSWORD1(2) = ""
                    'NULL チェック
                    If objReg_Kakunin Is Nothing Then
                    Else
                        W = objReg_Kakunin.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = objReg_Kakunin.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = objReg_Kakunin.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = objReg_Kakunin.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If

                        Time_PASSWORD1(2) = objReg_Kakunin.GetValue("ProNo08")

                        W = objReg_Kakunin.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                        W = objReg_Kakunin.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If
                    ' Reset to 1 so that only PasswordCHK28 can set a passing value on this path.
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK28()
                    End If
                End If

                ' Second application of the acceptance test, now using the freshly computed
                ' PTypeChk. A code from the file branch or from PasswordCHK28 that fails the test
                ' leads to the watermark.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or _
                    ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) _
                    And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                    '製品版対応
                Else
                    ' Watermark: 72 pt bold silver text, centred horizontally on x = 105 mm by
                    ' subtracting half its measured width. The 5000 mm layout width keeps
                    ' MeasureString from wrapping it.
                    fontsize = 72
                    f.Dispose()
                    f = New Font("ＭＳ ゴシック", fontsize, FontStyle.Bold)
                    W = "体験版"
                    sz = g.MeasureString(W, f, 5000, sf)
                    x = 105.0F - sz.Width / 2.0F

                    ' Five copies are drawn 50 mm apart, from PTop + 40 to PTop + 240, each
                    ' centred vertically on its line by subtracting half the text height. With
                    ' PTop = 15 the centres fall at 55, 105, 155, 205 and 255 mm.
                    y = PTop + 40 - sz.Height / 2.0F
                    g.DrawString(W, f, Brushes.Silver, x, y)

                    y = PTop + 90 - sz.Height / 2.0F
                    g.DrawString(W, f, Brushes.Silver, x, y)
                    ' Siyoban5 holds the watermark text; because it was cleared at the start, it
                    ' is non-empty only on pages that received the watermark.
                    Siyoban5 = W

                    y = PTop + 140 - sz.Height / 2.0F
                    g.DrawString(W, f, Brushes.Silver, x, y)

                    y = PTop + 190 - sz.Height / 2.0F
                    g.DrawString(W, f, Brushes.Silver, x, y)

                    y = PTop + 240 - sz.Height / 2.0F
                    g.DrawString(W, f, Brushes.Silver, x, y)
                    ' Every watermark branch in this method writes this same set of fixed values
                    ' to all ten PrintkakuninChk fields.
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
                ' Reached when the first test fails at HeimenBairitu = 1.4. The text is doubled
                ' with full-width spaces and centred on x = 205 mm instead of 105 mm, and no
                ' second check is made.
                fontsize = 72
                f.Dispose()
                f = New Font("ＭＳ ゴシック", fontsize, FontStyle.Bold)
                W = "体験版　　　体験版"
                sz = g.MeasureString(W, f, 5000, sf)
                x = 205.0F - sz.Width / 2.0F

                y = PTop + 40 - sz.Height / 2.0F
                g.DrawString(W, f, Brushes.Silver, x, y)

                y = PTop + 90 - sz.Height / 2.0F
                g.DrawString(W, f, Brushes.Silver, x, y)

                y = PTop + 140 - sz.Height / 2.0F
                g.DrawString(W, f, Brushes.Silver, x, y)

                y = PTop + 190 - sz.Height / 2.0F
                g.DrawString(W, f, Brushes.Silver, x, y)
                ' In this branch Siyoban5 receives the doubled text.
                Siyoban5 = W

                y = PTop + 240 - sz.Height / 2.0F
                g.DrawString(W, f, Brushes.Silver, x, y)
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
            '*********************************************** 18.10.17
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or _
                ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) _
                And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                '製品版対応
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or _
                   Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or _
                   Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                    ' For any HeimenBairitu other than 1.4, the same sequence runs with
                    ' PasswordCHK29, and both failure paths draw the single text centred on 105
                    ' mm.
                    If Dir(TempPath & "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        TEMPA = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        TEMPDATE = LineInput(fileNO)
                        FileClose(fileNO)
                        If TEMPA = "一般壁量計算" Then
                            For Each p In Process.GetProcesses
                                If p.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, TEMPDATE)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo ProcChkEnd7
                                End If
                            Next
                            PTypeChk = 1
ProcChkEnd7:
                        ElseIf TEMPA = "一般壁量計算Pro" Then
                            For Each p In Process.GetProcesses
                                If p.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, TEMPDATE)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo ProcChkEnd8
                                End If
                            Next
                            PTypeChk = 1
ProcChkEnd8:
                        ElseIf TEMPA = "性能表示計算" Then
                            For Each p In Process.GetProcesses
                                If p.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, TEMPDATE)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo ProcChkEnd9
                                End If
                            Next
                            PTypeChk = 1
ProcChkEnd9:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        '不足エラー時対応
                        PTypeChk = 1
                    End If
                Else
                    '不足エラー時対応
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        ' An empty setting closes the form here as well, while drawing continues.
                        Me.Close()
                    End If
                    Dim pw1 As Byte() = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(pw1)
                    '最終CHK時間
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

                    'プロダクトNO及び日付確認
                    Time_PASSWORD1(3) = ""
                    Dim objReg_Kakunin As Microsoft.Win32.RegistryKey
                    'サブキー（下位のキー）を開く
                    objReg_Kakunin = Microsoft.Win32.Registry.CurrentUser
                    objReg_Kakunin = objReg_Kakunin.OpenSubKey(abhKbPw)

                    Time_PASSWORD1(2) = ""
                    'NULL チェック
                    If objReg_Kakunin Is Nothing Then
                    Else
                        W = objReg_Kakunin.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = objReg_Kakunin.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = objReg_Kakunin.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = objReg_Kakunin.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If

                        Time_PASSWORD1(2) = objReg_Kakunin.GetValue("ProNo08")

                        W = objReg_Kakunin.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                        W = objReg_Kakunin.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If
                    ' Reset to 1 so that only PasswordCHK29 can set a passing value on this path.
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK29()
                    End If
                End If

                ' Re-test after the refresh; passing codes leave the page without a watermark.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or _
                    ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) _
                    And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                    '製品版対応
                Else
                    ' Same five-row layout as the 1.4 failure case: centre 105 mm, rows at PTop +
                    ' 40 to PTop + 240.
                    fontsize = 72
                    f.Dispose()
                    f = New Font("ＭＳ ゴシック", fontsize, FontStyle.Bold)
                    W = "体験版"
                    sz = g.MeasureString(W, f, 5000, sf)
                    x = 105.0F - sz.Width / 2.0F

                    y = PTop + 40 - sz.Height / 2.0F
                    g.DrawString(W, f, Brushes.Silver, x, y)
                    Siyoban5 = W

                    y = PTop + 90 - sz.Height / 2.0F
                    g.DrawString(W, f, Brushes.Silver, x, y)

                    y = PTop + 140 - sz.Height / 2.0F
                    g.DrawString(W, f, Brushes.Silver, x, y)

                    y = PTop + 190 - sz.Height / 2.0F
                    g.DrawString(W, f, Brushes.Silver, x, y)

                    y = PTop + 240 - sz.Height / 2.0F
                    g.DrawString(W, f, Brushes.Silver, x, y)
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
                ' Failing the first test for a HeimenBairitu other than 1.4 draws the single text
                ' directly, with no refresh.
                fontsize = 72
                f.Dispose()
                f = New Font("ＭＳ ゴシック", fontsize, FontStyle.Bold)
                W = "体験版"
                sz = g.MeasureString(W, f, 5000, sf)
                x = 105.0F - sz.Width / 2.0F

                y = PTop + 40 - sz.Height / 2.0F
                g.DrawString(W, f, Brushes.Silver, x, y)

                y = PTop + 90 - sz.Height / 2.0F
                g.DrawString(W, f, Brushes.Silver, x, y)

                y = PTop + 140 - sz.Height / 2.0F
                g.DrawString(W, f, Brushes.Silver, x, y)
                Siyoban5 = W

                y = PTop + 190 - sz.Height / 2.0F
                g.DrawString(W, f, Brushes.Silver, x, y)

                y = PTop + 240 - sz.Height / 2.0F
                g.DrawString(W, f, Brushes.Silver, x, y)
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

        ' Page numbers use a 10.5 pt font.
        fontsize = 10.5
        f.Dispose()
        f = New Font(InsatuFont, fontsize, FontStyle.Regular)

        ' The number is chosen in priority order. The first three cases jump ahead to a page
        ' recorded in PageKiroku, but only when that page is ahead of the running counter
        ' PrintMaisu, and they move the counter to it.
        If Checkページ印刷.Checked = True Then
            If INSATUNO = 31 And Check平面図.Checked = True And _
                PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu Then
                ' For example, with INSATUNO = 31, PrintMaisu = 3 and PageKiroku(1) = 5, the page
                ' shows "- 5" and PrintMaisu becomes 5, then 6 after the increment below.
                W = "- " & PageKiroku(1)
                PrintMaisu = PageKiroku(1)
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And _
                        Check平面図金物.Checked = True And _
                        (PageKiroku(30) + 1) > 0 And (PageKiroku(30) + 1) > PrintMaisu Then
                ' The two INSATUNO = 32 cases differ only in Check金物一覧表, so either state of that
                ' box leads to PageKiroku(30) + 1.
                W = "- " & (PageKiroku(30) + 1)
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And _
                        Check平面図金物.Checked = True And _
                        (PageKiroku(30) + 1) > 0 And (PageKiroku(30) + 1) > PrintMaisu Then
                W = "- " & (PageKiroku(30) + 1)
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 33 And Check性能平面図.Checked = True And _
                PageKiroku(9) > 0 And PageKiroku(9) > PrintMaisu Then
                ' INSATUNO = 33 takes its page from PageKiroku(9) under the same ahead-of-counter
                ' rule.
                W = "- " & PageKiroku(9)
                PrintMaisu = PageKiroku(9)
            ElseIf Check表紙.Checked = True Then
                ' With the cover option checked, the counter is printed as it is and the start
                ' number is ignored.
                W = "- " & PrintMaisu
            Else
                ' Otherwise the start number offsets the counter: PrintMaisu = 3 with a start of
                ' 10 prints "- 12". An empty, non-numeric, zero or negative start prints the
                ' counter unchanged, and Fix drops any fraction.
                If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                    W = "- " & PrintMaisu
                Else
                    W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
                End If
            End If
            ' The counter advances once per drawn page, after any jump above.
            PrintMaisu = PrintMaisu + 1
            ' Centred footer: the number gets a closing " -" and is centred on PLeft + 90, or on
            ' PLeft + 180 whenever HeimenBairitu is not exactly 1 (1.4 included). Its bottom edge
            ' sits at PTop + 275.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                sz = g.MeasureString(W, f, 1000, sf)
                If HeimenBairitu = 1 Then
                    x = PLeft + 90 - sz.Width / 2
                Else
                    x = PLeft + 180 - sz.Width / 2
                End If
                y = PTop + 275 - sz.Height
                g.DrawString(W, f, Brushes.Black, x, y)
            Else
                ' Otherwise the number is right-aligned, ending at PLeft + 175, or at PLeft + 385
                ' when HeimenBairitu is not 1, with its top at PTop - 10.
                sz = g.MeasureString(W, f, 1000, sf)
                If HeimenBairitu = 1 Then
                    x = PLeft + 175 - sz.Width
                Else
                    x = PLeft + 385 - sz.Width
                End If
                y = PTop - 10
                g.DrawString(W, f, Brushes.Black, x, y)
            End If
        End If
        ' Releases the last font and the pen and brush created at the start. The shared Brushes
        ' used for drawing are not disposed.
        f.Dispose()
        pn.Dispose()
        br.Dispose()
    End Sub

End Class
