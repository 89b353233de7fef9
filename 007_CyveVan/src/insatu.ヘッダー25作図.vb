' Draws the shared header, the trial watermark and the page number onto one printed page, working
' in millimetres on the Graphics object it is given. It places the header from the printer
' offsets, checks the licence state held in PTypeChk, and refreshes that state from a work file
' and running processes or from registry values. Whenever the licence code is not an accepted one,
' it tiles the watermark text down the page and sets the PrintkakuninChk fields and Siyoban5 as
' markers that other code can read. It ends by writing the page number from PrintMaisu and the
' PageKiroku table and advancing the counter, but only while page printing is ticked.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Partial Public Class insatu
    Inherits System.Windows.Forms.Form
#Disable Warning BC42105 ' 関数がすべてのコード パスで値を返していません
    Private Sub ヘッダー25作図(g As System.Drawing.Graphics)


        ' AAA receives the first line of the work file, which selects which helper process must be
        ' running for the licence check.
        Dim AAA As String
        ' Third line of the work file, converted to a Date so it can be compared in days with
        ' Datechk.
        Dim 認証年月日2 As Date

        Dim p As Pen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim 太ペン As SolidBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' Starting point size only; the header text, watermark and page number each reassign
        ' ZENKAKU and build a new font before drawing.
        Dim ZENKAKU As Single = 9
        Dim fnt As System.Drawing.Font = New System.Drawing.Font(Module1.InsatuFont, ZENKAKU, FontStyle.Regular)
        Dim processes As System.Diagnostics.Process

        Dim px, py As Single
        Dim fontSize As System.Drawing.SizeF
        ' A default StringFormat is passed to every MeasureString call, so widths and heights come
        ' from the same layout rules DrawString uses.
        Dim sf As New System.Drawing.StringFormat() 'Stringの描画に必要

        ' All ten marker fields and Siyoban5 are cleared first, so they keep these values unless
        ' this page ends up drawing the watermark.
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

        With g

            ' From here on every coordinate is in millimetres, which is why page widths of 210 and
            ' 410 and offsets such as 275 appear directly below.
            .PageUnit = GraphicsUnit.Millimeter
            ' The left margin absorbs small hardware offsets: an offset of 3 gives 20 - 3 = 17 mm,
            ' while any offset above 5 uses a flat 15 mm, the same value an offset of exactly 5
            ' produces.
            If PrOffsetX <= 5 Then
                PLeft = 20 - PrOffsetX
            Else
                PLeft = 15
            End If

            ' Same rule for the top: an offset of 2 gives 15 - 2 = 13 mm, and any offset above 5
            ' gives a flat 10 mm.
            If PrOffsetY <= 5 Then
                PTop = 15 - PrOffsetY
            Else
                PTop = 10
            End If
            ' When the page number goes at the bottom centre, the whole header moves 4 mm to the
            ' left.
            If Check頁印刷中央下.Checked = True Then
                PLeft = PLeft - 4
            End If

            ' Val returns 0 for an empty or non-numeric DATEprint, so in that case the stamp
            ' carries only the version; otherwise the date text comes first.
            If Val(DATEprint) = 0 Then
                W = "/壁Check５ " + VERSION + "/"
            Else
                W = DATEprint & "  /壁Check５ " & VERSION & "/"
            End If

            ZENKAKU = 8
            fnt = New System.Drawing.Font(Module1.InsatuFont, ZENKAKU, FontStyle.Regular)
            px = PLeft
            ' With HeimenBairitu = 1.4 the header rows sit 5 mm lower than for any other value;
            ' every row below keeps that same 5 mm difference.
            If HeimenBairitu = 1.4 Then
                py = PTop - 5
            Else
                py = PTop - 10
            End If
            .DrawString(W, fnt, Brushes.Black, px, py)

            ' First header row, 3 mm under the stamp line.
            W = Komoku(0)
            px = PLeft
            If HeimenBairitu = 1.4 Then
                py = PTop - 2
            Else
                py = PTop - 7
            End If
            .DrawString(W, fnt, Brushes.Black, px, py)
            ' The qualification and name rows print only when SikakuNamePrint is 1, and each
            ' prints only when its text is not empty.
            If Me.SikakuNamePrint = 1 Then
                If Komoku(7) <> "" Then
                    W = "資格：" & Komoku(7)
                    px = PLeft
                    If HeimenBairitu = 1.4 Then
                        py = PTop + 1
                    Else
                        py = PTop - 4
                    End If
                    .DrawString(W, fnt, Brushes.Black, px, py)
                End If
                If Komoku(4) <> "" Then
                    W = "氏名：" & Komoku(4)
                    ' When there is no qualification row, the name moves up to take its place
                    ' (PTop + 1 instead of PTop + 4 for 1.4), so the two rows never leave a gap.
                    If Komoku(7) <> "" Then
                        If HeimenBairitu = 1.4 Then
                            py = PTop + 4
                        Else
                            py = PTop - 1
                        End If
                    Else
                        If HeimenBairitu = 1.4 Then
                            py = PTop + 1
                        Else
                            py = PTop - 4
                        End If
                    End If
                    px = PLeft
                    .DrawString(W, fnt, Brushes.Black, px, py)
                End If
            End If

            ' The licence state is re-evaluated only while PTypeChk is something other than 1;
            ' when it is already 1 this whole block is skipped and the watermark logic below uses
            ' the value as it stands.
            If PTypeChk <> 1 Then
                ' If any of the three helper executables is present beside the application, the
                ' licence comes from the work file and the running processes; otherwise it comes
                ' from the registry.
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then

                    ' Without the work file, the state falls straight to 1.
                    If Dir(TempPath & "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        ' The work file is read as exactly three lines in order: a category, the
                        ' USBID value and a date. A shorter file makes LineInput fail.
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        'ver5.1.0
                        AAA = LineInput(fileNO)   'ver5.1.0
                        USBID = LineInput(fileNO) 'ver5.1.0
                        認証年月日2 = LineInput(fileNO)
                        FileClose(fileNO)
                        ' Each category is paired with one helper process name. A match whose date
                        ' is within the same day sets that category's code; a match on another day
                        ' closes the form; when no matching process is found, the loop ends and
                        ' the state becomes 1.
                        Select Case AAA
                            Case "一般壁量計算"

                                For Each processes In System.Diagnostics.Process.GetProcesses()
                                    If processes.ProcessName = "Ka5HspCk1" Then
                                        ' DateDiff with "d" counts day boundaries crossed, so the
                                        ' absolute value is below 1 only when both dates fall on
                                        ' the same calendar day; a difference of one day, in
                                        ' either direction, already fails.
                                        If System.Math.Abs(DateDiff("d", Datechk, 認証年月日2)) < 1 Then
                                            PTypeChk = 2789100
                                            ' Exit Select leaves both the loop and the Select,
                                            ' which is what skips the PTypeChk = 1 line that
                                            ' follows the loop.
                                            Exit Select
                                        Else
                                            ' On this branch the form is closed and PTypeChk is
                                            ' not assigned, so it keeps whatever value it had
                                            ' before this block.
                                            Close()
                                            Exit Select
                                        End If
                                    End If
                                Next
                                PTypeChk = 1
                            Case "一般壁量計算Pro"

                                For Each processes In System.Diagnostics.Process.GetProcesses()
                                    If processes.ProcessName = "Ka5HspCk3" Then
                                        If System.Math.Abs(DateDiff("d", Datechk, 認証年月日2)) < 1 Then
                                            PTypeChk = 2789200
                                            Exit Select
                                        Else
                                            Close()
                                            Exit Select
                                        End If
                                    End If
                                Next
                                PTypeChk = 1
                            Case "性能表示計算"

                                For Each processes In System.Diagnostics.Process.GetProcesses()
                                    If processes.ProcessName = "Ka5HspCk2" Then
                                        If System.Math.Abs(DateDiff("d", Datechk, 認証年月日2)) < 1 Then
                                            PTypeChk = 3780268
                                            Exit Select
                                        Else
                                            Close()
                                            Exit Select
                                        End If
                                    End If
                                Next
                                PTypeChk = 1
                            Case Else
                                ' Any category text other than the three listed gives state 1.
                                PTypeChk = 1
                        End Select
                    Else
                        PTypeChk = 1
                    End If
                Else
                    '登録ﾃﾞｰﾀ 読込み（シリアルNo 認証日）
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)

                    ' Me.Close does not leave the method, so execution continues to the Base64
                    ' decoding that follows.
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    Dim authInfo = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(authInfo)

                    ' Builds Time_PASSWORD1(0) from four settings. Only a value exactly 4
                    ' characters long adds anything, namely its 2nd and 3rd characters: "A12B"
                    ' adds "12", so four valid values give an 8-character result and any other
                    ' length adds nothing.
                    Time_PASSWORD1(0) = ""
                    W = GetSetting("CyveVan", "Settei", "Ktsc01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                    End If

                    ' Time_PASSWORD1(3) is built the same way from ProNo01 to ProNo04 under the
                    ' key abhKbPw in the current user's hive.
                    Time_PASSWORD1(3) = ""
                    Dim regkey3 As RegistryKey = Registry.CurrentUser
                    regkey3 = regkey3.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    ' A missing key jumps to the label with both Time_PASSWORD1(2) and
                    ' Time_PASSWORD1(3) left empty, so they are cleared before the jump.
                    If regkey3 Is Nothing Then
                        GoTo PASSWORD_ERROR4
                    End If
                    W = CStr(regkey3.GetValue("ProNo01"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = CStr(regkey3.GetValue("ProNo02"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If
                    W = CStr(regkey3.GetValue("ProNo03"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If
                    W = CStr(regkey3.GetValue("ProNo04"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If

                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens; missing
                    ' values become empty strings, so all three missing gives "--".
                    Time_PASSWORD1(2) = CStr(regkey3.GetValue("ProNo08"))
                    W = CStr(regkey3.GetValue("ProNo09"))

                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                    W = CStr(regkey3.GetValue("ProNo10"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W

PASSWORD_ERROR4:

                    ' The state is reset to 1 before the check, so it stays 1 unless PasswordCHK25
                    ' assigns another value, and stays 1 outright when the decoded password is
                    ' empty.
                    PTypeChk = 1

                    If PASSWORD1 <> "" Then
                        Call PasswordCHK25()
                    End If
                End If
            End If
            ' Second stage: decides whether to draw the watermark. HeimenBairitu = 1.4 takes this
            ' branch and every other value takes the Else branch further down.
            If HeimenBairitu = 1.4 Then
                ' Accepted codes: two are accepted on their own and four more only when
                ' TaiSinTokyu and TaiHuTokyu are both 1. Any other value, including 1, goes
                ' straight to the watermark.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                    ' Even with an accepted code, the licence is checked again on every page using
                    ' the same work-file and process steps as above.
                    If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then

                        If Dir(TempPath & "ka5work.DAT") <> "" Then
                            fileNO = FreeFile()
                            FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                            'ver5.1.0
                            AAA = LineInput(fileNO)
                            USBID = LineInput(fileNO) 'ver5.1.0
                            認証年月日2 = LineInput(fileNO)
                            FileClose(fileNO)
                            Select Case AAA
                                Case "一般壁量計算"

                                    For Each processes In System.Diagnostics.Process.GetProcesses()
                                        If processes.ProcessName = "Ka5HspCk1" Then
                                            If System.Math.Abs(DateDiff("d", Datechk, 認証年月日2)) < 1 Then
                                                PTypeChk = 2789100
                                                Exit Select
                                            Else
                                                Close()
                                                Exit Select
                                            End If
                                        End If
                                    Next
                                    PTypeChk = 1
                                Case "一般壁量計算Pro"

                                    For Each processes In System.Diagnostics.Process.GetProcesses()
                                        If processes.ProcessName = "Ka5HspCk3" Then
                                            If System.Math.Abs(DateDiff("d", Datechk, 認証年月日2)) < 1 Then
                                                PTypeChk = 2789200
                                                Exit Select
                                            Else
                                                Close()
                                                Exit Select
                                            End If
                                        End If
                                    Next

                                    PTypeChk = 1
                                Case "性能表示計算"

                                    For Each processes In System.Diagnostics.Process.GetProcesses()
                                        If processes.ProcessName = "Ka5HspCk2" Then
                                            If System.Math.Abs(DateDiff("d", Datechk, 認証年月日2)) < 1 Then
                                                PTypeChk = 3780268
                                                Exit Select
                                            Else
                                                Close()
                                                Exit Select
                                            End If
                                        End If
                                    Next

                                    PTypeChk = 1
                                Case Else
                                    PTypeChk = 1
                            End Select
                        Else
                            PTypeChk = 1
                        End If
                    Else

                        ' Same registry reading as in the first stage, but the check at the end is
                        ' PasswordCHK26.
                        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                        If PASSWORD1 = "" Then
                            Me.Close()
                        End If
                        Dim authInfo = System.Convert.FromBase64String(PASSWORD1)
                        PASSWORD1 = System.Text.Encoding.UTF8.GetString(authInfo) 'Base64形式から文字列への変換
                        Time_PASSWORD1(0) = ""
                        W = GetSetting("CyveVan", "Settei", "Ktsc01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(0) = Mid(W, 2, 2)
                        End If
                        W = GetSetting("CyveVan", "Settei", "Ktsc02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                        End If
                        W = GetSetting("CyveVan", "Settei", "Ktsc03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                        End If
                        W = GetSetting("CyveVan", "Settei", "Ktsc04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                        End If

                        Time_PASSWORD1(3) = ""
                        Dim regkey3 As RegistryKey = Registry.CurrentUser
                        regkey3 = regkey3.OpenSubKey(abhKbPw)
                        Time_PASSWORD1(2) = ""
                        If regkey3 Is Nothing Then
                            GoTo PASSWORD_ERROR6
                        End If
                        W = CStr(regkey3.GetValue("ProNo01"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = CStr(regkey3.GetValue("ProNo02"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                        End If
                        W = CStr(regkey3.GetValue("ProNo03"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                        End If
                        W = CStr(regkey3.GetValue("ProNo04"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                        End If

                        Time_PASSWORD1(2) = CStr(regkey3.GetValue("ProNo08"))
                        W = CStr(regkey3.GetValue("ProNo09"))

                        Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                        W = CStr(regkey3.GetValue("ProNo10"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W

PASSWORD_ERROR6:

                        ' Reset to 1 so that only PasswordCHK26 can bring the state back to an
                        ' accepted code.
                        PTypeChk = 1

                        If PASSWORD1 <> "" Then
                            Call PasswordCHK26()
                        End If
                    End If

                    ' An empty Then branch means an accepted code after the re-check draws
                    ' nothing; only a failed re-check reaches the watermark in the Else branch.
                    If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                    Else
                        ' The watermark uses a 72-point bold font, so its height is measured
                        ' rather than assumed.
                        ZENKAKU = 72
                        fnt = New System.Drawing.Font("ＭＳ ゴシック", ZENKAKU, FontStyle.Bold)
                        ' 文字列の大きさを定める
                        W = "体験版"
                        ' A layout width of 5000 keeps the text on a single line, so the measured
                        ' width is the full text width.
                        fontSize = g.MeasureString(W, fnt, 5000, sf)
                        ' 文字列を描画するときの初期位置を定める
                        px = (210 / 2) - (fontSize.Width / 2)
                        ' Five copies are drawn 50 mm apart, at PTop + 40, 90, 140, 190 and 240;
                        ' subtracting half the height centres each copy on its row.
                        py = PTop + 40 - (fontSize.Height / 2)
                        ' 文字列を描画する
                        g.DrawString(W, fnt, Brushes.Silver, px, py)

                        px = (210 / 2) - (fontSize.Width / 2)
                        py = PTop + 90 - (fontSize.Height / 2)
                        g.DrawString(W, fnt, Brushes.Silver, px, py)
                        ' Siyoban5 receives the watermark text, giving other code a string test
                        ' for whether this page was marked.
                        Siyoban5 = W

                        px = (210 / 2) - (fontSize.Width / 2)
                        py = PTop + 140 - (fontSize.Height / 2)
                        g.DrawString(W, fnt, Brushes.Silver, px, py)

                        px = (210 / 2) - (fontSize.Width / 2)
                        py = PTop + 190 - (fontSize.Height / 2)
                        g.DrawString(W, fnt, Brushes.Silver, px, py)

                        px = (210 / 2) - (fontSize.Width / 2)
                        py = PTop + 240 - (fontSize.Height / 2)
                        g.DrawString(W, fnt, Brushes.Silver, px, py)

                        ' These fixed values mark a watermarked page; they stay 0 when no
                        ' watermark is drawn.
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
                    ' The code was not accepted before the re-check in this 1.4 branch, so a
                    ' doubled text is drawn instead, centred on 410 mm.
                    ZENKAKU = 72
                    fnt = New System.Drawing.Font("ＭＳ ゴシック", ZENKAKU, FontStyle.Bold)
                    ' 文字列の大きさを定める
                    W = "体験版" + "　　　" + "体験版"
                    fontSize = g.MeasureString(W, fnt, 5000, sf)
                    ' 文字列を描画するときの初期位置を定める
                    px = (410 / 2) - (fontSize.Width / 2)
                    py = PTop + 40 - (fontSize.Height / 2)
                    ' 文字列を描画する
                    g.DrawString(W, fnt, Brushes.Silver, px, py)

                    px = (410 / 2) - (fontSize.Width / 2)
                    py = PTop + 90 - (fontSize.Height / 2)
                    g.DrawString(W, fnt, Brushes.Silver, px, py)

                    px = (410 / 2) - (fontSize.Width / 2)
                    py = PTop + 140 - (fontSize.Height / 2)
                    g.DrawString(W, fnt, Brushes.Silver, px, py)

                    px = (410 / 2) - (fontSize.Width / 2)
                    py = PTop + 190 - (fontSize.Height / 2)
                    g.DrawString(W, fnt, Brushes.Silver, px, py)

                    ' Set after the fourth copy here, with the same result because W does not
                    ' change between copies.
                    Siyoban5 = W

                    px = (410 / 2) - (fontSize.Width / 2)
                    py = PTop + 240 - (fontSize.Height / 2)
                    g.DrawString(W, fnt, Brushes.Silver, px, py)

                    ' Same marker values as the single-width watermark.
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
                ' Branch for any HeimenBairitu other than 1.4: the same accepted-code test and
                ' re-check, ending in PasswordCHK27.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                    If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then

                        If Dir(TempPath & "ka5work.DAT") <> "" Then
                            fileNO = FreeFile()
                            FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                            'ver5.1.0
                            AAA = LineInput(fileNO)
                            USBID = LineInput(fileNO) 'ver5.1.0
                            認証年月日2 = LineInput(fileNO)
                            FileClose(fileNO)
                            Select Case AAA
                                Case "一般壁量計算"

                                    For Each processes In System.Diagnostics.Process.GetProcesses()
                                        If processes.ProcessName = "Ka5HspCk1" Then
                                            If System.Math.Abs(DateDiff("d", Datechk, 認証年月日2)) < 1 Then
                                                PTypeChk = 2789100
                                                Exit Select
                                            Else
                                                Close()
                                                Exit Select
                                            End If
                                        End If
                                    Next
                                    PTypeChk = 1
                                Case "一般壁量計算Pro"

                                    For Each processes In System.Diagnostics.Process.GetProcesses()
                                        If processes.ProcessName = "Ka5HspCk3" Then
                                            If System.Math.Abs(DateDiff("d", Datechk, 認証年月日2)) < 1 Then
                                                PTypeChk = 2789200
                                                Exit Select
                                            Else
                                                Close()
                                                Exit Select
                                            End If
                                        End If
                                    Next

                                    PTypeChk = 1
                                Case "性能表示計算"

                                    For Each processes In System.Diagnostics.Process.GetProcesses()
                                        If processes.ProcessName = "Ka5HspCk2" Then
                                            If System.Math.Abs(DateDiff("d", Datechk, 認証年月日2)) < 1 Then
                                                PTypeChk = 3780268
                                                Exit Select
                                            Else
                                                Close()
                                                Exit Select
                                            End If
                                        End If
                                    Next

                                    PTypeChk = 1
                                Case Else
                                    PTypeChk = 1
                            End Select
                        Else
                            PTypeChk = 1
                        End If
                    Else

                        ' Same registry reading again; PasswordCHK27 is the check that follows.
                        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                        If PASSWORD1 = "" Then
                            Me.Close()
                        End If
                        Dim authInfo = System.Convert.FromBase64String(PASSWORD1)
                        PASSWORD1 = System.Text.Encoding.UTF8.GetString(authInfo) 'Base64形式から文字列への変換
                        Time_PASSWORD1(0) = ""
                        W = GetSetting("CyveVan", "Settei", "Ktsc01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(0) = Mid(W, 2, 2)
                        End If
                        W = GetSetting("CyveVan", "Settei", "Ktsc02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                        End If
                        W = GetSetting("CyveVan", "Settei", "Ktsc03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                        End If
                        W = GetSetting("CyveVan", "Settei", "Ktsc04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                        End If

                        Time_PASSWORD1(3) = ""
                        Dim regkey3 As RegistryKey = Registry.CurrentUser
                        regkey3 = regkey3.OpenSubKey(abhKbPw)
                        Time_PASSWORD1(2) = ""
                        If regkey3 Is Nothing Then
                            GoTo PASSWORD_ERROR5
                        End If
                        W = CStr(regkey3.GetValue("ProNo01"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = CStr(regkey3.GetValue("ProNo02"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                        End If
                        W = CStr(regkey3.GetValue("ProNo03"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                        End If
                        W = CStr(regkey3.GetValue("ProNo04"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                        End If

                        Time_PASSWORD1(2) = CStr(regkey3.GetValue("ProNo08"))
                        W = CStr(regkey3.GetValue("ProNo09"))

                        Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                        W = CStr(regkey3.GetValue("ProNo10"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W

PASSWORD_ERROR5:

                        ' Reset to 1 so that only PasswordCHK27 can set an accepted code.
                        PTypeChk = 1

                        If PASSWORD1 <> "" Then
                            Call PasswordCHK27()
                        End If
                    End If

                    ' An empty Then again: only a failed re-check falls through to the
                    ' single-width watermark.
                    If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                    Else
                        ZENKAKU = 72
                        fnt = New System.Drawing.Font("ＭＳ ゴシック", ZENKAKU, FontStyle.Bold)
                        ' 文字列の大きさを定める
                        W = "体験版"
                        fontSize = g.MeasureString(W, fnt, 5000, sf)
                        ' 文字列を描画するときの初期位置を定める
                        px = (210 / 2) - (fontSize.Width / 2)
                        py = PTop + 40 - (fontSize.Height / 2)
                        ' 文字列を描画する
                        g.DrawString(W, fnt, Brushes.Silver, px, py)
                        ' Here Siyoban5 is set right after the first copy; every path that draws
                        ' the watermark sets it at some point.
                        Siyoban5 = W

                        px = (210 / 2) - (fontSize.Width / 2)
                        py = PTop + 90 - (fontSize.Height / 2)
                        g.DrawString(W, fnt, Brushes.Silver, px, py)

                        px = (210 / 2) - (fontSize.Width / 2)
                        py = PTop + 140 - (fontSize.Height / 2)
                        g.DrawString(W, fnt, Brushes.Silver, px, py)

                        px = (210 / 2) - (fontSize.Width / 2)
                        py = PTop + 190 - (fontSize.Height / 2)
                        g.DrawString(W, fnt, Brushes.Silver, px, py)

                        px = (210 / 2) - (fontSize.Width / 2)
                        py = PTop + 240 - (fontSize.Height / 2)
                        g.DrawString(W, fnt, Brushes.Silver, px, py)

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
                    ' The code was already not accepted before the re-check, so the watermark is
                    ' drawn without reading the work file or the registry.
                    ZENKAKU = 72
                    fnt = New System.Drawing.Font("ＭＳ ゴシック", ZENKAKU, FontStyle.Bold)
                    ' 文字列の大きさを定める
                    W = "体験版"
                    fontSize = g.MeasureString(W, fnt, 5000, sf)
                    ' 文字列を描画するときの初期位置を定める
                    px = (210 / 2) - (fontSize.Width / 2)
                    py = PTop + 40 - (fontSize.Height / 2)
                    ' 文字列を描画する
                    g.DrawString(W, fnt, Brushes.Silver, px, py)

                    px = (210 / 2) - (fontSize.Width / 2)
                    py = PTop + 90 - (fontSize.Height / 2)
                    g.DrawString(W, fnt, Brushes.Silver, px, py)

                    px = (210 / 2) - (fontSize.Width / 2)
                    py = PTop + 140 - (fontSize.Height / 2)
                    g.DrawString(W, fnt, Brushes.Silver, px, py)
                    ' Set partway through the copies, which still leaves the same text in
                    ' Siyoban5.
                    Siyoban5 = W

                    px = (210 / 2) - (fontSize.Width / 2)
                    py = PTop + 190 - (fontSize.Height / 2)
                    g.DrawString(W, fnt, Brushes.Silver, px, py)

                    px = (210 / 2) - (fontSize.Width / 2)
                    py = PTop + 240 - (fontSize.Height / 2)
                    g.DrawString(W, fnt, Brushes.Silver, px, py)

                    ' Same marker values as every other watermark path, so readers of these fields
                    ' cannot tell which path drew it.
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

            ' The page number uses a 10.5-point font in the print font from Module1.
            ZENKAKU = 10.5
            fnt = New System.Drawing.Font(Module1.InsatuFont, ZENKAKU, FontStyle.Regular)

            ' When page printing is off the method returns here, so PrintMaisu is not advanced and
            ' the counter stays frozen for later pages.
            If Checkページ印刷.Checked = True Then
                ' For print job 31 with the plan ticked, the number jumps ahead to PageKiroku(1)
                ' when that is larger: with PageKiroku(1) = 5 and PrintMaisu = 3 the page shows "-
                ' 5" and the counter becomes 5 before the increment below.
                If (INSATUNO = 31) And Check平面図.Checked = True And PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu Then
                    W = "- " & PageKiroku(1)
                    PrintMaisu = PageKiroku(1)
                ElseIf (INSATUNO = 32) And Check金物一覧表.Checked = True And Check平面図金物.Checked = True And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
                    W = "- " & (PageKiroku(30) + 1)
                    PrintMaisu = PageKiroku(30) + 1
                ElseIf (INSATUNO = 32) And Check金物一覧表.Checked = False And Check平面図金物.Checked = True And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
                    W = "- " & (PageKiroku(30) + 1)
                    PrintMaisu = PageKiroku(30) + 1
                ElseIf (INSATUNO = 33) And Check性能平面図.Checked = True And PageKiroku(9) > 0 And PageKiroku(9) > PrintMaisu Then
                    W = "- " & PageKiroku(9)
                    PrintMaisu = PageKiroku(9)
                Else
                    ' With a cover page the plain counter is used and the start number is ignored.
                    If Me.Check表紙.Checked = True Then
                        W = "- " + CStr(PrintMaisu)
                    Else
                        ' Fix(Val(...)) turns a blank or non-numeric start number into 0, and
                        ' anything 0 or below falls back to the plain counter.
                        If Fix(Val(Me.Text印刷開始番号.Text)) <= 0 Then
                            W = "- " + CStr(PrintMaisu)
                        Else
                            ' The start number shifts the count: with PrintMaisu = 1 and a start
                            ' number of 5 the page shows "- 5", then later pages follow as 6, 7
                            ' and so on.
                            W = "- " + CStr(PrintMaisu + Fix(Val(Me.Text印刷開始番号.Text)) - 1)
                        End If
                    End If
                End If
            Else
                Exit Sub
            End If

            ' The increment happens after the number text is built, so the number shown is the
            ' value before this step, and the next page gets one more.
            PrintMaisu = PrintMaisu + 1

            ' Bottom-centre placement frames the number on both sides, for example "- 5 -", and
            ' measures it afterwards so the closing dash is included in the centring.
            If Check頁印刷中央下.Checked = True Then
                W = W + " -"
                fontSize = g.MeasureString(W, fnt, 1000, sf)
                ' HeimenBairitu = 1 centres on PLeft + 90 mm; every other value uses PLeft + 180
                ' mm, for the wider layout.
                If HeimenBairitu = 1 Then
                    px = PLeft + 90 - (fontSize.Width / 2)
                Else
                    px = PLeft + 180 - (fontSize.Width / 2)
                End If
                ' Subtracting the full height puts the bottom of the text at PTop + 275 mm rather
                ' than its top.
                py = PTop + 275 - (fontSize.Height)
                ' 文字列を描画する
                g.DrawString(W, fnt, Brushes.Black, px, py)

            Else
                fontSize = g.MeasureString(W, fnt, 1000, sf)
                If HeimenBairitu = 1 Then
                    ' Top-right placement right-aligns the number: its right edge lands on PLeft +
                    ' 175 mm for HeimenBairitu = 1, or PLeft + 385 mm otherwise.
                    px = PLeft + 175 - fontSize.Width
                Else
                    px = PLeft + 385 - fontSize.Width
                End If
                ' The number sits at the same height as the first header line for the non-1.4
                ' layout, 10 mm above the top margin.
                py = PTop - 10
                ' 文字列を描画する
                g.DrawString(W, fnt, Brushes.Black, px, py)
            End If

        End With

    End Sub
#Enable Warning BC42105
End Class
