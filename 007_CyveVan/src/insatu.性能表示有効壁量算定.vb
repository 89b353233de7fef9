Partial Public Class insatu
    Inherits Form

    ''' <summary>
    ''' Draws the performance-display effective wall quantity table for floor MMkai onto g, after a
    ''' gating block that decides from PTypeChk whether the table may be printed at all. Positions
    ''' are in the page units of g, measured from PLeft horizontally and from the shared InjiTop
    ''' cursor vertically. InjiTop is advanced past the table, so later print routines continue
    ''' below it. A runtime error anywhere draws a large "Print Error" text instead of finishing the
    ''' table.
    ''' </summary>
    Private Sub 性能表示有効壁量算定(ByVal g As Graphics)
        Dim p As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' Font size in points; it is changed to 8 for the data rows and back to 9 for the totals,
        ' each time with a new Font.
        Dim ff0 As Single = 9.0
        Dim f As New Font(InsatuFont, ff0, FontStyle.Regular)
        Dim s As SizeF
        Dim sf As New StringFormat
        Dim k1 As Single
        Dim k2 As Single
        Dim n As Integer

        Dim Chgkmp(4) As Single

        ' Reused as the loop variable for every scan of the running processes in this method.
        Dim pro As Process
        ' From here on, any runtime error jumps to PrintERR. Whatever was drawn before the error
        ' stays on the page, with the error text drawn over it.
        On Error GoTo PrintERR

        '性能表示計算有効壁量
        If PTypeChk <> 1 Then
            ' If any of the three helper executables is in the startup folder, the mode comes from
            ' ka5work.DAT and the process list. Otherwise it comes from the registry settings in
            ' the Else branch.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                ' ka5work.DAT
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    Dim aaa As String = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Dim Datechk1 As Date = LineInput(fileNO)
                    FileClose(fileNO)
                    ' Each mode name is paired with one helper process and one PTypeChk value:
                    ' 一般壁量計算 with Ka5HspCk1 and 2789100, 一般壁量計算Pro with Ka5HspCk3 and 2789200,
                    ' 性能表示計算 with Ka5HspCk2 and 3780268.
                    If aaa = "一般壁量計算" Then
                        For Each pro In Process.GetProcesses()
                            If pro.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries between Datechk
                                ' and the file date, so only a date on the same day passes. For
                                ' example, 23:00 and 01:00 on the next day give 1 and fail.
                                If Math.Abs(DateDiff("d", Datechk, Datechk1)) < 1 Then
                                    PTypeChk = 2789100
                                    GoTo ChkDoneA1
                                Else
                                    ' Closing the form does not leave this method; control goes on
                                    ' to the label and then past the gating block.
                                    Me.Close()
                                    GoTo ChkDoneA1
                                End If
                            End If
                        Next
                        ' Reached only when no running process has the matching name, so the mode
                        ' is rejected.
                        PTypeChk = 1
ChkDoneA1:
                    ElseIf aaa = "一般壁量計算Pro" Then
                        For Each pro In Process.GetProcesses()
                            If pro.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, Datechk1)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo ChkDoneA2
                                Else
                                    Me.Close()
                                    GoTo ChkDoneA2
                                End If
                            End If
                        Next
                        PTypeChk = 1
ChkDoneA2:
                    ElseIf aaa = "性能表示計算" Then
                        For Each pro In Process.GetProcesses()
                            If pro.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, Datechk1)) < 1 Then
                                    PTypeChk = 3780268
                                    GoTo ChkDoneA3
                                Else
                                    Me.Close()
                                    GoTo ChkDoneA3
                                End If
                            End If
                        Next
                        PTypeChk = 1
