' Draws the fixed parts of one printed page in millimetres: a version and date line, the project
' name, optional qualification and name lines, a large silver trial watermark when the licence
' state does not qualify, and a page number. The licence state is kept in the shared PTypeChk
' field. It is derived here in one of two ways: from a work file plus a check for a running
' process, or from stored user settings that are handed to PasswordCHK21, PasswordCHK22 or
' PasswordCHK23. PLeft and PTop are computed first because every later coordinate is an offset
' from them. PrintMaisu, Siyoban5 and the PrintkakuninChk fields are class state that this method
' writes for later pages and other print code.
Imports Microsoft.Win32
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes the page Graphics g and switches it to millimetre units, so every X and Y value below
    ''' is a position on the page in millimetres.
    ''' </summary>
    Private Sub ヘッダー04作図(ByVal g As System.Drawing.Graphics)

        ' First line of the work file, compared against the three mode labels below to choose
        ' which helper process to look for.
        Dim W0 As String
        ' Third line of the work file, converted to a Date and compared with Datechk by calendar
        ' day.
        Dim ss As Date
        Dim MyFont As System.Drawing.Font
        Dim SizeReal As Single
        ' Top-left drawing point of each centred watermark line and of the page number, in
        ' millimetres.
        Dim X0, Y0 As Single

        ' Pen and brush are black, built through an OLE colour conversion of RGB(0, 0, 0).
        Dim MyPen As New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim sb As New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))

        SizeReal = 9
        MyFont = New Font(InsatuFont, SizeReal, FontStyle.Regular)

        '＊印刷確認表示番号の初期化
        PrintkakuninChk1 = 0
        ' All ten check numbers are zeroed, so a page that gets no watermark leaves them at 0.
        ' Only the watermark branches below set them to fixed non-zero values, and Siyoban5
        ' likewise stays empty unless watermark text is drawn.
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

        'ページ設定作業
        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter
        '改頁マニュアル調整
        'PrOffsetYはプログラムで自動指定する。
        '指定値は改頁位置で決定できるが用紙上端隅10mmの始点を0とする。
        If PrOffsetX <= 5 Then
            ' Small printer offsets shift the left margin. PrOffsetX = 3 gives PLeft = 17, and 5
            ' gives 15, which matches the fixed 15 used for any offset above 5.
            PLeft = 20 - PrOffsetX    '改ページ位置で決定できないメートル位置
        Else
            PLeft = 15
        End If
        If PrOffsetY <= 5 Then
            ' Same scheme vertically: PrOffsetY = 2 gives PTop = 13, while any offset above 5
            ' gives 10, the same value as an offset of exactly 5.
            PTop = 15 - PrOffsetY   '改ページ位置で決定できないメートル位置
        Else
            PTop = 10
        End If
        If Check頁印刷中央下.Checked = True Then
            ' Centred page numbering moves the whole header 4 mm to the left, e.g. PLeft 17
            ' becomes 13. The page-number X further down is also based on this shifted PLeft.
            PLeft = PLeft - 4
        End If

        ' Val returns 0 when DATEprint has no leading number, e.g. when it is empty, so only the
        ' version label is printed. Otherwise the date text is put in front, separated by two
        ' spaces.
        If Val(DATEprint) = 0 Then
            W = "/壁Check５ " & VERSION & "/"
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If

        SizeReal = 8 '該当する文字のポイントを設定する
        MyFont.Dispose()
        ' The old font is disposed before the 8-point one replaces it, so its GDI handle is
        ' released.
        MyFont = New Font(InsatuFont, SizeReal, FontStyle.Regular)

        ' Exact equality with 1.4 selects the layout. At 1.4 the header lines sit at PTop−5, −2,
        ' +1 and +4; otherwise they are 5 mm higher at −10, −7, −4 and −1. In both cases the lines
        ' are 3 mm apart.
        If HeimenBairitu = 1.4 Then
            g.DrawString(W, MyFont, Brushes.Black, CSng(PLeft), CSng(PTop - 5))
        Else
            g.DrawString(W, MyFont, Brushes.Black, CSng(PLeft), CSng(PTop - 10))
        End If

        '物件名
        W = Komoku(0)
        If HeimenBairitu = 1.4 Then
            g.DrawString(W, MyFont, Brushes.Black, CSng(PLeft), CSng(PTop - 2))
        Else
            g.DrawString(W, MyFont, Brushes.Black, CSng(PLeft), CSng(PTop - 7))
        End If


        ' Qualification and name lines print only when SikakuNamePrint is exactly 1. An empty
        ' Komoku(7) or Komoku(4) suppresses just its own line.
        If SikakuNamePrint = 1 Then

            '資格
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                If HeimenBairitu = 1.4 Then
                    g.DrawString(W, MyFont, Brushes.Black, CSng(PLeft), CSng(PTop + 1))
                Else
                    g.DrawString(W, MyFont, Brushes.Black, CSng(PLeft), CSng(PTop - 4))
                End If

            End If
            '氏名
            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)


                ' The name takes the fourth header line when a qualification was printed and moves
                ' up to the third line otherwise, so no blank gap is left. For example, at scale
                ' 1.4 with no qualification it is drawn at PTop+1 instead of PTop+4.
                If Komoku(7) <> "" Then
                    If HeimenBairitu = 1.4 Then
                        g.DrawString(W, MyFont, Brushes.Black, CSng(PLeft), CSng(PTop + 4))
                    Else
                        g.DrawString(W, MyFont, Brushes.Black, CSng(PLeft), CSng(PTop - 1))
                    End If
                Else
                    If HeimenBairitu = 1.4 Then
                        g.DrawString(W, MyFont, Brushes.Black, CSng(PLeft), CSng(PTop + 1))
                    Else
                        g.DrawString(W, MyFont, Brushes.Black, CSng(PLeft), CSng(PTop - 4))
                    End If

                End If
            End If

        End If '名前印刷指令

        ' A PTypeChk of 1 skips this first verification. Because 1 is not among the accepted codes
        ' tested below, such a page goes on to a watermark branch.
        If PTypeChk <> 1 Then
            ' Dir returns an empty string when a file is absent, so the work-file route is taken
            ' if any one of the three helper executables is in the startup folder. Otherwise the
            ' stored-settings route in the Else part is used.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then

                If Dir(TempPath & "ka5work.DAT") = "" Then
                    ' Without the work file the state falls to 1, the value this method treats as
                    ' not accepted.
                    PTypeChk = 1                              'テュブルへいとはない
                Else
                    ' The work file is read as three lines: the mode label into W0, a value kept
                    ' in USBID, and a date into ss. A file with fewer lines, or a third line that
                    ' cannot convert to a Date, raises an error here.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    W0 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ss = LineInput(fileNO)
                    FileClose(fileNO)
                    ' Each mode label is paired with one helper process name and one result code.
                    ' A label that matches none of the three leaves PTypeChk at 1.
                    If W0 = "一般壁量計算" Then
                        '一般壁量計算は　Ka5HspCk1を求める
                        'ka5work.datの２行目に記録する　220304
                        Dim p As Process
                        ' Scans all running processes for the helper that matches the label, and
                        ' the first match decides. The GoTo jumps past the fallback assignment, so
                        ' a matching process never ends with PTypeChk reset to 1 by this block.
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk1" Then

                                ' A day difference below 1 in magnitude means ss falls on the same
                                ' calendar day as Datechk. A date one day apart yields 1 and takes
                                ' the Close path instead.
                                If Math.Abs(DateDiff("d", Datechk, ss)) < 1 Then
                                    PTypeChk = 2789100    '一般壁量用性能表示計算
                                Else
                                    ' Close asks the form to close, but this method keeps running
                                    ' to its end with PTypeChk unchanged from its value on entry.
                                    Me.Close()
                                End If
                                GoTo 101
                            End If

                        Next
                        ' Reached only when no process matched, so a helper that is not running
                        ' counts the same as having no work file.
                        PTypeChk = 1
