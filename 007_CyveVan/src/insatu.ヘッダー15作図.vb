' Draws the header block for page one of the plan-view printout onto a Graphics surface measured
' in millimetres. It places the date and version line, the building name and, when enabled, the
' qualification and name lines. It then works out the mode code PTypeChk from a work file in the
' temp folder and running processes, or from stored settings and registry values. Unless the code
' passes the condition repeated in each branch, it stamps a large silver "体験版" watermark down the
' page and sets the shared PrintkakuninChk fields and Siyoban5. Last, it prints and advances the
' page counter PrintMaisu.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '平面図１ページ目に使う関数
    Private Sub ヘッダー15作図(ByVal g As Graphics)

        ' The pen and brush are disposed at the end of the method, but every DrawString call here
        ' uses Brushes.Black or Brushes.Silver.
        Dim G_Pen As New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myBrush As New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0))) 'ブラシを作成
        Dim F_size As Single = 9
        ' pFont is disposed and rebuilt before each size change, so only the current font object
        ' is alive at any time.
        Dim pFont As New Font(InsatuFont, F_size, FontStyle.Regular)

        Dim fPrc As Process
        Dim PASSWORD1Work71 As String
        Dim datework As Date
        Dim X3 As Single
        Dim Y3 As Single

        Dim sf As New StringFormat '//文字列の書式を指定するオブジェクトを作成
        Dim sizew As SizeF
        Dim hashi1() As Byte
        Dim hashi3() As Byte
        Dim hashi5() As Byte
        Dim dt1() As Integer

        ' Control jumps first to PrintReset, which clears the watermark markers and then returns
        ' to PrintstartP, so every call starts from zeroed PrintkakuninChk fields and an empty
        ' Siyoban5.
        GoTo PrintReset

