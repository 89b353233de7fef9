' Draws the fixed header of one printed page onto a Graphics in millimetre units, and decides
' whether that page carries the silver 体験版 watermark. It first derives the left and top margins
' from the printer offsets. It then writes the date and version line, Komoku(0), and optional
' qualification and name lines, each 3 mm below the last. Next it sets PTypeChk, either from the
' ka5work.DAT work file plus a matching running process, or from stored settings and registry
' values handed to a PasswordCHK routine, and draws the watermark when the resulting code is not
' an accepted one. Last it prints the running page number and advances PrintMaisu by one, so with
' numbering on, calls must come in page order; the margins, PTypeChk, PrintMaisu, Siyoban5 and the
' PrintkakuninChk fields keep their values after the call.
Imports System.Drawing.Printing
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub ヘッダー19作図(ByVal g As Graphics)
        Dim pn As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim fnt As System.Drawing.Font
        Dim br As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim fontSize As Single
        Dim lineStr As String
        Dim DatechkUsb As Date
        Dim fileNos() As Integer
        Dim ss As SizeF
        '文字列の整列に使用する
        Dim sf As New StringFormat

        fontSize = 9
        fnt = New Font(InsatuFont, fontSize, FontStyle.Regular)
        Dim p As Process

        Dim Lx As Single
        Dim Ly As Single

        ' Every PrintkakuninChk field starts at 0 and Siyoban5 starts empty on each call. In this
        ' method they change only in the watermark branches below, so a non-empty Siyoban5 and
        ' nonzero values afterwards show that the 体験版 text was drawn on this page.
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

        ' From here all positions and offsets are millimetres, while font sizes stay in points.
        g.PageUnit = GraphicsUnit.Millimeter
        ' With a small hardware offset, the margin is 20 mm minus the offset, so an offset of 4
        ' gives PLeft 16. Any offset above 5 falls back to a flat 15.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            '文字の場合 多い固定値の縁 15mmを無くしてしまう
            PLeft = 15
        End If
        ' Same rule for the top: an offset of 3 gives PTop 12, and an offset above 5 gives 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If
        ' Centred bottom page numbers pull every header item 4 mm left, so a PLeft of 16 becomes
        ' 12.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If
        ' Val of an empty or non-numeric DATEprint is 0, so the version tag prints alone. A
        ' DATEprint that starts with digits is put in front of it.
        If Val(DATEprint) = 0 Then
            W = "/壁Check５ " & VERSION & "/"
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If
        ' Header text uses 8 pt, and the 9 pt font made earlier is replaced before anything is
        ' drawn.
        fontSize = 8
        fnt.Dispose()
        fnt = New Font(InsatuFont, fontSize, FontStyle.Regular)
        Lx = PLeft
        ' HeimenBairitu 1.4 places the whole header block 5 mm lower than any other scale. With
        ' PTop 12, the first line lands at 7 mm instead of 2 mm, and each later line keeps the 3
        ' mm step.
        If HeimenBairitu = 1.4 Then
            Ly = PTop - 5
        Else
            Ly = PTop - 10
        End If
        g.DrawString(W, fnt, Brushes.Black, Lx, Ly)
        ''ヘッダー
        W = Komoku(0)
        Lx = PLeft
        If HeimenBairitu = 1.4 Then
            Ly = PTop - 2
        Else
            Ly = PTop - 7
        End If
        g.DrawString(W, fnt, Brushes.Black, Lx, Ly)

        ' Qualification and name lines print only when SikakuNamePrint is 1, and each is skipped
        ' when its Komoku entry is empty.
        If SikakuNamePrint = 1 Then
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                Lx = PLeft
                If HeimenBairitu = 1.4 Then
                    Ly = PTop + 1
                Else
                    Ly = PTop - 4
                End If
                g.DrawString(W, fnt, Brushes.Black, Lx, Ly)
            End If

            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                ' When no qualification line was drawn, the name moves up into that slot (PTop + 1
                ' or PTop - 4), so no blank row is left.
                If Komoku(7) <> "" Then
                    If HeimenBairitu = 1.4 Then
                        Ly = PTop + 4
                    Else
                        Ly = PTop - 1
                    End If

                Else
                    If HeimenBairitu = 1.4 Then
                        Ly = PTop + 1
                    Else
                        Ly = PTop - 4
                    End If
                End If
                Lx = PLeft
                g.DrawString(W, fnt, Brushes.Black, Lx, Ly)
            End If
        End If
        ' The PTypeChk check runs whenever PTypeChk is not 1. Once a call leaves it at 1, later
        ' calls skip this block, while an accepted code makes the check run again on the next
        ' call.
        If PTypeChk <> 1 Then
            ' If any one of the three helper executables sits beside the application, the
            ' work-file path is used. Otherwise the stored-setting path in the Else branch is
            ' taken.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                ' With no work file in TempPath, the result is PTypeChk 1.
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)

                    '１行ずつ読み込み
                    lineStr = LineInput(fileNO)
                    ' The work file is read as three lines in order: a calculation-type label, the
                    ' USB ID into USBID, and a date converted from its text.
                    USBID = LineInput(fileNO)
                    DatechkUsb = (LineInput(fileNO))
                    ReDim fileNos(0)
                    fileNos(0) = fileNO
                    ' The file is closed right after the three reads, before any process scan or
                    ' form close.
                    FileClose(fileNos)
                    ' Each label is paired with one helper process name, and the label decides
                    ' which code can be granted.
                    If lineStr = "一般壁量計算" Then
                        'Ka5HspCk1.exeが存在するかを調べる
                        For Each p In System.Diagnostics.Process.GetProcesses()

                            ' A matching process grants the code only when the work-file date and
                            ' Datechk differ by less than one in DateDiff's day count, in either
                            ' direction; otherwise the form is closed. The GoTo jumps past the
                            ' fallback, so PTypeChk = 1 is reached only when no process of that
                            ' name is running.
                            If p.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, DatechkUsb)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                GoTo ProcChk1
                            End If

                        Next
                        PTypeChk = 1
