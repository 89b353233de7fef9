' Draws a summary table of seismic and wind-design settings onto a Graphics surface, after an
' access check that decides whether anything is drawn and how far the drawing goes. The check
' reads a work file in TempPath and looks for a running process that matches its category, or it
' decodes a Base64 registry setting and collects registry fragments before calling PasswordCHK21.
' Either way the result lands in the shared PTypeChk, which later gates compare against fixed
' codes. Drawing moves a shared cursor InjiTop down in steps of 3, rules each row, and closes each
' table block with vertical lines from the saved block top InjiWW1. Any run-time error jumps to a
' handler that stamps "Print Error", and the normal and error paths both end at the disposal code.
Imports System.Text
Imports Microsoft.Win32

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads and writes class-level state: it reads PLeft, PTop and InjiFont-style settings, and it
    ''' can change PTypeChk, USBID, PASSWORD1, Time_PASSWORD1, InjiTop, InjiWW1 and InjiWW2. It may
    ''' also close the form partway through. The table is 180 units wide, starting at PLeft. Labels
    ''' start at PLeft+5 and values at PLeft+55 or are right-aligned against per-column edges.
    ''' </summary>
    Private Sub 性能表示概要(ByVal g As Graphics)
        ' A black pen is used for every rule and border, and its width is set to 0.1 later. The
        ' colour is built from RGB through an OLE colour value.
        Dim PEN1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FontSize As Single
        Dim OFont As Drawing.Font
        Dim BR1 As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        FontSize = 9
        ' The 9-point font is created before the error handler is armed, so OFont is never Nothing
        ' when the handler or the exit code calls Dispose on it.
        OFont = New Font(InsatuFont, FontSize, FontStyle.Regular)


        ' This is a default StringFormat, passed only to MeasureString. All DrawString calls use
        ' the default layout.
        Dim sf As New StringFormat()

        ' From here on, any run-time error jumps to Ka5_print_Error. That covers a missing or
        ' short work file, a work-file date line that is not a date, bad Base64 in the registry,
        ' and a negative pad count in Space.
        On Error GoTo Ka5_print_Error

        'Graphicsのメソッドを呼び出して描画---------------------------------------------


        '3-02:
        '下記追加 2015/12/01(火)
        If PTypeChk <> 1 Then

            ' This block runs only when PTypeChk is not already 1. The work-file route is taken
            ' when at least one of the three helper executables is in the startup folder (Dir
            ' returns an empty string when a file is absent). Otherwise the registry route below
            ' is used.
            If Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk2.exe") <> "" _
               Or Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk1.exe") <> "" _
               Or Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then

                ' Without the work file, PTypeChk drops to 1 (see the Else branch further down).
                If FileSystem.Dir(TempPath & "ka5work.DAT", 0) <> "" Then

                    '作業中データー-------------------------
                    Dim dsk As String   'データー区分
                    Dim ddt As Date     'データー

                    ' The three lines must appear in this order: a category string, an id kept in
                    ' the shared USBID, and a date. Assigning the third line to a Date converts
                    ' the text, and text that is not a date raises an error that goes to the
                    ' handler.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    dsk = LineInput(fileNO)     'データー区分
                    USBID = LineInput(fileNO)   'データー USBID 2014/03/03
                    ddt = LineInput(fileNO)     'データー 2015/11/26

                    FileClose(fileNO)

                    ' The category decides which helper process must be running and which code
                    ' PTypeChk receives. Any category not listed falls through to PTypeChk = 1.
                    If dsk = "一般壁量計算" Then

                        Dim P1 As Process
                        ' Scans every running process and acts on the first one whose name
                        ' matches. DateDiff with "d" counts calendar-day boundaries, so Abs < 1
                        ' holds only when Datechk and ddt fall on the same calendar day; for
                        ' example 23:59 one day and 00:01 the next gives 1 and fails. On a match
                        ' the code is set; on a date mismatch the form is closed. Both cases jump
                        ' past the PTypeChk = 1 line, so a date mismatch leaves PTypeChk at its
                        ' previous value.
                        For Each P1 In System.Diagnostics.Process.GetProcesses()
                            If P1.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, ddt)) < 1 Then
                                    PTypeChk = 2789100
                                    GoTo Ippan1Exit
                                Else
                                    Me.Close()
                                    GoTo Ippan1Exit
                                End If
                            End If
                        Next
                        ' Reached only when the scan finds no process with the required name.
                        PTypeChk = 1
Ippan1Exit:


                        '2016/02/17追加

                    ElseIf dsk = "一般壁量計算Pro" Then
                        Dim P1 As Process
                        For Each P1 In System.Diagnostics.Process.GetProcesses()
                            If P1.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, ddt)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo IppanPro1Exit
                                Else
                                    Me.Close()
                                    GoTo IppanPro1Exit
                                End If
                            End If
                        Next
                        PTypeChk = 1
IppanPro1Exit:

                    ElseIf dsk = "性能表示計算" Then

                        ' Same scan and same-day rule, for the third category. This is the only
                        ' work-file branch that sets a code the full-table test below accepts.
                        Dim P1 As Process
                        For Each P1 In System.Diagnostics.Process.GetProcesses()
                            If P1.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, ddt)) < 1 Then
                                    PTypeChk = 3780268
                                    GoTo Seino1Exit
                                Else
                                    Me.Close()
                                    GoTo Seino1Exit
                                End If
                            End If
                        Next
                        PTypeChk = 1