PrintstartP:

        ' All coordinates and font placements below are in millimetres from this point on.
        g.PageUnit = GraphicsUnit.Millimeter

        ' A small printer offset is subtracted from a 20 mm margin, for example PrOffsetX = 3
        ' gives PLeft = 17. Any offset above 5 falls back to a fixed 15 mm.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If

        ' Same rule vertically: PrOffsetY = 4 gives PTop = 11, and an offset above 5 gives 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY    'ファイル上段余白５ｍｍ 用紙オフセット
        Else
            PTop = 10   'ファイル上段余白１０ｍｍ
        End If
        ' When the page number goes at the bottom centre, the whole header shifts 4 mm left, for
        ' example 17 becomes 13.
        If Check頁印刷中央下.Checked = True Then
            Pleft = PLeft - 4
        End If

        '日付
        If Val(DATEprint) = 0 Then
            ' Val of an empty or non-numeric DATEprint is 0, so in that case only the version text
            ' is printed.
            W = "/壁Check５ " & VERSION & "/"
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If
        ' The header lines use 8 pt. The page number later switches to 10.5 pt.
        F_size = 8
        pFont.Dispose()
        pFont = New Font(InsatuFont, F_size, FontStyle.Regular)
        X3 = PLeft
        ' At scale 1.4 the header sits 5 mm lower than at other scales. The lines below keep a 3
        ' mm pitch: date at PTop-5, building name at PTop-2, qualification at PTop+1, name at
        ' PTop+4.
        If HeimenBairitu = 1.4 Then
            Y3 = PTop - 5
        Else
            Y3 = PTop - 10
        End If
        g.DrawString(W, pFont, Brushes.Black, X3, Y3) '印刷開始位置

        '建物名
        W = Komoku(0)
        ' Komoku(0) is drawn as the building name line, directly under the date.
        X3 = PLeft
        If HeimenBairitu = 1.4 Then
            Y3 = PTop - 2
        Else
            Y3 = PTop - 7
        End If
        g.DrawString(W, pFont, Brushes.Black, X3, Y3)
        ' Qualification and name lines appear only when SikakuNamePrint is 1, and each is skipped
        ' when its Komoku entry is empty.
        If SikakuNamePrint = 1 Then
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                X3 = PLeft
                If HeimenBairitu = 1.4 Then
                    Y3 = PTop + 1
                Else
                    Y3 = PTop - 4
                End If
                g.DrawString(W, pFont, Brushes.Black, X3, Y3)
            End If
            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                ' With no qualification line, the name moves up into the qualification slot so no
                ' blank gap is left.
                If Komoku(7) <> "" Then
                    If HeimenBairitu = 1.4 Then
                        Y3 = PTop + 4
                    Else
                        Y3 = PTop - 1
                    End If
                Else
                    If HeimenBairitu = 1.4 Then
                        Y3 = PTop + 1
                    Else
                        Y3 = PTop - 4
                    End If
                End If
                X3 = PLeft
                g.DrawString(W, pFont, Brushes.Black, X3, Y3)
            End If
        End If

        ' PTypeChk = 1 skips the whole check and goes straight to the watermark in the final Else.
        ' Any other value is checked again here.
        If PTypeChk <> 1 Then

            ' Dir returns an empty string for a missing file, so this branch runs when at least
            ' one of the three helper executables exists in the startup folder.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    '「読み取り専用でオープン
                    fileNO = FreeFile()
                    ' The work file is read as three lines in fixed order: a mode text, USBID,
                    ' then a date. LineInput throws if the file has fewer lines, and assigning the
                    ' third line to a Date throws if it does not parse.
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    PASSWORD1Work71 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    datework = LineInput(fileNO)
                    ' FileClose takes a ParamArray of file numbers, so the handle is wrapped in a
                    ' one-element array.
                    ReDim dt1(0) : dt1(0) = fileNO
                    FileClose(dt1)
                    ' Each known mode text is paired with one process name. The matching process
                    ' must be running for its code to be set. An unknown text, or no matching
                    ' process, leaves PTypeChk = 1.
                    If PASSWORD1Work71 = "一般壁量計算" Then
                        For Each fPrc In System.Diagnostics.Process.GetProcesses()
                            If fPrc.ProcessName = "Ka5HspCk1" Then
                                ' The code is set only when DateDiff counts zero days between
                                ' Datechk and the file's date. Otherwise the form is closed and
                                ' PTypeChk keeps its earlier value.
                                If Math.Abs(DateDiff("d", Datechk, datework)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                GoTo OPNKENCHK
                            End If
                        Next
                        ' Reached only when the loop finds no process with the paired name.
                        PTypeChk = 1
                    ElseIf PASSWORD1Work71 = "一般壁量計算Pro" Then
                        For Each fPrc In System.Diagnostics.Process.GetProcesses()
                            If fPrc.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, datework)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo OPNKENCHK
                            End If
                        Next
                        PTypeChk = 1
                    ElseIf PASSWORD1Work71 = "性能表示計算" Then
                        For Each fPrc In System.Diagnostics.Process.GetProcesses()
                            If fPrc.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, datework)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                GoTo OPNKENCHK
                            End If
                        Next
                        PTypeChk = 1
                    Else
                        PTypeChk = 1
                    End If
                    ' OPNKENCHK only forwards to ENDOPNKENCHK, so the found and not-found paths
                    ' meet at the same point.
                    GoTo ENDOPNKENCHK
OPNKENCHK:
                    GoTo ENDOPNKENCHK
