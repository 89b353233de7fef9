' Draws a one-page table of load-bearing wall specifications onto the given Graphics. Before and
' after drawing, it gates the output with checks of the startup folder, a temporary work file,
' running processes and stored registry values. The drawing first collects distinct wall types
' from the shared CadData rows into KabeSiyoDB (at most 30) and marks the floors each appears on
' in KabeSiyoDBichi. It then prints them in ascending order of their 壁倍率 value, which runs from
' 0.5 to 5.0 in 0.5 steps. Each row's texts come from KabeSiyoList after a call to
' SujikaiSiyoHyoji, and a row whose value and texts repeat an earlier row is not printed again.
' Any runtime error jumps to PrintError, which stamps a large grey "Print Error" on the page.
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Math
Imports Microsoft.Win32
Imports System.Text
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub 壁仕様一覧(ByVal g As Graphics)
        Dim Pen1 As New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim SolidBrush1 As New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FontY As Single
        Dim ccount As Integer
        Dim Nday As Date
        Dim Hfont As Font
        Dim HCount As Integer
        Dim ONDST As Object
        Dim LoopCount As Integer, NC1 As Integer, ncount As Integer
        Dim loopc As Integer, LN As Single
        LN = 9
        Hfont = New Font(InsatuFont, LN, FontStyle.Regular)
        Dim SF As New StringFormat
        Dim PrG As Process
        Dim PNO As Integer, Q1 As Integer, Q3 As Object
        Dim sx As Single, sy As Single
        Dim Pxy As SizeF
        Dim PJNAME As String
        PJNAME = ""
        ncount = 0
        NC1 = 0
        ' Holds each printed row: column 0 is the wall value and columns 1 to 6 are the three text
        ' pairs from KabeSiyoList. Index 0 is never filled because ncount is incremented before
        ' each store.
        Dim ProList(50, 6) As String '名称
        PNO = 0
        Q1 = 0
        ' From here on, any runtime error leaves the page as drawn so far and continues at
        ' PrintError. This includes a registry value that is not valid Base64.
        On Error GoTo PrintError

        If PTypeChk <> 1 Then
            ' If any of the three helper executables sits in the startup folder, the work file and
            ' running processes decide. Otherwise the registry branch below decides.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then '印刷ファイル
                    fileNO = FreeFile()
                    ' The work file is read as three lines: a mode name, the value stored into the
                    ' shared USBID, and a date that must convert to Date.
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    Dim PP1 As String
                    PP1 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Dim Hd As Date
                    Hd = LineInput(fileNO)
                    FileClose(fileNO)
                    ' Each mode name pairs with one process name. If that process is running and
                    ' its date check passes, PTypeChk gets a mode-specific code. If the process is
                    ' running but the dates differ, the form closes. If no process matches, the
                    ' loop falls through to PTypeChk = 1. The GoTo to the PRCHK label skips that
                    ' fallback once a process is found.
                    If PP1 = "一般壁量計算" Then
                        Dim Prs() As Process = System.Diagnostics.Process.GetProcesses()
                        For Each PrG In Prs
                            If PrG.ProcessName = "Ka5HspCk1" Then
                                ' Only a whole-day difference of 0 passes. For example, Datechk
                                ' and Hd on the same day give DateDiff 0, while consecutive days
                                ' give 1 and close the form.
                                If Math.Abs(DateDiff("d", Datechk, Hd)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                GoTo PRCHK1
                            End If
                        Next
                        PTypeChk = 1
PRCHK1:
                    ElseIf PP1 = "一般壁量計算Pro" Then
                        Dim Prs() As Process = System.Diagnostics.Process.GetProcesses()
                        For Each PrG In Prs
                            If PrG.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, Hd)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo PRCHK2
                            End If
                        Next
                        PTypeChk = 1
PRCHK2:
                    ElseIf PP1 = "性能表示計算" Then
                        Dim Prs() As Process = System.Diagnostics.Process.GetProcesses()
                        For Each PrG In Prs
                            If PrG.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, Hd)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                GoTo PRCHK3
                            End If
                        Next
                        PTypeChk = 1
