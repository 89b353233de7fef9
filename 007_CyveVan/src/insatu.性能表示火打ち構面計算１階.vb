' Draws the first-floor horizontal-brace plane (火打構面) table onto a print page, but only after a
' gate on the shared PTypeChk value lets it through. The gate reads a work file and looks for
' running helper processes, or decodes a registry-stored password and calls PasswordCHK37. Certain
' codes are then required before anything is drawn. If HiutiUMU(1) is nonzero, the table is drawn
' from top to bottom: title or continuation rule, three header rows, X rows from
' YukaBairituKeisan1X, Y rows from YukaBairituKeisan1Y, grid lines and notes. Every vertical
' position comes from the shared cursor InjiTop, which is advanced as each part is drawn, with
' PLeft as the left edge and 180 units as the table width. After drawing, a second check either
' returns or closes the form.
Imports Microsoft.Win32
Partial Public Class insatu
    Inherits Form

    ''' <summary>
    ''' Draws onto the page graphics g and leaves InjiTop at the table's bottom rule, so a following
    ''' section can continue below it. The two note lines are drawn below that rule without
    ''' advancing InjiTop.
    ''' </summary>
    Private Sub 性能表示火打ち構面計算１階(ByVal g As Graphics)
        ' RGB(0,0,0) passed through ColorTranslator.FromOle gives black.
        Dim pn As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim br1 As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim d As Integer
        Dim i As Integer
        Dim v5 As Integer
        Dim zzz2 As Integer
        Dim kx As Integer
        Dim FontSise As Single
        Dim WKfont As Font
        Dim SoftName As String
        Dim ChkDate As Date
        Dim ProFind As Boolean
        ' Numeric value of the allowed per-brace area text shown in column (8), kept so the OK
        ' test can compare it with column (6).
        Dim KyoyoMen As Double

        FontSise = 9
        ' WKfont is replaced several times below, and each time the previous Font is disposed
        ' first so only one is alive at once.
        WKfont = New Font(InsatuFont, FontSise, FontStyle.Regular)
        Dim WPX As Single
        Dim WPY As Single
        Dim SFormat As New StringFormat
        Dim WWID As SizeF
        ' When PTypeChk is already 1, the whole gate is skipped and drawing starts at once.
        If PTypeChk <> 1 Then
            ' If any of the three helper executables sits next to the application, the work-file
            ' path is used. Otherwise the registry path further down is used.
            If Dir(Application.StartupPath & "\Ka5HspCk2" & ".exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1" & ".exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3" & ".exe") <> "" Then
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    ' The work file is read as three lines: software name, USBID and a date. CDate
                    ' raises an exception if the third line is not a date, and nothing here
                    ' catches it.
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    SoftName = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ChkDate = CDate(LineInput(fileNO))
                    FileClose(fileNO)
                    ' Each recognised software name is paired with one helper process name. If
                    ' that process is running and ChkDate is on the same day as Datechk, PTypeChk
                    ' receives that name's code. If it is running on another day, Close() is
                    ' called. If it is not running, or the name is unknown, PTypeChk becomes 1.
                    If SoftName = "一般壁量計算" Then
                        ProFind = False
                        For Each p1 As Process In Process.GetProcesses()
                            If p1.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff counts day boundaries, so dates on the same day give 0
                                ' and pass. Consecutive days give 1 (or -1 before Math.Abs) and
                                ' fail.
                                If Math.Abs(DateDiff("d", Datechk, ChkDate)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    ' Close() does not leave this method. Execution goes on with
                                    ' PTypeChk unchanged, and the code test after the gate decides
                                    ' whether drawing continues.
                                    Close()
                                End If
                                ProFind = True
                                Exit For
                            End If
                        Next
                        ' No matching process was found, so the result is 1, which the code test
                        ' below rejects.
                        If ProFind = False Then PTypeChk = 1
                    ElseIf SoftName = "一般壁量計算Pro" Then
                        ProFind = False
                        For Each p1 As Process In Process.GetProcesses()
                            If p1.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, ChkDate)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Close()
                                End If
                                ProFind = True
                                Exit For
                            End If
                        Next
                        If ProFind = False Then PTypeChk = 1
                    ElseIf SoftName = "性能表示計算" Then
                        ProFind = False
                        For Each p1 As Process In Process.GetProcesses()
                            If p1.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, ChkDate)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Close()
                                End If
                                ProFind = True
                                Exit For
                            End If
                        Next
                        If ProFind = False Then PTypeChk = 1
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' Registry path: the stored value is Base64-decoded and read as UTF-8 text.
                ' Close() on an empty value does not return, so decoding still runs afterwards.
                PASSWORD1 = GetSetting(Module1.RG1REED, Module1.RG2REED, Module1.RG3REED)
                If PASSWORD1 = "" Then
                    Close()
                End If
                Dim PwDT() As Byte
                PwDT = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(PwDT)
                Time_PASSWORD1(0) = ""
                ' Time_PASSWORD1(0) is built from the middle two characters of four settings, and
                ' only settings exactly four characters long contribute. Example: "a12b" adds
                ' "12".
                W = GetSetting("CyveVan", "Settei", "Ktsc01")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc02")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc03")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc04")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)

                Time_PASSWORD1(3) = ""
                Dim reg As RegistryKey
                reg = Registry.CurrentUser
                ' OpenSubKey returns Nothing when the key is missing. In that case
                ' Time_PASSWORD1(2) and (3) both stay empty.
                reg = reg.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If reg IsNot Nothing Then
                    W = reg.GetValue("ProNo01")
                    ' Same four-character rule as above, applied to ProNo01–ProNo04 and collected
                    ' into Time_PASSWORD1(3).
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                    W = reg.GetValue("ProNo02")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = reg.GetValue("ProNo03")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = reg.GetValue("ProNo04")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    ' Joins ProNo08, ProNo09 and ProNo10 with hyphens. Example: values A, B and C
                    ' give "A-B-C".
                    Time_PASSWORD1(2) = reg.GetValue("ProNo08")
                    W = reg.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = reg.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' PTypeChk is reset to 1 before PasswordCHK37, so only that routine can move it
                ' off 1. If it stays 1 the form is closed.
                PTypeChk = 1
                If PASSWORD1 <> "" Then PasswordCHK37()
                If PTypeChk = 1 Then
                    Close()
                End If
            End If
            ' The empty Then branch means "continue" for these two codes. The other four codes
            ' continue only when Siyoban5 is nonempty and PrintkakuninChk9 is 42. Every other
            ' value, including 1, returns without drawing anything.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
            ElseIf (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And Siyoban5 <> "" And PrintkakuninChk9 = 42 Then
            Else
                Exit Sub
            End If
            ' For the first two codes the whole check is repeated, and afterwards only those same
            ' two codes let drawing go ahead. The other four codes skip this repeat and go
            ' straight to drawing.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
                If Dir(Application.StartupPath & "\Ka5HspCk2" & ".exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1" & ".exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3" & ".exe") <> "" Then
                    If Dir(TempPath & "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        SoftName = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        ChkDate = CDate(LineInput(fileNO))
                        FileClose(fileNO)
                        If SoftName = "一般壁量計算" Then
                            ProFind = False
                            For Each p1 As Process In Process.GetProcesses()
                                If p1.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, ChkDate)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        Close()
                                    End If
                                    ProFind = True
                                    Exit For
                                End If
                            Next
                            If ProFind = False Then PTypeChk = 1
                        ElseIf SoftName = "一般壁量計算Pro" Then
                            ProFind = False
                            For Each p1 As Process In Process.GetProcesses()
                                If p1.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, ChkDate)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Close()
                                    End If
                                    ProFind = True
                                    Exit For
                                End If
                            Next
                            If ProFind = False Then PTypeChk = 1
                        ElseIf SoftName = "性能表示計算" Then
                            ProFind = False
                            For Each p1 As Process In Process.GetProcesses()
                                If p1.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, ChkDate)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Close()
                                    End If
                                    ProFind = True
                                    Exit For
                                End If
                            Next
                            If ProFind = False Then PTypeChk = 1
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' Same registry read as in the first pass. Here no Close() follows a result of
                    ' 1, because the code test just below returns instead.
                    PASSWORD1 = GetSetting(Module1.RG1REED, Module1.RG2REED, Module1.RG3REED)
                    If PASSWORD1 = "" Then
                        Close()
                    End If
                    Dim PwDT() As Byte
                    PwDT = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(PwDT)
                    Time_PASSWORD1(0) = ""
                    W = GetSetting("CyveVan", "Settei", "Ktsc01")
                    If Len(W) = 4 Then Time_PASSWORD1(0) = Mid(W, 2, 2)
                    W = GetSetting("CyveVan", "Settei", "Ktsc02")
                    If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    W = GetSetting("CyveVan", "Settei", "Ktsc03")
                    If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    W = GetSetting("CyveVan", "Settei", "Ktsc04")
                    If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)

                    Time_PASSWORD1(3) = ""
                    Dim reg As RegistryKey
                    reg = Registry.CurrentUser
                    reg = reg.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If reg IsNot Nothing Then
                        W = reg.GetValue("ProNo01")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                        W = reg.GetValue("ProNo02")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        W = reg.GetValue("ProNo03")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        W = reg.GetValue("ProNo04")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        Time_PASSWORD1(2) = reg.GetValue("ProNo08")
                        W = reg.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = reg.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then PasswordCHK37()
                End If
                ' A repeat that produces any other code, including 1, ends the method before
                ' anything is drawn.
                If Not (PTypeChk = 3780268 Or PTypeChk = 1681963370) Then
                    Exit Sub
                End If
            End If
        End If
        ' With HiutiUMU(1) equal to 0 no table is drawn, but the disposal and the final check at
        ' the end still run.
        If HiutiUMU(1) = 0 Then
        Else
            pn.Width = 0.1
            ' With Kaidate 1 and HiutiUMU(2) positive, the table continues the previous section
            ' with a small gap and a top rule and no title. Otherwise a 12-point title is centred
            ' near PTop. Example: a title 30 units wide gets X = PLeft + 75.
            If Kaidate = 1 And HiutiUMU(2) > 0 Then
                InjiTop += 3
                ' InjiWW1 remembers the top rule's Y so the two outer vertical borders can be
                ' drawn up to it once the table height is known.
                InjiWW1 = InjiTop
                g.DrawLine(pn, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)
            Else
                FontSise = 12
                WKfont.Dispose()
                WKfont = New Font(InsatuFont, FontSise, FontStyle.Regular)
                W = "火 打 構 面"
                WWID = g.MeasureString(W, WKfont, 5000, SFormat)
                WPX = PLeft + (180 - WWID.Width) / 2
                WPY = PTop + 2
                g.DrawString(W, WKfont, Brushes.Black, WPX, WPY)
                InjiTop = PTop + 10
                InjiWW1 = InjiTop
                g.DrawLine(pn, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)
            End If

            ' Header rows are 3.5 units tall, and each label is centred vertically on InjiTop by
            ' subtracting half its measured height.
            InjiTop += 3.5
            FontSise = 9
            WKfont.Dispose()
            WKfont = New Font(InsatuFont, FontSise, FontStyle.Regular)
            W = "１　階"
            WWID = g.MeasureString(W, WKfont, 3000, SFormat)
            WPX = PLeft + 10
            WPY = InjiTop - (WWID.Height / 2)
            g.DrawString(W, WKfont, Brushes.Black, WPX, WPY)

            InjiTop += 3.5
            ' InjiWW2 marks where the inner vertical rules start, so the floor label row above it
            ' spans the full width.
            InjiWW2 = InjiTop
            g.DrawLine(pn, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)

            InjiTop += 3.5
            W = "(1)"
            WWID = g.MeasureString(W, WKfont, 3000, SFormat)
            ' The first column is 9 units wide and centred at PLeft + 4.5. Column d of the nine
            ' others is centred at PLeft + 18.5 + 19·d. Example: d = 0 gives 18.5, the middle of
            ' 9–28, and d = 8 gives 170.5, the middle of 161–180.
            WPX = (PLeft + 4.5) - (WWID.Width / 2)
            WPY = InjiTop - (WWID.Height / 2)
            g.DrawString(W, WKfont, Brushes.Black, WPX, WPY)
            For d = 0 To 8
                If d = 0 Then
                    W = "(2)"
                End If
                If d = 1 Then
                    W = "(3)"
                End If
                If d = 2 Then
                    W = "(4)"
                End If
                If d = 3 Then
                    W = "(5)"
                End If
                If d = 4 Then
                    W = "(6)"
                End If
                If d = 5 Then
                    W = "(7)"
                End If
                If d = 6 Then
                    W = "(8)"
                End If
                If d = 7 Then
                    W = "(9)"
                End If
                If d = 8 Then
                    W = "(10)"
                End If
                WWID = g.MeasureString(W, WKfont, 3000, SFormat)
                WPX = (PLeft + 18.5 + (d * 19)) - (WWID.Width / 2)
                WPY = InjiTop - (WWID.Height / 2)
                g.DrawString(W, WKfont, Brushes.Black, WPX, WPY)
            Next d

            InjiTop += 3.5
            W = "方"
            WWID = g.MeasureString(W, WKfont, 3000, SFormat)
            WPX = (PLeft + 4.5) - (WWID.Width / 2)
            WPY = InjiTop - (WWID.Height / 2)
            g.DrawString(W, WKfont, Brushes.Black, WPX, WPY)

            ' "方" and "向" are stacked 3.5 units apart in the first column, spanning two header
            ' rows.
            W = "向"
            WWID = g.MeasureString(W, WKfont, 3000, SFormat)
            WPX = (PLeft + 4.5) - (WWID.Width / 2)
            WPY = (InjiTop + 3.5) - (WWID.Height / 2)
            g.DrawString(W, WKfont, Brushes.Black, WPX, WPY)

            FontSise = 8
            WKfont.Dispose()
            WKfont = New Font(InsatuFont, FontSise, FontStyle.Regular)
            ' First of three 8-point header rows for columns (2) to (10). The (8)>=(6) text in the
            ' judgement column states the rule applied later.
            For d = 0 To 8
                If d = 0 Then
                    W = "耐力壁線"
                End If
                If d = 1 Then
                    W = "区画符号"
                End If
                If d = 2 Then
                    W = "面　　積"
                End If
                If d = 3 Then
                    W = "火打本数"
                End If
                If d = 4 Then
                    W = "火打１本"
                End If
                If d = 5 Then
                    W = "火打仕様"
                End If
                If d = 6 Then
                    W = "許　　容"
                End If
                If d = 7 Then
                    W = "床 倍 率"
                End If
                If d = 8 Then
                    W = "判　　定"
                End If
                WWID = g.MeasureString(W, WKfont, 3000, SFormat)
                WPX = (PLeft + 18.5 + (d * 19)) - (WWID.Width / 2)
                WPY = InjiTop - (WWID.Height / 2)
                g.DrawString(W, WKfont, Brushes.Black, WPX, WPY)
            Next d

            InjiTop += 3.5
            For d = 0 To 8
                If d = 0 Then
                    W = "の存在す"
                End If
                If d = 1 Then
                    W = ""
                End If
                If d = 2 Then
                    W = ""
                End If
                If d = 3 Then
                    W = ""
                End If
                If d = 4 Then
                    W = "負担面積"
                End If
                If d = 5 Then
                    W = "番　　号"
                End If
                If d = 6 Then
                    W = "負担面積"
                End If
                If d = 7 Then
                    W = ""
                End If
                If d = 8 Then
                    W = "(8)>=(6)"
                End If
                WWID = g.MeasureString(W, WKfont, 3000, SFormat)
                WPX = (PLeft + 18.5 + (d * 19)) - (WWID.Width / 2)
                WPY = InjiTop - (WWID.Height / 2)
                g.DrawString(W, WKfont, Brushes.Black, WPX, WPY)
            Next d

            InjiTop += 3.5

            For d = 0 To 8
                If d = 0 Then
                    W = "る通り**"
                End If
                If d = 1 Then
                    W = ""
                End If
                If d = 2 Then
                    W = "(㎡)"
                End If
                If d = 3 Then
                    W = ""
                End If
                If d = 4 Then
                    W = "(㎡)"
                End If
                If d = 5 Then
                    W = ""
                End If
                If d = 6 Then
                    W = "(㎡)"
                End If
                If d = 7 Then
                    W = ""
                End If
                If d = 8 Then
                    W = "なら　OK"
                End If
                WWID = g.MeasureString(W, WKfont, 3000, SFormat)
                WPX = (PLeft + 18.5 + (d * 19)) - (WWID.Width / 2)
                WPY = InjiTop - (WWID.Height / 2)

                ' Text from the first "*" onward is removed before drawing, so "る通り**" prints as
                ' "る通り". The width was measured before stripping, so centring uses the longer
                ' string.
                If InStr(W, "*") > 0 Then
                    W = Strings.Left(W, InStr(W, "*") - 1)
                End If
                g.DrawString(W, WKfont, Brushes.Black, WPX, WPY)
            Next d

            FontSise = 9
            WKfont.Dispose()
            WKfont = New Font(InsatuFont, FontSise, FontStyle.Regular)

            InjiTop += 3.5
            g.DrawLine(pn, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)

            ' The first axis line label sits 4 units below the header rule.
            InjiTop += 4

            W = "Ｘ"
            WWID = g.MeasureString(W, WKfont, 3000, SFormat)
            WPX = (PLeft + 4.5) - (WWID.Width / 2)
            WPY = InjiTop - (WWID.Height / 2)
            g.DrawString(W, WKfont, Brushes.Black, WPX, WPY)

            ' ListBox1 serves as a holding list for the axis keys. Each key in column 1 is stored
            ' as key·10 + 500000 and decoded by reversing the formula. Example: 3.5 is stored as
            ' 500035 and read back as 3.5. For keys from 0 up to about 49999 every stored value
            ' has the same digit count, so a text ordering would match numeric order.
            ListBox1.Items.Clear()
            For d = 0 To YukaBairituCount1X - 1
                ListBox1.Items.Add((YukaBairituKeisan1X(d, 1) * 10) + 500000)
            Next d
            kx = 0

            ' The X items are walked from last to first, and kx counts printed positions. Every
            ' item takes one 8-unit step even if no row matches it.
            For d = ListBox1.Items.Count - 1 To 0 Step -1
                For i = 0 To YukaBairituCount1X - 1
                    ' Each row whose column 1 equals the decoded key is drawn. For d ≠ 0,
                    ' duplicate matches are all drawn at the same position on top of one another.
                    If YukaBairituKeisan1X(i, 1) = (Val(ListBox1.Items(d).ToString) - 500000) / 10 Then
                        ' The X section labels its lines with the Y axis naming. Custom names come
                        ' from SinData rows of type 2 whose column 9 equals the axis number.
                        ' Otherwise the label is "Y" plus the number, the raw value, or the
                        ' JikumeiHenko result in JikuNameHen with JikumeiHoko set to 2.
                        If maincad.任意軸名ToolStripMenuItem.Checked = True Then
                            If Val(YukaBairituKeisan1X(i, 0)) > 0 Then
                                ' When several entries match, the last one wins. When none
                                ' matches, W stays empty.
                                W = ""
                                For v5 = 1 To SinCount
                                    If SinData(v5, 0) = 2 And SinData(v5, 9) = Val(YukaBairituKeisan1X(i, 0)) Then
                                        W = SinData(v5, 18)
                                    End If
                                Next v5
                            Else
                                W = ""
                            End If
                        Else
                            If maincad.デフォルトToolStripMenuItem.Checked = True Then
                                W = "Y" & YukaBairituKeisan1X(i, 0)
                            Else
                                If YJikumei = 0 Then
                                    W = "Y" & YukaBairituKeisan1X(i, 0)
                                Else
                                    If YJikumei = 3 Then
                                        W = YukaBairituKeisan1X(i, 0)
                                    Else
                                        JikumeiHoko = 2
                                        JikumeiSuji = YukaBairituKeisan1X(i, 0)
                                        JikumeiHenko()
                                        W = JikuNameHen
                                    End If
                                End If
                            End If
                        End If
                        WWID = g.MeasureString(W, WKfont, 3000, SFormat)
                        WPX = (PLeft + 11)
                        ' Axis labels sit at InjiTop + 8·kx. Region data is drawn 4 units lower,
                        ' halfway between two axis lines.
                        WPY = (InjiTop + (kx * 8)) - (WWID.Height / 2)
                        g.DrawString(W, WKfont, Brushes.Black, WPX, WPY)
                        W = "◆"
                        WWID = g.MeasureString(W, WKfont, 3000, SFormat)
                        WPX = (PLeft + 26 - WWID.Width)
                        WPY = (InjiTop + (kx * 8)) - (WWID.Height / 2)
                        g.DrawString(W, WKfont, Brushes.Black, WPX, WPY)
                        ' The item visited last (d = 0 in this reversed walk) is the closing axis
                        ' line. It gets only its label and ◆, then Exit For leaves the row search.
                        If d <> 0 Then
                            W = YukaBairituKeisan1X(i, 3)
                            WWID = g.MeasureString(W, WKfont, 3000, SFormat)
                            WPX = ((PLeft + 37.5) - (WWID.Width / 2))
                            WPY = ((InjiTop + 4) + (kx * 8)) - (WWID.Height / 2)

                            g.DrawString(W, WKfont, Brushes.Black, WPX, WPY)

                            ' Columns (4) to (7) are right-aligned at PLeft + 64, 83, 102 and 121,
                            ' each 2 units inside its column's right boundary. Area uses two
                            ' decimals and per-brace area uses one. Space(10 - Len) raises
                            ' ArgumentException for text longer than 10 characters.
                            For zzz2 = 0 To 3
                                If zzz2 = 0 Then
                                    W = Format(YukaBairituKeisan1X(i, 4), "0.00")
                                End If
                                If zzz2 = 1 Then
                                    W = YukaBairituKeisan1X(i, 5)
                                End If
                                If zzz2 = 2 Then
                                    W = Format(YukaBairituKeisan1X(i, 6), "0.0")
                                End If
                                If zzz2 = 3 Then
                                    W = YukaBairituKeisan1X(i, 7)
                                End If
                                W = Space(10 - Len(W)) & W
                                WPX = (PLeft + 64 + (zzz2 * 19)) - (g.MeasureString(W, WKfont, 3000, SFormat)).Width
                                WPY = ((InjiTop + 4) + (kx * 8)) - (g.MeasureString(W, WKfont, 3000, SFormat)).Height / 2
                                g.DrawString(W, WKfont, Brushes.Black, WPX, WPY)
                            Next zzz2

                            ' The allowed per-brace area for column (8) depends on the spec number
                            ' in column 7 and on YukaBairituChk. Example: spec 34 gives "3.3" when
                            ' the flag is False. When it is True, 34 falls through to "5.0", or to
                            ' blank if the brace count is 0.
                            If YukaBairituChk = False Then

                                If (Val(YukaBairituKeisan1X(i, 7)) >= 21 And Val(YukaBairituKeisan1X(i, 7)) <= 23) Or (Val(YukaBairituKeisan1X(i, 7)) >= 30 And Val(YukaBairituKeisan1X(i, 7)) <= 32) Then
                                    W = "2.5"
                                ElseIf (Val(YukaBairituKeisan1X(i, 7)) >= 24 And Val(YukaBairituKeisan1X(i, 7)) <= 26) Or (Val(YukaBairituKeisan1X(i, 7)) >= 33 And Val(YukaBairituKeisan1X(i, 7)) <= 35) Then
                                    W = "3.3"
                                Else
                                    If YukaBairituKeisan1X(i, 5) = 0 Then
                                        W = ""
                                    Else
                                        W = "5.0"
                                    End If
                                End If
                            Else
                                If (Val(YukaBairituKeisan1X(i, 7)) >= 21 And Val(YukaBairituKeisan1X(i, 7)) <= 23) Then
                                    W = "2.5"
                                ElseIf (Val(YukaBairituKeisan1X(i, 7)) >= 24 And Val(YukaBairituKeisan1X(i, 7)) <= 26) Then
                                    W = "3.75"
                                Else
                                    If YukaBairituKeisan1X(i, 5) = 0 Then
                                        W = ""
                                    Else
                                        W = "5.0"
                                    End If
                                End If
                            End If

                            ' Val of a blank gives 0, so a row with no braces has KyoyoMen 0.
                            KyoyoMen = Val(W)
                            W = Space(10 - Len(W)) & W
                            WPX = (PLeft + 140) - (g.MeasureString(W, WKfont, 3000, SFormat)).Width
                            WPY = ((InjiTop + 4) + (kx * 8)) - (g.MeasureString(W, WKfont, 3000, SFormat)).Height / 2
                            g.DrawString(W, WKfont, Brushes.Black, WPX, WPY)
                            ' The floor ratio in column (9) is printed only when the per-brace
                            ' area is at most 5. Example: 4.8 is printed and 5.2 leaves the cell
                            ' blank.
                            If Val(YukaBairituKeisan1X(i, 6)) <= 5 Then
                                W = Format(YukaBairituKeisan1X(i, 8), "0.00")
                                W = Space(10 - Len(W)) & W
                                WPX = (PLeft + 159) - (g.MeasureString(W, WKfont, 3000, SFormat)).Width
                                WPY = ((InjiTop + 4) + (kx * 8)) - (g.MeasureString(W, WKfont, 3000, SFormat)).Height / 2
                                g.DrawString(W, WKfont, Brushes.Black, WPX, WPY)
                            End If

                            ' "OK" appears only when the brace count is nonzero, the spec
                            ' number is positive and column (8) is at least column (6).
                            If YukaBairituKeisan1X(i, 5) = 0 Then
                                W = ""
                            Else
                                ' Example: spec 25 with the flag False gives KyoyoMen 3.3. A
                                ' per-brace area of 3.1 shows "OK", while 3.4 leaves the cell
                                ' blank.
                                If Val(YukaBairituKeisan1X(i, 7)) > 0 And KyoyoMen >= Val(YukaBairituKeisan1X(i, 6)) Then
                                    W = "OK"
                                Else
                                    W = ""
                                End If
                            End If
                            WWID = g.MeasureString(W, WKfont, 3000, SFormat)
                            WPX = ((PLeft + 170.5) - (WWID.Width / 2))
                            WPY = ((InjiTop + 4) + (kx * 8)) - (WWID.Height / 2)
                            g.DrawString(W, WKfont, Brushes.Black, WPX, WPY)
                        Else
                            Exit For
                        End If

                    End If

                Next i
                ' The position advances once per list item, so axis lines stay 8 units apart
                ' whatever the row matches were.
                kx += 1
            Next d


            ' Example with 4 entries: short separators in column (2) at +4, +12 and +20 split the
            ' axis labels. Separators from X = 28 rightwards at +8 and +16 split the three region
            ' rows, and InjiTop then moves down 4 + 24. With no entries it only moves down 4.
            If YukaBairituCount1X - 1 >= 0 Then
                For d = 1 To YukaBairituCount1X - 1
                    g.DrawLine(pn, CSng(PLeft + 9), InjiTop + (d * 8) - 4, CSng(PLeft + 28), InjiTop + (d * 8) - 4)
                Next d
                If YukaBairituCount1X - 2 > 0 Then
                    For d = 1 To YukaBairituCount1X - 2
                        g.DrawLine(pn, CSng(PLeft + 28), InjiTop + (d * 8), CSng(PLeft + 180), InjiTop + (d * 8))
                    Next d
                End If
                InjiTop = (InjiTop + 4) + ((YukaBairituCount1X - 1) * 8)
            Else
                InjiTop += 4
            End If

            ' Closes the X section. The Y section below starts 4 units lower.
            g.DrawLine(pn, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)

            InjiTop += 4

            W = "Ｙ"
            WWID = g.MeasureString(W, WKfont, 3000, SFormat)
            WPX = (PLeft + 4.5) - (WWID.Width / 2)
            WPY = InjiTop - (WWID.Height / 2)
            g.DrawString(W, WKfont, Brushes.Black, WPX, WPY)

            ' Same encode-and-decode use of ListBox1 as for X, this time with the Y entries.
            ListBox1.Items.Clear()
            For d = 0 To YukaBairituCount1Y - 1
                ListBox1.Items.Add((YukaBairituKeisan1Y(d, 1) * 10) + 500000)
            Next d
            kx = 0

            ' The Y items are walked forward, so here the last item (Count - 1) is the closing
            ' line without a region row.
            For d = 0 To ListBox1.Items.Count - 1
                For i = 0 To YukaBairituCount1Y - 1
                    If YukaBairituKeisan1Y(i, 1) = (Val(ListBox1.Items(d).ToString) - 500000) / 10 Then
                        ' Mirrors the X naming with the axes swapped: SinData type 1, an "X"
                        ' prefix, XJikumei, and JikumeiHoko set to 1.
                        If maincad.任意軸名ToolStripMenuItem.Checked = True Then
                            If Val(YukaBairituKeisan1Y(i, 0)) > 0 Then
                                W = ""
                                For v5 = 1 To SinCount
                                    If SinData(v5, 0) = 1 And SinData(v5, 9) = Val(YukaBairituKeisan1Y(i, 0)) Then
                                        W = SinData(v5, 18)
                                    End If
                                Next v5
                            Else
                                W = ""
                            End If
                        Else
                            If maincad.デフォルトToolStripMenuItem.Checked = True Then
                                W = "X" & YukaBairituKeisan1Y(i, 0)
                            Else
                                If XJikumei = 0 Then
                                    W = "X" & YukaBairituKeisan1Y(i, 0)
                                Else
                                    If XJikumei = 3 Then
                                        W = YukaBairituKeisan1Y(i, 0)
                                    Else
                                        JikumeiHoko = 1
                                        JikumeiSuji = YukaBairituKeisan1Y(i, 0)
                                        JikumeiHenko()
                                        W = JikuNameHen
                                    End If
                                End If
                            End If
                        End If
                        WWID = g.MeasureString(W, WKfont, 3000, SFormat)
                        WPX = (PLeft + 11)
                        WPY = (InjiTop + (kx * 8)) - (WWID.Height / 2)
                        g.DrawString(W, WKfont, Brushes.Black, WPX, WPY)
                        W = "◆"
                        WWID = g.MeasureString(W, WKfont, 3000, SFormat)
                        WPX = (PLeft + 26 - WWID.Width)
                        WPY = (InjiTop + (kx * 8)) - (WWID.Height / 2)
                        g.DrawString(W, WKfont, Brushes.Black, WPX, WPY)
                        If d <> ListBox1.Items.Count - 1 Then
                            W = YukaBairituKeisan1Y(i, 3)
                            WWID = g.MeasureString(W, WKfont, 3000, SFormat)
                            WPX = ((PLeft + 37.5) - (WWID.Width / 2))
                            WPY = ((InjiTop + 4) + (kx * 8)) - (WWID.Height / 2)

                            g.DrawString(W, WKfont, Brushes.Black, WPX, WPY)

                            For zzz2 = 0 To 3
                                If zzz2 = 0 Then
                                    W = Format(YukaBairituKeisan1Y(i, 4), "0.00")
                                End If
                                If zzz2 = 1 Then
                                    W = YukaBairituKeisan1Y(i, 5)
                                End If
                                If zzz2 = 2 Then
                                    W = Format(YukaBairituKeisan1Y(i, 6), "0.0")
                                End If
                                If zzz2 = 3 Then
                                    W = YukaBairituKeisan1Y(i, 7)
                                End If
                                W = Space(10 - Len(W)) & W
                                WPX = (PLeft + 64 + (zzz2 * 19)) - (g.MeasureString(W, WKfont, 3000, SFormat)).Width
                                WPY = ((InjiTop + 4) + (kx * 8)) - (g.MeasureString(W, WKfont, 3000, SFormat)).Height / 2
                                g.DrawString(W, WKfont, Brushes.Black, WPX, WPY)
                            Next zzz2
                            ' Same allowed-area table as in the X section, keyed on this row's
                            ' spec number.
                            If YukaBairituChk = False Then

                                If (Val(YukaBairituKeisan1Y(i, 7)) >= 21 And Val(YukaBairituKeisan1Y(i, 7)) <= 23) Or (Val(YukaBairituKeisan1Y(i, 7)) >= 30 And Val(YukaBairituKeisan1Y(i, 7)) <= 32) Then
                                    W = "2.5"
                                ElseIf (Val(YukaBairituKeisan1Y(i, 7)) >= 24 And Val(YukaBairituKeisan1Y(i, 7)) <= 26) Or (Val(YukaBairituKeisan1Y(i, 7)) >= 33 And Val(YukaBairituKeisan1Y(i, 7)) <= 35) Then
                                    W = "3.3"
                                Else
                                    If YukaBairituKeisan1Y(i, 5) = 0 Then
                                        W = ""
                                    Else
                                        W = "5.0"
                                    End If
                                End If
                            Else
                                If (Val(YukaBairituKeisan1Y(i, 7)) >= 21 And Val(YukaBairituKeisan1Y(i, 7)) <= 23) Then
                                    W = "2.5"
                                ElseIf (Val(YukaBairituKeisan1Y(i, 7)) >= 24 And Val(YukaBairituKeisan1Y(i, 7)) <= 26) Then
                                    W = "3.75"
                                Else
                                    If YukaBairituKeisan1Y(i, 5) = 0 Then
                                        W = ""
                                    Else
                                        W = "5.0"
                                    End If
                                End If
                            End If

                            KyoyoMen = Val(W)
                            W = Space(10 - Len(W)) & W
                            WPX = (PLeft + 140) - (g.MeasureString(W, WKfont, 3000, SFormat)).Width
                            WPY = ((InjiTop + 4) + (kx * 8)) - (g.MeasureString(W, WKfont, 3000, SFormat)).Height / 2
                            g.DrawString(W, WKfont, Brushes.Black, WPX, WPY)
                            If Val(YukaBairituKeisan1Y(i, 6)) <= 5 Then
                                W = Format(YukaBairituKeisan1Y(i, 8), "0.00")
                                W = Space(10 - Len(W)) & W
                                WPX = (PLeft + 159) - (g.MeasureString(W, WKfont, 3000, SFormat)).Width
                                WPY = ((InjiTop + 4) + (kx * 8)) - (g.MeasureString(W, WKfont, 3000, SFormat)).Height / 2
                                g.DrawString(W, WKfont, Brushes.Black, WPX, WPY)
                            End If

                            ' Same OK rule as in the X section: nonzero count, positive spec, and
                            ' column (8) at least column (6).
                            If YukaBairituKeisan1Y(i, 5) = 0 Then
                                W = ""
                            Else
                                If Val(YukaBairituKeisan1Y(i, 7)) > 0 And KyoyoMen >= Val(YukaBairituKeisan1Y(i, 6)) Then
                                    W = "OK"
                                Else
                                    W = ""
                                End If
                            End If
                            WWID = g.MeasureString(W, WKfont, 3000, SFormat)
                            WPX = ((PLeft + 170.5) - (WWID.Width / 2))
                            WPY = ((InjiTop + 4) + (kx * 8)) - (WWID.Height / 2)
                            g.DrawString(W, WKfont, Brushes.Black, WPX, WPY)
                        Else
                            Exit For
                        End If

                    End If

                Next i
                kx += 1
            Next d

            ' Same separator layout and cursor advance as in the X section, using the Y entry
            ' count.
            If YukaBairituCount1Y - 1 >= 0 Then
                For d = 1 To YukaBairituCount1Y - 1
                    g.DrawLine(pn, CSng(PLeft + 9), InjiTop + (d * 8) - 4, CSng(PLeft + 28), InjiTop + (d * 8) - 4)
                Next d
                If YukaBairituCount1Y - 2 > 0 Then
                    For d = 1 To YukaBairituCount1Y - 2
                        g.DrawLine(pn, CSng(PLeft + 28), InjiTop + (d * 8), CSng(PLeft + 180), InjiTop + (d * 8))
                    Next d
                End If
                InjiTop = (InjiTop + 4) + ((YukaBairituCount1Y - 1) * 8)
            Else
                InjiTop += 4
            End If

            g.DrawLine(pn, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)
            ' The outer borders run from InjiWW1 and the inner rules from InjiWW2. The eight rules
            ' at 28 + 19·d (28 to 161) bound the nine data columns.
            g.DrawLine(pn, CSng(PLeft), InjiWW1, CSng(PLeft), InjiTop)
            g.DrawLine(pn, CSng(PLeft + 9), InjiWW2, CSng(PLeft + 9), InjiTop)
            For d = 0 To 7
                g.DrawLine(pn, CSng(PLeft + 28 + (d * 19)), InjiWW2, CSng(PLeft + 28 + (d * 19)), InjiTop)
            Next d
            g.DrawLine(pn, CSng(PLeft + 180), InjiWW1, CSng(PLeft + 180), InjiTop)

            WKfont.Dispose()
            WKfont = New Font(InsatuFont, 8, FontStyle.Regular)
            ' "＊" is measured only to get a text height, which places the note lines at +3 and +6
            ' below the table.
            W = "＊"
            WWID = g.MeasureString(W, WKfont, 5000, SFormat)

            W = "・同一区画内に複数の火打仕様がある場合は、不利な条件で算定する。"
            WPX = PLeft
            WPY = (InjiTop + 3) - WWID.Height / 2
            g.DrawString(W, WKfont, Brushes.Black, WPX, WPY)
            ' The truncation note is printed only when HiutiMensekiChk is 1.
            If HiutiMensekiChk = 1 Then
                W = "・負担面積は、小数点第２位以下を切捨（木造住宅のための住宅性能表示 平成21年7月 構造編99頁参照）"
                WPX = PLeft
                WPY = (InjiTop + 6) - WWID.Height / 2
                g.DrawString(W, WKfont, Brushes.Black, WPX, WPY)
            End If
        End If
        ' Disposes the drawing objects before the final check, which may close the form.
        pn.Dispose()
        br1.Dispose()
        WKfont.Dispose()

        ' Final check: only the first helper executable found, in the order Ck2, Ck3, Ck1, is
        ' considered. If its process is running the method returns. Otherwise control falls
        ' through to Me.Close().
        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath & "\Ka5HspCk2" & ".exe") <> "" Then
                For Each p1 As Process In Process.GetProcesses()
                    If p1.ProcessName = "Ka5HspCk2" Then
                        Exit Sub
                    End If
                Next
            ElseIf Dir(Application.StartupPath & "\Ka5HspCk3" & ".exe") <> "" Then
                For Each p1 As Process In Process.GetProcesses()
                    If p1.ProcessName = "Ka5HspCk3" Then
                        Exit Sub
                    End If
                Next
            ElseIf Dir(Application.StartupPath & "\Ka5HspCk1" & ".exe") <> "" Then
                For Each p1 As Process In Process.GetProcesses()
                    If p1.ProcessName = "Ka5HspCk1" Then
                        Exit Sub
                    End If
                Next
            Else
                ' With no helper executable present, the registry string is decoded again and its
                ' prefix and suffix are compared.
                W = GetSetting(Module1.RG1REED, Module1.RG2REED, Module1.RG3REED)
                If W <> "" Then
                    Dim DT() As Byte
                    DT = System.Convert.FromBase64String(W)
                    W = System.Text.Encoding.UTF8.GetString(DT)
                    ' The first five and the last three characters must match the stored constants
                    ' for the method to return without closing the form.
                    If Strings.Left(W, 5) = abcKbPw Or Strings.Left(W, 5) = RbcKbPw Then
                        If (Strings.Right(W, 3) = abdKbPw Or Strings.Right(W, 3) = RbdKbPw Or Strings.Right(W, 3) = abeKbPw) Then
                            Exit Sub
                        End If
                    End If
                End If

            End If
            Me.Close()
        End If

    End Sub
End Class
