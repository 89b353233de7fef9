' Draws the page header onto a Graphics set to millimetres: an optional date plus a fixed label
' and VERSION, the title from Komoku(0), optional qualification and name lines, a grey
' trial-version watermark, and a page number. Before drawing the watermark, it settles the licence
' state in the shared field PTypeChk. That state comes either from a work file plus a matching
' running process, or from a registry value handed to PasswordCHK28, PasswordCHK29 or
' PasswordCHK30. It reads and writes many form-level fields, such as PLeft, PTop, W, PrintMaisu,
' Siyoban5 and the PrintkakuninChk fields, so later print code sees the margins, watermark state
' and page counter this call leaves behind.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Imports System.Text

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub ヘッダー36作図(ByVal g As System.Drawing.Graphics)
        Dim pen黒 As New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim brush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FontSize2 As Single = 9
        Dim fnt2 As New System.Drawing.Font(InsatuFont, FontSize2, FontStyle.Regular)
        Dim Pro5 As Process
        Dim Sx, Sy As Single
        Dim sf As StringFormat = New StringFormat()
        Dim strline As String
        Dim ReadDateChk As Date

        ' The shared check fields and Siyoban5 are cleared on every call, so they hold the
        ' watermark values below only when this page actually drew the watermark.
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

        ' From here every coordinate, and every size returned by MeasureString, is in millimetres;
        ' font sizes stay in points.
        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter

        '************ページ設定   ********************
        If PrOffsetX <= 5 Then
            ' The left margin shrinks as PrOffsetX grows, up to 5, then is held at 15: an offset
            ' of 3 gives 17, and 5 and above both give 15, so the two branches meet.
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If

        ' Same scheme for the top: an offset of 2 gives PTop 13, and any offset of 5 or more gives
        ' 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        ' Centre-bottom page numbering moves the whole header 4 mm left, and the page-number
        ' position below is also measured from this shifted PLeft.
        If Check頁印刷中央下.Checked = True Then
            PLeft = PLeft - 4
        End If

        ' Val returns 0 for an empty or non-numeric DATEprint, so in that case the header line
        ' starts with the label alone and no date.
        If Val(DATEprint) = 0 Then
            W = "/壁Check５ " + VERSION + "/"
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If

        FontSize2 = 8
        ' The 9 pt font from the declaration is released and replaced by an 8 pt one, which all
        ' header text lines use.
        fnt2.Dispose()
        fnt2 = New System.Drawing.Font(InsatuFont, FontSize2, FontStyle.Regular)
        Sx = PLeft
        ' The header lines sit 3 mm apart; with HeimenBairitu 1.4 the block starts 5 mm above
        ' PTop, otherwise 10 mm above, and each later line keeps the same 5 mm difference.
        If HeimenBairitu = 1.4 Then
            Sy = PTop - 5
        Else
            Sy = PTop - 10
        End If

        g.DrawString(W, fnt2, System.Drawing.Brushes.Black, Sx, Sy)

        W = Komoku(0)
        Sx = PLeft
        If HeimenBairitu = 1.4 Then
            Sy = PTop - 2
        Else
            Sy = PTop - 7
        End If

        g.DrawString(W, fnt2, System.Drawing.Brushes.Black, Sx, Sy)
        ' Qualification and name lines are printed only when SikakuNamePrint is 1 and the matching
        ' Komoku entry is non-empty; the name takes the qualification's slot when there is no
        ' qualification.
        If SikakuNamePrint = 1 Then
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                Sx = PLeft
                If HeimenBairitu = 1.4 Then
                    Sy = PTop + 1
                Else
                    Sy = PTop - 4
                End If
                g.DrawString(W, fnt2, System.Drawing.Brushes.Black, Sx, Sy)
            End If
            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                If Komoku(7) <> "" Then
                    If HeimenBairitu = 1.4 Then
                        Sy = PTop + 4
                    Else
                        Sy = PTop - 1
                    End If
                Else
                    If HeimenBairitu = 1.4 Then
                        Sy = PTop + 1
                    Else
                        Sy = PTop - 4
                    End If
                End If
                Sx = PLeft
                g.DrawString(W, fnt2, System.Drawing.Brushes.Black, Sx, Sy)
            End If
        End If

        fnt2.Dispose()
        Dim psize As SizeF
        Dim bVal() As Byte
        Dim key1 As Microsoft.Win32.RegistryKey
        Dim bVal1() As Byte
        Dim key2 As Microsoft.Win32.RegistryKey
        Dim bVal2() As Byte
        Dim key3 As Microsoft.Win32.RegistryKey

        ' A PTypeChk of 1 skips this verification; any other value is checked again through the
        ' work file or the registry path.
        If PTypeChk <> 1 Then

            ' If any of the three companion executables sits beside the application, the state
            ' comes from the work file and a running process; otherwise it comes from the registry
            ' value.
            If Dir(Application.StartupPath & "\" & "Ka5HspCk2.exe") <> "" _
                    Or Dir(Application.StartupPath & "\" & "Ka5HspCk1.exe") <> "" _
                    Or Dir(Application.StartupPath & "\" & "Ka5HspCk3.exe") <> "" Then

                If Dir(TempPath & "ka5work.DAT") <> "" Then

                    fileNO = FreeFile()
                    ' The work file is read as three lines: a mode label, the USBID, and a date; a
                    ' missing line or a third line that cannot convert to Date raises an exception
                    ' here.
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    strline = LineInput(fileNO)
                    'USBID取得
                    USBID = LineInput(fileNO)
                    ReadDateChk = LineInput(fileNO)
                    FileClose(fileNO)

                    ' Each mode label requires one process name and yields one PTypeChk value. A
                    ' matching process with a day difference of zero between Datechk and the file
                    ' date sets that value. A matching process with any other difference calls
                    ' Me.Close and leaves PTypeChk as it was. No matching process, or an unknown
                    ' label, sets 1.
                    If strline = "一般壁量計算" Then
                        For Each Pro5 In Process.GetProcesses
                            If Pro5.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, ReadDateChk)) < 1 Then
                                    PTypeChk = 2789100
                                    GoTo ProChkEnd1
                                End If
                                ' Me.Close does not stop this method; execution jumps to the label
                                ' and drawing continues with PTypeChk unchanged.
                                Me.Close()
                                GoTo ProChkEnd1
                            End If
                        Next
                        ' Reached only when the whole process list was scanned without finding the
                        ' required name.
                        PTypeChk = 1
ProChkEnd1:
                    ElseIf strline = "一般壁量計算Pro" Then
                        For Each Pro5 In Process.GetProcesses
                            If Pro5.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, ReadDateChk)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo ProChkEnd2
                                End If
                                Me.Close()
                                GoTo ProChkEnd2
                            End If
                        Next
                        PTypeChk = 1
