Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the page header in millimetres: a version line (with the print date when one is set),
    ''' the item name, optional qualification and name lines, a silver trial watermark whenever the
    ''' licence status check does not pass, and a page number. It reads and updates shared form
    ''' fields: PLeft and PTop (margins), PTypeChk (licence status), PrintMaisu (running page
    ''' counter), and the PrintkakuninChk fields and Siyoban5 (which record whether a watermark was
    ''' drawn on this page).
    ''' </summary>
    Private Sub ヘッダー24作図(ByVal g As System.Drawing.Graphics)
        'ヘッダーの作図をする-----------------------------------------------------(P24)

        Dim PEN As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim strSize As Single
        Dim MyFont As System.Drawing.Font
        Dim MyPoint As System.Drawing.PointF
        Dim kazi As String
        Dim checkDate As Date

        'フォントと文字の大きさ指定
        strSize = 9
        ' This 9 pt font is disposed and replaced by an 8 pt one before anything is drawn.
        MyFont = New System.Drawing.Font(InsatuFont, strSize, System.Drawing.FontStyle.Regular)

        'StringFormatの作成
        Dim sf As New System.Drawing.StringFormat

        ' All ten PrintkakuninChk fields and Siyoban5 are cleared on every call. Only the
        ' watermark branches set them again, so after this method returns, non-zero values and a
        ' non-empty Siyoban5 mean a watermark was drawn on this page.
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
HEADER01:
        ' From here on, every coordinate and size passed to g is in millimetres, including the
        ' results of MeasureString.
        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter

        '余白チェック
        If PrOffsetX <= 5 Then
            ' If the printer's hard X offset is 5 mm or less, it is subtracted from a 20 mm
            ' margin, so an offset of 3 gives PLeft 17. Larger offsets use a fixed 15 mm.
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If

        ' The top margin follows the same rule from a 15 mm base: an offset of 4 gives PTop 11,
        ' and offsets over 5 give a fixed 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        If Check頁印刷中央下.Checked = True Then
            ' When the page number goes at the bottom centre, the whole header moves 4 mm left.
            ' For example, PLeft 17 becomes 13.
            PLeft = PLeft - 4
        End If

        ' Val returns 0 for an empty or non-numeric DATEprint, so the date prefix and its two
        ' spaces are added only when DATEprint starts with a non-zero number.
        If Val(DATEprint) = 0 Then
            W = "/壁Check５ " & VERSION & "/"
        Else
            W = DATEprint & "  " & "/壁Check５ " & VERSION & "/"
        End If
        ' The header text lines are all drawn in 8 pt, and the previous font is disposed before it
        ' is replaced.
        strSize = 8
        MyFont.Dispose()
        MyFont = New System.Drawing.Font(InsatuFont, strSize, System.Drawing.FontStyle.Regular)

        MyPoint.X = PLeft
        If HeimenBairitu = 1.4 Then
            MyPoint.Y = PTop - 5
        Else
            MyPoint.Y = PTop - 10
        End If
        g.DrawString(W, MyFont, System.Drawing.Brushes.Black, MyPoint.X, MyPoint.Y)

        W = Komoku(0)
        MyPoint.X = PLeft
        If HeimenBairitu = 1.4 Then
            MyPoint.Y = PTop - 2
        Else
            MyPoint.Y = PTop - 7
        End If
        g.DrawString(W, MyFont, System.Drawing.Brushes.Black, MyPoint.X, MyPoint.Y)

        ' The qualification and name lines appear only when SikakuNamePrint is 1, and each line
        ' only when its Komoku entry is non-empty.
        If SikakuNamePrint = 1 Then '資格名詞印刷
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                MyPoint.X = PLeft
                If HeimenBairitu = 1.4 Then
                    MyPoint.Y = PTop + 1
                Else
                    MyPoint.Y = PTop - 4
                End If
                g.DrawString(W, MyFont, System.Drawing.Brushes.Black, MyPoint.X, MyPoint.Y)
            End If


            ' When there is no qualification, the name moves up into the qualification's slot, so
            ' no blank line is left.
            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                If Komoku(7) <> "" Then '資格がある
                    If HeimenBairitu = 1.4 Then
                        MyPoint.Y = PTop + 4
                    Else
                        MyPoint.Y = PTop - 1
                    End If
                Else '資格がない
                    If HeimenBairitu = 1.4 Then
                        MyPoint.Y = PTop + 1
                    Else
                        MyPoint.Y = PTop - 4
                    End If
                End If
                MyPoint.X = PLeft
                g.DrawString(W, MyFont, System.Drawing.Brushes.Black, MyPoint.X, MyPoint.Y)
            End If
        End If

        Dim sizeF As System.Drawing.SizeF

        'パスワードチェックの試験

        If PTypeChk <> 1 Then
            ' If any of the three helper executables exists in the startup folder, the status
            ' comes from the work file and the running helper process. Otherwise it comes from the
            ' stored registry values and PasswordCHK22.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or _
                Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or _
                Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then

                '通常チェック

                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    ' The work file must have at least three lines: a kind string, the USB ID
                    ' (kept in USBID), and a date. The third line is converted to Date, so a value
                    ' that cannot be converted raises an exception.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input, Microsoft.VisualBasic.OpenAccess.Default, Microsoft.VisualBasic.OpenShare.Default, -1)

                    kazi = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    checkDate = LineInput(fileNO)
                    FileClose(fileNO)

                    ' Each recognised kind is paired with one helper process name. If that process
                    ' is running and its date is on the same day as Datechk (the absolute day
                    ' difference is below 1), PTypeChk gets that kind's code. A date on a
                    ' different day closes the form.
                    If kazi = "一般壁量計算" Then
                        Dim hensu As System.Diagnostics.Process
                        For Each hensu In System.Diagnostics.Process.GetProcesses()
                            If hensu.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, checkDate)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                ' The GoTo skips the fallback assignment PTypeChk = 1 once the
                                ' matching process has been found.
                                GoTo HEADER02
                            End If
                        Next hensu

                        ' This is reached only when no process with the matching name is running.
                        PTypeChk = 1
