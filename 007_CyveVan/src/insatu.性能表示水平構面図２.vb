' Draws a print figure onto a Graphics for the CadData entries whose column 8 equals MMkai, after
' a gate that can skip the drawing entirely. The gate looks for helper executables beside the
' program and a work file in TempPath, then compares the name recorded there with running
' processes and the recorded date with Datechk; without those executables it reads stored settings
' and calls PasswordCHK28 or PasswordCHK38. The resulting PTypeChk value decides whether control
' reaches the drawing or jumps to L6. The drawing passes over CadData several times, keyed by the
' type code in column 0, and ends with two centred legend lines. All text is drawn inside paired
' vertical flips of the transform.
Imports Microsoft.Win32
Partial Public Class insatu
    Inherits Form

    ''' <summary>
    ''' Every ScaleTransform(1, -1) here is undone by a matching second call in the same block, so g
    ''' keeps the caller's transform on every path. The pen, brush and font held at the end are
    ''' disposed at L6.
    ''' </summary>
    Private Sub 性能表示水平構面図２(ByVal g As Graphics)
        ' P2 and Brush1 are replaced several times while drawing. Each replacement disposes the
        ' old object first, so only the last ones are left for L6 to dispose.
        Dim P2 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Brush1 As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FONTY1 As Font
        Dim i As Integer, j As Integer, k As Integer

        Dim ch As Single

        Dim n As Integer

        Dim KomOpen5 As String
        Dim ProSTr5 As Date

        Dim sr As StringFormat
        Dim sizF As SizeF

        ' This 9-size font is replaced before any text is drawn. It exists only so that the later
        ' Dispose calls always have an object.
        ch = 9
        FONTY1 = New Font(InsatuFont, ch, FontStyle.Regular)

        Dim OWn As Process

        Dim px As Single, py As Single

        sr = New StringFormat()

        ' Only indices 1 to 4 are used, holding x1, y1, x2, y2 of the current CadData row.
        Dim CADX(4) As Single

        '洋紙タイプによる資料と印刷停止
        If PTypeChk <> 1 Then
            ' Dir returns an empty string when a file is missing. Finding any one of the three
            ' executables selects the work-file check, and finding none selects the
            ' stored-settings check.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or
                    Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or
                    Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then

                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                    ' Three lines are read in order: a name, USBID, and a date. A missing line
                    ' makes LineInput throw at end of file.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    KomOpen5 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ' The line is converted from String to Date on assignment, so text that does
                    ' not parse as a date throws here.
                    ProSTr5 = LineInput(fileNO)
                    FileClose(fileNO)
                    ' Each recorded name is paired with one process name and one PTypeChk value.
                    ' Any other name leaves PTypeChk at 1.
                    If KomOpen5 = "一般壁量計算" Then
                        ' The first process with the matching name decides the result. The loop is
                        ' then left through the GoTo, which skips the reset to 1 below.
                        For Each OWn In Process.GetProcesses()
                            If OWn.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff counts calendar-day boundaries, so the test passes only
                                ' when both dates fall on the same day. If Datechk is one day
                                ' later, the difference is 1 and the form is closed.
                                If System.Math.Abs(DateDiff("d", Datechk, ProSTr5)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    ' Close does not leave this method. PTypeChk keeps its
                                    ' previous value, and the GoTo still skips the reset to 1.
                                    Me.Close()
                                End If
                                GoTo ChkEnd1
                            End If
                        Next OWn
                        ' Reached only when no running process has the matching name.
                        PTypeChk = 1
ChkEnd1:
                    ElseIf KomOpen5 = "一般壁量計算Pro" Then
                        For Each OWn In Process.GetProcesses()
                            If OWn.ProcessName = "Ka5HspCk3" Then
                                If System.Math.Abs(DateDiff("d", Datechk, ProSTr5)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo ChkEnd2
                            End If
                        Next OWn
                        PTypeChk = 1
ChkEnd2:
                    ElseIf KomOpen5 = "性能表示計算" Then
                        For Each OWn In Process.GetProcesses()
                            If OWn.ProcessName = "Ka5HspCk2" Then
                                If System.Math.Abs(DateDiff("d", Datechk, ProSTr5)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                GoTo ChkEnd3
                            End If
                        Next OWn
                        PTypeChk = 1
ChkEnd3:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' The stored value is Base64 text decoded as UTF-8. Text that is not valid Base64
                ' makes FromBase64String throw.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                ' After Close, execution continues. An empty string decodes to an empty result,
                ' PasswordCHK28 is not called, and the form is closed again below.
                If PASSWORD1 = "" Then Me.Close()
                Dim bKey() As Byte = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(bKey)

                Time_PASSWORD1(0) = ""
                ' Characters 2 and 3 are taken from each of the four settings, and only from
                ' values exactly four characters long. For example, "abcd", "efgh", "ijkl", "mnop"
                ' give "bcfgjkno", and a value of any other length adds nothing.
                W = GetSetting("CyveVan", "Settei", "Ktsc01")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc02")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc03")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc04")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)

                Time_PASSWORD1(3) = ""
                ' OpenSubKey returns Nothing when the key is absent. In that case
                ' Time_PASSWORD1(2) and Time_PASSWORD1(3) stay empty.
                Dim rk As RegistryKey = Registry.CurrentUser
                rk = rk.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If rk Is Nothing Then
                Else
                    ' A missing value comes back as Nothing, and Len of Nothing is 0, so it is
                    ' skipped like a value of the wrong length.
                    W = rk.GetValue("ProNo01")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                    W = rk.GetValue("ProNo02")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = rk.GetValue("ProNo03")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = rk.GetValue("ProNo04")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)


                    ' The three values are joined with hyphens whether or not they exist, so three
                    ' missing values give "--".
                    Time_PASSWORD1(2) = rk.GetValue("ProNo08")
                    W = rk.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = rk.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                End If
                ' PTypeChk is preset to 1, and the form closes unless PasswordCHK28 changes it.
                PTypeChk = 1
                If PASSWORD1 <> "" Then Call PasswordCHK28()
                If PTypeChk = 1 Then Me.Close()
            End If
            ' Drawing may proceed in two cases. One is when PTypeChk holds either of the first two
            ' listed values. The other is when it holds one of the four others, Siyoban5 is not
            ' empty and PrintkakuninChk9 equals 42. Anything else jumps to L6.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
            ElseIf (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And Siyoban5 <> "" And PrintkakuninChk9 = 42 Then
            Else
                GoTo L6
            End If

            ' A second round of checks runs only for the first two values. The four-value case
            ' skips it and goes straight to drawing.
            If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
                If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or
                Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or
                Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then

                    If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then

                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        KomOpen5 = LineInput(fileNO)
                        USBID = LineInput(fileNO)
                        ProSTr5 = LineInput(fileNO)
                        FileClose(fileNO)
                        If KomOpen5 = "一般壁量計算" Then
                            For Each OWn In Process.GetProcesses()
                                If OWn.ProcessName = "Ka5HspCk1" Then
                                    If System.Math.Abs(DateDiff("d", Datechk, ProSTr5)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo ChkEnd4
                                End If
                            Next OWn
                            PTypeChk = 1
ChkEnd4:
                        ElseIf KomOpen5 = "一般壁量計算Pro" Then
                            For Each OWn In Process.GetProcesses()
                                If OWn.ProcessName = "Ka5HspCk3" Then
                                    If System.Math.Abs(DateDiff("d", Datechk, ProSTr5)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo ChkEnd5
                                End If
                            Next OWn
                            PTypeChk = 1
ChkEnd5:
                        ElseIf KomOpen5 = "性能表示計算" Then
                            For Each OWn In Process.GetProcesses()
                                If OWn.ProcessName = "Ka5HspCk2" Then
                                    If System.Math.Abs(DateDiff("d", Datechk, ProSTr5)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo ChkEnd6
                                End If
                            Next OWn
                            PTypeChk = 1
ChkEnd6:
                        Else
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' This matches the earlier settings path, except that it calls PasswordCHK38
                    ' and does not close the form when the result stays 1.
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    If PASSWORD1 = "" Then Me.Close()

                    Dim bKey() As Byte = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(bKey)


                    Time_PASSWORD1(0) = ""
                    W = GetSetting("CyveVan", "Settei", "Ktsc01")
                    If Len(W) = 4 Then Time_PASSWORD1(0) = Mid(W, 2, 2)
                    W = GetSetting("CyveVan", "Settei", "Ktsc02")
                    If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    W = GetSetting("CyveVan", "Settei", "Ktsc03")
                    If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    W = GetSetting("CyveVan", "Settei", "Ktsc04")
                    If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)

                    Time_PASSWORD1(3) = ""
                    Dim rk As RegistryKey = Registry.CurrentUser
                    rk = rk.OpenSubKey(abhKbPw)
                    Time_PASSWORD1(2) = ""
                    If rk Is Nothing Then
                    Else
                        W = rk.GetValue("ProNo01")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                        W = rk.GetValue("ProNo02")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        W = rk.GetValue("ProNo03")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        W = rk.GetValue("ProNo04")
                        If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)


                        Time_PASSWORD1(2) = rk.GetValue("ProNo08")
                        W = rk.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                        W = rk.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                    End If
                    PTypeChk = 1
                    If PASSWORD1 <> "" Then Call PasswordCHK38()
                End If
                ' After the second round, only the first two values let the drawing run. Every
                ' other result jumps to L6 and draws nothing.
                If PTypeChk = 3780268 Or PTypeChk = 1681963370 Then
                Else
                    GoTo L6
                End If
            End If
        End If
        '************************************************

        If LineCount <> 0 Then

            ' The first pass draws type 4 rows as thick lines with squares at both ends. It draws
            ' type 41 rows as end squares only, and type 6 rows as a single square at x1, y1.
            For j = 1 To LineCount

                If CadData(j, 8) = MMkai And CadData(j, 0) = 4 Then
                    ' The 160-unit square is offset by 80 so it sits centred on the end point. An
                    ' end at (1000, 2000) fills from (920, 1920) to (1080, 2080).
                    P2.Width = 80
                    For i = 1 To 4
                        ' Int rounds down after Val parses the text. "12.7" becomes 12 and "-12.7"
                        ' becomes -13.
                        CADX(i) = Int(Val(CadData(j, i)))
                    Next

                    g.DrawLine(P2, CADX(1), CADX(2), CADX(3), CADX(4))

                    g.FillRectangle(Brushes.Black, CADX(1) - 80, CADX(2) - 80, 160, 160)
                    g.FillRectangle(Brushes.Black, CADX(3) - 80, CADX(4) - 80, 160, 160)

                ElseIf CadData(j, 8) = MMkai And CadData(j, 0) = 41 Then

                    For i = 1 To 4
                        CADX(i) = Int(Val(CadData(j, i)))
                    Next
                    g.FillRectangle(Brushes.Black, CADX(1) - 80, CADX(2) - 80, 160, 160)
                    g.FillRectangle(Brushes.Black, CADX(3) - 80, CADX(4) - 80, 160, 160)

                ElseIf CadData(j, 8) = MMkai And CadData(j, 0) = 6 Then
                    For i = 1 To 2
                        CADX(i) = Int(Val(CadData(j, i)))
                    Next
                    g.FillRectangle(Brushes.Black, CADX(1) - 80, CADX(2) - 80, 160, 160)

                End If
            Next
            ' Size 800 is used for the short labels on type 12 rows.
            ch = 800
            FONTY1.Dispose()
            FONTY1 = New Font(InsatuFont, ch, FontStyle.Regular)

            For j = 1 To LineCount

                ' Type 12 rows are drawn as a line with a circle beyond each end and a centred
                ' label.
                If CadData(j, 8) = MMkai And CadData(j, 0) = 12 Then
                    P2.Dispose()
                    If Checkカラー印刷.Checked Then
                        ' In colour mode, column 9 values below 3 draw in green and the rest in
                        ' orange. Without colour mode all of these rows are grey.
                        If Val(CadData(j, 9)) < 3 Then
                            P2 = New Pen(ColorTranslator.FromOle(RGB(0, 192, 0)))
                        Else
                            P2 = New Pen(ColorTranslator.FromOle(RGB(255, 153, 0)))
                        End If
                    Else
                        P2 = New Pen(ColorTranslator.FromOle(RGB(128, 128, 128)))
                    End If
                    P2.Width = 50

                    For i = 1 To 4
                        CADX(i) = Int(Val(CadData(j, i)))
                    Next

                    g.DrawLine(P2, CADX(1), CADX(2), CADX(3), CADX(4))

                    ' The circle offsets depend on the line's direction, which pushes each circle
                    ' outward past its end. For x1<x2 and y1<y2, the first box starts at (x1-128,
                    ' y1-97), so its centre is (x1-53, y1-22). The second centre is (x2+53,
                    ' y2+22).
                    If CadData(j, 1) < CadData(j, 3) And CadData(j, 2) < CadData(j, 4) Then
                        g.DrawEllipse(P2, CADX(1) - 128, CADX(2) - 97, 150, 150)
                        g.DrawEllipse(P2, CADX(3) - 22, CADX(4) - 53, 150, 150)
                    ElseIf CadData(j, 1) < CadData(j, 3) And CadData(j, 2) > CadData(j, 4) Then
                        g.DrawEllipse(P2, CADX(1) - 128, CADX(2) - 53, 150, 150)
                        g.DrawEllipse(P2, CADX(3) - 22, CADX(4) - 97, 150, 150)
                    ElseIf CadData(j, 1) > CadData(j, 3) And CadData(j, 2) < CadData(j, 4) Then
                        g.DrawEllipse(P2, CADX(1) - 22, CADX(2) - 97, 150, 150)
                        g.DrawEllipse(P2, CADX(3) - 128, CADX(4) - 53, 150, 150)
                    ElseIf CadData(j, 1) > CadData(j, 3) And CadData(j, 2) > CadData(j, 4) Then
                        g.DrawEllipse(P2, CADX(1) - 22, CADX(2) - 53, 150, 150)
                        g.DrawEllipse(P2, CADX(3) - 128, CADX(4) - 97, 150, 150)
                    End If
                    ' Text is drawn with the y axis flipped. Points are therefore given with
                    ' negated y, which keeps the glyphs upright at the mirrored position.
                    g.ScaleTransform(1, -1)

                    ' Column 9 values 0 to 5 select one of six labels. The first three start with
                    ' 金 and the last three with 木.
                    If CadData(j, 9) = 0 Then
                        W = "金240"
                    ElseIf CadData(j, 9) = 1 Then
                        W = "金150"
                    ElseIf CadData(j, 9) = 2 Then
                        W = "金105"
                    ElseIf CadData(j, 9) = 3 Then
                        W = "木240"
                    ElseIf CadData(j, 9) = 4 Then
                        W = "木150"
                    ElseIf CadData(j, 9) = 5 Then
                        W = "木105"
                    End If
                    sizF = g.MeasureString(W, FONTY1)

                    ' The label is centred on the segment midpoint. For (1000, 2000)-(3000, 4000)
                    ' with text of size 1600×900, px = 2000-800 = 1200 and py = -3000-450 = -3450.
                    px = (Val(CadData(j, 1)) + Val(CadData(j, 3))) / 2 - sizF.Width / 2

                    py = (-(Val(CadData(j, 2)) + Val(CadData(j, 4))) / 2) - sizF.Height / 2

                    g.DrawString(W, FONTY1, Brush1, px, py)
                    ' The second flip multiplies -1 by -1, which restores the transform that was
                    ' in place before the label.
                    g.ScaleTransform(1, -1)
                End If
            Next

            ' Type 13 rows are grouped by their column 9 value, from 1 to YukaGoseiCount. Each
            ' group gets one label.
            For k = 1 To YukaGoseiCount

                ' n stays 0 until the first row of group k is found. That row sets the bounding
                ' box, and later rows only widen it.
                n = 0
                For j = 1 To LineCount

                    If CadData(j, 8) = MMkai And CadData(j, 0) = 13 And CadData(j, 9) = k Then

                        ' The pen and brush are disposed and recreated for every matching row. The
                        ' last brush created is the one used for the group label.
                        P2.Dispose()
                        Brush1.Dispose()
                        If Checkカラー印刷.Checked Then
                            P2 = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                            Brush1 = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 255)))
                        Else
                            P2 = New Pen(ColorTranslator.FromOle(RGB(128, 128, 128)))
                            Brush1 = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
                        End If
                        P2.Width = 100

                        For i = 1 To 4
                            CADX(i) = Int(Val(CadData(j, i)))
                        Next

                        g.DrawLine(P2, CADX(1), CADX(2), CADX(3), CADX(4))

                        ' The bounding box is ordered so that wxx1 ≤ wxx2 and wyy1 ≤ wyy2. Rows
                        ' (100, 200)-(500, 200) and (500, 900)-(500, 200) give x 100 to 500 and y
                        ' 200 to 900.
                        If n = 0 Then
                            If CadData(j, 1) <= CadData(j, 3) Then
                                wxx1 = CadData(j, 1)
                                wxx2 = CadData(j, 3)
                            Else
                                wxx2 = CadData(j, 1)
                                wxx1 = CadData(j, 3)
                            End If

                            If CadData(j, 2) <= CadData(j, 4) Then
                                wyy1 = CadData(j, 2)
                                wyy2 = CadData(j, 4)
                            Else
                                wyy2 = CadData(j, 2)
                                wyy1 = CadData(j, 4)
                            End If
                            n = 1
                        Else
                            If CadData(j, 1) <= CadData(j, 3) Then
                                If wxx1 > CadData(j, 1) Then wxx1 = CadData(j, 1)
                                If wxx2 < CadData(j, 3) Then wxx2 = CadData(j, 3)
                            Else
                                If wxx1 > CadData(j, 3) Then wxx1 = CadData(j, 3)
                                If wxx2 < CadData(j, 1) Then wxx2 = CadData(j, 1)
                            End If

                            If CadData(j, 2) <= CadData(j, 4) Then
                                If wyy1 > CadData(j, 2) Then wyy1 = CadData(j, 2)
                                If wyy2 < CadData(j, 4) Then wyy2 = CadData(j, 4)
                            Else
                                If wyy1 > CadData(j, 4) Then wyy1 = CadData(j, 4)
                                If wyy2 < CadData(j, 2) Then wyy2 = CadData(j, 2)
                            End If
                        End If

                        ' The label comes from column 10. Values 1 to 20 give circled numerals and
                        ' 21 to 26 give the strings shown. Each matching row overwrites W, so the
                        ' group shows the value from its last row in CadData order.
                        If CadData(j, 10) = 1 Then
                            W = "①"
                        End If
                        If CadData(j, 10) = 2 Then
                            W = "②"
                        End If
                        If CadData(j, 10) = 3 Then
                            W = "③"
                        End If
                        If CadData(j, 10) = 4 Then
                            W = "④"
                        End If
                        If CadData(j, 10) = 5 Then
                            W = "⑤"
                        End If
                        If CadData(j, 10) = 6 Then
                            W = "⑥"
                        End If
                        If CadData(j, 10) = 7 Then
                            W = "⑦"
                        End If
                        If CadData(j, 10) = 8 Then
                            W = "⑧"
                        End If
                        If CadData(j, 10) = 9 Then
                            W = "⑨"
                        End If
                        If CadData(j, 10) = 10 Then
                            W = "⑩"
                        End If
                        If CadData(j, 10) = 11 Then
                            W = "⑪"
                        End If
                        If CadData(j, 10) = 12 Then
                            W = "⑫"
                        End If
                        If CadData(j, 10) = 13 Then
                            W = "⑬"
                        End If
                        If CadData(j, 10) = 14 Then
                            W = "⑭"
                        End If
                        If CadData(j, 10) = 15 Then
                            W = "⑮"
                        End If
                        If CadData(j, 10) = 16 Then
                            W = "⑯"
                        End If
                        If CadData(j, 10) = 17 Then
                            W = "⑰"
                        End If
                        If CadData(j, 10) = 18 Then
                            W = "⑱"
                        End If
                        If CadData(j, 10) = 19 Then
                            W = "⑲"
                        End If
                        If CadData(j, 10) = 20 Then
                            W = "⑳"
                        End If

                        If CadData(j, 10) = 21 Then
                            W = ""
                        End If
                        If CadData(j, 10) = 22 Then
                            W = "41"
                        End If
                        If CadData(j, 10) = 23 Then
                            W = "42"
                        End If
                        If CadData(j, 10) = 24 Then
                            W = "43"
                        End If
                        If CadData(j, 10) = 25 Then
                            W = "44"
                        End If
                        If CadData(j, 10) = 26 Then
                            W = "45"
                        End If
                    End If
                Next

                ' Only groups with at least one row get a label. The label is bold size 2500,
                ' centred on the bounding box.
                If n <> 0 Then
                    g.ScaleTransform(1, -1)

                    ch = 2500
                    FONTY1.Dispose()
                    FONTY1 = New Font(InsatuFont, ch, FontStyle.Bold)

                    ' With the example box above, the centre is (300, 550). The label is then
                    ' drawn around (300, -550) in the flipped frame.
                    CADX(1) = Int((Val(wxx1) + Val(wxx2)) / 2)
                    CADX(2) = Int((Val(wyy1 + Val(wyy2))) / 2)
                    ' The measurement uses a layout width of 3000 with the shared StringFormat.
                    ' Half the measured size is subtracted to centre the text.
                    sizF = g.MeasureString(W, FONTY1, 3000, sr)
                    px = CADX(1) - System.Math.Round(sizF.Width / 2)
                    py = -CADX(2) - System.Math.Round(sizF.Height / 2)

                    g.DrawString(W, FONTY1, Brush1, px, py)
                    g.ScaleTransform(1, -1)
                End If
            Next k
        End If
        '*************************************
        Brush1.Color = Color.Black
        ' The legend uses size 1000 in black.
        ch = 1000
        FONTY1.Dispose()
        FONTY1 = New Font(InsatuFont, ch, FontStyle.Regular)

        ' Both legend lines are centred horizontally on x = 0.
        g.ScaleTransform(1, -1)
        ' This line states that the circled numerals are horizontal-diaphragm numbers, which
        ' matches the type 13 group labels.
        W = "丸数字は水平構面番号を示す"
        sizF = g.MeasureString(W, FONTY1)

        px = -System.Math.Round(sizF.Width / 2)
        ' In the flipped frame the legend sits 1000 units past ww_height. The second line follows
        ' 500 units further on.
        py = Int(ww_height + 1000)
        g.DrawString(W, FONTY1, Brush1, px, py)

        W = "火打に書かれた数字は、取付梁の最低高さを示す"
        sizF = g.MeasureString(W, FONTY1)
        px = -System.Math.Round(sizF.Width / 2)
        py = Int(ww_height + 1500)
        g.DrawString(W, FONTY1, Brush1, px, py)

        g.ScaleTransform(1, -1)

' This label is reached by normal flow after drawing and also by each GoTo from the gate that
' skips drawing. Both paths dispose the current pen, brush and font.
L6:
        P2.Dispose()
        Brush1.Dispose()
        FONTY1.Dispose()
    End Sub

End Class
