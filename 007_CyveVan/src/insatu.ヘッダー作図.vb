' Draws the header of one printed page onto a GDI+ Graphics in millimetre units: a date and
' version line, the first item text, optional qualification and name lines, and finally a page
' number. Between the header and the page number it works out a state value in the shared field
' PTypeChk, either from a work file plus a matching running helper process or from a
' Base64-decoded registry setting passed on to PasswordCHK10, PasswordCHK11 or PasswordCHK12. When
' the state is not in the accepted set, a silver 72-point "体験版" mark is stamped five times down
' the page and the shared PrintkakuninChk0–9 fields and Siyoban5 are filled in. PrintMaisu is a
' running page counter advanced once per call, so the method is meant to be called once per page,
' in page order.
Imports Microsoft.Win32
Imports System.Text

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Called with the page's Graphics. It switches that Graphics to millimetres and reads and
    ''' writes many class-level fields, so later pages see the margins, state value and page counter
    ''' left by this call.
    ''' </summary>
    Private Sub ヘッダー作図(ByVal g As Graphics)
        Dim pn As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim br As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim sngFontsize15 As Single = 9.0
        Dim MJ As Font = New Drawing.Font(InsatuFont, sngFontsize15, FontStyle.Regular) '明朝
        Dim Printkey1 As String       '印刷右上
        Dim DTP As Date
        Dim Wprocess As Process
        Dim SizeF As SizeF
        Dim PO_X As Single
        Dim PO_Y As Single
        ' Default StringFormat, used only to measure text for centring and right alignment.
        Dim sf As New StringFormat

        ' Every call starts with all ten check fields at zero and Siyoban5 empty. Only the
        ' watermark branches set them again, so a page drawn without the mark never keeps values
        ' from an earlier marked page.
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

        ' From here on every coordinate and size passed to DrawString and MeasureString is in
        ' millimetres.
        g.PageUnit = GraphicsUnit.Millimeter
        ' Left margin from the printer's hard offset. An offset of 5 or less is subtracted from
        ' 20, so offset 4 gives PLeft 16 and offset 0 gives 20. Any larger offset gives a fixed
        ' 15.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        ' Top margin follows the same rule with base 15 and fallback 10. For example, offset 3
        ' gives PTop 12 and offset 8 gives 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        ' With centred-bottom page numbers at scale 1, every PLeft-based x below moves 4 mm left.
        ' The watermark uses fixed x centres and does not move.
        If Check頁印刷中央下.Checked = True And HeimenBairitu = 1 Then
            PLeft = PLeft - 4
        End If

        ' Val returns 0 for empty text or text that does not begin with a number, and in that case
        ' the date prefix is left out of the first header line.
        If Val(DATEprint) = 0 Then
            W = "/壁Check５ " & VERSION & "/"
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/"

        End If
        ' The header uses 8 pt. The old Font is disposed before it is replaced so its GDI handle
        ' is released. The same pattern is used at each later font change.
        sngFontsize15 = 8.0
        MJ.Dispose()
        MJ = New Drawing.Font(InsatuFont, sngFontsize15, FontStyle.Regular) '明朝
        PO_X = PLeft
        ' Scale 1.4 puts the header block 5 mm higher relative to PTop than other scales do. Lines
        ' are 3 mm apart, so PTop 15 gives y = 10, 13, 16, 19 at 1.4 and y = 5, 8, 11, 14
        ' otherwise.
        If HeimenBairitu = 1.4 Then
            PO_Y = PTop - 5
        Else
            PO_Y = PTop - 10
        End If
        g.DrawString(W, MJ, Brushes.Black, PO_X, PO_Y) '文字数による移動

        ' Second header line, at the y just below the date and version line.
        W = Komoku(0)
        PO_X = PLeft
        If HeimenBairitu = 1.4 Then
            PO_Y = PTop - 2
        Else
            PO_Y = PTop - 7
        End If
        g.DrawString(W, MJ, Brushes.Black, PO_X, PO_Y) '文字数による移動

        '資格有
        If SikakuNamePrint = 1 Then
            ' The qualification line is drawn only when Komoku(7) is non-empty.
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                PO_X = PLeft
                If HeimenBairitu = 1.4 Then
                    PO_Y = PTop + 1
                Else
                    PO_Y = PTop - 4
                End If
                g.DrawString(W, MJ, Brushes.Black, PO_X, PO_Y) '文字数による移動
            End If
            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                ' Without a qualification, the name takes the qualification's slot (PTop + 1 or
                ' PTop - 4), so no blank line is left between the header lines.
                If Komoku(7) <> "" Then
                    If HeimenBairitu = 1.4 Then
                        PO_Y = PTop + 4
                    Else
                        PO_Y = PTop - 1
                    End If
                Else
                    If HeimenBairitu = 1.4 Then
                        PO_Y = PTop + 1
                    Else
                        PO_Y = PTop - 4
                    End If
                End If
                PO_X = PLeft
                g.DrawString(W, MJ, Brushes.Black, PO_X, PO_Y) '文字数による移動
            End If
        End If

        ' The first state check runs only when PTypeChk is not already 1. Both of its paths set
        ' the value to 1 or to one of the listed values, and on the registry path the called
        ' method may change it afterwards.
        If PTypeChk <> 1 Then

            ' If any of the three helper executables sits next to the application, the state comes
            ' from the work file and running processes. Otherwise it comes from the registry
            ' branch further down.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or
               Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or
               Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then

                ' A missing work file sets the state straight to 1.
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                    FileNO = FreeFile()
                    ' The work file is read as three lines: a key text, the USBID stored in the
                    ' shared field, and a date. A third line that cannot be converted to Date, or
                    ' a file with fewer lines, raises an exception out of this method.
                    FileOpen(FileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    Printkey1 = LineInput(FileNO)
                    USBID = LineInput(FileNO)
                    DTP = LineInput(FileNO)
                    FileClose(FileNO)

                    ' The key text decides which helper process name must be running and which
                    ' state value it earns. Text that matches none of the three cases gives state
                    ' 1.
                    If Printkey1 = "一般壁量計算" Then
                        ' The process list is scanned until the first process with the required
                        ' name. If none is found the loop ends and the state becomes 1.
                        For Each Wprocess In Process.GetProcesses()

                            If Wprocess.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries, so the
                                ' condition holds only when Datechk and the file date fall on the
                                ' same day. A file date one day later gives 1 and leads to Close.
                                ' Close returns, and this method still goes on to the label below.
                                If Math.Abs(DateDiff("d", Datechk, DTP)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Call Close()
                                End If
                                GoTo PXECUTE1

                            End If
                        Next
                        PTypeChk = 1
                    Else
                        If Printkey1 = "一般壁量計算Pro" Then
                            For Each Wprocess In Process.GetProcesses()

                                If Wprocess.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, DTP)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Call Close()
                                    End If
                                    GoTo PXECUTE2

                                End If
                            Next
                            PTypeChk = 1
                        Else
                            If Printkey1 = "性能表示計算" Then
                                For Each Wprocess In Process.GetProcesses()

                                    If Wprocess.ProcessName = "Ka5HspCk2" Then
                                        If Math.Abs(DateDiff("d", Datechk, DTP)) < 1 Then
                                            PTypeChk = 3780268
                                        Else
                                            Call Close()
                                        End If
                                        GoTo PXECUTE3

                                    End If
                                Next
                                PTypeChk = 1
                            Else
                                PTypeChk = 1
                            End If

                        End If

                    End If
' All three labels mark the same point. Each GoTo lands here after a process was found, skipping
' the state-1 assignment that follows its loop.
PXECUTE1:
PXECUTE2:
PXECUTE3:
                Else
                    PTypeChk = 1
                End If
            Else
                ' キーチェック

                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                ' An empty setting calls Close, but execution continues.
                ' Convert.FromBase64String("") returns an empty array, so PASSWORD1 stays empty
                ' and the check method below is not called. Non-Base64 text raises a
                ' FormatException.
                If PASSWORD1 = "" Then
                    Call Close()
                End If
                Dim abN As Byte() = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = Encoding.UTF8.GetString(abN)

                '管理プロダクトキー開始頁Str
                Time_PASSWORD1(0) = ""
                ' Time_PASSWORD1(0) is built from four settings. Only values exactly 4 characters
                ' long count, and each adds its 2nd and 3rd characters (Mid is 1-based), so "wxyz"
                ' adds "xy". Four valid values give 8 characters, and any other length is skipped.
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
                Dim objreg As RegistryKey
                objreg = Registry.CurrentUser
                ' The subkey named by abhKbPw is opened under HKEY_CURRENT_USER. If it does not
                ' exist, OpenSubKey returns Nothing and Time_PASSWORD1(2) and (3) stay empty.
                objreg = objreg.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If objreg Is Nothing Then
                Else
                    ' A missing value comes back as Nothing, which has length 0 and is skipped.
                    ' ProNo01–04 are joined into Time_PASSWORD1(3) with the same 2-character rule
                    ' as the Ktsc settings.
                    W = objreg.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = objreg.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = objreg.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = objreg.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens, so "A",
                    ' "B", "C" gives "A-B-C". A missing middle value gives "A--C".
                    Time_PASSWORD1(2) = objreg.GetValue("ProNo08")
                    W = objreg.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = objreg.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                '管理プロダクトキー開始頁End
                PTypeChk = 1

                ' The state was just set to 1, so 1 is the result unless PasswordCHK10 changes
                ' PTypeChk.
                If PASSWORD1 <> "" Then
                    '管理プロダクトキー開始頁str
                    Call PasswordCHK10()
                End If

            End If
        End If

        ' At scale 1.4 an accepted state is checked again for this page, and any other state draws
        ' the wide two-word mark. The accepted set is 3780268 or 1681963370 on its own, or one of
        ' the other four values only when TaiSinTokyu and TaiHuTokyu are both 1. For example,
        ' 2789100 with TaiSinTokyu 2 is not accepted.
        If HeimenBairitu = 1.4 Then
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then

                If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or
                   Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or
                   Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then

                    ' The same work-file procedure as the first check, run again so the state is
                    ' worked out fresh on every page at this scale.
                    If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                        FileNO = FreeFile()
                        FileOpen(FileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        Printkey1 = LineInput(FileNO)
                        USBID = LineInput(FileNO)
                        DTP = LineInput(FileNO)
                        FileClose(FileNO)

                        If Printkey1 = "一般壁量計算" Then
                            For Each Wprocess In Process.GetProcesses()

                                If Wprocess.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, DTP)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        Call Close()
                                    End If
                                    GoTo PEXECUTE1

                                End If
                            Next
                            PTypeChk = 1
                        Else
                            If Printkey1 = "一般壁量計算Pro" Then
                                For Each Wprocess In Process.GetProcesses()

                                    If Wprocess.ProcessName = "Ka5HspCk3" Then
                                        If Math.Abs(DateDiff("d", Datechk, DTP)) < 1 Then
                                            PTypeChk = 2789200
                                        Else
                                            Call Close()
                                        End If
                                        GoTo PEXECUTE2

                                    End If
                                Next
                                PTypeChk = 1
                            Else
                                If Printkey1 = "性能表示計算" Then
                                    For Each Wprocess In Process.GetProcesses()

                                        If Wprocess.ProcessName = "Ka5HspCk2" Then
                                            If Math.Abs(DateDiff("d", Datechk, DTP)) < 1 Then
                                                PTypeChk = 3780268
                                            Else
                                                Call Close()
                                            End If
                                            GoTo PEXECUTE3

                                        End If
                                    Next
                                    PTypeChk = 1
                                Else
                                    PTypeChk = 1
                                End If

                            End If

                        End If
' Landing point for the three jumps of the second work-file check.
PEXECUTE1:
PEXECUTE2:
PEXECUTE3:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' キーチェック

                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    ' The same registry procedure as the first check. Here the decoded value goes
                    ' to PasswordCHK11 instead.
                    If PASSWORD1 = "" Then
                        Call Close()
                    End If
                    Dim abO As Byte() = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = Encoding.UTF8.GetString(abO)

                    '管理プロダクトキー開始頁Str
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
                    Dim objreg As RegistryKey
                    objreg = Registry.CurrentUser
                    objreg = objreg.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If objreg Is Nothing Then
                    Else
                        W = objreg.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = objreg.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = objreg.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = objreg.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = objreg.GetValue("ProNo08")
                        W = objreg.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = objreg.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If
                    '管理プロダクトキー開始頁End
                    PTypeChk = 1

                    ' As in the first check, the state is 1 unless PasswordCHK11 changes it.
                    If PASSWORD1 <> "" Then
                        '管理プロダクトキー開始頁str
                        Call PasswordCHK11()
                    End If
                End If

                ' The recomputed state is tested again. An accepted state jumps to the common
                ' page-number code, skipping the mark and leaving the check fields at zero.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                    'キーチェック４
                    GoTo KEYCHK6END

                Else
                    'キーチェック５
                    sngFontsize15 = 72   'Font.Sizeは単精度型（JavaのFloat）
                    MJ.Dispose()
                    MJ = New Drawing.Font("ＭＳ ゴシック", sngFontsize15, FontStyle.Bold)
                    W = "体験版"
                    ' A layout width of 5000 mm keeps the 72 pt text on one line. The measured
                    ' size centres each copy horizontally on x = 105 mm and vertically on its
                    ' target y.
                    SizeF = g.MeasureString(W, MJ, 5000, sf)
                    PO_X = 105 - SizeF.Width / 2
                    ' Copies are centred at PTop + 40, 90, 140, 190 and 240, 50 mm apart. PTop 12
                    ' gives centres at 52, 102, 152, 202 and 252 mm.
                    PO_Y = PTop + 40 - SizeF.Height / 2
                    g.DrawString(W, MJ, Brushes.Silver, PO_X, PO_Y)
                    PO_X = 105 - SizeF.Width / 2
                    PO_Y = PTop + 90 - SizeF.Height / 2
                    g.DrawString(W, MJ, Brushes.Silver, PO_X, PO_Y)
                    ' Siyoban5 records the mark text. Where it is set among the DrawString calls
                    ' does not change what is drawn.
                    Siyoban5 = W
                    PO_X = 105 - SizeF.Width / 2
                    PO_Y = PTop + 140 - SizeF.Height / 2
                    g.DrawString(W, MJ, Brushes.Silver, PO_X, PO_Y)
                    PO_X = 105 - SizeF.Width / 2
                    PO_Y = PTop + 190 - SizeF.Height / 2
                    g.DrawString(W, MJ, Brushes.Silver, PO_X, PO_Y)
                    PO_X = 105 - SizeF.Width / 2
                    PO_Y = PTop + 240 - SizeF.Height / 2
                    g.DrawString(W, MJ, Brushes.Silver, PO_X, PO_Y)
                    ' Each of the ten check fields gets a fixed nonzero value whenever the mark is
                    ' drawn. The order of the assignments has no effect.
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
                ' A state that is not accepted at scale 1.4 gets the two-word text centred on x =
                ' 205 mm instead of 105. It is not checked again first.
                sngFontsize15 = 72   'Font.Sizeは単精度型（JavaのFloat）
                MJ.Dispose()
                MJ = New Drawing.Font("ＭＳ ゴシック", sngFontsize15, FontStyle.Bold)
                W = "体験版　　　体験版"
                SizeF = g.MeasureString(W, MJ, 5000, sf)
                PO_X = 205 - SizeF.Width / 2
                PO_Y = PTop + 40 - SizeF.Height / 2
                g.DrawString(W, MJ, Brushes.Silver, PO_X, PO_Y)
                PO_X = 205 - SizeF.Width / 2
                PO_Y = PTop + 90 - SizeF.Height / 2
                g.DrawString(W, MJ, Brushes.Silver, PO_X, PO_Y)
                PO_X = 205 - SizeF.Width / 2
                PO_Y = PTop + 140 - SizeF.Height / 2
                g.DrawString(W, MJ, Brushes.Silver, PO_X, PO_Y)
                PO_X = 205 - SizeF.Width / 2
                PO_Y = PTop + 190 - SizeF.Height / 2
                g.DrawString(W, MJ, Brushes.Silver, PO_X, PO_Y)
                ' As in the other mark branches, Siyoban5 holds the exact text drawn, here the
                ' two-word form.
                Siyoban5 = W
                PO_X = 205 - SizeF.Width / 2
                PO_Y = PTop + 240 - SizeF.Height / 2
                g.DrawString(W, MJ, Brushes.Silver, PO_X, PO_Y)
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

            ' At scales other than 1.4, an accepted state is checked again with the same work-file
            ' or registry procedure. The registry path hands off to PasswordCHK12.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or
               Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or
               Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then

                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                    FileNO = FreeFile()
                    FileOpen(FileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    Printkey1 = LineInput(FileNO)
                    USBID = LineInput(FileNO)
                    DTP = LineInput(FileNO)
                    FileClose(FileNO)

                    If Printkey1 = "一般壁量計算" Then
                        For Each Wprocess In Process.GetProcesses()

                            If Wprocess.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, DTP)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Call Close()
                                End If
                                GoTo P10_EXECUTE4

                            End If
                        Next
                        PTypeChk = 1
                    Else
                        If Printkey1 = "一般壁量計算Pro" Then
                            For Each Wprocess In Process.GetProcesses()

                                If Wprocess.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, DTP)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Call Close()
                                    End If
                                    GoTo P10_EXECUTE5

                                End If
                            Next
                            PTypeChk = 1
                        Else
                            If Printkey1 = "性能表示計算" Then
                                For Each Wprocess In Process.GetProcesses()

                                    If Wprocess.ProcessName = "Ka5HspCk2" Then
                                        If Math.Abs(DateDiff("d", Datechk, DTP)) < 1 Then
                                            PTypeChk = 3780268
                                        Else
                                            Call Close()
                                        End If
                                        GoTo P10_EXECUTE6

                                    End If
                                Next
                                PTypeChk = 1
                            Else
                                PTypeChk = 1
                            End If

                        End If

                    End If
' Landing point for the three jumps of this branch's work-file check.
P10_EXECUTE4:
P10_EXECUTE5:
P10_EXECUTE6:
                Else
                    PTypeChk = 1
                End If
            Else
                ' キーチェック

                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                ' An empty setting again leads to Close with execution continuing, and an empty
                ' decode skips PasswordCHK12.
                If PASSWORD1 = "" Then
                    Call Close()
                End If
                Dim abP As Byte() = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = Encoding.UTF8.GetString(abP)

                '管理プロダクトキー開始頁Str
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
                Dim objreg As RegistryKey
                objreg = Registry.CurrentUser
                objreg = objreg.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If objreg Is Nothing Then
                Else
                    W = objreg.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = objreg.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = objreg.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = objreg.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    Time_PASSWORD1(2) = objreg.GetValue("ProNo08")
                    W = objreg.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = objreg.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                '管理プロダクトキー開始頁End
                PTypeChk = 1

                ' PasswordCHK12 is the only way this branch can move the state away from 1.
                If PASSWORD1 <> "" Then
                    '管理プロダクトキー開始頁str
                    Call PasswordCHK12()
                End If
            End If

            ' An accepted result skips the mark. Anything else draws the single-word mark at the
            ' 105 mm centre, exactly as at scale 1.4.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                'キーチェック９
                GoTo KEYCHK7END

            Else

                'キーチェック１０
                sngFontsize15 = 72   'Font.Sizeは単精度型（JavaのFloat）
                MJ.Dispose()
                MJ = New Drawing.Font("ＭＳ ゴシック", sngFontsize15, FontStyle.Bold)
                W = "体験版"
                SizeF = g.MeasureString(W, MJ, 5000, sf)
                PO_X = 105 - SizeF.Width / 2
                PO_Y = PTop + 40 - SizeF.Height / 2
                g.DrawString(W, MJ, Brushes.Silver, PO_X, PO_Y)
                Siyoban5 = W
                PO_X = 105 - SizeF.Width / 2
                PO_Y = PTop + 90 - SizeF.Height / 2
                g.DrawString(W, MJ, Brushes.Silver, PO_X, PO_Y)
                PO_X = 105 - SizeF.Width / 2
                PO_Y = PTop + 140 - SizeF.Height / 2
                g.DrawString(W, MJ, Brushes.Silver, PO_X, PO_Y)
                PO_X = 105 - SizeF.Width / 2
                PO_Y = PTop + 190 - SizeF.Height / 2
                g.DrawString(W, MJ, Brushes.Silver, PO_X, PO_Y)
                PO_X = 105 - SizeF.Width / 2
                PO_Y = PTop + 240 - SizeF.Height / 2
                g.DrawString(W, MJ, Brushes.Silver, PO_X, PO_Y)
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
            ' A state that was not accepted to begin with, at a scale other than 1.4, draws the
            ' single-word mark without any new check.
            sngFontsize15 = 72   'Font.Sizeは単精度型（JavaのFloat）
            MJ.Dispose()
            MJ = New Drawing.Font("ＭＳ ゴシック", sngFontsize15, FontStyle.Bold)
            W = "体験版"
            SizeF = g.MeasureString(W, MJ, 5000, sf)
            PO_X = 105 - SizeF.Width / 2
            PO_Y = PTop + 40 - SizeF.Height / 2
            g.DrawString(W, MJ, Brushes.Silver, PO_X, PO_Y)
            PO_X = 105 - SizeF.Width / 2
            PO_Y = PTop + 90 - SizeF.Height / 2
            g.DrawString(W, MJ, Brushes.Silver, PO_X, PO_Y)
            PO_X = 105 - SizeF.Width / 2
            PO_Y = PTop + 140 - SizeF.Height / 2
            g.DrawString(W, MJ, Brushes.Silver, PO_X, PO_Y)
            Siyoban5 = W
            PO_X = 105 - SizeF.Width / 2
            PO_Y = PTop + 190 - SizeF.Height / 2
            g.DrawString(W, MJ, Brushes.Silver, PO_X, PO_Y)
            PO_X = 105 - SizeF.Width / 2
            PO_Y = PTop + 240 - SizeF.Height / 2
            g.DrawString(W, MJ, Brushes.Silver, PO_X, PO_Y)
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
' Every branch, whether it jumped here or fell through after drawing the mark, arrives here with
' the 8 pt or 72 pt font still held in MJ. That font is disposed and replaced before the page
' number is drawn.
KEYCHK6END:
KEYCHK7END:
        sngFontsize15 = 10.5   'Font.Sizeは単精度型（JavaのFloat）
        MJ.Dispose()
        MJ = New Drawing.Font(InsatuFont, sngFontsize15, FontStyle.Regular) '明朝

        ' The page number is drawn only when page printing is checked. For print types 31, 32 and
        ' 33 with their drawing checkboxes, a recorded page from PageKiroku wins when it is
        ' positive and ahead of the counter, and the counter jumps forward to it.
        If Checkページ印刷.Checked = True Then
            ' For example, PrintMaisu 3 and PageKiroku(1) = 7 print "- 7", set the counter to 7,
            ' and leave 8 for the next page after the increment below.
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu Then
                W = "- " & PageKiroku(1)
                PrintMaisu = PageKiroku(1)

            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And (PageKiroku(30) + 1) > 0 And (PageKiroku(30) + 1) > PrintMaisu Then
                ' "+" binds tighter than "&", so the addition happens before concatenation.
                ' PageKiroku(30) = 4 prints "- 5".
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And (PageKiroku(30) + 1) > 0 And (PageKiroku(30) + 1) > PrintMaisu Then
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 33 And Check性能平面図.Checked = True And PageKiroku(9) > 0 And PageKiroku(9) > PrintMaisu Then
                W = "- " & PageKiroku(9)
                PrintMaisu = PageKiroku(9)
            Else
                ' With a cover page the counter is printed as it is, and the start-number box is
                ' ignored.
                If Check表紙.Checked = True Then
                    W = "- " & PrintMaisu
                Else
                    ' A start number that is empty, non-numeric or not above zero counts as none.
                    ' Fix drops any fraction, so "2.7" counts as 2.
                    If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                        W = "- " & PrintMaisu
                    Else
                        ' The start number shifts the counter so the first counted page shows that
                        ' number. Start 10 with PrintMaisu 1 prints "- 10".
                        W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
                    End If
                End If
            End If
            ' The counter advances once per call, after any jump above. This is why pages must be
            ' drawn in order.
            PrintMaisu = PrintMaisu + 1

            ' Centred-bottom style wraps the number as "- n -". It centres on PLeft + 90 at scale
            ' 1 or PLeft + 180 otherwise, and subtracts the measured height so the text's bottom
            ' edge sits at PTop + 275.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                SizeF = g.MeasureString(W, MJ, 1000, sf)
                If HeimenBairitu = 1 Then
                    PO_X = PLeft + 90 - SizeF.Width / 2
                Else
                    PO_X = PLeft + 180 - SizeF.Width / 2
                End If

                PO_Y = PTop + 275 - SizeF.Height
                g.DrawString(W, MJ, Brushes.Black, PO_X, PO_Y) '文字数による移動
            Else
                ' Top-right style right-aligns the number. The text's right edge lands at PLeft +
                ' 175 at scale 1 or PLeft + 385 otherwise, on the same y as the date and version
                ' line at scales other than 1.4.
                SizeF = g.MeasureString(W, MJ, 1000, sf)
                If HeimenBairitu = 1 Then
                    PO_X = PLeft + 175 - SizeF.Width
                Else
                    PO_X = PLeft + 385 - SizeF.Width
                End If

                PO_Y = PTop - 10
                g.DrawString(W, MJ, Brushes.Black, PO_X, PO_Y) '文字数による移動
            End If
        End If 'ページ

        ' MJ is whichever font was created last. It is disposed along with the StringFormat, pen
        ' and brush made at the top of the method.
        MJ.Dispose()
        sf.Dispose()
        br.Dispose()
        pn.Dispose()
    End Sub


End Class
