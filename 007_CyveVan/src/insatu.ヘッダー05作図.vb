Imports Microsoft.Win32
Imports System.Text
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the header for one printed page onto g in millimetres. It prints a version/date line,
    ''' the Komoku(0) line and an optional qualification and name. It then settles PTypeChk, either
    ''' from ka5work.DAT plus a matching running process or from registry values passed to
    ''' PasswordCHK24/25/26, and overlays the "体験版" watermark when PTypeChk falls outside the
    ''' accepted set. Last, it prints the page number. PLeft and PTop are set here and every later
    ''' position is derived from them. PrintMaisu advances by one on each call that prints a page
    ''' number.
    ''' </summary>
    Private Sub ヘッダー05作図(ByVal g As Graphics)

        Dim ka5data As String
        Dim f5Time As Date
        Dim sz As SizeF
        Dim Pen01 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Font01 As Font
        Dim Fsize As Single
        Dim POINTX As Single
        Dim POINTY As Single
        Dim Tblbrush01 As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' sf is a default StringFormat used by every MeasureString call below. It is disposed at
        ' the end of the method together with the pen and the brush.
        Dim sf As New System.Drawing.StringFormat

        Dim p As System.Diagnostics.Process
        Dim procFound As Boolean
        Fsize = 9
        ' Font01 is replaced several times in this method, and each replacement that follows a
        ' Dispose keeps only one live font at a time.
        Font01 = New Font(InsatuFont, Fsize, FontStyle.Regular)

        ' These ten fields and Siyoban5 are cleared at the start of every call. Only the watermark
        ' branches set them again (to fixed numbers and to the drawn text), so after the call they
        ' reflect this page alone.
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

        'ヘッダー作図
        g.PageUnit = GraphicsUnit.Millimeter
        ' After the PageUnit switch, PLeft and PTop are millimetres. A small printer offset is
        ' subtracted from a 20 mm margin, and anything above 5 uses a fixed 15 mm. For example,
        ' PrOffsetX 3 gives PLeft 17, and 8 gives 15. Both rules meet at 5, giving 15.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        ' PTop follows the same rule with a 15 mm base. PrOffsetY 2 gives 13, and any value above
        ' 5 gives 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If


        ' Centre-bottom page numbering moves every item 4 mm left, because all x positions,
        ' including the page number, are computed from PLeft.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If


        ' Val reads only a leading number. Text with no leading number yields 0 and drops the date
        ' prefix, but when a number is found the whole DATEprint text is prepended.
        If Val(DATEprint) = 0 Then
            W = "/壁Check５ " & VERSION & "/"
        Else
            W = DATEprint & "  " & "/壁Check５ " & VERSION & "/"
        End If
        ' Header text lines use 8 pt. The 9 pt font is disposed before it is replaced.
        Fsize = 8
        Font01.Dispose()
        Font01 = New Font(InsatuFont, Fsize, FontStyle.Regular)
        POINTX = PLeft
        ' With HeimenBairitu exactly 1.4, the header rows sit 5 mm lower. Rows step 3 mm apart:
        ' PTop-5, -2, +1, +4 at 1.4, and PTop-10, -7, -4, -1 otherwise.
        If HeimenBairitu = 1.4 Then
            POINTY = PTop - 5
        Else
            POINTY = PTop - 10
        End If
        g.DrawString(W, Font01, Brushes.Black, POINTX, POINTY)


        ' The Komoku(0) text occupies the second row, 3 mm under the version line.
        W = Komoku(0)
        POINTX = PLeft
        If HeimenBairitu = 1.4 Then
            POINTY = PTop - 2
        Else
            POINTY = PTop - 7
        End If
        g.DrawString(W, Font01, Brushes.Black, POINTX, POINTY)

        ' Qualification (Komoku(7)) and name (Komoku(4)) print only when SikakuNamePrint is 1, and
        ' each prints only if its text is non-empty.
        If SikakuNamePrint = 1 Then
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                POINTX = PLeft
                If HeimenBairitu = 1.4 Then
                    POINTY = PTop + 1
                Else
                    POINTY = PTop - 4
                End If
                g.DrawString(W, Font01, Brushes.Black, POINTX, POINTY)
            End If
            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                ' The name moves down one row only when a qualification was printed; otherwise it
                ' takes the qualification's row. At 1.4 with an empty Komoku(7), the name goes to
                ' PTop+1.
                If Komoku(7) <> "" Then
                    If HeimenBairitu = 1.4 Then
                        POINTY = PTop + 4
                    Else
                        POINTY = PTop - 1
                    End If
                Else
                    If HeimenBairitu = 1.4 Then
                        POINTY = PTop + 1
                    Else
                        POINTY = PTop - 4
                    End If
                End If
                POINTX = PLeft
                g.DrawString(W, Font01, Brushes.Black, POINTX, POINTY)
            End If
        End If

        Font01.Dispose()
        ' PTypeChk is re-derived only when it isn't already 1. If any of the three Ka5HspCk
        ' executables sits beside the application, the work-file route is used; otherwise the
        ' registry route is used.
        If PTypeChk <> 1 Then
            If Dir(System.Windows.Forms.Application.StartupPath + "\Ka5HspCk2.exe") <> "" Or Dir(System.Windows.Forms.Application.StartupPath + "\Ka5HspCk1.exe") <> "" Or _
                Dir(System.Windows.Forms.Application.StartupPath + "\Ka5HspCk3.exe") <> "" Then
                ' ka5work.DAT is read as three lines: form name, USBID and a time assigned to a
                ' Date. Fewer lines make LineInput raise an end-of-file error, and a third line
                ' that doesn't convert to Date raises on assignment.
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    '帳票名
                    ka5data = LineInput(fileNO)
                    'USBLIB情報
                    USBID = LineInput(fileNO)
                    'Time
                    f5Time = LineInput(fileNO)
                    FileClose(fileNO)
                    ' The form name selects which process must be running and which code is set.
                    ' 一般壁量計算 needs Ka5HspCk1 and sets 2789100. 一般壁量計算Pro needs Ka5HspCk3 and sets
                    ' 2789200. 性能表示計算 needs Ka5HspCk2 and sets 3780268. Any other text sets 1.
                    If ka5data = "一般壁量計算" Then
                        procFound = False
                        ' The scan stops at the first process with the matching name. DateDiff
                        ' with "d" counts calendar-date boundaries, so less than 1 means Datechk
                        ' and f5Time fall on the same date, whatever the hours. For example, 23:50
                        ' and 00:10 the next day give 1 and take the Close branch.
                        For Each p In System.Diagnostics.Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk1" Then
                                procFound = True
                                If Math.Abs(DateDiff("d", Datechk, f5Time)) < 1 Then
                                    PTypeChk = 2789100
                                    Exit For
                                Else
                                    Me.Close()
                                    Exit For
                                End If
                            End If
                        Next
                        If Not procFound Then PTypeChk = 1
                    ElseIf ka5data = "一般壁量計算Pro" Then
                        procFound = False
                        For Each p In System.Diagnostics.Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk3" Then
                                procFound = True
                                If Math.Abs(DateDiff("d", Datechk, f5Time)) < 1 Then
                                    PTypeChk = 2789200
                                    Exit For
                                Else
                                    Me.Close()
                                    Exit For
                                End If
                            End If
                        Next
                        If Not procFound Then PTypeChk = 1
                    ElseIf ka5data = "性能表示計算" Then
                        procFound = False
                        For Each p In System.Diagnostics.Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk2" Then                       '変更 10/16
                                procFound = True
                                If Math.Abs(DateDiff("d", Datechk, f5Time)) < 1 Then
                                    PTypeChk = 3780268
                                    Exit For
                                Else
                                    Me.Close()
                                    Exit For
                                End If
                            End If
                        Next
                        If Not procFound Then PTypeChk = 1
                    Else
                        ' An unrecognised first line of ka5work.DAT counts like a missing process.
                        PTypeChk = 1
                    End If
                Else
                    ' A missing ka5work.DAT also yields 1.
                    PTypeChk = 1
                End If
            Else
                ' The stored value is read through GetSetting under the RG1REED, RG2REED and
                ' RG3REED names, then Base64-decoded and read as UTF-8 text. A stored value that
                ' is not valid Base64 makes FromBase64String throw FormatException.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, vbNullString)
                If PASSWORD1 = "" Then Me.Close()
                ' 変数に Base64文字列の逆変換をした元のデータ(Byte()) を入れる
                Dim decodeData As Byte() = Convert.FromBase64String(PASSWORD1)
                ' 読み込んだ base64 の変数をUTF8で書き込む
                PASSWORD1 = Encoding.UTF8.GetString(decodeData)
                Time_PASSWORD1(0) = ""
                'タイムスタンプ取得
                W = GetSetting("CyveVan", "Settei", "Ktsc01", vbNullString)
                ' Each of Ktsc01 to Ktsc04 contributes its 2nd and 3rd characters, but only when
                ' it is exactly 4 characters long. Others are skipped, so the result has 0 to 8
                ' characters. For example, "X12Y" and "A34B" with the other two absent give
                ' "1234".
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc02", vbNullString)
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc03", vbNullString)
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc04", vbNullString)
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                'PW2取得
                Time_PASSWORD1(3) = ""
                ' The HKCU subkey named by abhKbPw supplies ProNo01 to ProNo04, which follow the
                ' same 4-character rule into Time_PASSWORD1(3), and ProNo08 to ProNo10, which are
                ' joined with hyphens into Time_PASSWORD1(2).
                Dim regkey11C As Microsoft.Win32.RegistryKey
                regkey11C = Registry.CurrentUser
                regkey11C = regkey11C.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                ' If the subkey doesn't exist, both Time_PASSWORD1(2) and (3) stay empty.
                If regkey11C Is Nothing Then
                Else
                    W = regkey11C.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = regkey11C.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = regkey11C.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = regkey11C.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    Time_PASSWORD1(2) = regkey11C.GetValue("ProNo08")
                    W = regkey11C.GetValue("ProNo09")
                    ' A missing ProNo value concatenates as empty text. For example, "AB", absent,
                    ' "EF" gives "AB--EF".
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = regkey11C.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' PTypeChk is 1 unless PasswordCHK24 changes it. That routine runs only when the
                ' decoded text is non-empty.
                PTypeChk = 1
                If PASSWORD1 <> "" Then PasswordCHK24()
            End If
        End If
        ' Accepted set: 3780268 or 1681963370 on their own, or 2789100, 2789200, 1986250000 or
        ' 1986350000 only when TaiSinTokyu and TaiHuTokyu are both 1. For example, 2789100 with
        ' TaiHuTokyu 0 is not accepted. VB's Or and And evaluate both operands here.
        If HeimenBairitu = 1.4 Then
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or _
                ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1) And (TaiHuTokyu = 1)) Then


                ' A second pass repeats the same detection with no PTypeChk<>1 guard, and ends in
                ' PasswordCHK25. This means a value accepted above is derived again before the
                ' watermark decision.
                If Dir(System.Windows.Forms.Application.StartupPath + "\Ka5HspCk2.exe") <> "" Or Dir(System.Windows.Forms.Application.StartupPath + "\Ka5HspCk1.exe") <> "" Or _
                    Dir(System.Windows.Forms.Application.StartupPath + "\Ka5HspCk3.exe") <> "" Then
                    If Dir(TempPath & "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        '帳票名
                        ka5data = LineInput(fileNO)
                        'USBLIB情報
                        USBID = LineInput(fileNO)
                        'Time
                        f5Time = LineInput(fileNO)
                        FileClose(fileNO)
                        If ka5data = "一般壁量計算" Then
                            procFound = False
                            For Each p In System.Diagnostics.Process.GetProcesses
                                If p.ProcessName = "Ka5HspCk1" Then
                                    procFound = True
                                    If Math.Abs(DateDiff("d", Datechk, f5Time)) < 1 Then
                                        PTypeChk = 2789100
                                        Exit For
                                    Else
                                        Me.Close()
                                        Exit For
                                    End If
                                End If
                            Next
                            If Not procFound Then PTypeChk = 1
                        ElseIf ka5data = "一般壁量計算Pro" Then
                            procFound = False
                            For Each p In System.Diagnostics.Process.GetProcesses
                                If p.ProcessName = "Ka5HspCk3" Then
                                    procFound = True
                                    If Math.Abs(DateDiff("d", Datechk, f5Time)) < 1 Then
                                        PTypeChk = 2789200
                                        Exit For
                                    Else
                                        Me.Close()
                                        Exit For
                                    End If
                                End If
                            Next
                            If Not procFound Then PTypeChk = 1
                        ElseIf ka5data = "性能表示計算" Then
                            procFound = False
                            For Each p In System.Diagnostics.Process.GetProcesses
                                If p.ProcessName = "Ka5HspCk2" Then                               '変更 10/16
                                    procFound = True
                                    If Math.Abs(DateDiff("d", Datechk, f5Time)) < 1 Then
                                        PTypeChk = 3780268
                                        Exit For
                                    Else
                                        Me.Close()
                                        Exit For
                                    End If
                                End If
                            Next
                            If Not procFound Then PTypeChk = 1
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, vbNullString)
                    If PASSWORD1 = "" Then Me.Close()
                    ' 変数に Base64文字列の逆変換をした元のデータ(Byte()) を入れる
                    Dim decodeData As Byte() = Convert.FromBase64String(PASSWORD1)
                    ' 読み込んだ base64 の変数をUTF8で書き込む
                    PASSWORD1 = Encoding.UTF8.GetString(decodeData)
                    Time_PASSWORD1(0) = ""
                    'タイムスタンプ取得
                    W = GetSetting("CyveVan", "Settei", "Ktsc01", vbNullString)
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc02", vbNullString)
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc03", vbNullString)
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc04", vbNullString)
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    End If
                    'PW2取得
                    Time_PASSWORD1(3) = ""
                    Dim regkey11 As Microsoft.Win32.RegistryKey
                    regkey11 = Registry.CurrentUser
                    regkey11 = regkey11.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If regkey11 Is Nothing Then
                    Else
                        W = regkey11.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = regkey11.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = regkey11.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = regkey11.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = regkey11.GetValue("ProNo08")
                        W = regkey11.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = regkey11.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then PasswordCHK25()
                End If



                ' This is the retest after the second pass. The empty Then branch means an
                ' accepted code draws nothing.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or _
                    ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1) And (TaiHuTokyu = 1)) Then
                    '体験版チェックに変更
                Else
                    ' The 72 pt bold font is measured with a 5000-unit layout width so the text is
                    ' not wrapped. Subtracting half the width and height centres each copy on x
                    ' 105 mm and on PTop+40, +90, +140, +190 and +240, which are 50 mm apart. With
                    ' PTop 10, the copies are centred at 50, 100, 150, 200 and 250 mm.
                    Fsize = 72
                    Font01 = New Font("ＭＳ ゴシック", Fsize, FontStyle.Bold)
                    W = "体験版"
                    sz = g.MeasureString(W, Font01, 5000, sf)
                    POINTX = 105 - sz.Width / 2
                    POINTY = (PTop + 40) - sz.Height / 2
                    g.DrawString(W, Font01, Brushes.Silver, POINTX, POINTY)

                    POINTX = 105 - sz.Width / 2
                    POINTY = (PTop + 90) - sz.Height / 2
                    g.DrawString(W, Font01, Brushes.Silver, POINTX, POINTY)
                    ' Siyoban5 receives the watermark text. Where this assignment falls among the
                    ' draw calls doesn't affect the output.
                    Siyoban5 = W
                    POINTX = 105 - sz.Width / 2
                    POINTY = (PTop + 140) - sz.Height / 2
                    g.DrawString(W, Font01, Brushes.Silver, POINTX, POINTY)
                    POINTX = 105 - sz.Width / 2
                    POINTY = (PTop + 190) - sz.Height / 2
                    g.DrawString(W, Font01, Brushes.Silver, POINTX, POINTY)
                    POINTX = 105 - sz.Width / 2
                    POINTY = (PTop + 240) - sz.Height / 2
                    g.DrawString(W, Font01, Brushes.Silver, POINTX, POINTY)

                    ' The same ten fixed values are assigned in every watermark branch of this
                    ' method.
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
                ' When the first test fails at 1.4, no second pass runs. Two words separated by
                ' three full-width spaces are centred at x 205 mm on the same five rows.
                Fsize = 72
                Font01 = New Font("ＭＳ ゴシック", Fsize, FontStyle.Bold)
                W = "体験版　　　体験版"
                sz = g.MeasureString(W, Font01, 5000, sf)
                POINTX = 205 - sz.Width / 2
                POINTY = (PTop + 40) - sz.Height / 2
                g.DrawString(W, Font01, Brushes.Silver, POINTX, POINTY)

                POINTX = 205 - sz.Width / 2
                POINTY = (PTop + 90) - sz.Height / 2
                g.DrawString(W, Font01, Brushes.Silver, POINTX, POINTY)
                POINTX = 205 - sz.Width / 2
                POINTY = (PTop + 140) - sz.Height / 2
                g.DrawString(W, Font01, Brushes.Silver, POINTX, POINTY)
                POINTX = 205 - sz.Width / 2
                POINTY = (PTop + 190) - sz.Height / 2
                g.DrawString(W, Font01, Brushes.Silver, POINTX, POINTY)
                Siyoban5 = W
                POINTX = 205 - sz.Width / 2
                POINTY = (PTop + 240) - sz.Height / 2
                g.DrawString(W, Font01, Brushes.Silver, POINTX, POINTY)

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

            ' When HeimenBairitu isn't 1.4, the structure is the same, with PasswordCHK26 closing
            ' the registry route.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or _
                ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1) And (TaiHuTokyu = 1)) Then
                If Dir(System.Windows.Forms.Application.StartupPath + "\Ka5HspCk2.exe") <> "" Or Dir(System.Windows.Forms.Application.StartupPath + "\Ka5HspCk1.exe") <> "" Or _
                    Dir(System.Windows.Forms.Application.StartupPath + "\Ka5HspCk3.exe") <> "" Then
                    If Dir(TempPath & "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        '帳票名
                        ka5data = LineInput(fileNO)
                        'USBLIB情報
                        USBID = LineInput(fileNO)
                        'Time
                        f5Time = LineInput(fileNO)
                        FileClose(fileNO)
                        If ka5data = "一般壁量計算" Then
                            procFound = False
                            For Each p In System.Diagnostics.Process.GetProcesses
                                If p.ProcessName = "Ka5HspCk1" Then
                                    procFound = True
                                    If Math.Abs(DateDiff("d", Datechk, f5Time)) < 1 Then
                                        PTypeChk = 2789100
                                        Exit For
                                    Else
                                        Me.Close()
                                        Exit For
                                    End If
                                End If
                            Next
                            If Not procFound Then PTypeChk = 1
                        ElseIf ka5data = "一般壁量計算Pro" Then
                            procFound = False
                            For Each p In System.Diagnostics.Process.GetProcesses
                                If p.ProcessName = "Ka5HspCk3" Then
                                    procFound = True
                                    If Math.Abs(DateDiff("d", Datechk, f5Time)) < 1 Then
                                        PTypeChk = 2789200
                                        Exit For
                                    Else
                                        Me.Close()
                                        Exit For
                                    End If
                                End If
                            Next
                            If Not procFound Then PTypeChk = 1
                        ElseIf ka5data = "性能表示計算" Then
                            procFound = False
                            For Each p In System.Diagnostics.Process.GetProcesses
                                If p.ProcessName = "Ka5HspCk2" Then                       '変更 10/16
                                    procFound = True
                                    If Math.Abs(DateDiff("d", Datechk, f5Time)) < 1 Then
                                        PTypeChk = 3780268
                                        Exit For
                                    Else
                                        Me.Close()
                                        Exit For
                                    End If
                                End If
                            Next
                            If Not procFound Then PTypeChk = 1
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, vbNullString)
                    If PASSWORD1 = "" Then Me.Close()
                    ' 変数に Base64文字列の逆変換をした元のデータ(Byte()) を入れる
                    Dim decodeData As Byte() = Convert.FromBase64String(PASSWORD1)
                    ' 読み込んだ base64 の変数をUTF8で書き込む
                    PASSWORD1 = Encoding.UTF8.GetString(decodeData)
                    Time_PASSWORD1(0) = ""
                    'タイムスタンプ取得
                    W = GetSetting("CyveVan", "Settei", "Ktsc01", vbNullString)
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc02", vbNullString)
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc03", vbNullString)
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc04", vbNullString)
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    End If
                    'PW2取得
                    Time_PASSWORD1(3) = ""
                    Dim regkey11H As Microsoft.Win32.RegistryKey
                    regkey11H = Registry.CurrentUser
                    regkey11H = regkey11H.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If regkey11H Is Nothing Then
                    Else
                        W = regkey11H.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = regkey11H.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = regkey11H.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = regkey11H.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = regkey11H.GetValue("ProNo08")
                        W = regkey11H.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = regkey11H.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then PasswordCHK26()
                End If


                ' This is the retest after the second pass in the non-1.4 layout. Acceptance again
                ' leaves the page unmarked.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or _
                    ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1) And (TaiHuTokyu = 1)) Then
                    '体験版チェックに変更
                Else
                    ' The single-word watermark is centred at x 105 mm on the five 50 mm-spaced
                    ' rows, as in the 1.4 retest failure.
                    Fsize = 72
                    Font01 = New Font("ＭＳ ゴシック", Fsize, FontStyle.Bold)
                    W = "体験版"
                    sz = g.MeasureString(W, Font01, 5000, sf)
                    POINTX = 105 - sz.Width / 2
                    POINTY = (PTop + 40) - sz.Height / 2
                    g.DrawString(W, Font01, Brushes.Silver, POINTX, POINTY)
                    Siyoban5 = W

                    POINTX = 105 - sz.Width / 2
                    POINTY = (PTop + 90) - sz.Height / 2
                    g.DrawString(W, Font01, Brushes.Silver, POINTX, POINTY)
                    POINTX = 105 - sz.Width / 2
                    POINTY = (PTop + 140) - sz.Height / 2
                    g.DrawString(W, Font01, Brushes.Silver, POINTX, POINTY)
                    POINTX = 105 - sz.Width / 2
                    POINTY = (PTop + 190) - sz.Height / 2
                    g.DrawString(W, Font01, Brushes.Silver, POINTX, POINTY)
                    POINTX = 105 - sz.Width / 2
                    POINTY = (PTop + 240) - sz.Height / 2
                    g.DrawString(W, Font01, Brushes.Silver, POINTX, POINTY)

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


                Fsize = 72
                Font01 = New Font("ＭＳ ゴシック", Fsize, FontStyle.Bold)
                W = "体験版"
                sz = g.MeasureString(W, Font01, 5000, sf)
                POINTX = 105 - sz.Width / 2
                POINTY = (PTop + 40) - sz.Height / 2
                g.DrawString(W, Font01, Brushes.Silver, POINTX, POINTY)


                POINTX = 105 - sz.Width / 2
                POINTY = (PTop + 90) - sz.Height / 2
                g.DrawString(W, Font01, Brushes.Silver, POINTX, POINTY)
                POINTX = 105 - sz.Width / 2
                POINTY = (PTop + 140) - sz.Height / 2
                g.DrawString(W, Font01, Brushes.Silver, POINTX, POINTY)
                Siyoban5 = W
                POINTX = 105 - sz.Width / 2
                POINTY = (PTop + 190) - sz.Height / 2
                g.DrawString(W, Font01, Brushes.Silver, POINTX, POINTY)
                POINTX = 105 - sz.Width / 2
                POINTY = (PTop + 240) - sz.Height / 2
                g.DrawString(W, Font01, Brushes.Silver, POINTX, POINTY)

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



        ' The page number uses 10.5 pt. Whichever font Font01 currently holds is disposed first.
        Fsize = 10.5
        Font01.Dispose()
        Font01 = New Font(InsatuFont, Fsize, FontStyle.Regular)

        ' The first matching branch chooses the number. A recorded page count is used only when it
        ' is ahead of PrintMaisu, which then jumps to it.
        If Checkページ印刷.Checked = True Then
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu Then
                W = "- " & PageKiroku(1)
                PrintMaisu = PageKiroku(1)
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
                W = "- " & (PageKiroku(30) + 1)
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
                W = "- " & (PageKiroku(30) + 1)
                PrintMaisu = PageKiroku(30) + 1
            ElseIf INSATUNO = 33 And Check性能平面図.Checked = True And PageKiroku(9) > 0 And PageKiroku(9) > PrintMaisu Then
                W = "- " & PageKiroku(9)
                PrintMaisu = PageKiroku(9)
            ElseIf Check表紙.Checked = True Then
                W = "- " & PrintMaisu
            Else

                ' A start number that reads as zero, negative or non-numeric leaves the count as
                ' is. Because & binds more loosely than + and -, the sum is computed first:
                ' PrintMaisu 2 and start 10 print "- 11".
                If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                    W = "- " & PrintMaisu
                Else
                    W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
                End If

            End If
            ' The count advances on every numbered page, including after a jump to a recorded page
            ' count.
            PrintMaisu = PrintMaisu + 1
            ' Centre mode wraps the number as "- 11 -". It centres the text on PLeft+90 only when
            ' HeimenBairitu is exactly 1 (any other value, 1.4 included, uses PLeft+180) and puts
            ' its bottom edge at PTop+275.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                sz = g.MeasureString(W, Font01, 1000, sf)
                If HeimenBairitu = 1 Then
                    POINTX = PLeft + 90 - sz.Width / 2
                Else
                    POINTX = PLeft + 180 - sz.Width / 2
                End If
                POINTY = (PTop + 275) - sz.Height
                g.DrawString(W, Font01, Brushes.Black, POINTX, POINTY)
            Else
                ' Otherwise the number is right-aligned to PLeft+175 or PLeft+385 by subtracting
                ' its measured width, on the top row at PTop-10.
                sz = g.MeasureString(W, Font01, 1000, sf)
                If HeimenBairitu = 1 Then
                    POINTX = PLeft + 175 - sz.Width
                Else
                    POINTX = PLeft + 385 - sz.Width
                End If
                POINTY = PTop - 10
                g.DrawString(W, Font01, Brushes.Black, POINTX, POINTY)
            End If
        End If
        ' All GDI objects created in this method are released before returning.
        Font01.Dispose()
        Pen01.Dispose()
        Tblbrush01.Dispose()
        sf.Dispose()
    End Sub

End Class