HEADER02:
                    ElseIf kazi = "一般壁量計算Pro" Then
                        Dim hensu As System.Diagnostics.Process
                        For Each hensu In System.Diagnostics.Process.GetProcesses()
                            If hensu.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, checkDate)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo HEADER03
                            End If
                        Next hensu

                        PTypeChk = 1
HEADER03:
                    ElseIf kazi = "性能表示計算" Then
                        Dim hensu As System.Diagnostics.Process
                        For Each hensu In System.Diagnostics.Process.GetProcesses()
                            If hensu.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, checkDate)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                GoTo HEADER04
                            End If
                        Next hensu

                        PTypeChk = 1
HEADER04:
                    Else
                        ' An unrecognised kind string, or a missing work file (next branch),
                        ' leaves the status at 1.
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If

            Else
                ' The stored setting is Base64 text. An empty value closes the form, and the
                ' decoded UTF-8 string becomes PASSWORD1.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim resultValue As Byte() = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(resultValue)

                '実行するときに入力した日付の取り出し
                Time_PASSWORD1(0) = ""
                ' Time_PASSWORD1(0) is built from four settings. Each one that is exactly 4
                ' characters long contributes its 2nd and 3rd characters, so "A07B" adds "07".
                ' Values of any other length are skipped, so four valid values give an 8-character
                ' string.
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

                'プロダクトＩＤとプロダクトキーもここで取り出す
                Time_PASSWORD1(3) = ""
                '▼レジストリキー を開く
                Dim regkeyProID As Microsoft.Win32.RegistryKey
                '現在のユーザーのキーを開く
                regkeyProID = Microsoft.Win32.Registry.CurrentUser

                'サブキー "kBse"を開く
                regkeyProID = regkeyProID.OpenSubKey(abhKbPw)

                'サブキーを開けなかった時
                Time_PASSWORD1(2) = ""
                ' If the subkey does not exist, Time_PASSWORD1(2) and (3) stay empty and the value
                ' reads are skipped.
                If regkeyProID Is Nothing Then
                    GoTo HEADER06
                End If


                '値を取得   bhTime
                W = regkeyProID.GetValue("ProNo01")   '数字６ケタ７バイトKｂ  bhTime
                If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                W = regkeyProID.GetValue("ProNo02")   '数字６ケタ７バイトKｂ
                If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                W = regkeyProID.GetValue("ProNo03")   '数字６ケタ７バイトKｂ
                If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                W = regkeyProID.GetValue("ProNo04")   '数字６ケタ７バイトKｂ
                If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)

                ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens, so "a", "b"
                ' and "c" give "a-b-c". Missing values leave empty parts, such as "--".
                Time_PASSWORD1(2) = regkeyProID.GetValue("ProNo08")   '数字６ケタ７バイトKａ
                W = regkeyProID.GetValue("ProNo09")
                Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                W = regkeyProID.GetValue("ProNo10")
                Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