PRCHK3:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                Dim SlashPD1() As Byte
                ' The stored setting is Base64-decoded into UTF-8 text. An empty setting closes
                ' the form.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                SlashPD1 = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(SlashPD1)

                ' Time_PASSWORD1(0) joins the middle two characters of each of four settings. A
                ' setting that is not exactly four characters long adds nothing, so the result is
                ' 0 to 8 characters; for example, "a12b" contributes "12".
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
                ' Time_PASSWORD1(3) is built from ProNo01 to ProNo04 in the same way, and
                ' Time_PASSWORD1(2) joins ProNo08 to ProNo10 with hyphens. If the key is absent,
                ' both stay empty.
                Dim USBkey As RegistryKey
                USBkey = Registry.CurrentUser
                USBkey = USBkey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If USBkey Is Nothing Then

                Else
                    W = USBkey.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = USBkey.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = USBkey.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = USBkey.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    Time_PASSWORD1(2) = USBkey.GetValue("ProNo08")
                    W = USBkey.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = USBkey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                End If
                ' PTypeChk is preset to 1 so that it stays 1, and the form closes, unless
                ' PasswordCHK15 changes it. PasswordCHK15 is only called when the decoded text is
                ' not empty.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK15()
                End If
                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        For ccount = 0 To 50
            For NC1 = 0 To 6
                ProList(ccount, NC1) = ""
            Next
        Next

        ONDST = 0
        KabeSiyoCount = 0
        Q3 = 0
        Dim KSC As Integer = 0
        Dim MoveY As Integer = 0
        Dim MoveN As Integer = 0
        Dim WWscode As Single = 0

        ' Clears the floor flags for every slot before the marking pass below sets them.
        For ccount = 0 To 50 '壁仕様データの取得
            For loopc = 0 To 2
                KabeSiyoDBichi(ccount, loopc) = 0
            Next
        Next

        ' Keeps one KabeSiyoDB entry per distinct triple of CadData columns 9, 10 and 11, taken
        ' from rows of type 4. Rows whose column 10 is "30" and whose column 15 is positive are
        ' skipped. When a 31st distinct triple appears, the count is put back to 30 and the scan
        ' stops, so later wall types are dropped.
        For LoopCount = 1 To LineCount '壁のデータの読み出し
            If CadData(LoopCount, 0) = 4 Then
                If KabeSiyoCount > 0 Then
                    For NC1 = 1 To KabeSiyoCount
                        If KabeSiyoDB(NC1, 0) = CadData(LoopCount, 9) And KabeSiyoDB(NC1, 1) = CadData(LoopCount, 10) And KabeSiyoDB(NC1, 2) = CadData(LoopCount, 11) Then
                            GoTo KSNXTLP
                        End If
                    Next
                End If
                W = CadData(LoopCount, 10)
                If W = "30" And Val(CadData(LoopCount, 15)) > 0 Then
                    GoTo KSNXTLP
                End If
                KabeSiyoCount = KabeSiyoCount + 1
                If KabeSiyoCount > 30 Then
                    KabeSiyoCount = 30
                    Exit For
                End If
                KabeSiyoDB(KabeSiyoCount, 0) = CadData(LoopCount, 9)
                KabeSiyoDB(KabeSiyoCount, 1) = CadData(LoopCount, 10)
                KabeSiyoDB(KabeSiyoCount, 2) = CadData(LoopCount, 11)
            End If
KSNXTLP:
        Next LoopCount

        ' With no wall types, the floor pass is skipped. The headings and an empty 22-row grid are
        ' still drawn.
        If KabeSiyoCount = 0 Then
            GoTo WWWW2
        End If

        ' Column 8 of each matching wall row gives its floor: 1, 2 and 3 set flags 0, 1 and 2 for
        ' that entry. Any other value marks nothing.
        For LoopCount = 1 To LineCount '使用階の読み出し
            If CadData(LoopCount, 0) = 4 Then
                For NC1 = 1 To KabeSiyoCount
                    If KabeSiyoDB(NC1, 0) = CadData(LoopCount, 9) And KabeSiyoDB(NC1, 1) = CadData(LoopCount, 10) And KabeSiyoDB(NC1, 2) = CadData(LoopCount, 11) Then
                        If CadData(LoopCount, 8) = 1 Then
                            KabeSiyoDBichi(NC1, 0) = 1
                        ElseIf CadData(LoopCount, 8) = 2 Then
                            KabeSiyoDBichi(NC1, 1) = 1
                        ElseIf CadData(LoopCount, 8) = 3 Then
                            KabeSiyoDBichi(NC1, 2) = 1
                        End If
                    End If
                Next
            End If
        Next LoopCount