Seino1Exit:
                    Else
                        ' An unrecognised category string counts as a failed check.
                        PTypeChk = 1

                    End If
                    '-------------------------
                Else
                    PTypeChk = 1
                End If
            Else
                ' Registry route. The setting is located by the RG1REED, RG2REED and RG3REED
                ' names. If it is empty, the form is closed but execution continues. An empty
                ' string decodes to zero bytes, so PASSWORD1 stays empty, PasswordCHK21 is skipped
                ' and PTypeChk ends at 1.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")

                If PASSWORD1 = "" Then
                    Me.Close()
                End If

                Dim b() As Byte
                ' Text that is not valid Base64 raises FormatException, which sends control to the
                ' error handler.
                b = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = Encoding.UTF8.GetString(b)

                ' Time_PASSWORD1(0) is the concatenation of characters 2–3 of the settings Ktsc01
                ' to Ktsc04, in that order. Any value not exactly 4 characters long is skipped.
                ' For example, "a12b" and "c34d" give "1234".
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


                ' Both entries are cleared before the key is opened, so a missing key leaves
                ' Time_PASSWORD1(2) and (3) empty.
                Time_PASSWORD1(3) = ""

                Dim regkey5 As RegistryKey = Registry.CurrentUser
                ' OpenSubKey opens the key read-only and returns Nothing when it does not exist.
                ' In that case the Else branch is skipped.
                regkey5 = regkey5.OpenSubKey(abhKbPw)

                '値の取得
                Time_PASSWORD1(2) = ""
                If regkey5 Is Nothing Then
                Else
                    '値の取得
                    W = regkey5.GetValue("ProNo01")
                    ' GetValue returns Nothing for an absent value, and Len(Nothing) is 0, so
                    ' missing ProNo01 to ProNo04 values are skipped. The four values build
                    ' Time_PASSWORD1(3) the same way as (0) above.
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = regkey5.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = regkey5.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = regkey5.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If

                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens, for
                    ' example "A-B-C". Absent values leave empty parts, so three absent values
                    ' give "--".
                    Time_PASSWORD1(2) = regkey5.GetValue("ProNo08")
                    W = regkey5.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = regkey5.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                End If

                ' PTypeChk is reset to 1 before the call, so only a code set inside PasswordCHK21
                ' can keep the form open. An empty decoded password leaves PTypeChk at 1.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK21()
                End If

                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If

            '3-02:
            '2015/03/26(木)
            '下記追加
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
            Else
                '2015/11/26
                If (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) _
                     And Siyoban5 <> "" And PrintkakuninChk9 = 42 Then
                    '(後)
                Else
                    ' Drawing continues only if PTypeChk is one of the two full codes, or one of
                    ' the four limited codes together with a non-empty Siyoban5 and
                    ' PrintkakuninChk9 = 42. Any other result returns before the title is drawn.
                    Exit Sub
                End If
            End If


        End If


        ' The whole check runs again when PTypeChk holds a full code. That includes a full code
        ' carried over from an earlier call, not only one just set above. If the repeat check
        ' yields a limited code, the test at the end of this block stops drawing. A session that
        ' came in with a limited code skips this block and relies on the per-row gates further
        ' down.
        If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then

            ' Same helper-file test as the first block.
            If Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk2.exe") <> "" _
                Or Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk1.exe") <> "" _
                Or Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then

                If FileSystem.Dir(TempPath & "ka5work.DAT", 0) <> "" Then

                    '作業中データー-------------------------
                    Dim dsk As String   'データー区分
                    Dim ddt As Date     'データー

                    ' Same three-line read, in the same order, as in the first block. USBID is
                    ' overwritten again.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    dsk = LineInput(fileNO)     'データー区分
                    USBID = LineInput(fileNO)   'データー USBID 2014/03/03
                    ddt = LineInput(fileNO)     'データー 2015/11/26

                    FileClose(fileNO)

                    If dsk = "一般壁量計算" Then

                        Dim P1 As Process
                        ' Same first-match scan and same-day rule. A date mismatch closes the form
                        ' and keeps the previous PTypeChk.
                        For Each P1 In System.Diagnostics.Process.GetProcesses()
                            If P1.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, ddt)) < 1 Then
                                    PTypeChk = 2789100
                                    GoTo Ippan2Exit
                                Else
                                    Me.Close()
                                    GoTo Ippan2Exit
                                End If
                            End If
                        Next
                        PTypeChk = 1
Ippan2Exit:


                        '2016/02/17追加

                    ElseIf dsk = "一般壁量計算Pro" Then
                        Dim P1 As Process
                        For Each P1 In System.Diagnostics.Process.GetProcesses()
                            If P1.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, ddt)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo IppanPro2Exit
                                Else
                                    Me.Close()
                                    GoTo IppanPro2Exit
                                End If
                            End If
                        Next
                        PTypeChk = 1
IppanPro2Exit:

                    ElseIf dsk = "性能表示計算" Then

                        Dim P1 As Process
                        For Each P1 In System.Diagnostics.Process.GetProcesses()
                            If P1.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, ddt)) < 1 Then
                                    PTypeChk = 3780268
                                    GoTo Seino2Exit
                                Else
                                    Me.Close()
                                    GoTo Seino2Exit
                                End If
                            End If
                        Next
                        PTypeChk = 1