ProcChk1:
                    ElseIf lineStr = "一般壁量計算Pro" Then
                        'Ka5HspCk3.exeが存在するかを調べる
                        For Each p In System.Diagnostics.Process.GetProcesses()

                            If p.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, DatechkUsb)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo ProcChk2
                            End If

                        Next
                        PTypeChk = 1
ProcChk2:
                    ElseIf lineStr = "性能表示計算" Then
                        'Ka5HspCk2.exeが存在するかを調べる
                        For Each p In System.Diagnostics.Process.GetProcesses()

                            If p.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, DatechkUsb)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                GoTo ProcChk3
                            End If
                        Next
                        PTypeChk = 1
ProcChk3:
                    Else
                        ' Any other label in the work file gives PTypeChk 1.
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' Without helper executables, the value comes from the stored setting named by
                ' RG1REED, RG2REED and RG3REED, and an empty setting closes the form.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                ' The stored setting holds Base64 text, whose bytes are decoded as UTF-8 into
                ' PASSWORD1.
                Dim bytConvert() As Byte = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytConvert)
                ' Time_PASSWORD1(0) is built from the settings Ktsc01 to Ktsc04, taking characters
                ' 2 and 3 of each value that is exactly 4 characters long. A value "x12y" adds
                ' "12", while a missing or differently sized value adds nothing, so the result
                ' holds 0 to 8 characters.
                Time_PASSWORD1(0) = ""
                '0　作成年時分　確認用
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                End If
                Time_PASSWORD1(3) = ""
                ' Time_PASSWORD1(3) applies the same 4-character rule to ProNo01 to ProNo04 under
                ' the current-user subkey abhKbPw. Time_PASSWORD1(2) joins ProNo08, ProNo09 and
                ' ProNo10 with hyphens, as in "a-b-c".
                Dim rkTKG As Microsoft.Win32.RegistryKey
                rkTKG = Microsoft.Win32.Registry.CurrentUser
                rkTKG = rkTKG.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                ' OpenSubKey returns Nothing when the subkey is absent, which leaves both
                ' Time_PASSWORD1 entries empty. A missing value reads as Nothing, has length 0 and
                ' is skipped by the length tests.
                If rkTKG Is Nothing Then
                Else
                    W = rkTKG.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = rkTKG.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = rkTKG.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = rkTKG.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    Time_PASSWORD1(2) = rkTKG.GetValue("ProNo08")
                    W = rkTKG.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                    W = rkTKG.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                End If
                ' PTypeChk is reset to 1 before PasswordCHK36. With an empty decoded PASSWORD1 the
                ' result stays 1, and any other code on this path can come only from that call.
                PTypeChk = 1
                If PASSWORD1 = "" Then
                Else
                    PasswordCHK36()
                End If
            End If
        End If
        ' The watermark decision depends on the drawing scale. At 1.4, an accepted code is checked
        ' again through the same file or setting path (ending in PasswordCHK37) and then tested
        ' once more. An unaccepted code draws the wider double watermark straight away.
        If HeimenBairitu = 1.4 Then
            ' The accepted codes are 3780268 and 1681963370 on their own. The codes 2789100,
            ' 2789200, 1986250000 and 1986350000 count only when TaiSinTokyu and TaiHuTokyu are
            ' both 1. Any other value, including 1, leads to the watermark.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                '本体プログラム掲示版2020_04_09
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                    ' This is the same work-file read as the first check, and it overwrites
                    ' PTypeChk with the fresh result.
                    If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)

                        '１行ずつ読み込み
                        lineStr = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        DatechkUsb = (LineInput(fileNO))
                        ReDim fileNos(0)
                        fileNos(0) = fileNO
                        FileClose(fileNos)
                        If lineStr = "一般壁量計算" Then
                            'Ka5HspCk1.exeが存在するかを調べる
                            For Each p In System.Diagnostics.Process.GetProcesses()

                                If p.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, DatechkUsb)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo ProcChk4
                                End If
                            Next
                            PTypeChk = 1