ENDOPNKENCHK:
                Else
                    PTypeChk = 1
                End If
            Else
                ' Without the helper files, the value comes from GetSetting and is Base64-decoded
                ' to UTF-8 text. A stored value that is not valid Base64 makes FromBase64String
                ' throw.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then Me.Close()

                hashi1 = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(hashi1)

                ' Time_PASSWORD1(0) is built from four settings. Each setting of exactly 4
                ' characters adds its 2nd and 3rd characters, so a full set gives 8 characters. A
                ' setting of any other length adds nothing.
                Time_PASSWORD1(0) = ""
                W = GetSetting("CyveVan", "Settei", "Ktsc01")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Mid$(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc02")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc03")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc04")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)

                Time_PASSWORD1(3) = ""

                ' OpenSubKey returns Nothing when the key is absent. In that case
                ' Time_PASSWORD1(2) and Time_PASSWORD1(3) stay empty.
                Dim regkey As Microsoft.Win32.RegistryKey
                regkey = Microsoft.Win32.Registry.CurrentUser
                regkey = regkey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""

                ' The empty Then clause leaves both pieces empty when the key is missing.
                If regkey Is Nothing Then
                Else
                    W = regkey.GetValue("ProNo01")
                    ' Time_PASSWORD1(3) follows the same 2nd-and-3rd-character rule as the four
                    ' settings above.
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Mid$(W, 2, 2)
                    W = regkey.GetValue("ProNo02")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)
                    W = regkey.GetValue("ProNo03")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)
                    W = regkey.GetValue("ProNo04")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)

                    ' Three values are joined with hyphens. A missing value leaves an empty piece,
                    ' so all three missing gives "--".
                    Time_PASSWORD1(2) = regkey.GetValue("ProNo08")
                    W = regkey.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = regkey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                End If

                ' PTypeChk is set to 1 before PasswordCHK22 runs, so it stays 1 unless that call
                ' changes it or the decoded text is empty.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK22()
                End If

            End If
        End If

        ' Scale 1.4 chooses between two watermark layouts: one column at x = 105 mm, or two
        ' side-by-side columns centred at x = 205 mm.
        If HeimenBairitu = 1.4 Then
            ' This condition appears four times, before and after the re-check in both branches.
            ' PTypeChk must meet it both before and after the re-check for the watermark to be
            ' skipped.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then

                ' Same reading sequence as above, with its own labels and PasswordCHK23 in the
                ' settings path.
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                    If Dir(TempPath & "ka5work.DAT") <> "" Then
                        'USBkeyオプションからの起動と認識する
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        PASSWORD1Work71 = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        datework = LineInput(fileNO)
                        ReDim dt1(0) : dt1(0) = fileNO
                        FileClose(dt1)
                        If PASSWORD1Work71 = "一般壁量計算" Then
                            For Each fPrc In System.Diagnostics.Process.GetProcesses()
                                If fPrc.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, datework)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo OPNKENCHK2
                                End If
                            Next
                            PTypeChk = 1
                        ElseIf PASSWORD1Work71 = "一般壁量計算Pro" Then
                            For Each fPrc In System.Diagnostics.Process.GetProcesses()
                                If fPrc.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, datework)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo OPNKENCHK2
                                End If
                            Next
                            PTypeChk = 1
                        ElseIf PASSWORD1Work71 = "性能表示計算" Then
                            For Each fPrc In System.Diagnostics.Process.GetProcesses()
                                If fPrc.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, datework)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo OPNKENCHK2
                                End If
                            Next
                            PTypeChk = 1
                        Else
                            PTypeChk = 1
                        End If
                        GoTo ENDOPNKENCHK2
OPNKENCHK2:
                        GoTo ENDOPNKENCHK2
