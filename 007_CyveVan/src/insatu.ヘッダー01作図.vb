' Draws the fixed parts of one printed page onto a Graphics set to millimetre units. It works out
' the left and top margins from the printer offsets, then prints a version line, the Komoku(0)
' field and, if enabled, qualification and name lines. Next it sets the type code PTypeChk, either
' from a helper process and the work file ka5work.DAT or from stored registry values passed to a
' PasswordCHK routine. If the code and the TaiSinTokyu/TaiHuTokyu flags do not match the accepted
' combinations, it overlays five large silver copies of the watermark text W and sets ten
' print-confirmation fields. Last, unless page printing is off, it picks a page number from
' PageKiroku or the running counter PrintMaisu and draws it top right or bottom centre. PLeft,
' PTop, PTypeChk, PrintMaisu and Siyoban5 are class-level state, so each call depends on what
' earlier calls left in them.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '*******************************************************************************
    Private Sub ヘッダー01作図(ByVal g As System.Drawing.Graphics)
        '*******************************************************************************
        '枠外の印字
        Dim outPen As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim syovariSolidBrush As New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim HenkanFont1 As Single = 9
        ' Every later size change follows the same order: dispose the current font, then build a
        ' new one. That way only one Font from this method is alive at a time, and the last one is
        ' disposed on both exits.
        Dim OutFont As New Font(InsatuFont, HenkanFont1, FontStyle.Regular)
        Dim process As System.Diagnostics.Process
        Dim Memo2_X As Single
        Dim Memo2_Y As Single
        Dim Setei_X As Single
        Dim Setei_Y As Single
        Dim stringFormat As New StringFormat()
        Dim fontsize60 As SizeF

        ' All ten confirmation fields and Siyoban5 are reset on every call. After this method
        ' returns, they are non-zero or non-empty only if a watermark branch below ran for this
        ' page. When the GoTo to Skip_ページマーク is taken, they stay at these reset values.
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

        '印刷位置を設定する
        g.PageUnit = GraphicsUnit.Millimeter
        ' The margins are in millimetres because of the PageUnit set just above. Small printer
        ' offsets are subtracted from a 20 mm base; larger ones fall back to 15 mm. For example,
        ' PrOffsetX = 3 gives PLeft = 17, PrOffsetX = 5 or 9 gives 15, and a negative offset of -2
        ' gives 22.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        '印刷中心を補正する
        If PrOffsetY <= 5 Then
            ' The vertical margin uses the same rule with a 15 mm base and a 10 mm fallback. For
            ' example, PrOffsetY = 4 gives PTop = 11, and any value above 5 gives 10.
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        ' With the bottom-centre page number option, the left margin moves 4 mm left. Because this
        ' happens before any drawing, every header line and both page-number positions below move
        ' with it.
        If Check頁印刷中央下.Checked = True Then '2015 コマンド印刷 中央下
            PLeft = PLeft - 4
        End If

        '印刷する文字列
        If Val(DATEprint) = 0 Then
            W = "/壁Check５ " & VERSION & "/"
        Else
            '印刷する文字列
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If
        HenkanFont1 = 8
        OutFont.Dispose()
        OutFont = New Font(InsatuFont, HenkanFont1, FontStyle.Regular)
        Memo2_X = PLeft
        ' HeimenBairitu is compared exactly with 1.4. At that scale the header block starts 5 mm
        ' above PTop; at any other value it starts 10 mm above. The following lines step down 3 mm
        ' each. With PTop = 10 and scale 1.4 the lines fall at 5, 8, 11 and 14 mm; at other scales
        ' they fall at 0, 3, 6 and 9 mm.
        If HeimenBairitu = 1.4 Then
            Memo2_Y = PTop - 5
        Else
            Memo2_Y = PTop - 10
        End If
        g.DrawString(W, OutFont, Brushes.Black, Memo2_X, Memo2_Y)
        '指定した文字列、フォント、ブラシ、および位置を使用して、文字列を描画します.
        W = Komoku(0)
        Memo2_X = PLeft
        If HeimenBairitu = 1.4 Then
            Memo2_Y = PTop - 2
        Else
            Memo2_Y = PTop - 7
        End If
        g.DrawString(W, OutFont, Brushes.Black, Memo2_X, Memo2_Y)

        '資格と氏名
        If SikakuNamePrint = 1 Then
            ' Komoku(7) takes the third header line, but only when it is non-empty.
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                Memo2_X = PLeft
                If HeimenBairitu = 1.4 Then
                    Memo2_Y = PTop + 1
                Else
                    Memo2_Y = PTop - 4
                End If
                g.DrawString(W, OutFont, Brushes.Black, Memo2_X, Memo2_Y)
            End If
            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                ' The name moves down to the fourth line only when a qualification line was
                ' printed. Otherwise it takes the third line, so the header has no gap.
                If Komoku(7) <> "" Then
                    If HeimenBairitu = 1.4 Then
                        Memo2_Y = PTop + 4
                    Else
                        Memo2_Y = PTop - 1
                    End If
                Else
                    If HeimenBairitu = 1.4 Then
                        Memo2_Y = PTop + 1
                    Else
                        Memo2_Y = PTop - 4
                    End If
                End If
                Memo2_X = PLeft
                g.DrawString(W, OutFont, Brushes.Black, Memo2_X, Memo2_Y)
            End If
        End If

        ' The type check here is skipped when PTypeChk is already 1 on entry. In that case the
        ' watermark section below treats the page as not accepted and draws the watermark without
        ' checking again.
        If PTypeChk <> 1 Then
            ' If any of the three helper executables sits in the startup folder, the work-file and
            ' process path is used. If none of them does, the type code comes from the registry
            ' path in the Else branch.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or _
               Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or _
               Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                ' The work file is read as three lines: a product name, USBID and a date. The
                ' third line is converted to Date implicitly, so a line that is not a date raises
                ' an exception here. A missing work file sets PTypeChk to 1.
                If Dir$(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    Dim Masterfle3 As String
                    Masterfle3 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Dim Upddate3 As Date
                    Upddate3 = LineInput(fileNO)
                    FileClose(fileNO)
                    ' Each of the three recognised product names is matched to one helper process
                    ' name and one type code. Any other first line in the work file sets PTypeChk
                    ' to 1.
                    If Masterfle3 = "一般壁量計算" Then
                        For Each process In System.Diagnostics.Process.GetProcesses()
                            If process.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries. So a result
                                ' below 1 holds only when Datechk and the work file date fall on
                                ' the same calendar day, whatever the time of day.
                                If Math.Abs(DateDiff("d", Datechk, Upddate3)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Close()
                                End If
                                ' The jump leaves the loop at the first matching process and skips
                                ' the fall-through assignment of 1 below it. So 1 is set only when
                                ' no process with that name is running.
                                GoTo Skip_30行後
                            End If
                        Next
                        '製品なし
                        PTypeChk = 1
Skip_30行後:
                    ElseIf Masterfle3 = "一般壁量計算Pro" Then
                        For Each process In System.Diagnostics.Process.GetProcesses()
                            If process.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, Upddate3)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Close()
                                End If
                                GoTo Skip_30行後2
                            End If
                        Next
                        '製品なし
                        PTypeChk = 1
Skip_30行後2:
                    ElseIf Masterfle3 = "性能表示計算" Then
                        For Each process In System.Diagnostics.Process.GetProcesses()
                            If process.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, Upddate3)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Close()
                                End If
                                GoTo Skip_30行後3
                            End If
                        Next
                        '製品なし
                        PTypeChk = 1