ChkDoneA3:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' Registry branch: the stored setting is Base64-decoded as UTF-8 into PASSWORD1. A
                ' value that is not valid Base64 raises an error and goes to PrintERR.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    Me.Close()
                End If

                Dim base64DecodedBytes As Byte() = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(base64DecodedBytes)
                ' Time_PASSWORD1(0) is built from settings Ktsc01 to Ktsc04. Each value counts
                ' only if it is exactly four characters long and then adds its middle two
                ' characters. For example, "a12b" adds "12", so four valid values give eight
                ' characters. Missing or other-length values are skipped, which shortens the
                ' result.
                Time_PASSWORD1(0) = ""
                W = GetSetting("CyveVan", "Settei", "Ktsc01")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Mid(W, 2, 2) '時間
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc02")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2) '時間
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc03")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2) '時間
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc04")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2) '時間
                End If
                Time_PASSWORD1(3) = ""
                ' The subkey abhKbPw is opened under HKEY_CURRENT_USER. When it is absent,
                ' Time_PASSWORD1(2) and (3) both stay empty.
                Dim regkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                regkey = regkey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If regkey Is Nothing Then
                Else
                    ' ProNo01 to ProNo04 follow the same rule as the Ktsc values: four characters,
                    ' middle two kept, concatenated into Time_PASSWORD1(3).
                    W = (regkey.GetValue("ProNo01"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2) '時間
                    End If
                    W = (regkey.GetValue("ProNo02"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2) '時間
                    End If
                    W = (regkey.GetValue("ProNo03"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2) '時間
                    End If
                    W = (regkey.GetValue("ProNo04"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2) '時間
                    End If
                    ' ProNo08, ProNo09 and ProNo10 are joined with hyphens. A missing value
                    ' contributes an empty part, for example "X--" when only ProNo08 exists.
                    Time_PASSWORD1(2) = regkey.GetValue("ProNo08")
                    W = regkey.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = regkey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If

                ' PTypeChk is reset to 1 so that only PasswordCHK21 can move it off 1. If it is
                ' still 1 afterwards, the form is closed.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK21()
                End If
                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If
            ' Past the gating, drawing continues only for 3780268 or 1681963370. It also continues
            ' for the four general-mode values, but only when Siyoban5 is not empty and
            ' PrintkakuninChk9 is 42. Every other PTypeChk value returns without drawing.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then ' 性能表示計算
            ElseIf (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And Siyoban5 <> "" And PrintkakuninChk9 = 42 Then '一般壁量計算
            Else
                Exit Sub
            End If
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                    ' ka5work.DAT
                    If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        Dim aaa As String = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        Dim Datechk1 As Date = LineInput(fileNO)
                        FileClose(fileNO)
                        If aaa = "一般壁量計算" Then
                            For Each pro In Process.GetProcesses()
                                If pro.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, Datechk1)) < 1 Then
                                        PTypeChk = 2789100
                                        GoTo ChkDoneB1
                                    Else
                                        Me.Close()
                                        GoTo ChkDoneB1
                                    End If
                                End If
                            Next
                            PTypeChk = 1
ChkDoneB1:
                        ElseIf aaa = "一般壁量計算Pro" Then
                            For Each pro In Process.GetProcesses()
                                If pro.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, Datechk1)) < 1 Then
                                        PTypeChk = 2789200
                                        GoTo ChkDoneB2
                                    Else
                                        Me.Close()
                                        GoTo ChkDoneB2
                                    End If
                                End If
                            Next
                            PTypeChk = 1
ChkDoneB2:
                        ElseIf aaa = "性能表示計算" Then
                            For Each pro In Process.GetProcesses()
                                If pro.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, Datechk1)) < 1 Then
                                        PTypeChk = 3780268
                                        GoTo ChkDoneB3
                                    Else
                                        Me.Close()
                                        GoTo ChkDoneB3
                                    End If
                                End If
                            Next
                            PTypeChk = 1
