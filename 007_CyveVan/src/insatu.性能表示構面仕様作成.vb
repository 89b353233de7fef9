' Draws a printed table of horizontal diaphragm specifications onto a Graphics surface, but only
' after a licence-state gate built around the shared field PTypeChk lets it through. The gate
' either reads a work file in TempPath and looks for a matching running helper process, or, when
' no helper executable sits beside the application, rebuilds values from stored settings and the
' registry and calls PasswordCHK28 or PasswordCHK29. Once PTypeChk holds an accepted value,
' YukaSiyoBangoSantei and HiutiSiyoBangoSantei fill the YukaSiyoBango and HiutiSiyoBango flag
' arrays. The table is then drawn in one of two fixed layouts chosen by YukaBairituChk, followed
' by an optional block of up to five special rows taken from TokuYukaSiyo. InjiTop carries the
' running vertical position through every section, and a runtime error jumps to a handler that
' stamps "Print Error" on the page.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All coordinates are offsets from PLeft and PTop in whatever page unit the caller set on g.
    ''' The table is 180 units wide, with vertical rules at 0, 10, 20, 30, 160 and 180. Text is
    ''' centred at 5 (mark), 15 (number), 25 (group label) and 170 (value), and spec text is
    ''' left-aligned at 32.
    ''' </summary>
    Private Sub 性能表示構面仕様作成(ByVal g As Graphics)
        ' The pen, brush, font and format created here are all disposed at End_Sub. Every later
        ' font change disposes the previous Font before it creates the next one.
        Dim SubP As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim SubBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim SubFont As Font
        Dim SubFontsize As Single
        Dim SubFormat As New StringFormat
        ' The method starts at 9 pt. Each section rebuilds SubFont at 12, 9 or 8 pt from
        ' InsatuFont, so the family stays the same and only the size changes.
        SubFontsize = 9
        SubFont = New Font(InsatuFont, SubFontsize, FontStyle.Regular)
        Dim SubResult As SizeF
        Dim SubX, SubY As Single
        Dim Depth As Single

        ' From here on, any runtime error, including a bad date in the work file or invalid Base64
        ' in the stored setting, jumps to err_Renamed. That handler draws the error stamp and then
        ' falls through to the disposal block.
        On Error GoTo err_Renamed
        ' The first gate runs only when PTypeChk is not already 1. If PTypeChk is 1 on entry,
        ' control goes straight to the second gate's test.
        If PTypeChk <> 1 Then
            ' The existence of any one of the three helper executables in the startup folder
            ' selects the work-file check. Otherwise the stored-setting and registry check runs.
            If Dir$(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir$(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir$(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                ' A missing work file sets PTypeChk to 1 and returns without drawing anything.
                If Dir$(TempPath & "ka5work.DAT") <> "" Then
                    Dim WskbStr2 As String
                    ' The work file is read as exactly three lines, in this order: a mode string,
                    ' a value kept in the shared USBID field, and a date. The third line is
                    ' converted to Date implicitly, so text that is not a date raises an error.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input, OpenAccess.Default, OpenShare.Default)
                    WskbStr2 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Dim WskbDate As Date
                    WskbDate = LineInput(fileNO)

                    FileClose(fileNO)

                    ' Each recognised mode string is paired with one helper process name. The loop
                    ' scans every running process for that exact name.
                    If WskbStr2 = "一般壁量計算" Then

                        Dim p As Process
                        For Each p In Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk1" Then
                                ' The file's date is compared with Datechk by a whole-day
                                ' DateDiff. Abs makes the test symmetric, so the check passes only
                                ' when the day difference is zero in either direction.
                                If Math.Abs(DateDiff(DateInterval.Day, Datechk, WskbDate)) < 1 Then
                                    ' This sets the mode-specific value that the acceptance test
                                    ' after the gate recognises, but only when the extra
                                    ' conditions there also hold.
                                    PTypeChk = 2789100
                                Else
                                    ' On a date mismatch the form is closed, but execution
                                    ' continues. PTypeChk keeps whatever value it had, so the
                                    ' acceptance test below still decides whether drawing happens.
                                    Me.Close()
                                End If
                                ' Jumping to the label leaves the process loop early and lands at
                                ' the end of this branch, skipping the failure path below.
                                GoTo L_OpenOK
                            End If
                        Next
                        ' No process with the expected name is running, so PTypeChk falls back to
                        ' 1 and nothing is drawn.
                        PTypeChk = 1
                        Exit Sub

' The label sits at the very end of this branch, so the GoTo exits the whole If chain without
' touching the other modes.
L_OpenOK:
                    ElseIf WskbStr2 = "一般壁量計算Pro" Then
                        Dim p As Process
                        For Each p In Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff(DateInterval.Day, Datechk, WskbDate)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo L_OpenOK3
                            End If
                        Next
                        PTypeChk = 1
                        Exit Sub

' This is the landing point for the Pro mode's process match; placing it last in its branch gives
' the same early exit as the first mode.
L_OpenOK3:

                    ElseIf WskbStr2 = "性能表示計算" Then
                        Dim p As Process
                        For Each p In Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff(DateInterval.Day, Datechk, WskbDate)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                GoTo L_OpenOK2
                            End If
                        Next
                        PTypeChk = 1
                        Exit Sub

' This is the landing point for the 性能表示計算 mode's match.
L_OpenOK2:
                    Else
                        ' A mode string that matches none of the three expected texts is treated
                        ' as a failure.
                        PTypeChk = 1
                        Exit Sub
                    End If
                Else
                    PTypeChk = 1
                    Exit Sub
                End If
            Else

                ' This path runs when none of the helper executables exists. An empty stored value
                ' closes the form, but the code below still runs on the empty text.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim bytArray As Byte()
                ' The stored value is Base64-encoded UTF-8 text. Decoding turns it back into a
                ' string, and malformed Base64 raises an error that goes to err_Renamed.
                bytArray = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytArray)
                Time_PASSWORD1(0) = ""
                ' Time_PASSWORD1(0) is built from four settings, Ktsc01 to Ktsc04. Each one counts
                ' only if it is exactly four characters long, and then characters 2 and 3 are
                ' taken. For example, "X12Y" contributes "12", so four valid settings give an
                ' eight-character result, and any setting of another length is skipped silently.
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then
                    ' The first piece assigns rather than appends, so a leftover value from an
                    ' earlier call is discarded even if Ktsc01 is missing.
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

                ''登録日付を取得

                Time_PASSWORD1(3) = ""
                ' These values are read from a subkey of HKEY_CURRENT_USER whose name is held in
                ' abhKbPw. If the subkey does not exist, Time_PASSWORD1(2) and Time_PASSWORD1(3)
                ' stay empty.
                Dim RegkeyPass As Microsoft.Win32.RegistryKey
                RegkeyPass = Microsoft.Win32.Registry.CurrentUser
                RegkeyPass = RegkeyPass.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If RegkeyPass Is Nothing Then
                Else

                    ' GetValue returns Nothing for a missing value, and Len of Nothing is 0, so
                    ' absent entries are skipped by the same four-character rule used for the Ktsc
                    ' settings.
                    W = RegkeyPass.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = RegkeyPass.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = RegkeyPass.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = RegkeyPass.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If

                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens. Values
                    ' "A", "B" and "C" give "A-B-C", and a missing middle value gives "A--C".
                    Time_PASSWORD1(2) = RegkeyPass.GetValue("ProNo08")
                    W = RegkeyPass.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = RegkeyPass.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' PTypeChk is reset to 1 first, so it stays 1 unless PasswordCHK28 changes it. The
                ' form is closed when it is still 1 afterwards.
                PTypeChk = 1
                If PASSWORD1 <> "" Then

                    Call PasswordCHK28()   ' 2019.11
                End If
                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If

            ' This is the acceptance test. Two values pass outright. Four others pass only when
            ' Siyoban5 is non-empty and PrintkakuninChk9 equals 42. Anything else returns without
            ' drawing.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
            Else
                If (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And Siyoban5 <> "" And PrintkakuninChk9 = 42 Then
                Else
                    Exit Sub

                End If
            End If
        End If

        ' The second gate runs whenever PTypeChk holds one of the two outright-accepted values,
        ' whether it was set by the first gate or was already set on entry. It repeats the same
        ' checks but calls PasswordCHK29.
        If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then


            If Dir$(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir$(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir$(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                If Dir$(TempPath & "ka5work.DAT") <> "" Then
                    Dim WskbStr2 As String
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input, OpenAccess.Default, OpenShare.Default)
                    WskbStr2 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Dim WskbDate As Date
                    WskbDate = LineInput(fileNO)

                    FileClose(fileNO)

                    ' In this pass, the values set on a date match by the first two modes are not
                    ' among the two values accepted at the end of the gate, so those modes stop
                    ' here. The 性能表示計算 mode can still pass.
                    If WskbStr2 = "一般壁量計算" Then

                        Dim p As Process
                        For Each p In Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff(DateInterval.Day, Datechk, WskbDate)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                GoTo L_OpenOK_B
                            End If
                        Next
                        ' No matching process was found, so the second gate fails and nothing is
                        ' drawn.
                        PTypeChk = 1

                        Exit Sub

L_OpenOK_B:

                    ElseIf WskbStr2 = "一般壁量計算Pro" Then
                        Dim p As Process
                        For Each p In Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff(DateInterval.Day, Datechk, WskbDate)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo L_OpenOK3_B
                            End If
                        Next
                        PTypeChk = 1

                        Exit Sub

L_OpenOK3_B:


                    ElseIf WskbStr2 = "性能表示計算" Then
                        Dim p As Process
                        For Each p In Process.GetProcesses
                            If p.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff(DateInterval.Day, Datechk, WskbDate)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                GoTo L_OpenOK2_B
                            End If
                        Next
                        PTypeChk = 1

                        Exit Sub


L_OpenOK2_B:
                    Else
                        PTypeChk = 1
                        Exit Sub

                    End If
                Else
                    PTypeChk = 1
                    Exit Sub
                End If
            Else


                ' This mirrors the registry branch of the first gate, with the same Base64
                ' decoding and four-character rules. The only differences are the password routine
                ' it calls and the absence of a form close after that call.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim bytArray As Byte()
                bytArray = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bytArray)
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

                ''登録日付を取得

                Time_PASSWORD1(3) = ""
                Dim RegkeyPass As Microsoft.Win32.RegistryKey
                RegkeyPass = Microsoft.Win32.Registry.CurrentUser
                RegkeyPass = RegkeyPass.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If RegkeyPass Is Nothing Then
                Else

                    W = RegkeyPass.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = RegkeyPass.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = RegkeyPass.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = RegkeyPass.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If

                    Time_PASSWORD1(2) = RegkeyPass.GetValue("ProNo08")
                    W = RegkeyPass.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = RegkeyPass.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' PTypeChk starts at 1, so only PasswordCHK29 can lift it to an accepted value.
                PTypeChk = 1
                If PASSWORD1 <> "" Then

                    Call PasswordCHK29()
                End If
            End If

            ' Only the two outright-accepted values allow drawing after the second gate. The
            ' conditional values accepted by the first gate are rejected here.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
            Else
                Exit Sub
            End If
        End If

        ' A hairline pen is used for every rule in the table. Its width is 0.1 in the page unit of
        ' g.
        SubP.Width = 0.1
        SubFontsize = 12
        SubFont.Dispose()
        SubFont = New Font(InsatuFont, SubFontsize, FontStyle.Regular)
        ' The title is centred over the 180-unit table width. If the measured width is 60, SubX
        ' becomes PLeft + (180 - 60) / 2, which is PLeft + 60.
        W = "水 平 構 面 の 仕 様"
        SubResult = g.MeasureString(W, SubFont, 5000, SubFormat)
        SubX = PLeft + (180 - SubResult.Width) / 2
        SubY = PTop + 2

        g.DrawString(W, SubFont, Brushes.Black, SubX, SubY)

        SubFontsize = 9
        SubFont.Dispose()
        SubFont = New Font(InsatuFont, SubFontsize, FontStyle.Regular)


        ' InjiWW1 remembers the table's top edge. The vertical column rules can only be drawn from
        ' it once the final bottom is known, after the optional special block.
        InjiTop = PTop + 10
        InjiWW1 = InjiTop

        g.DrawLine(SubP, PLeft, InjiTop, PLeft + 180, InjiTop)


        ' Each row is 5 units tall and text is centred on InjiTop. This step moves from the top
        ' rule to the header's centre, the next step moves to the header's bottom rule, and the
        ' one after that moves to the centre of body row 1.
        InjiTop = InjiTop + 2.5
        W = "使用"
        SubResult = g.MeasureString(W, SubFont, 3000, SubFormat)
        SubX = PLeft + 5 - SubResult.Width / 2
        SubY = InjiTop - SubResult.Height / 2
        g.DrawString(W, SubFont, Brushes.Black, SubX, SubY)

        W = "番号"
        SubResult = g.MeasureString(W, SubFont, 3000, SubFormat)
        SubX = PLeft + 15 - SubResult.Width / 2
        SubY = InjiTop - SubResult.Height / 2
        g.DrawString(W, SubFont, Brushes.Black, SubX, SubY)

        W = "水平構面の仕様"
        SubResult = g.MeasureString(W, SubFont, 3000, SubFormat)
        ' 95 is the midpoint of the spec column between 30 and 160.
        SubX = PLeft + 95 - SubResult.Width / 2
        SubY = InjiTop - SubResult.Height / 2
        g.DrawString(W, SubFont, Brushes.Black, SubX, SubY)

        W = "ΔＱＥ"
        SubResult = g.MeasureString(W, SubFont, 3000, SubFormat)
        ' 170 is the midpoint of the value column between 160 and 180.
        SubX = PLeft + 170 - SubResult.Width / 2
        SubY = InjiTop - SubResult.Height / 2
        g.DrawString(W, SubFont, Brushes.Black, SubX, SubY)

        InjiTop = InjiTop + 2.5
        g.DrawLine(SubP, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 2.5


        Dim LOOP1 As Integer

        ' This clears indexes 0 to 20 of both flag arrays, which are the entries the two main
        ' layouts read, before they are recomputed.
        LOOP1 = 0
        Do
            YukaSiyoBango(LOOP1) = 0
            HiutiSiyoBango(LOOP1) = 0
            LOOP1 = LOOP1 + 1
        Loop Until LOOP1 > 20
        ' Both calculation routines are called with KaiHyoji at 0 and then again at 1, in that
        ' order. KaiHyoji is left at 1 afterwards.
        KaiHyoji = 0

        YukaSiyoBangoSantei()
        HiutiSiyoBangoSantei()

        KaiHyoji = 1

        YukaSiyoBangoSantei()
        HiutiSiyoBangoSantei()


        ' When YukaBairituChk is False, the layout has 38 rows: 20 floor and roof rows plus 18
        ' brace rows. Otherwise it has 29 rows: the same 20 plus 9 brace rows, with different
        ' texts and values.
        If YukaBairituChk = False Then

            ' A star marks row n when YukaSiyoBango(n) is 1. Row n's centre sits (n - 1) * 5 below
            ' the first row's centre.
            For LOOP1 = 0 To 19
                If YukaSiyoBango(LOOP1 + 1) = 1 Then
                    W = "★"
                Else
                    W = ""
                End If

                SubResult = g.MeasureString(W, SubFont, 3000, SubFormat)
                SubX = PLeft + 5 - SubResult.Width / 2
                SubY = InjiTop + LOOP1 * 5 - SubResult.Height / 2
                g.DrawString(W, SubFont, Brushes.Black, SubX, SubY)
            Next


            ' Brace flags start 100 units down, which is 20 rows times 5. HiutiSiyoBango(1)
            ' therefore lines up with printed row 21, the same height the number loop reaches when
            ' LOOP1 is 20.
            For LOOP1 = 0 To 17

                If HiutiSiyoBango(LOOP1 + 1) = 1 Then
                    W = "★"
                Else
                    W = ""
                End If

                SubResult = g.MeasureString(W, SubFont, 3000, SubFormat)
                SubX = PLeft + 5 - SubResult.Width / 2
                SubY = InjiTop + 100 + LOOP1 * 5 - SubResult.Height / 2
                g.DrawString(W, SubFont, Brushes.Black, SubX, SubY)
            Next

            ' The integer LOOP1 + 1 is converted to text implicitly, giving row numbers 1 to 38.
            For LOOP1 = 0 To 37

                W = LOOP1 + 1
                SubResult = g.MeasureString(W, SubFont, 3000, SubFormat)
                SubX = PLeft + 15 - SubResult.Width / 2
                SubY = InjiTop + LOOP1 * 5 - SubResult.Height / 2
                g.DrawString(W, SubFont, Brushes.Black, SubX, SubY)
            Next

            SubFontsize = 8
            SubFont.Dispose()
            SubFont = New Font(InsatuFont, SubFontsize, FontStyle.Regular)

            ' Measuring "*" once per row gives the 8-pt line height used for vertical centring.
            ' The longer spec text is drawn left-aligned, so its own width is never measured.
            For LOOP1 = 0 To 37

                W = "*"
                SubResult = g.MeasureString(W, SubFont, 2000, SubFormat)

                ' Rows 0 to 13 describe floor sheathing, rows 14 to 19 roof sheathing, and rows 20
                ' to 37 brace types. Their order must match the flag indexes and the value list
                ' below.
                If LOOP1 = 0 Then
                    W = "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@340以下落し込み、N50@150以下"
                End If
                If LOOP1 = 1 Then
                    W = "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@340以下半欠き、N50@150以下"
                End If
                If LOOP1 = 2 Then
                    W = "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@340以下転ばし、N50@150以下"
                End If
                If LOOP1 = 3 Then
                    W = "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@500以下落し込み、N50@150以下"
                End If
                If LOOP1 = 4 Then
                    W = "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@500以下半欠き、N50@150以下"
                End If
                If LOOP1 = 5 Then
                    W = "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@500以下転ばし、N50@150以下"
                End If

                If LOOP1 = 6 Then
                    W = "構造用合板24mm以上、根太なし直張り4周釘打ち、N75@150以下"
                End If
                If LOOP1 = 7 Then
                    W = "構造用合板24mm以上、根太なし直張り川の字釘打ち、N75@150以下"
                End If

                If LOOP1 = 8 Then
                    W = "幅180杉板12mm以上、根太@340以下落し込み、N50@150以下"
                End If
                If LOOP1 = 9 Then
                    W = "幅180杉板12mm以上、根太@340以下半欠き、N50@150以下"
                End If
                If LOOP1 = 10 Then
                    W = "幅180杉板12mm以上、根太@340以下転ばし、N50@150以下"
                End If
                If LOOP1 = 11 Then
                    W = "幅180杉板12mm以上、根太@500以下落し込み、N50@150以下"
                End If
                If LOOP1 = 12 Then
                    W = "幅180杉板12mm以上、根太@500以下半欠き、N50@150以下"
                End If
                If LOOP1 = 13 Then
                    W = "幅180杉板12mm以上、根太@500以下転ばし、N50@150以下"
                End If


                If LOOP1 = 14 Then
                    W = "3寸勾配以下、構造用合板9mm以上又は構造用ﾊﾟﾈﾙ1･2･3級、垂木@500以下転ばし、N50@150以下"
                End If
                If LOOP1 = 15 Then
                    W = "5寸勾配以下、構造用合板9mm以上又は構造用ﾊﾟﾈﾙ1･2･3級、垂木@500以下転ばし、N50@150以下"
                End If
                If LOOP1 = 16 Then
                    W = "矩勾配以下、構造用合板9mm以上又は構造用ﾊﾟﾈﾙ1･2･3級、垂木@500以下転ばし、N50@150以下"
                End If
                If LOOP1 = 17 Then
                    W = "3寸勾配以下、幅180杉板9mm以上、垂木@500以下転ばし、N50@150以下"
                End If
                If LOOP1 = 18 Then
                    W = "5寸勾配以下、幅180杉板9mm以上、垂木@500以下転ばし、N50@150以下"
                End If
                If LOOP1 = 19 Then
                    W = "矩勾配以下、幅180杉板9mm以上、垂木@500以下転ばし、N50@150以下"
                End If


                If LOOP1 = 20 Then
                    W = "火打金物ＨＢ、平均負担面積2.5㎡以下、梁背240以上"
                End If
                If LOOP1 = 21 Then
                    W = "火打金物ＨＢ、平均負担面積2.5㎡以下、梁背150以上"
                End If
                If LOOP1 = 22 Then
                    W = "火打金物ＨＢ、平均負担面積2.5㎡以下、梁背105以上"
                End If
                If LOOP1 = 23 Then
                    W = "火打金物ＨＢ、平均負担面積3.3㎡以下、梁背240以上"
                End If
                If LOOP1 = 24 Then
                    W = "火打金物ＨＢ、平均負担面積3.3㎡以下、梁背150以上"
                End If
                If LOOP1 = 25 Then
                    W = "火打金物ＨＢ、平均負担面積3.3㎡以下、梁背105以上"
                End If
                If LOOP1 = 26 Then
                    W = "火打金物ＨＢ、平均負担面積5.0㎡以下、梁背240以上"
                End If
                If LOOP1 = 27 Then
                    W = "火打金物ＨＢ、平均負担面積5.0㎡以下、梁背150以上"
                End If
                If LOOP1 = 28 Then
                    W = "火打金物ＨＢ、平均負担面積5.0㎡以下、梁背105以上"
                End If
                If LOOP1 = 29 Then
                    W = "木製火打90*90、隅長750以上、平均負担面積2.5㎡以下、梁背240以上"
                End If
                If LOOP1 = 30 Then
                    W = "木製火打90*90、隅長750以上、平均負担面積2.5㎡以下、梁背150以上"
                End If
                If LOOP1 = 31 Then
                    W = "木製火打90*90、隅長750以上、平均負担面積2.5㎡以下、梁背105以上"
                End If
                If LOOP1 = 32 Then
                    W = "木製火打90*90、隅長750以上、平均負担面積3.3㎡以下、梁背240以上"
                End If
                If LOOP1 = 33 Then
                    W = "木製火打90*90、隅長750以上、平均負担面積3.3㎡以下、梁背150以上"
                End If
                If LOOP1 = 34 Then
                    W = "木製火打90*90、隅長750以上、平均負担面積3.3㎡以下、梁背105以上"
                End If
                If LOOP1 = 35 Then
                    W = "木製火打90*90、隅長750以上、平均負担面積5.0㎡以下、梁背240以上"
                End If
                If LOOP1 = 36 Then
                    W = "木製火打90*90、隅長750以上、平均負担面積5.0㎡以下、梁背150以上"
                End If
                If LOOP1 = 37 Then
                    W = "木製火打90*90、隅長750以上、平均負担面積5.0㎡以下、梁背105以上"
                End If

                SubX = PLeft + 32
                SubY = InjiTop + LOOP1 * 5 - SubResult.Height / 2
                g.DrawString(W, SubFont, Brushes.Black, SubX, SubY)
            Next

            SubFontsize = 9
            SubFont.Dispose()
            SubFont = New Font(InsatuFont, SubFontsize, FontStyle.Regular)

            ' The fixed ΔQE values, centred in the value column, are listed in the same row order
            ' as the texts. Inserting a row means changing the texts, the values, the loop bounds
            ' and the rule positions together.
            For LOOP1 = 0 To 37

                If LOOP1 = 0 Then
                    W = "2.00"
                End If
                If LOOP1 = 1 Then
                    W = "1.60"
                End If
                If LOOP1 = 2 Then
                    W = "1.00"
                End If
                If LOOP1 = 3 Then
                    W = "1.40"
                End If
                If LOOP1 = 4 Then
                    W = "1.12"
                End If
                If LOOP1 = 5 Then
                    W = "0.70"
                End If
                If LOOP1 = 6 Then
                    W = "3.00"
                End If
                If LOOP1 = 7 Then
                    W = "1.20"
                End If
                If LOOP1 = 8 Then
                    W = "0.39"
                End If
                If LOOP1 = 9 Then
                    W = "0.36"
                End If
                If LOOP1 = 10 Then
                    W = "0.30"
                End If
                If LOOP1 = 11 Then
                    W = "0.26"
                End If
                If LOOP1 = 12 Then
                    W = "0.24"
                End If
                If LOOP1 = 13 Then
                    W = "0.20"
                End If


                If LOOP1 = 14 Then
                    W = "0.70"
                End If
                If LOOP1 = 15 Then
                    W = "0.70"
                End If
                If LOOP1 = 16 Then
                    W = "0.50"
                End If


                If LOOP1 = 17 Then
                    W = "0.20"
                End If
                If LOOP1 = 18 Then
                    W = "0.20"
                End If
                If LOOP1 = 19 Then
                    W = "0.10"
                End If



                If LOOP1 = 20 Then
                    W = "0.80"
                End If
                If LOOP1 = 21 Then
                    W = "0.60"
                End If
                If LOOP1 = 22 Then
                    W = "0.50"
                End If
                If LOOP1 = 23 Then
                    W = "0.48"
                End If
                If LOOP1 = 24 Then
                    W = "0.36"
                End If
                If LOOP1 = 25 Then
                    W = "0.30"
                End If
                If LOOP1 = 26 Then
                    W = "0.24"
                End If
                If LOOP1 = 27 Then
                    W = "0.18"
                End If
                If LOOP1 = 28 Then
                    W = "0.15"
                End If


                If LOOP1 = 29 Then
                    W = "0.80"
                End If
                If LOOP1 = 30 Then
                    W = "0.60"
                End If
                If LOOP1 = 31 Then
                    W = "0.50"
                End If
                If LOOP1 = 32 Then
                    W = "0.48"
                End If
                If LOOP1 = 33 Then
                    W = "0.36"
                End If
                If LOOP1 = 34 Then
                    W = "0.30"
                End If
                If LOOP1 = 35 Then
                    W = "0.24"
                End If
                If LOOP1 = 36 Then
                    W = "0.18"
                End If
                If LOOP1 = 37 Then
                    W = "0.15"
                End If

                SubResult = g.MeasureString(W, SubFont, 3000, SubFormat)
                SubX = PLeft + 170 - SubResult.Width / 2
                SubY = InjiTop + LOOP1 * 5 - SubResult.Height / 2
                g.DrawString(W, SubFont, Brushes.Black, SubX, SubY)

            Next


            ' The floor group label is stacked one character every 3 units in the 20-to-30 column.
            ' Six characters starting at 25 have their middle at 32.5, which is the centre of the
            ' floor rows spanning -2.5 to 67.5.
            For LOOP1 = 0 To 5


                If LOOP1 = 0 Then
                    W = "面"
                End If
                If LOOP1 = 1 Then
                    W = "材"
                End If
                If LOOP1 = 2 Then
                    W = "張"
                End If
                If LOOP1 = 3 Then
                    W = "り"
                End If

                If LOOP1 = 4 Then
                    W = "床"
                End If
                If LOOP1 = 5 Then
                    W = "面"
                End If

                SubResult = g.MeasureString(W, SubFont, 3000, SubFormat)
                SubX = PLeft + 25 - SubResult.Width / 2
                SubY = InjiTop + 25 + LOOP1 * 3 - SubResult.Height / 2
                g.DrawString(W, SubFont, Brushes.Black, SubX, SubY)

            Next


            ' The roof group label starts at 72.5, just below the floor-to-roof boundary at 67.5.
            For LOOP1 = 0 To 6


                If LOOP1 = 0 Then
                    W = "面"
                End If
                If LOOP1 = 1 Then
                    W = "材"
                End If
                If LOOP1 = 2 Then
                    W = "張"
                End If
                If LOOP1 = 3 Then
                    W = "り"
                End If
                If LOOP1 = 4 Then
                    W = "屋"
                End If
                If LOOP1 = 5 Then
                    W = "根"
                End If
                If LOOP1 = 6 Then
                    W = "面"
                End If
                SubResult = g.MeasureString(W, SubFont, 3000, SubFormat)
                SubX = PLeft + 25 - SubResult.Width / 2
                SubY = InjiTop + 72.5 + LOOP1 * 3 - SubResult.Height / 2
                g.DrawString(W, SubFont, Brushes.Black, SubX, SubY)

            Next


            ' The brace group label starts at 133.5, inside the brace rows that begin at 97.5.
            For LOOP1 = 0 To 3


                If LOOP1 = 0 Then
                    W = "火"
                End If
                If LOOP1 = 1 Then
                    W = "打"
                End If
                If LOOP1 = 2 Then
                    W = "構"
                End If
                If LOOP1 = 3 Then
                    W = "面"
                End If
                SubResult = g.MeasureString(W, SubFont, 3000, SubFormat)
                SubX = PLeft + 25 - SubResult.Width / 2
                SubY = InjiTop + 133.5 + LOOP1 * 3 - SubResult.Height / 2
                g.DrawString(W, SubFont, Brushes.Black, SubX, SubY)

            Next


            ' Row rules are drawn 2.5 above each row centre from row 2 onward. They skip the
            ' 20-to-30 column so the stacked group labels can span several rows.
            Depth = 2.5
            For LOOP1 = 1 To 37
                g.DrawLine(SubP, PLeft, InjiTop + LOOP1 * 5 - Depth, PLeft + 20, InjiTop + LOOP1 * 5 - Depth)
                g.DrawLine(SubP, PLeft + 30, InjiTop + LOOP1 * 5 - Depth, PLeft + 180, InjiTop + LOOP1 * 5 - Depth)
            Next


            ' These are the only rules in the group-label column. At 67.5 and 97.5 they separate
            ' the floor, roof and brace groups, which are rows 1 to 14, 15 to 20 and 21 onward.
            g.DrawLine(SubP, PLeft + 20, InjiTop + Depth + 65, PLeft + 30, InjiTop + Depth + 65)
            g.DrawLine(SubP, PLeft + 20, InjiTop + Depth + 95, PLeft + 30, InjiTop + Depth + 95)


            ' The bottom rule sits at 2.5 + 185, the lower edge of row 38, whose centre is 37 * 5.
            InjiTop = InjiTop + Depth + 185
            g.DrawLine(SubP, PLeft, InjiTop, PLeft + 180, InjiTop)
            ' Column rules are drawn here only when no special entry has a positive value.
            ' Otherwise they are drawn after the special block, so they reach its bottom edge
            ' instead.
            If Val(TokuYukaSiyo(0, 1)) > 0 Or Val(TokuYukaSiyo(1, 1)) > 0 Or Val(TokuYukaSiyo(2, 1)) > 0 Or Val(TokuYukaSiyo(3, 1)) > 0 Or Val(TokuYukaSiyo(4, 1)) > 0 Then
            Else
                g.DrawLine(SubP, PLeft, InjiWW1, PLeft, InjiTop)

                g.DrawLine(SubP, PLeft + 10, InjiWW1, PLeft + 10, InjiTop)
                g.DrawLine(SubP, PLeft + 20, InjiWW1, PLeft + 20, InjiTop)
                g.DrawLine(SubP, PLeft + 30, InjiWW1, PLeft + 30, InjiTop)

                g.DrawLine(SubP, PLeft + 160, InjiWW1, PLeft + 160, InjiTop)
                g.DrawLine(SubP, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
            End If

        Else

            ' This is the 29-row layout. The floor rows are the same as in the other layout, and
            ' only 9 brace flags are read, starting at the same 100-unit offset.
            For LOOP1 = 0 To 19
                If YukaSiyoBango(LOOP1 + 1) = 1 Then
                    W = "★"
                Else
                    W = ""
                End If

                SubResult = g.MeasureString(W, SubFont, 3000, SubFormat)
                SubX = PLeft + 5 - SubResult.Width / 2
                SubY = InjiTop + LOOP1 * 5 - SubResult.Height / 2
                g.DrawString(W, SubFont, Brushes.Black, SubX, SubY)
            Next


            For LOOP1 = 0 To 8

                If HiutiSiyoBango(LOOP1 + 1) = 1 Then
                    W = "★"
                Else
                    W = ""
                End If

                SubResult = g.MeasureString(W, SubFont, 3000, SubFormat)
                SubX = PLeft + 5 - SubResult.Width / 2
                SubY = InjiTop + 100 + LOOP1 * 5 - SubResult.Height / 2
                g.DrawString(W, SubFont, Brushes.Black, SubX, SubY)
            Next

            For LOOP1 = 0 To 28

                W = LOOP1 + 1
                SubResult = g.MeasureString(W, SubFont, 3000, SubFormat)
                SubX = PLeft + 15 - SubResult.Width / 2
                SubY = InjiTop + LOOP1 * 5 - SubResult.Height / 2
                g.DrawString(W, SubFont, Brushes.Black, SubX, SubY)
            Next

            SubFontsize = 8
            SubFont.Dispose()
            SubFont = New Font(InsatuFont, SubFontsize, FontStyle.Regular)

            ' This layout's roof rows describe pitch limits by angle, and two of its rows refer to
            ' other rows by number. Each brace row also combines the metal and wooden brace
            ' descriptions.
            For LOOP1 = 0 To 28

                W = "*"
                SubResult = g.MeasureString(W, SubFont, 2000, SubFormat)

                If LOOP1 = 0 Then
                    W = "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@340以下落し込み、N50@150以下"
                End If
                If LOOP1 = 1 Then
                    W = "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@340以下半欠き、N50@150以下"
                End If
                If LOOP1 = 2 Then
                    W = "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@340以下転ばし、N50@150以下"
                End If
                If LOOP1 = 3 Then
                    W = "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@500以下落し込み、N50@150以下"
                End If
                If LOOP1 = 4 Then
                    W = "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@500以下半欠き、N50@150以下"
                End If
                If LOOP1 = 5 Then
                    W = "構造用合板12mm以上又は構造用ﾊﾟﾈﾙ1･2級以上、根太@500以下転ばし、N50@150以下"
                End If

                If LOOP1 = 6 Then
                    W = "構造用合板24mm以上、根太なし直張り4周釘打ち、N75@150以下"
                End If
                If LOOP1 = 7 Then
                    W = "構造用合板24mm以上、根太なし直張り川の字釘打ち、N75@150以下"
                End If

                If LOOP1 = 8 Then
                    W = "幅180杉板12mm以上、根太@340以下落し込み、N50@150以下"
                End If
                If LOOP1 = 9 Then
                    W = "幅180杉板12mm以上、根太@340以下半欠き、N50@150以下"
                End If
                If LOOP1 = 10 Then
                    W = "幅180杉板12mm以上、根太@340以下転ばし、N50@150以下"
                End If
                If LOOP1 = 11 Then
                    W = "幅180杉板12mm以上、根太@500以下落し込み、N50@150以下"
                End If
                If LOOP1 = 12 Then
                    W = "幅180杉板12mm以上、根太@500以下半欠き、N50@150以下"
                End If
                If LOOP1 = 13 Then
                    W = "幅180杉板12mm以上、根太@500以下転ばし、N50@150以下"
                End If


                If LOOP1 = 14 Then
                    W = "勾配30度以下、構造用合板9mm以上又は構造用ﾊﾟﾈﾙ1･2･3級、垂木@500以下転ばし、N50@150以下"
                End If
                If LOOP1 = 15 Then
                    W = "勾配45度以下、構造用合板9mm以上又は構造用ﾊﾟﾈﾙ1･2･3級、垂木@500以下転ばし、N50@150以下"
                End If
                If LOOP1 = 16 Then
                    W = "１５＋軒・母屋・棟の上面の垂木間に垂木同等断面を載せ4本-N75斜め打ち"
                End If
                If LOOP1 = 17 Then
                    W = "１６＋軒・母屋・棟の上面の垂木間に垂木同等断面を載せ4本-N75斜め打ち"
                End If


                If LOOP1 = 18 Then
                    W = "勾配30度以下、幅180杉板9mm以上、垂木@500以下転ばし、N50@150以下"
                End If
                If LOOP1 = 19 Then
                    W = "勾配45度以下、幅180杉板9mm以上、垂木@500以下転ばし、N50@150以下"
                End If


                If LOOP1 = 20 Then
                    W = "火打金物ＨＢ、木製火打90*90、隅長750以上、平均負担面積 2.5㎡以下、梁背240以上"
                End If
                If LOOP1 = 21 Then
                    W = "火打金物ＨＢ、木製火打90*90、隅長750以上、平均負担面積 2.5㎡以下、梁背150以上"
                End If
                If LOOP1 = 22 Then
                    W = "火打金物ＨＢ、木製火打90*90、隅長750以上、平均負担面積 2.5㎡以下、梁背105以上"
                End If
                If LOOP1 = 23 Then
                    W = "火打金物ＨＢ、木製火打90*90、隅長750以上、平均負担面積 3.75㎡以下、梁背240以上"
                End If
                If LOOP1 = 24 Then
                    W = "火打金物ＨＢ、木製火打90*90、隅長750以上、平均負担面積 3.75㎡以下、梁背150以上"
                End If
                If LOOP1 = 25 Then
                    W = "火打金物ＨＢ、木製火打90*90、隅長750以上、平均負担面積 3.75㎡以下、梁背105以上"
                End If
                If LOOP1 = 26 Then
                    W = "火打金物ＨＢ、木製火打90*90、隅長750以上、平均負担面積 5.0㎡以下、梁背240以上"
                End If
                If LOOP1 = 27 Then
                    W = "火打金物ＨＢ、木製火打90*90、隅長750以上、平均負担面積 5.0㎡以下、梁背150以上"
                End If
                If LOOP1 = 28 Then
                    W = "火打金物ＨＢ、木製火打90*90、隅長750以上、平均負担面積 5.0㎡以下、梁背105以上"
                End If


                SubX = PLeft + 32
                SubY = InjiTop + LOOP1 * 5 - SubResult.Height / 2
                g.DrawString(W, SubFont, Brushes.Black, SubX, SubY)
            Next

            SubFontsize = 9
            SubFont.Dispose()
            SubFont = New Font(InsatuFont, SubFontsize, FontStyle.Regular)

            ' Several values differ from the 38-row layout, for example row 7's "4.00" and the
            ' roof values, so the two value lists must be kept separate.
            For LOOP1 = 0 To 28

                If LOOP1 = 0 Then
                    W = "2.00"
                End If
                If LOOP1 = 1 Then
                    W = "1.60"
                End If
                If LOOP1 = 2 Then
                    W = "1.00"
                End If
                If LOOP1 = 3 Then
                    W = "1.40"
                End If
                If LOOP1 = 4 Then
                    W = "1.12"
                End If
                If LOOP1 = 5 Then
                    W = "0.70"
                End If
                If LOOP1 = 6 Then
                    W = "4.00"
                End If
                If LOOP1 = 7 Then
                    W = "1.78"
                End If
                If LOOP1 = 8 Then
                    W = "0.39"
                End If
                If LOOP1 = 9 Then
                    W = "0.36"
                End If
                If LOOP1 = 10 Then
                    W = "0.30"
                End If
                If LOOP1 = 11 Then
                    W = "0.26"
                End If
                If LOOP1 = 12 Then
                    W = "0.24"
                End If
                If LOOP1 = 13 Then
                    W = "0.20"
                End If


                If LOOP1 = 14 Then
                    W = "0.70"
                End If
                If LOOP1 = 15 Then
                    W = "0.50"
                End If
                If LOOP1 = 16 Then
                    W = "1.00"
                End If
                If LOOP1 = 17 Then
                    W = "0.70"
                End If


                If LOOP1 = 18 Then
                    W = "0.20"
                End If
                If LOOP1 = 19 Then
                    W = "0.10"
                End If



                If LOOP1 = 20 Then
                    W = "0.80"
                End If
                If LOOP1 = 21 Then
                    W = "0.60"
                End If
                If LOOP1 = 22 Then
                    W = "0.50"
                End If
                If LOOP1 = 23 Then
                    W = "0.48"
                End If
                If LOOP1 = 24 Then
                    W = "0.36"
                End If
                If LOOP1 = 25 Then
                    W = "0.30"
                End If
                If LOOP1 = 26 Then
                    W = "0.24"
                End If
                If LOOP1 = 27 Then
                    W = "0.18"
                End If
                If LOOP1 = 28 Then
                    W = "0.15"
                End If

                SubResult = g.MeasureString(W, SubFont, 3000, SubFormat)
                SubX = PLeft + 170 - SubResult.Width / 2
                SubY = InjiTop + LOOP1 * 5 - SubResult.Height / 2
                g.DrawString(W, SubFont, Brushes.Black, SubX, SubY)
            Next


            For LOOP1 = 0 To 5


                If LOOP1 = 0 Then
                    W = "面"
                End If
                If LOOP1 = 1 Then
                    W = "材"
                End If
                If LOOP1 = 2 Then
                    W = "張"
                End If
                If LOOP1 = 3 Then
                    W = "り"
                End If

                If LOOP1 = 4 Then
                    W = "床"
                End If
                If LOOP1 = 5 Then
                    W = "面"
                End If

                SubResult = g.MeasureString(W, SubFont, 3000, SubFormat)
                SubX = PLeft + 25 - SubResult.Width / 2
                SubY = InjiTop + 25 + LOOP1 * 3 - SubResult.Height / 2
                g.DrawString(W, SubFont, Brushes.Black, SubX, SubY)

            Next


            For LOOP1 = 0 To 6


                If LOOP1 = 0 Then
                    W = "面"
                End If
                If LOOP1 = 1 Then
                    W = "材"
                End If
                If LOOP1 = 2 Then
                    W = "張"
                End If
                If LOOP1 = 3 Then
                    W = "り"
                End If
                If LOOP1 = 4 Then
                    W = "屋"
                End If
                If LOOP1 = 5 Then
                    W = "根"
                End If
                If LOOP1 = 6 Then
                    W = "面"
                End If
                SubResult = g.MeasureString(W, SubFont, 3000, SubFormat)
                SubX = PLeft + 25 - SubResult.Width / 2
                SubY = InjiTop + 72.5 + LOOP1 * 3 - SubResult.Height / 2
                g.DrawString(W, SubFont, Brushes.Black, SubX, SubY)

            Next


            ' Here the brace label starts at 113.5 because this layout has fewer brace rows, which
            ' span 97.5 to 142.5.
            For LOOP1 = 0 To 3


                If LOOP1 = 0 Then
                    W = "火"
                End If
                If LOOP1 = 1 Then
                    W = "打"
                End If
                If LOOP1 = 2 Then
                    W = "構"
                End If
                If LOOP1 = 3 Then
                    W = "面"
                End If
                SubResult = g.MeasureString(W, SubFont, 3000, SubFormat)
                SubX = PLeft + 25 - SubResult.Width / 2
                SubY = InjiTop + 113.5 + LOOP1 * 3 - SubResult.Height / 2
                g.DrawString(W, SubFont, Brushes.Black, SubX, SubY)

            Next


            Depth = 2.5
            For LOOP1 = 1 To 28
                g.DrawLine(SubP, PLeft, InjiTop + LOOP1 * 5 - Depth, PLeft + 20, InjiTop + LOOP1 * 5 - Depth)
                g.DrawLine(SubP, PLeft + 30, InjiTop + LOOP1 * 5 - Depth, PLeft + 180, InjiTop + LOOP1 * 5 - Depth)
            Next


            g.DrawLine(SubP, PLeft + 20, InjiTop + Depth + 65, PLeft + 30, InjiTop + Depth + 65)
            g.DrawLine(SubP, PLeft + 20, InjiTop + Depth + 95, PLeft + 30, InjiTop + Depth + 95)

            ' The bottom rule sits at 2.5 + 140, the lower edge of row 29, whose centre is 28 * 5.
            InjiTop = InjiTop + Depth + 140
            g.DrawLine(SubP, PLeft, InjiTop, PLeft + 180, InjiTop)
            If Val(TokuYukaSiyo(0, 1)) > 0 Or Val(TokuYukaSiyo(1, 1)) > 0 Or Val(TokuYukaSiyo(2, 1)) > 0 Or Val(TokuYukaSiyo(3, 1)) > 0 Or Val(TokuYukaSiyo(4, 1)) > 0 Then
            Else
                g.DrawLine(SubP, PLeft, InjiWW1, PLeft, InjiTop)

                g.DrawLine(SubP, PLeft + 10, InjiWW1, PLeft + 10, InjiTop)
                g.DrawLine(SubP, PLeft + 20, InjiWW1, PLeft + 20, InjiTop)
                g.DrawLine(SubP, PLeft + 30, InjiWW1, PLeft + 30, InjiTop)

                g.DrawLine(SubP, PLeft + 160, InjiWW1, PLeft + 160, InjiTop)
                g.DrawLine(SubP, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
            End If

        End If


        ' The special block appears when any of the first five TokuYukaSiyo entries has a positive
        ' value in column 1. It adds five rows below the main table.
        If Val(TokuYukaSiyo(0, 1)) > 0 Or Val(TokuYukaSiyo(1, 1)) > 0 Or Val(TokuYukaSiyo(2, 1)) > 0 Or Val(TokuYukaSiyo(3, 1)) > 0 Or Val(TokuYukaSiyo(4, 1)) > 0 Then

            ' This moves from the bottom rule to the centre of the first special row.
            InjiTop = InjiTop + 2.5


            SubFontsize = 9
            SubFont.Dispose()
            SubFont = New Font(InsatuFont, SubFontsize, FontStyle.Regular)
            ' LOOP1 runs from 20 to 24, so the mark reads YukaSiyoBango(22 to 26) and the row
            ' offset is (LOOP1 - 20) * 5. For example, LOOP1 = 20 reads index 22 at offset 0.
            For LOOP1 = 0 + 20 To 24

                If YukaSiyoBango(LOOP1 + 2) = 1 Then
                    W = "★"
                Else
                    W = ""
                End If

                SubResult = g.MeasureString(W, SubFont, 3000, SubFormat)
                SubX = PLeft + 5 - SubResult.Width / 2
                SubY = InjiTop + (LOOP1 - 20) * 5 - SubResult.Height / 2
                g.DrawString(W, SubFont, Brushes.Black, SubX, SubY)
            Next

            For LOOP1 = 0 + 20 To 24

                ' The numbers printed are 41 to 45, since LOOP1 + 21 with LOOP1 from 20 to 24.
                W = LOOP1 + 21
                SubResult = g.MeasureString(W, SubFont, 3000, SubFormat)
                SubX = PLeft + 15 - SubResult.Width / 2
                SubY = InjiTop + (LOOP1 - 20) * 5 - SubResult.Height / 2
                g.DrawString(W, SubFont, Brushes.Black, SubX, SubY)
            Next

            SubFontsize = 8
            SubFont.Dispose()
            SubFont = New Font(InsatuFont, SubFontsize, FontStyle.Regular)

            W = "*"
            SubResult = g.MeasureString(W, SubFont, 2000, SubFormat)
            ' All five description cells are drawn from TokuYukaSiyo column 0, even when an
            ' entry's value is zero or empty.
            For LOOP1 = 1 To 5


                W = TokuYukaSiyo(LOOP1 - 1, 0)
                SubX = PLeft + 32
                SubY = InjiTop + (LOOP1 - 1) * 5 - SubResult.Height / 2
                g.DrawString(W, SubFont, Brushes.Black, SubX, SubY)

            Next

            SubFontsize = 9
            SubFont.Dispose()
            SubFont = New Font(InsatuFont, SubFontsize, FontStyle.Regular)

            ' A value is printed only where it is positive, using two decimals. "1.5" prints as
            ' "1.50", and an empty or non-numeric entry gives Val 0 and is left blank.
            For LOOP1 = 1 To 5
                If Val(TokuYukaSiyo(LOOP1 - 1, 1)) > 0 Then
                    W = Format(Val(TokuYukaSiyo(LOOP1 - 1, 1)), "0.00")
                    SubResult = g.MeasureString(W, SubFont, 3000, SubFormat)
                    SubX = PLeft + 170 - SubResult.Width / 2
                    SubY = InjiTop + (LOOP1 - 1) * 5 - SubResult.Height / 2
                    g.DrawString(W, SubFont, Brushes.Black, SubX, SubY)
                End If
            Next

            ' The special-group label starts at 2.5, so its six characters centre on 10. That is
            ' the middle of the five special rows, which span -2.5 to 22.5.
            For LOOP1 = 0 To 5


                If LOOP1 = 0 Then
                    W = "特"
                End If
                If LOOP1 = 1 Then
                    W = "殊"
                End If
                If LOOP1 = 2 Then
                    W = "水"
                End If
                If LOOP1 = 3 Then
                    W = "平"
                End If

                If LOOP1 = 4 Then
                    W = "構"
                End If
                If LOOP1 = 5 Then
                    W = "面"
                End If

                SubResult = g.MeasureString(W, SubFont, 3000, SubFormat)
                SubX = PLeft + 25 - SubResult.Width / 2
                SubY = InjiTop + 2.5 + LOOP1 * 3 - SubResult.Height / 2
                g.DrawString(W, SubFont, Brushes.Black, SubX, SubY)

            Next
            Depth = 2.5
            For LOOP1 = 1 To 4
                g.DrawLine(SubP, PLeft, InjiTop + LOOP1 * 5 - Depth, PLeft + 20, InjiTop + LOOP1 * 5 - Depth)
                g.DrawLine(SubP, PLeft + 30, InjiTop + LOOP1 * 5 - Depth, PLeft + 180, InjiTop + LOOP1 * 5 - Depth)
            Next


            ' The block's bottom sits at 2.5 + 20, the lower edge of the fifth special row. The
            ' column rules then run from the table top to this point.
            InjiTop = InjiTop + Depth + 20
            g.DrawLine(SubP, PLeft, InjiTop, PLeft + 180, InjiTop)


            g.DrawLine(SubP, PLeft, InjiWW1, PLeft, InjiTop)

            g.DrawLine(SubP, PLeft + 10, InjiWW1, PLeft + 10, InjiTop)
            g.DrawLine(SubP, PLeft + 20, InjiWW1, PLeft + 20, InjiTop)
            g.DrawLine(SubP, PLeft + 30, InjiWW1, PLeft + 30, InjiTop)

            g.DrawLine(SubP, PLeft + 160, InjiWW1, PLeft + 160, InjiTop)
            g.DrawLine(SubP, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)


        End If

        ' The normal path skips the error stamp and goes straight to disposal.
        GoTo End_Sub

' The handler replaces the font with a 72-pt bold one and centres grey "Print Error" text. Its x
' position is measured from a fixed 105 rather than PLeft, and its y position is 140 below PTop.
err_Renamed:    ' 2019.9
        SubFontsize = 72
        SubFont.Dispose()
        SubFont = New Font("ＭＳ ゴシック", SubFontsize, FontStyle.Bold)

        W = "Print Error"
        SubResult = g.MeasureString(W, SubFont, 5000, SubFormat)
        SubX = 105 - SubResult.Width / 2
        SubY = PTop + 140 - SubResult.Height / 2

        g.DrawString(W, SubFont, Brushes.Silver, SubX, SubY)
End_Sub:
        ' This is reached both after normal drawing and after the error handler. Every early
        ' return in the licence gate exits before this point.
        SubFont.Dispose()
        SubP.Dispose()
        SubBrush.Dispose()
        SubFormat.Dispose()

    End Sub

End Class