HEADER06:
                ' The status is reset to 1 before the check. If PASSWORD1 is empty, PasswordCHK22
                ' is skipped and PTypeChk stays 1.
                PTypeChk = 1

                If PASSWORD1 = "" Then GoTo HEADER07

                Call PasswordCHK22()

HEADER07:
            End If
        End If

        ' Second stage, which decides on the watermark. The status passes if it is 3780268 or
        ' 1681963370, or if it is one of the other four codes while both TaiSinTokyu and
        ' TaiHuTokyu are 1. At HeimenBairitu 1.4, a passing status is checked again before the
        ' watermark is skipped, and a failing one gets the double-width watermark.
        If HeimenBairitu = 1.4 Then

            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then

                ' This repeats the first-stage check using labels HEADER32–34, so a helper process
                ' that has stopped or a changed work file can turn a passing status back to 1 on
                ' this page.
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or _
                    Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or _
                    Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then

                    '通常チェック１
                    If Dir(TempPath & "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input, Microsoft.VisualBasic.OpenAccess.Default, Microsoft.VisualBasic.OpenShare.Default, -1)

                        kazi = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        checkDate = LineInput(fileNO)
                        FileClose(fileNO)

                        If kazi = "一般壁量計算" Then
                            Dim hensu As System.Diagnostics.Process
                            For Each hensu In System.Diagnostics.Process.GetProcesses()
                                If hensu.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, checkDate)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo HEADER32
                                End If
                            Next hensu
                            PTypeChk = 1
HEADER32:
                        ElseIf kazi = "一般壁量計算Pro" Then
                            Dim hensu As System.Diagnostics.Process
                            For Each hensu In System.Diagnostics.Process.GetProcesses()
                                If hensu.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, checkDate)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo HEADER33
                                End If
                            Next hensu

                            PTypeChk = 1
HEADER33:
                        ElseIf kazi = "性能表示計算" Then
                            Dim hensu As System.Diagnostics.Process
                            For Each hensu In System.Diagnostics.Process.GetProcesses()
                                If hensu.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, checkDate)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo HEADER34
                                End If
                            Next hensu

                            PTypeChk = 1
HEADER34:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If

                Else
                    ' When no helper executable exists, the registry values are reloaded the same
                    ' way as in the first stage, but PasswordCHK23 is called instead of
                    ' PasswordCHK22.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    Dim resultValue As Byte() = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(resultValue)

                    '実行するときに入力した日付の取り出し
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

                    'プロダクトＩＤとプロダクトキーもここで取り出す
                    Time_PASSWORD1(3) = ""
                    '▼レジストリキー を開く
                    Dim regkeyProID As Microsoft.Win32.RegistryKey
                    '現在のユーザーのキーを開く
                    regkeyProID = Microsoft.Win32.Registry.CurrentUser

                    'サブキー "kBse"を開く
                    regkeyProID = regkeyProID.OpenSubKey(abhKbPw)

                    'サブキーを開けなかった時
                    Time_PASSWORD1(2) = ""
                    If regkeyProID Is Nothing Then
                        GoTo HEADER037
                    End If

                    'プロダクトＩＤのサブキーを開けた時
                    '値を取得   bhTime
                    W = regkeyProID.GetValue("ProNo01")   '数字６ケタ７バイトKｂ  bhTime
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                    W = regkeyProID.GetValue("ProNo02")   '数字６ケタ７バイトKｂ
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = regkeyProID.GetValue("ProNo03")   '数字６ケタ７バイトKｂ
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = regkeyProID.GetValue("ProNo04")   '数字６ケタ７バイトKｂ
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)

                    Time_PASSWORD1(2) = regkeyProID.GetValue("ProNo08")   '数字６ケタ７バイトKａ
                    W = regkeyProID.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = regkeyProID.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
