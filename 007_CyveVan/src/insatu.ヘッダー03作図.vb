' Draws the header, page number and, when the licence check fails, a trial watermark onto a
' printer Graphics surface measured in millimetres. The header holds the print date and version
' text, the first Komoku entry and optional qualification and name lines. Between the header and
' the page number the method works out PTypeChk again, either from a work file that is checked
' against running helper processes or from stored registry values passed to a PasswordCHK routine.
' When PTypeChk is not one of the accepted values, it draws large silver "体験版" text and sets the
' ten PrintkakuninChk fields and Siyoban5, which were cleared at entry. PLeft, PTop, W and
' PrintMaisu are form fields that this method reads and also overwrites for the next page.
Imports Microsoft.Win32
Imports Microsoft.Win32.Registry
Partial Public Class insatu
    Inherits Form

    ''' <summary>
    ''' Called once per printed page, because each call moves the shared PrintMaisu counter forward
    ''' and recomputes PLeft and PTop from the printer offsets.
    ''' </summary>
    Private Sub ヘッダー03作図(ByVal g As Graphics)
        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))

        Dim FontSize As Single = 9
        Dim InsatuFontF As New Font(InsatuFont, FontSize, FontStyle.Regular)
        Dim StrFormat As New StringFormat()
        Dim KaNaME As String
        Dim KaDATE As Date
        Dim myProcStr As Process
        Dim MS As SizeF
        Dim bytData As Byte()
        Dim Reg611 As RegistryKey

        ' Clearing these markers first means each page starts unmarked, and they become non-zero
        ' only if one of the watermark branches below runs. Every such branch assigns all ten the
        ' same fixed values.
        PrintkakuninChk1 = 0 : PrintkakuninChk2 = 0 : PrintkakuninChk3 = 0
        PrintkakuninChk4 = 0 : PrintkakuninChk5 = 0 : PrintkakuninChk6 = 0
        PrintkakuninChk7 = 0 : PrintkakuninChk8 = 0 : PrintkakuninChk9 = 0
        PrintkakuninChk0 = 0
        ' Siyoban5 is set to the watermark text in every branch that draws one, so after the call
        ' it is non-empty exactly when this page got a watermark.
        Siyoban5 = ""

        ' Every coordinate below is in millimetres, including the 105 and 205 watermark centres
        ' and the 275 page-number baseline.
        g.PageUnit = GraphicsUnit.Millimeter
        ' Makes up for the printer's hard margin. With PrOffsetX = 4, PLeft = 16, and any offset
        ' above 5 falls back to 15. At exactly 5 both forms give 15, so the margin does not jump
        ' across the boundary.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX ' 単位はmm
        Else
            PLeft = 15 ' 単位はmm
        End If
        ' Same rule vertically: PrOffsetY = 3 gives PTop = 12, and anything above 5 gives 10. An
        ' offset of 5 yields 10 either way.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY ' 単位はmm
        Else
            PTop = 10 ' 単位はmm
        End If

        ' A centred bottom page number moves the whole left edge 4 mm, for example PLeft 15
        ' becomes 11. Header text and page-number positions shift along with it.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If

        ' Val returns 0 for empty or non-numeric DATEprint, so the date prefix and its two-space
        ' separator are left out in that case.
        If Val(DATEprint) = 0 Then
            W = "/壁Check５ " & VERSION & "/"
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If

        FontSize = 8
        InsatuFontF.Dispose()
        InsatuFontF = New Font(InsatuFont, FontSize, FontStyle.Regular)
        g.DrawString(W, InsatuFontF, Brushes.Black, CSng(PLeft), If(HeimenBairitu = 1.4, CSng(PTop - 5), CSng(PTop - 10)))

        W = Komoku(0)
        g.DrawString(W, InsatuFontF, Brushes.Black, CSng(PLeft), If(HeimenBairitu = 1.4, CSng(PTop - 2), CSng(PTop - 7)))

        ' Qualification and name lines are drawn only when SikakuNamePrint is 1, and each only
        ' when its Komoku entry is non-empty.
        If SikakuNamePrint = 1 Then
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                g.DrawString(W, InsatuFontF, Brushes.Black, CSng(PLeft), If(HeimenBairitu = 1.4, CSng(PTop + 1), CSng(PTop - 4)))
            End If
            If Komoku(4) <> "" Then
                W = ("氏名：" & Komoku(4))
                ' With no qualification (Komoku(7) empty), the name moves up into the
                ' qualification's slot so no gap is left. In the 1.4 layout it is drawn at PTop+1
                ' instead of PTop+4.
                g.DrawString(W, InsatuFontF, Brushes.Black, CSng(PLeft), If(Komoku(7) <> "", If(HeimenBairitu = 1.4, CSng(PTop + 4), CSng(PTop - 1)), If(HeimenBairitu = 1.4, CSng(PTop + 1), CSng(PTop - 4))))
            End If
        End If
        ' Disposed here because every path below builds its own font before drawing.
        InsatuFontF.Dispose()

        ' The lookup runs only when PTypeChk is not already 1. It takes the work-file route if any
        ' of the three helper executables sits in the startup folder, and otherwise the registry
        ' route.
        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", vbNormal) <> "" Or _
                Dir(Application.StartupPath & "\Ka5HspCk1.exe", vbNormal) <> "" Or _
                Dir(Application.StartupPath & "\Ka5HspCk3.exe", vbNormal) <> "" Then
                ' A missing work file ends with PTypeChk = 1. The three LineInput calls must match
                ' the file's line order: name, USBID, then a date. The third line must be
                ' convertible for the assignment to KaDATE.
                If Dir(TempPath & "ka5work.DAT", vbNormal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    KaNaME = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    KaDATE = LineInput(fileNO)
                    FileClose(fileNO)

                    ' The name in the first line picks which helper process must be running and
                    ' which PTypeChk value a match grants. A name matching none of the three
                    ' branches gives 1.
                    If KaNaME = "一般壁量計算" Then
                        '一般壁量計算のＣＨＥＣＫ
                        For Each myProcStr In System.Diagnostics.Process.GetProcesses
                            ' Each branch walks the full process list and stops at the first
                            ' process whose name matches.
                            If myProcStr.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff with "d" counts day boundaries crossed, so an absolute
                                ' value under 1 means Datechk and the work-file date fall on the
                                ' same calendar day. A matching process on another day requests
                                ' Close and jumps past the assignment, leaving PTypeChk as it was.
                                If Math.Abs(DateDiff("d", Datechk, KaDATE)) < 1 Then
                                    PTypeChk = 2789100
                                    GoTo UPPER2
                                Else
                                    Me.Close()
                                    GoTo UPPER2
                                End If
                            End If
                        Next
                        ' Reached only when no process with the required name was found, because
                        ' both outcomes inside the loop jump over this line.
                        PTypeChk = 1
UPPER2:
                    ElseIf KaNaME = "一般壁量計算Pro" Then
                        '一般壁量計算プロのＣＨＥＣＫ
                        For Each myProcStr In System.Diagnostics.Process.GetProcesses
                            If myProcStr.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, KaDATE)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo UPPER5
                                Else
                                    Me.Close()
                                    GoTo UPPER5
                                End If
                            End If
                        Next
                        PTypeChk = 1
