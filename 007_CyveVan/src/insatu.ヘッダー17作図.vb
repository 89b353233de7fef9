' Draws one page's header block onto a print Graphics in millimetres: a version and date line, the
' Komoku(0) line, optional qualification and name lines, then a large silver watermark unless
' PTypeChk holds one of the accepted codes, then an optional page number. The method first clears
' the ten PrintkakuninChk flags and Siyoban5, and within this method they get nonzero values and
' the watermark text only on the paths that draw a watermark. PTypeChk is shared state. When it is
' not 1, the header pass resolves it either from ka5work.DAT plus a matching running Ka5HspCk
' process, or from registry values followed by PasswordCHK29. The watermark pass runs the same
' resolution again, calling PasswordCHK30 or PasswordCHK31, but only when PTypeChk already holds
' an accepted code. PrintMaisu carries the page counter between calls and is advanced once per
' call when page numbers are switched on.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switches g's PageUnit to millimetres, so every coordinate below is in mm from the printable
    ''' origin while fonts keep their point sizes. Results go onto the page and also into the shared
    ''' fields PLeft, PTop, PTypeChk, PrintMaisu, Siyoban5 and the PrintkakuninChk flags.
    ''' </summary>
    Private Sub ヘッダー17作図(g As Graphics)
        Dim p As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim b As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim sngPoint As Single = 9
        ' Starts at 9 pt but is disposed and replaced before any text is drawn; each later size
        ' change disposes the previous Font first, so only one Font is alive at a time.
        Dim fo As New Font(InsatuFont, sngPoint, FontStyle.Regular)
        Dim strSize As SizeF
        Dim fileName As String
        Dim oTime As Date
        Dim pspec As System.Diagnostics.Process
        Dim TxtPoint As Single
        Dim rsf As Single
        Dim sf As StringFormat
        Dim passBytes As Byte()
        Dim regKey As Microsoft.Win32.RegistryKey
        ' A default StringFormat shared by every MeasureString call below, so watermark and
        ' page-number widths are measured the same way.
        sf = New StringFormat()
        ' Jumps to nexstart at the bottom, which clears the watermark flags and Siyoban5 and then
        ' returns to label 1, so a page drawn without a watermark never keeps values left over
        ' from a previous page.
        GoTo nexstart '2010/06/21 PrintPage_2
1:
        With g
            .PageUnit = GraphicsUnit.Millimeter
            ' The left margin makes up for a small printer hard offset: an offset of 3 gives 20 -
            ' 3 = 17 mm, while any offset above 5 falls back to a fixed 15 mm.
            If PrOffsetX <= 5 Then
                PLeft = 20 - PrOffsetX
            Else
                PLeft = 15 '2010/06/16
            End If
            ' The top margin follows the same rule with a 15 mm base: an offset of 4 gives 11 mm,
            ' and anything above 5 gives 10 mm.
            If PrOffsetY <= 5 Then
                PTop = 15 - PrOffsetY
            Else
                PTop = 10 '2010/06/16
            End If
            ' When the page number is centred at the bottom, the whole header moves 4 mm left; the
            ' bottom-centre page number is later placed from this shifted PLeft too.
            If Check頁印刷中央下.Checked = True Then
                PLeft = PLeft - 4
            End If

            ' Val yields 0 for an empty or non-numeric DATEprint, so in that case only the product
            ' and VERSION text is printed; otherwise DATEprint is placed in front of it with two
            ' spaces.
            If Val(DATEprint) = 0 Then
                W = "/壁Check５ " & VERSION & "/"
            Else
                W = DATEprint & "  /壁Check５ " & VERSION & "/"
            End If

            ' Header text is drawn at 8 pt.
            sngPoint = 8
            fo.Dispose()
            fo = New Font(InsatuFont, sngPoint, FontStyle.Regular)
            ' With HeimenBairitu 1.4 every header line sits 5 mm lower than in the other case
            ' (PTop - 5 against PTop - 10 here); the same shift is kept for each line below, so
            ' the 3 mm spacing between lines stays unchanged.
            If HeimenBairitu = 1.4 Then '@130520
                .DrawString(W, fo, Brushes.Black, PLeft, PTop - 5)
            Else
                .DrawString(W, fo, Brushes.Black, PLeft, PTop - 10)
            End If
            ' Komoku(0) goes on the second line, 3 mm below the version line.
            W = Komoku(0)
            If HeimenBairitu = 1.4 Then '@130520
                .DrawString(W, fo, Brushes.Black, PLeft, PTop - 2)
            Else
                .DrawString(W, fo, Brushes.Black, PLeft, PTop - 7)
            End If
            ' The qualification and name lines print only when SikakuNamePrint is 1, and each one
            ' only when its Komoku entry is non-empty.
            If SikakuNamePrint = 1 Then '2010/06/13
                '2010/06/13
                If Komoku(7) <> "" Then
                    W = "資格：" & Komoku(7)
                    If HeimenBairitu = 1.4 Then '@130520
                        .DrawString(W, fo, Brushes.Black, PLeft, PTop + 1)
                    Else
                        .DrawString(W, fo, Brushes.Black, PLeft, PTop - 4)
                    End If
                End If
                '2010/06/13
                If Komoku(4) <> "" Then
                    W = "氏名：" & Komoku(4)
                    ' The name goes on the line below the qualification when one was printed;
                    ' otherwise it moves up into the qualification's slot, so no blank line is
                    ' left.
                    If Komoku(7) <> "" Then
                        If HeimenBairitu = 1.4 Then '@130520
                            .DrawString(W, fo, Brushes.Black, PLeft, PTop + 4)
                        Else
                            .DrawString(W, fo, Brushes.Black, PLeft, PTop - 1)
                        End If
                    Else
                        If HeimenBairitu = 1.4 Then '@130520
                            .DrawString(W, fo, Brushes.Black, PLeft, PTop + 1)
                        Else
                            .DrawString(W, fo, Brushes.Black, PLeft, PTop - 4)
                        End If
                    End If
                End If
            End If '資格、氏名
            ' When PTypeChk is already 1 the whole resolution is skipped and control drops to
            ' label 99; any other value, including an accepted code from an earlier page, is
            ' resolved again.
            If PTypeChk <> 1 Then
                ' If any one of the three Ka5HspCk executables sits beside the application, the
                ' work-file route is used; otherwise the registry route in the Else branch is
                ' taken.
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                    ' Without the work file, PTypeChk is simply set to 1.
                    If Dir(TempPath & "ka5work.DAT") <> "" Then
                        fileNO = FreeFile() ''2005/01/20 McpWINUSBを削除
                        ' The work file is read as three lines in a fixed order: a product name, a
                        ' value stored into USBID, and a date/time. FreeFile picks an unused file
                        ' number, which is kept in the shared fileNO.
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        fileName = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        ' CDate throws if the third line is not a parsable date, and nothing here
                        ' catches it, so a malformed work file ends the whole draw with an
                        ' exception.
                        oTime = CDate(LineInput(fileNO))
                        FileClose(fileNO) ''2005/01/20 McpWINUSBを削除
                        ' Each recognised product name is paired with one process name and one
                        ' code; an unrecognised name sets PTypeChk to 1.
                        If fileName = "一般壁量計算" Then '2010/05/09
                            ' Scans the running processes. Only the first one named Ka5HspCk1
                            ' matters, because both of the inner outcomes leave the loop with
                            ' GoTo.
                            For Each pspec In System.Diagnostics.Process.GetProcesses
                                If pspec.ProcessName = "Ka5HspCk1" Then '2010/06/12
                                    ' DateDiff with "d" counts day boundaries crossed, so the
                                    ' absolute value is below 1 only when Datechk and the file's
                                    ' time fall on the same calendar day; 10:00 and 23:00 of one
                                    ' day pass, while 23:00 and 01:00 of the next day do not.
                                    If Math.Abs(DateDiff("d", Datechk, oTime)) < 1 Then '2010/06/12
                                        ' On a same-day match the product's code is stored and the
                                        ' rest of the check is skipped.
                                        PTypeChk = 2789100
                                        GoTo 99 'スキップ
                                    End If '2010/06/12
                                    ' A matching process on a different day requests the form to
                                    ' close, then still jumps to 99, so header and watermark
                                    ' drawing continue on this call.
                                    Me.Close() '2010/06/12
                                    GoTo 99 'スキップ
                                End If
                            Next
                            ' Reached only when no process of that name is running.
                            PTypeChk = 1

                        ElseIf fileName = "一般壁量計算Pro" Then '2010/05/09
                            ' Same pattern as above, for the Pro product name paired with
                            ' Ka5HspCk3 and its own code.
                            For Each pspec In System.Diagnostics.Process.GetProcesses
                                If pspec.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, oTime)) < 1 Then  '@2010/08/19
                                        PTypeChk = 2789200
                                        GoTo 99 'スキップ
                                    End If '@2010/08/19
                                    Me.Close() '@2010/08/19
                                    GoTo 99 'スキップ
                                End If
                            Next
                            PTypeChk = 1

                        ElseIf fileName = "性能表示計算" Then '2010/05/09
                            ' Same pattern for the third product name, paired with Ka5HspCk2.
                            For Each pspec In System.Diagnostics.Process.GetProcesses
                                If pspec.ProcessName = "Ka5HspCk2" Then '2010/05/09
                                    If Math.Abs(DateDiff("d", Datechk, oTime)) < 1 Then  '@2010/08/19
                                        PTypeChk = 3780268
                                        GoTo 99 'スキップ
                                    End If '@2010/08/19
                                    Me.Close() '2010/06/12
                                    GoTo 99 'スキップ
                                End If
                            Next
                            PTypeChk = 1
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' Registry route: PASSWORD1 is read from the setting named by RG1REED, RG2REED
                    ' and RG3REED. An empty value requests a close, but execution continues with
                    ' the empty string.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    ' The stored value is Base64 text of UTF-8 bytes. An empty string decodes to
                    ' an empty array and so to an empty PASSWORD1, while text that is not valid
                    ' Base64 makes FromBase64String throw.
                    passBytes = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(passBytes)
                    ' Time_PASSWORD1(0) collects the middle two characters of each of the four
                    ' Ktsc settings that are exactly four characters long. A value like "a12b"
                    ' contributes "12", and any other length contributes nothing, so the result
                    ' has 0 to 8 characters.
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
                    ' Time_PASSWORD1(3) is built the same way from ProNo01 to ProNo04 under the
                    ' current user's abhKbPw key. When that key is missing, OpenSubKey returns
                    ' Nothing and both (3) and (2) stay empty.
                    Time_PASSWORD1(3) = ""
                    regKey = Microsoft.Win32.Registry.CurrentUser
                    regKey = regKey.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If regKey IsNot Nothing Then
                        W = CStr(regKey.GetValue("ProNo01"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = CStr(regKey.GetValue("ProNo02"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = CStr(regKey.GetValue("ProNo03"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = CStr(regKey.GetValue("ProNo04"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens, so
                        ' "A", "B" and "C" become "A-B-C". A missing value adds nothing between
                        ' the hyphens, giving for example "A--C".
                        Time_PASSWORD1(2) = CStr(regKey.GetValue("ProNo08"))
                        W = CStr(regKey.GetValue("ProNo09"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = CStr(regKey.GetValue("ProNo10"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If
                    ' PTypeChk is preset to 1 before PasswordCHK29 runs, and PasswordCHK29 is
                    ' skipped when the decoded PASSWORD1 is empty.
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK29()
                    End If
                End If
            End If

99:
        End With
        ' Watermark decision. The accepted state is PTypeChk 3780268 or 1681963370 on its own, or
        ' 2789100, 2789200, 1986250000 or 1986350000 together with TaiSinTokyu and TaiHuTokyu both
        ' equal to 1. This test is repeated in four places below, and all four must stay
        ' identical.
        If HeimenBairitu = 1.4 Then '@130520
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or _
               ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
               (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                ' For an accepted state the whole resolution runs again with the same work-file
                ' and registry steps, ending at label 100 instead of 99.
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                    If Dir(TempPath & "ka5work.DAT") <> "" Then
                        fileNO = FreeFile() ''2005/01/20 McpWINUSBを削除
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        fileName = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        oTime = CDate(LineInput(fileNO))
                        FileClose(fileNO) ''2005/01/20 McpWINUSBを削除
                        If fileName = "一般壁量計算" Then '2010/05/09
                            For Each pspec In System.Diagnostics.Process.GetProcesses
                                If pspec.ProcessName = "Ka5HspCk1" Then '2010/06/12
                                    If Math.Abs(DateDiff("d", Datechk, oTime)) < 1 Then '2010/06/12
                                        PTypeChk = 2789100
                                        GoTo 100 'スキップ
                                    End If '2010/06/12
                                    Me.Close() '2010/06/12
                                    GoTo 100 'スキップ
                                End If
                            Next
                            PTypeChk = 1

                        ElseIf fileName = "一般壁量計算Pro" Then '2010/05/09
                            For Each pspec In System.Diagnostics.Process.GetProcesses
                                If pspec.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, oTime)) < 1 Then  '@2010/08/19
                                        PTypeChk = 2789200
                                        GoTo 100 'スキップ
                                    End If '@2010/08/19
                                    Me.Close() '@2010/08/19
                                    GoTo 100 'スキップ
                                End If
                            Next
                            PTypeChk = 1

                        ElseIf fileName = "性能表示計算" Then '2010/05/09
                            For Each pspec In System.Diagnostics.Process.GetProcesses
                                If pspec.ProcessName = "Ka5HspCk2" Then '2010/05/09
                                    If Math.Abs(DateDiff("d", Datechk, oTime)) < 1 Then  '@2010/08/19
                                        PTypeChk = 3780268
                                        GoTo 100 'スキップ
                                    End If '@2010/08/19
                                    Me.Close() '2010/06/12
                                    GoTo 100 'スキップ
                                End If
                            Next
                            PTypeChk = 1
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
                    passBytes = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(passBytes)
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
                    If regKey IsNot Nothing Then
                        W = CStr(regKey.GetValue("ProNo01"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = CStr(regKey.GetValue("ProNo02"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = CStr(regKey.GetValue("ProNo03"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = CStr(regKey.GetValue("ProNo04"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = CStr(regKey.GetValue("ProNo08"))
                        W = CStr(regKey.GetValue("ProNo09"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = CStr(regKey.GetValue("ProNo10"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        ' The registry route here differs from the header pass only in calling
                        ' PasswordCHK30.
                        PasswordCHK30()
                    End If
                End If
100:
                ' If the state is still accepted after the re-check, all watermark drawing is
                ' skipped; if not, the single-word watermark below is drawn.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or _
                   ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                   (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                    GoTo 999
                End If
                ' A 72 pt bold font for the watermark, replacing the 8 pt header font.
                sngPoint = 72
                fo.Dispose()
                fo = New Font("ＭＳ ゴシック", sngPoint, FontStyle.Bold)
                W = "体験版"
                ' The layout width of 5000 lets the word be measured on one line; the size comes
                ' back in millimetres because of PageUnit.
                strSize = g.MeasureString(W, fo, 5000, sf)
                ' Centres the text on x = 105 mm: a measured width of 60 mm gives a left edge of
                ' 105 - 30 = 75 mm.
                TxtPoint = 105.0! - strSize.Width / 2.0!
                ' Five copies are stacked 50 mm apart, centred at PTop + 40, 90, 140, 190 and 240
                ' mm. With PTop 15 and a height of 25 mm, the first copy starts at y = 15 + 40 -
                ' 12.5 = 42.5 mm.
                rsf = PTop + 40 - strSize.Height / 2.0!
                g.DrawString(W, fo, Brushes.Silver, TxtPoint, rsf)
                TxtPoint = 105.0! - strSize.Width / 2.0!
                rsf = PTop + 90 - strSize.Height / 2.0!
                g.DrawString(W, fo, Brushes.Silver, TxtPoint, rsf)
                ' Siyoban5 receives the watermark text, so within this method it is non-empty only
                ' when a watermark is drawn.
                Siyoban5 = W
                TxtPoint = 105.0! - strSize.Width / 2.0!
                rsf = PTop + 140 - strSize.Height / 2.0!
                g.DrawString(W, fo, Brushes.Silver, TxtPoint, rsf) '@2010/03/25
                TxtPoint = 105.0! - strSize.Width / 2.0!
                rsf = PTop + 190 - strSize.Height / 2.0!
                g.DrawString(W, fo, Brushes.Silver, TxtPoint, rsf) '@2010/03/25
                TxtPoint = 105.0! - strSize.Width / 2.0!
                rsf = PTop + 240 - strSize.Height / 2.0!
                g.DrawString(W, fo, Brushes.Silver, TxtPoint, rsf) '@2010/04/12
                ' The ten PrintkakuninChk flags get fixed nonzero values on every watermark path
                ' and stay zero otherwise, since nexstart cleared them. The same ten values are
                ' assigned in all four watermark blocks.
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
                ' HeimenBairitu 1.4 with no accepted state: the watermark is drawn without any
                ' re-check.
                sngPoint = 72
                fo.Dispose()
                fo = New Font("ＭＳ ゴシック", sngPoint, FontStyle.Bold)
                ' Two words separated by full-width spaces, centred on x = 205 mm instead of 105
                ' mm. This matches the larger page coordinates, such as PLeft + 385, used for the
                ' page number when HeimenBairitu is not 1.
                W = "体験版　　　体験版"
                strSize = g.MeasureString(W, fo, 5000, sf)
                TxtPoint = 205.0! - strSize.Width / 2.0!
                rsf = PTop + 40 - strSize.Height / 2.0!
                g.DrawString(W, fo, Brushes.Silver, TxtPoint, rsf)
                TxtPoint = 205.0! - strSize.Width / 2.0!
                rsf = PTop + 90 - strSize.Height / 2.0!
                g.DrawString(W, fo, Brushes.Silver, TxtPoint, rsf)
                TxtPoint = 205.0! - strSize.Width / 2.0!
                rsf = PTop + 140 - strSize.Height / 2.0!
                g.DrawString(W, fo, Brushes.Silver, TxtPoint, rsf)
                TxtPoint = 205.0! - strSize.Width / 2.0!
                rsf = PTop + 190 - strSize.Height / 2.0!
                g.DrawString(W, fo, Brushes.Silver, TxtPoint, rsf) '@2010/03/25
                Siyoban5 = W
                TxtPoint = 205.0! - strSize.Width / 2.0!
                rsf = PTop + 240 - strSize.Height / 2.0!
                g.DrawString(W, fo, Brushes.Silver, TxtPoint, rsf) '@2010/04/12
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
            ' Other HeimenBairitu values with an accepted state get the same re-check as above,
            ' ending at label 101 and calling PasswordCHK31 on the registry route.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile() ''2005/01/20 McpWINUSBを削除
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    fileName = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    oTime = CDate(LineInput(fileNO))
                    FileClose(fileNO) ''2005/01/20 McpWINUSBを削除
                    If fileName = "一般壁量計算" Then '2010/05/09
                        For Each pspec In System.Diagnostics.Process.GetProcesses
                            If pspec.ProcessName = "Ka5HspCk1" Then '2010/06/12
                                If Math.Abs(DateDiff("d", Datechk, oTime)) < 1 Then '2010/06/12
                                    PTypeChk = 2789100
                                    GoTo 101 'スキップ
                                End If '2010/06/12
                                Me.Close() '2010/06/12
                                GoTo 101 'スキップ
                            End If
                        Next
                        PTypeChk = 1

                    ElseIf fileName = "一般壁量計算Pro" Then '2010/05/09
                        For Each pspec In System.Diagnostics.Process.GetProcesses
                            If pspec.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, oTime)) < 1 Then  '@2010/08/19
                                    PTypeChk = 2789200
                                    GoTo 101 'スキップ
                                End If '@2010/08/19
                                Me.Close() '@2010/08/19
                                GoTo 101 'スキップ
                            End If
                        Next
                        PTypeChk = 1

                    ElseIf fileName = "性能表示計算" Then '2010/05/09
                        For Each pspec In System.Diagnostics.Process.GetProcesses
                            If pspec.ProcessName = "Ka5HspCk2" Then '2010/05/09
                                If Math.Abs(DateDiff("d", Datechk, oTime)) < 1 Then  '@2010/08/19
                                    PTypeChk = 3780268
                                    GoTo 101 'スキップ
                                End If '@2010/08/19
                                Me.Close() '2010/06/12
                                GoTo 101 'スキップ
                            End If
                        Next
                        PTypeChk = 1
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
                passBytes = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(passBytes)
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
                If regKey IsNot Nothing Then
                    W = CStr(regKey.GetValue("ProNo01"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = CStr(regKey.GetValue("ProNo02"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(regKey.GetValue("ProNo03"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(regKey.GetValue("ProNo04"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    Time_PASSWORD1(2) = CStr(regKey.GetValue("ProNo08"))
                    W = CStr(regKey.GetValue("ProNo09"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = CStr(regKey.GetValue("ProNo10"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK31()
                End If
            End If
101:
            ' If the state is still accepted after the re-check, no watermark is drawn; otherwise
            ' the single-word watermark centred on 105 mm is drawn.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or _
               ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
               (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                GoTo 999
            End If
            sngPoint = 72
            fo.Dispose()
            fo = New Font("ＭＳ ゴシック", sngPoint, FontStyle.Bold)
            W = "体験版"
            strSize = g.MeasureString(W, fo, 5000, sf)
            TxtPoint = 105.0! - strSize.Width / 2.0!
            rsf = PTop + 40 - strSize.Height / 2.0!
            g.DrawString(W, fo, Brushes.Silver, TxtPoint, rsf)
            Siyoban5 = W
            TxtPoint = 105.0! - strSize.Width / 2.0!
            rsf = PTop + 90 - strSize.Height / 2.0!
            g.DrawString(W, fo, Brushes.Silver, TxtPoint, rsf)
            TxtPoint = 105.0! - strSize.Width / 2.0!
            rsf = PTop + 140 - strSize.Height / 2.0!
            g.DrawString(W, fo, Brushes.Silver, TxtPoint, rsf) '@2010/03/25
            TxtPoint = 105.0! - strSize.Width / 2.0!
            rsf = PTop + 190 - strSize.Height / 2.0!
            g.DrawString(W, fo, Brushes.Silver, TxtPoint, rsf) '@2010/03/25
            TxtPoint = 105.0! - strSize.Width / 2.0!
            rsf = PTop + 240 - strSize.Height / 2.0!
            g.DrawString(W, fo, Brushes.Silver, TxtPoint, rsf) '@2010/04/12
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
            ' No accepted state: the single-word watermark is drawn directly, with the same five
            ' rows and flag values.
            sngPoint = 72
            fo.Dispose()
            fo = New Font("ＭＳ ゴシック", sngPoint, FontStyle.Bold)
            W = "体験版"
            strSize = g.MeasureString(W, fo, 5000, sf)
            TxtPoint = 105.0! - strSize.Width / 2.0!
            rsf = PTop + 40 - strSize.Height / 2.0!
            g.DrawString(W, fo, Brushes.Silver, TxtPoint, rsf)
            TxtPoint = 105.0! - strSize.Width / 2.0!
            rsf = PTop + 90 - strSize.Height / 2.0!
            g.DrawString(W, fo, Brushes.Silver, TxtPoint, rsf)
            TxtPoint = 105.0! - strSize.Width / 2.0!
            rsf = PTop + 140 - strSize.Height / 2.0!
            g.DrawString(W, fo, Brushes.Silver, TxtPoint, rsf)
            Siyoban5 = W
            TxtPoint = 105.0! - strSize.Width / 2.0!
            rsf = PTop + 190 - strSize.Height / 2.0!
            g.DrawString(W, fo, Brushes.Silver, TxtPoint, rsf) '@2010/03/25
            TxtPoint = 105.0! - strSize.Width / 2.0!
            rsf = PTop + 240 - strSize.Height / 2.0!
            g.DrawString(W, fo, Brushes.Silver, TxtPoint, rsf) '@2010/04/12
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
999:
        ' Label 999 is reached both after a watermark and when one is skipped; the page number
        ' uses InsatuFont at 10.5 pt.
        sngPoint = 10.5
        fo.Dispose()
        fo = New Font(InsatuFont, sngPoint, FontStyle.Regular)
        ' With page printing off, the method disposes its drawing objects and returns without
        ' advancing PrintMaisu.
        If Checkページ印刷.Checked Then
            ' For three print kinds the number can jump forward to a recorded page number. When
            ' INSATUNO is 31 and PageKiroku(1) exceeds PrintMaisu, that value is printed and
            ' becomes the counter: PageKiroku(1) 7 with PrintMaisu 4 prints "- 7", and the counter
            ' ends at 8 after the increment below. Once the counter passes the recorded value, the
            ' branch no longer applies.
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
            ElseIf Check表紙.Checked = True Then
                W = "- " & PrintMaisu
            ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                W = "- " & PrintMaisu
            Else
                ' Otherwise the start number offsets the counter: PrintMaisu 3 and start 10 print
                ' "- 12". The recorded-page branches above ignore this offset.
                W = "- " & (PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1)
            End If
            ' The counter advances after W is built, so the printed number is the value before
            ' this call's increment.
            PrintMaisu = PrintMaisu + 1
            ' Bottom-centre style wraps the number in dashes, as "- 12 -". It is centred on PLeft
            ' + 90 mm, or PLeft + 180 mm for any HeimenBairitu other than 1, with its bottom edge
            ' at PTop + 275 mm.
            If Check頁印刷中央下.Checked = True Then  '2010/06/16
                W = W & " -"
                strSize = g.MeasureString(W, fo, 1000, sf)
                If HeimenBairitu = 1 Then '@130520
                    TxtPoint = PLeft + 90 - strSize.Width / 2.0!
                Else
                    TxtPoint = PLeft + 180 - strSize.Width / 2.0!
                End If
                rsf = PTop + 275 - strSize.Height
                g.DrawString(W, fo, Brushes.Black, TxtPoint, rsf)
            Else '2010/06/16
                ' Default style right-aligns the number at PLeft + 175 mm (PLeft + 385 mm when
                ' HeimenBairitu is not 1), 10 mm above PTop. A 12 mm wide text with PLeft 17
                ' starts at 17 + 175 - 12 = 180 mm.
                strSize = g.MeasureString(W, fo, 1000, sf)
                If HeimenBairitu = 1 Then '@130520
                    TxtPoint = PLeft + 175 - strSize.Width
                Else
                    TxtPoint = PLeft + 385 - strSize.Width
                End If
                rsf = PTop - 10
                g.DrawString(W, fo, Brushes.Black, TxtPoint, rsf)
            End If
        Else
            ' Both exits dispose the font, pen and brush created at the top of the method.
            fo.Dispose()
            p.Dispose()
            b.Dispose()
            Exit Sub '移行処理
        End If

        fo.Dispose()
        p.Dispose()
        b.Dispose()
        Exit Sub

nexstart:
        ' Reached only from the jump at the top. The method's exits all lie above this block, so
        ' it runs exactly once per call before GoTo 1 starts the header.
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
        GoTo 1
    End Sub

End Class
