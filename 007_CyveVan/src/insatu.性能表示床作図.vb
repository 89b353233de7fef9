Imports Microsoft.Win32

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws dashed outlines for the records of the level held in MMkai onto g, after a gate on
    ''' PTypeChk that can jump to 終 and draw nothing. Three passes follow over CadData: type-21
    ''' records with column 11 zero become bounding rectangles, type-21 records with column 11
    ''' non-zero become quadrilaterals, and type-51 records become triangles. A record belongs to
    ''' group jj when its column 9 equals jj.
    ''' </summary>
    Private Sub 性能表示床作図(g As Graphics)

        ' After the ReDim below, ppx and ppy hold indices 0 to 3: the integer-truncated vertices
        ' of the polygon being drawn.
        Dim ppx(), ppy() As Single
        ' The pen and brush start out black. Each drawing step disposes them and creates fresh
        ' ones before use, and 終 disposes whatever pair is current on every path.
        Dim Pen1 As Pen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim whiteBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim s, z1, z2 As Point
        ' These three points are never drawn; aryPoint is reassigned with real vertices before
        ' every FillPolygon or DrawPolygon call.
        s = New Point(-3000, -3000)
        z1 = New Point(-1000, -3000)
        z2 = New Point(-2500, -500)
        Dim aryPoint() As Point = {s, z1, z2}
        Dim nn As Integer
        ' Receives the third line of ka5work.DAT and is compared in days against Datechk.
        Dim Datechk2 As Date

        ReDim ppx(3), ppy(3)

        ' The whole gate is skipped when PTypeChk is already 1 on entry, so control goes straight
        ' to the JUNKabeHyojiCHK test.
        If PTypeChk <> 1 Then
            ' Taken only when none of the three checker executables sits in the startup folder.
            ' Otherwise the ka5work.DAT branch below decides PTypeChk.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") = "" And Dir(Application.StartupPath & "\Ka5HspCk1.exe") = "" And Dir(Application.StartupPath & "\Ka5HspCk3.exe") = "" Then
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    ' Me.Close does not end this method, so the decoding below still runs.
                    Me.Close()
                End If
                Dim pwBytes() As Byte
                ' Convert.FromBase64String throws FormatException on text that is not valid
                ' Base64, and nothing in this method catches it.
                pwBytes = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(pwBytes)
                ' Each of the four settings adds its 2nd and 3rd characters, but only when it is
                ' exactly four characters long. A value such as "A12B" adds "12"; a missing or
                ' wrongly sized value adds nothing, so the result can be shorter than eight
                ' characters.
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
                ' Time_PASSWORD1(3) is built from ProNo01 to ProNo04 by the same four-character
                ' rule, and Time_PASSWORD1(2) from ProNo08 to ProNo10. Both stay empty when the
                ' key cannot be opened.
                Time_PASSWORD1(3) = ""
                Dim regKey As RegistryKey
                regKey = Registry.CurrentUser
                regKey = regKey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If regKey Is Nothing Then
                Else
                    W = CStr(regKey.GetValue("ProNo01"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = CStr(regKey.GetValue("ProNo02"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(regKey.GetValue("ProNo03"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = CStr(regKey.GetValue("ProNo04"))
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' CStr of an absent registry value gives an empty string, so with all three
                    ' values missing the joined result is "--".
                    Time_PASSWORD1(2) = CStr(regKey.GetValue("ProNo08"))
                    W = CStr(regKey.GetValue("ProNo09"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = CStr(regKey.GetValue("ProNo10"))
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' PTypeChk is set to 1 before PasswordCHK32 runs. The form closes below and
                ' drawing is later skipped unless that call replaces the 1.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK32()
                End If
                If PTypeChk = 1 Then
                    Me.Close()
                End If
            Else
                ' The work file is read as three lines in a fixed order: a label, then USBID, then
                ' a date. A missing file leaves PTypeChk at 1.
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    Dim jjj As String
                    jjj = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ' Assigning the line to a Date converts it using the current culture, and text
                    ' that cannot be parsed throws.
                    Datechk2 = LineInput(fileNO)
                    FileClose(fileNO)
                    ' Each known label is paired with one process name. If that process is running
                    ' and the dates pass the day test, PTypeChk gets that label's code; if it runs
                    ' but the dates fail, the form closes. If no such process is found, PTypeChk
                    ' becomes 1.
                    If jjj = "一般壁量計算" Then
                        For Each p As Process In Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk1" Then
                                ' Only a DateDiff result of zero days passes, whichever date is
                                ' earlier.
                                If Math.Abs(DateDiff("d", Datechk, Datechk2)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    ' Me.Close does not stop this method; the GoTo still follows
                                    ' and PTypeChk keeps the value it had on entry.
                                    Me.Close()
                                End If
                                ' The jump skips the fallback assignment of 1 after the loop, so a
                                ' matching process keeps the code just set.
                                GoTo PChk1
                            End If
                        Next p
                        PTypeChk = 1
PChk1:
                    ElseIf jjj = "一般壁量計算Pro" Then
                        For Each p As Process In Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, Datechk2)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo PChk2
                            End If
                        Next p
                        PTypeChk = 1
PChk2:
                    ElseIf jjj = "性能表示計算" Then
                        For Each p As Process In Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, Datechk2)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                GoTo PChk3
                            End If
                        Next p
                        PTypeChk = 1
PChk3:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            End If
            ' Drawing can continue only for two codes outright, or for four other codes when
            ' Siyoban5 is non-empty and PrintkakuninChk9 is 42. Any other value jumps to 終.
            If PTypeChk <> 3780268 And PTypeChk <> 1681963370 Then
                If (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And Siyoban5 <> "" And PrintkakuninChk9 = 42 Then
                Else
                    GoTo 終
                End If
            End If
            ' Only the two codes accepted outright go through the check a second time; the four
            ' conditional codes bypass this block and reach the JUNKabeHyojiCHK test directly.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe") = "" And Dir(Application.StartupPath & "\Ka5HspCk1.exe") = "" And Dir(Application.StartupPath & "\Ka5HspCk3.exe") = "" Then
                    ' This repeats the registry and settings read above. This time PasswordCHK30
                    ' is called, and the form is not closed here; the test after this block
                    ' decides instead.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If
                    Dim pwBytes() As Byte
                    pwBytes = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(pwBytes)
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
                    Dim regKey As RegistryKey
                    regKey = Registry.CurrentUser
                    regKey = regKey.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If regKey Is Nothing Then
                    Else
                        W = CStr(regKey.GetValue("ProNo01"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If
                        W = CStr(regKey.GetValue("ProNo02"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = CStr(regKey.GetValue("ProNo03"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        W = CStr(regKey.GetValue("ProNo04"))
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If
                        Time_PASSWORD1(2) = CStr(regKey.GetValue("ProNo08"))
                        W = CStr(regKey.GetValue("ProNo09"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = CStr(regKey.GetValue("ProNo10"))
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then
                        PasswordCHK30()
                    End If
                Else
                    ' The same work-file and process test as above, ending at labels PChk4 to
                    ' PChk6.
                    If Dir(TempPath & "ka5work.DAT") <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        Dim jjj As String
                        jjj = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        Datechk2 = LineInput(fileNO)
                        FileClose(fileNO)
                        If jjj = "一般壁量計算" Then
                            For Each p As Process In Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk1" Then
                                    If Math.Abs(DateDiff("d", Datechk, Datechk2)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo PChk4
                                End If
                            Next p
                            PTypeChk = 1
PChk4:
                        ElseIf jjj = "一般壁量計算Pro" Then
                            For Each p As Process In Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, Datechk2)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo PChk5
                                End If
                            Next p
                            PTypeChk = 1
PChk5:
                        ElseIf jjj = "性能表示計算" Then
                            For Each p As Process In Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, Datechk2)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo PChk6
                                End If
                            Next p
                            PTypeChk = 1
PChk6:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                End If
                ' After the second pass only the two outright codes let drawing go on; anything
                ' else, including 1, jumps to 終.
                If PTypeChk <> 3780268 And PTypeChk <> 1681963370 Then
                    GoTo 終
                End If
            End If
        End If
        ' Even after the gate passes, nothing is drawn while JUNKabeHyojiCHK is False.
        If JUNKabeHyojiCHK = False Then
            GoTo 終
        End If

        ' Both the line count and the four-sided group count must be non-zero for the two
        ' quadrilateral passes.
        If LineCount <> 0 And Kaku4Count <> 0 Then

            ' First pass: for each group, the first four matching records with column 11 zero give
            ' one axis-aligned rectangle spanning all of their endpoints. For example, segments
            ' (0,0)-(100,0), (100,0)-(100,50), (100,50)-(0,50) and (0,50)-(0,0) give Rectangle(0,
            ' 0, 100, 50).
            For jj As Integer = 1 To Kaku4Count
                ' nn is reset per group, so it counts only that group's matching records during
                ' the scan over every line.
                nn = 0
                For II As Integer = 1 To LineCount
                    If CadData(II, 9) = jj And CadData(II, 8) = MMkai And CadData(II, 0) = 21 And CadData(II, 11) = 0 Then
                        nn = nn + 1
                        If nn = 1 Then
                            ' Endpoints are ordered per record so that wxx1 and wyy1 start as the
                            ' minimum and wxx2 and wyy2 as the maximum.
                            If CadData(II, 1) <= CadData(II, 3) Then
                                wxx1 = CadData(II, 1)
                                wxx2 = CadData(II, 3)
                            Else
                                wxx2 = CadData(II, 1)
                                wxx1 = CadData(II, 3)
                            End If
                            If CadData(II, 2) <= CadData(II, 4) Then
                                wyy1 = CadData(II, 2)
                                wyy2 = CadData(II, 4)
                            Else
                                wyy2 = CadData(II, 2)
                                wyy1 = CadData(II, 4)
                            End If
                        ElseIf nn = 2 Or nn = 3 Or nn = 4 Then
                            If CadData(II, 1) <= CadData(II, 3) Then
                                If wxx1 > CadData(II, 1) Then
                                    wxx1 = CadData(II, 1)
                                End If
                                If wxx2 < CadData(II, 3) Then
                                    wxx2 = CadData(II, 3)
                                End If
                            Else
                                If wxx1 > CadData(II, 3) Then
                                    wxx1 = CadData(II, 3)
                                End If
                                If wxx2 < CadData(II, 1) Then
                                    wxx2 = CadData(II, 1)
                                End If
                            End If
                            If CadData(II, 2) <= CadData(II, 4) Then
                                If wyy1 > CadData(II, 2) Then
                                    wyy1 = CadData(II, 2)
                                End If
                                If wyy2 < CadData(II, 4) Then
                                    wyy2 = CadData(II, 4)
                                End If
                            Else
                                If wyy1 > CadData(II, 4) Then
                                    wyy1 = CadData(II, 4)
                                End If
                                If wyy2 < CadData(II, 2) Then
                                    wyy2 = CadData(II, 2)
                                End If
                            End If
                            ' The rectangle is drawn only when the fourth record arrives, so a
                            ' group with fewer than four matching records draws nothing in this
                            ' pass.
                            If nn = 4 Then

                                ' Val and Int truncate the coordinates toward negative infinity,
                                ' and width and height use absolute differences, so the size is
                                ' never negative.
                                Dim canvasBounds As New Rectangle(Int(Val(wxx1)), Int(Val(wyy1)), Int(Math.Abs(Val(wxx1) - Val(wxx2))), Int(Math.Abs(Val(wyy1) - Val(wyy2))))

                                whiteBrush.Dispose()
                                whiteBrush = New SolidBrush(Color.White)
                                ' The white fill is skipped when GRIDinsatuCHK is True, letting
                                ' earlier drawing show through. The dashed outline is drawn either
                                ' way.
                                If GRIDinsatuCHK = False Then
                                    g.FillRectangle(whiteBrush, canvasBounds)
                                End If

                                Pen1.Dispose()
                                If Checkカラー印刷.Checked = True Then
                                    Pen1 = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                                Else
                                    Pen1 = New Pen(Brushes.Black)
                                End If

                                ' Width 30 is in the units of g's current transform, not in
                                ' pixels.
                                Pen1.Width = 30
                                Pen1.DashStyle = Drawing2D.DashStyle.Dash
                                g.DrawRectangle(Pen1, canvasBounds)
                            End If
                        End If
                    End If
                Next II
            Next jj

            ' Second pass: for records with column 11 non-zero, the start points in columns 1 and
            ' 2 of the first four matches, in scan order, are the quadrilateral's corners.
            For jj As Integer = 1 To Kaku4Count
                nn = 0
                For II As Integer = 1 To LineCount
                    If CadData(II, 9) = jj And CadData(II, 8) = MMkai And CadData(II, 0) = 21 And CadData(II, 11) <> 0 Then
                        nn = nn + 1

                        If nn = 1 Then
                            ' The first corner is also copied to index 4 of aaaX and aaaY, and
                            ' every corner is stored in YukaZahyo, which stays filled with the
                            ' last group's corners after this method returns.
                            aaaX(0) = CadData(II, 1)
                            aaaY(0) = CadData(II, 2)
                            aaaX(4) = CadData(II, 1)
                            aaaY(4) = CadData(II, 2)
                            YukaZahyo(0, 0) = CadData(II, 1)
                            YukaZahyo(0, 1) = CadData(II, 2)
                        ElseIf nn = 2 Then
                            aaaX(1) = CadData(II, 1)
                            aaaY(1) = CadData(II, 2)
                            YukaZahyo(1, 0) = CadData(II, 1)
                            YukaZahyo(1, 1) = CadData(II, 2)
                        ElseIf nn = 3 Then
                            aaaX(2) = CadData(II, 1)
                            aaaY(2) = CadData(II, 2)
                            YukaZahyo(2, 0) = CadData(II, 1)
                            YukaZahyo(2, 1) = CadData(II, 2)
                        Else
                            If nn = 4 Then
                                aaaX(3) = CadData(II, 1)
                                aaaY(3) = CadData(II, 2)
                                YukaZahyo(3, 0) = CadData(II, 1)
                                YukaZahyo(3, 1) = CadData(II, 2)
                            End If
                            ' Corners are truncated with Int(Val(...)) into Single arrays and then
                            ' converted to Integer when the Point objects are built.
                            For kk As Integer = 0 To 3
                                ppx(kk) = Int(Val(aaaX(kk)))
                                ppy(kk) = Int(Val(aaaY(kk)))
                            Next kk

                            whiteBrush.Dispose()
                            Pen1.Dispose()
                            If Checkカラー印刷.Checked = True Then
                                whiteBrush = New SolidBrush(Color.White)
                                Pen1 = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                            Else
                                whiteBrush = New SolidBrush(Color.White)
                                Pen1 = New Pen(Brushes.Black)
                            End If

                            Pen1.Width = 30
                            Pen1.DashStyle = Drawing2D.DashStyle.Dash

                            ' The corners are joined in scan order, so records stored out of order
                            ' give a self-crossing outline.
                            aryPoint = {New Point(ppx(0), ppy(0)),
                                        New Point(ppx(1), ppy(1)),
                                        New Point(ppx(2), ppy(2)),
                                        New Point(ppx(3), ppy(3))}
                            If GRIDinsatuCHK = False Then
                                g.FillPolygon(whiteBrush, aryPoint)
                            End If

                            g.DrawPolygon(Pen1, aryPoint)

                        End If
                    End If
                Next II
            Next jj

        End If
        ' Third pass: type-51 records on the current level form triangles from the start points of
        ' each group's first three matches. Column 11 is not checked here, and the test uses
        ' LineCount > 0 rather than a non-zero test.
        If LineCount > 0 And Kaku3Count > 0 Then
            For jj As Integer = 1 To Kaku3Count
                nn = 0
                For II As Integer = 1 To LineCount
                    If CadData(II, 9) = jj And CadData(II, 8) = MMkai And CadData(II, 0) = 51 Then
                        nn = nn + 1 'マルチ
                        If nn = 1 Then
                            aaaX(0) = CadData(II, 1)
                            aaaY(0) = CadData(II, 2)
                            ' aaaX(3) and aaaY(3) get the first point, but only indices 0 to 2
                            ' reach the triangle drawn below.
                            aaaX(3) = CadData(II, 1)
                            aaaY(3) = CadData(II, 2)
                            ' Every matched type-51 record has columns 7 and 10 overwritten with 7
                            ' and 8. This changes the shared CadData for any code that reads it
                            ' after this drawing.
                            CadData(II, 7) = 7
                            CadData(II, 10) = 8
                        ElseIf nn = 2 Then
                            aaaX(1) = CadData(II, 1)
                            aaaY(1) = CadData(II, 2)
                            CadData(II, 7) = 7
                            CadData(II, 10) = 8
                        Else
                            If nn = 3 Then
                                aaaX(2) = CadData(II, 1)
                                aaaY(2) = CadData(II, 2)
                            End If
                            CadData(II, 7) = 7
                            CadData(II, 10) = 8
                            For kk As Integer = 0 To 3
                                ' ppx(3) and ppy(3) are still filled here but are not part of the
                                ' three-point array.
                                ppx(kk) = Int(Val(aaaX(kk)))
                                ppy(kk) = Int(Val(aaaY(kk)))
                            Next kk
                            whiteBrush.Dispose()
                            Pen1.Dispose()
                            If Checkカラー印刷.Checked = True Then
                                whiteBrush = New SolidBrush(Color.White)
                                Pen1 = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                            Else
                                whiteBrush = New SolidBrush(Color.White)
                                Pen1 = New Pen(Brushes.Black)
                            End If

                            Pen1.Width = 30
                            Pen1.DashStyle = Drawing2D.DashStyle.Dash

                            aryPoint = {New Point(ppx(0), ppy(0)),
                                        New Point(ppx(1), ppy(1)),
                                        New Point(ppx(2), ppy(2))}
                            ' As with the other shapes, the white fill depends on GRIDinsatuCHK
                            ' while the outline is always drawn.
                            If GRIDinsatuCHK = False Then
                                g.FillPolygon(whiteBrush, aryPoint)
                            End If
                            g.DrawPolygon(Pen1, aryPoint)
                        End If
                    End If
                Next II
            Next jj

        End If
終:
        ' This runs on every path, including each early jump to 終. Only the current pen and brush
        ' remain to dispose, because earlier ones were disposed before being replaced.
        Pen1.Dispose()
        whiteBrush.Dispose()
        Exit Sub
    End Sub


End Class
