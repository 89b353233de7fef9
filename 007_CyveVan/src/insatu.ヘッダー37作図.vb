Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the shared header of one printed page onto g in millimetres: a version line, the
    ''' Komoku(0) title and optional qualification and name lines. It then settles the licence value
    ''' PTypeChk and overlays large silver watermark rows when that value is not accepted. Last it
    ''' draws the page number. It reads PrOffsetX/Y, HeimenBairitu, INSATUNO, PageKiroku and form
    ''' checkboxes, and writes PLeft, PTop, PTypeChk, PrintMaisu, Siyoban5 and the ten
    ''' PrintkakuninChk fields.
    ''' </summary>
    Private Sub ヘッダー37作図(ByVal g As System.Drawing.Graphics)
        Dim pn As Pen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim br As SolidBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim fsize As Single = 9
        Dim fnt As Font = New Font(InsatuFont, fsize, FontStyle.Regular)
        Dim p As Process
        Dim sf As New StringFormat()
        Dim s As String
        Dim tt As Date

' Clears the ten PrintkakuninChk fields and Siyoban5 on every call. A page that passes the licence
' test keeps these zero or empty values; only the watermark branches below give them other values.
Start1:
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
        '標準印刷領域を設定する

        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter
        ' Coordinates from here on are millimetres because of the PageUnit switch. A small printer
        ' offset is subtracted so the printed margin stays at 20 mm, e.g. PrOffsetX = 3 gives
        ' PLeft = 17. Above 5 the offset is ignored and 15 is used, which matches the value at
        ' exactly 5.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX 'X軸の基準をセット
        Else
            PLeft = 15 'X軸の基準をセット
        End If
        ' The top margin follows the same rule with a 15 mm base, e.g. PrOffsetY = 2 gives PTop =
        ' 13. Any offset above 5 gives the fixed 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY 'Y軸の基準をセット
        Else
            PTop = 10 'Y軸の基準をセット
        End If
        ' In centre-bottom page-number mode the whole header block moves 4 mm left, because every
        ' later x is based on PLeft.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If

        ' Val returns 0 for an empty or non-numeric DATEprint, so only then is the date prefix
        ' left out. Otherwise the date comes first, followed by two spaces.
        If Val(DATEprint) = 0# Then
            W = "/壁Check５ " & VERSION & "/"
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If
        ' The 9 pt font is disposed before it is replaced with the 8 pt one, so its GDI handle is
        ' not held for the rest of the page.
        fsize = 8
        fnt.Dispose()
        fnt = New Font(InsatuFont, fsize, FontStyle.Regular)
        ' The header lines stand 3 mm apart. In the 1.4 layout the block starts at PTop-5; in any
        ' other HeimenBairitu it sits 5 mm higher, at PTop-10.
        If HeimenBairitu = 1.4 Then
            g.DrawString(W, fnt, Brushes.Black, PLeft, PTop - 5)
        Else
            g.DrawString(W, fnt, Brushes.Black, PLeft, PTop - 10)
        End If

        ' The title from Komoku(0) goes one 3 mm step below the version line in both layouts.
        W = Komoku(0)
        If HeimenBairitu = 1.4 Then
            g.DrawString(W, fnt, Brushes.Black, PLeft, PTop - 2)
        Else
            g.DrawString(W, fnt, Brushes.Black, PLeft, PTop - 7)
        End If
        ' Qualification and name lines appear only when SikakuNamePrint is 1, and each one only
        ' when its Komoku entry is non-empty.
        If SikakuNamePrint = 1 Then
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                If HeimenBairitu = 1.4 Then
                    g.DrawString(W, fnt, Brushes.Black, PLeft, PTop + 1)
                Else
                    g.DrawString(W, fnt, Brushes.Black, PLeft, PTop - 4)
                End If
            End If
            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                ' The name moves down one step only when a qualification line fills the slot above
                ' it. Otherwise it takes that slot, so no blank gap is left. For example, at 1.4
                ' the name lands at PTop+1 when Komoku(7) is empty and at PTop+4 when it is not.
                If Komoku(7) <> "" Then
                    If HeimenBairitu = 1.4 Then
                        g.DrawString(W, fnt, Brushes.Black, PLeft, PTop + 4)
                    Else
                        g.DrawString(W, fnt, Brushes.Black, PLeft, PTop - 1)
                    End If
                Else
                    If HeimenBairitu = 1.4 Then
                        g.DrawString(W, fnt, Brushes.Black, PLeft, PTop + 1)
                    Else
                        g.DrawString(W, fnt, Brushes.Black, PLeft, PTop - 4)
                    End If
                End If
            End If
        End If
        ' Licence resolution runs only while PTypeChk is not 1, so once a page ends with 1 later
        ' calls skip it. When any of the three helper executables sits beside the application, the
        ' work file decides. Otherwise the route through stored settings and PasswordCHK31 is
        ' used.
        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                ' The work file is read as three lines: calculation name, USB ID and date. The
                ' third line goes into a Date by implicit conversion, so text that is not a date
                ' throws here.
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    s = LineInput(fileNO) '計算名
                    USBID = LineInput(fileNO) 'USBメモリーID
                    tt = LineInput(fileNO) '計算日付
                    FileClose(fileNO)
                    ' Each calculation name pairs with one helper process name. DateDiff "d"
                    ' counts calendar-day boundaries, so an absolute value below 1 means tt and
                    ' Datechk fall on the same date. Me.Close() does not leave this method, so
                    ' drawing still carries on at Start3.
                    If s = "一般壁量計算" Then
                        For Each p In System.Diagnostics.Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, tt)) < 1 Then
                                    PTypeChk = 2789100   '2018.08.07　改造　2018.11.22 Datechkに入れる仕様へ
                                Else
                                    Me.Close()
                                End If
                                GoTo Start3
                            End If
                        Next
                        ' When the loop finds no matching process, it falls through to 1, the
                        ' value that makes the watermark tests below fail.
                        PTypeChk = 1
                    ElseIf s = "一般壁量計算Pro" Then
                        For Each p In System.Diagnostics.Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, tt)) < 1 Then
                                    PTypeChk = 2789200   '2018.08.07　改造　2018.11.22 Datechkに入れる仕様へ
                                Else
                                    Me.Close()
                                End If
                                GoTo Start3
                            End If
                        Next
                        PTypeChk = 1

                    ElseIf s = "性能表示計算" Then
                        For Each p In System.Diagnostics.Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, tt)) < 1 Then
                                    PTypeChk = 3780268  '2018.08.07　改造
                                Else
                                    Me.Close()
                                End If
                                GoTo Start3
                            End If
                        Next
                        PTypeChk = 1
                    Else
                        ' Any other calculation name, or a missing work file, also ends with 1.
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' The stored value is Base64 text of UTF-8 bytes and is decoded in place. Text
                ' that is not Base64 makes FromBase64String throw a FormatException.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "") '2019/03/20　セキュリティ対応
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim btc As Byte() = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(btc)
                '2016/05/30
                Time_PASSWORD1(0) = ""
                ' Only settings exactly four characters long count, and each adds its 2nd and 3rd
                ' characters. Four valid entries give an 8-character string; entries of the wrong
                ' length are skipped, leaving it shorter.
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)

                Time_PASSWORD1(3) = ""
                ' If the HKCU subkey named by abhKbPw is missing, both Time_PASSWORD1(2) and (3)
                ' stay empty. ProNo01-04 follow the same middle-two-characters rule into (3).
                Dim flameKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                Dim myKey As Microsoft.Win32.RegistryKey = flameKey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If IsNothing(myKey) Then
                Else
                    W = CStr(myKey.GetValue("ProNo01"))
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                    W = CStr(myKey.GetValue("ProNo02"))
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = CStr(myKey.GetValue("ProNo03"))
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = CStr(myKey.GetValue("ProNo04"))
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens. A missing
                    ' value adds no text, so three missing values give "--".
                    Time_PASSWORD1(2) = CStr(myKey.GetValue("ProNo08"))
                    W = CStr(myKey.GetValue("ProNo09"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = CStr(myKey.GetValue("ProNo10"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If

                '2016/02/17
                PTypeChk = 1
                ' PTypeChk was just set to 1, so this route ends with any other value only through
                ' PasswordCHK31.
                If PASSWORD1 <> "" Then
                    PasswordCHK31()
                End If

            End If
        End If
' From here the watermark is chosen. 3780268 and 1681963370 pass on their own. The other four
' listed values pass only when TaiSinTokyu and TaiHuTokyu are both 1.
Start3:
        '----　体験版 　-----

        If HeimenBairitu = 1.4 Then
            ' In the 1.4 layout an accepted value is checked again by the same two routes, this
            ' time ending in PasswordCHK32. A value that fails this first test goes straight to
            ' the two-copy watermark in the Else branch.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                    If Dir(TempPath & "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        s = LineInput(fileNO) '計算名
                        USBID = LineInput(fileNO) 'USBメモリーID
                        tt = LineInput(fileNO) '計算日付
                        FileClose(fileNO)
                        If s = "一般壁量計算" Then
                            For Each p In System.Diagnostics.Process.GetProcesses
                                If p.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, tt)) < 1 Then
                                        PTypeChk = 2789100 '2018.08.07　改造
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo Start11
                                End If
                            Next
                            PTypeChk = 1
                        ElseIf s = "一般壁量計算Pro" Then
                            For Each p In System.Diagnostics.Process.GetProcesses
                                If p.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, tt)) < 1 Then
                                        PTypeChk = 2789200 '2018.08.07　改造
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo Start11
                                End If
                            Next
                            PTypeChk = 1
                        ElseIf s = "性能表示計算" Then
                            For Each p In System.Diagnostics.Process.GetProcesses
                                If p.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, tt)) < 1 Then
                                        PTypeChk = 3780268 '2018.08.07　改造
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo Start11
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
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")  '2019/03/20　セキュリティ対応
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    Dim btc As Byte() = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(btc)
                    '2016/05/30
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
                    Dim flameKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                    Dim myKey As Microsoft.Win32.RegistryKey = flameKey.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If IsNothing(myKey) Then
                    Else
                        W = CStr(myKey.GetValue("ProNo01"))
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                        W = CStr(myKey.GetValue("ProNo02"))
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        W = CStr(myKey.GetValue("ProNo03"))
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        W = CStr(myKey.GetValue("ProNo04"))
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        Time_PASSWORD1(2) = CStr(myKey.GetValue("ProNo08"))
                        W = CStr(myKey.GetValue("ProNo09"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = CStr(myKey.GetValue("ProNo10"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                    End If

                    '2016/02/17
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK32()
                    End If

                End If
' The re-check may have changed PTypeChk, so the same acceptance test runs again before anything
' is drawn.
Start11:
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                Else
                    ' The 72 pt bold text is measured once, and every row is centred on x = 105
                    ' mm. Rows are centred vertically at PTop+40, 90, 140, 190 and 240; with PTop
                    ' = 15 their centres fall at 55 through 255 mm.
                    fsize = 72  '2014-03-10
                    fnt.Dispose()
                    fnt = New Font("ＭＳ ゴシック", fsize, FontStyle.Bold)
                    W = "体験版"
                    Dim r As SizeF = g.MeasureString(W, fnt, 5000, sf)
                    Dim x As Single = 105 - r.Width / 2
                    Dim y As Single = PTop + 40 - r.Height / 2   '60　-->　40
                    g.DrawString(W, fnt, Brushes.Silver, x, y)
                    x = 105 - r.Width / 2
                    y = PTop + 90 - r.Height / 2 '60　-->　90
                    g.DrawString(W, fnt, Brushes.Silver, x, y)
                    ' Siyoban5 now holds the watermark text in place of the empty value set at
                    ' Start1.
                    Siyoban5 = W
                    x = 105 - r.Width / 2
                    y = PTop + 140 - r.Height / 2
                    g.DrawString(W, fnt, Brushes.Silver, x, y)
                    x = 105 - r.Width / 2
                    y = PTop + 190 - r.Height / 2 '240 ->　190
                    g.DrawString(W, fnt, Brushes.Silver, x, y)
                    x = 105 - r.Width / 2
                    y = PTop + 240 - r.Height / 2
                    g.DrawString(W, fnt, Brushes.Silver, x, y)

                    '印刷確認数の印刷保留　Debug
                    PrintkakuninChk5 = 12
                    ' Every watermark branch gives the ten PrintkakuninChk fields this same set of
                    ' non-zero values, in place of the zeros set at Start1.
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
                ' This branch runs in the 1.4 layout when the first acceptance test fails. Each
                ' row holds two copies of the mark and is centred on 205 mm, twice the 105 used by
                ' the single-copy rows, so both halves of the wider sheet are covered.
                fsize = 72  '2014-03-10
                fnt.Dispose()
                fnt = New Font("ＭＳ ゴシック", fsize, FontStyle.Bold)
                W = "体験版　　　体験版"
                Dim r As SizeF = g.MeasureString(W, fnt, 5000, sf)
                Dim x As Single = 205 - r.Width / 2
                Dim y As Single = PTop + 40 - r.Height / 2
                g.DrawString(W, fnt, Brushes.Silver, x, y)
                x = 205 - r.Width / 2
                y = PTop + 90 - r.Height / 2 '60　-->　90
                g.DrawString(W, fnt, Brushes.Silver, x, y)
                x = 205 - r.Width / 2
                y = PTop + 140 - r.Height / 2
                g.DrawString(W, fnt, Brushes.Silver, x, y)
                x = 205 - r.Width / 2
                y = PTop + 190 - r.Height / 2 '240 ->　190
                g.DrawString(W, fnt, Brushes.Silver, x, y)
                Siyoban5 = W
                x = 205 - r.Width / 2
                y = PTop + 240 - r.Height / 2
                g.DrawString(W, fnt, Brushes.Silver, x, y)

                '印刷確認数の印刷保留　Debug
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
            ' Layouts other than 1.4 re-check the same way, ending in PasswordCHK33. Unlike the
            ' 1.4 layout, a value that fails the first test here still falls through to Start4 and
            ' gets the single-copy watermark centred on 105 mm.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                    If Dir(TempPath & "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        s = LineInput(fileNO) '計算名
                        USBID = LineInput(fileNO) 'USBメモリーID
                        tt = LineInput(fileNO) '計算日付
                        FileClose(fileNO)
                        If s = "一般壁量計算" Then
                            For Each p In System.Diagnostics.Process.GetProcesses
                                If p.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, tt)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo Start4
                                End If
                            Next
                            PTypeChk = 1
                        ElseIf s = "一般壁量計算Pro" Then
                            For Each p In System.Diagnostics.Process.GetProcesses
                                If p.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, tt)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo Start4
                                End If
                            Next
                            PTypeChk = 1

                        ElseIf s = "性能表示計算" Then
                            For Each p In System.Diagnostics.Process.GetProcesses
                                If p.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, tt)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo Start4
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
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")  '2019/03/20　セキュリティ対応
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    Dim btc As Byte() = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(btc)
                    '2016/05/30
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
                    Dim flameKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                    Dim myKey As Microsoft.Win32.RegistryKey = flameKey.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If IsNothing(myKey) Then
                    Else
                        W = CStr(myKey.GetValue("ProNo01"))
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                        W = CStr(myKey.GetValue("ProNo02"))
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        W = CStr(myKey.GetValue("ProNo03"))
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        W = CStr(myKey.GetValue("ProNo04"))
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        Time_PASSWORD1(2) = CStr(myKey.GetValue("ProNo08"))
                        W = CStr(myKey.GetValue("ProNo09"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = CStr(myKey.GetValue("ProNo10"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                    End If

                    '2016/02/17
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK33()
                    End If
                End If
            End If
' This is the final acceptance test for layouts other than 1.4; failing it draws the same five
' single-copy rows as in the 1.4 path.
Start4:
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
            Else
                fsize = 72  '2014-03-10
                fnt.Dispose()
                fnt = New Font("ＭＳ ゴシック", fsize, FontStyle.Bold)
                W = "体験版"
                Dim r As SizeF = g.MeasureString(W, fnt, 5000, sf)
                Dim x As Single = 105 - r.Width / 2
                Dim y As Single = PTop + 40 - r.Height / 2
                g.DrawString(W, fnt, Brushes.Silver, x, y)
                x = 105 - r.Width / 2
                y = PTop + 90 - r.Height / 2
                g.DrawString(W, fnt, Brushes.Silver, x, y)
                x = 105 - r.Width / 2
                y = PTop + 140 - r.Height / 2
                g.DrawString(W, fnt, Brushes.Silver, x, y)
                Siyoban5 = W
                x = 105 - r.Width / 2
                y = PTop + 190 - r.Height / 2
                g.DrawString(W, fnt, Brushes.Silver, x, y)
                x = 105 - r.Width / 2
                y = PTop + 240 - r.Height / 2
                g.DrawString(W, fnt, Brushes.Silver, x, y)
                '印刷確認数の印刷保留　Debug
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
        '------------end 2013/09/06 体験版　-------------

        '印刷ページ番号

        fsize = 10.5
        ' The page number uses a fresh 10.5 pt font; the earlier font, possibly the 72 pt one, is
        ' disposed first.
        fnt.Dispose()
        fnt = New Font(InsatuFont, fsize, FontStyle.Regular)

        ' For print jobs 31, 32 and 33, the page number recorded in PageKiroku (index 1, 30 plus
        ' one, or 9) is used when it is ahead of PrintMaisu, and the counter jumps to it. For
        ' example, PageKiroku(1) = 7 with PrintMaisu = 3 prints "- 7"; the counter becomes 7, then
        ' 8 at BKfanc10.
        If Checkページ印刷.Checked = True Then
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu Then
                W = "- " & PageKiroku(1)
                PrintMaisu = PageKiroku(1)
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then  'Code199
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then  'Code199  'Code204
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1

            ElseIf INSATUNO = 33 And Check性能平面図.Checked = True And PageKiroku(9) > 0 And PageKiroku(9) > PrintMaisu Then
                W = "- " & PageKiroku(9)
                PrintMaisu = PageKiroku(9)
            Else
                ' With the cover page checked, the running counter is printed as it is and the
                ' start-number box is ignored.
                If Check表紙.Checked = True Then
                    W = "- " & PrintMaisu
                    GoTo BKfanc10
                End If
                ' Fix(Val(...)) truncates the box text, so "2.7" becomes 2. Blank, non-numeric or
                ' non-positive text adds no shift. With start 5 and PrintMaisu 1, the text is "-
                ' 5".
                If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                    W = "- " & PrintMaisu
                Else
                    W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1  '2014-03-13
                End If
            End If
' The counter is advanced after the text has been fixed, so PrintMaisu now holds the next page's
' number.
BKfanc10:
            PrintMaisu = PrintMaisu + 1
            ' Centre-bottom mode closes the text as "- 7 -". It is centred on PLeft+90 when
            ' HeimenBairitu is 1, or PLeft+180 otherwise, with its bottom edge at PTop+275.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                Dim r As SizeF = g.MeasureString(W, fnt, 1000, sf)

                Dim x As Single
                Dim y As Single
                If HeimenBairitu = 1 Then
                    x = PLeft + 90 - r.Width / 2
                Else
                    x = PLeft + 180 - r.Width / 2
                End If
                y = PTop + 275 - r.Height

                g.DrawString(W, fnt, Brushes.Black, x, y)
            Else
                ' Otherwise the number is right-aligned to PLeft+175 when HeimenBairitu is 1, or
                ' PLeft+385 otherwise. It sits at PTop-10, on the same line as the version text.
                Dim r As SizeF = g.MeasureString(W, fnt, 1000, sf)

                Dim x As Single
                Dim y As Single
                If HeimenBairitu = 1 Then
                    x = PLeft + 175 - r.Width
                Else
                    x = PLeft + 385 - r.Width
                End If
                y = PTop - 10
                g.DrawString(W, fnt, Brushes.Black, x, y)
            End If
        End If
        ' Releases the last font created and the pen and brush made at entry. The text itself was
        ' drawn with the shared system brushes, which must not be disposed.
        fnt.Dispose()
        pn.Dispose()
        br.Dispose()

    End Sub


End Class