Seino2Exit:
                    Else
                        PTypeChk = 1

                    End If
                    '-------------------------
                Else
                    PTypeChk = 1
                End If
            Else
                ' Same registry decode as the first block. This time there is no close after
                ' PasswordCHK21; the test below decides instead.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")

                If PASSWORD1 = "" Then
                    Me.Close()
                End If

                Dim b() As Byte
                b = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = Encoding.UTF8.GetString(b)

                ' Rebuilds Time_PASSWORD1(0) from the four settings, using the same 4-character
                ' rule.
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

                ' Rebuilds Time_PASSWORD1(2) and (3) from the key, which is again opened
                ' read-only.
                Dim regkey5 As RegistryKey = Registry.CurrentUser
                regkey5 = regkey5.OpenSubKey(abhKbPw)

                '値の取得
                Time_PASSWORD1(2) = ""
                If regkey5 Is Nothing Then
                Else
                    '値の取得
                    W = regkey5.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = regkey5.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = regkey5.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = regkey5.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If

                    Time_PASSWORD1(2) = regkey5.GetValue("ProNo08")
                    W = regkey5.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = regkey5.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                End If

                ' The reset to 1 again means only PasswordCHK21 can produce a passing code.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK21()
                End If
            End If

            '3-02:
            '下記追加
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
            Else
                ' From this block, only the two full codes reach the drawing code.
                Exit Sub
            End If
        End If


        ' The title is drawn in 12-point text. The previous font is disposed before each
        ' replacement so that no font object is left undisposed.
        FontSize = 12
        OFont.Dispose()
        OFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        W = "性 能 表 示 設 計 概 要"
        ' A layout width of 3000 is large enough that the title is measured on a single line.
        Dim p As SizeF = g.MeasureString(W, OFont, 3000, sf)
        Dim PY As Single
        Dim PX As Single

        ' Centres the title across the 180-unit table. For example, a width of 60 gives PX = PLeft
        ' + 60.
        PX = PLeft + (180 - p.Width) / 2
        PY = PTop + 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)


        FontSize = 9
        OFont.Dispose()
        OFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        ' The pen width is in the Graphics object's current page units, so the rules are as thin
        ' as those units allow.
        PEN1.Width = 0.1
        ' The first rule sits 10 units below PTop. InjiWW1 keeps this y value so the vertical
        ' borders drawn at the end of the block start here. Each row then moves 3 units down,
        ' draws its text centred on InjiTop, and moves 3 more units to the next rule, which gives
        ' 6-unit rows.
        InjiTop = PTop + 10
        InjiWW1 = InjiTop
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3

        '4-1 最初
        If (PTypeChk <> 3780268 And PTypeChk <> 1681963370) And (TaiSinTokyu > 1 Or TaiHuTokyu > 1) And (Siyoban5 = "" Or PrintkakuninChk3 <> 47) Then
            ' Gate pattern used throughout the rest of the method. In limited mode (not a full
            ' code), when either grade is above 1, drawing stops here unless Siyoban5 is set and
            ' this gate's PrintkakuninChk flag equals its own value. When both grades are 1, no
            ' gate stops the drawing. Stopping leaves the table without its vertical borders.
            Exit Sub
        End If

        '4-2 工事名称----------------------------------------------------------------
        W = "*"
        ' The height of "*" is measured once and reused to centre each label row vertically on
        ' InjiTop. Later rows measure it again after p has been overwritten.
        p = g.MeasureString(W, OFont, 2000, sf)

        W = "工事名称"
        PX = PLeft + 5
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        ' Komoku(0) is drawn as-is in the value column.
        W = Komoku(0)
        PX = PLeft + 55
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        InjiTop = InjiTop + 3
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3

        '4-3　構造及び階数----------------------------------------------------------------
        W = "構造及び階数"
        PX = PLeft + 5
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)
        ' Kaidate values 0, 1 and 2 select one, two and three storeys. Later rows handle only 0
        ' and 1 explicitly.
        If Kaidate = 0 Then
            W = "木造　平家建"
        End If
        If Kaidate = 1 Then
            W = "木造　２階建"
        End If
        If Kaidate = 2 Then
            W = "木造　３階建"
        End If
        PX = PLeft + 55
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        InjiTop = InjiTop + 3
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3

        '4-4　耐震等級 ----------------------------------------------------------------

        W = "耐震等級"
        PX = PLeft + 5
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)
        ' The seismic grade text covers TaiSinTokyu values 1 to 3. Grades 2 and 3 add the collapse
        ' and damage note.
        If TaiSinTokyu = 1 Then
            W = "等級　１"
        End If
        If TaiSinTokyu = 2 Then
            W = "等級　２　　（倒壊防止・損傷防止）"
        End If
        If TaiSinTokyu = 3 Then
            W = "等級　３　　（倒壊防止・損傷防止）"
        End If
        PX = PLeft + 55
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        InjiTop = InjiTop + 3
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3

        '4-5　耐風等級 ----------------------------------------------------------------
        If (PTypeChk <> 3780268 And PTypeChk <> 1681963370) And (TaiSinTokyu > 1 Or TaiHuTokyu > 1) And (Siyoban5 = "" Or PrintkakuninChk6 <> 63) Then
            ' Gate before the wind-grade row. It uses PrintkakuninChk6 and the value 63.
            Exit Sub
        End If

        W = "耐風等級"
        PX = PLeft + 5
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)
        ' The wind grade covers only values 1 and 2.
        If TaiHuTokyu = 1 Then
            W = "等級　１"
        End If
        If TaiHuTokyu = 2 Then
            W = "等級　２"
        End If
        PX = PLeft + 55
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        InjiTop = InjiTop + 3
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3

        '4-6　地震地域係数----------------------------------------------------------------
        W = "地震地域係数"
        PX = PLeft + 5
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)
        ' Seismic grade 1 prints "not considered". Otherwise the zone factor is printed to one
        ' decimal, for example 0.9 gives "Ｚ＝  0.9". No rule is drawn after this row; the next row
        ' that is drawn adds its own top rule.
        If TaiSinTokyu = 1 Then
            W = "考慮しません。"
        Else
            W = "Ｚ＝  " & Format(TiikiKeisu, "0.0")
        End If
        PX = PLeft + 55
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        '4-7　耐震性能のばらつき
        If (PTypeChk <> 3780268 And PTypeChk <> 1681963370) And (TaiSinTokyu > 1 Or TaiHuTokyu > 1) And (Siyoban5 = "" Or PrintkakuninChk9 <> 42) Then
            Exit Sub
        End If

        ' Each optional row draws its own top rule, so the table grows by one row for each of
        ' SeinoTaisinBaratukiChk and JibanSyubetuKeisuChk that equals 1.
        If SeinoTaisinBaratukiChk = 1 Then
            InjiTop = InjiTop + 3
            g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3
            W = "耐震性能ばらつき"
            PX = PLeft + 5
            PY = InjiTop - p.Height / 2
            g.DrawString(W, OFont, Brushes.Black, PX, PY)
            W = Format(TaisinSeinoBaratuki, "0.0")
            PX = PLeft + 55
            PY = InjiTop - p.Height / 2
            g.DrawString(W, OFont, Brushes.Black, PX, PY)
        End If

        '4-8　地盤種別係数----------------------------------------------------------------
        If JibanSyubetuKeisuChk = 1 Then
            InjiTop = InjiTop + 3
            g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3
            W = "地盤種別係数"
            PX = PLeft + 5
            PY = InjiTop - p.Height / 2
            g.DrawString(W, OFont, Brushes.Black, PX, PY)
            W = Format(JibanBairitu, "0.0")
            PX = PLeft + 55
            PY = InjiTop - p.Height / 2
            g.DrawString(W, OFont, Brushes.Black, PX, PY)
        End If

        '4-9　積雪----------------------------------------------------------------
        InjiTop = InjiTop + 3
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3
        W = "積　雪"
        PX = PLeft + 5
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)
        ' Seismic grade 1 prints "not considered". Otherwise TasetuTiku 1 or 2 picks the ordinary
        ' or heavy-snow area.
        If TaiSinTokyu = 1 Then
            W = "考慮しません。"
        ElseIf TasetuTiku = 1 Then
            W = "一般地域"
        ElseIf TasetuTiku = 2 Then
            W = "多雪地域"
        End If
        PX = PLeft + 55
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)
        ' The depth is printed whenever TasetuTiku is 2, independent of the grade. It goes to
        ' PLeft+85, to the right of the area text. For example, 1.5 gives "積雪深さ  1.5 m".
        If TasetuTiku = 2 Then
            W = "積雪深さ  " & Format(SekisetuHukasa, "0.0") & " m"
            PX = PLeft + 85
            PY = InjiTop - p.Height / 2
            g.DrawString(W, OFont, Brushes.Black, PX, PY)
        End If

        '4-10　風圧----------------------------------------------------------------
        InjiTop = InjiTop + 3
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3

        ' This gate comes after the row's top rule has been drawn, so stopping here leaves a
        ' finished rule with no text under it.
        If (PTypeChk <> 3780268 And PTypeChk <> 1681963370) And (TaiSinTokyu > 1 Or TaiHuTokyu > 1) And (Siyoban5 = "" Or PrintkakuninChk5 <> 12) Then
            Exit Sub
        End If

        W = "風　圧"
        PX = PLeft + 5
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)
        If TaiHuTokyu = 1 Then
            W = "考慮しません。"
        ElseIf TaiHuTokyu = 2 Then
            ' Wind grade 2 prints KijunHusoku unformatted, and the wind wall factor TaiHuKabeRyo
            ' to one decimal. Any grade other than 1 or 2 prints an empty value.
            W = "地域基準風速　V0=　" & KijunHusoku & " m/s　　　風圧壁量係数  " & Format(TaiHuKabeRyo, "0.0") & " cm/㎡"
        Else
            W = ""
        End If
        PX = PLeft + 55
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        '4-11　屋根種類----------------------------------------------------------------
        InjiTop = InjiTop + 3
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3
        W = "屋根種類"
        PX = PLeft + 5
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)
        ' YaneSyurui 0 means a light roof and 1 a heavy roof. Any other value falls back to
        ' Seino_YaneSyurui, where 0 again means light. The pitch YaneKobai is appended to one
        ' decimal.
        If YaneSyurui = 0 Then
            W = "金属板・スレート葺などの軽い屋根　　" & Format(YaneKobai, "0.0") & " 寸勾配"
        ElseIf YaneSyurui = 1 Then
            W = "土蔵造又は瓦葺などの重い屋根　　" & Format(YaneKobai, "0.0") & " 寸勾配"
        Else
            If Seino_YaneSyurui = 0 Then
                W = "金属板・スレート葺などの軽い屋根　　" & Format(YaneKobai, "0.0") & " 寸勾配"
            Else
                W = "土蔵造又は瓦葺などの重い屋根　　" & Format(YaneKobai, "0.0") & " 寸勾配"
            End If
        End If
        PX = PLeft + 55
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        ' Closes the first block. Vertical lines at the left edge, at the label/value divider (45)
        ' and at the right edge run from InjiWW1 down to the last rule.
        InjiTop = InjiTop + 3
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(PEN1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(PEN1, PLeft + 45, InjiWW1, PLeft + 45, InjiTop)
        g.DrawLine(PEN1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3

        '4-12　階数----------------------------------------------------------------
        InjiWW1 = InjiTop
        ' The second block starts with a header row. Floor headings are centred at 68 and 113, the
        ' middles of the columns 45–90 and 90–135. InjiWW1 now marks the top of this block.
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3
        W = "１階"
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 68 - p.Width / 2
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)
        ' A single-storey building shows only the 1F column. A three-storey building (Kaidate 2)
        ' still gets only the 1F and 2F headings.
        If Kaidate = 0 Then
            GoTo KaidateChkExit
        End If

        W = "２階"
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 113 - p.Width / 2
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

KaidateChkExit:

        InjiTop = InjiTop + 3
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' A diagonal is drawn across the empty top-left header cell, from its top-left corner to
        ' its bottom-right corner at 45.
        g.DrawLine(PEN1, PLeft, InjiWW1, PLeft + 45, InjiTop)
        InjiTop = InjiTop + 3

        '4-13　性能表示床面積（小数点第3位以下切り捨て）----------------------------------------------------------------
        If (PTypeChk <> 3780268 And PTypeChk <> 1681963370) And (TaiSinTokyu > 1 Or TaiHuTokyu > 1) And (Siyoban5 = "" Or PrintkakuninChk4 <> 88) Then
            ' Gate before the floor-area rows. It uses PrintkakuninChk4 and the value 88.
            Exit Sub
        End If

        W = "*"
        p = g.MeasureString(W, OFont, 2000, sf)

        W = "性能表示床面積 (㎡)"
        PX = PLeft + 5
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        ' Right-alignment trick used in many rows. The code appends "**", left-pads the text to 15
        ' characters, measures it, sets the right edge at PLeft+75, and then drops the "**" before
        ' drawing. The digits therefore end two asterisk-widths short of 75. For example, 123.45
        ' becomes 7 spaces plus "123.45". Text longer than 13 characters makes Space receive a
        ' negative count, which raises an error caught by the handler.
        W = Format(Seino_SumYukaMenseki(1), "0.00") & "**"
        W = Space(15 - Len(W)) & W
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 75 - p.Width
        PY = InjiTop - p.Height / 2
        W = Strings.Left(W, Len(W) - 2)
        g.DrawString(W, OFont, Brushes.Black, PX, PY)
        If Kaidate = 0 Then
            GoTo Kaidate_Chk
        End If

        ' The 2F value uses the same trick with its right edge at PLeft+120.
        W = Format(Seino_SumYukaMenseki(2), "0.00") & "**"
        W = Space(15 - Len(W)) & W
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 120 - p.Width
        PY = InjiTop - p.Height / 2
        W = Strings.Left(W, Len(W) - 2)
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

Kaidate_Chk:

        InjiTop = InjiTop + 3
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3

        '4-14　標準地震壁量係数(cm/㎡)----------------------------------------------------------------
        W = "*"
        p = g.MeasureString(W, OFont, 2000, sf)

        W = "標準地震壁量係数(cm/㎡)"
        PX = PLeft + 5
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)
        ' When the second value TaiSinKabeRyo(1) is zero, a single right-aligned number is shown.
        ' Otherwise the pair is printed as "a : b", left-placed at PLeft+60 because it is too wide
        ' for the trick.
        If TaiSinKabeRyo(1) = 0 Then

            W = Format(TaiSinKabeRyo(0), "0.00") & "**"
            W = Space(15 - Len(W)) & W
            p = g.MeasureString(W, OFont, 2000, sf)
            PX = PLeft + 75 - p.Width
            PY = InjiTop - p.Height / 2
            W = Strings.Left(W, Len(W) - 2)
            g.DrawString(W, OFont, Brushes.Black, PX, PY)
        Else

            W = "*"
            p = g.MeasureString(W, OFont, 2000, sf)
            W = Format(TaiSinKabeRyo(0), "0.00") & " : " & Format(TaiSinKabeRyo(1), "0.00")
            PX = PLeft + 60
            PY = InjiTop - p.Height / 2
            g.DrawString(W, OFont, Brushes.Black, PX, PY)
        End If

        '2017/12/25
        If Kaidate = 0 Then
            ' Single-storey buildings skip the 2F entry. For 2F, indices 2 and 3 follow the same
            ' zero test, and the pair is placed at PLeft+105.
            GoTo Kaidate2_Chk
        ElseIf TaiSinKabeRyo(3) = 0 Then

            W = Format(TaiSinKabeRyo(2), "0.00") & "**"
            W = Space(15 - Len(W)) & W
            p = g.MeasureString(W, OFont, 2000, sf)
            PX = PLeft + 120 - p.Width
            PY = InjiTop - p.Height / 2
            W = Strings.Left(W, Len(W) - 2)
            g.DrawString(W, OFont, Brushes.Black, PX, PY)
        Else

            W = "*"
            p = g.MeasureString(W, OFont, 2000, sf)
            W = Format(TaiSinKabeRyo(2), "0.00") & " : " & Format(TaiSinKabeRyo(3), "0.00")
            PX = PLeft + 105
            PY = InjiTop - p.Height / 2
            g.DrawString(W, OFont, Brushes.Black, PX, PY)
        End If