HEADER037:

                    ' As before, PTypeChk becomes 1 unless PasswordCHK23 changes it, and the call
                    ' is skipped when PASSWORD1 is empty.
                    PTypeChk = 1

                    If PASSWORD1 = "" Then GoTo HEADER40

                    Call PasswordCHK23()

HEADER40:
                End If

                '体験印刷****************
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                    GoTo HEADER65
                End If

                ' Watermark: 72 pt bold text is measured so that each copy can be centred on x =
                ' 105 mm. For example, a width of 60 mm gives X = 75.
                strSize = 72
                MyFont.Dispose()
                MyFont = New System.Drawing.Font("ＭＳ ゴシック", strSize, System.Drawing.FontStyle.Bold)
                W = "体験版"
                'サイズ取得
                sizeF = g.MeasureString(W, MyFont, 5000, sf)

                MyPoint.X = 105 - sizeF.Width / 2
                ' There are five copies spaced 50 mm apart, centred vertically on PTop+40, +90,
                ' +140, +190 and +240 mm, in silver so that the page content stays readable.
                MyPoint.Y = PTop + 40 - sizeF.Height / 2
                g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, MyPoint.X, MyPoint.Y)

                MyPoint.X = 105 - sizeF.Width / 2
                MyPoint.Y = PTop + 90 - sizeF.Height / 2
                g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, MyPoint.X, MyPoint.Y)

                ' Siyoban5 receives the watermark text, which marks this page as watermarked for
                ' code that reads it later.
                Siyoban5 = W
                MyPoint.X = 105 - sizeF.Width / 2
                MyPoint.Y = PTop + 140 - sizeF.Height / 2
                g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, MyPoint.X, MyPoint.Y)

                MyPoint.X = 105 - sizeF.Width / 2
                MyPoint.Y = PTop + 190 - sizeF.Height / 2
                g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, MyPoint.X, MyPoint.Y)

                MyPoint.X = 105 - sizeF.Width / 2
                MyPoint.Y = PTop + 240 - sizeF.Height / 2
                g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, MyPoint.X, MyPoint.Y)

                ' The fixed values replace the zeros set at the start, so they show that a
                ' watermark was drawn. The same ten values are used in every watermark branch.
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

                '体験印刷****************
            Else

                ' A status that fails at magnification 1.4 gets a wider watermark: two copies of
                ' the word separated by full-width spaces, centred on x = 205 mm instead of 105.
                strSize = 72
                MyFont.Dispose()
                MyFont = New System.Drawing.Font("ＭＳ ゴシック", strSize, System.Drawing.FontStyle.Bold)
                W = "体験版　　　体験版"
                'サイズ取得
                sizeF = g.MeasureString(W, MyFont, 5000, sf)

                MyPoint.X = 205 - sizeF.Width / 2
                MyPoint.Y = PTop + 40 - sizeF.Height / 2
                g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, MyPoint.X, MyPoint.Y)

                MyPoint.X = 205 - sizeF.Width / 2
                MyPoint.Y = PTop + 90 - sizeF.Height / 2
                g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, MyPoint.X, MyPoint.Y)

                MyPoint.X = 205 - sizeF.Width / 2
                MyPoint.Y = PTop + 140 - sizeF.Height / 2
                g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, MyPoint.X, MyPoint.Y)

                MyPoint.X = 205 - sizeF.Width / 2
                MyPoint.Y = PTop + 190 - sizeF.Height / 2
                g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, MyPoint.X, MyPoint.Y)

                Siyoban5 = W
                MyPoint.X = 205 - sizeF.Width / 2
                MyPoint.Y = PTop + 240 - sizeF.Height / 2
                g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, MyPoint.X, MyPoint.Y)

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

            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or _
                    Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or _
                    Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then

                '通常チェック１
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input, Microsoft.VisualBasic.OpenAccess.Default, Microsoft.VisualBasic.OpenShare.Default, -1)

                    kazi = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    checkDate = LineInput(fileNO)
                    FileClose(fileNO)

                    If kazi = "一般壁量計算" Then
                        Dim hensu As System.Diagnostics.Process
                        For Each hensu In System.Diagnostics.Process.GetProcesses()
                            If hensu.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, checkDate)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                GoTo HEADER52
                            End If
                        Next hensu
                        PTypeChk = 1