WWWW2:

        Dim Size As Single
        Dim textrc As Integer

        Size = 12
        Hfont = New Font(InsatuFont, Size, FontStyle.Regular)

        W = "耐 力 壁 仕 様 一 覧"
        Pxy = g.MeasureString(W, Hfont, 3000, SF)
        ' Centres the title across the 180-unit table width.
        sx = PLeft + (180 - Pxy.Width) / 2
        sy = PTop + 2
        g.DrawString(W, Hfont, Brushes.Black, sx, sy)

        Size = 8
        Hfont = New Font(InsatuFont, Size, FontStyle.Regular)
        Pen1.Width = 0.1

        ' InjiWW1 keeps the table's top edge so that the vertical rules can be drawn down to the
        ' final bottom at the end.
        InjiTop = PTop + 10
        InjiWW1 = InjiTop

        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3

        ' The heading centres 17.5, 72.5, 127.5 and 162.5 are the midpoints of the columns bounded
        ' by the vertical rules at 0, 35, 110, 145 and 180.
        W = "壁倍率"
        Pxy = g.MeasureString(W, Hfont, 5000, SF)
        sx = PLeft + 17.5 - Pxy.Width / 2
        sy = InjiTop - Pxy.Height / 2
        g.DrawString(W, Hfont, Brushes.Black, sx, sy)

        W = "壁仕様"
        Pxy = g.MeasureString(W, Hfont, 5000, SF)
        sx = PLeft + 72.5 - Pxy.Width / 2
        sy = InjiTop - Pxy.Height / 2
        g.DrawString(W, Hfont, Brushes.Black, sx, sy)

        W = "内" & "　" & "訳"
        Pxy = g.MeasureString(W, Hfont, 5000, SF)
        sx = PLeft + 127.5 - Pxy.Width / 2
        sy = InjiTop - Pxy.Height / 2
        g.DrawString(W, Hfont, Brushes.Black, sx, sy)

        W = "使用階"
        Pxy = g.MeasureString(W, Hfont, 5000, SF)
        sx = PLeft + 162.5 - Pxy.Width / 2
        sy = InjiTop - Pxy.Height / 2
        g.DrawString(W, Hfont, Brushes.Black, sx, sy)
        textrc = 0

        ' ONDST is set to 0 above and never changed, so this initialisation always runs.
        If ONDST = 0 Then
            WWscode = 0.5
            KSC = 0
            NC1 = 0
            ncount = 0
            Q1 = 1
        End If

        ' Each pass prints at most one entry. The inner scan looks from KSC+1 for an entry whose
        ' value equals WWscode. If none is found, WWscode rises by 0.5 and the scan restarts from
        ' entry 1, and reaching 5.5 ends the table. For example, with values 2.5, 1.0, 2.5, the
        ' entries print in the order 2, 1, 3. Entries whose value is not a multiple of 0.5 between
        ' 0.5 and 5.0 never print.
        For LoopCount = 1 To KabeSiyoCount
DDDDD:
            For MoveY = (1 + KSC) To KabeSiyoCount
                If KabeSiyoDB(MoveY, 0) = WWscode Then
                    KSC = MoveY
                    MMM = MoveY
                    GoTo GFD4
                End If
            Next
            WWscode = WWscode + 0.5
            KSC = 0
            If WWscode <> 5.5 Then
                GoTo DDDDD
            End If
            GoTo GFD3

