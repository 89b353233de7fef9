Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '１０．要尚接続金物図ヘッダー作図
    Private Sub ヘッダー09作図(ByVal g As Graphics)
        Dim BlackPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim BlackBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Font印行 As New Font(InsatuFont, 9, FontStyle.Regular)
        Dim F顔1 As Font
        Dim msize As SizeF
        ' StrFMT is a default StringFormat passed to every MeasureString call, so the watermark
        ' and the page number are both measured under the same layout rules.
        Dim StrFMT As New StringFormat
        ' Kono09Data receives the third line of ka5work.DAT, converted to a Date on assignment,
        ' and each helper-process check compares it with Datechk.
        Dim Kono09Data As Date
        Dim PX As Single
        Dim PY As Single

        ' All ten PrintkakuninChk fields and Siyoban5 are cleared first. They keep these zero and
        ' empty values unless a trial watermark is drawn further down, where each field gets a
        ' fixed value and Siyoban5 gets the watermark text.
        PrintkakuninChk1 = 0 : PrintkakuninChk2 = 0 : PrintkakuninChk3 = 0 : PrintkakuninChk4 = 0 : PrintkakuninChk5 = 0 : PrintkakuninChk6 = 0 : PrintkakuninChk7 = 0 : PrintkakuninChk8 = 0 : PrintkakuninChk9 = 0 : PrintkakuninChk0 = 0
        Siyoban5 = ""

        '追加発注１
        Do
            ' The Do with an unconditional Exit Do runs its body once. The page unit is set to
            ' millimetres first, so every coordinate below is in mm, including the watermark and
            ' page-number positions.
            g.PageUnit = GraphicsUnit.Millimeter
            ' The left margin compensates for the printer's hard offset. With PrOffsetX = 3 the
            ' left edge is 20 − 3 = 17 mm, while any offset above 5 fixes it at 15 mm. The top
            ' margin follows the same rule with 15 and 10.
            If PrOffsetX <= 5 Then
                PLeft = 20 - PrOffsetX
            Else
                PLeft = 15
            End If
            If PrOffsetY <= 5 Then
                PTop = 15 - PrOffsetY
            Else
                PTop = 10
            End If
            ' When the page number goes at the bottom centre, the whole header shifts 4 mm left;
            ' with PrOffsetX = 3, PLeft becomes 17 − 4 = 13.
            If Check頁印刷中央下.Checked = True Then
                PLeft = PLeft - 4
            End If

            'タイトル挿入（システム日付、壁Check５、バージョン）
            If Val(DATEprint) = 0 Then
                ' Val of an empty or non-numeric DATEprint is 0, so the date prefix is then
                ' omitted and only the program label with VERSION is printed.
                W = "/壁Check５ " & VERSION & "/"
            Else
                W = DATEprint & "  /壁Check５ " & VERSION & "/"
            End If
            ' Header lines use an 8-point font and sit above PTop. At scale 1.4 each line moves 5
            ' mm lower: the title at PTop − 10 becomes PTop − 5, and the next line at PTop − 7
            ' becomes PTop − 2.
            F顔1 = New Font(InsatuFont, 8, FontStyle.Regular)
            g.DrawString(W, F顔1, Brushes.Black, PLeft, PTop - (If(HeimenBairitu <> 1.4, 10, 5)))
            '工事名（参照武蔵の部分名称）
            W = Komoku(0)
            ' The first Komoku entry is printed on the second header line, 3 mm below the title.
            g.DrawString(W, F顔1, Brushes.Black, PLeft, PTop - (If(HeimenBairitu <> 1.4, 7, 2)))
            '物件名（資格及び名称）
            If SikakuNamePrint = 1 Then
                ' The qualification and name lines appear only when SikakuNamePrint is 1, and each
                ' appears only when its Komoku entry is non-empty.
                If Komoku(7) <> "" Then
                    W = "資格：" & Komoku(7)
                    g.DrawString(W, F顔1, Brushes.Black, PLeft, PTop - (If(HeimenBairitu <> 1.4, 4, -1)))
                End If
                If Komoku(4) <> "" Then
                    W = "氏名：" & Komoku(4)
                    ' When a qualification was printed, the name takes the line below it (PTop −
                    ' 1, or PTop + 4 at scale 1.4). Otherwise the name moves up into the
                    ' qualification's slot (PTop − 4, or PTop + 1).
                    g.DrawString(W, F顔1, Brushes.Black, PLeft, If(Komoku(7) <> "", If(HeimenBairitu <> 1.4, PTop - 1, PTop + 4), If(HeimenBairitu <> 1.4, PTop - 4, PTop + 1)))
                End If
            End If

            Exit Do
        Loop
        ' The 8-point header font is released once all header text is drawn.
        F顔1.Dispose()

        ' This block also runs once (Loop Until True), and an Exit Do anywhere inside it, even
        ' within a For Each, jumps past the whole loop.
        Do
            ' The check is skipped once PTypeChk is already 1. Otherwise the helper-file path is
            ' taken when any of the three Ka5HspCk executables exists in the startup folder (Dir
            ' returns an empty string for a missing file), and the registry path in the Else is
            ' taken when none does.
            If PTypeChk <> 1 Then
                'レジストリからデーター読み出し
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or _
                Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or _
                Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                    If Dir(TempPath & "ka5work.DAT") <> "" Then
                        ' FreeFile supplies an unused file number so this handle does not collide
                        ' with other open files. The file must hold at least three lines: a
                        ' product label, the USBID value and a date.
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        Dim Yobi1 As String = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        Kono09Data = LineInput(fileNO)
                        FileClose(fileNO)
                        ' The first line selects which helper process must be running. Each of the
                        ' three labels pairs with one process name and one PTypeChk code, and an
                        ' unrecognised label falls to PTypeChk = 1.
                        If Yobi1 = "一般壁量計算" Then
                            Dim CheckRsase As System.Diagnostics.Process
                            For Each CheckRsase In _
                                System.Diagnostics.Process.GetProcesses()
                                If CheckRsase.ProcessName = "Ka5HspCk1" Then
                                    ' DateDiff with "d" counts calendar-day boundaries, so the
                                    ' test passes only when the file date falls on the same day as
                                    ' Datechk; a file date one day earlier gives 1 and fails.
                                    If Math.Abs(DateDiff("d", Datechk, Kono09Data)) < 1 Then
                                        ' Exit Do leaves the whole block, skipping the PTypeChk =
                                        ' 1 after the loop, so the code set here stays in effect.
                                        PTypeChk = 2789100
                                        Exit Do
                                    End If
                                    ' When the process is found but the date does not match, the
                                    ' form is closed and the block is left, so PTypeChk keeps
                                    ' whatever value it had before.
                                    Close()
                                    Exit Do
                                End If
                            Next
                            ' Reached only if no running process had the expected name.
                            PTypeChk = 1
                        ElseIf Yobi1 = "一般壁量計算Pro" Then
                            Dim CheckRsase As System.Diagnostics.Process
                            For Each CheckRsase In _
                                System.Diagnostics.Process.GetProcesses()
                                ' Same pattern as the first label, pairing Ka5HspCk3 with code
                                ' 2789200.
                                If CheckRsase.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, Kono09Data)) < 1 Then
                                        PTypeChk = 2789200
                                        Exit Do
                                    End If
                                    Close()
                                    Exit Do
                                End If
                            Next
                            PTypeChk = 1
                        ElseIf Yobi1 = "性能表示計算" Then
                            Dim CheckRsase As System.Diagnostics.Process
                            For Each CheckRsase In _
                                System.Diagnostics.Process.GetProcesses()
                                ' Same pattern again, pairing Ka5HspCk2 with code 3780268.
                                If CheckRsase.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, Kono09Data)) < 1 Then
                                        PTypeChk = 3780268
                                        Exit Do
                                    End If
                                    Close()
                                    Exit Do
                                End If
                            Next
                            PTypeChk = 1
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        ' A helper executable present without ka5work.DAT also ends at PTypeChk =
                        ' 1.
                        PTypeChk = 1
                    End If


                Else
                    ' On the registry path the stored value is Base64 text. An empty value closes
                    ' the form, and Convert.FromBase64String on an empty string returns an empty
                    ' array, so PASSWORD1 stays empty and the check call below is skipped.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    Dim Tempno As Byte() = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(Tempno)
                    '機密性情報の変換
                    Time_PASSWORD1(0) = "" : W = GetSetting("CyveVan", "Settei", "Ktsc01", "") : If Len(W) = 4 Then Time_PASSWORD1(0) = Mid$(W, 2, 2)
                    ' Time_PASSWORD1(0) is built from Ktsc01 to Ktsc04. Each value exactly four
                    ' characters long contributes its middle two characters (Mid$ from position
                    ' 2), so "WXYZ" adds "XY"; a missing or other-length value adds nothing,
                    ' giving 0 to 8 characters in all.
                    W = GetSetting("CyveVan", "Settei", "Ktsc02", "") : If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)
                    W = GetSetting("CyveVan", "Settei", "Ktsc03", "") : If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)
                    W = GetSetting("CyveVan", "Settei", "Ktsc04", "") : If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)
                    Time_PASSWORD1(3) = "" 'Version
                    Dim CurrentUserKey As Microsoft.Win32.RegistryKey
                    CurrentUserKey = Microsoft.Win32.Registry.CurrentUser
                    ' OpenSubKey returns Nothing when the subkey is absent, and then
                    ' Time_PASSWORD1(2) and Time_PASSWORD1(3) both stay empty.
                    CurrentUserKey = CurrentUserKey.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If CurrentUserKey Is Nothing Then
                    Else
                        ' Time_PASSWORD1(3) is assembled from ProNo01 to ProNo04 by the same
                        ' middle-two-characters rule.
                        W = CurrentUserKey.GetValue("ProNo01") : If Len(W) = 4 Then Time_PASSWORD1(3) = Mid$(W, 2, 2)
                        W = CurrentUserKey.GetValue("ProNo02") : If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)
                        W = CurrentUserKey.GetValue("ProNo03") : If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)
                        W = CurrentUserKey.GetValue("ProNo04") : If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)
                        ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens, so
                        ' "A", "B", "C" gives "A-B-C". A missing value concatenates as empty, as
                        ' in "A--C".
                        Time_PASSWORD1(2) = CurrentUserKey.GetValue("ProNo08") : W = CurrentUserKey.GetValue("ProNo09") : Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W : W = CurrentUserKey.GetValue("ProNo10") : Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If
                    ' PTypeChk is preset to 1 before PasswordCHK34 runs, so 1 is the outcome
                    ' whenever that call is skipped or leaves it unchanged.
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        Call PasswordCHK34()
                    End If
                End If
            End If

        Loop Until True

        '仮督促OVERLAY
        Do
            ' The overlay block decides whether the trial watermark is drawn. It first branches on
            ' whether HeimenBairitu is exactly 1.4, and each branch repeats the check from the
            ' first block with a different PasswordCHK routine.
            If Not (HeimenBairitu <> 1.4) Then
                ' VB's And binds tighter than Or, so this reads as (3780268 or 1681963370) Or (one
                ' of the other four codes And TaiSinTokyu = 1 And TaiHuTokyu = 1). The first two
                ' codes pass regardless of those two flags.
                If ((PTypeChk = 3780268) Or _
                    (PTypeChk = 1681963370)) Or _
                   ((PTypeChk = 2789100) Or _
                    (PTypeChk = 2789200) Or _
                    (PTypeChk = 1986250000) Or _
                    (PTypeChk = 1986350000)) And _
                   (TaiSinTokyu = 1) And _
                   (TaiHuTokyu = 1) Then
                    'レジストリからデーター読み出し
                    If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or _
                    Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or _
                    Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                        ' Same helper-process check as the first block. Exit Do here leaves the
                        ' overlay block, so no watermark is drawn when a matching process with a
                        ' same-day date is found, or when the form is closed.
                        If Dir(TempPath & "ka5work.DAT") <> "" Then
                            fileNO = FreeFile()
                            FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                            Dim Yobi1 As String = LineInput(fileNO)
                            USBID = LineInput(fileNO)
                            Kono09Data = LineInput(fileNO)
                            FileClose(fileNO)
                            If Yobi1 = "一般壁量計算" Then
                                Dim CheckRsase As System.Diagnostics.Process
                                For Each CheckRsase In _
                                    System.Diagnostics.Process.GetProcesses()
                                    If CheckRsase.ProcessName = "Ka5HspCk1" Then
                                        If Math.Abs(DateDiff("d", Datechk, Kono09Data)) < 1 Then
                                            PTypeChk = 2789100
                                            Exit Do
                                        End If
                                        Close()
                                        Exit Do
                                    End If
                                Next
                                PTypeChk = 1
                            ElseIf Yobi1 = "一般壁量計算Pro" Then
                                Dim CheckRsase As System.Diagnostics.Process
                                For Each CheckRsase In _
                                    System.Diagnostics.Process.GetProcesses()
                                    If CheckRsase.ProcessName = "Ka5HspCk3" Then
                                        If Math.Abs(DateDiff("d", Datechk, Kono09Data)) < 1 Then
                                            PTypeChk = 2789200
                                            Exit Do
                                        End If
                                        Close()
                                        Exit Do
                                    End If
                                Next
                                PTypeChk = 1
                            ElseIf Yobi1 = "性能表示計算" Then
                                Dim CheckRsase As System.Diagnostics.Process
                                For Each CheckRsase In _
                                    System.Diagnostics.Process.GetProcesses()
                                    If CheckRsase.ProcessName = "Ka5HspCk2" Then
                                        If Math.Abs(DateDiff("d", Datechk, Kono09Data)) < 1 Then
                                            PTypeChk = 3780268
                                            Exit Do
                                        End If
                                        Close()
                                        Exit Do
                                    End If
                                Next
                                PTypeChk = 1
                            Else
                                PTypeChk = 1
                            End If
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        ' The registry path repeats the first block's steps but calls
                        ' PasswordCHK35.
                        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                        If PASSWORD1 = "" Then
                            Me.Close()
                        End If
                        Dim Tempno As Byte() = Convert.FromBase64String(PASSWORD1)
                        PASSWORD1 = System.Text.Encoding.UTF8.GetString(Tempno)
                        '機密性情報の変換
                        Time_PASSWORD1(0) = "" : W = GetSetting("CyveVan", "Settei", "Ktsc01", "") : If Len(W) = 4 Then Time_PASSWORD1(0) = Mid$(W, 2, 2)
                        W = GetSetting("CyveVan", "Settei", "Ktsc02", "") : If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)
                        W = GetSetting("CyveVan", "Settei", "Ktsc03", "") : If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)
                        W = GetSetting("CyveVan", "Settei", "Ktsc04", "") : If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)
                        Time_PASSWORD1(3) = "" 'Version
                        Dim CurrentUserKey As Microsoft.Win32.RegistryKey
                        CurrentUserKey = Microsoft.Win32.Registry.CurrentUser
                        CurrentUserKey = CurrentUserKey.OpenSubKey(abhKbPw)
                        Time_PASSWORD1(2) = ""
                        If CurrentUserKey Is Nothing Then
                        Else
                            W = CurrentUserKey.GetValue("ProNo01") : If Len(W) = 4 Then Time_PASSWORD1(3) = Mid$(W, 2, 2)
                            W = CurrentUserKey.GetValue("ProNo02") : If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)
                            W = CurrentUserKey.GetValue("ProNo03") : If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)
                            W = CurrentUserKey.GetValue("ProNo04") : If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)
                            Time_PASSWORD1(2) = CurrentUserKey.GetValue("ProNo08") : W = CurrentUserKey.GetValue("ProNo09") : Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W : W = CurrentUserKey.GetValue("ProNo10") : Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        End If
                        PTypeChk = 1
                        If PASSWORD1 <> "" Then
                            Call PasswordCHK35()
                        End If
                    End If
                    ' The same condition is evaluated again after the refresh, and the
                    ' single-width watermark is drawn only if it now fails.
                    If Not (((PTypeChk = 3780268) Or _
                                (PTypeChk = 1681963370)) Or _
                               ((PTypeChk = 2789100) Or _
                                (PTypeChk = 2789200) Or _
                                (PTypeChk = 1986250000) Or _
                                (PTypeChk = 1986350000)) And _
                               (TaiSinTokyu = 1) And _
                               (TaiHuTokyu = 1)) Then
                        ' Five 72-point silver copies of the text are centred on x = 105 mm and on
                        ' y = PTop + 40, 90, 140, 190 and 240, which are 50 mm apart. The 5000
                        ' width limit keeps the text on one line for measurement.
                        F顔1 = New Font("ＭＳ ゴシック", 72, Drawing.FontStyle.Bold)
                        W = "体験版"
                        msize = g.MeasureString(W, F顔1, 5000, StrFMT)
                        ' With a measured width of 80 mm, PX = 105 − 40 = 65, so the text spans 65
                        ' to 145 mm.
                        PX = 105 - (msize.Width / 2)
                        PY = PTop + 40 - (msize.Height / 2)
                        g.DrawString(W, F顔1, Brushes.Silver, PX, PY)
                        PX = 105 - (msize.Width / 2)
                        PY = PTop + 90 - (msize.Height / 2)
                        g.DrawString(W, F顔1, Brushes.Silver, PX, PY)
                        ' Siyoban5 records the watermark text, so it stays empty on pages without
                        ' the overlay.
                        Siyoban5 = W
                        PX = 105 - (msize.Width / 2)
                        PY = PTop + 140 - (msize.Height / 2)
                        g.DrawString(W, F顔1, Brushes.Silver, PX, PY)
                        PX = 105 - (msize.Width / 2)
                        PY = PTop + 190 - (msize.Height / 2)
                        g.DrawString(W, F顔1, Brushes.Silver, PX, PY)
                        PX = 105 - (msize.Width / 2)
                        PY = PTop + 240 - (msize.Height / 2)
                        g.DrawString(W, F顔1, Brushes.Silver, PX, PY)
                        ' The PrintkakuninChk fields receive these fixed values only on watermark
                        ' paths; otherwise they keep the zeros set at the start.
                        PrintkakuninChk5 = 12 : PrintkakuninChk3 = 47 : PrintkakuninChk6 = 63 : PrintkakuninChk4 = 88 : PrintkakuninChk9 = 42 : PrintkakuninChk0 = 64 : PrintkakuninChk2 = 35 : PrintkakuninChk7 = 57 : PrintkakuninChk8 = 19 : PrintkakuninChk1 = 98
                    End If
                Else
                    ' At scale 1.4, when the first test fails, the text is doubled with full-width
                    ' spaces between the copies. It is centred on x = 205 mm instead of 105 mm, at
                    ' the same five heights.
                    F顔1 = New Font("ＭＳ ゴシック", 72, Drawing.FontStyle.Bold)
                    W = "体験版" & "　　　" & "体験版"
                    msize = g.MeasureString(W, F顔1, 5000, StrFMT)
                    PX = 205 - (msize.Width / 2)
                    PY = PTop + 40 - (msize.Height / 2)
                    g.DrawString(W, F顔1, Brushes.Silver, PX, PY)
                    PX = 205 - (msize.Width / 2)
                    PY = PTop + 90 - (msize.Height / 2)
                    g.DrawString(W, F顔1, Brushes.Silver, PX, PY)
                    PX = 205 - (msize.Width / 2)
                    PY = PTop + 140 - (msize.Height / 2)
                    g.DrawString(W, F顔1, Brushes.Silver, PX, PY)
                    PX = 205 - (msize.Width / 2)
                    PY = PTop + 190 - (msize.Height / 2)
                    g.DrawString(W, F顔1, Brushes.Silver, PX, PY)
                    Siyoban5 = W
                    PX = 205 - (msize.Width / 2)
                    PY = PTop + 240 - (msize.Height / 2)
                    g.DrawString(W, F顔1, Brushes.Silver, PX, PY)
                    PrintkakuninChk5 = 12 : PrintkakuninChk3 = 47 : PrintkakuninChk6 = 63 : PrintkakuninChk4 = 88 : PrintkakuninChk9 = 42 : PrintkakuninChk0 = 64 : PrintkakuninChk2 = 35 : PrintkakuninChk7 = 57 : PrintkakuninChk8 = 19 : PrintkakuninChk1 = 98
                End If
            Else
                ' Other scales use the same condition and refresh, calling PasswordCHK36 on the
                ' registry path.
                If ((PTypeChk = 3780268) Or _
                    (PTypeChk = 1681963370)) Or _
                   ((PTypeChk = 2789100) Or _
                    (PTypeChk = 2789200) Or _
                    (PTypeChk = 1986250000) Or _
                    (PTypeChk = 1986350000)) And _
                   (TaiSinTokyu = 1) And _
                   (TaiHuTokyu = 1) Then
                    'レジストリからデーター読み出し
                    If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or _
                    Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or _
                    Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                        If Dir(TempPath & "ka5work.DAT") <> "" Then
                            fileNO = FreeFile()
                            FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                            Dim Yobi1 As String = LineInput(fileNO)
                            USBID = LineInput(fileNO)
                            Kono09Data = LineInput(fileNO)
                            FileClose(fileNO)
                            If Yobi1 = "一般壁量計算" Then
                                Dim CheckRsase As System.Diagnostics.Process
                                For Each CheckRsase In _
                                    System.Diagnostics.Process.GetProcesses()
                                    If CheckRsase.ProcessName = "Ka5HspCk1" Then
                                        If Math.Abs(DateDiff("d", Datechk, Kono09Data)) < 1 Then
                                            PTypeChk = 2789100
                                            Exit Do
                                        End If
                                        Close()
                                        Exit Do
                                    End If
                                Next
                                PTypeChk = 1
                            ElseIf Yobi1 = "一般壁量計算Pro" Then
                                Dim CheckRsase As System.Diagnostics.Process
                                For Each CheckRsase In _
                                    System.Diagnostics.Process.GetProcesses()
                                    If CheckRsase.ProcessName = "Ka5HspCk3" Then
                                        If Math.Abs(DateDiff("d", Datechk, Kono09Data)) < 1 Then
                                            PTypeChk = 2789200
                                            Exit Do
                                        End If
                                        Close()
                                        Exit Do
                                    End If
                                Next
                                PTypeChk = 1
                            ElseIf Yobi1 = "性能表示計算" Then
                                Dim CheckRsase As System.Diagnostics.Process
                                For Each CheckRsase In _
                                    System.Diagnostics.Process.GetProcesses()
                                    If CheckRsase.ProcessName = "Ka5HspCk2" Then
                                        If Math.Abs(DateDiff("d", Datechk, Kono09Data)) < 1 Then
                                            PTypeChk = 3780268
                                            Exit Do
                                        End If
                                        Close()
                                        Exit Do
                                    End If
                                Next
                                PTypeChk = 1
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
                        Dim Tempno As Byte() = Convert.FromBase64String(PASSWORD1)
                        PASSWORD1 = System.Text.Encoding.UTF8.GetString(Tempno)
                        '機密性情報の変換
                        Time_PASSWORD1(0) = "" : W = GetSetting("CyveVan", "Settei", "Ktsc01", "") : If Len(W) = 4 Then Time_PASSWORD1(0) = Mid$(W, 2, 2)
                        W = GetSetting("CyveVan", "Settei", "Ktsc02", "") : If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)
                        W = GetSetting("CyveVan", "Settei", "Ktsc03", "") : If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)
                        W = GetSetting("CyveVan", "Settei", "Ktsc04", "") : If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(W, 2, 2)
                        Time_PASSWORD1(3) = "" 'Version
                        Dim CurrentUserKey As Microsoft.Win32.RegistryKey
                        CurrentUserKey = Microsoft.Win32.Registry.CurrentUser
                        CurrentUserKey = CurrentUserKey.OpenSubKey(abhKbPw)
                        Time_PASSWORD1(2) = ""
                        If CurrentUserKey Is Nothing Then
                        Else
                            W = CurrentUserKey.GetValue("ProNo01") : If Len(W) = 4 Then Time_PASSWORD1(3) = Mid$(W, 2, 2)
                            W = CurrentUserKey.GetValue("ProNo02") : If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)
                            W = CurrentUserKey.GetValue("ProNo03") : If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)
                            W = CurrentUserKey.GetValue("ProNo04") : If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(W, 2, 2)
                            Time_PASSWORD1(2) = CurrentUserKey.GetValue("ProNo08") : W = CurrentUserKey.GetValue("ProNo09") : Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W : W = CurrentUserKey.GetValue("ProNo10") : Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        End If
                        PTypeChk = 1
                        If PASSWORD1 <> "" Then
                            Call PasswordCHK36()
                        End If
                    End If
                    ' The Then branch is empty on purpose, so the watermark is drawn only in the
                    ' Else when the refreshed condition fails.
                    If ((PTypeChk = 3780268) Or _
                        (PTypeChk = 1681963370)) Or _
                       ((PTypeChk = 2789100) Or _
                        (PTypeChk = 2789200) Or _
                        (PTypeChk = 1986250000) Or _
                        (PTypeChk = 1986350000)) And _
                       (TaiSinTokyu = 1) And _
                       (TaiHuTokyu = 1) Then
                    Else
                        F顔1 = New Font("ＭＳ ゴシック", 72, Drawing.FontStyle.Bold)
                        W = "体験版"
                        msize = g.MeasureString(W, F顔1, 5000, StrFMT)
                        PX = 105 - (msize.Width / 2)
                        PY = PTop + 40 - (msize.Height / 2)
                        g.DrawString(W, F顔1, Brushes.Silver, PX, PY)
                        Siyoban5 = W
                        PX = 105 - (msize.Width / 2)
                        PY = PTop + 90 - (msize.Height / 2)
                        g.DrawString(W, F顔1, Brushes.Silver, PX, PY)
                        PX = 105 - (msize.Width / 2)
                        PY = PTop + 140 - (msize.Height / 2)
                        g.DrawString(W, F顔1, Brushes.Silver, PX, PY)
                        PX = 105 - (msize.Width / 2)
                        PY = PTop + 190 - (msize.Height / 2)
                        g.DrawString(W, F顔1, Brushes.Silver, PX, PY)
                        PX = 105 - (msize.Width / 2)
                        PY = PTop + 240 - (msize.Height / 2)
                        g.DrawString(W, F顔1, Brushes.Silver, PX, PY)
                        PrintkakuninChk5 = 12 : PrintkakuninChk3 = 47 : PrintkakuninChk6 = 63 : PrintkakuninChk4 = 88 : PrintkakuninChk9 = 42 : PrintkakuninChk0 = 64 : PrintkakuninChk2 = 35 : PrintkakuninChk7 = 57 : PrintkakuninChk8 = 19 : PrintkakuninChk1 = 98
                    End If
                Else
                    ' When the first test fails at these scales, the single-width watermark is
                    ' drawn without any refresh.
                    F顔1 = New Font("ＭＳ ゴシック", 72, Drawing.FontStyle.Bold)
                    W = "体験版"
                    msize = g.MeasureString(W, F顔1, 5000, StrFMT)
                    PX = 105 - (msize.Width / 2)
                    PY = PTop + 40 - (msize.Height / 2)
                    g.DrawString(W, F顔1, Brushes.Silver, PX, PY)
                    PX = 105 - (msize.Width / 2)
                    PY = PTop + 90 - (msize.Height / 2)
                    g.DrawString(W, F顔1, Brushes.Silver, PX, PY)
                    PX = 105 - (msize.Width / 2)
                    PY = PTop + 140 - (msize.Height / 2)
                    g.DrawString(W, F顔1, Brushes.Silver, PX, PY)
                    Siyoban5 = W
                    PX = 105 - (msize.Width / 2)
                    PY = PTop + 190 - (msize.Height / 2)
                    g.DrawString(W, F顔1, Brushes.Silver, PX, PY)
                    PX = 105 - (msize.Width / 2)
                    PY = PTop + 240 - (msize.Height / 2)
                    g.DrawString(W, F顔1, Brushes.Silver, PX, PY)
                    PrintkakuninChk5 = 12 : PrintkakuninChk3 = 47 : PrintkakuninChk6 = 63 : PrintkakuninChk4 = 88 : PrintkakuninChk9 = 42 : PrintkakuninChk0 = 64 : PrintkakuninChk2 = 35 : PrintkakuninChk7 = 57 : PrintkakuninChk8 = 19 : PrintkakuninChk1 = 98
                End If
            End If

        ' This Exit Do makes the overlay loop run once.
        Exit Do

        Loop

        ' The 9-point font is replaced by a 10.5-point one for the page number.
        Font印行.Dispose()
        Font印行 = New Font(InsatuFont, 10.5, Drawing.FontStyle.Regular)
        ' Page numbers print only when Checkページ印刷 is ticked. The first matching case picks the
        ' number, raising PrintMaisu to a recorded PageKiroku page when that page is larger, and
        ' PrintMaisu is then incremented for the next page.
        If Checkページ印刷.Checked = True Then
            ' With INSATUNO = 31, PageKiroku(1) = 5 and PrintMaisu = 3, this case prints "- 5" and
            ' sets PrintMaisu to 5, which becomes 6 after the increment. If PrintMaisu were
            ' already 5, this case is skipped and a later case applies.
            If (INSATUNO = 31 And Check平面図.Checked = True) And (PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu) Then
                W = "- " & PageKiroku(1)
                PrintMaisu = PageKiroku(1)
            ElseIf (INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True) And (PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu) Then
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf (INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True) And (PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu) Then
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf (INSATUNO = 33 And Check性能平面図.Checked = True) And (PageKiroku(9) > 0 And PageKiroku(9) > PrintMaisu) Then
                W = "- " & PageKiroku(9)
                PrintMaisu = PageKiroku(9)
            ElseIf Check表紙.Checked = True Then
                ' With a cover page selected, the running count is printed as it stands.
                W = "- " & PrintMaisu
            Else
                ' Otherwise a positive start number offsets the count, so start 10 with PrintMaisu
                ' 1 prints "- 10". Fix(Val(...)) turns blank or non-numeric text into 0, which
                ' falls back to the bare count.
                If Fix(Val(Text印刷開始番号.Text)) > 0 Then
                    W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
                Else
                    W = "- " & PrintMaisu
                End If
            End If
            PrintMaisu = PrintMaisu + 1
            ' The bottom-centre style prints "- n -" centred on PLeft + 90 mm, or PLeft + 180 mm
            ' when HeimenBairitu is not 1. Its bottom edge sits at PTop + 275 mm.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                msize = g.MeasureString(W, Font印行, 1000, StrFMT)
                If HeimenBairitu = 1 Then
                    PX = PLeft + 90 - (msize.Width / 2)
                Else
                    PX = PLeft + 180 - (msize.Width / 2)
                End If
                PY = PTop + 275 - (msize.Height / 1)
                g.DrawString(W, Font印行, Brushes.Black, PX, PY)
            Else
                ' Otherwise the number is right-aligned with its right edge at PLeft + 175 mm, or
                ' PLeft + 385 mm when HeimenBairitu is not 1, and its top 10 mm above PTop.
                msize = g.MeasureString(W, Font印行, 1000, StrFMT)
                If HeimenBairitu = 1 Then
                    PX = PLeft + 175 - (msize.Width / 1)
                Else
                    PX = PLeft + 385 - (msize.Width / 1)
                End If
                PY = PTop - 10
                g.DrawString(W, Font印行, Brushes.Black, PX, PY)
            End If
        End If

        ' The fonts, string format, brush and pen created in this method are released before it
        ' returns.
        F顔1.Dispose()
        Font印行.Dispose()
        StrFMT.Dispose()
        BlackBrush.Dispose()
        BlackPen.Dispose()
    End Sub

End Class