HEADER52:
                    ElseIf kazi = "一般壁量計算Pro" Then
                        Dim hensu As System.Diagnostics.Process
                        For Each hensu In System.Diagnostics.Process.GetProcesses()
                            If hensu.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, checkDate)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo HEADER53
                            End If
                        Next hensu

                        PTypeChk = 1
HEADER53:
                    ElseIf kazi = "性能表示計算" Then
                        Dim hensu As System.Diagnostics.Process
                        For Each hensu In System.Diagnostics.Process.GetProcesses()
                            If hensu.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, checkDate)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                GoTo HEADER54
                            End If
                        Next hensu

                        PTypeChk = 1
HEADER54:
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
                Dim resultValue As Byte() = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(resultValue)

                '実行するときに入力した日付の取り出し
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

                'プロダクトＩＤとプロダクトキーもここで取り出す
                Time_PASSWORD1(3) = ""
                '▼レジストリキー を開く
                Dim regkeyProID As Microsoft.Win32.RegistryKey
                '現在のユーザーのキーを開く
                regkeyProID = Microsoft.Win32.Registry.CurrentUser
                'サブキー "kBse"を開く
                regkeyProID = regkeyProID.OpenSubKey(abhKbPw)
                'サブキーを開けなかった時
                Time_PASSWORD1(2) = ""
                If regkeyProID Is Nothing Then
                    GoTo HEADER066
                End If


                '値を取得   bhTime
                W = regkeyProID.GetValue("ProNo01")   '数字６ケタ７バイトKｂ  bhTime
                If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                W = regkeyProID.GetValue("ProNo02")   '数字６ケタ７バイトKｂ
                If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                W = regkeyProID.GetValue("ProNo03")   '数字６ケタ７バイトKｂ
                If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                W = regkeyProID.GetValue("ProNo04")   '数字６ケタ７バイトKｂ
                If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)

                Time_PASSWORD1(2) = regkeyProID.GetValue("ProNo08")   '数字６ケタ７バイトKａ
                W = regkeyProID.GetValue("ProNo09")
                Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                W = regkeyProID.GetValue("ProNo10")
                Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
HEADER066:
                PTypeChk = 1

                If PASSWORD1 = "" Then GoTo HEADER57

                'タイプチェック
                Call PasswordCHK24()

HEADER57:
            End If

            '体験印刷****************

            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                GoTo HEADER65
            End If

            strSize = 72
            MyFont.Dispose()
            MyFont = New System.Drawing.Font("ＭＳ ゴシック", strSize, System.Drawing.FontStyle.Bold)
            W = "体験版"
            'サイズ取得
            sizeF = g.MeasureString(W, MyFont, 5000, sf)

            MyPoint.X = 105 - sizeF.Width / 2
            MyPoint.Y = PTop + 40 - sizeF.Height / 2
            g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, MyPoint.X, MyPoint.Y)

            Siyoban5 = W

            MyPoint.X = 105 - sizeF.Width / 2
            MyPoint.Y = PTop + 90 - sizeF.Height / 2
            g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, MyPoint.X, MyPoint.Y)

            MyPoint.X = 105 - sizeF.Width / 2
            MyPoint.Y = PTop + 140 - sizeF.Height / 2
            g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, MyPoint.X, MyPoint.Y)

            MyPoint.X = 105 - sizeF.Width / 2
            MyPoint.Y = PTop + 190 - sizeF.Height / 2
            g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, MyPoint.X, MyPoint.Y)

            MyPoint.X = 105 - sizeF.Width / 2
            MyPoint.Y = PTop + 240 - sizeF.Height / 2
            g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, MyPoint.X, MyPoint.Y)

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

            strSize = 72
            MyFont.Dispose()
            MyFont = New System.Drawing.Font("ＭＳ ゴシック", strSize, System.Drawing.FontStyle.Bold)
            W = "体験版"
            'サイズ取得
            sizeF = g.MeasureString(W, MyFont, 5000, sf)

            MyPoint.X = 105 - sizeF.Width / 2
            MyPoint.Y = PTop + 40 - sizeF.Height / 2
            g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, MyPoint.X, MyPoint.Y)

            MyPoint.X = 105 - sizeF.Width / 2
            MyPoint.Y = PTop + 90 - sizeF.Height / 2
            g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, MyPoint.X, MyPoint.Y)

            MyPoint.X = 105 - sizeF.Width / 2
            MyPoint.Y = PTop + 140 - sizeF.Height / 2
            g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, MyPoint.X, MyPoint.Y)

            Siyoban5 = W

            MyPoint.X = 105 - sizeF.Width / 2
            MyPoint.Y = PTop + 190 - sizeF.Height / 2
            g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, MyPoint.X, MyPoint.Y)

            MyPoint.X = 105 - sizeF.Width / 2
            MyPoint.Y = PTop + 240 - sizeF.Height / 2
            g.DrawString(W, MyFont, System.Drawing.Brushes.Silver, MyPoint.X, MyPoint.Y)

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