Skip_30行後3:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' The registry path reads a Base64 value named by RG1REED, RG2REED and RG3REED and
                ' decodes it to UTF-8 text in PASSWORD1. Text that is not valid Base64 makes
                ' FromBase64String throw.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Close()
                End If
                '暗号
                Dim bytes1() As Byte = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes1)
                '有効期間
                Time_PASSWORD1(0) = ""
                ' Ktsc01 to Ktsc04 are read in order. Each value of exactly four characters adds
                ' its middle two characters (Mid(W, 2, 2)) to Time_PASSWORD1(0). For example,
                ' "x12y" adds "12". A value of any other length, or a missing one, adds nothing.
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

                '正規ユーザー名コード
                Time_PASSWORD1(3) = ""
                ' The subkey named by abhKbPw is opened read-only under HKEY_CURRENT_USER. If it
                ' does not exist, Time_PASSWORD1(3) and Time_PASSWORD1(2) stay empty.
                Dim skey6 As Microsoft.Win32.RegistryKey = _
                Microsoft.Win32.Registry.CurrentUser
                skey6 = skey6.OpenSubKey(abhKbPw)
                '日付
                Time_PASSWORD1(2) = ""
                If skey6 Is Nothing Then
                Else
                    ' ProNo01 to ProNo04 use the same middle-two-character rule to build
                    ' Time_PASSWORD1(3). A missing value comes back as Nothing, whose Len is 0, so
                    ' it is skipped.
                    W = skey6.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = skey6.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = skey6.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = skey6.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' ProNo08, ProNo09 and ProNo10 are joined with "-" into Time_PASSWORD1(2). A
                    ' missing part adds nothing between its dashes.
                    Time_PASSWORD1(2) = skey6.GetValue("ProNo08")
                    W = skey6.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = skey6.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If

                ' PTypeChk is reset to 1 before the check, so it leaves this path as 1 unless
                ' PasswordCHK13 assigns it a different value.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK13()
                End If
            End If
        End If

        ' The watermark layout depends on the same exact HeimenBairitu = 1.4 test used for the
        ' header.
        If HeimenBairitu = 1.4 Then
            '=====================
            '印刷確認マークの設定  2020/04改定 
            '=====================
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or _
               ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                ' An accepted code is checked again using the same work-file, process and registry
                ' sequence as above. Here the registry path ends in PasswordCHK14.
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or _
                   Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or _
                   Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                    If Dir$(TempPath & "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        Dim Masterfle3 As String
                        Masterfle3 = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        Dim Upddate3 As Date
                        Upddate3 = LineInput(fileNO)
                        FileClose(fileNO)
                        If Masterfle3 = "一般壁量計算" Then
                            For Each process In System.Diagnostics.Process.GetProcesses()
                                If process.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, Upddate3)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        Close()
                                    End If
                                    GoTo Skip_30行後4
                                End If
                            Next
                            '製品なし
                            PTypeChk = 1