ENDOPNKENCHK2:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    If PASSWORD1 = "" Then Me.Close()

                    hashi3 = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(hashi3)

                    Time_PASSWORD1(0) = ""
                    W = GetSetting("CyveVan", "Settei", "Ktsc01")
                    If Len(W) = 4 Then Time_PASSWORD1(0) = Mid$(W, 2, 2)
                    W = GetSetting("CyveVan", "Settei", "Ktsc02")
                    If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)
                    W = GetSetting("CyveVan", "Settei", "Ktsc03")
                    If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)
                    W = GetSetting("CyveVan", "Settei", "Ktsc04")
                    If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)

                    Time_PASSWORD1(3) = ""

                    Dim regkey As Microsoft.Win32.RegistryKey
                    regkey = Microsoft.Win32.Registry.CurrentUser
                    regkey = regkey.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""

                    If regkey Is Nothing Then
                    Else
                        W = regkey.GetValue("ProNo01")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Mid$(W, 2, 2)
                        W = regkey.GetValue("ProNo02")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)
                        W = regkey.GetValue("ProNo03")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)
                        W = regkey.GetValue("ProNo04")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)

                        Time_PASSWORD1(2) = regkey.GetValue("ProNo08")
                        W = regkey.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = regkey.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                    End If

                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        Call PasswordCHK23()
                    End If
                End If

                ' Passing the condition again after the re-check jumps to PrintstartN and draws no
                ' watermark.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                    GoTo PrintstartN
                End If

                ' Fallback inside the 1.4 branch when the re-check fails: a single 72 pt bold
                ' column.
                F_size = 72
                pFont.Dispose()
                pFont = New Font("ＭＳ ゴシック", F_size, FontStyle.Bold)
                W = "体験版"
                ' The 5000 mm layout width keeps MeasureString from wrapping, so sizew is the size
                ' of one line.
                sizew = g.MeasureString(W, pFont, 5000, sf)
                ' Centring: the left edge is 105 minus half the text width. For example, a width
                ' of 60 gives X3 = 75. Five copies run down the page 50 mm apart, from PTop+40 to
                ' PTop+240, each centred on its Y.
                X3 = 105.0F - sizew.Width / 2.0F
                Y3 = PTop + 40 - sizew.Height / 2.0F
                g.DrawString(W, pFont, Brushes.Silver, X3, Y3)

                X3 = 105.0F - sizew.Width / 2.0F
                Y3 = PTop + 90 - sizew.Height / 2.0F
                g.DrawString(W, pFont, Brushes.Silver, X3, Y3)

                ' Siyoban5 receives the watermark text, so after the call a non-empty Siyoban5
                ' shows that this page was watermarked.
                Siyoban5 = W

                X3 = 105.0F - sizew.Width / 2.0F
                Y3 = PTop + 140 - sizew.Height / 2.0F
                g.DrawString(W, pFont, Brushes.Silver, X3, Y3)

                X3 = 105.0F - sizew.Width / 2.0F
                Y3 = PTop + 190 - sizew.Height / 2.0F
                g.DrawString(W, pFont, Brushes.Silver, X3, Y3)

                X3 = 105.0F - sizew.Width / 2.0F
                Y3 = PTop + 240 - sizew.Height / 2.0F
                g.DrawString(W, pFont, Brushes.Silver, X3, Y3)

                '体験版登録用
                PrintkakuninChk5 = 12
                ' These ten fixed values replace the zeros set at PrintReset. Nonzero values
                ' therefore mark that a watermark was drawn.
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
                ' At scale 1.4 without a passing code, the two-column text is centred at x = 205,
                ' so each copy spans both halves of the wider page.
                F_size = 72
                pFont.Dispose()
                pFont = New Font("ＭＳ ゴシック", F_size, FontStyle.Bold)
                W = "体験版　　　体験版"
                sizew = g.MeasureString(W, pFont, 5000, sf)
                ' For example, a measured width of 250 gives X3 = 80.
                X3 = 205.0F - sizew.Width / 2.0F
                Y3 = PTop + 40 - sizew.Height / 2.0F
                g.DrawString(W, pFont, Brushes.Silver, X3, Y3)

                X3 = 205.0F - sizew.Width / 2.0F
                Y3 = PTop + 90 - sizew.Height / 2.0F
                g.DrawString(W, pFont, Brushes.Silver, X3, Y3)

                X3 = 205.0F - sizew.Width / 2.0F
                Y3 = PTop + 140 - sizew.Height / 2.0F
                g.DrawString(W, pFont, Brushes.Silver, X3, Y3)

                X3 = 205.0F - sizew.Width / 2.0F
                Y3 = PTop + 190 - sizew.Height / 2.0F
                g.DrawString(W, pFont, Brushes.Silver, X3, Y3)

                Siyoban5 = W

                X3 = 205.0F - sizew.Width / 2.0F
                Y3 = PTop + 240 - sizew.Height / 2.0F
                g.DrawString(W, pFont, Brushes.Silver, X3, Y3)

                '体験版登録用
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
            ' Non-1.4 scale with a passing code: same re-check as above, using PasswordCHK24 in
            ' the settings path.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    'USBkeyオプションからの起動と認識する
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    PASSWORD1Work71 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    datework = LineInput(fileNO)
                    ReDim dt1(0) : dt1(0) = fileNO
                    FileClose(dt1)
                    If PASSWORD1Work71 = "一般壁量計算" Then
                        For Each fPrc In System.Diagnostics.Process.GetProcesses()
                            If fPrc.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, datework)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                GoTo OPNKENCHK3
                            End If
                        Next
                        PTypeChk = 1
                    ElseIf PASSWORD1Work71 = "一般壁量計算Pro" Then
                        For Each fPrc In System.Diagnostics.Process.GetProcesses()
                            If fPrc.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, datework)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo OPNKENCHK3
                            End If
                        Next
                        PTypeChk = 1
                    ElseIf PASSWORD1Work71 = "性能表示計算" Then
                        For Each fPrc In System.Diagnostics.Process.GetProcesses()
                            If fPrc.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, datework)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                GoTo OPNKENCHK3
                            End If
                        Next
                        PTypeChk = 1
                    Else
                        PTypeChk = 1
                    End If
                    GoTo ENDOPNKENCHK3