ChkDoneB3:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If

                    Dim base64DecodedBytes As Byte() = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(base64DecodedBytes)
                    Time_PASSWORD1(0) = ""
                    W = GetSetting("CyveVan", "Settei", "Ktsc01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Mid(W, 2, 2) '時間
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2) '時間
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2) '時間
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2) '時間
                    End If
                    Time_PASSWORD1(3) = ""
                    Dim regkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                    regkey = regkey.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If regkey Is Nothing Then
                    Else
                        W = (regkey.GetValue("ProNo01"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2) '時間
                        End If
                        W = (regkey.GetValue("ProNo02"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2) '時間
                        End If
                        W = (regkey.GetValue("ProNo03"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2) '時間
                        End If
                        W = (regkey.GetValue("ProNo04"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2) '時間
                        End If
                        Time_PASSWORD1(2) = regkey.GetValue("ProNo08")
                        W = regkey.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = regkey.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If

                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        Call PasswordCHK31()
                    End If
                End If
                ' A file-branch result such as 2789100, or a reset to 1, ends the method here
                ' without drawing.
                If PTypeChk <> 3780268 And PTypeChk <> 1681963370 Then Exit Sub
            End If
        End If

        ' Drawing starts: a gap of 5 units, then the top border. InjiWW1 keeps the border's
        ' position so the outer vertical lines can be drawn at the end.
        InjiTop += 5

        p.Width = 0.1
        InjiWW1 = InjiTop
        ' The table is 181 units wide, starting at PLeft.
        g.DrawLine(p, PLeft, InjiTop, PLeft + 181, InjiTop)
        InjiTop += 3
        ff0 = 9.0
        f.Dispose()
        f = New Font(InsatuFont, ff0, FontStyle.Regular)
        W = "性能表示有効壁量計算"
        s = g.MeasureString(W, f, 5000, sf)
        ' The title is centred within 180 units. Subtracting half the text height centres it
        ' vertically on InjiTop, inside a 6-unit band.
        k1 = PLeft + (180 - s.Width) / 2
        k2 = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, k1, k2)
        InjiTop += 3
        ' InjiWW2 marks where the centre divider starts, so the title row is not split.
        InjiWW2 = InjiTop
        g.DrawLine(p, PLeft, InjiTop, PLeft + 181, InjiTop)

        InjiTop += 3
        ' The X half spans PLeft to PLeft+91 and the Y half the rest. The headings are centred at
        ' 45 and 135, and every Y column sits 90 units right of its X counterpart.
        W = "Ｘ方向"
        s = g.MeasureString(W, f, 1000, sf)
        k1 = PLeft + 45 - s.Width / 2
        k2 = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, k1, k2)

        W = "Ｙ方向"
        s = g.MeasureString(W, f, 1000, sf)
        k1 = PLeft + 135 - s.Width / 2
        k2 = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, k1, k2)

        InjiTop += 3
        g.DrawLine(p, PLeft, InjiTop, PLeft + 181, InjiTop)
        InjiTop += 3

        ' Column headings are right-aligned by subtracting their measured width from the column's
        ' right edge: 15, 26, 38 and 52 (plus 90 for Y). 備考 is left-aligned at 60 and 150.
        W = "Ｙ座標"
        s = g.MeasureString(W, f, 1000, sf)
        k1 = PLeft + 15 - s.Width
        k2 = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, k1, k2)
        W = "Ｘ座標"
        s = g.MeasureString(W, f, 1000, sf)
        k1 = PLeft + 105 - s.Width
        k2 = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, k1, k2)
        W = "倍率"
        s = g.MeasureString(W, f, 1000, sf)
        k1 = PLeft + 26 - s.Width
        k2 = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, k1, k2)
        k1 = PLeft + 116 - s.Width
        k2 = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, k1, k2)
        W = "壁長"
        s = g.MeasureString(W, f, 1000, sf)
        k1 = PLeft + 38 - s.Width
        k2 = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, k1, k2)
        k1 = PLeft + 128 - s.Width
        k2 = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, k1, k2)
        W = "壁量"
        s = g.MeasureString(W, f, 1000, sf)
        k1 = PLeft + 52 - s.Width
        k2 = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, k1, k2)
        k1 = PLeft + 142 - s.Width
        k2 = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, k1, k2)
        W = "備考"
        s = g.MeasureString(W, f, 1000, sf)
        k1 = PLeft + 60
        k2 = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, k1, k2)
        k1 = PLeft + 150
        k2 = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, k1, k2)

        InjiTop += 3
        g.DrawLine(p, PLeft, InjiTop, PLeft + 181, InjiTop)
        ' Stepping back 1 and then placing row n at InjiTop + n*3 puts the top of the first data
        ' row 2 units below the header line. Row text is positioned by its top edge, not centred.
        InjiTop -= 1
        ff0 = 8.0
        f.Dispose()
        f = New Font(InsatuFont, ff0, FontStyle.Regular)
        Dim i As Integer
        ' MMkai selects the floor-1 or floor-2 arrays. At most 70 rows are drawn, because of the
        ' exit at n = 70.
        For n = 1 To KabeMaisuDataX(MMkai)
            If MMkai = 1 Then
                ' Column 0 is divided by 1000 and shown with three decimals, for example 4550
                ' becomes "4.550".
                W = Format(KabeSyuturyokuData1X(n, 0) / 1000, "0.000")
            End If
            If MMkai = 2 Then
                W = Format(KabeSyuturyokuData2X(n, 0) / 1000, "0.000")
            End If
            ' Left padding to ten characters keeps short values in a fixed-width string before
            ' right-alignment. A value longer than ten characters gives Space a negative count,
            ' which raises an error and goes to PrintERR.
            W = Space(10 - Len(W)) & W
            s = g.MeasureString(W, f, 2000, sf)
            k1 = PLeft + 15 - s.Width
            k2 = InjiTop + n * 3
            g.DrawString(W, f, Brushes.Black, k1, k2)
            If MMkai = 1 Then
                W = Format(KabeSyuturyokuData1X(n, 1), "0.00")
            End If
            If MMkai = 2 Then
                W = Format(KabeSyuturyokuData2X(n, 1), "0.00")
            End If
            W = Space(10 - Len(W)) & W
            s = g.MeasureString(W, f, 2000, sf)
            k1 = PLeft + 25 - s.Width
            k2 = InjiTop + n * 3
            g.DrawString(W, f, Brushes.Black, k1, k2)
            If MMkai = 1 Then
                ' A row whose column 7 equals 7 shows 制震 instead of column 2. Otherwise column 2
                ' is divided by 10, for example 25 becomes "2.50".
                If KabeSyuturyokuData1X(n, 7) = 7 Then
                    W = "制震"
                Else
                    W = Format(KabeSyuturyokuData1X(n, 2) / 10, "0.00")
                End If
            End If
            If MMkai = 2 Then
                If KabeSyuturyokuData2X(n, 7) = 7 Then
                    W = "制震"
                Else
                    W = Format(KabeSyuturyokuData2X(n, 2) / 10, "0.00")
                End If
            End If
            W = Space(10 - Len(W)) & W
            s = g.MeasureString(W, f, 2000, sf)
            k1 = PLeft + 38 - s.Width
            k2 = InjiTop + n * 3
            g.DrawString(W, f, Brushes.Black, k1, k2)
            If MMkai = 1 Then
                W = Format(KabeSyuturyokuData1X(n, 3), "0.00")
            End If
            If MMkai = 2 Then
                W = Format(KabeSyuturyokuData2X(n, 3), "0.00")
            End If
            W = Space(10 - Len(W)) & W
            s = g.MeasureString(W, f, 2000, sf)
            k1 = PLeft + 52 - s.Width
            k2 = InjiTop + n * 3
            g.DrawString(W, f, Brushes.Black, k1, k2)
            ' Every row from these arrays gets the fixed remark 耐力壁.
            W = "耐力壁"
            s = g.MeasureString(W, f, 2000, sf)
            k1 = PLeft + 60
            k2 = InjiTop + n * 3
            g.DrawString(W, f, Brushes.Black, k1, k2)
            If n = 70 Then Exit For
        Next
        ' The Y rows mirror the X rows, using the columns shifted right by 90.
        For n = 1 To KabeMaisuDataY(MMkai)
            If MMkai = 1 Then
                W = Format(KabeSyuturyokuData1Y(n, 0) / 1000, "0.000")
            End If
            If MMkai = 2 Then
                W = Format(KabeSyuturyokuData2Y(n, 0) / 1000, "0.000")
            End If
            W = Space(10 - Len(W)) & W
            s = g.MeasureString(W, f, 2000, sf)
            k1 = PLeft + 105 - s.Width
            k2 = InjiTop + n * 3
            g.DrawString(W, f, Brushes.Black, k1, k2)
            If MMkai = 1 Then
                W = Format(KabeSyuturyokuData1Y(n, 1), "0.00")
            End If
            If MMkai = 2 Then
                W = Format(KabeSyuturyokuData2Y(n, 1), "0.00")
            End If
            W = Space(10 - Len(W)) & W
            s = g.MeasureString(W, f, 2000, sf)
            k1 = PLeft + 115 - s.Width
            k2 = InjiTop + n * 3
            g.DrawString(W, f, Brushes.Black, k1, k2)
            If MMkai = 1 Then
                If KabeSyuturyokuData1Y(n, 7) = 7 Then
                    W = "制震"
                Else
                    W = Format(KabeSyuturyokuData1Y(n, 2) / 10, "0.00")
                End If
            End If
            If MMkai = 2 Then
                If KabeSyuturyokuData2Y(n, 7) = 7 Then
                    W = "制震"
                Else
                    W = Format(KabeSyuturyokuData2Y(n, 2) / 10, "0.00")
                End If
            End If
            W = Space(10 - Len(W)) & W
            s = g.MeasureString(W, f, 2000, sf)
            k1 = PLeft + 128 - s.Width
            k2 = InjiTop + n * 3
            g.DrawString(W, f, Brushes.Black, k1, k2)
            If MMkai = 1 Then
                W = Format(KabeSyuturyokuData1Y(n, 3), "0.00")
            End If
            If MMkai = 2 Then
                W = Format(KabeSyuturyokuData2Y(n, 3), "0.00")
            End If
            W = Space(10 - Len(W)) & W
            s = g.MeasureString(W, f, 2000, sf)
            k1 = PLeft + 142 - s.Width
            k2 = InjiTop + n * 3
            g.DrawString(W, f, Brushes.Black, k1, k2)
            W = "耐力壁"
            s = g.MeasureString(W, f, 2000, sf)
            k1 = PLeft + 150
            k2 = InjiTop + n * 3
            g.DrawString(W, f, Brushes.Black, k1, k2)
            If n = 70 Then Exit For
        Next

        If KabeMaisuDataX(MMkai) > KabeMaisuDataY(MMkai) Then
            i = KabeMaisuDataX(MMkai) - 70
        Else
            i = KabeMaisuDataY(MMkai) - 70
        End If

        ' The Seino_ rows continue directly below the regular rows, at row index KabeMaisuDataX +
        ' n. They are skipped when there are none or when the regular rows already fill 70.
        If Seino_KabeMaisuDataX(MMkai) = 0 Or KabeMaisuDataX(MMkai) >= 70 Then GoTo goSkipSEINOX
        ' The loop stops when the combined row index reaches 70. For example, 65 regular rows and
        ' 10 Seino_ rows draw only 5 of the Seino_ rows.
        For n = 1 To Seino_KabeMaisuDataX(MMkai)
            If MMkai = 1 Then
                W = Format(Seino_KabeSyuturyokuData1X(n, 0) / 1000, "0.000")
            End If
            If MMkai = 2 Then
                W = Format(Seino_KabeSyuturyokuData2X(n, 0) / 1000, "0.000")
            End If
            W = Space(10 - Len(W)) & W
            s = g.MeasureString(W, f, 2000, sf)
            k1 = PLeft + 15 - s.Width
            k2 = InjiTop + (KabeMaisuDataX(MMkai) + n) * 3
            g.DrawString(W, f, Brushes.Black, k1, k2)
            If MMkai = 1 Then
                W = Format(Seino_KabeSyuturyokuData1X(n, 1), "0.00")
            End If
            If MMkai = 2 Then
                W = Format(Seino_KabeSyuturyokuData2X(n, 1), "0.00")
            End If
            W = Space(10 - Len(W)) & W
            s = g.MeasureString(W, f, 2000, sf)
            k1 = PLeft + 25 - s.Width
            k2 = InjiTop + (KabeMaisuDataX(MMkai) + n) * 3
            g.DrawString(W, f, Brushes.Black, k1, k2)
            If MMkai = 1 Then
                ' Unlike the regular rows, column 2 here is always divided by 10, with no 制震
                ' substitution.
                W = Format(Seino_KabeSyuturyokuData1X(n, 2) / 10, "0.00")
            End If
            If MMkai = 2 Then
                W = Format(Seino_KabeSyuturyokuData2X(n, 2) / 10, "0.00")
            End If
            W = Space(10 - Len(W)) & W
            s = g.MeasureString(W, f, 2000, sf)
            k1 = PLeft + 38 - s.Width
            k2 = InjiTop + (KabeMaisuDataX(MMkai) + n) * 3
            g.DrawString(W, f, Brushes.Black, k1, k2)
            If MMkai = 1 Then
                W = Format(Seino_KabeSyuturyokuData1X(n, 3), "0.00")
            End If
            If MMkai = 2 Then
                W = Format(Seino_KabeSyuturyokuData2X(n, 3), "0.00")
            End If
            W = Space(10 - Len(W)) & W
            s = g.MeasureString(W, f, 2000, sf)
            k1 = PLeft + 52 - s.Width
            k2 = InjiTop + (KabeMaisuDataX(MMkai) + n) * 3
            g.DrawString(W, f, Brushes.Black, k1, k2)
            If MMkai = 1 Then
                ' Column 4 is placed in W and JUNKabeSyurui is called. Whatever W holds after the
                ' call is printed as the remark.
                W = Seino_KabeSyuturyokuData1X(n, 4)
            End If
            If MMkai = 2 Then
                W = Seino_KabeSyuturyokuData2X(n, 4)
            End If
            Call JUNKabeSyurui()
            s = g.MeasureString(W, f, 2000, sf)
            k1 = PLeft + 60
            k2 = InjiTop + (KabeMaisuDataX(MMkai) + n) * 3
            g.DrawString(W, f, Brushes.Black, k1, k2)
            If KabeMaisuDataX(MMkai) + n = 70 Then Exit For
        Next