Skip_30行後4:
                        ElseIf Masterfle3 = "一般壁量計算Pro" Then
                            For Each process In System.Diagnostics.Process.GetProcesses()
                                If process.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, Upddate3)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Close()
                                    End If
                                    GoTo Skip_30行後5
                                End If
                            Next
                            '製品なし
                            PTypeChk = 1
Skip_30行後5:
                        ElseIf Masterfle3 = "性能表示計算" Then
                            For Each process In System.Diagnostics.Process.GetProcesses()
                                If process.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, Upddate3)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Close()
                                    End If
                                    GoTo Skip_30行後6
                                End If
                            Next
                            '製品なし
                            PTypeChk = 1
Skip_30行後6:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Close()
                    End If
                    Dim bytes1() As Byte = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes1)
                    '有効期間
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

                    '正規ユーザー名コード
                    Time_PASSWORD1(3) = ""
                    Dim skey7 As Microsoft.Win32.RegistryKey = _
                    Microsoft.Win32.Registry.CurrentUser
                    skey7 = skey7.OpenSubKey(abhKbPw)
                    '日付
                    Time_PASSWORD1(2) = ""
                    If skey7 Is Nothing Then
                    Else
                        W = skey7.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = skey7.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = skey7.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = skey7.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = skey7.GetValue("ProNo08")
                        W = skey7.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = skey7.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If

                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK14()
                    End If

                End If

                ' If the code is still accepted after that check, the watermark is skipped and the
                ' confirmation fields keep their zero values.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or _
                    ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                    TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                    GoTo Skip_ページマーク
                End If
                ' MeasureString gets a 5000 mm layout width so the 72-point text is measured on
                ' one line. Subtracting half the width and height centres each copy on x = 105 mm.
                ' For example, a 60 mm wide string starts at x = 75.
                HenkanFont1 = 72
                OutFont.Dispose()
                OutFont = New Font("ＭＳ ゴシック", HenkanFont1, FontStyle.Bold)
                W = "体験版"
                fontsize60 = g.MeasureString(W, OutFont, 5000, stringFormat)
                Setei_X = 105 - (fontsize60.Width / 2)
                Setei_Y = PTop + 40 - (fontsize60.Height / 2)
                ' The five copies are centred 50 mm apart, at PTop + 40, 90, 140, 190 and 240 mm.
                g.DrawString(W, OutFont, Brushes.Silver, Setei_X, Setei_Y)
                Setei_X = 105 - (fontsize60.Width / 2)
                Setei_Y = PTop + 90 - (fontsize60.Height / 2)
                g.DrawString(W, OutFont, Brushes.Silver, Setei_X, Setei_Y)
                ' Siyoban5 records the watermark text, so after this call it is non-empty only
                ' when a watermark was drawn.
                Siyoban5 = W
                Setei_X = 105 - (fontsize60.Width / 2)
                Setei_Y = PTop + 140 - (fontsize60.Height / 2)
                g.DrawString(W, OutFont, Brushes.Silver, Setei_X, Setei_Y)
                Setei_X = 105 - (fontsize60.Width / 2)
                Setei_Y = PTop + 190 - (fontsize60.Height / 2)
                g.DrawString(W, OutFont, Brushes.Silver, Setei_X, Setei_Y)
                Setei_X = 105 - (fontsize60.Width / 2)
                Setei_Y = PTop + 240 - (fontsize60.Height / 2)
                g.DrawString(W, OutFont, Brushes.Silver, Setei_X, Setei_Y)
                ' Every watermark branch sets the ten confirmation fields to the same fixed
                ' values. Keep them identical across all four branches.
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
                ' At scale 1.4 with a code that is not accepted, the text is doubled with
                ' full-width spaces and centred on x = 205 mm instead of 105 mm.
                HenkanFont1 = 72
                OutFont.Dispose()
                OutFont = New Font("ＭＳ ゴシック", HenkanFont1, FontStyle.Bold)
                W = "体験版　　　体験版"
                fontsize60 = g.MeasureString(W, OutFont, 5000, stringFormat)
                Setei_X = 205 - (fontsize60.Width / 2)
                Setei_Y = PTop + 40 - (fontsize60.Height / 2)
                g.DrawString(W, OutFont, Brushes.Silver, Setei_X, Setei_Y)
                Setei_X = 205 - (fontsize60.Width / 2)
                Setei_Y = PTop + 90 - (fontsize60.Height / 2)
                g.DrawString(W, OutFont, Brushes.Silver, Setei_X, Setei_Y)
                Setei_X = 205 - (fontsize60.Width / 2)
                Setei_Y = PTop + 140 - (fontsize60.Height / 2)
                g.DrawString(W, OutFont, Brushes.Silver, Setei_X, Setei_Y)
                Setei_X = 205 - (fontsize60.Width / 2)
                Setei_Y = PTop + 190 - (fontsize60.Height / 2)
                g.DrawString(W, OutFont, Brushes.Silver, Setei_X, Setei_Y)
                ' In this branch Siyoban5 holds the doubled string, not the single word.
                Siyoban5 = W
                Setei_X = 205 - (fontsize60.Width / 2)
                Setei_Y = PTop + 240 - (fontsize60.Height / 2)
                g.DrawString(W, OutFont, Brushes.Silver, Setei_X, Setei_Y)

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
            '=====================
            '印刷確認マークの設定  2020/04改定 
            '=====================
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or _
                ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                ' The second check here is the same as in the 1.4 branch, except that the registry
                ' path ends in PasswordCHK15.
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or _
                   Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or _
                   Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                    If Dir$(TempPath & "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        Dim Masterfle3 As String
                        Masterfle3 = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        Dim Upddate3 As Date
                        Upddate3 = LineInput(fileNO)
                        FileClose(fileNO)
                        If Masterfle3 = "一般壁量計算" Then
                            For Each process In System.Diagnostics.Process.GetProcesses()
                                If process.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, Upddate3)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        Close()
                                    End If
                                    GoTo Skip_30行後7
                                End If
                            Next
                            '製品なし
                            PTypeChk = 1