Kaidate2_Chk:

        InjiTop = InjiTop + 3
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3

        '4-15　床面積影響係数----------------------------------------------------------------

        W = "*"
        p = g.MeasureString(W, OFont, 2000, sf)

        W = "床面積影響係数"
        PX = PLeft + 5
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        ' K1, K2 and Rf are printed only for buildings of more than one storey. They are
        ' right-aligned at 75, 120 and 165, the third one spanning the last column. A
        ' single-storey building leaves this row with a label only.
        If Kaidate = 0 Then
            GoTo Kaidate8_Chk
        End If

        W = "K1 = " & Format(Seino_K1, "0.00") & "**"
        W = Space(15 - Len(W)) & W
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 75 - p.Width
        PY = InjiTop - p.Height / 2
        W = Strings.Left(W, Len(W) - 2)
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        W = "K2 = " & Format(Seino_K2, "0.00") & "**"
        W = Space(15 - Len(W)) & W
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 120 - p.Width
        PY = InjiTop - p.Height / 2
        W = Strings.Left(W, Len(W) - 2)
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        W = "Rf = " & Format(Seino_Rf, "0.00") & "**"
        W = Space(15 - Len(W)) & W
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 165 - p.Width
        PY = InjiTop - p.Height / 2
        W = Strings.Left(W, Len(W) - 2)
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

