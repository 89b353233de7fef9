' Draws one printed section onto the Graphics it is given. The section has a 120-unit table of
' beam positions and the joint ratio each needs, then a 170-unit table of joint types with ratio,
' code, position and specification, then a block of note lines, all scaled by Pbairitu. Before
' drawing, it sets the shared PTypeChk from one of two sources and exits early unless that value
' is accepted. The first source is a work file read alongside a matching running helper process
' and a same-day date check. The second is a Base64 setting decoded and passed to a password
' routine. Layout advances the shared InjiTop cursor row by row, moves PLeft for the second and
' third blocks, and restores PLeft at the end. After drawing, a last check either returns or
' closes the form, and any runtime error goes to a handler that prints a large "Print Error"
' instead.
Imports Microsoft.Win32
Imports System.Text
Partial Public Class insatu
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Uses the shared PLeft and InjiTop as the drawing origin and leaves PLeft as it found it.
    ''' InjiTop is left at the last note line, which is sy + 10.5 × Pbairitu.
    ''' </summary>
    Private Sub 性能表示床小屋梁継手仕口チェック(ByVal g As Graphics)

        Dim MySiyo As String
        Dim check5 As Date
        Dim sx As Single
        Dim sy As Single
        Dim myFont As Font
        Dim myMoji As Single
        Dim myBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myPen As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim CM As Single
        CM = 9
        Dim mojix As Single
        Dim mojiy As Single
        Dim myTeisei As New StringFormat
        ' The font starts at a fixed 9 points and is replaced once the Pbairitu scale is applied
        ' further down. It is created before On Error is set, so the error handler always has a
        ' font to dispose.
        myFont = New Font(InsatuFont, CM, FontStyle.Regular)

        ' From here on, any runtime error, including a bad date line or bad Base64, jumps to
        ' Print_Error5 and nothing else of the section is drawn.
        On Error GoTo Print_Error5

        ' The first gate runs only when PTypeChk is not already 1. With PTypeChk = 1 the method
        ' goes straight to the second gate and then to drawing.
        If PTypeChk <> 1 Then
            ' If any of the three helper executables sits next to the application, the work-file
            ' route is taken. Otherwise the stored-setting route below is taken.
            If Dir(Application.StartupPath & "\" & "Ka5HspCk2.exe") <> "" Or
        Dir(Application.StartupPath & "\" & "Ka5HspCk1.exe") <> "" Or
        Dir(Application.StartupPath & "\" & "Ka5HspCk3.exe") <> "" Then
                ' With no work file, PTypeChk becomes 1, and the check after this block then exits
                ' without drawing.
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    ' The three lines are read in this order: a mode name, a value kept in the
                    ' shared USBID, and a date. Assigning the third line to a Date converts it, so
                    ' text that is not a date raises an error.
                    MySiyo = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    check5 = LineInput(fileNO)
                    FileClose(fileNO)

                    ' Each mode name is paired with one helper process name and one result value.
                    ' If no process of that name is running, the loop ends and PTypeChk falls to
                    ' 1.
                    If MySiyo = "一般壁量計算" Then
                        For Each p1 As Process In System.Diagnostics.Process.GetProcesses
                            If p1.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff("d") counts calendar-day boundaries, so only a file
                                ' date on the same day as Datechk gives 0 and passes. For example,
                                ' 23:50 against 00:10 the next day gives 1, and the form is
                                ' closed.
                                If Math.Abs(DateDiff("d", Datechk, check5)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    ' Me.Close does not leave this method. Execution carries on to
                                    ' the GoTo with PTypeChk unchanged.
                                    Me.Close()
                                End If
                                ' The jump skips the fallback assignment below, so a value set
                                ' inside the loop is not overwritten by 1.
                                GoTo ChkEnd1
                            End If
                        Next
                        PTypeChk = 1
ChkEnd1:
                    ElseIf MySiyo = "一般壁量計算Pro" Then
                        For Each p1 As Process In System.Diagnostics.Process.GetProcesses
                            If p1.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, check5)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo ChkEnd2
                            End If
                        Next
                        PTypeChk = 1
ChkEnd2:
                    ElseIf MySiyo = "性能表示計算" Then
                        For Each p1 As Process In System.Diagnostics.Process.GetProcesses
                            If p1.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, check5)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                GoTo ChkEnd3
                            End If
                        Next
                        PTypeChk = 1
ChkEnd3:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' The stored-setting route reads a value named by the shared RG*REED keys and
                ' decodes it from Base64 as UTF-8 text.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                ' Closing does not stop execution here either. An empty string decodes to an empty
                ' result and the steps below still run.
                If PASSWORD1 = "" Then Me.Close()
                Dim Buffb() As Byte = Convert.FromBase64String(PASSWORD1)
                Dim Data53 As String = Encoding.UTF8.GetString(Buffb)
                PASSWORD1 = Data53
                ' Time_PASSWORD1(0) is built from the middle two characters of each of the four
                ' Ktsc settings. A setting whose length is not exactly 4 adds nothing; for example
                ' "x12y" adds "12".
                Time_PASSWORD1(0) = ""
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                Time_PASSWORD1(3) = ""
                Dim regKey As Microsoft.Win32.RegistryKey
                regKey = Registry.CurrentUser
                ' If the subkey named by abhKbPw is missing, regKey is Nothing and
                ' Time_PASSWORD1(2) and (3) both stay empty.
                regKey = regKey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If regKey Is Nothing Then
                Else
                    ' The same two-character extraction is applied to ProNo01 to ProNo04 to build
                    ' Time_PASSWORD1(3).
                    W = regKey.GetValue("ProNo01")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                    W = regKey.GetValue("ProNo02")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = regKey.GetValue("ProNo03")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = regKey.GetValue("ProNo04")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens. A missing
                    ' value concatenates as an empty string, giving for example "A--C".
                    Time_PASSWORD1(2) = regKey.GetValue("ProNo08")
                    W = regKey.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = regKey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' PTypeChk is reset to 1 before the call. The form is closed afterwards unless
                ' PasswordCHK28 has changed PTypeChk.
                PTypeChk = 1
                If PASSWORD1 <> "" Then Call PasswordCHK28()
                If PTypeChk = 1 Then Me.Close()
            End If

            ' Only the listed PTypeChk values go on. The second group also needs a non-empty
            ' Siyoban5 and PrintkakuninChk9 equal to 42. Every other value leaves without drawing.
            If (PTypeChk = 3780268 Or PTypeChk = 1681963370) Then

            ElseIf ((PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And Siyoban5 <> "") And PrintkakuninChk9 = 42 Then

            Else
                Exit Sub
            End If

        End If

        ' For the first two accepted values the whole check is repeated. On the setting route it
        ' calls PasswordCHK38 and does not close the form, and only those same two values may pass
        ' at the end of this block.
        If (PTypeChk = 3780268 Or PTypeChk = 1681963370) Then
            If Dir(Application.StartupPath & "\" & "Ka5HspCk2.exe") <> "" Or
                Dir(Application.StartupPath & "\" & "Ka5HspCk1.exe") <> "" Or
                Dir(Application.StartupPath & "\" & "Ka5HspCk3.exe") <> "" Then
                ' Here a work-file result of 2789100 or 2789200 fails the test after this block.
                ' So on this route only the third mode name, with its process running, can lead to
                ' drawing.
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    MySiyo = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    check5 = LineInput(fileNO)
                    FileClose(fileNO)

                    If MySiyo = "一般壁量計算" Then
                        For Each p1 As Process In System.Diagnostics.Process.GetProcesses
                            If p1.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, check5)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                GoTo ChkEnd4
                            End If
                        Next
                        PTypeChk = 1
ChkEnd4:
                    ElseIf MySiyo = "一般壁量計算Pro" Then
                        For Each p1 As Process In System.Diagnostics.Process.GetProcesses
                            If p1.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, check5)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo ChkEnd5
                            End If
                        Next
                        PTypeChk = 1
ChkEnd5:
                    ElseIf MySiyo = "性能表示計算" Then
                        For Each p1 As Process In System.Diagnostics.Process.GetProcesses
                            If p1.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, check5)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                GoTo ChkEnd6
                            End If
                        Next
                        PTypeChk = 1
ChkEnd6:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then Me.Close()
                Dim Buffb() As Byte = Convert.FromBase64String(PASSWORD1)
                Dim Data53 As String = Encoding.UTF8.GetString(Buffb)
                PASSWORD1 = Data53
                Time_PASSWORD1(0) = ""
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                Time_PASSWORD1(3) = ""
                Dim regKey As Microsoft.Win32.RegistryKey
                regKey = Registry.CurrentUser
                regKey = regKey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If regKey Is Nothing Then
                Else
                    W = regKey.GetValue("ProNo01")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                    W = regKey.GetValue("ProNo02")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = regKey.GetValue("ProNo03")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = regKey.GetValue("ProNo04")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    Time_PASSWORD1(2) = regKey.GetValue("ProNo08")
                    W = regKey.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = regKey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                PTypeChk = 1
                If (PASSWORD1 <> "") Then Call PasswordCHK38()
            End If

            ' Any value other than these two exits before anything is drawn.
            If (PTypeChk = 3780268 Or PTypeChk = 1681963370) Then
            Else
                Exit Sub
            End If

        End If

        PLeft = PLeft
        ' The block starts 5 units below the incoming cursor. sx and sy record the start so that
        ' the second and third blocks share the same top and PLeft can be restored.
        InjiTop = InjiTop + 5 * Pbairitu
        sy = InjiTop
        sx = PLeft

        myPen.Width = 0.1
        ' The font size scales with Pbairitu; for example, Pbairitu = 2 gives 18.
        myMoji = 9 * Pbairitu
        myFont.Dispose()
        myFont = New Font(InsatuFont, myMoji, FontStyle.Regular)
        'データ項目

        '床梁・小屋梁の継手・仕口のチェック方法
        W = "床梁・小屋梁の継手・仕口のチェック方法"

        Dim objTextSize As SizeF
        ' Centered text subtracts half the measured size from the target point. The title's centre
        ' at 60 units is the middle of the 120-unit first table.
        objTextSize = g.MeasureString(W, myFont, 6000, myTeisei)
        mojix = PLeft + 60 * Pbairitu - objTextSize.Width / 2
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)

        InjiTop = InjiTop + 2.5 * Pbairitu

        ' InjiWW1 keeps the top rule's y so the vertical rules can be drawn after all rows are
        ' known.
        InjiWW1 = InjiTop

        '横罫線
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 120 * Pbairitu, InjiTop)

        ' Each row takes two half steps: 2.5 units down to the text centre, then 2.5 more to its
        ' lower rule. A row is 5 units tall, and a second text line inside a row adds 3.5.
        InjiTop = InjiTop + 2.5 * Pbairitu
        W = "部　　　位"
        objTextSize = g.MeasureString(W, myFont, 6000, myTeisei)
        ' Centres at 30 and 90 are the middles of the 0–60 and 60–120 columns bounded by the
        ' vertical rules drawn later.
        mojix = PLeft + 30 * Pbairitu - objTextSize.Width / 2
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)

        W = "必要接合部倍率"
        objTextSize = g.MeasureString(W, myFont, 6000, myTeisei)
        mojix = PLeft + 90 * Pbairitu - objTextSize.Width / 2
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)

        InjiTop = InjiTop + 2.5 * Pbairitu
        '横罫線
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 120 * Pbairitu, InjiTop)

        InjiTop = InjiTop + 2.5 * Pbairitu
        ' "*" is measured once to get a line height. That height centres every left-aligned line
        ' that follows until the second table measures again, even though W is overwritten.
        W = "*"
        objTextSize = g.MeasureString(W, myFont, 2000, myTeisei)
        W = "①下屋の付け根の接合部"
        mojix = PLeft + 2 * Pbairitu
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)

        InjiTop = InjiTop + 2.5 * Pbairitu
        '横罫線
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 60 * Pbairitu, InjiTop)

        InjiTop = InjiTop + 2.5 * Pbairitu
        W = "②建物の最外周の耐力壁線から1.5ｍを"
        mojix = PLeft + 2 * Pbairitu
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)

        ' The formula text is left-aligned 2 units inside the 60-unit column rule.
        W = "必要接合部倍率＝存在床倍率×"
        mojix = PLeft + 62 * Pbairitu
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)

        InjiTop = InjiTop + 3.5 * Pbairitu
        W = "　超える位置にある入り隅部の接合部"
        mojix = PLeft + 2 * Pbairitu
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)
        W = "　　　　　耐力壁線間距離 × 0.185"
        mojix = PLeft + 62 * Pbairitu
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)
        W = "（0.7 以下の時は、0.7 とする）"
        mojix = PLeft + 62 * Pbairitu
        ' This third formula line sits 4 units lower without moving InjiTop, so it falls into the
        ' next row's space inside the shared right cell.
        mojiy = InjiTop + 4 * Pbairitu - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)

        InjiTop = InjiTop + 2.5 * Pbairitu
        '横罫線
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 60 * Pbairitu, InjiTop)

        InjiTop = InjiTop + 2.5 * Pbairitu
        W = "③耐力壁線間距離が４ｍを超える床・"
        mojix = PLeft + 2 * Pbairitu
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)

        InjiTop = InjiTop + 3.5 * Pbairitu
        W = "　屋根面の中間の接合部"
        mojix = PLeft + 2 * Pbairitu
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)

        InjiTop = InjiTop + 2.5 * Pbairitu
        '横罫線
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 120 * Pbairitu, InjiTop)

        InjiTop = InjiTop + 2.5 * Pbairitu
        W = "④その他の接合部"
        mojix = PLeft + 2 * Pbairitu
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)
        W = "0.7"
        mojix = PLeft + 90 * Pbairitu
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)

        InjiTop = InjiTop + 2.5 * Pbairitu
        '横罫線
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 120 * Pbairitu, InjiTop)

        'Ｙ軸罫線
        g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(myPen, PLeft + 60 * Pbairitu, InjiWW1, PLeft + 60 * Pbairitu, InjiTop)
        g.DrawLine(myPen, PLeft + 120 * Pbairitu, InjiWW1, PLeft + 120 * Pbairitu, InjiTop)

        ' The second table starts 130 units right of the entry PLeft, at the same top sy, and is
        ' 170 units wide, ending at 300.
        PLeft = sx + 130 * Pbairitu
        InjiTop = sy
        W = "継手・仕口の種類"
        objTextSize = g.MeasureString(W, myFont, 6000, myTeisei)
        mojix = PLeft + 85 * Pbairitu - objTextSize.Width / 2
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)

        InjiTop = InjiTop + 2.5 * Pbairitu
        ' InjiWW1 is reused for this table's top, since the first table's rules are already drawn.
        InjiWW1 = InjiTop
        '横罫線
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 170 * Pbairitu, InjiTop)

        InjiTop = InjiTop + 2.5 * Pbairitu
        W = "接合部倍率"
        objTextSize = g.MeasureString(W, myFont, 6000, myTeisei)
        ' Centres at 10, 27 and 44 are the middles of the 0–20, 20–34 and 34–54 columns set by the
        ' vertical rules below.
        mojix = PLeft + 10 * Pbairitu - objTextSize.Width / 2
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)

        W = "符号"
        objTextSize = g.MeasureString(W, myFont, 6000, myTeisei)
        mojix = PLeft + 27 * Pbairitu - objTextSize.Width / 2
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)

        W = "部位"
        objTextSize = g.MeasureString(W, myFont, 6000, myTeisei)
        mojix = PLeft + 44 * Pbairitu - objTextSize.Width / 2
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)

        W = "仕　　様"
        objTextSize = g.MeasureString(W, myFont, 6000, myTeisei)
        mojix = PLeft + 102 * Pbairitu - objTextSize.Width / 2
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)

        InjiTop = InjiTop + 2.5 * Pbairitu
        '横罫線
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 170 * Pbairitu, InjiTop)

        InjiTop = InjiTop + 2.5 * Pbairitu
        W = "0.7 以下"
        objTextSize = g.MeasureString(W, myFont, 6000, myTeisei)
        mojix = PLeft + 10 * Pbairitu - objTextSize.Width / 2
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)
        W = "---"
        objTextSize = g.MeasureString(W, myFont, 6000, myTeisei)
        mojix = PLeft + 27 * Pbairitu - objTextSize.Width / 2
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)
        W = "床屋根用"
        objTextSize = g.MeasureString(W, myFont, 6000, myTeisei)
        mojix = PLeft + 44 * Pbairitu - objTextSize.Width / 2
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)
        ' Measuring "*" again resets the line height used for the left-aligned specification text.
        ' That text starts at 57, 3 units inside the rule at 54.
        W = "*"
        objTextSize = g.MeasureString(W, myFont, 6000, myTeisei)
        W = "長ほぞ差し込み栓打ちとしたもの又はこれと同等の接合方法としたもの"
        mojix = PLeft + 57 * Pbairitu
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)

        InjiTop = InjiTop + 2.5 * Pbairitu
        '横罫線
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 170 * Pbairitu, InjiTop)

        InjiTop = InjiTop + 2.5 * Pbairitu
        W = "1.9 以下"
        objTextSize = g.MeasureString(W, myFont, 6000, myTeisei)
        mojix = PLeft + 10 * Pbairitu - objTextSize.Width / 2
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)
        W = "(る)"
        objTextSize = g.MeasureString(W, myFont, 6000, myTeisei)
        mojix = PLeft + 27 * Pbairitu - objTextSize.Width / 2
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)
        W = "床屋根用"
        objTextSize = g.MeasureString(W, myFont, 6000, myTeisei)
        mojix = PLeft + 44 * Pbairitu - objTextSize.Width / 2
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)
        W = "*"
        objTextSize = g.MeasureString(W, myFont, 6000, myTeisei)
        W = "腰掛け蟻若しくは大入れ蟻掛け＋羽子板ボルト若しくは短冊金物"
        mojix = PLeft + 57 * Pbairitu
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)

        ' Two-line specification rows step 3.5 to the second line, so the row's lower rule ends up
        ' 8.5 units below the row's first text centre.
        InjiTop = InjiTop + 3.5 * Pbairitu
        W = "又はこれらと同等の接合方法としたもの"
        mojix = PLeft + 57 * Pbairitu
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)

        InjiTop = InjiTop + 2.5 * Pbairitu
        '横罫線
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 170 * Pbairitu, InjiTop)

        InjiTop = InjiTop + 2.5 * Pbairitu
        W = "3.0 以下"
        objTextSize = g.MeasureString(W, myFont, 6000, myTeisei)
        mojix = PLeft + 10 * Pbairitu - objTextSize.Width / 2
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)
        W = "(を)"
        objTextSize = g.MeasureString(W, myFont, 6000, myTeisei)
        mojix = PLeft + 27 * Pbairitu - objTextSize.Width / 2
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)
        W = "床屋根用"
        objTextSize = g.MeasureString(W, myFont, 6000, myTeisei)
        mojix = PLeft + 44 * Pbairitu - objTextSize.Width / 2
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)
        W = "*"
        objTextSize = g.MeasureString(W, myFont, 6000, myTeisei)
        W = "腰掛け蟻若しくは大入れ蟻掛け＋羽子板ボルト若しくは短冊金物×２"
        mojix = PLeft + 57 * Pbairitu
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)

        InjiTop = InjiTop + 3.5 * Pbairitu
        W = "又はこれらと同等の接合方法としたもの"
        mojix = PLeft + 57 * Pbairitu
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)

        InjiTop = InjiTop + 2.5 * Pbairitu
        '横罫線
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 170 * Pbairitu, InjiTop)

        'Ｙ軸罫線
        g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
        ' The inner vertical rules at 20, 34 and 54 separate the ratio, code and position columns
        ' from the specification column.
        g.DrawLine(myPen, PLeft + 20 * Pbairitu, InjiWW1, PLeft + 20 * Pbairitu, InjiTop)
        g.DrawLine(myPen, PLeft + 34 * Pbairitu, InjiWW1, PLeft + 34 * Pbairitu, InjiTop)
        g.DrawLine(myPen, PLeft + 54 * Pbairitu, InjiWW1, PLeft + 54 * Pbairitu, InjiTop)
        g.DrawLine(myPen, PLeft + 170 * Pbairitu, InjiWW1, PLeft + 170 * Pbairitu, InjiTop)

        ' The note block starts at 317, 17 units past the second table's right edge at 300. It has
        ' no rules and uses a 3.5-unit line step from sy.
        PLeft = sx + 317 * Pbairitu
        InjiTop = sy

        W = "*"
        objTextSize = g.MeasureString(W, myFont, 6000, myTeisei)
        W = "※(27)継手仕口の種類で表示する符号は、"
        mojix = PLeft
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)

        InjiTop = InjiTop + 3.5 * Pbairitu
        W = "　床梁小屋梁の継手仕口のチェック方法の"
        mojix = PLeft
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)
        InjiTop = InjiTop + 3.5 * Pbairitu
        W = "　①～③の部位に該当する場合を示す。"
        mojix = PLeft
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)
        InjiTop = InjiTop + 3.5 * Pbairitu
        W = "　その他の部位は、④とする。"
        mojix = PLeft
        mojiy = InjiTop - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Black, mojix, mojiy)


        ' PLeft goes back to its entry value, but InjiTop is not reset to the bottom of the
        ' tallest table.
        PLeft = sx
        ' The drawing objects are released before the final check, because nothing more is drawn
        ' on the normal path.
        myFont.Dispose()
        myPen.Dispose()
        myBrush.Dispose()

        ' The final check looks for a helper executable in the order Ck2, Ck3, Ck1. Only the first
        ' one found is considered, and the method returns only if its process is running.
        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath & "\" & "Ka5HspCk2.exe") <> "" Then
                For Each p1 As Process In System.Diagnostics.Process.GetProcesses
                    If p1.ProcessName = "Ka5HspCk2" Then
                        Exit Sub
                    End If
                Next
            ElseIf Dir(Application.StartupPath & "\" & "Ka5HspCk3.exe") <> "" Then
                For Each p1 As Process In System.Diagnostics.Process.GetProcesses
                    If p1.ProcessName = "Ka5HspCk3" Then
                        Exit Sub
                    End If
                Next
            ElseIf Dir(Application.StartupPath & "\" & "Ka5HspCk1.exe") <> "" Then
                For Each p1 As Process In System.Diagnostics.Process.GetProcesses
                    If p1.ProcessName = "Ka5HspCk1" Then
                        Exit Sub
                    End If
                Next
            Else
                ' With no helper executable, the decoded setting is accepted when its first 5
                ' characters match one of two values and its last 3 match one of three values.
                ' Otherwise the form is closed after drawing.
                W = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If W <> "" Then
                    ' Malformed Base64 throws here and goes to the error handler, which then draws
                    ' "Print Error" over a page that is already drawn.
                    Dim Buffc() As Byte = Convert.FromBase64String(W)
                    W = Encoding.UTF8.GetString(Buffc)
                    If (Strings.Left(W, 5) = abcKbPw Or Strings.Left(W, 5) = RbcKbPw) AndAlso (Strings.Right(W, 3) = abdKbPw Or Strings.Right(W, 3) = RbdKbPw Or Strings.Right(W, 3) = abeKbPw) Then
                        Exit Sub
                    End If
                End If
            End If
            Me.Close()
        End If

        Exit Sub
Print_Error5:
        ' The handler uses a fixed 72-point bold font in silver. It centres the text on x 105 and
        ' y PTop + 140, which are not scaled by Pbairitu, unlike the body.
        CM = 72
        myFont.Dispose()
        myFont = New Font("ＭＳ ゴシック", CM, FontStyle.Bold)
        W = "Print Error"
        objTextSize = g.MeasureString(W, myFont, 5000, myTeisei)
        mojix = 105 - objTextSize.Width / 2
        mojiy = PTop + 140 - objTextSize.Height / 2
        g.DrawString(W, myFont, Brushes.Silver, mojix, mojiy)
        ' The handler disposes the pen and brush itself because it skips the normal clean-up
        ' steps.
        myFont.Dispose()
        myPen.Dispose()
        myBrush.Dispose()

    End Sub

End Class