goSkipSEINOX:
        ' The Y-side Seino_ rows follow the same placement and 70-row limit, counted against
        ' KabeMaisuDataY.
        If Seino_KabeMaisuDataY(MMkai) = 0 Or KabeMaisuDataY(MMkai) >= 70 Then GoTo goSkipSEINOY
        For n = 1 To Seino_KabeMaisuDataY(MMkai)
            If MMkai = 1 Then
                W = Format(Seino_KabeSyuturyokuData1Y(n, 0) / 1000, "0.000")
            End If
            If MMkai = 2 Then
                W = Format(Seino_KabeSyuturyokuData2Y(n, 0) / 1000, "0.000")
            End If
            W = Space(10 - Len(W)) & W
            s = g.MeasureString(W, f, 2000, sf)
            k1 = PLeft + 105 - s.Width
            k2 = InjiTop + (KabeMaisuDataY(MMkai) + n) * 3
            g.DrawString(W, f, Brushes.Black, k1, k2)
            If MMkai = 1 Then
                W = Format(Seino_KabeSyuturyokuData1Y(n, 1), "0.00")
            End If
            If MMkai = 2 Then
                W = Format(Seino_KabeSyuturyokuData2Y(n, 1), "0.00")
            End If
            W = Space(10 - Len(W)) & W
            s = g.MeasureString(W, f, 2000, sf)
            k1 = PLeft + 115 - s.Width
            k2 = InjiTop + (KabeMaisuDataY(MMkai) + n) * 3
            g.DrawString(W, f, Brushes.Black, k1, k2)
            If MMkai = 1 Then
                W = Format(Seino_KabeSyuturyokuData1Y(n, 2) / 10, "0.00")
            End If
            If MMkai = 2 Then
                W = Format(Seino_KabeSyuturyokuData2Y(n, 2) / 10, "0.00")
            End If
            W = Space(10 - Len(W)) & W
            s = g.MeasureString(W, f, 2000, sf)
            k1 = PLeft + 128 - s.Width
            k2 = InjiTop + (KabeMaisuDataY(MMkai) + n) * 3
            g.DrawString(W, f, Brushes.Black, k1, k2)
            If MMkai = 1 Then
                W = Format(Seino_KabeSyuturyokuData1Y(n, 3), "0.00")
            End If
            If MMkai = 2 Then
                W = Format(Seino_KabeSyuturyokuData2Y(n, 3), "0.00")
            End If
            W = Space(10 - Len(W)) & W
            s = g.MeasureString(W, f, 2000, sf)
            k1 = PLeft + 142 - s.Width
            k2 = InjiTop + (KabeMaisuDataY(MMkai) + n) * 3
            g.DrawString(W, f, Brushes.Black, k1, k2)
            If MMkai = 1 Then
                W = Seino_KabeSyuturyokuData1Y(n, 4)
            End If
            If MMkai = 2 Then
                W = Seino_KabeSyuturyokuData2Y(n, 4)
            End If
            Call JUNKabeSyurui()
            s = g.MeasureString(W, f, 2000, sf)
            k1 = PLeft + 150
            k2 = InjiTop + (KabeMaisuDataY(MMkai) + n) * 3
            g.DrawString(W, f, Brushes.Black, k1, k2)
            If KabeMaisuDataY(MMkai) + n = 70 Then Exit For
        Next