Kaidate8_Chk:

        InjiTop = InjiTop + 3
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3

        '4-16　設計地震壁量係数(cm/㎡)----------------------------------------------------------------
        W = "*"
        p = g.MeasureString(W, OFont, 2000, sf)
        W = "設計地震壁量係数(cm/㎡)"
        PX = PLeft + 5
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        ' The design coefficient has four decimals and no asterisk margin, so its right edge lands
        ' exactly at the column edge.
        W = Format(Seino_TanJisinKaberyo(1), "0.0000")
        W = Space(15 - Len(W)) & W
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 75 - p.Width
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)
        If Kaidate = 0 Then
            GoTo Kaidate100_Chk
        End If

        W = Format(Seino_TanJisinKaberyo(2), "0.0000")
        W = Space(15 - Len(W)) & W
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 120 - p.Width
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

Kaidate100_Chk:

        ' When KaidakaChk is True, the storey-height row and its gate are skipped entirely.
        If KaidakaChk = True Then
        Else
            '4-17　階高----------------------------------------------------------------
            InjiTop = InjiTop + 3
            g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3

            ' Gate before the storey-height row. It uses PrintkakuninChk1 and the value 98.
            If (PTypeChk <> 3780268 And PTypeChk <> 1681963370) And (TaiSinTokyu > 1 Or TaiHuTokyu > 1) And (Siyoban5 = "" Or PrintkakuninChk1 <> 98) Then
                Exit Sub
            End If

            W = "*"
            p = g.MeasureString(W, OFont, 2000, sf)

            W = "階　高 (m)"
            PX = PLeft + 5
            PY = InjiTop - p.Height / 2
            g.DrawString(W, OFont, Brushes.Black, PX, PY)
            If Kaidate = 0 Then
                ' Heights are stored in millimetres and printed in metres to three decimals, for
                ' example 2850 gives "2.850". One "*" sets the right margin. Kaidate 0 uses index
                ' 0, Kaidate 1 uses indices 1 and 2, and any other value prints no numbers.
                W = Format(KaiTakasa(0) / 1000, "0.000") & "*"
                W = Space(15 - Len(W)) & W
                p = g.MeasureString(W, OFont, 2000, sf)
                PX = PLeft + 75 - p.Width
                PY = InjiTop - p.Height / 2
                W = Strings.Left(W, Len(W) - 1)
                g.DrawString(W, OFont, Brushes.Black, PX, PY)
            ElseIf Kaidate = 1 Then
                W = Format(KaiTakasa(1) / 1000, "0.000") & "*"
                W = Space(15 - Len(W)) & W
                p = g.MeasureString(W, OFont, 2000, sf)
                PX = PLeft + 75 - p.Width
                PY = InjiTop - p.Height / 2
                W = Strings.Left(W, Len(W) - 1)
                g.DrawString(W, OFont, Brushes.Black, PX, PY)

                W = Format(KaiTakasa(2) / 1000, "0.000") & "*"
                W = Space(15 - Len(W)) & W
                p = g.MeasureString(W, OFont, 2000, sf)
                PX = PLeft + 120 - p.Width
                PY = InjiTop - p.Height / 2
                W = Strings.Left(W, Len(W) - 1)
                g.DrawString(W, OFont, Brushes.Black, PX, PY)

            End If

        End If

        InjiTop = InjiTop + 3
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3

        '4-18　横架材間内法高さ(mm)----------------------------------------------------------------

        W = "*"
        p = g.MeasureString(W, OFont, 2000, sf)

        W = "横架材間内法高 (m)"
        PX = PLeft + 5
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        If Kaidate = 0 Then
            ' Same layout and index choice as the storey-height row, using UtinoriTakasa.
            W = Format(UtinoriTakasa(0) / 1000, "0.000") & "*"
            W = Space(15 - Len(W)) & W
            p = g.MeasureString(W, OFont, 2000, sf)
            PX = PLeft + 75 - p.Width
            PY = InjiTop - p.Height / 2
            W = Strings.Left(W, Len(W) - 1)
            g.DrawString(W, OFont, Brushes.Black, PX, PY)
        ElseIf Kaidate = 1 Then
            W = Format(UtinoriTakasa(1) / 1000, "0.000") & "*"
            W = Space(15 - Len(W)) & W
            p = g.MeasureString(W, OFont, 2000, sf)
            PX = PLeft + 75 - p.Width
            PY = InjiTop - p.Height / 2
            W = Strings.Left(W, Len(W) - 1)
            g.DrawString(W, OFont, Brushes.Black, PX, PY)

            W = Format(UtinoriTakasa(2) / 1000, "0.000") & "*"
            W = Space(15 - Len(W)) & W
            p = g.MeasureString(W, OFont, 2000, sf)
            PX = PLeft + 120 - p.Width
            PY = InjiTop - p.Height / 2
            W = Strings.Left(W, Len(W) - 1)
            g.DrawString(W, OFont, Brushes.Black, PX, PY)

        End If

        InjiTop = InjiTop + 3
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3

        '4-19　天井高さ(mm)----------------------------------------------------------------

        If (PTypeChk <> 3780268 And PTypeChk <> 1681963370) And (TaiSinTokyu > 1 Or TaiHuTokyu > 1) And (Siyoban5 = "" Or PrintkakuninChk7 <> 57) Then
            ' Gate before the ceiling-height row. It uses PrintkakuninChk7 and the value 57.
            Exit Sub
        End If

        W = "*"
        p = g.MeasureString(W, OFont, 2000, sf)

        W = "天井高 (m)"
        PX = PLeft + 5
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        If Kaidate = 0 Then
            ' Same millimetre-to-metre layout, using JUNTAITakasa indices 0 to 2.
            W = Format(JUNTAITakasa(0) / 1000, "0.000") & "*"
            W = Space(15 - Len(W)) & W
            p = g.MeasureString(W, OFont, 2000, sf)
            PX = PLeft + 75 - p.Width
            PY = InjiTop - p.Height / 2
            W = Strings.Left(W, Len(W) - 1)
            g.DrawString(W, OFont, Brushes.Black, PX, PY)
        ElseIf Kaidate = 1 Then
            W = Format(JUNTAITakasa(1) / 1000, "0.000") & "*"
            W = Space(15 - Len(W)) & W
            p = g.MeasureString(W, OFont, 2000, sf)
            PX = PLeft + 75 - p.Width
            PY = InjiTop - p.Height / 2
            W = Strings.Left(W, Len(W) - 1)
            g.DrawString(W, OFont, Brushes.Black, PX, PY)

            W = Format(JUNTAITakasa(2) / 1000, "0.000") & "*"
            W = Space(15 - Len(W)) & W
            p = g.MeasureString(W, OFont, 2000, sf)
            PX = PLeft + 120 - p.Width
            PY = InjiTop - p.Height / 2
            W = Strings.Left(W, Len(W) - 1)
            g.DrawString(W, OFont, Brushes.Black, PX, PY)

        End If
        InjiTop = InjiTop + 3
        ' InjiWW2 marks the top of the X/Y sub-rows. It is used for the short divider at PLeft+35
        ' drawn after the area rows.
        InjiWW2 = InjiTop

        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' When MensekiCHK is 1, the wall-width rows are skipped and drawing goes straight to the
        ' wall-area rows. The divider still starts at InjiWW2.
        If MensekiCHK = 1 Then
            GoTo MensekiChkExit
        End If

        ' X,Yの記載
        InjiTop = InjiTop + 3

        '4-19　壁見付幅(mm)----------------------------------------------------------------

        W = "*"
        p = g.MeasureString(W, OFont, 2000, sf)

        W = "壁見付幅 (m)"
        PX = PLeft + 5
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        W = "Ｘ"
        p = g.MeasureString(W, OFont, 2000, sf)
        ' The X and Y tags are centred at PLeft+40, between the sub-row divider at 35 and the
        ' column line at 45.
        PX = PLeft + 40 - p.Width / 2
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        ' The width is |MaxWidthX2 − MaxWidthX1| in millimetres converted to metres, so the order
        ' of the two edges does not matter. For example, 12000 and 3000 give "9.000".
        W = Format(Math.Abs(MaxWidthX2(1) - MaxWidthX1(1)) / 1000, "0.000") & "*"
        W = Space(15 - Len(W)) & W
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 75 - p.Width
        PY = InjiTop - p.Height / 2
        W = Strings.Left(W, Len(W) - 1)
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        If Kaidate = 0 Then
            GoTo Kaidate101_Chk
        End If

        W = Format(Math.Abs(MaxWidthX2(2) - MaxWidthX1(2)) / 1000, "0.000") & "*"
        W = Space(15 - Len(W)) & W
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 120 - p.Width
        PY = InjiTop - p.Height / 2
        W = Strings.Left(W, Len(W) - 1)
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