ProcChk4:
                        ElseIf lineStr = "一般壁量計算Pro" Then
                            'Ka5HspCk3.exeが存在するかを調べる
                            For Each p In System.Diagnostics.Process.GetProcesses()

                                If p.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, DatechkUsb)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo ProcChk5
                                End If

                            Next
                            PTypeChk = 1
ProcChk5:
                        ElseIf lineStr = "性能表示計算" Then
                            'Ka5HspCk2.exeが存在するかを調べる
                            For Each p In System.Diagnostics.Process.GetProcesses()

                                If p.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, DatechkUsb)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo ProcChk6
                                End If
                            Next
                            PTypeChk = 1
ProcChk6:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' This is the same stored-setting path as before, except that it ends in
                    ' PasswordCHK37.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    Dim bytConvert() As Byte = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytConvert)
                    Time_PASSWORD1(0) = ""
                    '0　作成年時分　確認用
                    W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                    End If
                    Time_PASSWORD1(3) = ""
                    Dim rkTKG4 As Microsoft.Win32.RegistryKey
                    rkTKG4 = Microsoft.Win32.Registry.CurrentUser
                    rkTKG4 = rkTKG4.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If rkTKG4 Is Nothing Then
                    Else
                        W = rkTKG4.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = rkTKG4.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = rkTKG4.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = rkTKG4.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If

                        Time_PASSWORD1(2) = rkTKG4.GetValue("ProNo08")
                        W = rkTKG4.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                        W = rkTKG4.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                    End If
                    PTypeChk = 1
                    If PASSWORD1 = "" Then
                    Else
                        PasswordCHK37()
                    End If
                End If
                ' The code from the second check is tested here, and only a rejected result draws
                ' the watermark.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
                Else

                    ' The watermark font is a fixed 72 pt bold ＭＳ ゴシック, whatever InsatuFont holds.
                    fontSize = 72
                    fnt.Dispose()
                    fnt = New Font("ＭＳ ゴシック", fontSize, FontStyle.Bold)

                    W = "体験版"
                    ' A 5000 mm layout width keeps the text on one line, so the measured width and
                    ' height can centre it.
                    ss = g.MeasureString(W, fnt, 5000, sf)
                    ' The text is centred on x = 105 mm and repeated at PTop + 40, 90, 140, 190
                    ' and 240 mm, each centred vertically on that height. With PTop 12, the
                    ' centres fall at 52, 102, 152, 202 and 252 mm.
                    Lx = 105 - ss.Width / 2
                    Ly = PTop + 40 - ss.Height / 2
                    g.DrawString(W, fnt, Brushes.Silver, Lx, Ly)
                    Lx = 105 - ss.Width / 2
                    Ly = PTop + 90 - ss.Height / 2
                    g.DrawString(W, fnt, Brushes.Silver, Lx, Ly)
                    ' Siyoban5 records the watermark text, which marks the page as watermarked.
                    Siyoban5 = W
                    Lx = 105 - ss.Width / 2
                    Ly = PTop + 140 - ss.Height / 2
                    g.DrawString(W, fnt, Brushes.Silver, Lx, Ly)
                    Lx = 105 - ss.Width / 2
                    Ly = PTop + 190 - ss.Height / 2
                    g.DrawString(W, fnt, Brushes.Silver, Lx, Ly)


                    Lx = 105 - ss.Width / 2
                    Ly = PTop + 240 - ss.Height / 2
                    g.DrawString(W, fnt, Brushes.Silver, Lx, Ly)
                    ' These fixed values replace the zeros set at the start. The same set is
                    ' written in every watermark branch.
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

                '1.0は全体版にする2020_04_18
                fontSize = 72
                fnt.Dispose()
                fnt = New Font("ＭＳ ゴシック", fontSize, FontStyle.Bold)

                ' At 1.4 without an accepted code, the text is doubled with spaces and centred on
                ' x = 205 mm. It spans a wider page than the single form centred on 105 mm.
                W = "体験版　　　体験版"
                ss = g.MeasureString(W, fnt, 5000, sf)
                Lx = 205 - ss.Width / 2
                Ly = PTop + 40 - ss.Height / 2
                g.DrawString(W, fnt, Brushes.Silver, Lx, Ly)
                Lx = 205 - ss.Width / 2
                Ly = PTop + 90 - ss.Height / 2
                g.DrawString(W, fnt, Brushes.Silver, Lx, Ly)
                Lx = 205 - ss.Width / 2
                Ly = PTop + 140 - ss.Height / 2
                g.DrawString(W, fnt, Brushes.Silver, Lx, Ly)
                Lx = 205 - ss.Width / 2
                Ly = PTop + 190 - ss.Height / 2
                g.DrawString(W, fnt, Brushes.Silver, Lx, Ly)
                Siyoban5 = W

                Lx = 205 - ss.Width / 2
                Ly = PTop + 240 - ss.Height / 2
                g.DrawString(W, fnt, Brushes.Silver, Lx, Ly)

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
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)

                    '１行ずつ読み込み
                    lineStr = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    DatechkUsb = (LineInput(fileNO))
                    ReDim fileNos(0)
                    fileNos(0) = fileNO
                    FileClose(fileNos)
                    If lineStr = "一般壁量計算" Then
                        'Ka5HspCk1.exeが存在するかを調べる
                        For Each p In System.Diagnostics.Process.GetProcesses()

                            If p.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, DatechkUsb)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                GoTo ProcChk7
                            End If
                        Next
                        PTypeChk = 1