goSkipSEINOY:
        ' The table height uses the larger combined row count of the two sides. For example, X
        ' with 12+3 rows and Y with 10 gives n = 15, and InjiTop advances by 5 + 45 = 50.
        If KabeMaisuDataX(MMkai) + Seino_KabeMaisuDataX(MMkai) < KabeMaisuDataY(MMkai) + Seino_KabeMaisuDataY(MMkai) Then
            n = KabeMaisuDataY(MMkai) + Seino_KabeMaisuDataY(MMkai)
        Else
            n = KabeMaisuDataX(MMkai) + Seino_KabeMaisuDataX(MMkai)
        End If

        InjiTop = InjiTop + 5 + n * 3

        InjiWW3 = InjiTop

        ff0 = 9.0
        f.Dispose()
        f = New Font(InsatuFont, ff0, FontStyle.Regular)
        InjiTop += 3
        W = "合計"
        s = g.MeasureString(W, f, 2000, sf)
        k1 = PLeft + 5
        k2 = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, k1, k2)
        k1 = PLeft + 96
        k2 = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, k1, k2)

        ' The totals are right-aligned under the 壁量 columns, at 52 and 142, with the same
        ' ten-character padding as the rows.
        W = Format(Seino_SumKabeRyoX(MMkai), "0.00")
        W = Space(10 - Len(W)) & W
        s = g.MeasureString(W, f, 2000, sf)
        k1 = PLeft + 52 - s.Width
        k2 = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, k1, k2)
        W = Format(Seino_SumKabeRyoY(MMkai), "0.00")
        W = Space(10 - Len(W)) & W
        s = g.MeasureString(W, f, 2000, sf)
        k1 = PLeft + 142 - s.Width
        k2 = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, k1, k2)
        InjiTop += 3
        g.DrawLine(p, PLeft, InjiTop, PLeft + 181, InjiTop)

        ' The outer verticals run from the top border to the bottom line. The centre divider
        ' starts at InjiWW2, below the title.
        g.DrawLine(p, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(p, PLeft + 181, InjiWW1, PLeft + 181, InjiTop)

        g.DrawLine(p, PLeft + 91, InjiWW2, PLeft + 91, InjiTop)

        g.DrawLine(p, PLeft, InjiWW3, PLeft + 181, InjiWW3)
        p.Dispose()
        f.Dispose()

        ' After drawing, when PTypeChk is not 1, only the first helper executable found is
        ' checked, in the order Ka5HspCk2, Ka5HspCk3, Ka5HspCk1. If its process is running, the
        ' method returns normally. Without any helper, the decoded registry string must match one
        ' of the listed prefixes and suffixes. In every other case the form is closed after the
        ' table has been drawn.
        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Then
                For Each pro In Process.GetProcesses()
                    If pro.ProcessName = "Ka5HspCk2" Then
                        Exit Sub
                    End If
                Next
            ElseIf Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                For Each pro In Process.GetProcesses()
                    If pro.ProcessName = "Ka5HspCk3" Then
                        Exit Sub
                    End If
                Next
            ElseIf Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Then
                For Each pro In Process.GetProcesses()
                    If pro.ProcessName = "Ka5HspCk1" Then
                        Exit Sub
                    End If
                Next
            Else
                W = GetSetting(RG1REED, RG2REED, RG3REED)
                If W <> "" Then
                    Dim base64DecodedBytes34 As Byte() = System.Convert.FromBase64String(W)
                    W = System.Text.Encoding.UTF8.GetString(base64DecodedBytes34)
                    ' The first five and last three characters of the decoded string are compared
                    ' with the stored values abcKbPw, RbcKbPw, abdKbPw, RbdKbPw and abeKbPw.
                    If Strings.Left(W, 5) = abcKbPw Or Strings.Left(W, 5) = RbcKbPw Then
                        If Strings.Right(W, 3) = abdKbPw Or Strings.Right(W, 3) = RbdKbPw Or Strings.Right(W, 3) = abeKbPw Then
                            Exit Sub
                        End If
                    End If
                End If
            End If
            Me.Close()
        End If
        Exit Sub

' Error handler: the current font is replaced by 72-point bold and "Print Error" is drawn in
' silver. It is centred horizontally about x = 105, half of 210, and vertically about PTop + 140.
' Then the font and pen are disposed.
PrintERR:
        ff0 = 72
        f.Dispose()
        f = New Font("ＭＳ ゴシック", ff0, FontStyle.Bold)
        W = "Print Error"
        s = g.MeasureString(W, f, 5000, sf)
        k1 = 210 / 2 - s.Width / 2
        k2 = PTop + 140 - s.Height / 2
        g.DrawString(W, f, Brushes.Silver, k1, k2)
        f.Dispose()
        p.Dispose()
        Exit Sub
    End Sub

End Class
