Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the floor title, "１階 水平構面図" or "２階 水平構面図", centred at the top of the print page. The
    ''' title is drawn only after a gate has set PTypeChk to an accepted code. That code comes
    ''' either from a work file plus a matching running process, or from stored registry values
    ''' passed to PasswordCHK29 or PasswordCHK39. Any path that leaves PTypeChk outside the accepted
    ''' codes jumps to PP0_exit and draws nothing. The pen and brush are created and disposed here
    ''' but never drawn with.
    ''' </summary>
    Private Sub 性能表示水平構面図１(ByVal g As System.Drawing.Graphics)

        Dim myPen As Pen = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim MySB As System.Drawing.SolidBrush
        MySB = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim ptFontFine As Single
        ptFontFine = 9
        ' This 9-point font is later disposed and replaced by a 12-point one. Creating it here
        ' means PP0_exit always has a font to dispose, even when the gate skips all drawing.
        Dim myFont1 As New System.Drawing.Font(InsatuFont, ptFontFine, FontStyle.Regular)
        Dim PSPr As Process
        Dim MyAns As String

        ' The whole gate runs only when PTypeChk is not already 1. When it is 1 on entry, control
        ' goes straight to drawing the title.
        If PTypeChk <> 1 Then

            ' If any of the three executables exists in the startup folder, the work file route is
            ' taken; otherwise the registry route in the Else branch is used.
            If (Dir(Application.StartupPath & "\Ka5HspCk2.exe", vbNormal) <> "") Or (Dir(Application.StartupPath & "\Ka5HspCk1.exe", vbNormal) <> "") Or (Dir(Application.StartupPath & "\Ka5HspCk3.exe", vbNormal) <> "") Then

                ' The work file must hold at least three lines: a mode name, the value kept in
                ' USBID, and a date. If the file is absent, PTypeChk becomes 1.
                If Dir(TempPath & "ka5work.DAT", vbNormal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    MyAns = LineInput(fileNO)
                    USBID = LineInput(fileNO)

                    Dim PreTime As Date
                    ' Assigning the line to a Date converts it with the current culture, so the
                    ' file must hold a date text that culture can parse.
                    PreTime = LineInput(fileNO)
                    FileClose(fileNO)

                    ' Each mode name pairs with one process name and one code: 一般壁量計算 with
                    ' Ka5HspCk1 and 2789100, 一般壁量計算Pro with Ka5HspCk3 and 2789200, and 性能表示計算 with
                    ' Ka5HspCk2 and 3780268.
                    If MyAns = "一般壁量計算" Then
                        Dim p As Process
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk1" Then

                                ' DateDiff with "d" counts calendar day boundaries crossed, so the
                                ' absolute value is below 1 only when Datechk and PreTime fall on
                                ' the same date. Example: 23:50 on one day and 00:10 on the next
                                ' gives 1, which closes the form.
                                If Math.Abs(DateDiff("d", Datechk, PreTime)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    ' Me.Close does not leave this method. Execution continues to
                                    ' the GoTo and on to the later tests, with PTypeChk unchanged
                                    ' by this branch.
                                    Me.Close()
                                End If
                                ' The GoTo leaves the loop at the first process with the matching
                                ' name, which skips the PTypeChk = 1 after Next. Falling out of
                                ' the loop means no such process was found.
                                GoTo B_LOOP1

                            End If
                        Next
                        PTypeChk = 1
B_LOOP1:
                    ElseIf MyAns = "一般壁量計算Pro" Then
                        Dim p As Process
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, PreTime)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo B_LOOP2
                            End If
                        Next
                        PTypeChk = 1
B_LOOP2:
                    ElseIf MyAns = "性能表示計算" Then
                        Dim p As Process
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, PreTime)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                GoTo B_LOOP3
                            End If
                        Next
                        PTypeChk = 1