UPPER5:
                    ElseIf KaNaME = "性能表示計算" Then
                        'オプションのＣＨＥＣＫ
                        For Each myProcStr In System.Diagnostics.Process.GetProcesses
                            If myProcStr.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, KaDATE)) < 1 Then
                                    PTypeChk = 3780268  'このプログラムのＰＴＹＰＥ
                                    GoTo UPPER4
                                Else
                                    Me.Close()
                                    GoTo UPPER4
                                End If
                            End If
                        Next
                        PTypeChk = 1
UPPER4:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' Registry route: the stored value is Base64 text, decoded to bytes and then read
                ' as UTF-8 into PASSWORD1. When it is empty, Close is requested but the steps
                ' below still run.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then Me.Close()
                bytData = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytData)
                Time_PASSWORD1(0) = ""
                ' Time_PASSWORD1(0) is built from four settings. Each one adds its middle two
                ' characters only if it is exactly four characters long, so "x12y" adds "12". A
                ' missing or wrong-length setting adds nothing and shortens the result instead of
                ' failing.
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)

                Time_PASSWORD1(3) = ""
                ' Opens abhKbPw under HKEY_CURRENT_USER for reading. If the key does not exist,
                ' Time_PASSWORD1(2) and (3) stay empty and control jumps straight to the label.
                Reg611 = CurrentUser
                Reg611 = Reg611.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If Reg611 Is Nothing Then
                    GoTo NEED_PASS161
                End If
                ' ProNo01 to ProNo04 feed Time_PASSWORD1(3) under the same two-middle-characters
                ' rule, giving up to eight characters.
                W = Reg611.GetValue("ProNo01")
                If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                W = Reg611.GetValue("ProNo02")
                If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                W = Reg611.GetValue("ProNo03")
                If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                W = Reg611.GetValue("ProNo04")
                If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens, so "A", "B",
                ' "C" becomes "A-B-C".
                Time_PASSWORD1(2) = Reg611.GetValue("ProNo08")
                W = Reg611.GetValue("ProNo09")
                Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                W = Reg611.GetValue("ProNo10")
                Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