GFD4:
            ' MMM holds the chosen index when SujikaiSiyoHyoji is called. Afterwards, KabeSiyoList
            ' is read as three rows of a 壁仕様 text (column 0) and a 内訳 text (column 1).
            SujikaiSiyoHyoji()

            ' If the value and all six texts match an earlier printed row, PNO is counted and the
            ' row is skipped. textrc does not change, so the skipped row uses no table line.
            If ncount <> 0 Then
                For loopc = 1 To ncount
                    If ProList(loopc, 0) = KabeSiyoDB(KSC, 0) And ProList(loopc, 1) = KabeSiyoList(0, 0) And ProList(loopc, 2) = KabeSiyoList(0, 1) And ProList(loopc, 3) = KabeSiyoList(1, 0) And ProList(loopc, 4) = KabeSiyoList(1, 1) And ProList(loopc, 5) = KabeSiyoList(2, 0) And ProList(loopc, 6) = KabeSiyoList(2, 1) Then
                        PNO = PNO + 1
                        GoTo GFDDX
                    End If
                Next
            End If

            ncount = ncount + 1
            ProList(ncount, 0) = KabeSiyoDB(KSC, 0)
            ProList(ncount, 1) = KabeSiyoList(0, 0)
            ProList(ncount, 2) = KabeSiyoList(0, 1)
            ProList(ncount, 3) = KabeSiyoList(1, 0)
            ProList(ncount, 4) = KabeSiyoList(1, 1)
            ProList(ncount, 5) = KabeSiyoList(2, 0)
            ProList(ncount, 6) = KabeSiyoList(2, 1)

            InjiTop = InjiTop + 2
            g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3

            Size = 8
            Hfont.Dispose()
            Hfont = New Font(InsatuFont, Size, FontStyle.Regular)

            W = Format(KabeSiyoDB(KSC, 0), "0.00")
            Pxy = g.MeasureString(W, Hfont, 5000, SF)
            sx = PLeft + 17.5 - Pxy.Width / 2
            sy = InjiTop - Pxy.Height / 2
            g.DrawString(W, Hfont, Brushes.Black, sx, sy)

            W = ""
            ' Builds the floor list, such as "1F 3F ", and left-aligns it in the last column
            ' rather than centring it.
            If KabeSiyoDBichi(KSC, 0) = 1 Then
                W = "1F "
            End If
            If KabeSiyoDBichi(KSC, 1) = 1 Then
                W = W & "2F "
            End If
            If KabeSiyoDBichi(KSC, 2) = 1 Then
                W = W & "3F "
            End If
            Pxy = g.MeasureString(W, Hfont, 5000, SF)
            sx = PLeft + 158
            sy = InjiTop - Pxy.Height / 2
            g.DrawString(W, Hfont, Brushes.Black, sx, sy)


            ' When the 枠組壁工法 box on maincad is checked, only the value and floors print. The extra
            ' 6 keeps the row at the same 11-unit height.
            If maincad.Check枠組壁工法.Checked = False Then

                W = KabeSiyoList(0, 0)
                If W <> "" Then
                    Pxy = g.MeasureString(W, Hfont, 5000, SF)
                    sx = PLeft + 45
                    sy = InjiTop - Pxy.Height / 2
                    g.DrawString(W, Hfont, Brushes.Black, sx, sy)
                End If

                ' If all three 内訳 texts are empty, the 内訳 column repeats the value instead; for
                ' example, 2.5 prints as "2.50".
                If KabeSiyoList(0, 1) = "" And KabeSiyoList(1, 1) = "" And KabeSiyoList(2, 1) = "" Then
                    W = Format(KabeSiyoDB(KSC, 0), "0.00")
                Else
                    W = KabeSiyoList(0, 1)
                End If
                If W <> "" Then
                    Pxy = g.MeasureString(W, Hfont, 5000, SF)
                    sx = PLeft + 127.5 - Pxy.Width / 2
                    sy = InjiTop - Pxy.Height / 2
                    g.DrawString(W, Hfont, Brushes.Black, sx, sy)
                End If

                InjiTop = InjiTop + 3

                W = KabeSiyoList(1, 0)
                If W <> "" Then
                    Pxy = g.MeasureString(W, Hfont, 5000, SF)
                    sx = PLeft + 45
                    sy = InjiTop - Pxy.Height / 2
                    g.DrawString(W, Hfont, Brushes.Black, sx, sy)
                End If

                W = KabeSiyoList(1, 1)
                If W <> "" Then
                    Pxy = g.MeasureString(W, Hfont, 5000, SF)
                    sx = PLeft + 127.5 - Pxy.Width / 2
                    sy = InjiTop - Pxy.Height / 2
                    g.DrawString(W, Hfont, Brushes.Black, sx, sy)
                End If

                InjiTop = InjiTop + 3

                W = KabeSiyoList(2, 0)
                If W <> "" Then
                    Pxy = g.MeasureString(W, Hfont, 5000, SF)
                    sx = PLeft + 45
                    sy = InjiTop - Pxy.Height / 2
                    g.DrawString(W, Hfont, Brushes.Black, sx, sy)
                End If
                W = KabeSiyoList(2, 1)
                If W <> "" Then
                    Pxy = g.MeasureString(W, Hfont, 5000, SF)
                    sx = PLeft + 127.5 - Pxy.Width / 2
                    sy = InjiTop - Pxy.Height / 2
                    g.DrawString(W, Hfont, Brushes.Black, sx, sy)
                End If

            Else
                InjiTop = InjiTop + 6
            End If

            textrc = textrc + 1

            ' The table holds 22 printed rows. Once that many are drawn, the remaining wall types
            ' are not drawn.
            If textrc = 22 Then
                GoTo GFD3
            End If

