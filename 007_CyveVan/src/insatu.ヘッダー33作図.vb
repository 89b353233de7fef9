' Draws the header layer of one printed page in millimetre units: a date and version line, the
' title from Komoku(0), optional qualification and name lines, a large silver watermark repeated
' five times down the page unless a licence state test passes, and finally the page number. Before
' the watermark decision, the licence state held in PTypeChk is refreshed either from a work file
' read alongside a running companion process or from registry values passed on to PasswordCHK19,
' PasswordCHK20 or PasswordCHK21. The ten PrintkakuninChk fields and Siyoban5 are cleared at entry
' and set only on the watermark paths, so after the call they show whether this page got a
' watermark. PrintMaisu is shared page-counter state that advances once per call when page
' numbering is on.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects the page Graphics from the print handler; it switches g.PageUnit to millimetres, so
    ''' the caller sees that unit afterwards. It also overwrites the form-level PLeft, PTop, W,
    ''' PTypeChk and Time_PASSWORD1 values.
    ''' </summary>
    Private Sub ヘッダー33作図(ByVal g As Graphics)

        Dim h33pn As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim h33sb As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim F As Font
        Dim FontSize As Single = 9
        F = New Font(InsatuFont, FontSize, FontStyle.Regular)
        Dim x, y As Single
        Dim mojiSize33 As System.Drawing.SizeF

        Dim sf As New StringFormat()

        ' Clearing these first means they stay zero and empty unless one of the watermark branches
        ' below runs during this call.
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
RePrint:
        ' Every coordinate below is in millimetres, including the 5000 and 1000 layout widths
        ' passed to MeasureString.
        g.PageUnit = GraphicsUnit.Millimeter

        ' The margins absorb the printer's hard offset up to 5 mm. For example, PrOffsetX 3 gives
        ' PLeft 17 and PrOffsetY 4 gives PTop 11; above 5 the margins are fixed at 15 and 10.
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

        ' When the page number goes at the bottom centre, the whole layout shifts 4 mm left, so
        ' PLeft 17 becomes 13.
        If Check頁印刷中央下.Checked = True Then
            PLeft -= 4
        End If

        ' Val yields 0 for an empty or non-numeric DATEprint, so only the version text is printed;
        ' otherwise the date text comes first, followed by two spaces.
        If Val(DATEprint) = 0 Then
            W = "/壁Check５ " & VERSION & "/"
        Else
            W = DATEprint & "  /壁Check５ " & VERSION & "/"
        End If

        ' All header text lines use an 8 pt font in the user-selected face.
        FontSize = 8
        F.Dispose()
        F = New Font(InsatuFont, FontSize, FontStyle.Regular)

        x = PLeft
        ' At HeimenBairitu exactly 1.4, the header stack starts 5 mm higher up the page than at
        ' other scales. Lines are 3 mm apart: with PTop 11 and scale 1.4, the lines land at 6, 9,
        ' 12 and 15 mm.
        If HeimenBairitu = 1.4 Then
            y = PTop - 5
        Else
            y = PTop - 10
        End If
        g.DrawString(W, F, Brushes.Black, x, y)

        W = Komoku(0)

        x = PLeft
        If HeimenBairitu = 1.4 Then
            y = PTop - 2
        Else
            y = PTop - 7
        End If
        g.DrawString(W, F, Brushes.Black, x, y)

        ' When SikakuNamePrint is 1, the qualification line appears only for a non-empty
        ' Komoku(7). The name line from Komoku(4) takes the next slot down, or moves up into the
        ' qualification slot when Komoku(7) is empty, so no blank line is left.
        If SikakuNamePrint = 1 Then
            If Komoku(7) <> "" Then
                W = "資格：" & Komoku(7)
                x = PLeft
                If HeimenBairitu = 1.4 Then
                    y = PTop + 1
                Else
                    y = PTop - 4
                End If
                g.DrawString(W, F, Brushes.Black, x, y)
            End If
            If Komoku(4) <> "" Then
                W = "氏名：" & Komoku(4)
                If Komoku(7) <> "" Then
                    If HeimenBairitu = 1.4 Then
                        y = PTop + 4
                    Else
                        y = PTop - 1
                    End If
                Else
                    If HeimenBairitu = 1.4 Then
                        y = PTop + 1
                    Else
                        y = PTop - 4
                    End If
                End If
                x = PLeft
                g.DrawString(W, F, Brushes.Black, x, y)
            End If
        End If

        F.Dispose()

        ' The first licence refresh runs only when PTypeChk is not already 1. If any of the three
        ' companion executables is in the startup folder, the state comes from the work file;
        ' otherwise it comes from registry data.
        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                Dim CTypeChk5 As String
                ' The work file holds three lines read in order: a mode label, the USBID value and
                ' a date. The mode label decides which companion process name must be running.
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input) '開く
                    CTypeChk5 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Dim DTypechk5 As Date
                    DTypechk5 = LineInput(fileNO)
                    FileClose(fileNO) '閉じる

                    ' The matching process must be running, and the file date must fall on the
                    ' same day as Datechk (the absolute DateDiff in days is below 1). Then
                    ' PTypeChk gets this mode's code. A different day calls Me.Close instead. The
                    ' GoTo skips the fallback, so PTypeChk becomes 1 only when no matching process
                    ' is found.
                    If CTypeChk5 = "一般壁量計算" Then
                        Dim P As Process
                        For Each P In Process.GetProcesses()
                            If P.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, DTypechk5)) < 1 Then
                                    PTypeChk = 2789100
                                    GoTo 起動確認済1
                                Else
                                    Me.Close()
                                    GoTo 起動確認済1
                                End If
                            End If
                        Next P
                        PTypeChk = 1
起動確認済1:

                    ElseIf CTypeChk5 = "一般壁量計算Pro" Then
                        Dim P As Process
                        For Each P In Process.GetProcesses()
                            If P.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, DTypechk5)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo 起動確認済2
                                Else
                                    Me.Close()
                                    GoTo 起動確認済2
                                End If
                            End If
                        Next P
                        PTypeChk = 1
起動確認済2:

                    ElseIf CTypeChk5 = "性能表示計算" Then
                        Dim P As Process
                        For Each P In Process.GetProcesses()
                            If P.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, DTypechk5)) < 1 Then
                                    PTypeChk = 3780268
                                    GoTo 起動確認済3
                                Else
                                    Me.Close()
                                    GoTo 起動確認済3
                                End If
                            End If
                        Next P
                        PTypeChk = 1
起動確認済3:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' On the registry path, the stored setting named by RG1REED, RG2REED and RG3REED
                ' is Base64 text of UTF-8 bytes, and it is decoded into PASSWORD1 here.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim PwByte As Byte() = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(PwByte)
                ' Time_PASSWORD1(0) joins characters 2 and 3 of each four-character setting from
                ' Ktsc01 to Ktsc04; a value of any other length adds nothing. For example, "x12y",
                ' "x34y", "x56y" and "x78y" give "12345678".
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
                ' Time_PASSWORD1(3) is built the same way from ProNo01 to ProNo04 under the
                ' current-user subkey named by abhKbPw. Time_PASSWORD1(2) joins ProNo08, ProNo09
                ' and ProNo10 with hyphens, as in "A-B-C". Both stay empty when the subkey is
                ' absent.
                Dim RegKey As RegistryKey = Registry.CurrentUser
                RegKey = RegKey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If Not RegKey Is Nothing Then
                    W = RegKey.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = RegKey.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = RegKey.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = RegKey.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    Time_PASSWORD1(2) = RegKey.GetValue("ProNo08")
                    W = RegKey.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = RegKey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' From here, PTypeChk stays 1 unless PasswordCHK19 sets it; that routine is called
                ' only when a decoded password exists.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK19()
                End If
            End If
        End If

        ' A state is accepted when PTypeChk equals one of two codes on its own, or one of four
        ' other codes while TaiSinTokyu and TaiHuTokyu are both 1. At scale 1.4, an accepted state
        ' is re-verified, and a failed re-check draws a watermark centred at 105 mm. A state not
        ' accepted at 1.4 goes straight to the doubled watermark centred at 205 mm.
        If HeimenBairitu = 1.4 Then
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                ' This re-verification repeats the first refresh step for step. It runs even when
                ' the first refresh was skipped, and on the registry path it uses PasswordCHK20.
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                    Dim 印鑑5Check33 As String
                    If Dir(TempPath & "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input) '開く
                        印鑑5Check33 = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        Dim DTypechk3 As Date
                        DTypechk3 = LineInput(fileNO)
                        FileClose(fileNO) '閉じる
                        If 印鑑5Check33 = "一般壁量計算" Then
                            Dim P As Process
                            For Each P In Process.GetProcesses()
                                If P.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, DTypechk3)) < 1 Then
                                        PTypeChk = 2789100
                                        GoTo 起動確認済4
                                    Else
                                        Me.Close()
                                        GoTo 起動確認済4
                                    End If
                                End If
                            Next P
                            PTypeChk = 1
起動確認済4:

                        ElseIf 印鑑5Check33 = "一般壁量計算Pro" Then
                            Dim P As Process
                            For Each P In Process.GetProcesses()
                                If P.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, DTypechk3)) < 1 Then
                                        PTypeChk = 2789200
                                        GoTo 起動確認済5
                                    Else
                                        Me.Close()
                                        GoTo 起動確認済5
                                    End If
                                End If
                            Next P
                            PTypeChk = 1
起動確認済5:

                        ElseIf 印鑑5Check33 = "性能表示計算" Then
                            Dim P As Process
                            For Each P In Process.GetProcesses()
                                If P.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, DTypechk3)) < 1 Then
                                        PTypeChk = 3780268
                                        GoTo 起動確認済6
                                    Else
                                        Me.Close()
                                        GoTo 起動確認済6
                                    End If
                                End If
                            Next P
                            PTypeChk = 1
起動確認済6:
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
                    Dim PwByte As Byte() = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(PwByte)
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
                    Dim RegKey As RegistryKey = Registry.CurrentUser
                    RegKey = RegKey.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If Not RegKey Is Nothing Then
                        W = RegKey.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = RegKey.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = RegKey.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = RegKey.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = RegKey.GetValue("ProNo08")
                        W = RegKey.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = RegKey.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK20()
                    End If
                End If

                ' Only a state that is still accepted after re-verification jumps past the
                ' watermark to the page number.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                    GoTo 印鑑番号5END33
                End If

                ' The 72 pt bold text is measured once. x centres it on 105 mm, and each y centres
                ' a copy at PTop plus 40, 90, 140, 190 and 240, so the five copies sit 50 mm
                ' apart. With PTop 11, the centres fall at 51, 101, 151, 201 and 251 mm.
                FontSize = 72
                F = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
                W = "体験版"
                mojiSize33 = g.MeasureString(W, F, 5000, sf)

                x = 105.0! - mojiSize33.Width / 2
                y = PTop + 40 - mojiSize33.Height / 2
                g.DrawString(W, F, Brushes.Silver, x, y)

                x = 105.0! - mojiSize33.Width / 2
                y = PTop + 90 - mojiSize33.Height / 2
                g.DrawString(W, F, Brushes.Silver, x, y)
                ' Siyoban5 records the watermark text whichever copy it follows, so after the call
                ' it is non-empty only on watermark paths.
                Siyoban5 = W

                x = 105.0! - mojiSize33.Width / 2
                y = PTop + 140 - mojiSize33.Height / 2
                g.DrawString(W, F, Brushes.Silver, x, y)

                x = 105.0! - mojiSize33.Width / 2
                y = PTop + 190 - mojiSize33.Height / 2
                g.DrawString(W, F, Brushes.Silver, x, y)

                x = 105.0! - mojiSize33.Width / 2
                y = PTop + 240 - mojiSize33.Height / 2
                g.DrawString(W, F, Brushes.Silver, x, y)
                ' These fixed values replace the zeros set at entry and mark that a watermark was
                ' drawn on this page; the order of assignment does not matter.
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
                ' Reached only at scale 1.4 when the state was not accepted. The text is doubled
                ' with full-width spaces and centred at 205 mm, using the same five vertical
                ' positions.
                FontSize = 72
                F = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
                W = "体験版　　　体験版"
                mojiSize33 = g.MeasureString(W, F, 5000, sf)

                x = 205.0! - mojiSize33.Width / 2
                y = PTop + 40 - mojiSize33.Height / 2
                g.DrawString(W, F, Brushes.Silver, x, y)

                x = 205.0! - mojiSize33.Width / 2
                y = PTop + 90 - mojiSize33.Height / 2
                g.DrawString(W, F, Brushes.Silver, x, y)

                x = 205.0! - mojiSize33.Width / 2
                y = PTop + 140 - mojiSize33.Height / 2
                g.DrawString(W, F, Brushes.Silver, x, y)

                x = 205.0! - mojiSize33.Width / 2
                y = PTop + 190 - mojiSize33.Height / 2
                g.DrawString(W, F, Brushes.Silver, x, y)
                Siyoban5 = W

                x = 205.0! - mojiSize33.Width / 2
                y = PTop + 240 - mojiSize33.Height / 2
                g.DrawString(W, F, Brushes.Silver, x, y)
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
        ElseIf PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                Dim 印鑑_5Check33 As String
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input) '開く
                    印鑑_5Check33 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Dim DTypechk3 As Date
                    DTypechk3 = LineInput(fileNO)
                    FileClose(fileNO) '閉じる

                    If 印鑑_5Check33 = "一般壁量計算" Then
                        Dim P As Process
                        For Each P In Process.GetProcesses()
                            If P.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, DTypechk3)) < 1 Then
                                    PTypeChk = 2789100
                                    GoTo 起動確認済7
                                Else
                                    Me.Close()
                                    GoTo 起動確認済7
                                End If
                            End If
                        Next P
                        PTypeChk = 1
起動確認済7:

                    ElseIf 印鑑_5Check33 = "一般壁量計算Pro" Then
                        Dim P As Process
                        For Each P In Process.GetProcesses()
                            If P.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, DTypechk3)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo 起動確認済8
                                Else
                                    Me.Close()
                                    GoTo 起動確認済8
                                End If
                            End If
                        Next P
                        PTypeChk = 1
起動確認済8:

                    ElseIf 印鑑_5Check33 = "性能表示計算" Then
                        Dim P As Process
                        For Each P In Process.GetProcesses()
                            If P.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, DTypechk3)) < 1 Then
                                    PTypeChk = 3780268
                                    GoTo 起動確認済9
                                Else
                                    Me.Close()
                                    GoTo 起動確認済9
                                End If
                            End If
                        Next P
                        PTypeChk = 1
起動確認済9:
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
                Dim PwByte As Byte() = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(PwByte)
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
                Dim RegKey As RegistryKey = Registry.CurrentUser
                RegKey = RegKey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If Not RegKey Is Nothing Then
                    W = RegKey.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = RegKey.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = RegKey.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = RegKey.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    Time_PASSWORD1(2) = RegKey.GetValue("ProNo08")
                    W = RegKey.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = RegKey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK21()
                End If
            End If

            ' If re-verification no longer gives an accepted state, control falls through and the
            ' 105 mm watermark is drawn.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Or ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And TaiSinTokyu = 1 And TaiHuTokyu = 1) Then
                GoTo 印鑑番号5END33
            End If

            FontSize = 72
            F = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
            W = "体験版"
            mojiSize33 = g.MeasureString(W, F, 5000, sf)

            x = 105.0! - mojiSize33.Width / 2
            y = PTop + 40 - mojiSize33.Height / 2
            g.DrawString(W, F, Brushes.Silver, x, y)
            Siyoban5 = W

            x = 105.0! - mojiSize33.Width / 2
            y = PTop + 90 - mojiSize33.Height / 2
            g.DrawString(W, F, Brushes.Silver, x, y)

            x = 105.0! - mojiSize33.Width / 2
            y = PTop + 140 - mojiSize33.Height / 2
            g.DrawString(W, F, Brushes.Silver, x, y)

            x = 105.0! - mojiSize33.Width / 2
            y = PTop + 190 - mojiSize33.Height / 2
            g.DrawString(W, F, Brushes.Silver, x, y)

            x = 105.0! - mojiSize33.Width / 2
            y = PTop + 240 - mojiSize33.Height / 2
            g.DrawString(W, F, Brushes.Silver, x, y)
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
            FontSize = 72
            F = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
            W = "体験版"
            mojiSize33 = g.MeasureString(W, F, 5000, sf)

            x = 105.0! - mojiSize33.Width / 2
            y = PTop + 40 - mojiSize33.Height / 2
            g.DrawString(W, F, Brushes.Silver, x, y)

            x = 105.0! - mojiSize33.Width / 2
            y = PTop + 90 - mojiSize33.Height / 2
            g.DrawString(W, F, Brushes.Silver, x, y)

            x = 105.0! - mojiSize33.Width / 2
            y = PTop + 140 - mojiSize33.Height / 2
            g.DrawString(W, F, Brushes.Silver, x, y)
            Siyoban5 = W

            x = 105.0! - mojiSize33.Width / 2
            y = PTop + 190 - mojiSize33.Height / 2
            g.DrawString(W, F, Brushes.Silver, x, y)

            x = 105.0! - mojiSize33.Width / 2
            y = PTop + 240 - mojiSize33.Height / 2
            g.DrawString(W, F, Brushes.Silver, x, y)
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
印鑑番号5END33:

        ' Page numbers use 10.5 pt. F is disposed and recreated because every earlier path leaves
        ' it holding the header or watermark font.
        FontSize = 10.5
        F.Dispose()
        F = New Font(InsatuFont, FontSize, FontStyle.Regular)

        If Checkページ印刷.Checked = True Then
            ' For the listed INSATUNO values with their options ticked, a recorded start page from
            ' PageKiroku moves the counter forward, but only when it is positive and above
            ' PrintMaisu. Otherwise the running PrintMaisu is used.
            If (INSATUNO = 31 And Check平面図.Checked = True) And PageKiroku(1) > 0 And PageKiroku(1) > PrintMaisu Then
                W = "- " & PageKiroku(1)
                PrintMaisu = PageKiroku(1)
            ElseIf (INSATUNO = 32 And Check金物一覧表.Checked = True And Check平面図金物.Checked = True) And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
                ' In this expression + binds tighter than &, so the sum is formed first:
                ' PageKiroku(30) = 4 prints "- 5".
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf (INSATUNO = 32 And Check金物一覧表.Checked = False And Check平面図金物.Checked = True) And PageKiroku(30) + 1 > 0 And PageKiroku(30) + 1 > PrintMaisu Then
                W = "- " & PageKiroku(30) + 1
                PrintMaisu = PageKiroku(30) + 1
            ElseIf (INSATUNO = 33 And Check性能平面図.Checked = True) And PageKiroku(9) > 0 And PageKiroku(9) > PrintMaisu Then
                W = "- " & PageKiroku(9)
                PrintMaisu = PageKiroku(9)
            Else
                ' With a cover page the raw counter is printed. Without one, the user's start
                ' number offsets it: PrintMaisu 3 with start 10 prints "- 12". Fix(Val) truncates,
                ' and a start of zero or below, or non-numeric text, is ignored.
                If Check表紙.Checked = True Then
                    W = "- " & PrintMaisu
                Else
                    If Fix(Val(Text印刷開始番号.Text)) <= 0 Then
                        W = "- " & PrintMaisu
                    Else
                        W = "- " & PrintMaisu + Fix(Val(Text印刷開始番号.Text)) - 1
                    End If
                End If
            End If
            ' The counter advances after the number is chosen. After a jump to a recorded page,
            ' the next page continues from that value plus 1.
            PrintMaisu = PrintMaisu + 1
            ' The bottom-centre style adds a closing " -" and centres on PLeft+90 at scale 1 or
            ' PLeft+180 otherwise, with the text's bottom edge at PTop+275. For example, PLeft 13
            ' and a 10 mm wide text give x = 98.
            If Check頁印刷中央下.Checked = True Then
                W = W & " -"
                mojiSize33 = g.MeasureString(W, F, 1000, sf)

                ' This tests HeimenBairitu = 1 rather than 1.4, so every scale other than exactly
                ' 1, including 1.4, uses the wider offsets.
                If HeimenBairitu = 1 Then
                    x = PLeft + 90 - mojiSize33.Width / 2
                Else
                    x = PLeft + 180 - mojiSize33.Width / 2
                End If
                y = PTop + 275 - mojiSize33.Height

                g.DrawString(W, F, Brushes.Black, x, y)
            Else
                ' Otherwise the number is right-aligned on PLeft+175 at scale 1 or PLeft+385
                ' otherwise, at the top of the page. For example, PLeft 17 and a 10 mm wide text
                ' give x = 182.
                mojiSize33 = g.MeasureString(W, F, 1000, sf)

                If HeimenBairitu = 1 Then
                    x = PLeft + 175 - mojiSize33.Width
                Else
                    x = PLeft + 385 - mojiSize33.Width
                End If
                y = PTop - 10

                g.DrawString(W, F, Brushes.Black, x, y)

            End If
        End If
        ' The last font and the pen and brush created at entry are released here on every path,
        ' including the jump past the watermark.
        F.Dispose()
        h33pn.Dispose()
        h33sb.Dispose()
    End Sub
End Class
