Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the beams on the frame-elevation drawing as outlined rectangles, one band for each
    ''' floor level. It then writes the names of the crossing axis lines along the bottom.
    ''' Coordinates are in the same model units as the floor lines that 軸組図グリッド作図 draws at 500, 3300
    ''' and 6300. The label height depends on GridBairitu, which that routine computes. JikuHyoji
    ''' picks the direction. When it is 1, members run along X on the Y line YTori, and X lines are
    ''' labelled. When it is 2, the roles swap: members run along Y on the X line XTori, and Y lines
    ''' are labelled.
    ''' </summary>
    Private Sub 軸組図梁桁表示(ByVal g As Graphics)

        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim mySolidBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim i, j As Integer
        Dim rect As Rectangle
        Dim strFormat As New StringFormat()
        Dim fontSize As Single = 9
        Dim fontdata As New Font(InsatuFont, fontSize, FontStyle.Regular)
        Dim Points1() As Drawing.Point = {New Point(-3000, -3000), New Point(-1000, -3000), New Point(-2500, -500)}
        Dim myLow(4) As Single
        Dim fileNinsyou As String, dateNinsyou As Date

        ' Starts empty, so an unreadable work file leaves no product name to match.
        fileNinsyou = ""

        ' The licence check is skipped once PTypeChk is not 1. Every failing path below sets it
        ' back to 1, which closes the form.
        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" _
            Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" _
            Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                ' The work file is read only when at least one of the helper executables sits
                ' beside the program. Otherwise the registry path below is used.
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    ' The lines are read in a fixed order: product name, USBID, then a time.
                    ' Assigning the third line to a Date throws if the text is not a valid date.
                    fileNinsyou = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    dateNinsyou = LineInput(fileNO)
                    FileClose(fileNO)

                    ' Each product name is accepted only while its matching helper process is
                    ' running. If none is found, the loop ends and PTypeChk falls back to 1.
                    If fileNinsyou = "一般壁量計算" Then
                        Dim myProcesses() As Process
                        myProcesses = Process.GetProcesses()
                        Dim myProcess As Process
                        For Each myProcess In myProcesses
                            If myProcess.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries. A result below
                                ' 1 in absolute value means the stored time falls on the same date
                                ' as Datechk.
                                If Math.Abs(DateDiff("d", Datechk, dateNinsyou)) < 1 Then
                                    PTypeChk = 2789100
                                    ' Jumps past the fallback assignment so the value just set
                                    ' survives.
                                    GoTo NinsyouEnd1
                                Else
                                    ' Me.Close does not leave this method, so the jump is still
                                    ' needed to skip the fallback.
                                    Me.Close()
                                    GoTo NinsyouEnd1
                                End If
                            End If
                        Next
                        PTypeChk = 1
NinsyouEnd1:
                    ElseIf fileNinsyou = "一般壁量計算Pro" Then
                        Dim myProcesses() As Process
                        myProcesses = Process.GetProcesses()
                        Dim myProcess As Process
                        For Each myProcess In myProcesses
                            If myProcess.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, dateNinsyou)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo NinsyouEnd2
                                Else
                                    Me.Close()
                                    GoTo NinsyouEnd2
                                End If
                            End If
                        Next
                        PTypeChk = 1
NinsyouEnd2:
                    ElseIf fileNinsyou = "性能表示計算" Then
                        Dim myProcesses() As Process
                        myProcesses = Process.GetProcesses()
                        Dim myProcess As Process
                        For Each myProcess In myProcesses
                            If myProcess.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, dateNinsyou)) < 1 Then
                                    PTypeChk = 3780268
                                    GoTo NinsyouEnd3
                                Else
                                    Me.Close()
                                    GoTo NinsyouEnd3
                                End If
                            End If
                        Next
                        PTypeChk = 1
NinsyouEnd3:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else

                ' The empty default makes a missing registry value read as an empty string.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")

                ' Closing only marks the form. Execution continues through the decoding below.
                If PASSWORD1 = "" Then Me.Close()

                Dim rawbyte() As Byte

                ' The stored value is Base64 text. An empty string decodes to no bytes, so
                ' PASSWORD1 stays empty and PasswordCHK20 is skipped.
                rawbyte = Convert.FromBase64String(PASSWORD1)

                PASSWORD1 = System.Text.Encoding.UTF8.GetString(rawbyte)

                Time_PASSWORD1(0) = ""

                ' Only values exactly 4 characters long count, and their 2nd and 3rd characters
                ' are appended. For example, "a12b" contributes "12", and four such values build
                ' up to 8 characters.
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

                Dim audithKey As Microsoft.Win32.RegistryKey
                audithKey = Microsoft.Win32.Registry.CurrentUser
                ' OpenSubKey returns Nothing when the subkey is absent. In that case
                ' Time_PASSWORD1(2) and (3) stay empty.
                audithKey = audithKey.OpenSubKey(abhKbPw)

                Time_PASSWORD1(2) = ""

                If Not (audithKey Is Nothing) Then

                    W = audithKey.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = audithKey.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = audithKey.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = audithKey.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If

                    ' Joins ProNo08, ProNo09 and ProNo10 with hyphens. For example, "5", "3" and
                    ' "7" give "5-3-7".
                    Time_PASSWORD1(2) = audithKey.GetValue("ProNo08")
                    W = audithKey.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = audithKey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                End If

                ' Reset here so the form stays open only if PasswordCHK20 changes PTypeChk.
                PTypeChk = 1

                If PASSWORD1 <> "" Then
                    Call PasswordCHK20()
                End If

                If PTypeChk = 1 Then
                    Me.Close()
                End If

            End If
            ' Catches every earlier branch that left PTypeChk at 1, including the work-file paths.
            If PTypeChk = 1 Then Me.Close()
        End If

        WidthSantei()

        myPen.DashStyle = Drawing2D.DashStyle.Solid
        ' 1000 / 50 gives a pen 20 model units wide.
        myPen.Width = 1000 / 50
        ' LLL records whether any member was drawn for the current level. It decides between the
        ' jump ahead and the fallback rectangle.
        LLL = 0

        If JikuHyoji = 1 Then

            Rem X軸

            For i = 1 To SinCount

                ' Finds the Y axis line whose number equals YTori. SinData(i, 2) is its Y
                ' position.
                If SinData(i, 0) = 2 And SinData(i, 9) = YTori Then         '通り芯判別

                    For j = 1 To LineCount

                        ' A member qualifies when its type is 7, its level is 1, and both end Y
                        ' values lie within SakuzuGosa of the axis line. For example, with the
                        ' axis at 1820 and a tolerance of 10, both ends must be between 1810 and
                        ' 1830.
                        If CadData(j, 0) = 7 _
                        And CadData(j, 8) = 1 _
                        And CadData(j, 2) >= SinData(i, 2) - SakuzuGosa And CadData(j, 2) <= SinData(i, 2) + SakuzuGosa _
                        And CadData(j, 4) >= SinData(i, 2) - SakuzuGosa And CadData(j, 4) <= SinData(i, 2) + SakuzuGosa Then

                            ' The pen is rebuilt for each member so it follows the colour-print
                            ' checkbox.
                            myPen.Dispose()
                            If Checkカラー印刷.Checked = True Then
                                myPen = New Pen(Brushes.Blue)
                            Else
                                myPen = New Pen(Brushes.Black)
                            End If

                            myPen.Width = 1000 / 50
                            ' The rectangle runs 50 past each end of the member. For example, ends
                            ' at 0 and 1820 give X = -50 and width 1920.
                            rect.X = Int(Math.Min(Val(CadData(j, 1)), Val(CadData(j, 3))) - 100 / 2)
                            ' The first-level band covers 400 to 500 and ends on the floor line at
                            ' 500. A second band, 3000 to 3300, ends on the line at 3300.
                            rect.Y = 400
                            rect.Width = Int(Math.Abs(Val(CadData(j, 3)) - Val(CadData(j, 1))) + 100)
                            rect.Height = 100
                            g.DrawRectangle(myPen, rect)
                            rect.X = Int(Math.Min(Val(CadData(j, 1)), Val(CadData(j, 3))) - 100 / 2)
                            rect.Y = 3000
                            rect.Width = Int(Math.Abs(Val(CadData(j, 3)) - Val(CadData(j, 1))) + 100)
                            rect.Height = 300
                            g.DrawRectangle(myPen, rect)
                            LLL = 1

                        End If

                    Next

                    ' After the first matching axis line that yields members, the other axis lines
                    ' and the fallback are skipped. If the line matched but no member qualified,
                    ' the search goes on.
                    If LLL = 1 Then GoTo Start3

                End If

            Next

            ' Runs only when no member was drawn. It draws one rectangle spanning XWidth1(0) to
            ' XWidth1(1), widened by 50 on each side. For example, 0 and 3640 give X = -50 and
            ' width 3740. Equal values draw nothing.
            If XWidth1(0) <> XWidth1(1) Then

                If Checkカラー印刷.Checked = True Then
                    myPen = New Pen(Brushes.Blue)
                Else
                    myPen = New Pen(Brushes.Black)
                End If

                myPen.Width = 1000 / 50
                rect.X = Int(XWidth1(0) - 50)
                rect.Y = 400
                rect.Width = Int(Math.Abs(XWidth1(0) - 50 - (XWidth1(1) + 50)))
                rect.Height = 100
                g.DrawRectangle(myPen, rect)
                rect.X = Int(XWidth1(0) - 50)
                rect.Y = 3000
                rect.Width = Int(Math.Abs(XWidth1(0) - 50 - (XWidth1(1) + 50)))
                rect.Height = 300
                g.DrawRectangle(myPen, rect)

            End If

        ElseIf JikuHyoji = 2 Then

            For i = 1 To SinCount

                ' Mirror of the X case. The axis position is SinData(i, 1), the member X ends are
                ' compared against it, and the rectangle spans the member Y ends.
                If SinData(i, 0) = 1 And SinData(i, 9) = XTori Then

                    For j = 1 To LineCount

                        If CadData(j, 0) = 7 _
                        And CadData(j, 8) = 1 _
                        And CadData(j, 1) >= SinData(i, 1) - SakuzuGosa And CadData(j, 1) <= SinData(i, 1) + SakuzuGosa _
                        And CadData(j, 3) >= SinData(i, 1) - SakuzuGosa And CadData(j, 3) <= SinData(i, 1) + SakuzuGosa Then

                            If Checkカラー印刷.Checked = True Then
                                myPen = New Pen(Brushes.Blue)
                            Else
                                myPen = New Pen(Brushes.Black)
                            End If
                            myPen.Width = 1000 / 50
                            rect.X = Int(Math.Min(Val(CadData(j, 2)), Val(CadData(j, 4))) - 100 / 2)
                            rect.Y = 400
                            rect.Width = Int(Math.Abs(Val(CadData(j, 4)) - Val(CadData(j, 2))) + 100)
                            rect.Height = 100
                            g.DrawRectangle(myPen, rect)
                            rect.X = Int(Math.Min(Val(CadData(j, 2)), Val(CadData(j, 4))) - 100 / 2)
                            rect.Y = 3000
                            rect.Width = Int(Math.Abs(Val(CadData(j, 4)) - Val(CadData(j, 2))) + 100)
                            rect.Height = 300
                            g.DrawRectangle(myPen, rect)
                            LLL = 1

                        End If

                    Next

                    If LLL = 1 Then GoTo Start3

                End If

            Next

            If YWidth1(0) <> YWidth1(1) Then

                If Checkカラー印刷.Checked = True Then
                    myPen = New Pen(Brushes.Blue)
                Else
                    myPen = New Pen(Brushes.Black)
                End If

                myPen.Width = 1000 / 50
                rect.X = Int(YWidth1(0) - 50)
                rect.Y = 400
                rect.Width = Int(Math.Abs(YWidth1(0) - 50 - (YWidth1(1) + 50)))
                rect.Height = 100
                g.DrawRectangle(myPen, rect)
                rect.X = Int(YWidth1(0) - 50)
                rect.Y = 3000
                rect.Width = Int(Math.Abs(YWidth1(0) - 50 - (YWidth1(1) + 50)))
                rect.Height = 300
                g.DrawRectangle(myPen, rect)

            End If

        End If

Start3:

        ' These flags become 1 only when a second-level member comes from CadData. The fallback
        ' rectangles do not set them.
        HariXWidth2 = 0
        HariYWidth2 = 0

        LLL = 0

        ' With Kaidate 0, both the second-level band and the third-level band are skipped.
        If Kaidate = 0 Then GoTo Start1

        If JikuHyoji = 1 Then

            Rem Ｘ桁
            For i = 1 To SinCount

                If SinData(i, 0) = 2 And SinData(i, 9) = YTori Then

                    For j = 1 To LineCount

                        ' Same matching as the first level, but with level value 2. The band sits
                        ' at 6000 to 6300, ending on the 6300 level line.
                        If CadData(j, 0) = 7 _
                        And CadData(j, 8) = 2 _
                        And CadData(j, 2) >= SinData(i, 2) - SakuzuGosa And CadData(j, 2) <= SinData(i, 2) + SakuzuGosa _
                        And CadData(j, 4) >= SinData(i, 2) - SakuzuGosa And CadData(j, 4) <= SinData(i, 2) + SakuzuGosa Then

                            If Checkカラー印刷.Checked = True Then
                                myPen = New Pen(Brushes.Blue)
                            Else
                                myPen = New Pen(Brushes.Black)
                            End If
                            myPen.Width = 1000 / 50
                            HariXWidth2 = 1
                            rect.X = Int(Math.Min(Val(CadData(j, 1)), Val(CadData(j, 3))) - 100 / 2)
                            rect.Y = 6000
                            rect.Width = Int(Math.Abs(Val(CadData(j, 3)) - Val(CadData(j, 1))) + 100)
                            rect.Height = 300
                            g.DrawRectangle(myPen, rect)

                            LLL = 1

                        End If

                    Next

                    ' Skips the remaining axis lines and the XWidth2 fallback.
                    If LLL = 1 Then GoTo Start2

                End If

            Next

            ' Second-level fallback over XWidth2, drawn only when no member matched.
            If XWidth2(0) <> XWidth2(1) Then

                If Checkカラー印刷.Checked = True Then
                    myPen = New Pen(Brushes.Blue)
                Else
                    myPen = New Pen(Brushes.Black)
                End If

                myPen.Width = 1000 / 50
                rect.X = Int(XWidth2(0) - 50)
                rect.Y = 6000
                rect.Width = Int(Math.Abs(XWidth2(0) - 50 - (XWidth2(1) + 50)))
                rect.Height = 300
                g.DrawRectangle(myPen, rect)

            End If

        ElseIf JikuHyoji = 2 Then

            Rem Y桁

            For i = 1 To SinCount

                If SinData(i, 0) = 1 And SinData(i, 9) = XTori Then

                    For j = 1 To LineCount

                        ' Y-direction second-level members, matched on X within SakuzuGosa of
                        ' SinData(i, 1).
                        If CadData(j, 0) = 7 _
                        And CadData(j, 8) = 2 _
                        And CadData(j, 1) >= SinData(i, 1) - SakuzuGosa And CadData(j, 1) <= SinData(i, 1) + SakuzuGosa _
                        And CadData(j, 3) >= SinData(i, 1) - SakuzuGosa And CadData(j, 3) <= SinData(i, 1) + SakuzuGosa Then

                            If Checkカラー印刷.Checked = True Then
                                myPen = New Pen(Brushes.Blue)
                            Else
                                myPen = New Pen(Brushes.Black)
                            End If

                            myPen.Width = 1000 / 50
                            HariYWidth2 = 1
                            rect.X = Int(Math.Min(Val(CadData(j, 2)), Val(CadData(j, 4))) - 100 / 2)
                            rect.Y = 6000
                            rect.Width = Int(Math.Abs(Val(CadData(j, 4)) - Val(CadData(j, 2))) + 100)
                            rect.Height = 300
                            g.DrawRectangle(myPen, rect)

                            LLL = 1

                        End If

                    Next

                    If LLL = 1 Then GoTo Start2

                End If

            Next

            If YWidth2(0) <> YWidth2(1) Then

                If Checkカラー印刷.Checked = True Then
                    myPen = New Pen(Brushes.Blue)
                Else
                    myPen = New Pen(Brushes.Black)
                End If

                myPen.Width = 1000 / 50
                rect.X = Int(YWidth2(0) - 50)
                rect.Y = 6000
                rect.Width = Int(Math.Abs(YWidth2(0) - 50 - (YWidth2(1) + 50)))
                rect.Height = 300
                g.DrawRectangle(myPen, rect)

            End If

        End If

Start2:

        LLL = 0

        ' With Kaidate 1, the third-level section is skipped. That section therefore runs only
        ' when Kaidate is neither 0 nor 1.
        If Kaidate = 1 Then GoTo Start1

        If JikuHyoji = 1 Then

            Rem XH

            For i = 1 To SinCount

                If SinData(i, 0) = 2 And SinData(i, 9) = YTori Then

                    For j = 1 To LineCount

                        ' Third-level members, with level value 3, drawn as a band from 9000 to
                        ' 9300.
                        If CadData(j, 0) = 7 _
                        And CadData(j, 8) = 3 _
                        And CadData(j, 2) >= SinData(i, 2) - SakuzuGosa And CadData(j, 2) <= SinData(i, 2) + SakuzuGosa _
                        And CadData(j, 4) >= SinData(i, 2) - SakuzuGosa And CadData(j, 4) <= SinData(i, 2) + SakuzuGosa Then

                            If Checkカラー印刷.Checked = True Then
                                myPen = New Pen(Brushes.Blue)
                            Else
                                myPen = New Pen(Brushes.Black)
                            End If

                            myPen.Width = 1000 / 50
                            rect.X = Int(Math.Min(Val(CadData(j, 1)), Val(CadData(j, 3))) - 100 / 2)
                            rect.Y = 9000
                            rect.Width = Int(Math.Abs(Val(CadData(j, 3)) - Val(CadData(j, 1))) + 100)
                            rect.Height = 300
                            g.DrawRectangle(myPen, rect)

                            LLL = 1

                        End If

                    Next

                    If LLL = 1 Then GoTo Start1

                End If

            Next

            ' Third-level fallback over XWidth3, drawn only when no member matched.
            If XWidth3(0) <> XWidth3(1) Then

                If Checkカラー印刷.Checked = True Then
                    myPen = New Pen(Brushes.Blue)
                Else
                    myPen = New Pen(Brushes.Black)
                End If
                myPen.Width = 1000 / 50
                rect.X = Int(XWidth3(0) - 50)
                rect.Y = 9000
                rect.Width = Int(Math.Abs(XWidth3(0) - 50 - (XWidth3(1) + 50)))
                rect.Height = 300
                g.DrawRectangle(myPen, rect)

            End If

        ElseIf JikuHyoji = 2 Then

            Rem YH

            For i = 1 To SinCount

                If SinData(i, 0) = 1 And SinData(i, 9) = XTori Then

                    For j = 1 To LineCount

                        ' Y-direction third-level members, matched on X within SakuzuGosa of the
                        ' axis line.
                        If CadData(j, 0) = 7 _
                        And CadData(j, 8) = 3 _
                        And CadData(j, 1) >= SinData(i, 1) - SakuzuGosa And CadData(j, 1) <= SinData(i, 1) + SakuzuGosa _
                        And CadData(j, 3) >= SinData(i, 1) - SakuzuGosa And CadData(j, 3) <= SinData(i, 1) + SakuzuGosa Then

                            If Checkカラー印刷.Checked = True Then
                                myPen = New Pen(Brushes.Blue)
                            Else
                                myPen = New Pen(Brushes.Black)
                            End If
                            myPen.Width = 1000 / 50
                            rect.X = Int(Math.Min(Val(CadData(j, 2)), Val(CadData(j, 4))) - 100 / 2)
                            rect.Y = 9000
                            rect.Width = Int(Math.Abs(Val(CadData(j, 4)) - Val(CadData(j, 2))) + 100)
                            rect.Height = 300
                            g.DrawRectangle(myPen, rect)
                            LLL = 1

                        End If

                    Next

                    If LLL = 1 Then GoTo Start1

                End If

            Next

            ' Third-level fallback over YWidth3 for the Y direction.
            If YWidth3(0) <> YWidth3(1) Then

                If Checkカラー印刷.Checked = True Then
                    myPen = New Pen(Brushes.Blue)
                Else
                    myPen = New Pen(Brushes.Black)
                End If

                myPen.Width = 1000 / 50
                rect.X = Int(YWidth3(0) - 50)
                rect.Y = 9000
                rect.Width = Int(Math.Abs(YWidth3(0) - 50 - (YWidth3(1) + 50)))
                rect.Height = 300
                g.DrawRectangle(myPen, rect)

            End If

        End If

' All level sections end here, so the axis labels are always drawn.
Start1:

        fontdata.Dispose()
        ' The size is in model units, matching the 1000-unit labels of the grid routine. The
        ' proportional face of the chosen print font is used.
        fontSize = 1000
        If InsatuFont = "ＭＳ ゴシック" Then
            fontdata = New Font("ＭＳ Ｐゴシック", fontSize, FontStyle.Regular)
        Else
            fontdata = New Font("ＭＳ Ｐ明朝", fontSize, FontStyle.Regular)
        End If
        ' Flips Y so the text is not drawn mirrored. The flip is undone after the labels.
        g.ScaleTransform(1, -1)

        ' The elevation along a Y line crosses the X lines, so those are the ones labelled.
        ' SinData(i, 1) is their X position.
        If JikuHyoji = 1 Then

            Rem X軸
            For i = 1 To SinCount

                If SinData(i, 0) = 1 Then

                    ' Lines with SinData(i, 7) equal to 9 print green and those equal to 2 print
                    ' red. Any other value keeps the brush left by the previous line, which starts
                    ' as black.
                    If Checkカラー印刷.Checked = True Then
                        If SinData(i, 7) = 9 Then
                            mySolidBrush.Dispose()
                            mySolidBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 125, 0)))
                        End If
                        If SinData(i, 7) = 2 Then
                            mySolidBrush.Dispose()
                            mySolidBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                        End If
                    Else
                        mySolidBrush.Dispose()
                        mySolidBrush = New SolidBrush(Color.Black)
                    End If

                    ' A custom name of "0" prints nothing. Otherwise the name follows the same
                    ' rules as the title in 軸组図グリッド作図: an "X" prefix, the bare number when
                    ' XJikumei is 3, or the text from JikumeiHenko.
                    If maincad.任意軸名ToolStripMenuItem.Checked = True Then
                        If SinData(i, 18) = "0" Then
                            W = ""
                        Else
                            W = SinData(i, 18)
                        End If
                    Else
                        If maincad.デフォルトToolStripMenuItem.Checked = True Then
                            W = "X" & SinData(i, 9)
                        Else
                            If XJikumei = 0 Then
                                W = "X" & SinData(i, 9)
                            Else
                                If XJikumei = 3 Then

                                    W = SinData(i, 9)

                                Else

                                    JikumeiHoko = 1
                                    JikumeiSuji = SinData(i, 9)
                                    JikumeiHenko()
                                    W = JikuNameHen

                                End If
                            End If
                        End If
                    End If

                    Dim calcsize As New SizeF
                    calcsize = g.MeasureString(W, fontdata, 2000, strFormat)

                    Dim Tenx As Single
                    Dim teny As Single

                    ' 100 * 30 / 100 is a fixed 30-unit shift. The label is then centred on that
                    ' point. For example, a line at 1820 with a text width of 600 gives 1850 - 300
                    ' = 1550.
                    Tenx = Int(Val(SinData(i, 1)) + 100 * 30 / 100) - calcsize.Width / 2
                    ' Dividing by GridBairitu keeps the offset at 2 page units whatever the scale.
                    ' For example, 0.0085 gives about 235 model units. In the flipped axes this
                    ' places the text just below the zero line.
                    teny = 2 / GridBairitu
                    g.DrawString(W, fontdata, mySolidBrush, Tenx, teny)

                End If

            Next

        ElseIf JikuHyoji = 2 Then

            Rem Y軸

            For i = 1 To SinCount

                ' Y lines are labelled at their Y position SinData(i, 2), using the same colour
                ' and name rules.
                If SinData(i, 0) = 2 Then

                    If Checkカラー印刷.Checked = True Then
                        If SinData(i, 7) = 9 Then
                            mySolidBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 125, 0)))
                        End If
                        If SinData(i, 7) = 2 Then
                            mySolidBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                        End If
                    Else
                        mySolidBrush = New SolidBrush(Color.Black)
                    End If

                    If maincad.任意軸名ToolStripMenuItem.Checked = True Then
                        If SinData(i, 18) = "0" Then
                            W = ""
                        Else
                            W = SinData(i, 18)
                        End If

                    Else
                        If maincad.デフォルトToolStripMenuItem.Checked = True Then
                            W = "Y" & SinData(i, 9)
                        Else
                            If YJikumei = 0 Then
                                W = "Y" & SinData(i, 9)
                            Else
                                If YJikumei = 3 Then

                                    W = SinData(i, 9)

                                Else

                                    JikumeiHoko = 2
                                    JikumeiSuji = SinData(i, 9)
                                    JikumeiHenko()
                                    W = JikuNameHen

                                End If
                            End If
                        End If
                    End If

                    Dim calcsize As New SizeF
                    calcsize = g.MeasureString(W, fontdata, 2000, strFormat)

                    Dim Tenx As Single
                    Dim teny As Single

                    ' Same 30-unit shift and centring as for the X labels.
                    Tenx = Int(Val(SinData(i, 2)) + 100 * 30 / 100) - calcsize.Width / 2
                    teny = 2 / GridBairitu

                    g.DrawString(W, fontdata, mySolidBrush, Tenx, teny)

                End If

            Next

        End If

        ' Restores the Y-up orientation that was in place before the labels.
        g.ScaleTransform(1, -1)

        fontdata.Dispose()
        mySolidBrush.Dispose()
        myPen.Dispose()

    End Sub

End Class