B_LOOP3:
                    Else
                        PTypeChk = 1
                    End If

                Else
                    PTypeChk = 1
                End If

            Else
                ' Registry route. An empty setting still reaches FromBase64String and decodes to
                ' an empty string, so PasswordCHK29 is skipped and PTypeChk stays 1. Text that is
                ' not valid Base64 makes FromBase64String throw.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    Me.Close()
                End If

                Dim buf As Byte()
                buf = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(buf)

                ' Builds Time_PASSWORD1(0) from characters 2 and 3 of each of Ktsc01 to Ktsc04,
                ' skipping any value whose length is not exactly 4. Example: "a12b", "c34d",
                ' "e56f" and "g78h" give "12345678".
                Time_PASSWORD1(0) = ""
                W = GetSetting("CyveVan", "Settei", "Ktsc01")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc02")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc03")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc04")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                End If

                ' Time_PASSWORD1(3) is built the same way from ProNo01 to ProNo04 under abhKbPw in
                ' HKEY_CURRENT_USER. When that key is absent, both (3) and (2) stay empty.
                Time_PASSWORD1(3) = ""

                Dim regKey As Microsoft.Win32.RegistryKey
                regKey = Microsoft.Win32.Registry.CurrentUser
                regKey = regKey.OpenSubKey(abhKbPw)

                Time_PASSWORD1(2) = ""
                If regKey Is Nothing Then
                Else
                    W = regKey.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If

                    W = regKey.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If

                    W = regKey.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If

                    W = regKey.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If

                    ' Joins ProNo08, ProNo09 and ProNo10 with hyphens; for example "A", "B" and
                    ' "C" give "A-B-C". A missing value adds nothing between the hyphens, because
                    ' concatenating Nothing with & yields empty text.
                    Time_PASSWORD1(2) = regKey.GetValue("ProNo08")
                    W = regKey.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                    W = regKey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                End If

                ' PTypeChk is reset to 1 before the call, so the form closes unless PasswordCHK29
                ' sets it to some other value.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK29()
                End If
                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If

            ' After the first pass, 3780268 and 1681963370 go straight on to the second pass. The
            ' codes 2789100, 2789200, 1986250000 and 1986350000 continue only if Siyoban5 is
            ' non-empty and PrintkakuninChk9 equals 42. Any other value exits without drawing.
            If (PTypeChk = 3780268) Or (PTypeChk = 1681963370) Then
            Else
                If PTypeChk <> 2789100 And PTypeChk <> 2789200 And PTypeChk <> 1986250000 And PTypeChk <> 1986350000 Then
                    GoTo PP0_exit
                End If

                If Siyoban5 = "" Then
                    GoTo PP0_exit
                End If

                If PrintkakuninChk9 <> 42 Then
                    GoTo PP0_exit
                End If
            End If

            ' Codes that reach here, 3780268 or 1681963370, are checked again by the same two
            ' routes, this time calling PasswordCHK39. Only those same two codes allow drawing
            ' afterwards. Example: the first pass sets 3780268, but the process has ended by now,
            ' so PTypeChk becomes 1 and the title is skipped.
            If (PTypeChk = 3780268) Or (PTypeChk = 1681963370) Then
                If (Dir(Application.StartupPath & "\Ka5HspCk2.exe", vbNormal) <> "") Or (Dir(Application.StartupPath & "\Ka5HspCk1.exe", vbNormal) <> "") Or (Dir(Application.StartupPath & "\Ka5HspCk3.exe", vbNormal) <> "") Then

                    If Dir(TempPath & "ka5work.DAT", vbNormal) <> "" Then
                        fileNO = FreeFile()
                        FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                        MyAns = LineInput(fileNO)
                        USBID = LineInput(fileNO)

                        Dim PreTime As Date
                        PreTime = LineInput(fileNO)
                        FileClose(fileNO)

                        If MyAns = "一般壁量計算" Then
                            Dim p As Process
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk1" Then

                                    If Math.Abs(DateDiff("d", Datechk, PreTime)) < 1 Then
                                        PTypeChk = 2789100
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo C_LOOP1

                                End If
                            Next
                            PTypeChk = 1
C_LOOP1:
                        ElseIf MyAns = "一般壁量計算Pro" Then
                            Dim p As Process
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, PreTime)) < 1 Then
                                        PTypeChk = 2789200
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo C_LOOP2
                                End If
                            Next
                            PTypeChk = 1
