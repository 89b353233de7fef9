' Draws the header of one printed page onto a millimetre-based Graphics: a date and version line,
' a title line from Komoku(0), optional qualification and name lines, and, when page printing is
' on, a page number. In between, it works out a status code in the shared field PTypeChk. The code
' comes either from a work file checked against a running helper process, or from stored settings
' passed to a PasswordCHK routine. When the code is not among the accepted values, large silver
' "体験版" text is stamped five times down the page, and the ten PrintkakuninChk fields and Siyoban5
' record that it was stamped. The page-number step advances the shared counter PrintMaisu, so each
' call uses up one page number.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The caller's Graphics is changed in place: its PageUnit is switched to millimetres and left
    ''' that way. PLeft, PTop, PTypeChk, PrintMaisu and the marker fields are class fields, so their
    ''' values outlive the call.
    ''' </summary>
    Private Sub ヘッダー18作図(ByVal g As Graphics)
        Dim ComNAME As String
        Dim PASSProblem_DATE As Date
        Dim P As Pen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim B As SolidBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FontS As Font
        Dim gl, gr As Single
        Dim strSize As SizeF

        ' Starts at 9 pt, but every drawing below sets its own size first (8, 72 or 10.5), so this
        ' value is never used for output.
        Dim fontsize As Single = 9
        FontS = New Font(InsatuFont, fontsize, FontStyle.Regular)
        ' A default StringFormat, used only with MeasureString so the stamped text and page
        ' numbers can be centred or right-aligned from their measured size.
        Dim sf As New StringFormat()
        ' Clears all ten marker fields and Siyoban5 for this page. They get non-zero values again
        ' only in the branches that draw the trial stamp, so a clean page never inherits an
        ' earlier page's markers.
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

        'Default '--------------------------------------------------------------
Default60:
        ' Every coordinate from here on is in millimetres from the page origin.
        g.PageUnit = GraphicsUnit.Millimeter
        ' Smaller printer offsets are compensated. For example, an offset of 3 gives PLeft = 17,
        ' while any offset above 5 gives a fixed 15.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        ' Same rule vertically: an offset of 2 gives PTop = 13, and anything above 5 gives a fixed
        ' 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        ' Centred page numbers move PLeft 4 mm to the left. Because this happens before any
        ' drawing, every header line shifts with it.
        If Check頁印刷中央下.Checked = True Then PLeft -= 4

        ' Val of an empty or non-numeric DATEprint is 0, so only the version text is printed.
        ' Otherwise the date text comes first, followed by two spaces.
        If Val(DATEprint) = 0 Then
            W = "/壁Check５ " + VERSION + "/"
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If

        fontsize = 8
        FontS = New Font(InsatuFont, fontsize, FontStyle.Regular)
        ' At scale 1.4 the header lines start 5 mm above PTop; at any other scale they start 10 mm
        ' above. Each later line is 3 mm lower. With PTop 13 this gives y = 8 or y = 3.
        g.DrawString(W, FontS, Brushes.Black, CSng(PLeft), CSng(If(HeimenBairitu = 1.4, PTop - 5, PTop - 10)))

        ' The title goes on the second line, 3 mm below the version line.
        W = Komoku(0)
        g.DrawString(W, FontS, Brushes.Black, CSng(PLeft), CSng(If(HeimenBairitu = 1.4, PTop - 2, PTop - 7)))

        ' Qualification and name appear only when SikakuNamePrint is 1, and each one only when its
        ' Komoku entry is non-empty.
        If SikakuNamePrint = 1 Then
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                g.DrawString(W, FontS, Brushes.Black, CSng(PLeft), CSng(If(HeimenBairitu = 1.4, PTop + 1, PTop - 4)))
            End If
            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                ' With no qualification, the name moves up into the qualification's slot, so no
                ' empty line is left between the header lines.
                If Komoku(7) <> "" Then
                    g.DrawString(W, FontS, Brushes.Black, CSng(PLeft), CSng(If(HeimenBairitu = 1.4, PTop + 4, PTop - 1)))
                Else
                    g.DrawString(W, FontS, Brushes.Black, CSng(PLeft), CSng(If(HeimenBairitu = 1.4, PTop + 1, PTop - 4)))
                End If
            End If
        End If
        ' The block is skipped once PTypeChk is 1. Each path through it ends with 1 except a
        ' matched helper process or whatever PasswordCHK32 sets, so later calls usually skip it.
        If PTypeChk <> 1 Then
            Dim obj_rk As Microsoft.Win32.RegistryKey
            ' If any one of the three helper executables sits in the startup folder, the work-file
            ' route is taken. Otherwise the settings-and-password route in the Else part is used.
            If (Dir(System.Windows.Forms.Application.StartupPath + "\Ka5HspCk2.exe") <> "") Or (Dir(System.Windows.Forms.Application.StartupPath + "\Ka5HspCk1.exe") <> "") Or (Dir(System.Windows.Forms.Application.StartupPath + "\Ka5HspCk3.exe") <> "") Then
                ' A missing work file leaves no way to confirm, so PTypeChk falls back to 1.
                If Dir(TempPath + "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    ' Reads exactly three lines in order: a product name, a value stored in the
                    ' shared USBID, and a date. Reading past the end, or a third line that is not
                    ' a date, raises an error.
                    FileOpen(fileNO, TempPath + "ka5work.DAT", OpenMode.Input)
                    ComNAME = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    PASSProblem_DATE = LineInput(fileNO)
                    FileClose(fileNO)
                    ' The product name picks which helper process must be running and which code
                    ' PTypeChk receives. Any other name gives 1.
                    If ComNAME = "一般壁量計算" Then
                        Dim prc As System.Diagnostics.Process
                        ' Stops at the first running process with the expected name. DateDiff in
                        ' days is 0 only when the file's date falls on the same calendar day as
                        ' Datechk. In that case the code is set; otherwise the form is closed. The
                        ' GoTo skips the fallback assignment.
                        For Each prc In System.Diagnostics.Process.GetProcesses()
                            If prc.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, PASSProblem_DATE)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Call Me.Close()
                                End If
                                GoTo PrcEnd1
                            End If
                        Next
                        ' Reached only when the loop found no process with the expected name.
                        PTypeChk = 1
PrcEnd1:
                    ElseIf ComNAME = "一般壁量計算Pro" Then
                        Dim prc As System.Diagnostics.Process
                        For Each prc In System.Diagnostics.Process.GetProcesses()
                            If prc.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, PASSProblem_DATE)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Call Me.Close()
                                End If
                                GoTo PrcEnd2
                            End If
                        Next
                        PTypeChk = 1
PrcEnd2:
                    ElseIf ComNAME = "性能表示計算" Then
                        Dim prc As System.Diagnostics.Process
                        For Each prc In System.Diagnostics.Process.GetProcesses()
                            If prc.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, PASSProblem_DATE)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Call Me.Close()
                                End If
                                GoTo PrcEnd3
                            End If
                        Next
                        PTypeChk = 1
PrcEnd3:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' The stored value is Base64 text decoded to a UTF-8 string. An empty setting
                ' closes the form, and text that is not valid Base64 makes FromBase64String throw.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then Call Me.Close()
                Dim decBytes As System.Byte() = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(decBytes)
                ' Built from Ktsc01 to Ktsc04. Each value exactly four characters long contributes
                ' its 2nd and 3rd characters, and others contribute nothing. For example, "A12B"
                ' adds "12", so the result holds 0 to 8 characters.
                Time_PASSWORD1(0) = ""
                W = GetSetting("CyveVan", "Settei", "Ktsc01")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc02")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc03")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc04")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                End If
                ' Both entries start empty. If the subkey named by abhKbPw does not exist,
                ' OpenSubKey returns Nothing, the jump skips the reads, and both entries stay
                ' empty.
                Time_PASSWORD1(3) = ""
                obj_rk = Microsoft.Win32.Registry.CurrentUser
                obj_rk = obj_rk.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If obj_rk Is Nothing = True Then GoTo NextNO8
                ' ProNo01 to ProNo04 are treated with the same four-character rule as the settings
                ' above.
                W = obj_rk.GetValue("ProNo01")
                If Len(W) = 4 Then
                    Time_PASSWORD1(3) = Mid(W, 2, 2)
                End If
                W = obj_rk.GetValue("ProNo02")
                If Len(W) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                End If
                W = obj_rk.GetValue("ProNo03")
                If Len(W) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                End If
                W = obj_rk.GetValue("ProNo04")
                If Len(W) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                End If
                ' ProNo08, ProNo09 and ProNo10 are joined with hyphens, for example "a-b-c".
                Time_PASSWORD1(2) = obj_rk.GetValue("ProNo08")
                W = obj_rk.GetValue("ProNo09")
                Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                W = obj_rk.GetValue("ProNo10")
                Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
NextNO8:
                ' PTypeChk is forced to 1 before the check, so any other code can only come from
                ' PasswordCHK32. When the decoded text is empty, the value stays 1.
                PTypeChk = 1
                If PASSWORD1 <> "" Then Call PasswordCHK32()
            End If
        End If
        ' Scale 1.4 takes the first branch and every other scale takes the next two. The accepted
        ' codes are 3780268 and 1681963370 on their own, or four other codes only when both
        ' TaiSinTokyu and TaiHuTokyu are 1.
        If HeimenBairitu = 1.4 Then
            ' An already accepted code is checked again here, this time with PasswordCHK33. A code
            ' not accepted goes straight to the wide stamp.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                ' Same work-file and helper-process logic as the first block, repeated for this
                ' page.
                If (Dir(System.Windows.Forms.Application.StartupPath + "\Ka5HspCk2.exe") <> "") Or (Dir(System.Windows.Forms.Application.StartupPath + "\Ka5HspCk1.exe") <> "") Or (Dir(System.Windows.Forms.Application.StartupPath + "\Ka5HspCk3.exe") <> "") Then
                    If Dir(TempPath + "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath + "ka5work.DAT", OpenMode.Input)
                        ComNAME = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        PASSProblem_DATE = LineInput(fileNO)
                        FileClose(fileNO)
                        If ComNAME = "一般壁量計算" Then
                            Dim prc As System.Diagnostics.Process
                            For Each prc In System.Diagnostics.Process.GetProcesses()
                                If prc.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, PASSProblem_DATE)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        Call Me.Close()
                                    End If
                                    GoTo PrcEnd4
                                End If
                            Next
                            PTypeChk = 1
PrcEnd4:
                        ElseIf ComNAME = "一般壁量計算Pro" Then
                            Dim prc As System.Diagnostics.Process
                            For Each prc In System.Diagnostics.Process.GetProcesses()
                                If prc.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, PASSProblem_DATE)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Call Me.Close()
                                    End If
                                    GoTo PrcEnd5
                                End If
                            Next
                            PTypeChk = 1
PrcEnd5:
                        ElseIf ComNAME = "性能表示計算" Then
                            Dim prc As System.Diagnostics.Process
                            For Each prc In System.Diagnostics.Process.GetProcesses()
                                If prc.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, PASSProblem_DATE)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Call Me.Close()
                                    End If
                                    GoTo PrcEnd6
                                End If
                            Next
                            PTypeChk = 1
PrcEnd6:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' Same settings and registry reading as the first block, followed by
                    ' PasswordCHK33.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    If PASSWORD1 = "" Then Call Me.Close()
                    Dim decBytes As System.Byte() = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(decBytes)
                    Time_PASSWORD1(0) = ""
                    W = GetSetting("CyveVan", "Settei", "Ktsc01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                    End If
                    Time_PASSWORD1(3) = ""
                    Dim obj_rk4 As Microsoft.Win32.RegistryKey
                    obj_rk4 = Microsoft.Win32.Registry.CurrentUser
                    obj_rk4 = obj_rk4.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If obj_rk4 Is Nothing = True Then GoTo NextNO9
                    W = obj_rk4.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = obj_rk4.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If
                    W = obj_rk4.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If
                    W = obj_rk4.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If
                    Time_PASSWORD1(2) = obj_rk4.GetValue("ProNo08")
                    W = obj_rk4.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                    W = obj_rk4.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
NextNO9:
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then Call PasswordCHK33()
                End If
                ' The Then part is empty: an accepted code after the re-check draws nothing more.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                Else
                    ' 72 pt bold silver text, centred horizontally on 105 mm. Its vertical centres
                    ' are at PTop + 40, 90, 140, 190 and 240. With PTop 13, the first centre is at
                    ' 53 mm.
                    fontsize = 72
                    FontS = New Font("ＭＳ ゴシック", fontsize, FontStyle.Bold)
                    W = "体験版"
                    strSize = g.MeasureString(W, FontS, 5000, sf)
                    gl = 105 - strSize.Width / 2
                    gr = (PTop + 40) - strSize.Height / 2
                    g.DrawString(W, FontS, Brushes.Silver, gl, gr)
                    gl = 105 - strSize.Width / 2
                    gr = (PTop + 90) - strSize.Height / 2
                    g.DrawString(W, FontS, Brushes.Silver, gl, gr)
                    ' Siyoban5 takes the stamped text. Setting it between drawings has no effect
                    ' on the output.
                    Siyoban5 = W
                    gl = 105 - strSize.Width / 2
                    gr = (PTop + 140) - strSize.Height / 2
                    g.DrawString(W, FontS, Brushes.Silver, gl, gr)
                    gl = 105 - strSize.Width / 2
                    gr = (PTop + 190) - strSize.Height / 2
                    g.DrawString(W, FontS, Brushes.Silver, gl, gr)
                    gl = 105 - strSize.Width / 2
                    gr = (PTop + 240) - strSize.Height / 2
                    g.DrawString(W, FontS, Brushes.Silver, gl, gr)
                    ' These fixed non-zero values are written only in the stamping branches.
                    ' Because of the reset at the top, they stay zero on any page without the
                    ' stamp.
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
                ' At scale 1.4 with a code not accepted, the text is doubled, with full-width
                ' spaces between the copies, and centred on 205 mm instead of 105 mm, at the same
                ' five heights.
                fontsize = 72
                FontS = New Font("ＭＳ ゴシック", fontsize, FontStyle.Bold)
                W = "体験版　　　体験版"
                strSize = g.MeasureString(W, FontS, 5000, sf)
                gl = 205 - strSize.Width / 2
                gr = (PTop + 40) - strSize.Height / 2
                g.DrawString(W, FontS, Brushes.Silver, gl, gr)
                gl = 205 - strSize.Width / 2
                gr = (PTop + 90) - strSize.Height / 2
                g.DrawString(W, FontS, Brushes.Silver, gl, gr)
                gl = 205 - strSize.Width / 2
                gr = (PTop + 140) - strSize.Height / 2
                g.DrawString(W, FontS, Brushes.Silver, gl, gr)
                gl = 205 - strSize.Width / 2
                gr = (PTop + 190) - strSize.Height / 2
                g.DrawString(W, FontS, Brushes.Silver, gl, gr)
                Siyoban5 = W
                gl = 205 - strSize.Width / 2
                gr = (PTop + 240) - strSize.Height / 2
                g.DrawString(W, FontS, Brushes.Silver, gl, gr)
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
            If (Dir(System.Windows.Forms.Application.StartupPath + "\Ka5HspCk2.exe") <> "") Or (Dir(System.Windows.Forms.Application.StartupPath + "\Ka5HspCk1.exe") <> "") Or (Dir(System.Windows.Forms.Application.StartupPath + "\Ka5HspCk3.exe") <> "") Then
                If Dir(TempPath + "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath + "ka5work.DAT", OpenMode.Input)
                    ComNAME = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    PASSProblem_DATE = LineInput(fileNO)
                    FileClose(fileNO)
                    If ComNAME = "一般壁量計算" Then
                        Dim prc As System.Diagnostics.Process
                        For Each prc In System.Diagnostics.Process.GetProcesses()
                            If prc.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, PASSProblem_DATE)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Call Me.Close()
                                End If
                                GoTo PrcEnd7
                            End If
                        Next
                        PTypeChk = 1
PrcEnd7:
                    ElseIf ComNAME = "一般壁量計算Pro" Then
                        Dim prc As System.Diagnostics.Process
                        For Each prc In System.Diagnostics.Process.GetProcesses()
                            If prc.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, PASSProblem_DATE)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Call Me.Close()
                                End If
                                GoTo PrcEnd8
                            End If
                        Next
                        PTypeChk = 1
PrcEnd8:
                    ElseIf ComNAME = "性能表示計算" Then
                        Dim prc As System.Diagnostics.Process
                        For Each prc In System.Diagnostics.Process.GetProcesses()
                            If prc.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, PASSProblem_DATE)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Call Me.Close()
                                End If
                                GoTo PrcEnd9
                            End If
                        Next
                        PTypeChk = 1
PrcEnd9:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then Call Me.Close()
                Dim decBytes As System.Byte() = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(decBytes)
                Time_PASSWORD1(0) = ""
                W = GetSetting("CyveVan", "Settei", "Ktsc01")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc02")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc03")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc04")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                End If
                Time_PASSWORD1(3) = ""
                Dim obj_rk5 As Microsoft.Win32.RegistryKey
                obj_rk5 = Microsoft.Win32.Registry.CurrentUser
                obj_rk5 = obj_rk5.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If obj_rk5 Is Nothing = True Then GoTo NextNO10
                W = obj_rk5.GetValue("ProNo01")
                If Len(W) = 4 Then
                    Time_PASSWORD1(3) = Mid(W, 2, 2)
                End If
                W = obj_rk5.GetValue("ProNo02")
                If Len(W) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                End If
                W = obj_rk5.GetValue("ProNo03")
                If Len(W) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                End If
                W = obj_rk5.GetValue("ProNo04")
                If Len(W) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                End If
                Time_PASSWORD1(2) = obj_rk5.GetValue("ProNo08")
                W = obj_rk5.GetValue("ProNo09")
                Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                W = obj_rk5.GetValue("ProNo10")
                Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
NextNO10:
                PTypeChk = 1
                If PASSWORD1 <> "" Then Call PasswordCHK34()
            End If
            ' As before, acceptance leaves the page unmarked, and anything else gets the
            ' single-column stamp.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
            Else
                fontsize = 72
                FontS = New Font("ＭＳ ゴシック", fontsize, FontStyle.Bold)
                W = "体験版"
                strSize = g.MeasureString(W, FontS, 5000, sf)
                gl = 105 - strSize.Width / 2
                gr = (PTop + 40) - strSize.Height / 2
                g.DrawString(W, FontS, Brushes.Silver, gl, gr)
                Siyoban5 = W
                gl = 105 - strSize.Width / 2
                gr = (PTop + 90) - strSize.Height / 2
                g.DrawString(W, FontS, Brushes.Silver, gl, gr)
                gl = 105 - strSize.Width / 2
                gr = (PTop + 140) - strSize.Height / 2
                g.DrawString(W, FontS, Brushes.Silver, gl, gr)
                gl = 105 - strSize.Width / 2
                gr = (PTop + 190) - strSize.Height / 2
                g.DrawString(W, FontS, Brushes.Silver, gl, gr)
                gl = 105 - strSize.Width / 2
                gr = (PTop + 240) - strSize.Height / 2
                g.DrawString(W, FontS, Brushes.Silver, gl, gr)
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
            ' A code not accepted at other scales is stamped at once, without running any check
            ' first.
            fontsize = 72
            FontS = New Font("ＭＳ ゴシック", fontsize, FontStyle.Bold)
            W = "体験版"
            strSize = g.MeasureString(W, FontS, 5000, sf)
            gl = 105 - strSize.Width / 2
            gr = (PTop + 40) - strSize.Height / 2
            g.DrawString(W, FontS, Brushes.Silver, gl, gr)
            gl = 105 - strSize.Width / 2
            gr = (PTop + 90) - strSize.Height / 2
            g.DrawString(W, FontS, Brushes.Silver, gl, gr)
            gl = 105 - strSize.Width / 2
            gr = (PTop + 140) - strSize.Height / 2
            g.DrawString(W, FontS, Brushes.Silver, gl, gr)
            Siyoban5 = W
            gl = 105 - strSize.Width / 2
            gr = (PTop + 190) - strSize.Height / 2
            g.DrawString(W, FontS, Brushes.Silver, gl, gr)
            gl = 105 - strSize.Width / 2
            gr = (PTop + 240) - strSize.Height / 2
            g.DrawString(W, FontS, Brushes.Silver, gl, gr)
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

hani2:
        ' Page numbering runs only when Checkページ印刷 is ticked.
        fontsize = 10.5
        FontS = New Font(InsatuFont, fontsize, FontStyle.Regular)
        If Checkページ印刷.Checked = True Then
            ' For print types 31, 32 and 33, a start page stored in PageKiroku can move the
            ' counter forward but never back. For example, with PrintMaisu 3 and PageKiroku(1) 7,
            ' the page shows "- 7" and the counter becomes 8 after the increment.
            If (INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu) Then
                W = "- " & PageKiroku(1)
                PrintMaisu = PageKiroku(1)
            ElseIf (INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu) Then
                W = "- " & (PageKiroku(30) + 1)
                PrintMaisu = PageKiroku(30) + 1
            ElseIf (INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu) Then
                W = "- " & (PageKiroku(30) + 1)
                PrintMaisu = PageKiroku(30) + 1
            ElseIf (INSATUNO = 33 And Check性能平面図.Checked = True And PageKiroku(9) > 0 And PageKiroku(9) > PrintMaisu) Then
                W = "- " & PageKiroku(9)
                PrintMaisu = PageKiroku(9)
            ElseIf Check表紙.Checked = True Then
                W = "- " & PrintMaisu
            ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                W = "- " & PrintMaisu
            Else
                ' Otherwise the start number is added as an offset. For example, a start of 5 with
                ' PrintMaisu 2 prints "- 6".
                W = "- " & (PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1)
            End If
            ' The counter goes up once per call, whichever branch chose the text.
            PrintMaisu += 1
            ' Centred format "- n -". It is centred on PLeft + 90 at scale 1 and PLeft + 180 at
            ' any other scale, with the text's bottom edge at PTop + 275.
            If Check頁印刷中央下.Checked = True Then
                W = W + " -"
                strSize = g.MeasureString(W, FontS, 1000, sf)
                If HeimenBairitu = 1 Then
                    gl = PLeft + 90 - (strSize.Width / 2)
                Else
                    gl = PLeft + 180 - (strSize.Width / 2)
                End If
                gr = (PTop + 275) - strSize.Height
                g.DrawString(W, FontS, Brushes.Black, gl, gr)
            Else
                ' Otherwise the number is right-aligned with its right edge at PLeft + 175 (scale
                ' 1) or PLeft + 385, and drawn 10 mm above PTop.
                strSize = g.MeasureString(W, FontS, 1000, sf)
                If HeimenBairitu = 1 Then
                    gl = (PLeft + 175) - strSize.Width
                Else
                    gl = (PLeft + 385) - strSize.Width
                End If

                gr = (PTop) - 10
                g.DrawString(W, FontS, Brushes.Black, gl, gr)
            End If
        End If
    End Sub
End Class