Skip_30行後7:
                        ElseIf Masterfle3 = "一般壁量計算Pro" Then
                            For Each process In System.Diagnostics.Process.GetProcesses()
                                If process.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, Upddate3)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Close()
                                    End If
                                    GoTo Skip_30行後8
                                End If
                            Next
                            '製品なし
                            PTypeChk = 1
Skip_30行後8:
                        ElseIf Masterfle3 = "性能表示計算" Then
                            For Each process In System.Diagnostics.Process.GetProcesses()
                                If process.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, Upddate3)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Close()
                                    End If
                                    GoTo Skip_30行後9
                                End If
                            Next
                            '製品なし
                            PTypeChk = 1
Skip_30行後9:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Close()
                    End If
                    '暗号
                    Dim bytes1() As Byte = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytes1)
                    '有効期間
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

                    '正規ユーザー名コード
                    Time_PASSWORD1(3) = ""
                    Dim skey7 As Microsoft.Win32.RegistryKey = _
                    Microsoft.Win32.Registry.CurrentUser
                    skey7 = skey7.OpenSubKey(abhKbPw)
                    '日付
                    Time_PASSWORD1(2) = ""
                    If skey7 Is Nothing Then
                    Else
                        W = skey7.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = skey7.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = skey7.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = skey7.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = skey7.GetValue("ProNo08")
                        W = skey7.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = skey7.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If

                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK15()
                    End If
                End If

                ' If the code is still accepted, the jump skips the watermark. Otherwise execution
                ' falls through to the single-column watermark.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or _
                    ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
                    TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                    GoTo Skip_ページマーク
                End If
                ' At scales other than 1.4, both watermark branches use the single text centred on
                ' x = 105 mm, whether or not the code was checked again.
                HenkanFont1 = 72
                OutFont.Dispose()
                OutFont = New Font("ＭＳ ゴシック", HenkanFont1, FontStyle.Bold)
                W = "体験版"
                fontsize60 = g.MeasureString(W, OutFont, 5000, stringFormat)
                Setei_X = 105 - (fontsize60.Width / 2)
                Setei_Y = PTop + 40 - (fontsize60.Height / 2)
                g.DrawString(W, OutFont, Brushes.Silver, Setei_X, Setei_Y)
                Siyoban5 = W
                Setei_X = 105 - (fontsize60.Width / 2)
                Setei_Y = PTop + 90 - (fontsize60.Height / 2)
                g.DrawString(W, OutFont, Brushes.Silver, Setei_X, Setei_Y)
                Setei_X = 105 - (fontsize60.Width / 2)
                Setei_Y = PTop + 140 - (fontsize60.Height / 2)
                g.DrawString(W, OutFont, Brushes.Silver, Setei_X, Setei_Y)
                Setei_X = 105 - (fontsize60.Width / 2)
                Setei_Y = PTop + 190 - (fontsize60.Height / 2)
                g.DrawString(W, OutFont, Brushes.Silver, Setei_X, Setei_Y)
                Setei_X = 105 - (fontsize60.Width / 2)
                Setei_Y = PTop + 240 - (fontsize60.Height / 2)
                g.DrawString(W, OutFont, Brushes.Silver, Setei_X, Setei_Y)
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
                ' This is the path for a code that was not accepted on entry, including PTypeChk =
                ' 1. The layout is the same as the block above.
                HenkanFont1 = 72
                OutFont.Dispose()
                OutFont = New Font("ＭＳ ゴシック", HenkanFont1, FontStyle.Bold)
                W = "体験版"
                fontsize60 = g.MeasureString(W, OutFont, 5000, stringFormat)
                Setei_X = 105 - (fontsize60.Width / 2)
                Setei_Y = PTop + 40 - (fontsize60.Height / 2)
                g.DrawString(W, OutFont, Brushes.Silver, Setei_X, Setei_Y)
                Setei_X = 105 - (fontsize60.Width / 2)
                Setei_Y = PTop + 90 - (fontsize60.Height / 2)
                g.DrawString(W, OutFont, Brushes.Silver, Setei_X, Setei_Y)
                Setei_X = 105 - (fontsize60.Width / 2)
                Setei_Y = PTop + 140 - (fontsize60.Height / 2)
                g.DrawString(W, OutFont, Brushes.Silver, Setei_X, Setei_Y)
                Siyoban5 = W
                Setei_X = 105 - (fontsize60.Width / 2)
                Setei_Y = PTop + 190 - (fontsize60.Height / 2)
                g.DrawString(W, OutFont, Brushes.Silver, Setei_X, Setei_Y)
                Setei_X = 105 - (fontsize60.Width / 2)
                Setei_Y = PTop + 240 - (fontsize60.Height / 2)
                g.DrawString(W, OutFont, Brushes.Silver, Setei_X, Setei_Y)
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
' This label is reached either by the jump for an accepted code or by falling through after a
' watermark. Both paths share the page-number logic below.
Skip_ページマーク:
        '======================
        'ページマークの設定
        '======================

        HenkanFont1 = 10.5
        ' The pen, brush and large font are disposed here in every case, before the 10.5-point
        ' font for the page number is created.
        outPen.Dispose()
        syovariSolidBrush.Dispose()
        OutFont.Dispose()
        OutFont = New Font(InsatuFont, HenkanFont1, FontStyle.Regular)
        ' When page printing is off, the method returns without drawing a number and without
        ' advancing PrintMaisu.
        If Checkページ印刷.Checked = False Then
            OutFont.Dispose()
            stringFormat.Dispose()
            Exit Sub
        End If
        ' A recorded section start page in PageKiroku is used only while it is greater than the
        ' running counter, and then it moves the counter up to it. For example, PageKiroku(1) = 5
        ' and PrintMaisu = 3 prints "- 5" and leaves the counter at 6. On the next page, 5 > 6 is
        ' false, so a later branch is used.
        If INSATUNO = 31 And Check平面図.Checked = True And _
           PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu Then
            W = "- " & PageKiroku(1)
            PrintMaisu = PageKiroku(1)
        ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And _
               (PageKiroku(30) + 1) > 0 And (PageKiroku(30) + 1) > PrintMaisu Then
            W = "- " & (PageKiroku(30) + 1)
            PrintMaisu = (PageKiroku(30) + 1)
        ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And _
               (PageKiroku(30) + 1) > 0 And (PageKiroku(30) + 1) > PrintMaisu Then
            W = "- " & (PageKiroku(30) + 1)
            PrintMaisu = (PageKiroku(30) + 1)
        ElseIf INSATUNO = 33 And Check性能平面図.Checked = True And _
               PageKiroku(9) > 0 And PageKiroku(9) > PrintMaisu Then
            W = "- " & PageKiroku(9)
            PrintMaisu = PageKiroku(9)
        ElseIf Check表紙.Checked = True Then
            W = "- " & PrintMaisu
        Else
            ' A start number that is empty, not numeric, zero or negative leaves the counter
            ' unchanged. Otherwise it shifts the counter by start - 1. Because & binds looser than
            ' + and -, the sum is computed before it is joined to the text. For example,
            ' PrintMaisu = 2 and a start of 10 prints "- 11".
            If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                W = "- " & PrintMaisu
            Else
                W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
            End If
        End If
        ' The counter advances once for every page that reaches this point, whichever branch chose
        ' the number.
        PrintMaisu = PrintMaisu + 1

        '2015 コマンドオプション　中央下
        If Check頁印刷中央下.Checked = True Then
            ' In bottom-centre mode the trailing " -" makes the number symmetrical, for example "-
            ' 3 -".
            W = W & " -"
            fontsize60 = g.MeasureString(W, OutFont, 1000, stringFormat)
            ' HeimenBairitu is compared with 1 here, not 1.4, so any scale other than 1 uses the
            ' wider offsets. Subtracting half the width centres the number; for example, PLeft =
            ' 11 and an 8 mm wide string start at x = 97.
            If HeimenBairitu = 1 Then
                Setei_X = PLeft + 90 - (fontsize60.Width / 2)
            Else
                Setei_X = PLeft + 180 - (fontsize60.Width / 2)
            End If
            ' The text height is subtracted so that the bottom of the number sits at PTop + 275
            ' mm.
            Setei_Y = PTop + 275 - fontsize60.Height
            g.DrawString(W, OutFont, Brushes.Black, Setei_X, Setei_Y)
        Else
            fontsize60 = g.MeasureString(W, OutFont, 1000, stringFormat)
            If HeimenBairitu = 1 Then
                ' Subtracting the full width right-aligns the number at PLeft + 175 mm, or PLeft +
                ' 385 mm at other scales. For example, PLeft = 15 and a 6 mm wide string start at
                ' x = 184.
                Setei_X = PLeft + 175 - fontsize60.Width
            Else
                Setei_X = PLeft + 385 - fontsize60.Width
            End If
            ' The top-right number is drawn 10 mm above PTop, level with the first header line at
            ' scales other than 1.4.
            Setei_Y = PTop - 10
            g.DrawString(W, OutFont, Brushes.Black, Setei_X, Setei_Y)
        End If
        OutFont.Dispose()
        stringFormat.Dispose()

    End Sub

End Class
