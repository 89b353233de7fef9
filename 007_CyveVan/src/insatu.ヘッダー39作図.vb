' Draws the header for every printed sheet except the exterior view onto a Graphics measured in
' millimetres: a date and version line, the Komoku(0) text, optional qualification and name lines,
' and optionally a page number. Between the header text and the page number, it settles the shared
' print-type code PTypeChk. It does this either from a temp work file plus a scan of running
' processes, or from stored settings and a current-user registry key followed by a PasswordCHK
' routine. When the code is not in the accepted set, it stamps five rows of large silver trial
' text, gives Siyoban5 that text and gives the ten PrintkakuninChk fields fixed values. Placement
' depends on shared state kept elsewhere, such as PrOffsetX/Y, HeimenBairitu, INSATUNO, PageKiroku
' and PrintMaisu, and the page counter PrintMaisu advances on each call that prints a page number.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '外観図以外ヘッダー描写
    Private Sub ヘッダー39作図(ByVal g As System.Drawing.Graphics)
        Dim pen As New System.Drawing.Pen(
                    System.Drawing.ColorTranslator.FromOle(
                    RGB(0, 0, 0)))
        Dim sb1 As New System.Drawing.SolidBrush(
                    System.Drawing.ColorTranslator.FromOle(
                    RGB(0, 0, 0)))
        Dim AryFont As System.Drawing.Font
        Dim FontSize1 As Single
        Dim FontSize2 As Single
        FontSize1 = 9
        AryFont = New System.Drawing.Font(InsatuFont, FontSize1, System.Drawing.FontStyle.Regular)

        Dim canvasSize As System.Drawing.SizeF
        Dim pX1 As Single
        Dim pY1 As Single
        Dim sf As New System.Drawing.StringFormat()

        ' The ten PrintkakuninChk fields and Siyoban5 are cleared on entry. They only receive
        ' their fixed values and the trial text when this call draws trial marks, so a caller
        ' reading them afterwards sees zeros and an empty string for a page without marks.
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

        ' From here on, every coordinate is in millimetres on the page, including the offsets, the
        ' 105 and 205 centres, and the 275 bottom line.
        g.PageUnit = Drawing.GraphicsUnit.Millimeter

        '対象の座標を計算します
        If PrOffsetX <= 5 Then
            ' A printer offset of up to 5 mm is subtracted from a 20 mm margin, and anything
            ' larger falls back to 15. For example, PrOffsetX 3 gives PLeft 17, and 5 or more
            ' gives 15, so the two branches meet without a jump.
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If

        If PrOffsetY <= 5 Then
            ' Same rule vertically with a 15 mm base: PrOffsetY 4 gives PTop 11, and 5 or more
            ' gives 10.
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        If Me.Check頁印刷中央下.Checked Then
            ' When the page number is centred at the bottom, the whole header shifts 4 mm left,
            ' e.g. PLeft 17 becomes 13.
            PLeft = PLeft - 4
        End If

        'ヘッダーの日付等右上表示
        '壁量計算
        If Val(DATEprint) = 0 Then
            ' Val returns 0 for an empty DATEprint or for text that does not start with a number,
            ' so in that case only the version text is printed.
            W = ("/壁Check５ " &
                          VERSION & "/")
        Else
            W = DATEprint & "  /壁Check５ " &
                          VERSION & "/"
        End If

        FontSize1 = 8
        ' Each font swap disposes the previous Font before a new one is assigned, so only one font
        ' object is held at a time. The last one is disposed at the end.
        AryFont.Dispose()
        AryFont = New System.Drawing.Font(InsatuFont, FontSize1, System.Drawing.FontStyle.Regular) '日付のフォントとサイズ指定

        pX1 = PLeft
        If HeimenBairitu = 1.4 Then
            ' At scale 1.4 the header lines sit at PTop−5, −2, +1 and +4, and otherwise at −10,
            ' −7, −4 and −1, keeping a 3 mm line pitch. With PTop 10 and another scale, the date
            ' line is drawn at y 0.
            pY1 = PTop - 5
        Else
            pY1 = PTop - 10
        End If
        g.DrawString(W,
                             AryFont, Brushes.Black,
                             pX1, pY1)
        '住宅名
        W = Komoku(0)
        pX1 = PLeft
        If HeimenBairitu = 1.4 Then
            pY1 = PTop - 2
        Else
            pY1 = PTop - 7
        End If
        g.DrawString(W,
                             AryFont, Brushes.Black,
                             pX1, pY1)
        '資格と氏名
        If SikakuNamePrint = 1 Then
            ' The qualification line is printed only when SikakuNamePrint is 1 and Komoku(7) is
            ' not empty.
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                pX1 = PLeft
                If HeimenBairitu = 1.4 Then
                    pY1 = PTop + 1
                Else
                    pY1 = PTop - 4
                End If
                g.DrawString(W,
                                     AryFont, Brushes.Black,
                                     pX1, pY1)
            End If
            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                ' The name takes the next line down when a qualification was printed. Otherwise it
                ' moves up into the qualification slot so no blank line is left.
                If Komoku(7) <> "" Then
                    If HeimenBairitu = 1.4 Then
                        pY1 = PTop + 4
                    Else
                        pY1 = PTop - 1
                    End If
                Else
                    If HeimenBairitu = 1.4 Then
                        pY1 = PTop + 1
                    Else
                        pY1 = PTop - 4
                    End If
                End If
                pX1 = PLeft
                g.DrawString(W,
                                 AryFont, Brushes.Black,
                                 pX1, pY1)
            End If
        End If

        ' The licence check runs only while PTypeChk is not 1. Paths that finish the check set it
        ' to 1 or to a code, so a later call that finds 1 goes straight to the scale branches
        ' below.
        If PTypeChk <> 1 Then

            ' Dir$ returns an empty string when no file matches. This branch is therefore taken
            ' when at least one of the three executables sits in the startup folder, and otherwise
            ' the stored-settings branch below is used.
            If Dir$(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir$(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir$(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                '他のカクチェックがなければ動作しません
                If Dir$(TempPath & "ka5work.DAT") <> "" Then
                    Dim WorkDate As Date
                    ' The work file is read as three lines in order: the mode text, then USBID,
                    ' then a date converted by CDate. A missing line or a third line that CDate
                    ' cannot parse raises an exception here.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    Dim hantei As String = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    WorkDate = CDate(LineInput(fileNO))
                    FileClose(fileNO)
                    '他のカクチェックがなモードであればここでプログラムを終了させる
                    If hantei = "一般壁量計算" Then
                        ' The process list is scanned for the process that belongs to this mode.
                        ' GoTo leaves the loop at the label, which skips the fallback assignment
                        ' of 1.
                        For Each p1 As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                            If p1.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries, so Abs < 1
                                ' means Datechk and WorkDate fall on the same day. The code is
                                ' then set. A one-day difference gives 1, and the form is closed
                                ' instead.
                                If System.Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                    PTypeChk = 2789100
                                    GoTo プロセス確認済1
                                Else
                                    ' Me.Close only asks the form to close and does not leave this
                                    ' method. PTypeChk keeps its earlier value, and drawing
                                    ' continues after the label.
                                    Me.Close()
                                    GoTo プロセス確認済1
                                End If
                            End If
                        Next p1
                        ' This is reached only when no process with the matching name is running.
                        PTypeChk = 1
プロセス確認済1:
                    ElseIf hantei = "一般壁量計算Pro" Then
                        ' Same pattern as the mode above, with a different process name and code.
                        For Each p1 As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                            If p1.ProcessName = "Ka5HspCk3" Then
                                If System.Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo プロセス確認済2
                                Else
                                    Me.Close()
                                    GoTo プロセス確認済2
                                End If
                            End If
                        Next p1
                        PTypeChk = 1
プロセス確認済2:
                    ElseIf hantei = "性能表示計算" Then
                        ' Same pattern again for the third mode text and its own code.
                        For Each p1 As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                            If p1.ProcessName = "Ka5HspCk2" Then
                                If System.Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                    PTypeChk = 3780268
                                    GoTo プロセス確認済3
                                Else
                                    Me.Close()
                                    GoTo プロセス確認済3
                                End If
                            End If
                        Next p1
                        PTypeChk = 1
プロセス確認済3:
                    Else
                        ' Mode text that matches none of the three values gives PTypeChk 1.
                        PTypeChk = 1
                    End If
                Else
                    ' Without the work file, PTypeChk also ends as 1.
                    PTypeChk = 1
                End If
            Else
                ' The stored value is Base64-decoded and then read as UTF-8 text. An empty value
                ' closes the form but execution continues: decoding the empty string yields no
                ' bytes, so PASSWORD1 stays empty and the PasswordCHK call is skipped. Text that
                ' is not valid Base64 raises an exception.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim PASSWORD1DECODE As Byte()
                PASSWORD1DECODE = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(PASSWORD1DECODE)
                ' Time_PASSWORD1(0) is built from four settings, taking characters 2 and 3 of each
                ' value that is exactly 4 characters long. A value such as "A12B" contributes
                ' "12", and values of any other length are skipped.
                Time_PASSWORD1(0) = ""
                W = GetSetting("CyveVan", "Settei", "Ktsc01")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc02")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc03")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc04")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                Time_PASSWORD1(3) = ""
                Dim regkey As Microsoft.Win32.RegistryKey
                regkey = Microsoft.Win32.Registry.CurrentUser
                ' OpenSubKey returns Nothing when the subkey is absent. In that case
                ' Time_PASSWORD1(3) and (2) stay empty.
                regkey = regkey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If regkey Is Nothing Then
                Else
                    '値を読み取る
                    W = regkey.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        ' Time_PASSWORD1(3) uses the same middle-two-characters rule over ProNo01
                        ' to ProNo04.
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = regkey.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = regkey.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = regkey.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens, e.g.
                    ' "X-Y-Z". A missing value becomes an empty part, such as "X--Z".
                    Time_PASSWORD1(2) = regkey.GetValue("ProNo08")
                    W = regkey.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = regkey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If

                ' PTypeChk is preset to 1, so on this branch any other result has to come from
                ' PasswordCHK37.
                PTypeChk = 1

                If PASSWORD1 <> "" Then
                    PasswordCHK37()
                End If
            End If

        End If
        '壁量計算壁量
        If HeimenBairitu = 1.4 Then
            ' At scale 1.4 a code counts as accepted if it is 3780268 or 1681963370 on its own, or
            ' one of the four others when TaiSinTokyu and TaiHuTokyu are both 1. An accepted code
            ' is re-derived below. A code that is not accepted goes to the Else branch, which
            ' draws the wide trial marks without a second check.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                ' This repeats the check above in the same order. On the settings branch it calls
                ' PasswordCHK38, so the code is determined again even if the first block already
                ' ran on this call.
                If Dir$(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir$(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir$(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                    '他のカクチェックがなければ動作しません
                    If Dir$(TempPath & "ka5work.DAT") <> "" Then
                        Dim WorkDate As Date
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        Dim hantei As String = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        WorkDate = CDate(LineInput(fileNO))
                        FileClose(fileNO)
                        '他のカクチェックがなモードであればここでプログラムを終了させる
                        If hantei = "一般壁量計算" Then
                            For Each p1 As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                                If p1.ProcessName = "Ka5HspCk1" Then
                                    If System.Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                        PTypeChk = 2789100
                                        GoTo プロセス確認済4
                                    Else
                                        Me.Close()
                                        GoTo プロセス確認済4
                                    End If
                                End If
                            Next p1
                            PTypeChk = 1
プロセス確認済4:
                        ElseIf hantei = "一般壁量計算Pro" Then
                            For Each p1 As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                                If p1.ProcessName = "Ka5HspCk3" Then
                                    If System.Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                        PTypeChk = 2789200
                                        GoTo プロセス確認済5
                                    Else
                                        Me.Close()
                                        GoTo プロセス確認済5
                                    End If
                                End If
                            Next p1
                            PTypeChk = 1
プロセス確認済5:
                        ElseIf hantei = "性能表示計算" Then
                            For Each p1 As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                                If p1.ProcessName = "Ka5HspCk2" Then
                                    If System.Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                        PTypeChk = 3780268
                                        GoTo プロセス確認済6
                                    Else
                                        Me.Close()
                                        GoTo プロセス確認済6
                                    End If
                                End If
                            Next p1
                            PTypeChk = 1
プロセス確認済6:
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
                    Dim PASSWORD1DECODE As Byte()
                    PASSWORD1DECODE = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(PASSWORD1DECODE)
                    Time_PASSWORD1(0) = ""
                    W = GetSetting("CyveVan", "Settei", "Ktsc01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    End If
                    Time_PASSWORD1(3) = ""
                    Dim regkey As Microsoft.Win32.RegistryKey
                    regkey = Microsoft.Win32.Registry.CurrentUser
                    regkey = regkey.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If regkey Is Nothing Then
                    Else
                        '値を読み取る
                        W = regkey.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = regkey.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = regkey.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = regkey.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = regkey.GetValue("ProNo08")
                        W = regkey.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = regkey.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If

                    PTypeChk = 1

                    If PASSWORD1 <> "" Then
                        PasswordCHK38()
                    End If
                End If
                ' The page number is reached without trial marks only when the re-derived code
                ' passes the same acceptance test again.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                    GoTo ジャンプ38そのまま
                End If
                '大文字にしておく
                FontSize2 = 72
                AryFont.Dispose()
                ' The trial text is drawn at 72 pt bold and measured with sf so that each copy can
                ' be centred on x 105. For example, a 60 mm wide text starts at 75.
                AryFont = New System.Drawing.Font("ＭＳ ゴシック", FontSize2, System.Drawing.FontStyle.Bold)
                W = "体験版"
                '描画する文字列をMeasureStringメソッドで計測する
                canvasSize = g.MeasureString(W, AryFont, 5000,
                                             sf)
                pX1 = 105 - CSng(canvasSize.Width) / 2
                ' The five rows are centred vertically at PTop+40, +90, +140, +190 and +240, which
                ' is 50 mm apart. With PTop 10 the first row is centred at 50.
                pY1 = PTop + 40 - canvasSize.Height / 2
                g.DrawString(W,
                                     AryFont, Brushes.Silver,
                                     pX1, pY1)
                pX1 = 105 - CSng(canvasSize.Width) / 2
                pY1 = PTop + 90 - canvasSize.Height / 2
                g.DrawString(W,
                                     AryFont, Brushes.Silver,
                                     pX1, pY1)
                ' Siyoban5 receives the trial text. Where this assignment sits among the draw
                ' calls does not change what is drawn.
                Siyoban5 = W
                pX1 = 105 - CSng(canvasSize.Width) / 2
                pY1 = PTop + 140 - canvasSize.Height / 2
                g.DrawString(W,
                                     AryFont, Brushes.Silver,
                                     pX1, pY1)
                pX1 = 105 - CSng(canvasSize.Width) / 2
                pY1 = PTop + 190 - canvasSize.Height / 2
                g.DrawString(W,
                                     AryFont, Brushes.Silver,
                                     pX1, pY1)
                pX1 = 105 - CSng(canvasSize.Width) / 2
                pY1 = PTop + 240 - canvasSize.Height / 2
                g.DrawString(W,
                                     AryFont, Brushes.Silver,
                                     pX1, pY1)
                ' The fixed values mark that trial text was drawn, as opposed to the zeros set on
                ' entry. The same ten assignments follow every trial stamp in this method.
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

                ' For a code that is not accepted at scale 1.4, the text is two copies joined by
                ' three full-width spaces and centred on x 205 instead of 105.
                FontSize2 = 72
                AryFont.Dispose()
                AryFont = New System.Drawing.Font("ＭＳ ゴシック", FontSize2, System.Drawing.FontStyle.Bold)
                W = "体験版" & "　　　" & "体験版"
                '描画する文字列をMeasureStringメソッドで計測する
                canvasSize = g.MeasureString(W, AryFont, 5000,
                                             sf)
                pX1 = 205 - CSng(canvasSize.Width) / 2
                pY1 = PTop + 40 - canvasSize.Height / 2
                g.DrawString(W,
                                     AryFont, Brushes.Silver,
                                     pX1, pY1)
                pX1 = 205 - CSng(canvasSize.Width) / 2
                pY1 = PTop + 90 - canvasSize.Height / 2
                g.DrawString(W,
                                     AryFont, Brushes.Silver,
                                     pX1, pY1)
                pX1 = 205 - CSng(canvasSize.Width) / 2
                pY1 = PTop + 140 - canvasSize.Height / 2
                g.DrawString(W,
                                     AryFont, Brushes.Silver,
                                     pX1, pY1)
                pX1 = 205 - CSng(canvasSize.Width) / 2
                pY1 = PTop + 190 - canvasSize.Height / 2
                g.DrawString(W,
                                     AryFont, Brushes.Silver,
                                     pX1, pY1)
                Siyoban5 = W
                pX1 = 205 - CSng(canvasSize.Width) / 2
                pY1 = PTop + 240 - canvasSize.Height / 2
                g.DrawString(W,
                                     AryFont, Brushes.Silver,
                                     pX1, pY1)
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
            ' Any scale other than 1.4 uses the same acceptance test, re-derives an accepted code
            ' through PasswordCHK39 on the settings branch, and draws the single text centred on
            ' 105 when the check fails.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                If Dir$(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir$(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir$(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                    '他のカクチェックがなければ動作しません
                    If Dir$(TempPath & "ka5work.DAT") <> "" Then
                        Dim WorkDate As Date
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        Dim hantei As String = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        WorkDate = CDate(LineInput(fileNO))
                        FileClose(fileNO)
                        '他のカクチェックがなモードであればここでプログラムを終了させる
                        If hantei = "一般壁量計算" Then
                            For Each p1 As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                                If p1.ProcessName = "Ka5HspCk1" Then
                                    If System.Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                        PTypeChk = 2789100
                                        GoTo プロセス確認済7
                                    Else
                                        Me.Close()
                                        GoTo プロセス確認済7
                                    End If
                                End If
                            Next p1
                            PTypeChk = 1
プロセス確認済7:
                        ElseIf hantei = "一般壁量計算Pro" Then
                            For Each p1 As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                                If p1.ProcessName = "Ka5HspCk3" Then
                                    If System.Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                        PTypeChk = 2789200
                                        GoTo プロセス確認済8
                                    Else
                                        Me.Close()
                                        GoTo プロセス確認済8
                                    End If
                                End If
                            Next p1
                            PTypeChk = 1
プロセス確認済8:
                        ElseIf hantei = "性能表示計算" Then
                            For Each p1 As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses()
                                If p1.ProcessName = "Ka5HspCk2" Then
                                    If System.Math.Abs(DateDiff("d", Datechk, WorkDate)) < 1 Then
                                        PTypeChk = 3780268
                                        GoTo プロセス確認済9
                                    Else
                                        Me.Close()
                                        GoTo プロセス確認済9
                                    End If
                                End If
                            Next p1
                            PTypeChk = 1
プロセス確認済9:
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
                    Dim PASSWORD1DECODE As Byte()
                    PASSWORD1DECODE = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(PASSWORD1DECODE)
                    Time_PASSWORD1(0) = ""
                    W = GetSetting("CyveVan", "Settei", "Ktsc01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    End If
                    Time_PASSWORD1(3) = ""
                    Dim regkey As Microsoft.Win32.RegistryKey
                    regkey = Microsoft.Win32.Registry.CurrentUser
                    regkey = regkey.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If regkey Is Nothing Then
                    Else
                        '値を読み取る
                        W = regkey.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = regkey.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = regkey.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = regkey.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = regkey.GetValue("ProNo08")
                        W = regkey.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = regkey.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If

                    PTypeChk = 1

                    If PASSWORD1 <> "" Then
                        PasswordCHK39()
                    End If
                End If
                ' A re-derived code that passes the test skips the trial marks and goes to the
                ' page number.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                    GoTo ジャンプ38そのまま
                End If
                '大文字にしておく
                FontSize2 = 72
                AryFont.Dispose()
                AryFont = New System.Drawing.Font("ＭＳ ゴシック", FontSize2, System.Drawing.FontStyle.Bold)
                W = "体験版"
                '描画する文字列をMeasureStringメソッドで計測する
                canvasSize = g.MeasureString(W, AryFont, 5000,
                                             sf)
                pX1 = 105 - CSng(canvasSize.Width) / 2
                pY1 = PTop + 40 - canvasSize.Height / 2
                g.DrawString(W,
                                     AryFont, Brushes.Silver,
                                     pX1, pY1)
                Siyoban5 = W
                pX1 = 105 - CSng(canvasSize.Width) / 2
                pY1 = PTop + 90 - canvasSize.Height / 2
                g.DrawString(W,
                                     AryFont, Brushes.Silver,
                                     pX1, pY1)
                pX1 = 105 - CSng(canvasSize.Width) / 2
                pY1 = PTop + 140 - canvasSize.Height / 2
                g.DrawString(W,
                                     AryFont, Brushes.Silver,
                                     pX1, pY1)
                pX1 = 105 - CSng(canvasSize.Width) / 2
                pY1 = PTop + 190 - canvasSize.Height / 2
                g.DrawString(W,
                                     AryFont, Brushes.Silver,
                                     pX1, pY1)
                pX1 = 105 - CSng(canvasSize.Width) / 2
                pY1 = PTop + 240 - canvasSize.Height / 2
                g.DrawString(W,
                                     AryFont, Brushes.Silver,
                                     pX1, pY1)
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
                ' A code that is not accepted at other scales gets the same single-text layout,
                ' without a re-check.
                FontSize2 = 72
                AryFont.Dispose()
                AryFont = New System.Drawing.Font("ＭＳ ゴシック", FontSize2, System.Drawing.FontStyle.Bold)
                W = "体験版"
                '描画する文字列をMeasureStringメソッドで計測する
                canvasSize = g.MeasureString(W, AryFont, 5000,
                                             sf)
                pX1 = 105 - CSng(canvasSize.Width) / 2
                pY1 = PTop + 40 - canvasSize.Height / 2
                g.DrawString(W,
                                     AryFont, Brushes.Silver,
                                     pX1, pY1)
                pX1 = 105 - CSng(canvasSize.Width) / 2
                pY1 = PTop + 90 - canvasSize.Height / 2
                g.DrawString(W,
                                     AryFont, Brushes.Silver,
                                     pX1, pY1)
                pX1 = 105 - CSng(canvasSize.Width) / 2
                pY1 = PTop + 140 - canvasSize.Height / 2
                g.DrawString(W,
                                     AryFont, Brushes.Silver,
                                     pX1, pY1)
                Siyoban5 = W
                pX1 = 105 - CSng(canvasSize.Width) / 2
                pY1 = PTop + 190 - canvasSize.Height / 2
                g.DrawString(W,
                                     AryFont, Brushes.Silver,
                                     pX1, pY1)
                pX1 = 105 - CSng(canvasSize.Width) / 2
                pY1 = PTop + 240 - canvasSize.Height / 2
                g.DrawString(W,
                                     AryFont, Brushes.Silver,
                                     pX1, pY1)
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
ジャンプ38そのまま:
        ' The page number is drawn at 10.5 pt, and only when Checkページ印刷 is ticked.
        FontSize2 = 10.5
        AryFont.Dispose()
        AryFont = New System.Drawing.Font(InsatuFont, FontSize2, System.Drawing.FontStyle.Regular)
        If Checkページ印刷.Checked Then
            ' For print types 31, 32 and 33, a PageKiroku entry larger than PrintMaisu pulls the
            ' counter forward. For example, PrintMaisu 3 with PageKiroku(1) 5 prints "- 5" and
            ' stores 5, which the increment below turns into 6.
            If INSATUNO = 31 And Check平面図.Checked And PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu Then
                W = "- " & PageKiroku(1)
                PrintMaisu = PageKiroku(1)
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked And Check平面図金物.Checked And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
                ' Type 32 uses PageKiroku(30)+1. This branch and the next give the same result
                ' whichever way Check金物一覧表 is set.
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 32 And Not Check金物一覧表.Checked And Check平面図金物.Checked And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 33 And Check性能平面図.Checked And PageKiroku(9) > 0 And PageKiroku(9) > PrintMaisu Then
                W = "- " & PageKiroku(9)
                PrintMaisu = PageKiroku(9)
            Else
                If Check表紙.Checked = True Then
                    ' With a cover page, the plain counter is printed. Otherwise a start number
                    ' above 0 shifts it: PrintMaisu 2 with start 5 prints "- 6". Fix(Val) turns
                    ' text such as "abc" into 0, which leaves the counter unshifted.
                    W = "- " & PrintMaisu
                ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                    W = "- " & PrintMaisu
                Else
                    W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
                End If
            End If
            ' The counter advances once per printed header, after the number for this page has
            ' been chosen.
            PrintMaisu += 1
            If Me.Check頁印刷中央下.Checked = True Then
                W = W & " -"
                '描画する文字列をMeasureStringメソッドで計測する
                canvasSize = g.MeasureString(W, AryFont, 1000, sf) ' Brushesの第2引数では
                '  文字列の位置を指定できないので、ここで調整して指定します
                If HeimenBairitu = 1 Then
                    ' Centred at the bottom: with a trailing " -", the text is centred on PLeft+90
                    ' at scale 1, or PLeft+180 at any other scale, and its bottom edge sits at
                    ' PTop+275. For PLeft 13 and a 10 mm wide text, x is 98.
                    pX1 = PLeft + 90 - canvasSize.Width / 2
                Else
                    pX1 = PLeft + 180 - canvasSize.Width / 2
                End If
                pY1 = PTop + 275 - (canvasSize.Height)
                g.DrawString(W,
                         AryFont, Brushes.Black,
                         pX1, pY1)
            Else
                '描画する文字列をMeasureStringメソッドで計測する
                canvasSize = g.MeasureString(W, AryFont, 1000, sf) ' Brushesの第2引数では
                '  文字列の位置を指定できないので、ここで調整して指定します
                If HeimenBairitu = 1 Then
                    ' Top right: the right edge sits at PLeft+175 at scale 1, or PLeft+385
                    ' otherwise, 10 mm above PTop. The test is against 1 here, so scale 1.4 and
                    ' any other value take the wide position.
                    pX1 = PLeft + 175 - canvasSize.Width
                Else
                    pX1 = PLeft + 385 - canvasSize.Width
                End If
                pY1 = PTop - (10)
                g.DrawString(W,
                         AryFont, Brushes.Black,
                         pX1, pY1)
            End If
        End If
        ' All drawing objects created at the start, and the last font, are disposed here, on every
        ' path that reaches the end.
        AryFont.Dispose()
        sf.Dispose()
        sb1.Dispose()
        pen.Dispose()
    End Sub
End Class