OPNKENCHK3:
                    GoTo ENDOPNKENCHK3
ENDOPNKENCHK3:
                Else
                    PTypeChk = 1
                End If
            Else
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then Me.Close()

                hashi5 = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(hashi5)

                Time_PASSWORD1(0) = ""
                W = GetSetting("CyveVan", "Settei", "Ktsc01")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Mid$(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc02")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc03")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc04")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)

                Time_PASSWORD1(3) = ""

                Dim regkey As Microsoft.Win32.RegistryKey
                regkey = Microsoft.Win32.Registry.CurrentUser
                regkey = regkey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""

                If regkey Is Nothing Then
                Else
                    W = regkey.GetValue("ProNo01")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Mid$(W, 2, 2)
                    W = regkey.GetValue("ProNo02")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)
                    W = regkey.GetValue("ProNo03")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)
                    W = regkey.GetValue("ProNo04")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)

                    Time_PASSWORD1(2) = regkey.GetValue("ProNo08")
                    W = regkey.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = regkey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                End If

                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK24()
                End If
            End If

            ' Only a code that still passes skips the watermark. Otherwise the single-column
            ' version below is drawn.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                GoTo PrintstartN
            End If

            F_size = 72
            pFont.Dispose()
            pFont = New Font("ＭＳ ゴシック", F_size, FontStyle.Bold)
            W = "体験版"
            sizew = g.MeasureString(W, pFont, 5000, sf)
            X3 = 105.0F - sizew.Width / 2.0F
            Y3 = PTop + 40 - sizew.Height / 2.0F
            g.DrawString(W, pFont, Brushes.Silver, X3, Y3)

            Siyoban5 = W

            X3 = 105.0F - sizew.Width / 2.0F
            Y3 = PTop + 90 - sizew.Height / 2.0F
            g.DrawString(W, pFont, Brushes.Silver, X3, Y3)

            X3 = 105.0F - sizew.Width / 2.0F
            Y3 = PTop + 140 - sizew.Height / 2.0F
            g.DrawString(W, pFont, Brushes.Silver, X3, Y3)

            X3 = 105.0F - sizew.Width / 2.0F
            Y3 = PTop + 190 - sizew.Height / 2.0F
            g.DrawString(W, pFont, Brushes.Silver, X3, Y3)

            X3 = 105.0F - sizew.Width / 2.0F
            Y3 = PTop + 240 - sizew.Height / 2.0F
            g.DrawString(W, pFont, Brushes.Silver, X3, Y3)

            '体験版登録用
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
            ' Non-1.4 scale with no passing code always gets the single-column watermark, with no
            ' re-check.
            F_size = 72
            pFont.Dispose()
            pFont = New Font("ＭＳ ゴシック", F_size, FontStyle.Bold)
            W = "体験版"
            sizew = g.MeasureString(W, pFont, 5000, sf)
            X3 = 105.0F - sizew.Width / 2.0F
            Y3 = PTop + 40 - sizew.Height / 2.0F
            g.DrawString(W, pFont, Brushes.Silver, X3, Y3)

            X3 = 105.0F - sizew.Width / 2.0F
            Y3 = PTop + 90 - sizew.Height / 2.0F
            g.DrawString(W, pFont, Brushes.Silver, X3, Y3)

            X3 = 105.0F - sizew.Width / 2.0F
            Y3 = PTop + 140 - sizew.Height / 2.0F
            g.DrawString(W, pFont, Brushes.Silver, X3, Y3)

            Siyoban5 = W

            X3 = 105.0F - sizew.Width / 2.0F
            Y3 = PTop + 190 - sizew.Height / 2.0F
            g.DrawString(W, pFont, Brushes.Silver, X3, Y3)

            X3 = 105.0F - sizew.Width / 2.0F
            Y3 = PTop + 240 - sizew.Height / 2.0F
            g.DrawString(W, pFont, Brushes.Silver, X3, Y3)

            '体験版登録用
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