GFDDX:
        Next LoopCount

GFD3:

        InjiTop = InjiTop + 2
        g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' Pads the grid with 11-unit blank rows up to 22. For example, 5 printed rows add 17
        ' filler rules, so the table's height does not depend on its content.
        If textrc < 22 Then
            For NC1 = 1 To 22 - textrc
                InjiTop = InjiTop + 11
                g.DrawLine(Pen1, PLeft, InjiTop, PLeft + 180, InjiTop)
            Next
        End If

        g.DrawLine(Pen1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(Pen1, PLeft + 35, InjiWW1, PLeft + 35, InjiTop)
        g.DrawLine(Pen1, PLeft + 110, InjiWW1, PLeft + 110, InjiTop)
        g.DrawLine(Pen1, PLeft + 145, InjiWW1, PLeft + 145, InjiTop)
        g.DrawLine(Pen1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        Hfont.Dispose()
        Pen1.Dispose()
        SolidBrush1.Dispose()


        ' After drawing, the checks run again, and only the first helper executable found (in the
        ' order 2, 3, 1) decides. The method returns normally if that executable's process is
        ' running. Without any executable, the decoded registry text must match the stored fields
        ' in its first 5 and last 3 characters. Every other path reaches Me.Close().
        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Then
                Dim Hprs() As Process = System.Diagnostics.Process.GetProcesses()
                For Each PrG In Hprs
                    If PrG.ProcessName = "Ka5HspCk2" Then

                        Exit Sub

                    End If
                Next
            ElseIf Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                Dim Aprs() As Process = System.Diagnostics.Process.GetProcesses()
                For Each PrG In Aprs
                    If PrG.ProcessName = "Ka5HspCk3" Then

                        Exit Sub

                    End If
                Next
            ElseIf Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Then
                Dim Bprs() As Process = System.Diagnostics.Process.GetProcesses()
                For Each PrG In Bprs
                    If PrG.ProcessName = "Ka5HspCk1" Then

                        Exit Sub

                    End If
                Next
            Else
                Dim SlashPD2() As Byte
                W = GetSetting(RG1REED, RG2REED, RG3REED)
                If W <> "" Then
                    SlashPD2 = System.Convert.FromBase64String(W)
                    W = System.Text.Encoding.UTF8.GetString(SlashPD2)


                    If Microsoft.VisualBasic.Left(W, 5) = abcKbPw Or Microsoft.VisualBasic.Left(W, 5) = RbcKbPw Then
                        If Microsoft.VisualBasic.Right(W, 3) = abdKbPw Or Microsoft.VisualBasic.Right(W, 3) = RbdKbPw Or Microsoft.VisualBasic.Right(W, 3) = abeKbPw Then
                            Exit Sub
                        End If
                    End If
                End If

            End If

            Me.Close()
        End If

        ' Returning here keeps normal execution from falling into the error handler below.
        Exit Sub

PrintError:
        ' The 72-point bold banner is drawn in silver, centred horizontally on 105 and placed 140
        ' units below PTop.
        Size = 72
        Hfont = New Font("ＭＳ ゴシック", Size, FontStyle.Bold)
        W = "Print Error"
        Pxy = g.MeasureString(W, Hfont, 5000, SF)
        sx = 105 - Pxy.Width / 2
        sy = PTop + 140 - Pxy.Height / 2
        g.DrawString(W, Hfont, Brushes.Silver, sx, sy)

    End Sub

End Class
