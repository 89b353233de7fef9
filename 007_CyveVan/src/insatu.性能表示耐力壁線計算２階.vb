' Draws the second-floor wall-line results table onto the Graphics it receives: a title, a header
' block, and one group of rows for each direction, X first and then Y. Before drawing, a license
' gate sets the shared PTypeChk code. It uses either a work file plus a running helper process, or
' a Base64 registry value checked by PasswordCHK25 or PasswordCHK35, and only certain codes let
' drawing go on. Rows come from TairyokuKabeSen2X/2Y (counts KabeSenCount2X/2Y), grouped by their
' column-1 value with ListBox1 as a scratch set. Layout follows PLeft/PTop and the running InjiTop
' cursor, which ends at the table bottom. A second license check after drawing closes the form if
' none passes, and any runtime error stamps "Print Error" on the page.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '性能表示耐力壁線計算２階
    Private Sub 性能表示耐力壁線計算２階(ByVal g As Graphics)

        '罫線用ペンの作成（黒、幅0.1ポイント）
        Dim PEN As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' Sbrush is created and disposed on both exit paths, but text is drawn with Brushes.Black,
        ' so this brush only needs disposing.
        Dim Sbrush As New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim fontSize As Single = 9
        ' fnt9 is reused throughout as the working body font. It is disposed and rebuilt at 9, 8
        ' and 9 points, so each rebuild must dispose the old instance first, and the error handler
        ' disposes whatever instance is current.
        Dim fnt9 As Font = New Font(InsatuFont, fontSize, FontStyle.Regular)

        Dim p As Process
        Dim sf As New StringFormat
        Dim sSize As SizeF
        Dim X As Single
        Dim Y As Single
        Dim I As Integer
        Dim J As Integer
        Dim K As Integer
        Dim ii As Integer

        ' Any runtime error from here on, including file, registry, Base64 or Space failures,
        ' jumps to ErrSyori, which prints an error stamp instead of the table.
        On Error GoTo ErrSyori

        ' A PTypeChk of 1 skips the whole license gate and goes straight to drawing. Any other
        ' value, including 0, re-evaluates the license and rewrites PTypeChk.
        If PTypeChk <> 1 Then

            ' The gate has two routes. If any of the three helper executables sits next to the
            ' application, the work-file route is used. Otherwise the registry password route is
            ' used.
            If (Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "") Or (Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "") Or (Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "") Then
                'Dir関数で使用するファイルが存在する場合
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                    Dim 窓入力 As String
                    Dim 窓入力作成日付 As Date

                    ' The work file is read as exactly three lines: a mode string, the USBID
                    ' shared field, and a creation date. The third line is converted to Date, so a
                    ' malformed value raises an error and goes to ErrSyori.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    窓入力 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    窓入力作成日付 = LineInput(fileNO)
                    FileClose(fileNO)

                    ' Each mode string is paired with one helper process name and one success
                    ' code. The code is granted only while that process is running and the file
                    ' date is within a day of Datechk. A wrong date closes the form, and a missing
                    ' process resets PTypeChk to 1.
                    If 窓入力 = "一般壁量計算" Then
                        'Pro用
                        Dim 起動中 As Boolean = False
                        ' The process list is scanned by name. The first match decides the result
                        ' and ends the loop, so several instances of the helper give the same
                        ' result as one.
                        Dim inputPasswordProcessList() As Process = Process.GetProcesses()
                        For Each p In inputPasswordProcessList
                            If p.ProcessName = "Ka5HspCk1" Then
                                'Form表示中で、
                                'Formデータ作成⽇付とCyveVan起動⽇付とが同⼀ならアクセス許可
                                If System.Math.Abs(DateDiff("d", Datechk, 窓入力作成日付)) < 1 Then
                                    ' The date test takes the absolute whole-day difference, so
                                    ' only a difference of 0 days passes. For example, a file
                                    ' dated the day before Datechk gives 1, which is not below 1,
                                    ' so the form is closed.
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                起動中 = True
                                Exit For
                            End If
                        Next
                        ' 起動中 stays False only when no process with the expected name was found.
                        ' PTypeChk then falls back to 1.
                        If Not 起動中 Then
                            PTypeChk = 1
                        End If
                    ElseIf 窓入力 = "一般壁量計算Pro" Then
                        'ProPlus用
                        Dim 起動中 As Boolean = False
                        Dim inputPasswordProcessList() As Process = Process.GetProcesses()
                        For Each p In inputPasswordProcessList
                            If p.ProcessName = "Ka5HspCk3" Then
                                'Form表示中で、
                                'Formデータ作成⽇付とCyveVan起動⽇付とが同⼀ならアクセス許可
                                If System.Math.Abs(DateDiff("d", Datechk, 窓入力作成日付)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                起動中 = True
                                Exit For
                            End If
                        Next
                        If Not 起動中 Then
                            PTypeChk = 1
                        End If
                    ElseIf 窓入力 = "性能表示計算" Then
                        Dim 起動中 As Boolean = False
                        Dim inputPasswordProcessList() As Process = Process.GetProcesses()
                        For Each p In inputPasswordProcessList
                            If p.ProcessName = "Ka5HspCk2" Then
                                'Form表示中で、
                                'Formデータ作成⽇付とCyveVan起動⽇付とが同⼀ならアクセス許可
                                If System.Math.Abs(DateDiff("d", Datechk, 窓入力作成日付)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                起動中 = True
                                Exit For
                            End If
                        Next
                        If Not 起動中 Then
                            PTypeChk = 1
                        End If

                    Else
                        ' An unrecognised mode string, or a missing work file below, also yields
                        ' PTypeChk 1.
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                'Dir関数で使用するファイルが存在しない場合
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                ' An empty registry value closes the form. The lines after it still run, and
                ' FromBase64String on an empty string returns an empty array.
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim bytLockData() As Byte
                ' The stored registry value is Base64 text. It is decoded to bytes and read as
                ' UTF-8 to give the password string passed on to PasswordCHK25.
                bytLockData = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytLockData)
                ' Time_PASSWORD1(0) is built from up to four settings. Each one adds only
                ' characters 2 and 3, and only when the value is exactly four characters long. For
                ' example, four valid values "abcd" give "bcbcbcbc", and a value of any other
                ' length adds nothing.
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
                ' OpenSubKey returns Nothing when the key is absent. The Nothing branch below
                ' leaves Time_PASSWORD1(2) and (3) empty.
                Dim cuKey As Microsoft.Win32.RegistryKey
                cuKey = Microsoft.Win32.Registry.CurrentUser
                cuKey = cuKey.OpenSubKey(abhKbPw)

                Time_PASSWORD1(2) = ""
                ' Time_PASSWORD1(3) takes the middle two characters of ProNo01 to ProNo04 under
                ' the same length-four rule as the settings above.
                If cuKey Is Nothing Then
                Else
                    W = cuKey.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = cuKey.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = cuKey.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = cuKey.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If

                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens. Missing
                    ' values leave empty segments, for example "--" when all three are absent.
                    Time_PASSWORD1(2) = cuKey.GetValue("ProNo08")
                    W = cuKey.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = cuKey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If

                ' PTypeChk is reset to 1 before the check, so the form stays open only if
                ' PasswordCHK25 changes it to some other value.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    'パスワードチェックサブルーチン
                    Call PasswordCHK25()
                End If
                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If

            ' Two codes pass directly. Four other codes pass only when Siyoban5 is non-empty and
            ' PrintkakuninChk9 equals 42. Every other code, including 1, leaves without drawing
            ' anything.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
            ElseIf (PTypeChk = 2789100 Or _
                PTypeChk = 2789200 Or _
                PTypeChk = 1986250000 Or _
                PTypeChk = 1986350000) And _
                Not (Siyoban5 = "") And PrintkakuninChk9 = 42 Then
                '仮伏図図寸法線    '筋かい、開口壁量を印刷する場合
                '印刷可能 42
            Else
                Exit Sub
            End If


            ' The two directly passing codes go through a second license evaluation with the same
            ' two routes. On the registry route this evaluation uses PasswordCHK35 instead of
            ' PasswordCHK25.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then

                ' This block follows the same steps as the first evaluation. A valid work-file
                ' result can change the code to one of the codes that are rejected just below.
                If (Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "") Or (Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "") Or (Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "") Then
                    'Dir関数で使用するファイルが存在する場合
                    If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                        Dim 窓入力 As String
                        Dim 窓入力作成日付 As Date

                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        窓入力 = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        窓入力作成日付 = LineInput(fileNO)
                        FileClose(fileNO)

                        If 窓入力 = "一般壁量計算" Then
                            'Pro用
                            Dim 起動中 As Boolean = False
                            Dim inputPasswordProcessList() As Process = Process.GetProcesses()
                            For Each p In inputPasswordProcessList
                                If p.ProcessName = "Ka5HspCk1" Then
                                    'Form表示中で、
                                    'Formデータ作成⽇付とCyveVan起動⽇付とが同⼀ならアクセス許可
                                    If System.Math.Abs(DateDiff("d", Datechk, 窓入力作成日付)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        Me.Close()
                                    End If
                                    起動中 = True
                                    Exit For
                                End If
                            Next
                            If Not 起動中 Then
                                PTypeChk = 1
                            End If
                        ElseIf 窓入力 = "一般壁量計算Pro" Then
                            'ProPlus用
                            Dim 起動中 As Boolean = False
                            Dim inputPasswordProcessList() As Process = Process.GetProcesses()
                            For Each p In inputPasswordProcessList
                                If p.ProcessName = "Ka5HspCk3" Then
                                    'Form表示中で、
                                    'Formデータ作成⽇付とCyveVan起動⽇付とが同⼀ならアクセス許可
                                    If System.Math.Abs(DateDiff("d", Datechk, 窓入力作成日付)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Me.Close()
                                    End If
                                    起動中 = True
                                    Exit For
                                End If
                            Next
                            If Not 起動中 Then
                                PTypeChk = 1
                            End If
                        ElseIf 窓入力 = "性能表示計算" Then
                            Dim 起動中 As Boolean = False
                            Dim inputPasswordProcessList() As Process = Process.GetProcesses()
                            For Each p In inputPasswordProcessList
                                If p.ProcessName = "Ka5HspCk2" Then
                                    'Form表示中で、
                                    'Formデータ作成⽇付とCyveVan起動⽇付とが同⼀ならアクセス許可
                                    If System.Math.Abs(DateDiff("d", Datechk, 窓入力作成日付)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Me.Close()
                                    End If
                                    起動中 = True
                                    Exit For
                                End If
                            Next
                            If Not 起動中 Then
                                PTypeChk = 1
                            End If

                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    'Dir関数で使用するファイルが存在しない場合
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    Dim bytLockData() As Byte
                    bytLockData = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytLockData)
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
                    Dim cuKey As Microsoft.Win32.RegistryKey
                    cuKey = Microsoft.Win32.Registry.CurrentUser
                    cuKey = cuKey.OpenSubKey(abhKbPw)

                    Time_PASSWORD1(2) = ""
                    If cuKey Is Nothing Then
                    Else
                        W = cuKey.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = cuKey.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = cuKey.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = cuKey.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If

                        Time_PASSWORD1(2) = cuKey.GetValue("ProNo08")
                        W = cuKey.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = cuKey.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If

                    ' As before, the reset to 1 means only PasswordCHK35 can grant access on this
                    ' route.
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        'パスワードチェックサブルーチン
                        Call PasswordCHK35()
                    End If
                End If

                ' After the second evaluation, only the same two codes let drawing continue. Any
                ' other result leaves without drawing.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
                Else
                    Exit Sub
                End If
            End If

        End If

        '印刷処理
        Pen.Width = 0.1
        ' At this point PEN's width has just been set to 0.1, and the title font is built at 12
        ' points and disposed as soon as the title is drawn.
        fontSize = 12
        Dim fnt12 As Font = New Font(InsatuFont, fontSize, FontStyle.Regular)

        W = "耐　力　壁　線"
        sSize = g.MeasureString(W, fnt12, 5000, sf) '文字列描画サイズの計算
        ' The title is centered in the 180-unit table width. For example, a measured width of 40
        ' gives X = PLeft + 70.
        X = PLeft + (180 - sSize.Width) / 2 '左端座標
        Y = PTop + 2    '上端座標
        g.DrawString(W, fnt12, Brushes.Black, X, Y)
        fnt12.Dispose()

        fontSize = 9
        fnt9.Dispose()
        fnt9 = New Font(InsatuFont, fontSize, FontStyle.Regular)

        ' InjiWW1 records the top rule, where the outer vertical borders start. InjiWW2 below
        ' records the rule where the inner column lines start.
        InjiTop = PTop + 10
        InjiWW1 = InjiTop
        g.DrawLine(PEN, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Header rows are spaced 3.5 units apart. Each text is centered vertically on InjiTop by
        ' subtracting half its measured height.
        InjiTop = InjiTop + 3.5
        W = "２　階"
        sSize = g.MeasureString(W, fnt9, 3000, sf) '文字列描画サイズの計算
        X = PLeft + 10  '左端座標
        Y = InjiTop - sSize.Height / 2  '上端座標
        g.DrawString(W, fnt9, Brushes.Black, X, Y)

        InjiTop = InjiTop + 3.5
        InjiWW2 = InjiTop
        g.DrawLine(PEN, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "(1)"
        sSize = g.MeasureString(W, fnt9, 3000, sf) '文字列描画サイズの計算
        ' Column 0, from PLeft to PLeft+10, holds the row label. Its text is centered at PLeft+5.
        X = PLeft + 5 - sSize.Width / 2 '左端座標
        Y = InjiTop - sSize.Height / 2  '上端座標
        g.DrawString(W, fnt9, Brushes.Black, X, Y)

        For I = 0 To 9
            If I = 0 Then
                W = "(2)"
            End If
            If I = 1 Then
                W = "(3)"
            End If
            If I = 2 Then
                W = "(4)"
            End If
            If I = 3 Then
                W = "(5)"
            End If
            If I = 4 Then
                W = "(6)"
            End If
            If I = 5 Then
                W = "(7)"
            End If
            If I = 6 Then
                W = "(8)"
            End If
            If I = 7 Then
                W = "(9)"
            End If
            If I = 8 Then
                W = "(10)"
            End If
            If I = 9 Then
                W = "(11)"
            End If

            sSize = g.MeasureString(W, fnt9, 3000, sf) '文字列描画サイズの計算
            X = PLeft + 18.5 + I * 17 - sSize.Width / 2 '左端座標
            Y = InjiTop - sSize.Height / 2  '上端座標
            g.DrawString(W, fnt9, Brushes.Black, X, Y)
        Next I

        InjiTop = InjiTop + 3.5

        W = "方"
        sSize = g.MeasureString(W, fnt9, 3000, sf) '文字列描画サイズの計算
        X = PLeft + 5 - sSize.Width / 2 '左端座標
        Y = InjiTop - sSize.Height / 2  '上端座標
        g.DrawString(W, fnt9, Brushes.Black, X, Y)

        W = "向"
        sSize = g.MeasureString(W, fnt9, 3000, sf) '文字列描画サイズの計算
        X = PLeft + 5 - sSize.Width / 2 '左端座標
        Y = InjiTop + 3.5 - sSize.Height / 2  '上端座標
        g.DrawString(W, fnt9, Brushes.Black, X, Y)

        ' The two column-title rows and the unit row use an 8-point font to fit the 17-unit
        ' columns. The body font returns to 9 points afterwards.
        fontSize = 8
        fnt9.Dispose()
        fnt9 = New Font(InsatuFont, fontSize, FontStyle.Regular)

        For I = 0 To 9
            If I = 0 Then
                W = "通　　り"
            End If
            If I = 1 Then
                W = "耐 力 壁"
            End If
            If I = 2 Then
                W = "準耐力壁"
            End If
            If I = 3 Then
                W = "存在壁量"
            End If
            If I = 4 Then
                W = "奥行長さ"
            End If
            If I = 5 Then
                W = "(6)x0.6"
            End If
            If I = 6 Then
                W = "判定　１"
            End If
            If I = 7 Then
                W = "補正壁量"
            End If
            If I = 8 Then
                W = "判定　２"
            End If
            If I = 9 Then
                W = "耐 力 壁"
            End If

            sSize = g.MeasureString(W, fnt9, 3000, sf) '文字列描画サイズの計算
            X = PLeft + 18.5 + I * 17 - sSize.Width / 2 '左端座標
            Y = InjiTop - sSize.Height / 2  '上端座標
            g.DrawString(W, fnt9, Brushes.Black, X, Y)
        Next I

        InjiTop = InjiTop + 3.5

        For I = 0 To 9
            If I = 0 Then
                W = "耐力壁線"
            End If
            If I = 1 Then
                W = "壁　　量"
            End If
            If I = 2 Then
                W = "壁　　量"
            End If
            If I = 3 Then
                W = ""
            End If
            If I = 4 Then
                W = ""
            End If
            If I = 5 Then
                W = ""
            End If
            If I = 6 Then
                W = "単独壁量"
            End If
            If I = 7 Then
                W = "他の通り"
            End If
            If I = 8 Then
                W = "(8)(9)の"
            End If
            If I = 9 Then
                W = "線間長さ"
            End If

            sSize = g.MeasureString(W, fnt9, 3000, sf) '文字列描画サイズの計算
            X = PLeft + 18.5 + I * 17 - sSize.Width / 2 '左端座標
            Y = InjiTop - sSize.Height / 2  '上端座標
            g.DrawString(W, fnt9, Brushes.Black, X, Y)
        Next I

        InjiTop = InjiTop + 3.5

        ' The third header row marks in-text footnotes with trailing asterisks.
        For I = 0 To 9
            If I = 0 Then
                W = "は◆****"
            End If
            If I = 1 Then
                W = "(cm)"
            End If
            If I = 2 Then
                W = "(cm)"
            End If
            If I = 3 Then
                W = "(cm)"
            End If
            If I = 4 Then
                W = "(cm)"
            End If
            If I = 5 Then
                W = "(cm)"
            End If
            If I = 6 Then
                W = "による**"
            End If
            If I = 7 Then
                W = "と合算**"
            End If
            If I = 8 Then
                W = "総合判定"
            End If
            If I = 9 Then
                W = "(m)"
            End If

            ' The width is measured before the asterisks are cut off, so X places the text as if
            ' the full string were printed. For "は◆****", only "は◆" is drawn, starting at the left
            ' edge of the full-width position.
            sSize = g.MeasureString(W, fnt9, 3000, sf) '文字列描画サイズの計算
            X = PLeft + 18.5 + I * 17 - sSize.Width / 2 '左端座標
            Y = InjiTop - sSize.Height / 2  '上端座標
            ' Text is cut at the first "*". Strings without one, such as "(cm)", are drawn
            ' unchanged.
            If InStr(W, "*") > 0 Then
                W = Strings.Left(W, InStr(W, "*") - 1)
            End If
            g.DrawString(W, fnt9, Brushes.Black, X, Y)
        Next I

        fontSize = 9
        fnt9.Dispose()
        fnt9 = New Font(InsatuFont, fontSize, FontStyle.Regular)

        ' This rule closes the header block. The direction label and the first body row are
        ' centered 3 units below it.
        InjiTop = InjiTop + 3.5
        g.DrawLine(PEN, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        W = "Ｘ"
        sSize = g.MeasureString(W, fnt9, 3000, sf) '文字列描画サイズの計算
        X = PLeft + 5 - sSize.Width / 2 '左端座標
        Y = InjiTop - sSize.Height / 2  '上端座標
        g.DrawString(W, fnt9, Brushes.Black, X, Y)

        ' ListBox1 serves as a scratch set of distinct column-1 values. Each value is stored as
        ' value*10+500000, so 12.3 becomes 500123, and Contains skips duplicates. Its order is the
        ' control's item order.
        ListBox1.Items.Clear()
        For I = 0 To KabeSenCount2X - 1
            If Not ListBox1.Items.Contains(TairyokuKabeSen2X(I, 1) * 10 + 500000) Then ListBox1.Items.Add(TairyokuKabeSen2X(I, 1) * 10 + 500000)
        Next I
        J = 0
        ' The X-direction groups are walked from the last list item back to the first. The Y
        ' section below walks them forward.
        For I = ListBox1.Items.Count - 1 To 0 Step -1
            For K = 0 To KabeSenCount2X - 1
                ' Each key is turned back into a coordinate with (key-500000)/10, and every row
                ' with that column-1 value is printed. Rows sharing a value print at the same
                ' vertical position J, because J advances once per key, not once per row.
                If TairyokuKabeSen2X(K, 1) = (Val(ListBox1.Items(I).ToString) - 500000) / 10 Then

                    ' The axis label has four possible sources: the custom-name menu uses SinData
                    ' names, the default menu or YJikumei 0 adds a "Y" prefix, YJikumei 3 uses the
                    ' raw value, and any other setting asks JikumeiHenko.
                    If maincad.任意軸名ToolStripMenuItem.Checked Then
                        'SinData(4) = 1 図面: X1 求める
                        'SinData(4) = 2 図面: X2 求める
                        'SinData(4) = 3 図面: X3 求める
                        'SinData(4) = 4 図面: X4 求める
                        'SinData(4) = 5 図面: X5 求める
                        If Val(TairyokuKabeSen2X(K, 0)) > 0 Then

                            ' SinData is scanned from index 1, and the last matching row's name
                            ' wins. If no row matches, W stays empty.
                            W = ""
                            For ii = 1 To SinCount
                                If SinData(ii, 0) = 2 And SinData(ii, 9) = Val(TairyokuKabeSen2X(K, 0)) Then
                                    W = SinData(ii, 18)
                                End If
                            Next ii
                        Else
                            W = ""
                        End If
                    ElseIf maincad.デフォルトToolStripMenuItem.Checked Then
                        ' Rows in the X group are labelled with "Y" names. SinData is matched on
                        ' type 2 here and type 1 in the Y group.
                        W = "Y" & TairyokuKabeSen2X(K, 0)
                    ElseIf YJikumei = 0 Then
                        W = "Y" & TairyokuKabeSen2X(K, 0)
                    ElseIf YJikumei = 3 Then
                        W = TairyokuKabeSen2X(K, 0)
                    Else
                        ' JikumeiHenko reads JikumeiHoko and JikumeiSuji and returns the name in
                        ' JikuNameHen, so both fields must be set before the call.
                        JikumeiHoko = 2
                        JikumeiSuji = TairyokuKabeSen2X(K, 0)
                        Call JikumeiHenko()
                        W = JikuNameHen
                    End If

                    sSize = g.MeasureString(W, fnt9, 3000, sf) '文字列描画サイズの計算
                    X = PLeft + 11  '左端座標
                    ' Body rows are 6 units apart. J counts distinct keys, so the first key's row
                    ' is centered on InjiTop, the second on InjiTop+6, and so on.
                    Y = InjiTop + J * 6 - sSize.Height / 2  '上端座標
                    g.DrawString(W, fnt9, Brushes.Black, X, Y)

                    ' Column 9 values 1 and 2 also put a "◆" flag, right-aligned at PLeft+26, just
                    ' inside the first data column. This matches the header note "は◆".
                    If TairyokuKabeSen2X(K, 9) = 1 Or _
                        TairyokuKabeSen2X(K, 9) = 2 Then
                        W = "◆"
                        sSize = g.MeasureString(W, fnt9, 3000, sf) '文字列描画サイズの計算
                        X = PLeft + 26 - sSize.Width '左端座標
                        Y = InjiTop + J * 6 - sSize.Height / 2  '上端座標
                        g.DrawString(W, fnt9, Brushes.Black, X, Y)
                    End If

                    ' Columns 2 to 6 fill data columns 1 to 5. Each value is right-aligned 1 unit
                    ' inside its column's right edge, at 43+17ii.
                    For ii = 0 To 4
                        If ii = 0 Then
                            W = Format(TairyokuKabeSen2X(K, 2), "0.00")
                        End If
                        If ii = 1 Then
                            W = Format(TairyokuKabeSen2X(K, 3), "0.00")
                        End If
                        If ii = 2 Then
                            W = Format(TairyokuKabeSen2X(K, 4), "0.00")
                        End If
                        If ii = 3 Then
                            W = Format(TairyokuKabeSen2X(K, 5), "0.00")
                        End If
                        If ii = 4 Then
                            W = Format(TairyokuKabeSen2X(K, 6), "0.00")
                        End If
                        ' Left padding to ten characters is measured as part of the width, so the
                        ' digits still end at the right edge. For example, 123.456 becomes
                        ' "123.46" plus four leading spaces. A value longer than ten characters
                        ' gives Space a negative count, which raises an error.
                        W = Space(10 - Len(W)) & W
                        sSize = g.MeasureString(W, fnt9, 3000, sf) '文字列描画サイズの計算
                        X = PLeft + 43 + ii * 17 - sSize.Width  '左端座標
                        Y = InjiTop + J * 6 - sSize.Height / 2  '上端座標
                        g.DrawString(W, fnt9, Brushes.Black, X, Y)
                    Next ii

                    ' Only 1, 2 and 3 set a mark. Any other value prints nothing here.
                    W = ""
                    If TairyokuKabeSen2X(K, 7) = 1 Then
                        W = "◎"
                    End If
                    If TairyokuKabeSen2X(K, 7) = 2 Then
                        W = "○"
                    End If
                    If TairyokuKabeSen2X(K, 7) = 3 Then
                        W = "×"
                    End If
                    sSize = g.MeasureString(W, fnt9, 3000, sf) '文字列描画サイズの計算
                    ' The column-7 mark is centered in data column 6 at 120.5 (18.5+6×17).
                    X = PLeft + 120.5 - sSize.Width / 2 '左端座標
                    Y = InjiTop + J * 6 - sSize.Height / 2  '上端座標
                    g.DrawString(W, fnt9, Brushes.Black, X, Y)

                    ' Zero in column 8 prints nothing. Any other value is formatted and
                    ' right-aligned at 145, inside data column 7.
                    If TairyokuKabeSen2X(K, 8) = 0 Then
                        W = ""
                    Else
                        W = Format(TairyokuKabeSen2X(K, 8), "0.00")
                    End If
                    W = Space(10 - Len(W)) & W
                    sSize = g.MeasureString(W, fnt9, 3000, sf) '文字列描画サイズの計算
                    X = PLeft + 145 - sSize.Width   '左端座標
                    Y = InjiTop + J * 6 - sSize.Height / 2  '上端座標
                    g.DrawString(W, fnt9, Brushes.Black, X, Y)

                    ' As with column 7, a value outside 1 to 3 prints nothing.
                    W = ""
                    If TairyokuKabeSen2X(K, 9) = 1 Then
                        W = "◎"
                    End If
                    If TairyokuKabeSen2X(K, 9) = 2 Then
                        W = "○"
                    End If
                    If TairyokuKabeSen2X(K, 9) = 3 Then
                        W = "×"
                    End If
                    sSize = g.MeasureString(W, fnt9, 3000, sf) '文字列描画サイズの計算
                    ' The column-9 mark is centered in data column 8 at 154.5.
                    X = PLeft + 154.5 - sSize.Width / 2 '左端座標
                    Y = InjiTop + J * 6 - sSize.Height / 2  '上端座標
                    g.DrawString(W, fnt9, Brushes.Black, X, Y)

                    If TairyokuKabeSen2X(K, 10) = 0 Then
                        W = ""
                    Else
                        W = Format(TairyokuKabeSen2X(K, 10), "0.00")
                    End If
                    sSize = g.MeasureString(W, fnt9, 3000, sf) '文字列描画サイズの計算
                    ' Column 10 is left-aligned at 164, just inside the last data column. The
                    ' OK/NG verdict below it is right-aligned at 179 in the same column.
                    X = PLeft + 164 '左端座標
                    Y = InjiTop + J * 6 - sSize.Height / 2  '上端座標
                    g.DrawString(W, fnt9, Brushes.Black, X, Y)

                    ' The verdict uses a limit of 8: 8.00 gives "OK", 8.01 gives "NG", and 0 gives
                    ' a blank cell, the same as the value cell.
                    If TairyokuKabeSen2X(K, 10) = 0 Then
                        W = ""
                    Else
                        If TairyokuKabeSen2X(K, 10) <= 8 Then
                            W = "OK"
                        Else
                            W = "NG"
                        End If
                    End If
                    sSize = g.MeasureString(W, fnt9, 3000, sf) '文字列描画サイズの計算
                    X = PLeft + 179 - sSize.Width
                    Y = InjiTop + J * 6 - sSize.Height / 2  '上端座標
                    g.DrawString(W, fnt9, Brushes.Black, X, Y)

                End If
            Next K
            ' J advances once per distinct key, whether or not any row matched, so each group
            ' takes one 6-unit slot.
            J = J + 1

        Next I

        ' Separator rules sit 3 units above each row slot after the first and span from the label
        ' column to PLeft+163. Their count follows the row count, not the distinct-key count. For
        ' 4 rows, rules are drawn at InjiTop+3, +9 and +15, and InjiTop moves to 3+18 below the
        ' first row center.
        If KabeSenCount2X - 1 >= 0 Then
            For I = 1 To KabeSenCount2X - 1
                '罫線を描く
                '水平線を描く。X1,Y1,X2,Y2
                g.DrawLine(PEN, PLeft + 10, InjiTop + I * 6 - 3, PLeft + 163, InjiTop + I * 6 - 3)
            Next I
            InjiTop = InjiTop + 3 + (KabeSenCount2X - 1) * 6
        Else
            ' With no rows, the section still takes 3 units, so the Y label and the closing rule
            ' do not overlap the header.
            InjiTop = InjiTop + 3
        End If

        '罫線を描く
        g.DrawLine(PEN, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        ' The Y-direction section uses the X section's layout, with roles swapped: rows come from
        ' TairyokuKabeSen2Y and are labelled with "X" names.
        W = "Ｙ"
        sSize = g.MeasureString(W, fnt9, 3000, sf) '文字列描画サイズの計算
        X = PLeft + 5 - sSize.Width / 2 '左端座標
        Y = InjiTop - sSize.Height / 2  '上端座標
        g.DrawString(W, fnt9, Brushes.Black, X, Y)

        ' ListBox1 must be cleared again, because it still holds the X keys and stale keys would
        ' add empty row slots.
        ListBox1.Items.Clear()
        For I = 0 To KabeSenCount2Y - 1
            If Not ListBox1.Items.Contains(TairyokuKabeSen2Y(I, 1) * 10 + 500000) Then ListBox1.Items.Add(TairyokuKabeSen2Y(I, 1) * 10 + 500000)
        Next I

        J = 0
        ' Unlike the X section, groups are printed in forward list order.
        For I = 0 To ListBox1.Items.Count - 1
            For K = 0 To KabeSenCount2Y - 1
                If TairyokuKabeSen2Y(K, 1) = (Val(ListBox1.Items(I).ToString) - 500000) / 10 Then

                    ' The same four label sources apply, driven by XJikumei. The SinData match
                    ' uses type 1.
                    If maincad.任意軸名ToolStripMenuItem.Checked Then
                        'SinData(4) = 1 図面: X1 求める
                        'SinData(4) = 2 図面: X2 求める
                        'SinData(4) = 3 図面: X3 求める
                        'SinData(4) = 4 図面: X4 求める
                        'SinData(4) = 5 図面: X5 求める
                        If Val(TairyokuKabeSen2Y(K, 0)) > 0 Then

                            W = ""
                            For ii = 1 To SinCount
                                If SinData(ii, 0) = 1 And SinData(ii, 9) = Val(TairyokuKabeSen2Y(K, 0)) Then
                                    W = SinData(ii, 18)
                                End If
                            Next ii
                        Else
                            W = ""
                        End If
                    ElseIf maincad.デフォルトToolStripMenuItem.Checked Then
                        W = "X" & TairyokuKabeSen2Y(K, 0)
                    ElseIf XJikumei = 0 Then
                        W = "X" & TairyokuKabeSen2Y(K, 0)
                    ElseIf XJikumei = 3 Then
                        W = TairyokuKabeSen2Y(K, 0)
                    Else
                        ' JikumeiHoko 1 selects this direction's naming in JikumeiHenko.
                        JikumeiHoko = 1
                        JikumeiSuji = TairyokuKabeSen2Y(K, 0)
                        Call JikumeiHenko()
                        W = JikuNameHen
                    End If

                    sSize = g.MeasureString(W, fnt9, 3000, sf) '文字列描画サイズの計算
                    X = PLeft + 11  '左端座標
                    Y = InjiTop + J * 6 - sSize.Height / 2  '上端座標
                    g.DrawString(W, fnt9, Brushes.Black, X, Y)

                    If TairyokuKabeSen2Y(K, 9) = 1 Or _
                        TairyokuKabeSen2Y(K, 9) = 2 Then
                        W = "◆"
                        sSize = g.MeasureString(W, fnt9, 3000, sf) '文字列描画サイズの計算
                        X = PLeft + 26 - sSize.Width '左端座標
                        Y = InjiTop + J * 6 - sSize.Height / 2  '上端座標
                        g.DrawString(W, fnt9, Brushes.Black, X, Y)
                    End If

                    For ii = 0 To 4
                        If ii = 0 Then
                            W = Format(TairyokuKabeSen2Y(K, 2), "0.00")
                        End If
                        If ii = 1 Then
                            W = Format(TairyokuKabeSen2Y(K, 3), "0.00")
                        End If
                        If ii = 2 Then
                            W = Format(TairyokuKabeSen2Y(K, 4), "0.00")
                        End If
                        If ii = 3 Then
                            W = Format(TairyokuKabeSen2Y(K, 5), "0.00")
                        End If
                        If ii = 4 Then
                            W = Format(TairyokuKabeSen2Y(K, 6), "0.00")
                        End If
                        W = Space(10 - Len(W)) & W
                        sSize = g.MeasureString(W, fnt9, 3000, sf) '文字列描画サイズの計算
                        X = PLeft + 43 + ii * 17 - sSize.Width  '左端座標
                        Y = InjiTop + J * 6 - sSize.Height / 2  '上端座標
                        g.DrawString(W, fnt9, Brushes.Black, X, Y)
                    Next ii

                    W = ""
                    If TairyokuKabeSen2Y(K, 7) = 1 Then
                        W = "◎"
                    End If
                    If TairyokuKabeSen2Y(K, 7) = 2 Then
                        W = "○"
                    End If
                    If TairyokuKabeSen2Y(K, 7) = 3 Then
                        W = "×"
                    End If
                    sSize = g.MeasureString(W, fnt9, 3000, sf) '文字列描画サイズの計算
                    X = PLeft + 120.5 - sSize.Width / 2 '左端座標
                    Y = InjiTop + J * 6 - sSize.Height / 2  '上端座標
                    g.DrawString(W, fnt9, Brushes.Black, X, Y)

                    If TairyokuKabeSen2Y(K, 8) = 0 Then
                        W = ""
                    Else
                        W = Format(TairyokuKabeSen2Y(K, 8), "0.00")
                    End If
                    W = Space(10 - Len(W)) & W
                    sSize = g.MeasureString(W, fnt9, 3000, sf) '文字列描画サイズの計算
                    X = PLeft + 145 - sSize.Width   '左端座標
                    Y = InjiTop + J * 6 - sSize.Height / 2  '上端座標
                    g.DrawString(W, fnt9, Brushes.Black, X, Y)


                    W = ""
                    If TairyokuKabeSen2Y(K, 9) = 1 Then
                        W = "◎"
                    End If
                    If TairyokuKabeSen2Y(K, 9) = 2 Then
                        W = "○"
                    End If
                    If TairyokuKabeSen2Y(K, 9) = 3 Then
                        W = "×"
                    End If
                    sSize = g.MeasureString(W, fnt9, 3000, sf) '文字列描画サイズの計算
                    X = PLeft + 154.5 - sSize.Width / 2 '左端座標
                    Y = InjiTop + J * 6 - sSize.Height / 2  '上端座標
                    g.DrawString(W, fnt9, Brushes.Black, X, Y)

                    If TairyokuKabeSen2Y(K, 10) = 0 Then
                        W = ""
                    Else
                        W = Format(TairyokuKabeSen2Y(K, 10), "0.00")
                    End If
                    sSize = g.MeasureString(W, fnt9, 3000, sf) '文字列描画サイズの計算
                    X = PLeft + 164 '左端座標
                    Y = InjiTop + J * 6 - sSize.Height / 2  '上端座標
                    g.DrawString(W, fnt9, Brushes.Black, X, Y)

                    If TairyokuKabeSen2Y(K, 10) = 0 Then
                        W = ""
                    Else
                        If TairyokuKabeSen2Y(K, 10) <= 8 Then
                            W = "OK"
                        Else
                            W = "NG"
                        End If
                    End If
                    sSize = g.MeasureString(W, fnt9, 3000, sf) '文字列描画サイズの計算
                    X = PLeft + 179 - sSize.Width
                    Y = InjiTop + J * 6 - sSize.Height / 2  '上端座標
                    g.DrawString(W, fnt9, Brushes.Black, X, Y)

                End If
            Next K
            J = J + 1
        Next I

        ' Y-section separators and the cursor advance follow the same rule as in the X section,
        ' using KabeSenCount2Y.
        If KabeSenCount2Y - 1 >= 0 Then
            For I = 1 To KabeSenCount2Y - 1
                '罫線を描く
                '水平線を描く。X1,Y1,X2,Y2
                g.DrawLine(PEN, PLeft + 10, InjiTop + I * 6 - 3, PLeft + 163, InjiTop + I * 6 - 3)
            Next I
            InjiTop = InjiTop + 3 + (KabeSenCount2Y - 1) * 6
        Else
            InjiTop = InjiTop + 3
        End If

        '罫線を描く
        g.DrawLine(PEN, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Vertical borders are drawn last, because only now does InjiTop hold the table bottom.
        ' The outer edges run from InjiWW1, and the inner lines start at InjiWW2 so the title row
        ' stays undivided.
        g.DrawLine(PEN, PLeft, InjiWW1, PLeft, InjiTop)

        g.DrawLine(PEN, PLeft + 10, InjiWW2, PLeft + 10, InjiTop)

        ' Nine inner lines at 27+17I (27 to 163) separate the ten data columns. The line at
        ' PLeft+10 above separates the label column.
        For I = 0 To 8
            g.DrawLine(PEN, PLeft + 27 + I * 17, InjiWW2, PLeft + 27 + I * 17, InjiTop)
        Next I

        g.DrawLine(PEN, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        ' The pen, brush and current body font are released here on the normal path. The error
        ' handler releases them on the error path.
        PEN.Dispose()
        Sbrush.Dispose()
        fnt9.Dispose()

        ' A final license check runs after drawing. Finding the first helper executable that
        ' exists, with its process running, leaves the form open. Otherwise the form is closed,
        ' unless the registry route passes.
        If PTypeChk <> 1 Then
            ' Only the first helper executable found by this ElseIf chain is considered. If it
            ' exists but its process is not running, the later helpers are not tried and the form
            ' is closed.
            If (Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "") Then
                'ProPlus
                Dim inputList() As Process = Process.GetProcesses()
                For Each p In inputList
                    If p.ProcessName = "Ka5HspCk2" Then
                        'Form表示中で、
                        '同時に共用していは印刷処理可能
                        Exit Sub
                    End If
                Next

            ElseIf (Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "") Then
                'Dir関数で使用するファイルが存在する場合
                'ProPlus用
                Dim inputPasswordProcessList() As Process = Process.GetProcesses()
                For Each p In inputPasswordProcessList
                    If p.ProcessName = "Ka5HspCk3" Then
                        'Form表示中で、
                        'Pro用アクセス
                        Exit Sub
                    End If
                Next
            ElseIf (Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "") Then

                'Dir関数で使用するファイルが存在する場合

                'Pro用
                Dim inputPasswordProcessList() As Process = Process.GetProcesses()
                For Each p In inputPasswordProcessList
                    If p.ProcessName = "Ka5HspCk1" Then
                        'Form表示中で、
                        'Pro用アクセス
                        Exit Sub
                    End If
                Next
            Else
                ' On the registry route, the decoded value must start with one of two
                ' five-character prefixes and end with one of three three-character suffixes. Both
                ' tests must pass to leave the form open.
                W = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If W <> "" Then

                    Dim bytLockData() As Byte
                    bytLockData = System.Convert.FromBase64String(W)
                    W = System.Text.Encoding.UTF8.GetString(bytLockData)

                    If Strings.Left(W, 5) = abcKbPw Or Strings.Left(W, 5) = RbcKbPw Then
                        If Strings.Right(W, 3) = abdKbPw Or Strings.Right(W, 3) = RbdKbPw Or _
                            Strings.Right(W, 3) = abeKbPw Then
                            '印刷可能
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' Reached when no check passed, including when the registry value was empty.
            Me.Close()
        End If

        ' This stops the success path from falling into the error handler.
        Exit Sub

ErrSyori:

        ' The handler stamps a 72-point bold "Print Error" in silver, centered at x 105 and 140
        ' units below PTop. That x does not use PLeft, unlike the table.
        fontSize = 72
        Dim fnt9ERR As Font = New Font("ＭＳ ゴシック", fontSize, FontStyle.Bold)
        W = "Print Error"
        sSize = g.MeasureString(W, fnt9ERR, 5000, sf) '文字列描画サイズの計算
        X = 105 - sSize.Width / 2 '左端座標
        Y = PTop + 140 - sSize.Height / 2 '上端座標
        g.DrawString(W, fnt9ERR, Brushes.Silver, X, Y)
        fnt9ERR.Dispose()
        PEN.Dispose()
        Sbrush.Dispose()
        fnt9.Dispose()

    End Sub

End Class