' PTypeChk is reset to 1 on this route, and PasswordCHK18 is called only when a non-empty decoded
' value exists.
NEED_PASS161:
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK18()
                End If
            End If
        End If

        ' The 1.4 layout needs different watermark geometry: a failing check here draws doubled
        ' text centred at 205 mm instead of 105.
        If HeimenBairitu = 1.4 Then

            ' The accepted set is 3780268 or 1681963370 alone, or one of four other values but
            ' only when both TaiSinTokyu and TaiHuTokyu equal 1. If PTypeChk is accepted on entry
            ' to this branch, the same work-file or registry lookup runs again and the result is
            ' tested a second time.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or _
                ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                 (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then

                If Dir(Application.StartupPath & "\Ka5HspCk2.exe", vbNormal) <> "" Or _
                    Dir(Application.StartupPath & "\Ka5HspCk1.exe", vbNormal) <> "" Or _
                    Dir(Application.StartupPath & "\Ka5HspCk3.exe", vbNormal) <> "" Then
                    If Dir(TempPath & "ka5work.DAT", vbNormal) <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        KaNaME = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        KaDATE = LineInput(fileNO)
                        FileClose(fileNO)

                        If KaNaME = "一般壁量計算" Then
                            '一般壁量計算のＣＨＥＣＫ
                            For Each myProcStr In System.Diagnostics.Process.GetProcesses
                                If myProcStr.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, KaDATE)) < 1 Then
                                        PTypeChk = 2789100
                                        GoTo UPPER7
                                    Else
                                        Me.Close()
                                        GoTo UPPER7
                                    End If
                                End If
                            Next
                            PTypeChk = 1
UPPER7:
                        ElseIf KaNaME = "一般壁量計算Pro" Then
                            '一般壁量計算プロのＣＨＥＣＫ
                            For Each myProcStr In System.Diagnostics.Process.GetProcesses
                                If myProcStr.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, KaDATE)) < 1 Then
                                        PTypeChk = 2789200
                                        GoTo UPPER10
                                    Else
                                        Me.Close()
                                        GoTo UPPER10
                                    End If
                                End If
                            Next
                            PTypeChk = 1