Kaidate101_Chk:

        InjiTop = InjiTop + 3
        ' This partial rule starts at 35, so the X and Y sub-rows share one label cell on the
        ' left.
        g.DrawLine(PEN1, PLeft + 35, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3
        ' Gate before the Y width row. It uses PrintkakuninChk2 and the value 35.
        If (PTypeChk <> 3780268 And PTypeChk <> 1681963370) And (TaiSinTokyu > 1 Or TaiHuTokyu > 1) And (Siyoban5 = "" Or PrintkakuninChk2 <> 35) Then
            Exit Sub
        End If

        W = "Ｙ"
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 40 - p.Width / 2
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        W = Format(Math.Abs(MaxWidthY2(1) - MaxWidthY1(1)) / 1000, "0.000") & "*"
        W = Space(15 - Len(W)) & W
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 75 - p.Width
        PY = InjiTop - p.Height / 2
        W = Strings.Left(W, Len(W) - 1)
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        If Kaidate = 0 Then
            GoTo Kaidate103_Chk
        End If

        W = Format(Math.Abs(MaxWidthY2(2) - MaxWidthY1(2)) / 1000, "0.000") & "*"
        W = Space(15 - Len(W)) & W
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 120 - p.Width
        PY = InjiTop - p.Height / 2
        W = Strings.Left(W, Len(W) - 1)
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

Kaidate103_Chk:

        InjiTop = InjiTop + 3
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)

