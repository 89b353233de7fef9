' Draws a table headed 火 打 構 面 and ２ 階 onto the supplied Graphics, but only after a check sets the
' shared field PTypeChk and decides whether drawing may go ahead. The check uses helper
' executables next to the application, a work file in TempPath, running process names, and
' per-user settings or registry values. A similar check runs again after drawing. The table has
' one section for YukaBairituKeisan2X and one for YukaBairituKeisan2Y, and its rows are placed
' with InjiTop as a running vertical cursor measured from Module1.PLeft and Module1.PTop. Axis
' labels come from SinData, the axis-name settings or Module1.JikumeiHenko, depending on which
' menu item of maincad is checked.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '性能表示火打ち構面計算２階用
    Private Sub 性能表示火打ち構面計算２階(ByVal g As Graphics)

        Dim j As Integer
        Dim rng1 As Integer
        Dim rng2 As Integer
        Dim TEMP1 As Integer
        Dim str As String
        ' Chk_time receives the third line of ka5work.DAT through implicit String-to-Date
        ' conversion, so a line that does not parse as a date raises an exception before anything
        ' is drawn.
        Dim Chk_time As Date
        Dim PP1 As Single
        Dim shita As Single
        ' KyoyoMen carries the allowable area chosen for the current row from the drawing of
        ' column (8) into the OK test of column (10); a blank choice yields 0 through Val.
        Dim KyoyoMen As Double

        ' myPen and every font created below are disposed at PEnd1, which every path through this
        ' Sub reaches unless an exception is thrown; each font change disposes the previous Font
        ' before replacing it.
        Dim myPen As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim font_size As Single
        font_size = 9
        Dim myFont As System.Drawing.Font
        ' Module1.InsatuFont supplies the family for every font in this Sub; sizes switch between
        ' 12 for the title, 9 for body text, and 8 for header labels and footnotes.
        myFont = New Font(Module1.InsatuFont, font_size, System.Drawing.FontStyle.Regular)
        Dim myPro As System.Diagnostics.Process
        'StringFormatオブジェクトの作成

        Dim sf As New System.Drawing.StringFormat()
        'テキストのサイズを計測
        Dim sizeF As SizeF

        '印刷チェック
        If PTypeChk = 1 Then GoTo PTyperot
        ' Reached only when PTypeChk is not 1 on entry. If any of the three helper executables
        ' sits next to the application, the verdict comes from ka5work.DAT and the running
        ' processes; otherwise it comes from stored settings and the registry in the Else branch.
        If (Dir(Application.StartupPath & "\" & "Ka5HspCk2.exe") = "") = False Or (Dir(Application.StartupPath & "\" & "Ka5HspCk1.exe") = "") = False Or (Dir(Application.StartupPath & "\" & "Ka5HspCk3.exe") = "") = False Then

            ' Without the work file PTypeChk becomes 1, which sends control to PEnd1 at the
            ' decision further down, with nothing drawn.
            If Dir(TempPath & "ka5work.DAT") <> "" Then
                'ファイルのオープン
                fileNO = FreeFile()
                ' The file is read as three lines in fixed order: a mode label compared below, the
                ' value kept in the shared USBID field, and the time stamp used for the date
                ' comparison.
                FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                str = LineInput(fileNO)
                USBID = LineInput(fileNO)
                Chk_time = LineInput(fileNO)
                FileClose(fileNO)

                ' Each of the three mode labels is paired with one helper process name. When that
                ' process is running, PTypeChk gets the code for that label if DateDiff finds less
                ' than one day between Datechk and the file's time stamp; otherwise the form is
                ' closed, and the GoTo skips the fallback either way. When no process matches, or
                ' the label is none of the three, PTypeChk becomes 1.
                If str = "一般壁量計算" Then
                    For Each myPro In System.Diagnostics.Process.GetProcesses()
                        If myPro.ProcessName = "Ka5HspCk1" Then
                            If Math.Abs(DateDiff("d", Datechk, Chk_time)) < 1 Then
                                PTypeChk = 2789100
                            Else
                                ' Me.Close only asks the form to close; execution continues to the
                                ' GoTo and the rest of this Sub.
                                Me.Close()
                            End If
                            GoTo PErr1
                        End If
                    Next
                    PTypeChk = 1
PErr1:
                ElseIf str = "一般壁量計算Pro" Then
                    For Each myPro In System.Diagnostics.Process.GetProcesses()
                        If myPro.ProcessName = "Ka5HspCk3" Then
                            If Math.Abs(DateDiff("d", Datechk, Chk_time)) < 1 Then
                                PTypeChk = 2789200
                            Else
                                Me.Close()
                            End If
                            GoTo PErr3
                        End If
                    Next
                    PTypeChk = 1
PErr3:
                ElseIf str = "性能表示計算" Then
                    For Each myPro In System.Diagnostics.Process.GetProcesses()
                        If myPro.ProcessName = "Ka5HspCk2" Then
                            If Math.Abs(DateDiff("d", Datechk, Chk_time)) < 1 Then
                                PTypeChk = 3780268
                            Else
                                Me.Close()
                            End If
                            GoTo PErr2
                        End If
                    Next
                    PTypeChk = 1
PErr2:
                Else
                    PTypeChk = 1
                End If
            Else
                PTypeChk = 1
            End If
        Else
            ' On the settings path the stored value is Base64 text, and its decoded UTF-8 form is
            ' left in PASSWORD1 for PasswordCHK35. Convert.FromBase64String throws on text that is
            ' not valid Base64. Closing the form on an empty value does not leave this Sub.
            PASSWORD1 = GetSetting(Module1.RG1REED, Module1.RG2REED, Module1.RG3REED, "")
            If PASSWORD1 = "" Then
                Me.Close()
            End If

            Dim data() As Byte = System.Convert.FromBase64String(PASSWORD1)
            PASSWORD1 = System.Text.Encoding.UTF8.GetString(data)

            ' Time_PASSWORD1(0) is built from characters 2 and 3 of each of the four Ktsc
            ' settings, skipping any value whose length is not exactly 4. For example, Ktsc01 =
            ' "a12b" contributes "12", so the result holds between 0 and 8 characters.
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
            ' Time_PASSWORD1(3) is built the same way from ProNo01 to ProNo04 under the
            ' Module1.abhKbPw key of HKEY_CURRENT_USER. Time_PASSWORD1(2) joins ProNo08, ProNo09
            ' and ProNo10 with hyphens, as in "A-B-C". When the key is missing, both stay empty.
            Dim keyb1 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
            '"SoftWare\"の部分は"HKEY_CURRENT_USER"を除いた部分を指定します。
            keyb1 = keyb1.OpenSubKey(Module1.abhKbPw)
            Time_PASSWORD1(2) = ""
            If keyb1 Is Nothing Then
            Else
                W = keyb1.GetValue("ProNo01")
                If Len(W) = 4 Then
                    Time_PASSWORD1(3) = Mid(W, 2, 2)
                End If
                W = keyb1.GetValue("ProNo02")
                If Len(W) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                End If
                W = keyb1.GetValue("ProNo03")
                If Len(W) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                End If
                W = keyb1.GetValue("ProNo04")
                If Len(W) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                End If

                Time_PASSWORD1(2) = keyb1.GetValue("ProNo08")
                W = keyb1.GetValue("ProNo09")
                Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                W = keyb1.GetValue("ProNo10")
                Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

            End If

            ' PTypeChk is reset to 1 before the check; if it is still 1 afterwards, the form is
            ' closed. PasswordCHK35 is called only for a non-empty decoded value.
            PTypeChk = 1
            If PASSWORD1 <> "" Then
                PasswordCHK35()
            End If
            If PTypeChk = 1 Then
                Me.Close()
            End If

        End If

        ' Codes 3780268 and 1681963370 go through the second check at PChk2 before drawing. The
        ' other four listed codes draw directly, but only when Siyoban5 is non-empty and
        ' PrintkakuninChk9 equals 42. Every other value, including 1, ends at PEnd1 with nothing
        ' drawn.
        If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
            GoTo PChk2
        End If

        If (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And Siyoban5 <> "" And PrintkakuninChk9 = 42 Then
            GoTo PTyperot
        Else
            GoTo PEnd1
        End If

PChk2:
        ' The second check repeats the first. The differences are that the settings path calls
        ' PasswordCHK32, and the form is not closed when PTypeChk stays 1; the test after this
        ' block then decides whether drawing happens.
        If (Dir(Application.StartupPath & "\" & "Ka5HspCk2.exe") = "") = False Or (Dir(Application.StartupPath & "\" & "Ka5HspCk1.exe") = "") = False Or (Dir(Application.StartupPath & "\" & "Ka5HspCk3.exe") = "") = False Then
            If Dir(TempPath & "ka5work.DAT") <> "" Then

                'ファイルのオープン
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                str = LineInput(fileNO)
                USBID = LineInput(fileNO)
                Chk_time = LineInput(fileNO)
                FileClose(fileNO)

                If str = "一般壁量計算" Then
                    For Each myPro In System.Diagnostics.Process.GetProcesses()
                        If myPro.ProcessName = "Ka5HspCk1" Then     ' 初回起動時のエラーを回避
                            If Math.Abs(DateDiff("d", Datechk, Chk_time)) < 1 Then
                                PTypeChk = 2789100
                            Else
                                Me.Close()
                            End If
                            GoTo PErr4
                        End If
                    Next
                    PTypeChk = 1
PErr4:
                ElseIf str = "一般壁量計算Pro" Then
                    For Each myPro In System.Diagnostics.Process.GetProcesses()
                        If myPro.ProcessName = "Ka5HspCk3" Then     ' 初回起動時のエラーを回避
                            If Math.Abs(DateDiff("d", Datechk, Chk_time)) < 1 Then
                                PTypeChk = 2789200
                            Else
                                Me.Close()
                            End If
                            GoTo PErr6
                        End If
                    Next
                    PTypeChk = 1
PErr6:
                ElseIf str = "性能表示計算" Then
                    For Each myPro In System.Diagnostics.Process.GetProcesses()
                        If myPro.ProcessName = "Ka5HspCk2" Then     ' 初回起動時のエラーを回避
                            If Math.Abs(DateDiff("d", Datechk, Chk_time)) < 1 Then
                                PTypeChk = 3780268
                            Else
                                Me.Close()
                            End If
                            GoTo PErr5
                        End If
                    Next
                    PTypeChk = 1
PErr5:
                Else
                    PTypeChk = 1
                End If
            Else
                PTypeChk = 1
            End If
        Else

            ' This is the same settings read as in the first check; here the decoded value goes to
            ' PasswordCHK32.
            PASSWORD1 = GetSetting(Module1.RG1REED, Module1.RG2REED, Module1.RG3REED, "")
            If PASSWORD1 = "" Then
                Me.Close()
            End If
            Dim data() As Byte = System.Convert.FromBase64String(PASSWORD1)
            PASSWORD1 = System.Text.Encoding.UTF8.GetString(data)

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
            Dim keyc1 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
            '"SoftWare\"の部分は"HKEY_CURRENT_USER"を除いた部分を指定します。
            keyc1 = keyc1.OpenSubKey(Module1.abhKbPw)
            Time_PASSWORD1(2) = ""
            If keyc1 Is Nothing Then
            Else
                W = keyc1.GetValue("ProNo01")
                If Len(W) = 4 Then
                    Time_PASSWORD1(3) = Mid(W, 2, 2)
                End If
                W = keyc1.GetValue("ProNo02")
                If Len(W) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                End If
                W = keyc1.GetValue("ProNo03")
                If Len(W) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                End If
                W = keyc1.GetValue("ProNo04")
                If Len(W) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                End If

                Time_PASSWORD1(2) = keyc1.GetValue("ProNo08")
                W = keyc1.GetValue("ProNo09")
                Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                W = keyc1.GetValue("ProNo10")
                Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

            End If

            ' Unlike the first check, a PTypeChk that is still 1 here does not close the form; the
            ' test below sends it to PEnd1 instead.
            PTypeChk = 1
            If PASSWORD1 <> "" Then
                PasswordCHK32()
            End If

        End If
        ' Only codes 3780268 and 1681963370 from the second check reach the drawing; all others
        ' skip to PEnd1.
        If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
        Else
            GoTo PEnd1
        End If
PTyperot:
        '印刷チェック
        myPen.Width = 0.1#
        '線を引く（座標値がSingle型の場合）

        font_size = 12
        myFont.Dispose()
        myFont = New Font(Module1.InsatuFont, font_size, System.Drawing.FontStyle.Regular)
        ' The title is centred over the 180-wide table: a title measuring 40 wide starts at PLeft
        ' + (180 - 40) / 2 = PLeft + 70, and its top is 2 below PTop.
        W = "火 打 構 面"
        'テキストのサイズを計測
        sizeF = g.MeasureString(W, myFont, 5000, sf)
        'テキストを描画する
        PP1 = Module1.PLeft + (180 - sizeF.Width) / 2
        shita = Module1.PTop + 2
        g.DrawString(W, myFont, Brushes.Black, PP1, shita)

        font_size = 9
        myFont.Dispose()
        myFont = New Font(Module1.InsatuFont, font_size, System.Drawing.FontStyle.Regular)

        ' InjiTop is the running vertical cursor for every row below. InjiWW1 keeps this top rule
        ' so the outer vertical borders can be drawn from it down to the final InjiTop at the end.
        InjiTop = Module1.PTop + 10
        InjiWW1 = InjiTop
        '線を引く（座標値がSingle型の場合）
        g.DrawLine(myPen, Module1.PLeft, InjiTop, Module1.PLeft + 180, InjiTop)

        '線3.5mm下へ移動
        InjiTop = InjiTop + 3.5
        ' The floor label is centred in a 7-high band, 3.5 below the top rule and 3.5 above the
        ' next rule; the header rows repeat this 3.5 step.
        W = "２" & "　" & "階"
        'テキストのサイズを計測
        sizeF = g.MeasureString(W, myFont, 3000, sf)
        'テキストを描画する
        PP1 = Module1.PLeft + 10
        shita = InjiTop - sizeF.Height / 2
        g.DrawString(W, myFont, Brushes.Black, PP1, shita)

        InjiTop = InjiTop + 3.5
        ' InjiWW2 marks the rule under the floor label. The inner column lines start here, so the
        ' title and floor-label bands stay undivided.
        InjiWW2 = InjiTop
        g.DrawLine(myPen, Module1.PLeft, InjiTop, Module1.PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "(1)"
        sizeF = g.MeasureString(W, myFont, 3000, sf)
        'テキストを描画する
        PP1 = Module1.PLeft + 4.5 - (sizeF.Width / 2)
        shita = InjiTop - sizeF.Height / 2
        g.DrawString(W, myFont, Brushes.Black, PP1, shita)
        ' Columns (2) to (10) are each 19 wide and start at PLeft + 9, after the 9-wide first
        ' column, so column k has its centre at 18.5 + 19k. For k = 8, column (10), that is 170.5,
        ' the same centre later used for the OK text.
        For rng1 = 0 To 8
            If rng1 = 0 Then
                W = "(2)"
            End If
            If rng1 = 1 Then
                W = "(3)"
            End If
            If rng1 = 2 Then
                W = "(4)"
            End If
            If rng1 = 3 Then
                W = "(5)"
            End If
            If rng1 = 4 Then
                W = "(6)"
            End If
            If rng1 = 5 Then
                W = "(7)"
            End If
            If rng1 = 6 Then
                W = "(8)"
            End If
            If rng1 = 7 Then
                W = "(9)"
            End If
            If rng1 = 8 Then
                W = "(10)"
            End If

            sizeF = g.MeasureString(W, myFont, 3000, sf)
            'テキストを描画する
            PP1 = Module1.PLeft + 18.5 + (rng1 * 19) - (sizeF.Width / 2)
            shita = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, PP1, shita)
        Next
        InjiTop = InjiTop + 3.5

        ' The two characters are stacked 3.5 apart in the 9-wide first column, centred at PLeft +
        ' 4.5 like (1) above them.
        W = "方"
        sizeF = g.MeasureString(W, myFont, 3000, sf)
        'テキストを描画する
        PP1 = Module1.PLeft + 4.5 - (sizeF.Width / 2)
        shita = InjiTop - sizeF.Height / 2
        g.DrawString(W, myFont, Brushes.Black, PP1, shita)
        W = "向"
        sizeF = g.MeasureString(W, myFont, 3000, sf)
        PP1 = Module1.PLeft + 4.5 - (sizeF.Width / 2)
        shita = (InjiTop + 3.5) - sizeF.Height / 2
        g.DrawString(W, myFont, Brushes.Black, PP1, shita)

        ' The three header text rows below use the 8-point font; 9 points is restored before the
        ' data rows.
        font_size = 8
        myFont.Dispose()
        myFont = New Font(Module1.InsatuFont, font_size, System.Drawing.FontStyle.Regular)

        For rng1 = 0 To 8
            If rng1 = 0 Then
                W = "耐力壁線"
            End If
            If rng1 = 1 Then
                W = "区画符号"
            End If
            If rng1 = 2 Then
                W = "面　　積"
            End If
            If rng1 = 3 Then
                W = "火打本数"
            End If
            If rng1 = 4 Then
                W = "火打１本"
            End If
            If rng1 = 5 Then
                W = "火打仕様"
            End If
            If rng1 = 6 Then
                W = "許　　容"
            End If
            If rng1 = 7 Then
                W = "床 倍 率"
            End If
            If rng1 = 8 Then
                W = "判　　定"
            End If

            sizeF = g.MeasureString(W, myFont, 3000, sf)
            'テキストを描画する
            PP1 = Module1.PLeft + 18.5 + (rng1 * 19) - (sizeF.Width / 2)
            shita = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, PP1, shita)
        Next

        InjiTop = InjiTop + 3.5
        For rng1 = 0 To 8
            If rng1 = 0 Then
                W = "の存在す"
            End If
            If rng1 = 1 Then
                W = ""
            End If
            If rng1 = 2 Then
                W = ""
            End If
            If rng1 = 3 Then
                W = ""
            End If
            If rng1 = 4 Then
                W = "負担面積"
            End If
            If rng1 = 5 Then
                W = "番　　号"
            End If
            If rng1 = 6 Then
                W = "負担面積"
            End If
            If rng1 = 7 Then
                W = ""
            End If
            If rng1 = 8 Then
                W = "(8)>=(6)"
            End If

            sizeF = g.MeasureString(W, myFont, 3000, sf)
            'テキストを描画する
            PP1 = Module1.PLeft + 18.5 + (rng1 * 19) - (sizeF.Width / 2)
            shita = InjiTop - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, PP1, shita)
        Next

        InjiTop = InjiTop + 3.5
        For rng1 = 0 To 8
            If rng1 = 0 Then
                W = "る通り**"
            End If
            If rng1 = 1 Then
                W = ""
            End If
            If rng1 = 2 Then
                W = "(㎡)"
            End If
            If rng1 = 3 Then
                W = ""
            End If
            If rng1 = 4 Then
                W = "(㎡)"
            End If
            If rng1 = 5 Then
                W = ""
            End If
            If rng1 = 6 Then
                W = "(㎡)"
            End If
            If rng1 = 7 Then
                W = ""
            End If
            If rng1 = 8 Then
                W = "なら　OK"
            End If

            sizeF = g.MeasureString(W, myFont, 3000, sf)
            'テキストを描画する
            PP1 = Module1.PLeft + 18.5 + (rng1 * 19) - (sizeF.Width / 2)
            shita = InjiTop - sizeF.Height / 2
            ' The width was measured before the asterisks are cut, so the text is placed as if
            ' they were still there. For "る通り**", InStr gives 4 and Left keeps the first 3
            ' characters, while the centring used the 5-character width.
            If InStr(W, "*") > 0 Then
                W = Microsoft.VisualBasic.Left(W, InStr(W, "*") - 1)
            End If
            g.DrawString(W, myFont, Brushes.Black, PP1, shita)
        Next

        font_size = 9
        myFont.Dispose()
        myFont = New Font(Module1.InsatuFont, font_size, System.Drawing.FontStyle.Regular)

        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, Module1.PLeft, InjiTop, Module1.PLeft + 180, InjiTop)
        InjiTop = InjiTop + 4
        W = "Ｘ"
        'テキストのサイズを計測
        sizeF = g.MeasureString(W, myFont, 3000, sf)
        'テキストを描画する
        PP1 = Module1.PLeft + 4.5 - (sizeF.Width / 2)
        shita = InjiTop - sizeF.Height / 2
        g.DrawString(W, myFont, Brushes.Black, PP1, shita)
        ' ListBox1 serves only as a key list here. Each row's column 1 is stored as value * 10 +
        ' 500000 and turned back with (x - 500000) / 10, so 12.5 becomes 500125 and returns as
        ' 12.5. The list is cleared first so keys from an earlier use do not remain.
        ListBox1.Items.Clear()

        For rng1 = 0 To Module1.YukaBairituCount2X - 1
            ListBox1.Items.Add(Module1.YukaBairituKeisan2X(rng1, 1) * 10 + 500000)
        Next

        TEMP1 = 0

        ' The X section walks the key list from last to first. For each key, every row whose
        ' column 1 equals it is drawn at list position TEMP1, so rows sharing a key print over
        ' each other at the same height. Axis labels sit at InjiTop + TEMP1 * 8 and data rows 4
        ' lower, halfway to the next label, so N keys give N labels and N - 1 data rows.
        For rng2 = ListBox1.Items.Count - 1 To 0 Step -1
            For rng1 = 0 To Module1.YukaBairituCount2X - 1

                If Module1.YukaBairituKeisan2X(rng1, 1) = (Val(ListBox1.Items(rng2).ToString) - 500000) / 10 Then

                    ' With 任意軸名 checked, the label is column 18 of the SinData row with 2 in
                    ' column 0 and the same axis number in column 9. With デフォルト checked, it is "Y"
                    ' plus the axis number. Otherwise, YJikumei 0 gives the same "Y" form, 3 gives
                    ' the bare number, and any other value takes JikuNameHen after JikumeiHenko is
                    ' called with JikumeiHoko and JikumeiSuji set.
                    If maincad.任意軸名ToolStripMenuItem.Checked = True Then
                        If Val(Module1.YukaBairituKeisan2X(rng1, 0)) > 0 Then
                            ' SinData is read from index 1 to SinCount. The last matching row
                            ' wins, and W stays empty if no row matches.
                            W = ""
                            For j = 1 To Module1.SinCount
                                If Module1.SinData(j, 0) = 2 And Module1.SinData(j, 9) = Val(Module1.YukaBairituKeisan2X(rng1, 0)) Then
                                    W = Module1.SinData(j, 18)
                                End If
                            Next
                        Else
                            W = ""
                        End If
                    ElseIf maincad.デフォルトToolStripMenuItem.Checked = True Then
                        W = "Y" & Module1.YukaBairituKeisan2X(rng1, 0)
                    Else
                        If Module1.YJikumei = 0 Then
                            W = "Y" & Module1.YukaBairituKeisan2X(rng1, 0)
                        Else
                            If Module1.YJikumei = 3 Then
                                W = Module1.YukaBairituKeisan2X(rng1, 0)
                            Else
                                JikumeiHoko = 2
                                JikumeiSuji = Module1.YukaBairituKeisan2X(rng1, 0)
                                Module1.JikumeiHenko()
                                W = Module1.JikuNameHen
                            End If
                        End If
                    End If

                    'テキストのサイズを計測
                    sizeF = g.MeasureString(W, myFont, 3000, sf)
                    'テキストを描画する
                    PP1 = Module1.PLeft + 11
                    shita = (InjiTop + (TEMP1 * 8)) - sizeF.Height / 2
                    g.DrawString(W, myFont, Brushes.Black, PP1, shita)

                    ' The ◆ marker is right-aligned at PLeft + 26, just inside the PLeft + 28
                    ' boundary of the axis column.
                    W = "◆"
                    'テキストのサイズを計測
                    sizeF = g.MeasureString(W, myFont, 3000, sf)
                    'テキストを描画する
                    PP1 = (Module1.PLeft + 26) - sizeF.Width
                    shita = (InjiTop + (TEMP1 * 8)) - sizeF.Height / 2
                    g.DrawString(W, myFont, Brushes.Black, PP1, shita)

                    ' The key handled last, index 0 in this descending walk, gets only its label
                    ' and marker. The GoTo leaves both loops, so TEMP1 is not advanced and further
                    ' rows with that key are not drawn.
                    If rng2 = 0 Then GoTo CONSL1
                    ' Column (2) is centred at PLeft + 37.5 on the data row 4 below the label.
                    W = Module1.YukaBairituKeisan2X(rng1, 3)

                    'テキストのサイズを計測
                    sizeF = g.MeasureString(W, myFont, 3000, sf)
                    'テキストを描画する
                    PP1 = Module1.PLeft + 37.5 - (sizeF.Width / 2)
                    shita = (InjiTop + 4 + (TEMP1 * 8)) - sizeF.Height / 2
                    g.DrawString(W, myFont, Brushes.Black, PP1, shita)

                    ' Columns (3) to (6) take row columns 4 to 7, right-aligned 2 units inside
                    ' each column's right boundary at PLeft + 66 + 19j. Columns 4 and 6 are
                    ' formatted to two and one decimal places.
                    For j = 0 To 3
                        If j = 0 Then
                            W = Format(Module1.YukaBairituKeisan2X(rng1, 4), "0.00")
                        End If
                        If j = 1 Then
                            W = Module1.YukaBairituKeisan2X(rng1, 5)
                        End If
                        If j = 2 Then
                            W = Format(Module1.YukaBairituKeisan2X(rng1, 6), "0.0")
                        End If
                        If j = 3 Then
                            W = Module1.YukaBairituKeisan2X(rng1, 7)
                        End If
                        ' Space raises ArgumentException when Len(W) exceeds 10, so each formatted
                        ' value must stay within 10 characters; "12.35" gets five leading spaces.
                        W = Space(10 - Len(W)) & W

                        'テキストのサイズを計測
                        sizeF = g.MeasureString(W, myFont, 3000, sf)
                        'テキストを描画する
                        PP1 = (Module1.PLeft + 64 + (j * 19)) - sizeF.Width
                        shita = (InjiTop + 4 + (TEMP1 * 8)) - sizeF.Height / 2
                        g.DrawString(W, myFont, Brushes.Black, PP1, shita)
                    Next

                    ' The allowable area (8) is chosen from column 7. With YukaBairituChk False,
                    ' 21-23 or 30-32 give 2.5 and 24-26 or 33-35 give 3.3; with it True, only
                    ' 21-23 (2.5) and 24-26 (3.75) are recognised. Any other value gives 5.0, or
                    ' blank when column 5 is 0. For example, 31 gives 2.5 when False, but 5.0 when
                    ' True and column 5 is nonzero.
                    If YukaBairituChk = False Then
                        '倍率の条件の範囲が変わる  2Enhanced2x4
                        If (Val(Module1.YukaBairituKeisan2X(rng1, 7)) >= 21 And Val(Module1.YukaBairituKeisan2X(rng1, 7)) <= 23) Or (Val(Module1.YukaBairituKeisan2X(rng1, 7)) >= 30 And Val(Module1.YukaBairituKeisan2X(rng1, 7)) <= 32) Then
                            W = "2.5"
                        ElseIf (Val(Module1.YukaBairituKeisan2X(rng1, 7)) >= 24 And Val(Module1.YukaBairituKeisan2X(rng1, 7)) <= 26) Or (Val(Module1.YukaBairituKeisan2X(rng1, 7)) >= 33 And Val(Module1.YukaBairituKeisan2X(rng1, 7)) <= 35) Then
                            W = "3.3"
                        Else
                            If Module1.YukaBairituKeisan2X(rng1, 5) = 0 Then
                                W = ""
                            Else
                                W = "5.0"
                            End If
                        End If
                    Else
                        '倍率の条件の範囲が変わる  2Enhanced2x4
                        If Val(Module1.YukaBairituKeisan2X(rng1, 7)) >= 21 And Val(Module1.YukaBairituKeisan2X(rng1, 7)) <= 23 Then
                            W = "2.5"
                        ElseIf Val(Module1.YukaBairituKeisan2X(rng1, 7)) >= 24 And Val(Module1.YukaBairituKeisan2X(rng1, 7)) <= 26 Then
                            W = "3.75"
                        Else
                            If Module1.YukaBairituKeisan2X(rng1, 5) = 0 Then
                                W = ""
                            Else
                                W = "5.0"
                            End If
                        End If

                    End If
                    ' KyoyoMen keeps the chosen value for the OK test below; a blank choice gives
                    ' 0, which fails that test for any positive column 6.
                    KyoyoMen = Val(W)
                    W = Space(10 - Len(W)) & W
                    'テキストのサイズを計測
                    sizeF = g.MeasureString(W, myFont, 3000, sf)
                    'テキストを描画する
                    PP1 = (Module1.PLeft + 140) - sizeF.Width
                    shita = (InjiTop + 4 + (TEMP1 * 8)) - sizeF.Height / 2
                    g.DrawString(W, myFont, Brushes.Black, PP1, shita)
                    '変わり合掌の時に有効面積が5以下の時に表示に追加
                    If Val(Module1.YukaBairituKeisan2X(rng1, 6)) <= 5 Then
                        ' Column (9) shows row column 8 only for rows whose column 6 is at most 5,
                        ' right-aligned inside the PLeft + 161 boundary.
                        W = Format(Module1.YukaBairituKeisan2X(rng1, 8), "0.00")
                        W = Space(10 - Len(W)) & W
                        'テキストのサイズを計測
                        sizeF = g.MeasureString(W, myFont, 3000, sf)
                        'テキストを描画する
                        PP1 = (Module1.PLeft + 159) - sizeF.Width
                        shita = (InjiTop + 4 + (TEMP1 * 8)) - sizeF.Height / 2
                        g.DrawString(W, myFont, Brushes.Black, PP1, shita)

                    End If
CONS1:
                    ' It reads OK only when column 5 is nonzero, column 7 is greater than 0 and
                    ' the allowable area (8) is at least column 6.
                    If Module1.YukaBairituKeisan2X(rng1, 5) = 0 Then
                        W = ""
                    Else
                        ' Example: column 5 = 2, column 7 = 22 and column 6 = 2.3 with
                        ' YukaBairituChk False give KyoyoMen 2.5, and 2.5 >= 2.3 prints OK. Column
                        ' 6 = 2.6 would print nothing.
                        If Val(Module1.YukaBairituKeisan2X(rng1, 7)) > 0 And KyoyoMen >= Val(Module1.YukaBairituKeisan2X(rng1, 6)) Then
                            W = "OK"
                        Else
                            W = ""
                        End If
                    End If

                    'テキストのサイズを計測
                    sizeF = g.MeasureString(W, myFont, 3000, sf)
                    'テキストを描画する
                    PP1 = (Module1.PLeft + 170.5) - (sizeF.Width / 2)
                    shita = (InjiTop + 4 + (TEMP1 * 8)) - sizeF.Height / 2
                    g.DrawString(W, myFont, Brushes.Black, PP1, shita)
                End If
            Next
            ' TEMP1 advances once per key, even for a key that matched no row, so vertical
            ' positions follow the key list rather than the rows drawn.
            TEMP1 = TEMP1 + 1
        Next
CONSL1:

        ' For N = YukaBairituCount2X, short rules in the axis column sit at the data-row heights,
        ' and full-width rules from PLeft + 28 sit at label heights 1 to N - 2. For N = 4, the
        ' labels are at 0, 8, 16 and 24, the short rules at 4, 12 and 20, the long rules at 8 and
        ' 16, and InjiTop advances 4 + 24 = 28. With no rows, it advances only 4.
        If Module1.YukaBairituCount2X - 1 >= 0 Then
            For rng1 = 1 To Module1.YukaBairituCount2X - 1
                g.DrawLine(myPen, Module1.PLeft + 9, (InjiTop + (rng1 * 8)) - 4, Module1.PLeft + 28, (InjiTop + (rng1 * 8)) - 4)
            Next

            If Module1.YukaBairituCount2X - 2 > 0 Then
                For rng1 = 1 To Module1.YukaBairituCount2X - 2
                    g.DrawLine(myPen, Module1.PLeft + 28, (InjiTop + (rng1 * 8)), Module1.PLeft + 180, (InjiTop + (rng1 * 8)))
                Next
            End If

            InjiTop = InjiTop + 4 + ((Module1.YukaBairituCount2X - 1) * 8)
        Else
            InjiTop = InjiTop + 4
        End If
        ' This rule closes the X section; the Y section's first label sits 4 below it.
        g.DrawLine(myPen, Module1.PLeft, InjiTop, Module1.PLeft + 180, InjiTop)
        InjiTop = InjiTop + 4
        W = "Ｙ"
        'テキストのサイズを計測
        sizeF = g.MeasureString(W, myFont, 3000, sf)
        'テキストを描画する
        PP1 = Module1.PLeft + 4.5 - (sizeF.Width / 2)
        shita = InjiTop - sizeF.Height / 2
        g.DrawString(W, myFont, Brushes.Black, PP1, shita)
        ' The Y section reuses ListBox1 in the same way, with YukaBairituKeisan2Y and
        ' YukaBairituCount2Y.
        ListBox1.Items.Clear()

        For rng1 = 0 To Module1.YukaBairituCount2Y - 1
            ListBox1.Items.Add(Module1.YukaBairituKeisan2Y(rng1, 1) * 10 + 500000)
        Next

        TEMP1 = 0

        ' Unlike the X section, keys are walked from first to last, so the last key gets only its
        ' label and marker. The SinData lookup uses 1 in column 0, and labels use the "X" prefix
        ' with XJikumei and JikumeiHoko = 1.
        For rng2 = 0 To ListBox1.Items.Count - 1
            For rng1 = 0 To Module1.YukaBairituCount2Y - 1

                If Module1.YukaBairituKeisan2Y(rng1, 1) = (Val(ListBox1.Items(rng2).ToString) - 500000) / 10 Then

                    If maincad.任意軸名ToolStripMenuItem.Checked = True Then
                        If Val(Module1.YukaBairituKeisan2Y(rng1, 0)) > 0 Then
                            W = ""
                            For j = 1 To Module1.SinCount
                                If Module1.SinData(j, 0) = 1 And Module1.SinData(j, 9) = Val(Module1.YukaBairituKeisan2Y(rng1, 0)) Then
                                    W = Module1.SinData(j, 18)
                                End If
                            Next
                        Else
                            W = ""
                        End If
                    ElseIf maincad.デフォルトToolStripMenuItem.Checked = True Then
                        W = "X" & Module1.YukaBairituKeisan2Y(rng1, 0)
                    Else
                        If Module1.XJikumei = 0 Then
                            W = "X" & Module1.YukaBairituKeisan2Y(rng1, 0)
                        Else
                            If Module1.XJikumei = 3 Then
                                W = Module1.YukaBairituKeisan2Y(rng1, 0)
                            Else
                                JikumeiHoko = 1
                                JikumeiSuji = Module1.YukaBairituKeisan2Y(rng1, 0)
                                Module1.JikumeiHenko()
                                W = Module1.JikuNameHen
                            End If
                        End If
                    End If


                    'テキストのサイズを計測
                    sizeF = g.MeasureString(W, myFont, 3000, sf)
                    'テキストを描画する
                    PP1 = Module1.PLeft + 11
                    shita = (InjiTop + (TEMP1 * 8)) - sizeF.Height / 2
                    g.DrawString(W, myFont, Brushes.Black, PP1, shita)

                    W = "◆"
                    'テキストのサイズを計測
                    sizeF = g.MeasureString(W, myFont, 3000, sf)
                    'テキストを描画する
                    PP1 = (Module1.PLeft + 26) - sizeF.Width
                    shita = (InjiTop + (TEMP1 * 8)) - sizeF.Height / 2
                    g.DrawString(W, myFont, Brushes.Black, PP1, shita)

                    ' For the last key, only the label and marker are drawn; the GoTo leaves both
                    ' loops for CONSL2 without advancing TEMP1.
                    If rng2 = ListBox1.Items.Count - 1 Then GoTo CONSL2
                    W = Module1.YukaBairituKeisan2Y(rng1, 3)

                    'テキストのサイズを計測
                    sizeF = g.MeasureString(W, myFont, 3000, sf)
                    'テキストを描画する
                    PP1 = Module1.PLeft + 37.5 - (sizeF.Width / 2)
                    shita = (InjiTop + 4 + (TEMP1 * 8)) - sizeF.Height / 2
                    g.DrawString(W, myFont, Brushes.Black, PP1, shita)

                    For j = 0 To 3
                        If j = 0 Then
                            W = Format(Module1.YukaBairituKeisan2Y(rng1, 4), "0.00")
                        End If
                        If j = 1 Then
                            W = Module1.YukaBairituKeisan2Y(rng1, 5)
                        End If
                        If j = 2 Then
                            W = Format(Module1.YukaBairituKeisan2Y(rng1, 6), "0.0")
                        End If
                        If j = 3 Then
                            W = Module1.YukaBairituKeisan2Y(rng1, 7)
                        End If
                        W = Space(10 - Len(W)) & W

                        'テキストのサイズを計測
                        sizeF = g.MeasureString(W, myFont, 3000, sf)
                        'テキストを描画する
                        PP1 = (Module1.PLeft + 64 + (j * 19)) - sizeF.Width
                        shita = (InjiTop + 4 + (TEMP1 * 8)) - sizeF.Height / 2
                        g.DrawString(W, myFont, Brushes.Black, PP1, shita)
                    Next

                    ' This is the same allowable-area choice as in the X section, applied to the Y
                    ' row's columns 5 and 7.
                    If YukaBairituChk = False Then
                        '倍率の条件の範囲が変わる  2Enhanced2x4
                        If (Val(Module1.YukaBairituKeisan2Y(rng1, 7)) >= 21 And Val(Module1.YukaBairituKeisan2Y(rng1, 7)) <= 23) Or (Val(Module1.YukaBairituKeisan2Y(rng1, 7)) >= 30 And Val(Module1.YukaBairituKeisan2Y(rng1, 7)) <= 32) Then
                            W = "2.5"
                        ElseIf (Val(Module1.YukaBairituKeisan2Y(rng1, 7)) >= 24 And Val(Module1.YukaBairituKeisan2Y(rng1, 7)) <= 26) Or (Val(Module1.YukaBairituKeisan2Y(rng1, 7)) >= 33 And Val(Module1.YukaBairituKeisan2Y(rng1, 7)) <= 35) Then
                            W = "3.3"
                        Else
                            If Module1.YukaBairituKeisan2Y(rng1, 5) = 0 Then
                                W = ""
                            Else
                                W = "5.0"
                            End If
                        End If
                    Else
                        '倍率の条件の範囲が変わる  2Enhanced2x4
                        If Val(Module1.YukaBairituKeisan2Y(rng1, 7)) >= 21 And Val(Module1.YukaBairituKeisan2Y(rng1, 7)) <= 23 Then
                            W = "2.5"
                        ElseIf Val(Module1.YukaBairituKeisan2Y(rng1, 7)) >= 24 And Val(Module1.YukaBairituKeisan2Y(rng1, 7)) <= 26 Then
                            W = "3.75"
                        Else
                            If Module1.YukaBairituKeisan2Y(rng1, 5) = 0 Then
                                W = ""
                            Else
                                W = "5.0"
                            End If
                        End If

                    End If
                    KyoyoMen = Val(W)
                    W = Space(10 - Len(W)) & W
                    'テキストのサイズを計測
                    sizeF = g.MeasureString(W, myFont, 3000, sf)
                    'テキストを描画する
                    PP1 = (Module1.PLeft + 140) - sizeF.Width
                    shita = (InjiTop + 4 + (TEMP1 * 8)) - sizeF.Height / 2
                    g.DrawString(W, myFont, Brushes.Black, PP1, shita)
                    '変わり合掌の時に有効面積が5以下の時に表示に追加
                    If Val(Module1.YukaBairituKeisan2Y(rng1, 6)) <= 5 Then
                        W = Format(Module1.YukaBairituKeisan2Y(rng1, 8), "0.00")
                        W = Space(10 - Len(W)) & W
                        'テキストのサイズを計測
                        sizeF = g.MeasureString(W, myFont, 3000, sf)
                        'テキストを描画する
                        PP1 = (Module1.PLeft + 159) - sizeF.Width
                        shita = (InjiTop + 4 + (TEMP1 * 8)) - sizeF.Height / 2
                        g.DrawString(W, myFont, Brushes.Black, PP1, shita)

                    End If
CONS2:
                    'テキストのサイズを計測

                    If Module1.YukaBairituKeisan2Y(rng1, 5) = 0 Then
                        W = ""
                    Else
                        If Val(Module1.YukaBairituKeisan2Y(rng1, 7)) > 0 And KyoyoMen >= Val(Module1.YukaBairituKeisan2Y(rng1, 6)) Then
                            W = "OK"
                        Else
                            W = ""
                        End If
                    End If

                    sizeF = g.MeasureString(W, myFont, 3000, sf)
                    'テキストを描画する
                    PP1 = (Module1.PLeft + 170.5) - (sizeF.Width / 2)
                    shita = (InjiTop + 4 + (TEMP1 * 8)) - sizeF.Height / 2
                    g.DrawString(W, myFont, Brushes.Black, PP1, shita)
                End If
            Next
            TEMP1 = TEMP1 + 1
        Next
CONSL2:
        ' The same rules as the X section are drawn here; afterwards InjiTop is the table's bottom
        ' edge, and the footnotes below do not move it.
        If Module1.YukaBairituCount2Y - 1 >= 0 Then
            For rng1 = 1 To Module1.YukaBairituCount2Y - 1
                g.DrawLine(myPen, Module1.PLeft + 9, (InjiTop + (rng1 * 8)) - 4, Module1.PLeft + 28, (InjiTop + (rng1 * 8)) - 4)
            Next

            If Module1.YukaBairituCount2Y - 2 > 0 Then
                For rng1 = 1 To Module1.YukaBairituCount2Y - 2
                    g.DrawLine(myPen, Module1.PLeft + 28, (InjiTop + (rng1 * 8)), Module1.PLeft + 180, (InjiTop + (rng1 * 8)))
                Next
            End If

            InjiTop = InjiTop + 4 + ((Module1.YukaBairituCount2Y - 1) * 8)
        Else
            InjiTop = InjiTop + 4
        End If

        ' The frame is drawn last: the bottom rule, the outer borders from InjiWW1, and the inner
        ' lines at PLeft + 9 and PLeft + 28 + 19k (k = 0 to 7, up to PLeft + 161) from InjiWW2.
        g.DrawLine(myPen, Module1.PLeft, InjiTop, Module1.PLeft + 180, InjiTop)
        g.DrawLine(myPen, Module1.PLeft, InjiWW1, Module1.PLeft, InjiTop)
        g.DrawLine(myPen, Module1.PLeft + 9, InjiWW2, Module1.PLeft + 9, InjiTop)
        For rng1 = 0 To 7
            g.DrawLine(myPen, Module1.PLeft + 28 + (rng1 * 19), InjiWW2, Module1.PLeft + 28 + (rng1 * 19), InjiTop)
        Next
        g.DrawLine(myPen, Module1.PLeft + 180, InjiWW1, Module1.PLeft + 180, InjiTop)

        ' Footnotes print only when HiutiUMU(1) is 0. The height measured for "＊" is reused to
        ' centre the notes 3 and 6 below the bottom rule.
        If Module1.HiutiUMU(1) = 0 Then
            myFont.Dispose()
            myFont = New Font(Module1.InsatuFont, 8, System.Drawing.FontStyle.Regular)
            W = "＊"
            'テキストのサイズを計測
            sizeF = g.MeasureString(W, myFont, 5000, sf)

            W = "・同一区画内に複数の火打仕様がある場合は、不利な条件で算定する。"
            'テキストを描画する
            PP1 = Module1.PLeft
            shita = (InjiTop + 3) - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Black, PP1, shita)
            ' The second note is added only when HiutiMensekiChk is 1.
            If HiutiMensekiChk = 1 Then

                W = "・負担面積は、小数点第２位以下を切捨（木造住宅のための住宅性能表示 平成21年7月 構造編99頁参照）"
                'テキストを描画する
                PP1 = Module1.PLeft
                shita = (InjiTop + 6) - sizeF.Height / 2

                g.DrawString(W, myFont, Brushes.Black, PP1, shita)
            End If
        End If

PTyperot2:
        ' After drawing, a PTypeChk of 1 ends here; that is the value that made the jump at the
        ' start of the Sub skip both checks.
        If PTypeChk = 1 Then
            GoTo PEnd1
        End If

        ' Only the first helper executable found, in the order Ka5HspCk2, Ka5HspCk3, Ka5HspCk1, is
        ' considered, and its process must be running. Without any of them, the decoded setting
        ' must start with one of two five-character Module1 values and end with one of three
        ' three-character Module1 values. Any failure falls through to Me.Close.
        If Dir(Application.StartupPath & "\" & "Ka5HspCk2.exe") <> "" Then
            Dim myKa5 As System.Diagnostics.Process
            For Each myKa5 In System.Diagnostics.Process.GetProcesses()
                If myKa5.ProcessName = "Ka5HspCk2" Then     ' 初回起動時のエラーを回避
                    GoTo PEnd1
                End If
            Next
        ElseIf Dir(Application.StartupPath & "\" & "Ka5HspCk3.exe") <> "" Then
            Dim myKa5 As System.Diagnostics.Process
            For Each myKa5 In System.Diagnostics.Process.GetProcesses()
                If myKa5.ProcessName = "Ka5HspCk3" Then     ' 初回起動時のエラーを回避
                    GoTo PEnd1
                End If
            Next
        ElseIf Dir(Application.StartupPath & "\" & "Ka5HspCk1.exe") <> "" Then
            Dim myKa5 As System.Diagnostics.Process
            For Each myKa5 In System.Diagnostics.Process.GetProcesses()
                If myKa5.ProcessName = "Ka5HspCk1" Then     ' 初回起動時のエラーを回避
                    GoTo PEnd1
                End If
            Next
        Else
            W = GetSetting(Module1.RG1REED, Module1.RG2REED, Module1.RG3REED, "")
            If W <> "" Then
                Dim data() As Byte = Convert.FromBase64String(W)
                W = System.Text.Encoding.UTF8.GetString(data)
                If Microsoft.VisualBasic.Left(W, 5) = Module1.abcKbPw Or Microsoft.VisualBasic.Left(W, 5) = Module1.RbcKbPw Then
                    If Microsoft.VisualBasic.Right(W, 3) = Module1.abdKbPw Or Microsoft.VisualBasic.Right(W, 3) = Module1.RbdKbPw Or Microsoft.VisualBasic.Right(W, 3) = Module1.abeKbPw Then GoTo PEnd1
                End If
            End If
        End If
        ' Close is requested, but the cleanup at PEnd1 still runs.
        Me.Close()
        GoTo PEnd1

PEnd1:
PEnd2:
        ' This cleanup is shared by all exits; myFont is whichever Font was created last.
        myFont.Dispose()
        myPen.Dispose()
        myBrush.Dispose()
        sf.Dispose()

    End Sub


End Class