ProcChk7:
                    ElseIf lineStr = "一般壁量計算Pro" Then
                        'Ka5HspCk3.exeが存在するかを調べる
                        For Each p In System.Diagnostics.Process.GetProcesses()

                            If p.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, DatechkUsb)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo ProcChk8
                            End If

                        Next
                        PTypeChk = 1
ProcChk8:
                    ElseIf lineStr = "性能表示計算" Then
                        'Ka5HspCk2.exeが存在するかを調べる
                        For Each p In System.Diagnostics.Process.GetProcesses()

                            If p.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, DatechkUsb)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                GoTo ProcChk9
                            End If
                        Next
                        PTypeChk = 1
ProcChk9:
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
                Dim bytConvert() As Byte = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytConvert)
                Time_PASSWORD1(0) = ""
                '0　作成年時分　確認用
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                End If
                Time_PASSWORD1(3) = ""
                Dim rkTKG5 As Microsoft.Win32.RegistryKey
                rkTKG5 = Microsoft.Win32.Registry.CurrentUser
                rkTKG5 = rkTKG5.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If rkTKG5 Is Nothing Then
                Else
                    W = rkTKG5.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = rkTKG5.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = rkTKG5.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = rkTKG5.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If

                    Time_PASSWORD1(2) = rkTKG5.GetValue("ProNo08")
                    W = rkTKG5.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                    W = rkTKG5.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                End If
                PTypeChk = 1
                If PASSWORD1 = "" Then
                Else
                    PasswordCHK38()
                End If
            End If
            ' Only a failed re-check draws the watermark here.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
            Else

                fontSize = 72
                fnt.Dispose()
                fnt = New Font("ＭＳ ゴシック", fontSize, FontStyle.Bold)

                W = "体験版"
                ss = g.MeasureString(W, fnt, 5000, sf)
                Lx = 105 - ss.Width / 2
                Ly = PTop + 40 - ss.Height / 2
                g.DrawString(W, fnt, Brushes.Silver, Lx, Ly)
                Siyoban5 = W
                Lx = 105 - ss.Width / 2
                Ly = PTop + 90 - ss.Height / 2
                g.DrawString(W, fnt, Brushes.Silver, Lx, Ly)
                Lx = 105 - ss.Width / 2
                Ly = PTop + 140 - ss.Height / 2
                g.DrawString(W, fnt, Brushes.Silver, Lx, Ly)
                Lx = 105 - ss.Width / 2
                Ly = PTop + 190 - ss.Height / 2
                g.DrawString(W, fnt, Brushes.Silver, Lx, Ly)


                Lx = 105 - ss.Width / 2
                Ly = PTop + 240 - ss.Height / 2
                g.DrawString(W, fnt, Brushes.Silver, Lx, Ly)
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

            ' An unaccepted code at a scale other than 1.4 draws the single watermark without
            ' re-reading the work file or the settings.
            fontSize = 72
            fnt.Dispose()
            fnt = New Font("ＭＳ ゴシック", fontSize, FontStyle.Bold)

            W = "体験版"
            ss = g.MeasureString(W, fnt, 5000, sf)
            Lx = 105 - ss.Width / 2
            Ly = PTop + 40 - ss.Height / 2
            g.DrawString(W, fnt, Brushes.Silver, Lx, Ly)
            Lx = 105 - ss.Width / 2
            Ly = PTop + 90 - ss.Height / 2
            g.DrawString(W, fnt, Brushes.Silver, Lx, Ly)
            Lx = 105 - ss.Width / 2
            Ly = PTop + 140 - ss.Height / 2
            g.DrawString(W, fnt, Brushes.Silver, Lx, Ly)
            Siyoban5 = W
            Lx = 105 - ss.Width / 2
            Ly = PTop + 190 - ss.Height / 2
            g.DrawString(W, fnt, Brushes.Silver, Lx, Ly)


            Lx = 105 - ss.Width / 2
            Ly = PTop + 240 - ss.Height / 2
            g.DrawString(W, fnt, Brushes.Silver, Lx, Ly)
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

        ' Page numbers use 10.5 pt in InsatuFont.
        fontSize = 10.5
        fnt.Dispose()
        fnt = New Font(InsatuFont, fontSize, FontStyle.Regular)

        ' With page numbering on, the first matching case picks the number. For print jobs 31, 32
        ' and 33 with their drawing checked, PrintMaisu jumps forward to the page recorded in
        ' PageKiroku when that page is larger, and never moves back.
        If Checkページ印刷.Checked = True Then
            ' Example: INSATUNO 31 with PageKiroku(1) = 5 and PrintMaisu = 3 prints "- 5" and
            ' leaves PrintMaisu at 6 after the increment below. With PrintMaisu already 7, this
            ' case is skipped and a later one applies.
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu Then
                W = "- " & PageKiroku(1)
                PrintMaisu = PageKiroku(1)
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
                ' & binds more loosely than +, so PageKiroku(30) + 1 is added before the text is
                ' joined: PageKiroku(30) = 7 prints "- 8". Job 32 gives this same number whether
                ' 金物一覧表 is checked or not.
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
            ElseIf Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                W = "- " & PrintMaisu
            Else
                ' A positive start number shifts the printed number: PrintMaisu 4 with start text
                ' "10" prints "- 13". Fix truncates, so "2.9" counts as 2, and an empty or
                ' non-numeric entry falls to the case above.
                W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
            End If
            ' The counter advances once per call, after the number is chosen, so the next page
            ' follows on.
            PrintMaisu = PrintMaisu + 1
            ' Centred mode closes the dash pair and centres the text 90 mm right of PLeft at scale
            ' 1, or 180 mm at any other scale. Its bottom edge sits 275 mm below PTop.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                ss = g.MeasureString(W, fnt, 1000, sf)

                If HeimenBairitu = 1 Then
                    Lx = PLeft + 90 - ss.Width / 2
                Else
                    Lx = PLeft + 180 - ss.Width / 2
                End If

                Ly = PTop + 275 - ss.Height
                g.DrawString(W, fnt, Brushes.Black, Lx, Ly)
            Else
                ' Otherwise the number is right-aligned, with its right edge at PLeft + 175 mm at
                ' scale 1 or PLeft + 385 mm at other scales, and it sits 10 mm above PTop.
                ss = g.MeasureString(W, fnt, 1000, sf)
                If HeimenBairitu = 1 Then

                    Lx = PLeft + 175 - ss.Width
                Else
                    Lx = PLeft + 385 - ss.Width
                End If
                Ly = PTop - 10
                g.DrawString(W, fnt, Brushes.Black, Lx, Ly)
            End If
        End If
        ' Only the font, brush and pen created here are disposed. The stock Brushes used for
        ' drawing are shared and are left alone.
        fnt.Dispose()
        br.Dispose()
        pn.Dispose()
    End Sub
End Class