C_LOOP2:
                        ElseIf MyAns = "性能表示計算" Then
                            Dim p As Process
                            For Each p In System.Diagnostics.Process.GetProcesses()
                                If p.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, PreTime)) < 1 Then
                                        PTypeChk = 3780268
                                    Else
                                        Me.Close()
                                    End If
                                    GoTo C_LOOP3
                                End If
                            Next
                            PTypeChk = 1
C_LOOP3:
                        Else
                            PTypeChk = 1
                        End If

                    Else
                        PTypeChk = 1
                    End If

                Else
                    PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                    If PASSWORD1 = "" Then
                        Me.Close()
                    End If

                    Dim buf As Byte()
                    buf = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(buf)

                    Time_PASSWORD1(0) = ""
                    W = GetSetting("CyveVan", "Settei", "Ktsc01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    End If
                    W = GetSetting("CyveVan", "Settei", "Ktsc04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                    End If

                    Time_PASSWORD1(3) = ""
                    Dim regKey As Microsoft.Win32.RegistryKey
                    regKey = Microsoft.Win32.Registry.CurrentUser
                    regKey = regKey.OpenSubKey(abhKbPw)

                    Time_PASSWORD1(2) = ""
                    If regKey Is Nothing Then
                    Else
                        W = regKey.GetValue("ProNo01")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Mid(W, 2, 2)
                        End If

                        W = regKey.GetValue("ProNo02")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If

                        W = regKey.GetValue("ProNo03")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If

                        W = regKey.GetValue("ProNo04")
                        If Len(W) = 4 Then
                            Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                        End If

                        Time_PASSWORD1(2) = regKey.GetValue("ProNo08")
                        W = regKey.GetValue("ProNo09")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                        W = regKey.GetValue("ProNo10")
                        Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    End If

                    ' Unlike the first pass, a result of 1 does not close the form here. The test
                    ' below simply sends it to PP0_exit.
                    PTypeChk = 1

                    If PASSWORD1 <> "" Then
                        Call PasswordCHK39()
                    End If
                End If

                If (PTypeChk = 3780268) Or (PTypeChk = 1681963370) Then
                Else
                    GoTo PP0_exit
                End If
            End If

        End If

        ' The title uses 12 points. The old font is disposed first so that only one font object is
        ' held at a time.
        ptFontFine = 12
        myFont1.Dispose()
        myFont1 = New System.Drawing.Font(InsatuFont, ptFontFine, FontStyle.Regular)

        ' When MMkai is neither 1 nor 2, W keeps whatever text it held before, and that text is
        ' drawn.
        If MMkai = 1 Then
            W = "１階 水平構面図"
        End If

        If MMkai = 2 Then
            W = "２階 水平構面図"
        End If

        Dim sz As SizeF
        Dim DrawString_X As Single
        Dim DrawString_Y As Single

        ' The 1000-unit layout width limits wrapping during measurement, so a normal title is
        ' measured as a single line.
        sz = g.MeasureString(W, myFont1, 1000, New StringFormat())
        ' Centres the title within a 170-unit band starting at PLeft. Math.Round rounds halves to
        ' even: a width of 61 gives 54.5, which rounds to 54, so the title starts at PLeft + 54.
        DrawString_X = PLeft + Math.Round((170 - sz.Width) / 2, 0)
        ' In small print mode, the second-floor title is drawn 125 units below PTop, presumably to
        ' share a page with the first floor. Otherwise the title sits 2 units below PTop.
        If (SmollPrint = 1) And (MMkai = 2) Then
            DrawString_Y = PTop + 125
        Else
            DrawString_Y = PTop + 2
        End If

        g.DrawString(W, myFont1, Brushes.Black, DrawString_X, DrawString_Y)

' Every path, including each skip from the gate, reaches this point and disposes the font, brush
' and pen.
PP0_exit:
        myFont1.Dispose()
        MySB.Dispose()
        myPen.Dispose()
    End Sub

End Class