ProChkEnd2:
                    ElseIf strline = "性能表示計算" Then
                        For Each Pro5 In Process.GetProcesses
                            If Pro5.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, ReadDateChk)) < 1 Then
                                    PTypeChk = 3780268
                                    GoTo ProChkEnd3
                                End If
                                Me.Close()
                                GoTo ProChkEnd3
                            End If
                        Next
                        PTypeChk = 1
ProChkEnd3:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If

            Else
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                ' When the setting is empty, Close is requested but the code carries on: decoding
                ' an empty string gives an empty result, so PasswordCHK28 is skipped and PTypeChk
                ' stays 1.
                If PASSWORD1 = "" Then Me.Close()

                ' The stored setting must be valid Base64; anything else makes
                ' Convert.FromBase64String throw a FormatException.
                bVal = Convert.FromBase64String(PASSWORD1)

                'byteをStringに変換
                PASSWORD1 = Encoding.UTF8.GetString(bVal)

                Time_PASSWORD1(0) = ""      'URL情報
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                ' Each of the four settings contributes only when exactly four characters long,
                ' and then only its middle two characters: a value "x12y" adds "12". Any other
                ' length adds nothing, so the result is 0 to 8 characters.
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

                Time_PASSWORD1(3) = ""      'ﾌﾟﾛﾀﾞｸﾄＮｏ
                key1 = Registry.CurrentUser
                ' If the subkey cannot be opened, OpenSubKey returns Nothing, and
                ' Time_PASSWORD1(2) and (3) stay empty.
                key1 = key1.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If key1 Is Nothing Then
                Else
                    W = key1.GetValue("ProNo01")
                    ' Same four-character rule as the settings above, taking the two middle
                    ' characters of ProNo01 to ProNo04 in order.
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = key1.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If
                    W = key1.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If
                    W = key1.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If
                    Time_PASSWORD1(2) = key1.GetValue("ProNo08")                'IPアドレス
                    W = key1.GetValue("ProNo09")
                    ' The three ProNo values are joined with "-": values "a", "b" and "c" give
                    ' "a-b-c". A missing value becomes Nothing, which adds no text, leaving two
                    ' dashes around the others.
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                    W = key1.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                End If
                ' PTypeChk is forced to 1 before the check, so its value afterwards is whatever
                ' PasswordCHK28 leaves, or 1 if PasswordCHK28 is not called.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK28()
                End If
            End If
        End If

        ' The watermark layout differs by HeimenBairitu: with 1.4, a non-qualifying state gets a
        ' doubled text centred at 205 mm, while the re-check path still centres on 105 mm.
        If HeimenBairitu = 1.4 Then
            ' And binds tighter than Or, so 3780268 and 1681963370 qualify alone, while the other
            ' four values need both TaiSinTokyu and TaiHuTokyu to be 1. For example, 2789100 with
            ' TaiHuTokyu 2 fails and goes to the doubled watermark.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                If Dir(Application.StartupPath & "\" & "Ka5HspCk2.exe") <> "" _
                    Or Dir(Application.StartupPath & "\" & "Ka5HspCk1.exe") <> "" _
                    Or Dir(Application.StartupPath & "\" & "Ka5HspCk3.exe") <> "" Then

                    If Dir(TempPath & "ka5work.DAT") <> "" Then

                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        strline = LineInput(fileNO)
                        'USBID取得
                        USBID = LineInput(fileNO)
                        ReadDateChk = LineInput(fileNO)
                        FileClose(fileNO)

                        If strline = "一般壁量計算" Then
                            For Each Pro5 In Process.GetProcesses
                                If Pro5.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, ReadDateChk)) < 1 Then
                                        PTypeChk = 2789100
                                        GoTo ProChkEnd4
                                    End If
                                    Me.Close()
                                    GoTo ProChkEnd4
                                End If
                            Next
                            PTypeChk = 1