UPPER10:
                        ElseIf KaNaME = "性能表示計算" Then
                            'オプションのＣＨＥＣＫ
                            For Each myProcStr In System.Diagnostics.Process.GetProcesses
                                If myProcStr.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, KaDATE)) < 1 Then
                                        PTypeChk = 3780268  'このプログラムのＰＴＹＰＥ
                                        GoTo UPPER9
                                    Else
                                        Me.Close()
                                        GoTo UPPER9
                                    End If
                                End If
                            Next
                            PTypeChk = 1
UPPER9:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' Same registry route as above, ending with PasswordCHK19 instead.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then Me.Close()
                    bytData = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytData)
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
                    Reg611 = CurrentUser
                    Reg611 = Reg611.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If Reg611 Is Nothing Then
                        GoTo NEED_PASS181
                    End If
                    W = Reg611.GetValue("ProNo01")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                    W = Reg611.GetValue("ProNo02")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = Reg611.GetValue("ProNo03")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = Reg611.GetValue("ProNo04")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    Time_PASSWORD1(2) = Reg611.GetValue("ProNo08")
                    W = Reg611.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = Reg611.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

NEED_PASS181:
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK19()
                    End If
                End If

                ' If the value is still accepted after the lookup, the jump to PLPLPL skips the
                ' watermark entirely. Otherwise a single-column watermark follows.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or _
                    ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                     (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then GoTo PLPLPL
                ' Five copies are drawn 50 mm apart, from PTop+40 to PTop+240. Each is centred by
                ' subtracting half its measured size: a 60 mm wide text starts at x = 105 - 30 =
                ' 75.
                FontSize = 72
                InsatuFontF = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
                W = "体験版"
                MS = g.MeasureString(W, InsatuFontF, 5000, StrFormat)
                g.DrawString(W, InsatuFontF, Brushes.Silver, 105 - MS.Width / 2, CSng(PTop + 40 - MS.Height / 2))
                g.DrawString(W, InsatuFontF, Brushes.Silver, 105 - MS.Width / 2, CSng(PTop + 90 - MS.Height / 2))
                Siyoban5 = W
                g.DrawString(W, InsatuFontF, Brushes.Silver, 105 - MS.Width / 2, CSng(PTop + 140 - MS.Height / 2))
                g.DrawString(W, InsatuFontF, Brushes.Silver, 105 - MS.Width / 2, CSng(PTop + 190 - MS.Height / 2))
                g.DrawString(W, InsatuFontF, Brushes.Silver, 105 - MS.Width / 2, CSng(PTop + 240 - MS.Height / 2))
                ' These are the same fixed marker values used by every watermark branch, so a
                ' caller reading them cannot tell which branch drew the watermark.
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
                ' Reached when PTypeChk fails the test before any lookup. The doubled text is
                ' drawn at once, centred on 205 mm, with no second check.
                FontSize = 72
                InsatuFontF = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
                W = "体験版　　　体験版"
                MS = g.MeasureString(W, InsatuFontF, 5000, StrFormat)
                g.DrawString(W, InsatuFontF, Brushes.Silver, 205 - MS.Width / 2, CSng(PTop + 40 - MS.Height / 2))
                g.DrawString(W, InsatuFontF, Brushes.Silver, 205 - MS.Width / 2, CSng(PTop + 90 - MS.Height / 2))
                g.DrawString(W, InsatuFontF, Brushes.Silver, 205 - MS.Width / 2, CSng(PTop + 140 - MS.Height / 2))
                g.DrawString(W, InsatuFontF, Brushes.Silver, 205 - MS.Width / 2, CSng(PTop + 190 - MS.Height / 2))
                Siyoban5 = W
                g.DrawString(W, InsatuFontF, Brushes.Silver, 205 - MS.Width / 2, CSng(PTop + 240 - MS.Height / 2))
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

        ElseIf PTypeChk = 3780268 Or PTypeChk = 1681963370 Or _
            ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
             (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then

            ' Non-1.4 layout with an accepted PTypeChk goes through the same lookup sequence,
            ' ending with PasswordCHK20 on the registry route.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", vbNormal) <> "" Or _
                Dir(Application.StartupPath & "\Ka5HspCk1.exe", vbNormal) <> "" Or _
                Dir(Application.StartupPath & "\Ka5HspCk3.exe", vbNormal) <> "" Then
                If Dir(TempPath & "ka5work.DAT", vbNormal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    KaNaME = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    KaDATE = LineInput(fileNO)
                    FileClose(fileNO)

                    If KaNaME = "一般壁量計算" Then
                        '一般壁量計算のＣＨＥＣＫ
                        For Each myProcStr In System.Diagnostics.Process.GetProcesses
                            If myProcStr.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, KaDATE)) < 1 Then
                                    PTypeChk = 2789100
                                    GoTo UPPER18
                                Else
                                    Me.Close()
                                    GoTo UPPER18
                                End If
                            End If
                        Next
                        PTypeChk = 1
UPPER18:
                    ElseIf KaNaME = "一般壁量計算Pro" Then
                        '一般壁量計算プロのＣＨＥＣＫ
                        For Each myProcStr In System.Diagnostics.Process.GetProcesses
                            If myProcStr.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, KaDATE)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo UPPER20
                                Else
                                    Me.Close()
                                    GoTo UPPER20
                                End If
                            End If
                        Next
                        PTypeChk = 1