101:
                    ElseIf W0 = "一般壁量計算Pro" Then
                        '一般壁量計算Pro は　Ka5HspCk3 を求める
                        'ka5work.datの２行目に記録する　220304
                        Dim p As Process
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, ss)) < 1 Then
                                    PTypeChk = 2789200    '一般壁量用性能表示計算Pro
                                Else
                                    Me.Close()
                                End If
                                GoTo 102
                            End If
                        Next
                        PTypeChk = 1
102:
                    ElseIf W0 = "性能表示計算" Then
                        '性能表示計算は　Ka5HspCk2 を求める
                        'ka5work.datの２行目に記録する　220304
                        Dim p As Process
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk2" Then

                                If Math.Abs(DateDiff("d", Datechk, ss)) < 1 Then
                                    PTypeChk = 3780268   '230210　小数点追加で頭につける
                                Else
                                    Me.Close()
                                End If
                                GoTo 103
                            End If
                        Next
                        PTypeChk = 1
103:
                    Else
                        PTypeChk = 1
                    End If
                End If
            Else
                '******************************************************
                'パスワードを読み込む
                '******************************************************
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                ' An empty stored value requests the form to close, and execution continues.
                ' FromBase64String of an empty string yields no bytes, so PASSWORD1 stays empty,
                ' the check call below is skipped and PTypeChk ends as 1.
                If PASSWORD1 = "" Then
                    Me.Close() 'イレギュラー起動はエンド
                End If


                ' The stored value is decoded from Base64 and the bytes are read back as UTF-8
                ' text. Text that is not valid Base64 raises a FormatException here.
                Dim Base64 As Byte() = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(Base64)


                'キイ作成日　登録時間　設定しキイ値に含む　ユーザー毎
                Time_PASSWORD1(0) = ""
                'ファイル処理

                W = GetSetting("CyveVan", "Settei", "Ktsc01")

                ' Each of the four settings contributes its two middle characters, and only when
                ' it is exactly four characters long. For example "A12B" adds "12", while a
                ' missing or three-character value adds nothing and later parts shift left.
                If Len(W) = 4 Then Time_PASSWORD1(0) = Mid(W, 2, 2)
                '
                W = GetSetting("CyveVan", "Settei", "Ktsc02")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                '
                W = GetSetting("CyveVan", "Settei", "Ktsc03")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                '
                W = GetSetting("CyveVan", "Settei", "Ktsc04")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)


                'パソコン識別チェック　レジストリモード
                Time_PASSWORD1(3) = ""
                ' The subkey named by abhKbPw is opened read-only under HKEY_CURRENT_USER. A
                ' missing key returns Nothing and leaves Time_PASSWORD1(2) and Time_PASSWORD1(3)
                ' empty.
                Dim regkey As RegistryKey


                'レジストリの読み込み（HKEY_CURRENT_USER）
                regkey = Microsoft.Win32.Registry.CurrentUser
                'レジストリを読み取り用に開く
                regkey = regkey.OpenSubKey(abhKbPw)

                Time_PASSWORD1(2) = ""
                If regkey Is Nothing Then
                Else
                    '値の読み取り
                    W = regkey.GetValue("ProNo01")
                    ' The same four-character rule builds Time_PASSWORD1(3) from ProNo01 to
                    ' ProNo04.
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                    W = regkey.GetValue("ProNo02")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = regkey.GetValue("ProNo03")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = regkey.GetValue("ProNo04")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    ' ProNo08, ProNo09 and ProNo10 are joined with hyphens. A missing value
                    ' concatenates as empty text, so three missing values produce "--".
                    Time_PASSWORD1(2) = regkey.GetValue("ProNo08")
                    W = (regkey.GetValue("ProNo09"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = regkey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If

                ' PTypeChk is reset to 1 before PasswordCHK21 runs, so unless that call changes it
                ' the test below takes a watermark branch.
                PTypeChk = 1
                '******************************************************
                'パスワードの計算照合
                '******************************************************
                If PASSWORD1 <> "" Then

                    Call PasswordCHK21()


                End If
            End If
        End If

        ' This second stage depends on the scale. At exactly 1.4, an accepted code is re-verified
        ' through PasswordCHK22 and a code that is not accepted gets the wide doubled watermark.
        ' At any other scale, re-verification uses PasswordCHK23 and the watermark is the single
        ' word.
        If HeimenBairitu = 1.4 Then
            ' Accepted codes are two values on their own, or four further values only when
            ' TaiSinTokyu and TaiHuTokyu are both 1. Any other code, including 1, fails this test.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or
                ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And
                (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then

                '*************************************************
                '起動中プロジェクト確認
                '*************************************************
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then

                    ' Repeats the work-file and process logic of the first stage, so PTypeChk can
                    ' change again between the first and second stages.
                    If Dir(TempPath & "ka5work.DAT") = "" Then
                        PTypeChk = 1                              'テュブルへいとはない
                    Else
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        W0 = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        ss = LineInput(fileNO)
                        FileClose(fileNO)
                        If W0 = "一般壁量計算" Then
                            '一般壁量計算は　Ka5HspCk1を求める
                            'ka5work.datの２行目に記録する　220304
                            Dim p As Process
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk1" Then

                                    If Math.Abs(DateDiff("d", Datechk, ss)) < 1 Then
                                        PTypeChk = 2789100    '一般壁量用性能表示計算
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo 201
                                End If

                            Next
                            PTypeChk = 1
201:
                        ElseIf W0 = "一般壁量計算Pro" Then
                            '一般壁量計算Pro は　Ka5HspCk3 を求める
                            'ka5work.datの２行目に記録する　220304
                            Dim p As Process
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, ss)) < 1 Then
                                        PTypeChk = 2789200    '一般壁量用性能表示計算Pro
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo 202
                                End If
                            Next
                            PTypeChk = 1
202:
                        ElseIf W0 = "性能表示計算" Then
                            '性能表示計算は　Ka5HspCk2 を求める
                            'ka5work.datの２行目に記録する　220304
                            Dim p As Process
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk2" Then

                                    If Math.Abs(DateDiff("d", Datechk, ss)) < 1 Then
                                        PTypeChk = 3780268   '230210　小数点追加で頭につける
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo 203
                                End If
                            Next
                            PTypeChk = 1
203:
                        Else
                            PTypeChk = 1
                        End If
                    End If
                Else
                    '******************************************************
                    'パスワードを読み込む
                    '******************************************************
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    If PASSWORD1 = "" Then
                        Me.Close() 'イレギュラー起動はエンド
                    End If


                    Dim Base64 As Byte() = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(Base64)


                    'キイ作成日　登録時間　設定しキイ値に含む　ユーザー毎
                    Time_PASSWORD1(0) = ""
                    'ファイル処理

                    W = GetSetting("CyveVan", "Settei", "Ktsc01")

                    If Len(W) = 4 Then Time_PASSWORD1(0) = Mid(W, 2, 2)
                    '
                    W = GetSetting("CyveVan", "Settei", "Ktsc02")
                    If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    '
                    W = GetSetting("CyveVan", "Settei", "Ktsc03")
                    If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    '
                    W = GetSetting("CyveVan", "Settei", "Ktsc04")
                    If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)


                    'パソコン識別チェック　レジストリモード
                    Time_PASSWORD1(3) = ""
                    Dim regkey2 As RegistryKey


                    'レジストリの読み込み（HKEY_CURRENT_USER）
                    regkey2 = Microsoft.Win32.Registry.CurrentUser
                    'レジストリを読み取り用に開く
                    regkey2 = regkey2.OpenSubKey(abhKbPw)

                    Time_PASSWORD1(2) = ""
                    If regkey2 Is Nothing Then
                    Else
                        '値の読み取り
                        W = regkey2.GetValue("ProNo01")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                        W = regkey2.GetValue("ProNo02")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        W = regkey2.GetValue("ProNo03")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        W = regkey2.GetValue("ProNo04")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        Time_PASSWORD1(2) = regkey2.GetValue("ProNo08")
                        W = (regkey2.GetValue("ProNo09"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = regkey2.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If

                    ' As before, PTypeChk is reset to 1 before PasswordCHK22, so a check that sets
                    ' nothing leaves the value that is not accepted.
                    PTypeChk = 1
                    '******************************************************
                    'パスワードの計算照合
                    '******************************************************
                    If PASSWORD1 <> "" Then

                        Call PasswordCHK22()


                    End If
                End If

                ' The accepted-code test is evaluated again after re-verification. Only a failing
                ' result draws anything here; a passing one leaves the page without a watermark.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or
                    ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And
                    (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then

                Else
                    '****************************************
                    '定義外物件の処理
                    'デモ評価使用可
                    '****************************************
                    SizeReal = 72
                    MyFont.Dispose()
                    ' The watermark uses a 72-point bold font, replacing the 8-point header font.
                    ' It is disposed again before the page-number font is created.
                    MyFont = New Font("ＭＳ ゴシック", SizeReal, FontStyle.Bold)

                    W = "体験版"
                    ' MeasureString with a 5000-unit layout width gives the size of the text on
                    ' one line, so subtracting half that width from 105 centres each line on x =
                    ' 105 mm.
                    Dim sizeStr1 As SizeF = g.MeasureString(W, MyFont, 5000, New StringFormat())
                    X0 = 105 - sizeStr1.Width / 2
                    ' Five copies are drawn 50 mm apart, centred vertically at PTop+40, +90, +140,
                    ' +190 and +240. With PTop = 10 the centres fall at 50, 100, 150, 200 and 250
                    ' mm.
                    Y0 = PTop + 40 - sizeStr1.Height / 2
                    g.DrawString(W, MyFont, Brushes.Silver, X0, Y0)
                    X0 = 105 - sizeStr1.Width / 2
                    Y0 = PTop + 90 - sizeStr1.Height / 2
                    g.DrawString(W, MyFont, Brushes.Silver, X0, Y0)

                    ' Siyoban5 records the watermark text, so after this call it is non-empty only
                    ' for pages that were watermarked.
                    Siyoban5 = W
                    X0 = 105 - sizeStr1.Width / 2
                    Y0 = PTop + 140 - sizeStr1.Height / 2
                    g.DrawString(W, MyFont, Brushes.Silver, X0, Y0)

                    X0 = 105 - sizeStr1.Width / 2
                    Y0 = PTop + 190 - sizeStr1.Height / 2
                    g.DrawString(W, MyFont, Brushes.Silver, X0, Y0)

                    X0 = 105 - sizeStr1.Width / 2
                    Y0 = PTop + 240 - sizeStr1.Height / 2
                    g.DrawString(W, MyFont, Brushes.Silver, X0, Y0)

                    '＊印刷確認表示番号

                    PrintkakuninChk5 = 12
                    ' The ten check numbers get these fixed non-zero values, and the same set is
                    ' written in each of the four watermark branches of this method.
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
                SizeReal = 72
                MyFont.Dispose()
                MyFont = New Font("ＭＳ ゴシック", SizeReal, FontStyle.Bold)

                ' At scale 1.4 the watermark text holds the word twice with spaces between, and
                ' each line is centred on x = 205 mm instead of 105. The same 50 mm row spacing
                ' applies.
                W = "体験版　　　体験版"
                Dim sizeStr1 As SizeF = g.MeasureString(W, MyFont, 5000, New StringFormat())
                X0 = 205 - sizeStr1.Width / 2
                Y0 = PTop + 40 - sizeStr1.Height / 2
                g.DrawString(W, MyFont, Brushes.Silver, X0, Y0)
                X0 = 205 - sizeStr1.Width / 2
                Y0 = PTop + 90 - sizeStr1.Height / 2
                g.DrawString(W, MyFont, Brushes.Silver, X0, Y0)
                X0 = 205 - sizeStr1.Width / 2
                Y0 = PTop + 140 - sizeStr1.Height / 2
                g.DrawString(W, MyFont, Brushes.Silver, X0, Y0)
                X0 = 205 - sizeStr1.Width / 2
                Y0 = PTop + 190 - sizeStr1.Height / 2
                g.DrawString(W, MyFont, Brushes.Silver, X0, Y0)

                Siyoban5 = W
                X0 = 205 - sizeStr1.Width / 2
                Y0 = PTop + 240 - sizeStr1.Height / 2
                g.DrawString(W, MyFont, Brushes.Silver, X0, Y0)

                '＊印刷確認表示番号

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
        ElseIf PTypeChk = 3780268 Or PTypeChk = 1681963370 Or
                ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And
                (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
            '*************************************************
            '起動中プロジェクト確認
            '*************************************************
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then

                ' Copy of the work-file and process check for scales other than 1.4, taken only
                ' when PTypeChk was accepted on entry to this stage.
                If Dir(TempPath & "ka5work.DAT") = "" Then
                    PTypeChk = 1                              'テュブルへいとはない
                Else
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    W0 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ss = LineInput(fileNO)
                    FileClose(fileNO)
                    If W0 = "一般壁量計算" Then
                        '一般壁量計算は　Ka5HspCk1を求める
                        'ka5work.datの２行目に記録する　220304
                        Dim p As Process
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk1" Then

                                If Math.Abs(DateDiff("d", Datechk, ss)) < 1 Then
                                    PTypeChk = 2789100    '一般壁量用性能表示計算
                                Else
                                    Me.Close()
                                End If
                                GoTo 301
                            End If

                        Next
                        PTypeChk = 1
301:
                    ElseIf W0 = "一般壁量計算Pro" Then
                        '一般壁量計算Pro は　Ka5HspCk3 を求める
                        'ka5work.datの２行目に記録する　220304
                        Dim p As Process
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, ss)) < 1 Then
                                    PTypeChk = 2789200    '一般壁量用性能表示計算Pro
                                Else
                                    Me.Close()
                                End If
                                GoTo 302
                            End If
                        Next
                        PTypeChk = 1
302:
                    ElseIf W0 = "性能表示計算" Then
                        '性能表示計算は　Ka5HspCk2 を求める
                        'ka5work.datの２行目に記録する　220304
                        Dim p As Process
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk2" Then

                                If Math.Abs(DateDiff("d", Datechk, ss)) < 1 Then
                                    PTypeChk = 3780268   '230210　小数点追加で頭につける
                                Else
                                    Me.Close()
                                End If
                                GoTo 303
                            End If
                        Next
                        PTypeChk = 1
303:
                    Else
                        PTypeChk = 1
                    End If
                End If
            Else
                '******************************************************
                'パスワードを読み込む
                '******************************************************
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    Me.Close() 'イレギュラー起動はエンド
                End If


                Dim Base64 As Byte() = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(Base64)


                'キイ作成日　登録時間　設定しキイ値に含む　ユーザー毎
                Time_PASSWORD1(0) = ""
                'ファイル処理

                W = GetSetting("CyveVan", "Settei", "Ktsc01")

                If Len(W) = 4 Then Time_PASSWORD1(0) = Mid(W, 2, 2)
                '
                W = GetSetting("CyveVan", "Settei", "Ktsc02")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                '
                W = GetSetting("CyveVan", "Settei", "Ktsc03")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                '
                W = GetSetting("CyveVan", "Settei", "Ktsc04")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)


                'パソコン識別チェック　レジストリモード
                Time_PASSWORD1(3) = ""
                Dim regkey2 As RegistryKey


                'レジストリの読み込み（HKEY_CURRENT_USER）
                regkey2 = Microsoft.Win32.Registry.CurrentUser
                'レジストリを読み取り用に開く
                regkey2 = regkey2.OpenSubKey(abhKbPw)

                Time_PASSWORD1(2) = ""
                If regkey2 Is Nothing Then
                Else
                    '値の読み取り
                    W = regkey2.GetValue("ProNo01")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                    W = regkey2.GetValue("ProNo02")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = regkey2.GetValue("ProNo03")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = regkey2.GetValue("ProNo04")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    Time_PASSWORD1(2) = regkey2.GetValue("ProNo08")
                    W = (regkey2.GetValue("ProNo09"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = regkey2.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If

                PTypeChk = 1
                '******************************************************
                'パスワードの計算照合
                '******************************************************
                If PASSWORD1 <> "" Then

                    ' PasswordCHK23 serves scales other than 1.4, after PTypeChk has been reset to
                    ' 1.
                    Call PasswordCHK23()


                End If
            End If

            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or
                ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And
                (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then

            Else
                '****************************************
                '定義外物件の処理
                'デモ評価使用可
                '****************************************
                SizeReal = 72
                MyFont.Dispose()
                MyFont = New Font("ＭＳ ゴシック", SizeReal, FontStyle.Bold)

                W = "体験版"
                Dim sizeStr1 As SizeF = g.MeasureString(W, MyFont, 5000, New StringFormat())
                X0 = 105 - sizeStr1.Width / 2
                Y0 = PTop + 40 - sizeStr1.Height / 2
                g.DrawString(W, MyFont, Brushes.Silver, X0, Y0)

                Siyoban5 = W
                X0 = 105 - sizeStr1.Width / 2
                Y0 = PTop + 90 - sizeStr1.Height / 2
                g.DrawString(W, MyFont, Brushes.Silver, X0, Y0)
                X0 = 105 - sizeStr1.Width / 2
                Y0 = PTop + 140 - sizeStr1.Height / 2
                g.DrawString(W, MyFont, Brushes.Silver, X0, Y0)
                X0 = 105 - sizeStr1.Width / 2
                Y0 = PTop + 190 - sizeStr1.Height / 2
                g.DrawString(W, MyFont, Brushes.Silver, X0, Y0)
                X0 = 105 - sizeStr1.Width / 2
                Y0 = PTop + 240 - sizeStr1.Height / 2
                g.DrawString(W, MyFont, Brushes.Silver, X0, Y0)

                '＊印刷確認表示番号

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
            ' Reached when the scale is not 1.4 and PTypeChk was not an accepted code on entry to
            ' this stage, so the watermark is drawn without any re-verification.
            SizeReal = 72
            MyFont.Dispose()
            MyFont = New Font("ＭＳ ゴシック", SizeReal, FontStyle.Bold)

            W = "体験版"
            Dim sizeStr1 As SizeF = g.MeasureString(W, MyFont, 5000, New StringFormat())
            X0 = 105 - sizeStr1.Width / 2
            Y0 = PTop + 40 - sizeStr1.Height / 2
            g.DrawString(W, MyFont, Brushes.Silver, X0, Y0)
            X0 = 105 - sizeStr1.Width / 2
            Y0 = PTop + 90 - sizeStr1.Height / 2
            g.DrawString(W, MyFont, Brushes.Silver, X0, Y0)
            X0 = 105 - sizeStr1.Width / 2
            Y0 = PTop + 140 - sizeStr1.Height / 2
            g.DrawString(W, MyFont, Brushes.Silver, X0, Y0)

            Siyoban5 = W
            X0 = 105 - sizeStr1.Width / 2
            Y0 = PTop + 190 - sizeStr1.Height / 2
            g.DrawString(W, MyFont, Brushes.Silver, X0, Y0)
            X0 = 105 - sizeStr1.Width / 2
            Y0 = PTop + 240 - sizeStr1.Height / 2
            g.DrawString(W, MyFont, Brushes.Silver, X0, Y0)

            '＊印刷確認表示番号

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

        SizeReal = 10.5 '該当する文字のポイントを設定する
        MyFont.Dispose()
        ' The page number uses a 10.5-point regular font in the print font family.
        MyFont = New Font(InsatuFont, SizeReal, FontStyle.Regular)

        ' Page numbering runs only when the page-print box is ticked. Each branch picks the number
        ' to print, and PrintMaisu then moves one past the count it holds.
        If Checkページ印刷.Checked = True Then
            ' For print job 31 with the plan ticked, a recorded start page larger than the current
            ' count jumps ahead. For example, PrintMaisu = 3 and PageKiroku(1) = 7 prints "- 7"
            ' and leaves PrintMaisu at 8.
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu Then
                W = "- " & PageKiroku(1)
                PrintMaisu = PageKiroku(1)
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
                ' String concatenation binds more loosely than addition, so this prints
                ' PageKiroku(30) plus one. A stored 4 prints "- 5" and sets PrintMaisu to 5 before
                ' the increment to 6.
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
                ' Same result as the previous branch, so together the two branches apply to job 32
                ' whether or not the list box is ticked, as long as its plan box is.
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 33 And Check性能平面図.Checked = True And PageKiroku(9) > 0 And PageKiroku(9) > PrintMaisu Then
                ' Job 33 uses PageKiroku(9) with the same jump-ahead rule.
                W = "- " & PageKiroku(9)
                PrintMaisu = PageKiroku(9)
            ElseIf Check表紙.Checked = True Then
                ' A ticked cover page prints the running count unchanged and ignores any start
                ' number.
                W = "- " & PrintMaisu
            ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                ' A start number that is empty, non-numeric or not positive also prints the
                ' running count. Fix drops any fraction, so "2.9" counts as 2.
                W = "- " & PrintMaisu
            Else
                ' Otherwise the start number offsets the count: PrintMaisu = 2 with start number 5
                ' prints "- 6".
                W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
            End If
            PrintMaisu = PrintMaisu + 1
            ' Centred mode closes the number as "- 6 -" and draws it at the page foot with its
            ' bottom edge at PTop+275. It is centred on PLeft+90 at scale exactly 1, and on
            ' PLeft+180 otherwise.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                Dim sizeStr1 As SizeF = g.MeasureString(W, MyFont, 1000, New StringFormat())
                If HeimenBairitu = 1 Then
                    X0 = PLeft + 90 - sizeStr1.Width / 2
                Else
                    X0 = PLeft + 180 - sizeStr1.Width / 2
                End If
                Y0 = PTop + 275 - sizeStr1.Height
                g.DrawString(W, MyFont, Brushes.Black, X0, Y0)

            Else
                Dim sizeStr1 As SizeF = g.MeasureString(W, MyFont, 1000, New StringFormat())
                If HeimenBairitu = 1 Then
                    X0 = PLeft + 175 - (sizeStr1.Width)
                Else
                    X0 = PLeft + 385 - (sizeStr1.Width)
                End If
                Y0 = PTop - 10
                g.DrawString(W, MyFont, Brushes.Black, X0, Y0)


            End If
        End If
        ' The font, pen and brush created in this method are released here. The drawing calls
        ' above use the stock Black and Silver brushes, which are not disposed.
        MyFont.Dispose()
        MyPen.Dispose()
        sb.Dispose()
    End Sub
End Class