MensekiChkExit:

        ' The wall-area rows are drawn whether or not the width rows were skipped.
        InjiTop = InjiTop + 3
        W = "*"
        p = g.MeasureString(W, OFont, 2000, sf)

        W = "壁見付面積(㎡)"
        PX = PLeft + 5
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        W = "Ｘ"
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 40 - p.Width / 2
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        ' The source arrays follow the main window's Radio簡易計算 button. When it is checked, the
        ' Kani arrays are used; otherwise MitukeMenseki arrays are used.
        If maincad.Radio簡易計算.Checked = True Then

            W = Format(KaniMitukeMensekiX(1), "0.00") & "**"
        Else
            W = Format(MitukeMensekiX(1), "0.00") & "**"
        End If

        W = Space(15 - Len(W)) & W
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 75 - p.Width
        PY = InjiTop - p.Height / 2
        W = Strings.Left(W, Len(W) - 2)
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        If Kaidate = 0 Then
            GoTo Kaidate110_Chk
        End If

        If maincad.Radio簡易計算.Checked = True Then

            W = Format(KaniMitukeMensekiX(2), "0.00") & "**"
        Else
            W = Format(MitukeMensekiX(2), "0.00") & "**"
        End If
        W = Space(15 - Len(W)) & W
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 120 - p.Width
        PY = InjiTop - p.Height / 2
        W = Strings.Left(W, Len(W) - 2)
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