UPPER20:
                    ElseIf KaNaME = "性能表示計算" Then
                        'オプションのＣＨＥＣＫ
                        For Each myProcStr In System.Diagnostics.Process.GetProcesses
                            If myProcStr.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, KaDATE)) < 1 Then
                                    PTypeChk = 3780268  'このプログラムのＰＴＹＰＥ
                                    GoTo UPPER19
                                Else
                                    Me.Close()
                                    GoTo UPPER19
                                End If
                            End If
                        Next
                        PTypeChk = 1
UPPER19:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then Me.Close()
                bytData = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytData)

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
                Reg611 = CurrentUser
                Reg611 = Reg611.OpenSubKey(abhKbPw)

                Time_PASSWORD1(2) = ""
                If Reg611 Is Nothing Then
                    GoTo NEED_PASS1611
                End If

                W = Reg611.GetValue("ProNo01")
                If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)

                W = Reg611.GetValue("ProNo02")
                If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)

                W = Reg611.GetValue("ProNo03")
                If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)

                W = Reg611.GetValue("ProNo04")
                If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)

                Time_PASSWORD1(2) = Reg611.GetValue("ProNo08")
                W = Reg611.GetValue("ProNo09")
                Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                W = Reg611.GetValue("ProNo10")
                Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

NEED_PASS1611:
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK20()
                End If
            End If

            ' As before, an accepted value jumps to PLPLPL. Anything else falls through to a
            ' watermark centred on 105 mm.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or _
                ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                 (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then GoTo PLPLPL
            FontSize = 72
            InsatuFontF = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
            W = "体験版"
            MS = g.MeasureString(W, InsatuFontF, 5000, StrFormat)
            g.DrawString(W, InsatuFontF, Brushes.Silver, 105 - MS.Width / 2, CSng(PTop + 40 - MS.Height / 2))
            Siyoban5 = W
            g.DrawString(W, InsatuFontF, Brushes.Silver, 105 - MS.Width / 2, CSng(PTop + 90 - MS.Height / 2))
            g.DrawString(W, InsatuFontF, Brushes.Silver, 105 - MS.Width / 2, CSng(PTop + 140 - MS.Height / 2))
            g.DrawString(W, InsatuFontF, Brushes.Silver, 105 - MS.Width / 2, CSng(PTop + 190 - MS.Height / 2))
            g.DrawString(W, InsatuFontF, Brushes.Silver, 105 - MS.Width / 2, CSng(PTop + 240 - MS.Height / 2))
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
            ' Non-1.4 layout whose PTypeChk failed the test on entry: the watermark is drawn
            ' without repeating the lookup.
            FontSize = 72
            InsatuFontF = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
            W = "体験版"
            MS = g.MeasureString(W, InsatuFontF, 5000, StrFormat)
            g.DrawString(W, InsatuFontF, Brushes.Silver, 105 - MS.Width / 2, CSng(PTop + 40 - MS.Height / 2))
            g.DrawString(W, InsatuFontF, Brushes.Silver, 105 - MS.Width / 2, CSng(PTop + 90 - MS.Height / 2))
            g.DrawString(W, InsatuFontF, Brushes.Silver, 105 - MS.Width / 2, CSng(PTop + 140 - MS.Height / 2))
            Siyoban5 = W
            g.DrawString(W, InsatuFontF, Brushes.Silver, 105 - MS.Width / 2, CSng(PTop + 190 - MS.Height / 2))
            g.DrawString(W, InsatuFontF, Brushes.Silver, 105 - MS.Width / 2, CSng(PTop + 240 - MS.Height / 2))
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

' Reached either by the jump from an accepted check or by falling through after a watermark. The
' page number uses a fresh 10.5 pt font.
PLPLPL:
        FontSize = 10.5
        InsatuFontF.Dispose()
        InsatuFontF = New Font(InsatuFont, FontSize, FontStyle.Regular)
        ' The ElseIf order matters. Each print type first lets a recorded page number in
        ' PageKiroku move PrintMaisu forward, never backward, because it must exceed the counter.
        ' For example, INSATUNO 31 with PageKiroku(1) = 5 and PrintMaisu = 3 prints "- 5", and the
        ' counter then ends at 6.
        If Checkページ印刷.Checked = True Then
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu Then
                W = "- " & PageKiroku(1)
                PrintMaisu = PageKiroku(1)
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
                W = "- " & (PageKiroku(30) + 1)
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
                W = "- " & (PageKiroku(30) + 1)
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 33 And Check性能平面図.Checked = True And PageKiroku(9) > 0 And PageKiroku(9) > PrintMaisu Then
                W = "- " & PageKiroku(9)
                PrintMaisu = PageKiroku(9)
            ElseIf Check表紙.Checked = True Then
                W = "- " & PrintMaisu
            ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                W = "- " & PrintMaisu
            Else
                W = "- " & (PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1)
            End If
            ' The counter goes up after every numbered page, including pages where a branch above
            ' jumped it forward.
            PrintMaisu = PrintMaisu + 1
            ' Centred style adds a closing dash and centres "- n -" at PLeft+90 when HeimenBairitu
            ' is 1, or PLeft+180 for any other value. Its bottom edge sits at PTop+275.
            If Check頁印刷中央下.Checked = True Then
                W = W + " -"
                MS = g.MeasureString(W, InsatuFontF, 1000, StrFormat)
                g.DrawString(W, InsatuFontF, Brushes.Black, If(HeimenBairitu = 1, CSng(PLeft + 90 - MS.Width / 2), CSng(PLeft + 180 - MS.Width / 2)), CSng(PTop + 275 - MS.Height))

            Else
                ' Top-right style right-aligns the number to PLeft+175, or PLeft+385 when
                ' HeimenBairitu is not 1, and places it 10 mm above PTop.
                MS = g.MeasureString(W, InsatuFontF, 1000, StrFormat)
                g.DrawString(W, InsatuFontF, Brushes.Black, If(HeimenBairitu = 1, CSng(PLeft + 175 - MS.Width), CSng(PLeft + 385 - MS.Width)), CSng(PTop - 10))
            End If

        End If

        ' Disposes the page-number font and the drawing objects created at the start of the
        ' method. Graphics g belongs to the caller and is left open.
        InsatuFontF.Dispose()
        StrFormat.Dispose()
        myBrush.Dispose()
        myPen.Dispose()
    End Sub

End Class