' Every path arrives here, either by falling out of a watermark branch or by the jump for a
' passing status. The page number uses 10.5 pt.
HEADER65:

        strSize = 10.5
        MyFont.Dispose()
        MyFont = New System.Drawing.Font(InsatuFont, strSize, System.Drawing.FontStyle.Regular)

        'ページ番号印刷チェック
        'ページ番号印刷チェック
        If Checkページ印刷.Checked = True Then

            ' For print types 31, 32 and 33 with the matching box checked, the number jumps to a
            ' page recorded in PageKiroku whenever it is ahead of the counter. For example, with
            ' PrintMaisu 4 and PageKiroku(1) 7, the text is "- 7", the counter is set to 7, and it
            ' then becomes 8 below.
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
            Else

                ' Otherwise the running counter is printed. The start number is ignored when a
                ' cover page is printed.
                If Check表紙.Checked = True Then
                    W = "- " & PrintMaisu
                Else

                    ' Fix(Val(...)) turns empty or non-numeric text into 0, which means no offset,
                    ' and truncates "2.7" to 2. With PrintMaisu 3 and a start of 10, the text is
                    ' "- 12".
                    If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                        W = "- " & PrintMaisu
                    Else
                        W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
                    End If

                End If

            End If


            ' The counter moves forward once per header drawn, whichever branch produced the
            ' number.
            PrintMaisu = PrintMaisu + 1
            'ページ番号印刷チェック
            If Check頁印刷中央下.Checked = True Then
                ' Bottom centre: " -" is appended to give "- 5 -", which is centred on PLeft+90 at
                ' HeimenBairitu 1 and on PLeft+180 otherwise. Its bottom edge sits at PTop+275 mm.
                W = W & " -"
                sizeF = g.MeasureString(W, MyFont, 1000, sf)
                If HeimenBairitu = 1 Then
                    MyPoint.X = PLeft + 90 - sizeF.Width / 2
                Else
                    MyPoint.X = PLeft + 180 - sizeF.Width / 2
                End If
                MyPoint.Y = PTop + 275 - sizeF.Height
                g.DrawString(W, MyFont, System.Drawing.Brushes.Black, MyPoint.X, MyPoint.Y)
            Else
                ' Top right: the text is right-aligned so that it ends at PLeft+175 at
                ' HeimenBairitu 1, or at PLeft+385 otherwise, level with the upper header line at
                ' PTop−10.
                sizeF = g.MeasureString(W, MyFont, 1000, sf)
                If HeimenBairitu = 1 Then
                    MyPoint.X = PLeft + 175 - sizeF.Width
                Else
                    MyPoint.X = PLeft + 385 - sizeF.Width
                End If
                MyPoint.Y = PTop - 10
                g.DrawString(W, MyFont, System.Drawing.Brushes.Black, MyPoint.X, MyPoint.Y)

            End If
        End If
        ' The font, the format, the brush and the pen were all created in this method, and each is
        ' disposed here on every path.
        MyFont.Dispose()
        sf.Dispose()
        myBrush.Dispose()
        PEN.Dispose()
    End Sub

End Class