Kaidate110_Chk:

        InjiTop = InjiTop + 3
        g.DrawLine(PEN1, PLeft + 35, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3

        W = "Ｙ"
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 40 - p.Width / 2
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        If maincad.Radio簡易計算.Checked = True Then

            W = Format(KaniMitukeMensekiY(1), "0.00") & "**"
        Else
            W = Format(MitukeMensekiY(1), "0.00") & "**"
        End If

        W = Space(15 - Len(W)) & W
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 75 - p.Width
        PY = InjiTop - p.Height / 2
        W = Strings.Left(W, Len(W) - 2)
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        ' This gate sits mid-row, after the Y 1F value. When it stops drawing, the Y 2F value and
        ' all borders are left out.
        If (PTypeChk <> 3780268 And PTypeChk <> 1681963370) And (TaiSinTokyu > 1 Or TaiHuTokyu > 1) And (Siyoban5 = "" Or PrintkakuninChk0 <> 64) Then
            Exit Sub
        End If

        If Kaidate = 0 Then
            GoTo Kaidate111_Chk
        End If

        If maincad.Radio簡易計算.Checked = True Then

            W = Format(KaniMitukeMensekiY(2), "0.00") & "**"
        Else
            W = Format(MitukeMensekiY(2), "0.00") & "**"
        End If
        W = Space(15 - Len(W)) & W
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 120 - p.Width
        PY = InjiTop - p.Height / 2
        W = Strings.Left(W, Len(W) - 2)
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

Kaidate111_Chk:
        InjiTop = InjiTop + 3
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' Closes the second block. Column lines at 0, 45, 90, 135 and 180 run from the header top
        ' (InjiWW1) down to here.
        g.DrawLine(PEN1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(PEN1, PLeft + 45, InjiWW1, PLeft + 45, InjiTop)
        g.DrawLine(PEN1, PLeft + 90, InjiWW1, PLeft + 90, InjiTop)
        g.DrawLine(PEN1, PLeft + 135, InjiWW1, PLeft + 135, InjiTop)
        g.DrawLine(PEN1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)


        ' The divider at 35 spans only the X/Y sub-rows, starting at InjiWW2.
        g.DrawLine(PEN1, PLeft + 35, InjiWW2, PLeft + 35, InjiTop)

        '3-02
        '下記追加
        If JunKabeUmuChk = True Then
        Else
            ' When JunKabeUmuChk is not True, the opening-height block is skipped.
            GoTo SizenChkExit
        End If

        '4-20　耐力壁に囲まれた部分の開口高さ(cm)----------------------------------------------------------------

        InjiTop = InjiTop + 3

        '2024/08/01追加
        InjiWW1 = InjiTop

        ' The opening-height block gets its own top, stored in InjiWW1. The four headings are
        ' centred at 62, 96, 130 and 164, the middles of the columns 45–79, 79–113, 113–147 and
        ' 147–180.
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)

        '　改正に伴う開口高さ区分の変更
        InjiTop = InjiTop + 3

        W = "掃出・ドア"
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 62 - p.Width / 2
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        '　2015/02/12変更 Start
        W = "腰高窓（大）"
        '　2015/02/12変更 End
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 96 - p.Width / 2
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        '　2015/02/12変更 Start
        W = "腰高窓（中）"
        '　2015/02/12変更 End
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 130 - p.Width / 2
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        '　改正に伴う開口高さ区分の変更
        '　2015/02/12変更 Start
        W = "小窓"
        '　2015/02/12変更 End
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 164 - p.Width / 2
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        InjiTop = InjiTop + 3
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' A diagonal is drawn across the empty label cell of the header row.
        g.DrawLine(PEN1, PLeft, InjiWW1, PLeft + 45, InjiTop)

        InjiTop = InjiTop + 3

        If (PTypeChk <> 3780268 And PTypeChk <> 1681963370) And (TaiSinTokyu > 1 Or TaiHuTokyu > 1) And (Siyoban5 = "" Or PrintkakuninChk8 <> 19) Then
            ' Gate before the opening-height values. It uses PrintkakuninChk8 and the value 19.
            Exit Sub
        End If

        W = "*"
        p = g.MeasureString(W, OFont, 2000, sf)

        W = "開口高さ (cm)"
        PX = PLeft + 5
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        ' JUNTAITakasa indices 3 to 6 hold opening heights in millimetres and are printed in
        ' centimetres to one decimal. For example, 2000 gives "200.0". Each value's right edge is
        ' 10 units inside its column's right border.
        W = Format(JUNTAITakasa(3) / 10, "0.0")
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 69 - p.Width
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        W = Format(JUNTAITakasa(4) / 10, "0.0")
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 103 - p.Width
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        W = Format(JUNTAITakasa(5) / 10, "0.0")
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 137 - p.Width
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        W = Format(JUNTAITakasa(6) / 10, "0.0")
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 170 - p.Width
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        InjiTop = InjiTop + 3
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' Closes the opening-height block with lines at the four column edges used by the
        ' headings, plus the outer edges.
        g.DrawLine(PEN1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(PEN1, PLeft + 45, InjiWW1, PLeft + 45, InjiTop)
        g.DrawLine(PEN1, PLeft + 79, InjiWW1, PLeft + 79, InjiTop)
        g.DrawLine(PEN1, PLeft + 113, InjiWW1, PLeft + 113, InjiTop)
        g.DrawLine(PEN1, PLeft + 147, InjiWW1, PLeft + 147, InjiTop)
        g.DrawLine(PEN1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

SizenChkExit:


        '4-21　全階対象による方向別建物判定----------------------------------------------------------------

        InjiTop = InjiTop + 3
        ' The final block has no gates. Its X and Y headings are centred at 113 and 158, the
        ' middles of the columns 90–135 and 135–180.
        InjiWW1 = InjiTop
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3

        W = "*"
        p = g.MeasureString(W, OFont, 2000, sf)

        W = "全階対象による方向別建物判定"
        PX = PLeft + 5
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        W = "Ｘ方向"
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 113 - p.Width / 2
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        W = "Ｙ方向"
        p = g.MeasureString(W, OFont, 2000, sf)
        PX = PLeft + 158 - p.Width / 2
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        InjiTop = InjiTop + 3
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)

        '4-22　有効壁量/必要壁量≧ 1.0 の確認----------------------------------------------------------------
        InjiTop = InjiTop + 3

        W = "*"
        p = g.MeasureString(W, OFont, 2000, sf)

        W = "有効壁量/必要壁量≧ 1.0 の確認"
        PX = PLeft + 5
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        ' The judgement texts come from S_TatemonoHanteiHouhouX and S_TatemonoHanteiHouhouY.
        ' Indices 0 and 2 go on this row, at offsets 100/110 for X and 145/155 for Y. Indices 1
        ' and 3 go on the next row.
        W = S_TatemonoHanteiHouhouX(0)
        PX = PLeft + 100
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        W = S_TatemonoHanteiHouhouX(2)
        PX = PLeft + 110
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        W = S_TatemonoHanteiHouhouY(0)
        PX = PLeft + 145
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        W = S_TatemonoHanteiHouhouY(2)
        PX = PLeft + 155
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        InjiTop = InjiTop + 3
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)

        '4-23　許容偏心率 ＊   以下の確認----------------------------------------------------------------
        InjiTop = InjiTop + 3

        W = "*"
        p = g.MeasureString(W, OFont, 2000, sf)

        ' The allowable eccentricity is printed to two decimals, for example 0.3 gives "許容偏心率 0.30
        ' 以下の確認".
        W = "許容偏心率 " & Format(KyoyoHensinRitu, "0.00") & " 以下の確認"
        PX = PLeft + 5
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        ' "(B-1)" is right-aligned at PLeft+87, and only when both JisinTiikiChk and
        ' TaisinBaratukiChk are 1.
        If JisinTiikiChk = 1 And TaisinBaratukiChk = 1 Then
            W = "(B-1)"
            p = g.MeasureString(W, OFont, 2000, sf)
            PX = PLeft + 87 - p.Width
            PY = InjiTop - p.Height / 2
            g.DrawString(W, OFont, Brushes.Black, PX, PY)
        End If

        W = "*"
        p = g.MeasureString(W, OFont, 2000, sf)

        W = S_TatemonoHanteiHouhouX(1)
        PX = PLeft + 100
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        W = S_TatemonoHanteiHouhouX(3)
        PX = PLeft + 110
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        W = S_TatemonoHanteiHouhouY(1)
        PX = PLeft + 145
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        W = S_TatemonoHanteiHouhouY(3)
        PX = PLeft + 155
        PY = InjiTop - p.Height / 2
        g.DrawString(W, OFont, Brushes.Black, PX, PY)

        InjiTop = InjiTop + 3
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Closes the final block. There is no line at 45, so the labels span up to 90.
        g.DrawLine(PEN1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(PEN1, PLeft + 90, InjiWW1, PLeft + 90, InjiTop)
        g.DrawLine(PEN1, PLeft + 135, InjiWW1, PLeft + 135, InjiTop)
        g.DrawLine(PEN1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' 3-02 2015/12/01(火)追加 Start
        If PTypeChk = 1 Then
        Else
            ' After drawing, any code other than 1 is checked again. Only the first helper
            ' executable found, in the order 2, 3, 1, is considered, and the method returns if a
            ' process with that name is running. If no helper file exists, the registry setting is
            ' decoded instead. Every other outcome falls through to closing the form.
            If Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk2.exe") <> "" Then

                Dim P1 As Process
                For Each P1 In System.Diagnostics.Process.GetProcesses()
                    If P1.ProcessName = "Ka5HspCk2" Then
                        Exit Sub

                    End If
                Next
            ElseIf Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then

                Dim P1 As Process
                For Each P1 In System.Diagnostics.Process.GetProcesses()
                    If P1.ProcessName = "Ka5HspCk3" Then
                        Exit Sub

                    End If
                Next
            ElseIf Dir(System.Windows.Forms.Application.StartupPath & "\Ka5HspCk1.exe") <> "" Then

                Dim P1 As Process
                For Each P1 In System.Diagnostics.Process.GetProcesses()
                    If P1.ProcessName = "Ka5HspCk1" Then
                        Exit Sub

                    End If
                Next
            Else
                ' The method returns only when the decoded text's first 5 characters equal one of
                ' two stored values and its last 3 equal one of three. An empty setting goes
                ' straight to the close.
                W = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If W <> "" Then

                    Dim b() As Byte
                    b = Convert.FromBase64String(W)
                    W = Encoding.UTF8.GetString(b)

                    If Strings.Left(W, 5) = abcKbPw Or Strings.Left(W, 5) = RbcKbPw Then
                        If Strings.Right(W, 3) = abdKbPw Or Strings.Right(W, 3) = RbdKbPw Or Strings.Right(W, 3) = abeKbPw Then
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' The form is closed, and execution then continues to the cleanup code.
            Me.Close()
        End If
        ' 3-02 2015/12/01(火)追加 End

        GoTo Ka5_print_Exit

' Error handler. It draws "Print Error" in 72-point bold grey, centred on x = 30 + 150/2 = 105 and
' y = PTop + 140. For example, a text width of 80 gives PX = 65. OFont is disposed first; it is
' never Nothing here because it was created before the handler was armed.
Ka5_print_Error:
        'エラー時の処理
        FontSize = 72
        OFont.Dispose()
        OFont = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
        W = "Print Error"
        p = g.MeasureString(W, OFont, 5000, sf)

        PX = (30 + (150) / 2) - p.Width / 2
        PY = PTop + (280 / 2) - p.Height / 2
        g.DrawString(W, OFont, Brushes.Silver, PX, PY)

' Reached by the GoTo after a normal finish, or by falling through from the error handler. Pen,
' brush, format and the current font are disposed in both cases.
Ka5_print_Exit:
        PEN1.Dispose()
        BR1.Dispose()
        sf.Dispose()
        OFont.Dispose()


    End Sub

End Class