ProChkEnd4:
                        ElseIf strline = "一般壁量計算Pro" Then
                            For Each Pro5 In Process.GetProcesses
                                If Pro5.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, ReadDateChk)) < 1 Then
                                        PTypeChk = 2789200
                                        GoTo ProChkEnd5
                                    End If
                                    Me.Close()
                                    GoTo ProChkEnd5
                                End If
                            Next
                            PTypeChk = 1
ProChkEnd5:
                        ElseIf strline = "性能表示計算" Then
                            For Each Pro5 In Process.GetProcesses
                                If Pro5.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, ReadDateChk)) < 1 Then
                                        PTypeChk = 3780268
                                        GoTo ProChkEnd6
                                    End If
                                    Me.Close()
                                    GoTo ProChkEnd6
                                End If
                            Next
                            PTypeChk = 1
ProChkEnd6:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If

                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then Me.Close()
                    bVal1 = Convert.FromBase64String(PASSWORD1)

                    'byteをStringに変換
                    PASSWORD1 = Encoding.UTF8.GetString(bVal1)


                    Time_PASSWORD1(0) = ""      'URL情報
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

                    Time_PASSWORD1(3) = ""      'ﾌﾟﾛﾀﾞｸﾄＮｏ
                    key2 = Registry.CurrentUser
                    key2 = key2.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If key2 Is Nothing Then
                    Else
                        W = key2.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = key2.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                        End If
                        W = key2.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                        End If
                        W = key2.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = key2.GetValue("ProNo08")                'IPアドレス
                        W = key2.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                        W = key2.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W

                    End If
                    ' As before, 1 is the fallback when PasswordCHK29 does not set a qualifying
                    ' value.
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK29()
                    End If
                End If
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                Else
                    FontSize2 = 72
                    fnt2 = New System.Drawing.Font("ＭＳ ゴシック", FontSize2, FontStyle.Bold)
                    W = "体験版"
                    ' A layout width of 5000 mm keeps the 72 pt text on one line, so the measured
                    ' width gives a true centre: Sx = 105 − width/2 centres each copy on x = 105
                    ' mm.
                    psize = g.MeasureString(W, fnt2, 5000, sf)

                    ' Five copies are stacked 50 mm apart, centred at PTop + 40, 90, 140, 190 and
                    ' 240.
                    Sx = 105 - psize.Width / 2
                    Sy = PTop + 40 - psize.Height / 2
                    g.DrawString(W, fnt2, System.Drawing.Brushes.Silver, Sx, Sy)
                    Sx = 105 - psize.Width / 2
                    Sy = PTop + 90 - psize.Height / 2
                    g.DrawString(W, fnt2, System.Drawing.Brushes.Silver, Sx, Sy)
                    ' Siyoban5 records the watermark text, so code reading it after this call can
                    ' tell a watermark was drawn.
                    Siyoban5 = W
                    Sx = 105 - psize.Width / 2
                    Sy = PTop + 140 - psize.Height / 2
                    g.DrawString(W, fnt2, System.Drawing.Brushes.Silver, Sx, Sy)
                    Sx = 105 - psize.Width / 2
                    Sy = PTop + 190 - psize.Height / 2
                    g.DrawString(W, fnt2, System.Drawing.Brushes.Silver, Sx, Sy)
                    Sx = 105 - psize.Width / 2
                    Sy = PTop + 240 - psize.Height / 2
                    g.DrawString(W, fnt2, System.Drawing.Brushes.Silver, Sx, Sy)

                    ' These fixed values, set only when the watermark is drawn, replace the zeros
                    ' from the start of the method; the same set is used in every watermark
                    ' branch.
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
                FontSize2 = 72
                fnt2 = New System.Drawing.Font("ＭＳ ゴシック", FontSize2, FontStyle.Bold)
                ' The doubled text, with full-width spaces between the two words, is centred on x
                ' = 205 mm, and Siyoban5 receives the whole doubled string.
                W = "体験版　　　体験版"
                psize = g.MeasureString(W, fnt2, 5000, sf)

                Sx = 205 - psize.Width / 2
                Sy = PTop + 40 - psize.Height / 2
                g.DrawString(W, fnt2, System.Drawing.Brushes.Silver, Sx, Sy)
                Sx = 205 - psize.Width / 2
                Sy = PTop + 90 - psize.Height / 2
                g.DrawString(W, fnt2, System.Drawing.Brushes.Silver, Sx, Sy)
                Sx = 205 - psize.Width / 2
                Sy = PTop + 140 - psize.Height / 2
                g.DrawString(W, fnt2, System.Drawing.Brushes.Silver, Sx, Sy)
                Sx = 205 - psize.Width / 2
                Sy = PTop + 190 - psize.Height / 2
                g.DrawString(W, fnt2, System.Drawing.Brushes.Silver, Sx, Sy)
                Siyoban5 = W
                Sx = 205 - psize.Width / 2
                Sy = PTop + 240 - psize.Height / 2
                g.DrawString(W, fnt2, System.Drawing.Brushes.Silver, Sx, Sy)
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

        ElseIf PTypeChk = 3780268 Or PTypeChk = 1681963370 Or (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
            ' For any HeimenBairitu other than 1.4, a qualifying state is verified again the same
            ' way, using PasswordCHK30; a non-qualifying state goes straight to the single-width
            ' watermark.
            If Dir(Application.StartupPath & "\" & "Ka5HspCk2.exe") <> "" _
                Or Dir(Application.StartupPath & "\" & "Ka5HspCk1.exe") <> "" _
                Or Dir(Application.StartupPath & "\" & "Ka5HspCk3.exe") <> "" Then

                If Dir(TempPath & "ka5work.DAT") <> "" Then

                    ' Uses the same three-line work-file format and the same process-matching
                    ' rules as the earlier branches.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    strline = LineInput(fileNO)
                    'USBID取得
                    USBID = LineInput(fileNO)
                    ReadDateChk = LineInput(fileNO)
                    FileClose(fileNO)

                    If strline = "一般壁量計算" Then
                        For Each Pro5 In Process.GetProcesses
                            If Pro5.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, ReadDateChk)) < 1 Then
                                    PTypeChk = 2789100
                                    GoTo ProChkEnd7
                                End If
                                Me.Close()
                                GoTo ProChkEnd7
                            End If
                        Next
                        PTypeChk = 1
ProChkEnd7:
                    ElseIf strline = "一般壁量計算Pro" Then
                        For Each Pro5 In Process.GetProcesses
                            If Pro5.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, ReadDateChk)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo ProChkEnd8
                                End If
                                Me.Close()
                                GoTo ProChkEnd8
                            End If
                        Next
                        PTypeChk = 1
ProChkEnd8:
                    ElseIf strline = "性能表示計算" Then
                        For Each Pro5 In Process.GetProcesses
                            If Pro5.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, ReadDateChk)) < 1 Then
                                    PTypeChk = 3780268
                                    GoTo ProChkEnd9
                                End If
                                Me.Close()
                                GoTo ProChkEnd9
                            End If
                        Next
                        PTypeChk = 1
