' Draws the first-floor wall-line table of the printed report onto the supplied Graphics, but only
' after a gate on the shared value PTypeChk decides that printing may go ahead. The gate checks,
' in order: helper executables in the startup folder, a work file in TempPath, running processes
' and their date, or a Base64 value in the registry read through PasswordCHK26 and PasswordCHK36.
' The drawing then moves the shared cursor InjiTop down the page through a title or top rule, a
' two-level column header, one block of rows for X and one for Y taken from TairyokuKabeSen1X and
' TairyokuKabeSen1Y, and the grid lines. InjiWW1 and InjiWW2 record where the vertical lines
' start. ListBox1 serves as a scratch list of distinct row keys. After drawing, the gate runs
' again and may close the form, and any runtime error draws a large "Print Error" banner instead.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub 性能表示耐力壁線計算１階(ByVal g As Graphics)

        Dim penb As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim BrushW As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim fontSizeP As Single = 9
        ' InjiFont is rebuilt several times at 12, 9 and 8 points, and the old instance is
        ' disposed before each rebuild. Whatever instance is current at the end is disposed either
        ' in the normal path or in the error handler.
        Dim InjiFont As New Font(InsatuFont, fontSizeP, FontStyle.Regular)

        Dim sf As New StringFormat()
        ' Any runtime error from here on, such as a bad date in the work file, bad Base64 or a
        ' negative Space length, jumps to Print_Error. That handler draws a banner and leaves the
        ' method.
        On Error GoTo Print_Error

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim sin As Integer
        Dim ss As String
        Dim stt As Integer

        Dim PrintcyuiChk As System.Diagnostics.Process
        Dim siz As SizeF
        Dim PointX As Single
        Dim PointY As Single

        Dim readBuff64_PASSWORD1() As Byte
        Dim regkey64_PASSWORD1 As Microsoft.Win32.RegistryKey

        Dim PasswordB64() As Byte
        Dim regkeyB64 As Microsoft.Win32.RegistryKey

        'ローカルディスク対応
        Dim PrnDT As Date
        ' FileClose takes its file numbers as a ParamArray of Integer, so the single number is
        ' wrapped in a one-element array.
        Dim fnoH1 As Integer()
        Dim pid As System.Diagnostics.Process()
        Dim pi As Integer

        'PTypeChkに処理済の値が残ってしまう改修
        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    '算定式選択
                    'ローカルディスク対応
                    ss = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    PrnDT = LineInput(fileNO)
                    'ローカルディスク対応
                    fnoH1 = New Integer() {fileNO}
                    FileClose(fnoH1)

                    If ss = "一般壁量計算" Then
                        pid = System.Diagnostics.Process.GetProcesses
                        For pi = 0 To pid.Length - 1
                            PrintcyuiChk = pid(pi)
                            If PrintcyuiChk.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries, so only the
                                ' same day passes. For example, 23:59 on one day against 00:01 the
                                ' next gives 1, which fails.
                                If Math.Abs(DateDiff("d", Datechk, PrnDT)) < 1 Then
                                    PTypeChk = 2789100
                                    Exit For
                                Else
                                    ' Me.Close does not stop this method. The loop exits early, so
                                    ' pi stays below pid.Length and PTypeChk keeps its earlier
                                    ' value, and execution carries on.
                                    Me.Close()
                                    Exit For
                                End If
                            End If
                        Next
                        ' A VB For loop that runs to completion leaves its counter at one past the
                        ' upper bound. pi equal to pid.Length therefore means no process with the
                        ' wanted name was found.
                        If pi = pid.Length Then PTypeChk = 1
                    ElseIf ss = "一般壁量計算Pro" Then
                        pid = System.Diagnostics.Process.GetProcesses
                        For pi = 0 To pid.Length - 1
                            PrintcyuiChk = pid(pi)
                            If PrintcyuiChk.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, PrnDT)) < 1 Then
                                    PTypeChk = 2789200
                                    Exit For
                                Else
                                    Me.Close()
                                    Exit For
                                End If
                            End If
                        Next
                        If pi = pid.Length Then PTypeChk = 1
                    ElseIf ss = "性能表示計算" Then
                        pid = System.Diagnostics.Process.GetProcesses
                        For pi = 0 To pid.Length - 1
                            PrintcyuiChk = pid(pi)
                            If PrintcyuiChk.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, PrnDT)) < 1 Then
                                    PTypeChk = 3780268
                                    Exit For
                                Else
                                    Me.Close()
                                    Exit For
                                End If
                            End If
                        Next
                        If pi = pid.Length Then PTypeChk = 1
                    Else
                        PTypeChk = 1
                    End If

                Else
                    PTypeChk = 1
                End If
            Else
                ' With no helper executable present, the stored setting is Base64-decoded and then
                ' read as UTF-8. An empty setting closes the form, but execution still continues
                ' through this block.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                readBuff64_PASSWORD1 = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(readBuff64_PASSWORD1)

                'パスワード日付申請１(日付）
                Time_PASSWORD1(0) = ""
                ' Time_PASSWORD1(0) is built from the middle two characters of each of four
                ' settings. A setting is used only when it has exactly four characters; for
                ' example "a12b" adds "12", and any other length adds nothing.
                W = GetSetting("CyveVan", "Settei", "Ktsc01")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Mid$(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc02")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc03")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc04")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)
                End If

                Time_PASSWORD1(3) = ""

                ' The subkey named by abhKbPw under the current user is opened. If it is absent,
                ' OpenSubKey returns Nothing and Time_PASSWORD1(2) and (3) stay empty.
                regkey64_PASSWORD1 = Microsoft.Win32.Registry.CurrentUser
                regkey64_PASSWORD1 = regkey64_PASSWORD1.OpenSubKey(abhKbPw)

                Time_PASSWORD1(2) = ""
                If Not regkey64_PASSWORD1 Is Nothing Then
                    W = regkey64_PASSWORD1.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid$(W, 2, 2)
                    End If
                    W = regkey64_PASSWORD1.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)
                    End If
                    W = regkey64_PASSWORD1.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)
                    End If
                    W = regkey64_PASSWORD1.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)
                    End If

                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens. For
                    ' example, "A", "B" and "C" give "A-B-C".
                    Time_PASSWORD1(2) = regkey64_PASSWORD1.GetValue("ProNo08")
                    W = regkey64_PASSWORD1.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = regkey64_PASSWORD1.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If

                PTypeChk = 1


                If PASSWORD1 <> "" Then
                    PasswordCHK26()
                End If
                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If
            ' Drawing continues for two values on their own, or for four other values only when
            ' Siyoban5 is non-empty and PrintkakuninChk9 is 42. Every other value, including 1,
            ' exits here without drawing.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
            Else
                'これを今回追加
                If (PTypeChk = 2789100 And Siyoban5 <> "" And PrintkakuninChk9 = 42) Or (PTypeChk = 2789200 And Siyoban5 <> "" And PrintkakuninChk9 = 42) Or (PTypeChk = 1986250000 And Siyoban5 <> "" And PrintkakuninChk9 = 42) Or (PTypeChk = 1986350000 And Siyoban5 <> "" And PrintkakuninChk9 = 42) Then
                Else : Exit Sub
                End If
            End If

            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                    If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        '算定式選択
                        'ローカルディスク対応
                        ss = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        PrnDT = LineInput(fileNO)
                        'ローカルディスク対応
                        fnoH1 = New Integer() {fileNO}
                        FileClose(fnoH1)

                        If ss = "一般壁量計算" Then
                            pid = System.Diagnostics.Process.GetProcesses
                            For pi = 0 To pid.Length - 1
                                PrintcyuiChk = pid(pi)
                                If PrintcyuiChk.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, PrnDT)) < 1 Then
                                        PTypeChk = 2789100
                                        Exit For
                                    Else
                                        Me.Close()
                                        Exit For
                                    End If
                                End If
                            Next
                            If pi = pid.Length Then PTypeChk = 1
                        ElseIf ss = "一般壁量計算Pro" Then
                            pid = System.Diagnostics.Process.GetProcesses
                            For pi = 0 To pid.Length - 1
                                PrintcyuiChk = pid(pi)
                                If PrintcyuiChk.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, PrnDT)) < 1 Then
                                        PTypeChk = 2789200
                                        Exit For
                                    Else
                                        Me.Close()
                                        Exit For
                                    End If
                                End If
                            Next
                            If pi = pid.Length Then PTypeChk = 1
                        ElseIf ss = "性能表示計算" Then
                            pid = System.Diagnostics.Process.GetProcesses
                            For pi = 0 To pid.Length - 1
                                PrintcyuiChk = pid(pi)
                                If PrintcyuiChk.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, PrnDT)) < 1 Then
                                        PTypeChk = 3780268
                                        Exit For
                                    Else
                                        Me.Close()
                                        Exit For
                                    End If
                                End If
                            Next
                            If pi = pid.Length Then PTypeChk = 1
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
                    PasswordB64 = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(PasswordB64)

                    'パスワード日付申請１(日付）
                    Time_PASSWORD1(0) = ""
                    W = GetSetting("CyveVan", "Settei", "Ktsc01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Mid$(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)
                    End If
                    Time_PASSWORD1(3) = ""

                    regkeyB64 = Microsoft.Win32.Registry.CurrentUser
                    regkeyB64 = regkeyB64.OpenSubKey(abhKbPw)

                    Time_PASSWORD1(2) = ""
                    If Not regkeyB64 Is Nothing Then
                        W = regkeyB64.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid$(W, 2, 2)
                        End If
                        W = regkeyB64.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)
                        End If
                        W = regkeyB64.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)
                        End If
                        W = regkeyB64.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)
                        End If

                        Time_PASSWORD1(2) = regkeyB64.GetValue("ProNo08")
                        W = regkeyB64.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = regkeyB64.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If

                    PTypeChk = 1


                    If PASSWORD1 <> "" Then
                        PasswordCHK36()
                    End If
                End If
                'これを今回追加
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
                Else
                    Exit Sub
                End If
            End If
        End If

        ' Widths and positions here are in the Graphics' page units. The table spans 180 units
        ' from PLeft.
        penb.Width = 0.1

        ' When Kaidate is 1 and INSATUHOKO is 1, the table continues 3 units below the current
        ' cursor. Otherwise it starts a fresh block with a centred 12-point title and begins the
        ' table at PTop + 10.
        If Kaidate = 1 And INSATUHOKO = 1 Then
            InjiTop = InjiTop + 3
            ' InjiWW1 records the top rule so that the outer left and right borders at the end
            ' start from it.
            InjiWW1 = InjiTop
            g.DrawLine(penb, PLeft, InjiTop, PLeft + 180, InjiTop)
        Else
            fontSizeP = 12
            InjiFont.Dispose()
            InjiFont = New Font(InsatuFont, fontSizeP, FontStyle.Regular)
            W = "耐　力　壁　線"
            siz = g.MeasureString(W, InjiFont, 5000, sf)
            ' Centring within the 180-unit width: a title 60 units wide is drawn at PLeft + 60.
            PointX = PLeft + ((180 - siz.Width) / 2)
            PointY = PTop + 2
            g.DrawString(W, InjiFont, Brushes.Black, PointX, PointY)

            InjiTop = PTop + 10

            InjiWW1 = InjiTop
            g.DrawLine(penb, PLeft, InjiTop, PLeft + 180, InjiTop)
        End If

        fontSizeP = 9
        InjiFont.Dispose()
        InjiFont = New Font(InsatuFont, fontSizeP, FontStyle.Regular)

        ' Each row is 7 units tall. The cursor moves 3.5 units to the row's centre line, and text
        ' is raised by half its measured height so it sits centred on that line.
        InjiTop = InjiTop + 3.5
        W = "１　階"
        siz = g.MeasureString(W, InjiFont, 3000, sf)
        PointX = PLeft + 10
        PointY = InjiTop - siz.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, PointX, PointY)

        InjiTop = InjiTop + 3.5
        ' InjiWW2 marks where the inner vertical lines begin, so the floor label row above it
        ' stays undivided.
        InjiWW2 = InjiTop
        g.DrawLine(penb, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "(1)"
        siz = g.MeasureString(W, InjiFont, 3000, sf)
        PointX = (PLeft + 5) - (siz.Width / 2)
        PointY = InjiTop - siz.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, PointX, PointY)

        For i = 0 To 9
            If i = 0 Then W = "(2)"
            If i = 1 Then W = "(3)"
            If i = 2 Then W = "(4)"
            If i = 3 Then W = "(5)"
            If i = 4 Then W = "(6)"
            If i = 5 Then W = "(7)"
            If i = 6 Then W = "(8)"
            If i = 7 Then W = "(9)"
            If i = 8 Then W = "(10)"
            If i = 9 Then W = "(11)"

            siz = g.MeasureString(W, InjiFont, 3000, sf)
            PointX = (PLeft + 18.5 + i * 17) - (siz.Width / 2)
            PointY = InjiTop - siz.Height / 2
            g.DrawString(W, InjiFont, Brushes.Black, PointX, PointY)
        Next
        InjiTop = InjiTop + 3.5
        ' The two characters of the direction label are stacked over two header rows in the narrow
        ' first column.
        W = "方"
        siz = g.MeasureString(W, InjiFont, 3000, sf)
        PointX = (PLeft + 5) - (siz.Width / 2)
        PointY = InjiTop - siz.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, PointX, PointY)

        W = "向"
        siz = g.MeasureString(W, InjiFont, 3000, sf)
        PointX = (PLeft + 5) - (siz.Width / 2)
        PointY = InjiTop + 3.5 - siz.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, PointX, PointY)

        fontSizeP = 8
        InjiFont.Dispose()
        InjiFont = New Font(InsatuFont, fontSizeP, FontStyle.Regular)

        For i = 0 To 9
            If i = 0 Then W = "通　　り"
            If i = 1 Then W = "耐 力 壁"
            If i = 2 Then W = "準耐力壁"
            If i = 3 Then W = "存在壁量"
            If i = 4 Then W = "奥行長さ"
            If i = 5 Then W = "(6)x0.6"
            If i = 6 Then W = "判定　１"
            If i = 7 Then W = "補正壁量"
            If i = 8 Then W = "判定　２"
            If i = 9 Then W = "耐 力 壁"

            siz = g.MeasureString(W, InjiFont, 3000, sf)
            PointX = (PLeft + 18.5 + i * 17) - (siz.Width / 2)
            PointY = InjiTop - siz.Height / 2
            g.DrawString(W, InjiFont, Brushes.Black, PointX, PointY)
        Next
        InjiTop = InjiTop + 3.5
        For i = 0 To 9
            If i = 0 Then W = "耐力壁線"
            If i = 1 Then W = "壁　　量"
            If i = 2 Then W = "壁　　量"
            If i = 3 Then W = ""
            If i = 4 Then W = ""
            If i = 5 Then W = ""
            If i = 6 Then W = "単独壁量"
            If i = 7 Then W = "他の通り"
            If i = 8 Then W = "(8)(9)の"
            If i = 9 Then W = "線間長さ"

            siz = g.MeasureString(W, InjiFont, 3000, sf)

            PointX = (PLeft + 18.5 + i * 17) - (siz.Width / 2)
            PointY = InjiTop - siz.Height / 2
            g.DrawString(W, InjiFont, Brushes.Black, PointX, PointY)
        Next
        InjiTop = InjiTop + 3.5
        For i = 0 To 9
            If i = 0 Then W = "は◆****"
            If i = 1 Then W = "(cm)"
            If i = 2 Then W = "(cm)"
            If i = 3 Then W = "(cm)"
            If i = 4 Then W = "(cm)"
            If i = 5 Then W = "(cm)"
            If i = 6 Then W = "による**"
            If i = 7 Then W = "と合算**"
            If i = 8 Then W = "総合判定"
            If i = 9 Then W = "(m)"

            siz = g.MeasureString(W, InjiFont, 3000, sf)
            PointX = (PLeft + 18.5 + i * 17) - (siz.Width / 2)
            PointY = InjiTop - siz.Height / 2
            If InStr(W, "*") > 0 Then W = Strings.Left(W, InStr(W, "*") - 1)
            g.DrawString(W, InjiFont, Brushes.Black, PointX, PointY)
        Next
        fontSizeP = 9
        InjiFont.Dispose()
        InjiFont = New Font(InsatuFont, fontSizeP, FontStyle.Regular)

        InjiTop = InjiTop + 3.5
        g.DrawLine(penb, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' 0.5 + 2.5 puts the centre line of the first data row 3 units below the header's bottom
        ' rule.
        InjiTop = InjiTop + 0.5 + 2.5

        W = "Ｘ"
        siz = g.MeasureString(W, InjiFont, 3000, sf)
        PointX = (PLeft + 5) - (siz.Width / 2)
        PointY = InjiTop - siz.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, PointX, PointY)

        ' ListBox1 holds each distinct column-1 coordinate of the X entries, stored as value × 10
        ' + 500000. The loop below reverses the mapping to match entries; for example, 12.5 is
        ' stored as 500125 and read back as 12.5.
        ListBox1.Items.Clear()
        For j = 0 To KabeSenCount1X - 1
            If Not ListBox1.Items.Contains((TairyokuKabeSen1X(j, 1) * 10) + 500000) Then ListBox1.Items.Add((TairyokuKabeSen1X(j, 1) * 10) + 500000)
        Next
        stt = 0
        For i = ListBox1.Items.Count - 1 To 0 Step -1
            For j = 0 To KabeSenCount1X - 1
                If TairyokuKabeSen1X(j, 1) = (Val(ListBox1.Items.Item(i).ToString) - 500000) / 10 Then

                    ' The axis label is chosen in priority order. The custom-name menu item takes
                    ' the last SinData row of type 2 whose field 9 equals the entry number, and
                    ' shows field 18 (blank if the number is not positive). The default item or
                    ' YJikumei 0 gives "Y" plus the number. YJikumei 3 gives the bare number. Any
                    ' other setting asks JikumeiHenko with direction 2.
                    If maincad.任意軸名ToolStripMenuItem.Checked = True Then
                        If Val(TairyokuKabeSen1X(j, 0)) > 0 Then
                            W = ""
                            For sin = 1 To SinCount
                                If SinData(sin, 0) = 2 And SinData(sin, 9) = Val(TairyokuKabeSen1X(j, 0)) Then
                                    W = SinData(sin, 18)
                                End If
                            Next
                        Else
                            W = ""
                        End If
                    ElseIf maincad.デフォルトToolStripMenuItem.Checked = True Then
                        W = "Y" & TairyokuKabeSen1X(j, 0)
                    ElseIf YJikumei = 0 Then
                        W = "Y" & TairyokuKabeSen1X(j, 0)
                    ElseIf YJikumei = 3 Then
                        W = TairyokuKabeSen1X(j, 0)
                    Else
                        JikumeiHoko = 2
                        JikumeiSuji = TairyokuKabeSen1X(j, 0)
                        JikumeiHenko()
                        W = JikuNameHen
                    End If

                    siz = g.MeasureString(W, InjiFont, 3000, sf)
                    PointX = PLeft + 11
                    PointY = InjiTop + (stt * 6) - siz.Height / 2
                    g.DrawString(W, InjiFont, Brushes.Black, PointX, PointY)
                    ' When the final judgment in column 9 is 1 or 2, a diamond is drawn
                    ' right-aligned against the divider at PLeft + 26.
                    If TairyokuKabeSen1X(j, 9) = 1 Or TairyokuKabeSen1X(j, 9) = 2 Then
                        W = "◆"
                        siz = g.MeasureString(W, InjiFont, 3000, sf)
                        PointX = (PLeft + 26) - siz.Width
                        PointY = InjiTop + (stt * 6) - siz.Height / 2
                        g.DrawString(W, InjiFont, Brushes.Black, PointX, PointY)
                    End If
                    ' Columns 2 to 6 of the entry are formatted with two decimals and
                    ' right-aligned 1 unit inside their column's right edge, for example at PLeft
                    ' + 111 for k = 4. Leading spaces do not change the right edge.
                    For k = 0 To 4

                        If k = 0 Then W = Format(TairyokuKabeSen1X(j, 2), "0.00")
                        If k = 1 Then W = Format(TairyokuKabeSen1X(j, 3), "0.00")
                        If k = 2 Then W = Format(TairyokuKabeSen1X(j, 4), "0.00")
                        If k = 3 Then W = Format(TairyokuKabeSen1X(j, 5), "0.00")
                        If k = 4 Then W = Format(TairyokuKabeSen1X(j, 6), "0.00")

                        ' A formatted value longer than ten characters gives Space a negative
                        ' length, which raises an error and sends the method to Print_Error.
                        W = Space(10 - Len(W)) & W

                        siz = g.MeasureString(W, InjiFont, 3000, sf)
                        PointX = (PLeft + 43 + (k * 17)) - siz.Width
                        PointY = InjiTop + (stt * 6) - siz.Height / 2
                        g.DrawString(W, InjiFont, Brushes.Black, PointX, PointY)
                    Next k
                    W = ""
                    ' Column 7 holds a code: 1 becomes ◎, 2 becomes ○ and 3 becomes ×. Any other
                    ' value draws nothing, centred on column (8) at PLeft + 120.5.
                    If TairyokuKabeSen1X(j, 7) = 1 Then W = "◎"
                    If TairyokuKabeSen1X(j, 7) = 2 Then W = "○"
                    If TairyokuKabeSen1X(j, 7) = 3 Then W = "×"
                    siz = g.MeasureString(W, InjiFont, 3000, sf)
                    PointX = (PLeft + 120.5) - (siz.Width / 2)
                    PointY = InjiTop + (stt * 6) - siz.Height / 2
                    g.DrawString(W, InjiFont, Brushes.Black, PointX, PointY)
                    ' A zero in column 8 is left blank rather than printed as 0.00. Other values
                    ' are right-aligned at PLeft + 145, just inside column (9).
                    If TairyokuKabeSen1X(j, 8) = 0 Then
                        W = ""
                    Else
                        W = Format(TairyokuKabeSen1X(j, 8), "0.00")
                    End If
                    W = Space(10 - Len(W)) & W
                    siz = g.MeasureString(W, InjiFont, 3000, sf)
                    PointX = (PLeft + 145) - siz.Width
                    PointY = InjiTop + (stt * 6) - siz.Height / 2
                    g.DrawString(W, InjiFont, Brushes.Black, PointX, PointY)

                    W = ""
                    ' Column 9 uses the same symbol codes as column 7, centred on column (10) at
                    ' PLeft + 154.5.
                    If TairyokuKabeSen1X(j, 9) = 1 Then W = "◎"
                    If TairyokuKabeSen1X(j, 9) = 2 Then W = "○"
                    If TairyokuKabeSen1X(j, 9) = 3 Then W = "×"
                    siz = g.MeasureString(W, InjiFont, 3000, sf)
                    PointX = (PLeft + 154.5) - (siz.Width / 2)
                    PointY = InjiTop + (stt * 6) - siz.Height / 2
                    g.DrawString(W, InjiFont, Brushes.Black, PointX, PointY)

                    ' Column 10 is printed left-aligned from PLeft + 164, and a zero is left
                    ' blank.
                    If TairyokuKabeSen1X(j, 10) = 0 Then
                        W = ""
                    Else
                        W = Format(TairyokuKabeSen1X(j, 10), "0.00")
                    End If
                    siz = g.MeasureString(W, InjiFont, 3000, sf)
                    PointX = PLeft + 164
                    PointY = InjiTop + (stt * 6) - siz.Height / 2
                    g.DrawString(W, InjiFont, Brushes.Black, PointX, PointY)
                    ' The pass mark comes from column 10: blank when it is 0, OK up to and
                    ' including 8, NG above 8. For example, 7.50 gives OK and 8.01 gives NG. A
                    ' negative value also gives OK.
                    If TairyokuKabeSen1X(j, 10) = 0 Then
                        W = ""
                    ElseIf TairyokuKabeSen1X(j, 10) <= 8 Then
                        W = "OK"
                    Else
                        W = "NG"
                    End If
                    siz = g.MeasureString(W, InjiFont, 3000, sf)
                    PointX = (PLeft + 179) - siz.Width
                    PointY = InjiTop + (stt * 6) - siz.Height / 2
                    g.DrawString(W, InjiFont, Brushes.Black, PointX, PointY)
                End If

            Next
            stt = stt + 1

        Next
        ' Row separators and the cursor advance depend on KabeSenCount1X, the number of entries,
        ' not the number of distinct keys. For example, 3 entries draw lines at +3 and +9 and move
        ' InjiTop down by 3 + 12 = 15.
        If KabeSenCount1X - 1 >= 0 Then
            For j = 1 To KabeSenCount1X - 1
                g.DrawLine(penb, PLeft + 10, (InjiTop + (j * 6)) - 3, PLeft + 163, (InjiTop + (j * 6)) - 3)
            Next
            InjiTop = InjiTop + 3 + ((KabeSenCount1X - 1) * 6)
        Else
            InjiTop = InjiTop + 3
        End If

        g.DrawLine(penb, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        W = "Ｙ"

        siz = g.MeasureString(W, InjiFont, 3000, sf)
        PointX = (PLeft + 5) - (siz.Width / 2)
        PointY = InjiTop - siz.Height / 2
        g.DrawString(W, InjiFont, Brushes.Black, PointX, PointY)

        ' The Y block mirrors the X block. It lists the distinct keys of the Y entries, uses the
        ' "X" prefix, SinData type 1 and JikumeiHenko direction 1, and walks the keys in the
        ' opposite order.
        ListBox1.Items.Clear()
        For j = 0 To KabeSenCount1Y - 1
            If Not ListBox1.Items.Contains((TairyokuKabeSen1Y(j, 1) * 10) + 500000) Then ListBox1.Items.Add((TairyokuKabeSen1Y(j, 1) * 10) + 500000)
        Next
        stt = 0
        ' Here rows follow the list from first to last, the reverse of the X block's order.
        For i = 0 To ListBox1.Items.Count - 1
            For j = 0 To KabeSenCount1Y - 1

                If TairyokuKabeSen1Y(j, 1) = (Val(ListBox1.Items.Item(i).ToString) - 500000) / 10 Then

                    If maincad.任意軸名ToolStripMenuItem.Checked = True Then
                        If Val(TairyokuKabeSen1Y(j, 0)) > 0 Then
                            W = ""
                            For sin = 1 To SinCount
                                If SinData(sin, 0) = 1 And SinData(sin, 9) = Val(TairyokuKabeSen1Y(j, 0)) Then
                                    W = SinData(sin, 18)
                                End If
                            Next
                        Else
                            W = ""
                        End If

                    ElseIf maincad.デフォルトToolStripMenuItem.Checked = True Then
                        W = "X" & TairyokuKabeSen1Y(j, 0)
                    ElseIf XJikumei = 0 Then
                        W = "X" & TairyokuKabeSen1Y(j, 0)
                    ElseIf XJikumei = 3 Then
                        W = TairyokuKabeSen1Y(j, 0)
                    Else
                        JikumeiHoko = 1
                        JikumeiSuji = TairyokuKabeSen1Y(j, 0)
                        JikumeiHenko()
                        W = JikuNameHen
                    End If

                    siz = g.MeasureString(W, InjiFont, 3000, sf)
                    PointX = PLeft + 11
                    PointY = InjiTop + (stt * 6) - siz.Height / 2
                    g.DrawString(W, InjiFont, Brushes.Black, PointX, PointY)

                    If TairyokuKabeSen1Y(j, 9) = 1 Or TairyokuKabeSen1Y(j, 9) = 2 Then
                        W = "◆"
                        siz = g.MeasureString(W, InjiFont, 3000, sf)
                        PointX = (PLeft + 26) - siz.Width
                        PointY = InjiTop + (stt * 6) - siz.Height / 2
                        g.DrawString(W, InjiFont, Brushes.Black, PointX, PointY)
                    End If

                    For k = 0 To 4
                        If k = 0 Then W = Format(TairyokuKabeSen1Y(j, 2), "0.00")
                        If k = 1 Then W = Format(TairyokuKabeSen1Y(j, 3), "0.00")
                        If k = 2 Then W = Format(TairyokuKabeSen1Y(j, 4), "0.00")
                        If k = 3 Then W = Format(TairyokuKabeSen1Y(j, 5), "0.00")
                        If k = 4 Then W = Format(TairyokuKabeSen1Y(j, 6), "0.00")

                        W = Space(10 - Len(W)) & W

                        siz = g.MeasureString(W, InjiFont, 3000, sf)
                        PointX = (PLeft + 43 + (k * 17)) - siz.Width
                        PointY = InjiTop + (stt * 6) - siz.Height / 2
                        g.DrawString(W, InjiFont, Brushes.Black, PointX, PointY)

                    Next k
                    W = ""
                    If TairyokuKabeSen1Y(j, 7) = 1 Then W = "◎"
                    If TairyokuKabeSen1Y(j, 7) = 2 Then W = "○"
                    If TairyokuKabeSen1Y(j, 7) = 3 Then W = "×"
                    siz = g.MeasureString(W, InjiFont, 3000, sf)
                    PointX = (PLeft + 120.5) - (siz.Width / 2)
                    PointY = InjiTop + (stt * 6) - siz.Height / 2
                    g.DrawString(W, InjiFont, Brushes.Black, PointX, PointY)

                    If TairyokuKabeSen1Y(j, 8) = 0 Then
                        W = ""
                    Else
                        W = Format(TairyokuKabeSen1Y(j, 8), "0.00")
                    End If
                    W = Space(10 - Len(W)) & W
                    siz = g.MeasureString(W, InjiFont, 3000, sf)
                    PointX = (PLeft + 145) - siz.Width
                    PointY = InjiTop + (stt * 6) - siz.Height / 2
                    g.DrawString(W, InjiFont, Brushes.Black, PointX, PointY)

                    W = ""
                    If TairyokuKabeSen1Y(j, 9) = 1 Then W = "◎"
                    If TairyokuKabeSen1Y(j, 9) = 2 Then W = "○"
                    If TairyokuKabeSen1Y(j, 9) = 3 Then W = "×"
                    siz = g.MeasureString(W, InjiFont, 3000, sf)
                    PointX = (PLeft + 154.5) - (siz.Width / 2)
                    PointY = InjiTop + (stt * 6) - siz.Height / 2
                    g.DrawString(W, InjiFont, Brushes.Black, PointX, PointY)

                    If TairyokuKabeSen1Y(j, 10) = 0 Then
                        W = ""
                    Else
                        W = Format(TairyokuKabeSen1Y(j, 10), "0.00")
                    End If
                    siz = g.MeasureString(W, InjiFont, 3000, sf)
                    PointX = PLeft + 164
                    PointY = InjiTop + (stt * 6) - siz.Height / 2
                    g.DrawString(W, InjiFont, Brushes.Black, PointX, PointY)

                    If TairyokuKabeSen1Y(j, 10) = 0 Then
                        W = ""
                    ElseIf TairyokuKabeSen1Y(j, 10) <= 8 Then
                        W = "OK"
                    Else
                        W = "NG"
                    End If
                    siz = g.MeasureString(W, InjiFont, 3000, sf)
                    PointX = (PLeft + 179) - siz.Width
                    PointY = InjiTop + (stt * 6) - siz.Height / 2
                    g.DrawString(W, InjiFont, Brushes.Black, PointX, PointY)
                End If

            Next
            stt = stt + 1
        Next
        If KabeSenCount1Y - 1 >= 0 Then
            For j = 1 To KabeSenCount1Y - 1
                g.DrawLine(penb, PLeft + 10, (InjiTop + (j * 6)) - 3, PLeft + 163, (InjiTop + (j * 6)) - 3)
            Next
            InjiTop = InjiTop + 3 + ((KabeSenCount1Y - 1) * 6)
        Else
            InjiTop = InjiTop + 3
        End If

        ' The bottom rule closes the table. The vertical lines below then run from the recorded
        ' tops down to this final cursor.
        g.DrawLine(penb, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' The outer left border starts at InjiWW1 so it also frames the floor label row. The
        ' divider at PLeft + 10 starts lower, at InjiWW2.
        g.DrawLine(penb, PLeft, InjiWW1, PLeft, InjiTop)

        g.DrawLine(penb, PLeft + 10, InjiWW2, PLeft + 10, InjiTop)

        ' Nine dividers at PLeft + 27 through PLeft + 163 separate the ten 17-unit data columns.
        ' The right border at 180 is drawn next.
        For k = 0 To 8
            g.DrawLine(penb, (PLeft + 27) + (k * 17), InjiWW2, (PLeft + 27) + (k * 17), InjiTop)
        Next k
        g.DrawLine(penb, (PLeft + 180), InjiWW1, (PLeft + 180), InjiTop)
        InjiFont.Dispose()
        penb.Dispose()
        BrushW.Dispose()

        ' When PTypeChk is not 1, the drawing is kept only while the expected helper process is
        ' running. Only the first helper executable found is considered, in the order shown.
        ' Without any helper executable, the decoded registry value's first five and last three
        ' characters must match the stored constants. Otherwise the form closes after drawing.
        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Then
                '印刷用プロセスチェック
                For Each PrintcyuiChk In System.Diagnostics.Process.GetProcesses
                    If PrintcyuiChk.ProcessName = "Ka5HspCk2" Then
                        Exit Sub
                    End If
                Next

            ElseIf Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                '印刷用プロセスチェック
                For Each PrintcyuiChk In System.Diagnostics.Process.GetProcesses
                    If PrintcyuiChk.ProcessName = "Ka5HspCk3" Then
                        Exit Sub
                    End If
                Next
            ElseIf Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Then
                '印刷用プロセスチェック
                For Each PrintcyuiChk In System.Diagnostics.Process.GetProcesses
                    If PrintcyuiChk.ProcessName = "Ka5HspCk1" Then
                        Exit Sub
                    End If
                Next
            Else
                ' The same Base64 and UTF-8 decoding as in the gate is applied to the stored
                ' value. An empty value skips the comparison and leads to Me.Close.
                W = GetSetting(RG1REED, RG2REED, RG3REED, "")

                If W <> "" Then
                    readBuff64_PASSWORD1 = System.Convert.FromBase64String(W)
                    W = System.Text.Encoding.UTF8.GetString(readBuff64_PASSWORD1)
                    If Strings.Left(W, 5) = abcKbPw Or Strings.Left(W, 5) = RbcKbPw Then
                        If Strings.Right(W, 3) = abdKbPw Or Strings.Right(W, 3) = RbdKbPw Or Strings.Right(W, 3) = abeKbPw Then
                            Exit Sub
                        End If
                    End If
                End If
            End If
            Me.Close()
            Exit Sub
        End If

        Exit Sub

' The error path replaces the table with "Print Error" in large, bold, silver text. It is centred
' at x = 105 in absolute page units rather than relative to PLeft, and 140 units below PTop.
Print_Error:
        fontSizeP = 72
        InjiFont.Dispose()
        InjiFont = New Font("ＭＳ ゴシック", fontSizeP, FontStyle.Bold)

        W = "Print Error"
        siz = g.MeasureString(W, InjiFont, 5000, sf)
        PointX = 105 - siz.Width / 2
        PointY = PTop + 140 - siz.Height / 2
        g.DrawString(W, InjiFont, Brushes.Silver, PointX, PointY)
        ' The error path disposes the same font, pen and brush as the normal path.
        InjiFont.Dispose()
        penb.Dispose()
        BrushW.Dispose()


    End Sub
End Class