' Both the watermarked and unwatermarked paths continue here for the page number.
PrintstartN:

        ' The page number uses 10.5 pt, larger than the 8 pt header.
        F_size = 10.5
        pFont.Dispose()
        pFont = New Font(InsatuFont, F_size, FontStyle.Regular)
        If Checkページ印刷.Checked = True Then
            ' For print jobs 31–33, PrintMaisu jumps forward to the recorded page start only when
            ' that start is larger. For example, PageKiroku(1) = 4 with PrintMaisu = 2 prints "-
            ' 4", and PrintMaisu then becomes 5 at the increment below.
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
            Else
                ' Fix(Val(...)) turns a blank or non-numeric start number into 0, which prints the
                ' plain counter.
                If (Fix(Val(Text印刷開始番号.Text))) <= 0 Then
                    W = "- " & PrintMaisu
                Else
                    ' Start number 5 with PrintMaisu = 3 prints "- 7", because the counter is
                    ' offset by start-1.
                    W = "- " & PrintMaisu + (Fix(Val(Text印刷開始番号.Text))) - 1
                End If
            End If
            ' The counter advances once per page whenever page numbering is on, after the number
            ' has been printed.
            PrintMaisu = PrintMaisu + 1
            ' The bottom-centre style adds a closing dash, for example "- 7 -", and centres the
            ' number under the header block.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                sizew = g.MeasureString(W, pFont, 1000, sf)

                ' Scale 1 centres the number at PLeft+90. Other scales use PLeft+180. The bottom
                ' of the text sits at PTop+275.
                If HeimenBairitu = 1 Then
                    X3 = (Pleft + 90) - sizew.Width / 2
                Else
                    X3 = (Pleft + 180) - sizew.Width / 2
                End If
                Y3 = (Ptop + 275) - sizew.Height

                g.DrawString(W, pFont, Brushes.Black, X3, Y3)
            Else
                ' The corner style right-aligns the number at PLeft+175, or PLeft+385 at other
                ' scales, on the same line as the date (PTop-10).
                sizew = g.MeasureString(W, pFont, 1000, sf)

                If HeimenBairitu = 1 Then
                    X3 = (Pleft + 175) - sizew.Width
                Else
                    X3 = (Pleft + 385) - sizew.Width
                End If
                Y3 = Ptop - 10
                g.DrawString(W, pFont, Brushes.Black, X3, Y3)
            End If
        End If
        ' pFont at this point is whichever font was created last, so only that instance needs
        ' disposing here.
        pFont.Dispose()
        G_Pen.Dispose()
        myBrush.Dispose()
        Exit Sub

' This block runs first on every call, reached by the opening GoTo.
PrintReset:
        ' All ten markers and Siyoban5 are cleared before any drawing. If the watermark is
        ' skipped, they stay zero and empty after the call.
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
        ' Returns to the start of drawing. The Exit Sub before this label keeps the reset from
        ' running a second time.
        GoTo PrintstartP
    End Sub

End Class