ProChkEnd9:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If

            Else
                ' Same registry path again, with the same empty-string and Base64 behaviour.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then Me.Close()
                bVal2 = Convert.FromBase64String(PASSWORD1)

                'byteをStringに変換
                PASSWORD1 = Encoding.UTF8.GetString(bVal2)


                Time_PASSWORD1(0) = ""      'URL情報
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

                Time_PASSWORD1(3) = ""      'ﾌﾟﾛﾀﾞｸﾄＮｏ
                key3 = Registry.CurrentUser
                key3 = key3.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If key3 Is Nothing Then
                Else
                    W = key3.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = key3.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If
                    W = key3.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If
                    W = key3.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If
                    Time_PASSWORD1(2) = key3.GetValue("ProNo08")                'IPアドレス
                    W = key3.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                    W = key3.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W

                End If
                ' 1 remains unless PasswordCHK30 sets a qualifying value.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK30()
                End If
            End If
            ' Only a state that still qualifies after this re-check skips the watermark; otherwise
            ' five single copies are drawn on x = 105 mm.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
            Else
                FontSize2 = 72
                fnt2 = New System.Drawing.Font("ＭＳ ゴシック", FontSize2, FontStyle.Bold)
                W = "体験版"
                psize = g.MeasureString(W, fnt2, 5000, sf)

                Sx = 105 - psize.Width / 2
                Sy = PTop + 40 - psize.Height / 2
                g.DrawString(W, fnt2, System.Drawing.Brushes.Silver, Sx, Sy)
                Siyoban5 = W
                Sx = 105 - psize.Width / 2
                Sy = PTop + 90 - psize.Height / 2
                g.DrawString(W, fnt2, System.Drawing.Brushes.Silver, Sx, Sy)
                Sx = 105 - psize.Width / 2
                Sy = PTop + 140 - psize.Height / 2
                g.DrawString(W, fnt2, System.Drawing.Brushes.Silver, Sx, Sy)
                Sx = 105 - psize.Width / 2
                Sy = PTop + 190 - psize.Height / 2
                g.DrawString(W, fnt2, System.Drawing.Brushes.Silver, Sx, Sy)
                Sx = 105 - psize.Width / 2
                Sy = PTop + 240 - psize.Height / 2
                g.DrawString(W, fnt2, System.Drawing.Brushes.Silver, Sx, Sy)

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
            FontSize2 = 72
            fnt2 = New System.Drawing.Font("ＭＳ ゴシック", FontSize2, FontStyle.Bold)
            W = "体験版"
            psize = g.MeasureString(W, fnt2, 5000, sf)

            Sx = 105 - psize.Width / 2
            Sy = PTop + 40 - psize.Height / 2
            g.DrawString(W, fnt2, System.Drawing.Brushes.Silver, Sx, Sy)
            Sx = 105 - psize.Width / 2
            Sy = PTop + 90 - psize.Height / 2
            g.DrawString(W, fnt2, System.Drawing.Brushes.Silver, Sx, Sy)
            Sx = 105 - psize.Width / 2
            Sy = PTop + 140 - psize.Height / 2
            g.DrawString(W, fnt2, System.Drawing.Brushes.Silver, Sx, Sy)
            Siyoban5 = W
            Sx = 105 - psize.Width / 2
            Sy = PTop + 190 - psize.Height / 2
            g.DrawString(W, fnt2, System.Drawing.Brushes.Silver, Sx, Sy)
            Sx = 105 - psize.Width / 2
            Sy = PTop + 240 - psize.Height / 2
            g.DrawString(W, fnt2, System.Drawing.Brushes.Silver, Sx, Sy)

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

        FontSize2 = 10.5
        fnt2.Dispose()
        fnt2 = New System.Drawing.Font(InsatuFont, FontSize2, FontStyle.Regular)

        ' The page number is built as "- n". The first three cases jump PrintMaisu forward to a
        ' stored PageKiroku page when that page is higher, so numbering continues from an earlier
        ' section. The counter then advances by one for the next page.
        If Checkページ印刷.Checked = True Then
            ' Example: INSATUNO 31 with PageKiroku(1) = 6 and PrintMaisu = 2 prints "- 6", then
            ' leaves PrintMaisu at 7 after the increment.
            If INSATUNO = 31 And Check平面図.Checked = True And PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu Then
                W = "- " & PageKiroku(1)
                PrintMaisu = PageKiroku(1)
            ElseIf INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
                ' + binds tighter than &, so the sum is taken first: PageKiroku(30) = 4 prints "-
                ' 5". Both states of Check金物一覧表 give the same result.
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
                ' The start number offsets the counter: PrintMaisu 3 with a start number of 5
                ' prints "- 7" (3 + 5 − 1).
                W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
            End If
            PrintMaisu = PrintMaisu + 1

            If Check頁印刷中央下.Checked = True Then
                ' The centred form wraps the number as "- 7 -", and is centred on PLeft + 90, or
                ' PLeft + 180 for any HeimenBairitu other than 1. Its baseline box ends at PTop +
                ' 275.
                W = W + " -"
                psize = g.MeasureString(W, fnt2, 1000, sf)
                If HeimenBairitu = 1 Then
                    Sx = PLeft + 90 - psize.Width / 2
                Else
                    Sx = PLeft + 180 - psize.Width / 2
                End If
                Sy = PTop + 275 - psize.Height
                g.DrawString(W, fnt2, System.Drawing.Brushes.Black, Sx, Sy)
            Else
                psize = g.MeasureString(W, fnt2, 1000, sf)
                ' The right-aligned form ends at PLeft + 175, or PLeft + 385 for other scales:
                ' with PLeft 15 and a 6 mm wide number, Sx = 184. It sits 10 mm above PTop.
                If HeimenBairitu = 1 Then
                    Sx = PLeft + 175 - psize.Width
                Else
                    Sx = PLeft + 385 - psize.Width
                End If
                Sy = PTop - 10
                g.DrawString(W, fnt2, System.Drawing.Brushes.Black, Sx, Sy)
            End If
        End If
        fnt2.Dispose()
        brush.Dispose()
        pen黒.Dispose()
    End Sub

End Class
