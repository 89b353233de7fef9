Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the joint specification sheet onto the Graphics passed in. A licence check runs first
    ''' and may close the form. Then it draws a title, a table that maps each N-value range to a
    ''' symbol, a required strength and a hardware description, and a boxed block of notes on how N
    ''' is found. A second licence check at the end decides whether the form is closed after
    ''' drawing. Layout is done by hand: InjiTop moves down the page and each row is placed at an
    ''' offset from PLeft and PTop.
    ''' </summary>
    Private Sub 告示表三(ByVal g As Graphics)

        Dim bigFont2() As Single

        Dim dateW As Date

        Dim Buhinfont As Font
        Dim buhinSize As Single
        Dim buhinBRUSH As SolidBrush

        Dim LDX As Process

        Dim STR1 As String

        ' Black pen that draws every rule line in the sheet. Its width is set to LINE_WIDTH1 only
        ' after the margins are worked out.
        Dim PEN1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Const LINE_WIDTH1 As Single = 0.1

        buhinBRUSH = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        buhinSize = 600
        ' This first font is only a placeholder. It is disposed and replaced before any text is
        ' drawn, and the same happens at each size change, so only one Font is alive at a time.
        Buhinfont = New Font(InsatuFont, buhinSize, FontStyle.Regular)

        Dim Ret1 As SizeF
        Dim SF As New StringFormat
        Dim W1 As Single, W2 As Single
        ReDim bigFont2(4)


        ' The licence check runs only when PTypeChk is not 1 on entry. If it is already 1, the
        ' sheet is drawn with no check here and no check at the end either.
        If PTypeChk <> 1 Then

            ' Dir returns an empty string when a file is missing, so each Not(... = "") is true
            ' when that helper executable sits next to the application. If any one of the three is
            ' present, the helper path is used; if none is, the registry path in the Else branch
            ' is used.
            If Not (Dir(Application.StartupPath & "\Ka5HspCk2.exe") = "") Or Not (Dir(Application.StartupPath & "\Ka5HspCk1.exe") = "") Or Not (Dir(Application.StartupPath & "\Ka5HspCk3.exe") = "") Then
                ' With no work file, PTypeChk becomes 1 and the PASSWORD1 label closes the form.
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input, OpenAccess.Default)

                    ' The work file is read as three lines in order: a product label, the value
                    ' stored in USBID, and a date. A file with fewer lines makes LineInput raise
                    ' an error.
                    STR1 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ' The string is converted to Date implicitly, so a third line that is not a
                    ' valid date raises a cast error here.
                    dateW = LineInput(fileNO)

                    FileClose(fileNO)

                    ' Each known label is paired with one helper process name. A matching process
                    ' must be running, and its file date must fall on the same day as Datechk.
                    If STR1 = "一般壁量計算" Then
                        For Each LDX In Process.GetProcesses
                            If LDX.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff in days must be 0. A difference of 1 or more in either
                                ' direction closes the form instead.
                                If Math.Abs(DateDiff("d", Datechk, dateW)) < 1 Then
                                    PTypeChk = 2789100
                                    ' GoTo leaves the For Each early. The first matching process
                                    ' decides the result and the rest of the list is not scanned.
                                    GoTo PASSWORD1
                                Else
                                    ' Close does not leave this method. Control goes on to the
                                    ' PASSWORD1 label and then into the drawing code below.
                                    Me.Close()
                                    GoTo PASSWORD1
                                End If
                            End If
                        Next LDX
                        ' Reached only when no process with the matching name was found, so the
                        ' PASSWORD1 label closes the form.
                        PTypeChk = 1
                    ElseIf STR1 = "一般壁量計算Pro" Then
                        For Each LDX In Process.GetProcesses
                            If LDX.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, dateW)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo PASSWORD1
                                Else
                                    Me.Close()
                                    GoTo PASSWORD1
                                End If
                            End If
                        Next LDX
                        PTypeChk = 1

                    ElseIf STR1 = "性能表示計算" Then

                        For Each LDX In Process.GetProcesses
                            If LDX.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, dateW)) < 1 Then
                                    PTypeChk = 3780268
                                    GoTo PASSWORD1
                                Else
                                    Me.Close()
                                    GoTo PASSWORD1
                                End If
                            End If
                        Next LDX

                        PTypeChk = 1
                    Else
                        PTypeChk = 1
                    End If
                Else
                    ' Any label other than the three handled above also ends with PTypeChk = 1.
                    PTypeChk = 1
                End If
            Else

                ' The registry path: a stored setting is read under the names held in RG1REED,
                ' RG2REED and RG3REED. An empty result closes the form, but execution still
                ' carries on to the decoding below.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim orgdata() As Byte
                ' The stored value is Base64 text. It is decoded into bytes and then read as UTF-8
                ' text before being passed to PasswordCHK33.
                orgdata = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(orgdata)


                ' Time_PASSWORD1(0) is built from up to four settings, Ktsc01 to Ktsc04. Only a
                ' value exactly 4 characters long adds its middle two characters, so "A12B" adds
                ' "12". A full set gives an 8-character string, and a missing or wrong-length
                ' setting is skipped.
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


                ' Time_PASSWORD1(3) and (2) are cleared first, so a missing registry key leaves
                ' both empty instead of holding older values.
                Time_PASSWORD1(3) = ""
                Dim reg As Microsoft.Win32.RegistryKey
                reg = Microsoft.Win32.Registry.CurrentUser
                ' OpenSubKey returns Nothing when the key under HKEY_CURRENT_USER is absent. The
                ' Nothing check below guards every GetValue call.
                reg = reg.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If reg Is Nothing Then

                Else
                    ' Same rule as the Ktsc settings: ProNo01 to ProNo04 each add their middle two
                    ' characters only when they are exactly 4 characters long.
                    W = reg.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = reg.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = reg.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = reg.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If

                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens. A missing
                    ' value leaves an empty part, for example "X--Z".
                    Time_PASSWORD1(2) = reg.GetValue("ProNo08")
                    W = reg.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                    W = reg.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                End If
                ' PTypeChk is reset to 1 before PasswordCHK33 runs. The form stays open only if
                ' PTypeChk is no longer 1 when that call returns.
                PTypeChk = 1
                If PASSWORD1 <> "" Then

                    ' PasswordCHK33 is skipped when the decoded text is empty, so PTypeChk stays 1
                    ' and the form closes.
                    PasswordCHK33()

                End If


                If PTypeChk = 1 Then
                    Me.Close()
                End If


            End If

' Every branch of the helper path jumps here. PASSWORD1 is used both as this label and as the
' variable above.
PASSWORD1:
            ' A final guard for every path through the check. Closing the form does not stop the
            ' drawing that follows.
            If PTypeChk = 1 Then Me.Close()

        End If


        ' The left margin makes up for the printer's hard offset. For example, PrOffsetX 3 gives
        ' PLeft 27. An offset of 5 gives 25, and any larger offset also gives 25, so the margin
        ' never drops below 25.
        If PrOffsetX <= 5 Then
            PLeft = 30 - PrOffsetX
        Else
            PLeft = 25
        End If
        ' Same rule vertically: PrOffsetY 2 gives PTop 13, and any offset from 5 upward gives 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        PEN1.Width = LINE_WIDTH1

        buhinSize = 12
        ' The old font is disposed before a new one replaces it, so no Font handle is left behind.
        Buhinfont.Dispose()
        Buhinfont = New Font(InsatuFont, buhinSize, FontStyle.Regular)

        ' KanaKanriCHK picks the title here. It also picks the header text and which hardware
        ' array is read for each row below.
        If KanaKanriCHK Then
            W = "接合部の仕様（告示表三に対応）"
        Else
            W = "接合部の仕様"
        End If
        ' The measured width centres the title in a 170-unit span: W1 = PLeft + (170 - width) / 2.
        ' A 60-wide title starts 55 units in from PLeft.
        Ret1 = g.MeasureString(W, Buhinfont, 1000, SF)
        W1 = PLeft + (170 - Ret1.Width) / 2
        W2 = PTop + 2
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        '上枠
        InjiTop = PTop + 10
        ' InjiWW1 keeps the y of the table's top rule. The vertical column lines drawn after the
        ' last row start from this value.
        InjiWW1 = InjiTop
        ' Every horizontal rule runs from PLeft to PLeft + 160. The outer border lines are drawn
        ' at these same two x values.
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 160, InjiTop)


        '金物の符号表示
        InjiTop = PTop + 16
        ' Size 8 is used for the rest of the sheet, headers and body alike.
        buhinSize = 8
        Buhinfont.Dispose()
        Buhinfont = New Font(InsatuFont, buhinSize, FontStyle.Regular)
        W = "Ｎ　値"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        ' The columns are centred on fixed x offsets: N value at +8, symbol at +21, required
        ' strength at +34 and hardware at +101. Subtracting half the measured width and half the
        ' height centres each label on its point.
        W1 = PLeft + 8 - (Ret1.Width / 2)
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)

        ' The two-line header in the symbol column sits 2 units above and 2 units below the
        ' header's middle line, at PTop + 14 and + 18, around the single-line labels at PTop + 16.
        If KanaKanriCHK Then
            InjiTop = PTop + 14
            W = "告示"
            Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
            W1 = PLeft + 21 - (Ret1.Width / 2)
            W2 = InjiTop - (Ret1.Height / 2)
            g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)

            InjiTop = PTop + 18
            W = "表三"
            Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
            W1 = PLeft + 21 - (Ret1.Width / 2)
            W2 = InjiTop - (Ret1.Height / 2)
            g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        Else
            InjiTop = PTop + 14
            W = "金物"
            Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
            W1 = PLeft + 21 - (Ret1.Width / 2)
            W2 = InjiTop - (Ret1.Height / 2)
            g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)

            InjiTop = PTop + 18
            W = "符号"
            Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
            W1 = PLeft + 21 - (Ret1.Width / 2)
            W2 = InjiTop - (Ret1.Height / 2)
            g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        End If


        InjiTop = PTop + 14
        W = "必要耐力"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 34 - (Ret1.Width / 2)
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)

        InjiTop = PTop + 18
        W = "(kN)"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 34 - (Ret1.Width / 2)
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)

        InjiTop = PTop + 16
        W = "金物等(これらと同等以上の接合方法を含む)"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 101 - (Ret1.Width / 2)
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)

        ' The rule under the header sits 6 units below the header's middle line. After it, each
        ' row puts its text 4 units down and its closing rule 4 more, giving a row pitch of 8.
        InjiTop = InjiTop + 6
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 160, InjiTop)

        InjiTop = InjiTop + 4
        W = "0.0 以下"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        ' The N-value range is drawn left-aligned at PLeft + 2, not centred like the header above
        ' it.
        W1 = PLeft + 2
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        ' KanaITIRAN(0, i) gives the symbol for row i. The eleven N-value rows use i = 0 to 10 in
        ' order, so the arrays must hold at least 11 entries in that dimension.
        W = KanaITIRAN(0, 0)
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 21 - (Ret1.Width / 2)
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "0.0"
        ' Pads the strength to 10 characters with leading spaces. The right edge is then placed at
        ' PLeft + 39, so numbers of any length line up on the right. For example, "3.4" gets 7
        ' spaces.
        W = Space(10 - Len(W)) & W
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 39 - Ret1.Width
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        ' The "*" is measured only for a line height. That height centres the hardware text
        ' vertically and is never used for the width.
        W = "*"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        ' The hardware text comes from Kanamono or Kanamono1 at the same row index as the symbol.
        ' KanaKanriCHK decides which array, matching the title and header choice.
        If KanaKanriCHK Then
            W = Kanamono(0)
        Else
            W = Kanamono1(0)
        End If
        ' The hardware text is left-aligned at PLeft + 44, just right of the column line at PLeft
        ' + 42.
        W1 = PLeft + 44
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)

        InjiTop = InjiTop + 4
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 160, InjiTop)

        InjiTop = InjiTop + 4
        W = "0.65以下"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 2
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = KanaITIRAN(0, 1)
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 21 - (Ret1.Width / 2)
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "3.4"
        W = Space(10 - Len(W)) & W
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 39 - Ret1.Width
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "*"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        If KanaKanriCHK Then
            W = Kanamono(1)
        Else
            W = Kanamono1(1)
        End If
        W1 = PLeft + 44
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)

        InjiTop = InjiTop + 4
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 160, InjiTop)

        InjiTop = InjiTop + 4
        W = "1.0 以下"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 2
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = KanaITIRAN(0, 2)
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 21 - (Ret1.Width / 2)
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "5.1"
        W = Space(10 - Len(W)) & W
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 39 - Ret1.Width
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "*"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        If KanaKanriCHK Then
            W = Kanamono(2)
        Else
            W = Kanamono1(2)
        End If
        W1 = PLeft + 44
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)

        InjiTop = InjiTop + 4
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 160, InjiTop)

        InjiTop = InjiTop + 4
        W = "1.4 以下"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 2
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = KanaITIRAN(0, 3)
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 21 - (Ret1.Width / 2)
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "7.5"
        W = Space(10 - Len(W)) & W
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 39 - Ret1.Width
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "*"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        If KanaKanriCHK Then
            W = Kanamono(3)
        Else
            W = Kanamono1(3)
        End If
        W1 = PLeft + 44
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)

        InjiTop = InjiTop + 4
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 160, InjiTop)

        InjiTop = InjiTop + 4
        W = "1.6 以下"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 2
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = KanaITIRAN(0, 4)
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 21 - (Ret1.Width / 2)
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "8.5"
        W = Space(10 - Len(W)) & W
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 39 - Ret1.Width
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "*"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        If KanaKanriCHK Then
            W = Kanamono(4)
        Else
            W = Kanamono1(4)
        End If
        W1 = PLeft + 44
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)

        InjiTop = InjiTop + 4
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 160, InjiTop)

        InjiTop = InjiTop + 4
        W = "1.8 以下"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 2
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = KanaITIRAN(0, 5)
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 21 - (Ret1.Width / 2)
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "10.0"
        W = Space(10 - Len(W)) & W
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 39 - Ret1.Width
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "*"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        If KanaKanriCHK Then
            W = Kanamono(5)
        Else
            W = Kanamono1(5)
        End If
        W1 = PLeft + 44
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)

        InjiTop = InjiTop + 4
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 160, InjiTop)

        InjiTop = InjiTop + 4
        W = "2.8 以下"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 2
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = KanaITIRAN(0, 6)
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 21 - (Ret1.Width / 2)
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "15.0"
        W = Space(10 - Len(W)) & W
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 39 - Ret1.Width
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "*"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        If KanaKanriCHK Then
            W = Kanamono(6)
        Else
            W = Kanamono1(6)
        End If
        W1 = PLeft + 44
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)

        InjiTop = InjiTop + 4
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 160, InjiTop)

        InjiTop = InjiTop + 4
        W = "3.7 以下"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 2
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = KanaITIRAN(0, 7)
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 21 - (Ret1.Width / 2)
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "20.0"
        W = Space(10 - Len(W)) & W
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 39 - Ret1.Width
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "*"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        If KanaKanriCHK Then
            W = Kanamono(7)
        Else
            W = Kanamono1(7)
        End If
        W1 = PLeft + 44
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)

        InjiTop = InjiTop + 4
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 160, InjiTop)

        InjiTop = InjiTop + 4
        W = "4.7 以下"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 2
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = KanaITIRAN(0, 8)
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 21 - (Ret1.Width / 2)
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "25.0"
        W = Space(10 - Len(W)) & W
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 39 - Ret1.Width
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "*"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        If KanaKanriCHK Then
            W = Kanamono(8)
        Else
            W = Kanamono1(8)
        End If
        W1 = PLeft + 44
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)

        InjiTop = InjiTop + 4
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 160, InjiTop)

        InjiTop = InjiTop + 4
        W = "5.6 以下"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 2
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = KanaITIRAN(0, 9)
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 21 - (Ret1.Width / 2)
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "30.0"
        W = Space(10 - Len(W)) & W
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 39 - Ret1.Width
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "*"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        If KanaKanriCHK Then
            W = Kanamono(9)
        Else
            W = Kanamono1(9)
        End If
        W1 = PLeft + 44
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)

        InjiTop = InjiTop + 4
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 160, InjiTop)

        InjiTop = InjiTop + 4
        W = "5.6 超"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 2
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = KanaITIRAN(0, 10)
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 21 - (Ret1.Width / 2)
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        ' The last range has no upper bound, so its strength is shown as the formula text "N*5.3"
        ' rather than a number. It is right-aligned the same way.
        W = "N*5.3"
        W = Space(10 - Len(W)) & W
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 39 - Ret1.Width
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "*"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        If KanaKanriCHK Then
            W = Kanamono(10)
        Else
            W = Kanamono1(10)
        End If
        W1 = PLeft + 44
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)

        ' A second rule 1 unit below the first makes a double line. It divides the N-value rows
        ' from the two floor and roof rows that follow.
        InjiTop = InjiTop + 4
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 160, InjiTop)
        InjiTop = InjiTop + 1
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 160, InjiTop)

        InjiTop = InjiTop + 4
        W = "1.9 以下"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 2
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        ' These two rows have fixed symbols and text instead of array entries, and their middle
        ' column shows a use label in place of a strength.
        W = "(る)"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 21 - (Ret1.Width / 2)
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "床屋根用"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 34 - (Ret1.Width / 2)
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        ' Ret1 still holds the height of "*" when the second description line is drawn. Both lines
        ' use that height to centre, with 4 units between them.
        W = "*"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W = "腰掛け蟻若しくは大入れ蟻掛け＋羽子板ボルト若しくは短冊金物"
        W1 = PLeft + 44
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        InjiTop = InjiTop + 4
        W = "又はこれらと同等の接合方法としたもの"
        W1 = PLeft + 44
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)


        InjiTop = InjiTop + 4
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 160, InjiTop)

        InjiTop = InjiTop + 4
        W = "3.0 以下"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 2
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "(を)"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 21 - (Ret1.Width / 2)
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "床屋根用"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W1 = PLeft + 34 - (Ret1.Width / 2)
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "*"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W = "腰掛け蟻若しくは大入れ蟻掛け＋羽子板ボルト若しくは短冊金物×２"
        W1 = PLeft + 44
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        InjiTop = InjiTop + 4
        W = "又はこれらと同等の接合方法としたもの"
        W1 = PLeft + 44
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)


        InjiTop = InjiTop + 4
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 160, InjiTop)

        ' The column lines are drawn last, because only now does InjiTop hold the bottom of the
        ' table. They run from InjiWW1 and cross the header too; there is no line at +34, since
        ' the required-strength column ends at the line at +42.
        g.DrawLine(PEN1, PLeft + 16, InjiWW1, PLeft + 16, InjiTop)
        g.DrawLine(PEN1, PLeft + 26, InjiWW1, PLeft + 26, InjiTop)
        g.DrawLine(PEN1, PLeft + 42, InjiWW1, PLeft + 42, InjiTop)
        g.DrawLine(PEN1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(PEN1, PLeft + 160, InjiWW1, PLeft + 160, InjiTop)

        ' A 4-unit gap comes before the notes box. InjiWW1 is then reused as the top of that box,
        ' so the first table's top is no longer needed from here on.
        InjiTop = InjiTop + 4
        InjiWW1 = InjiTop
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 160, InjiTop)

        InjiTop = InjiTop + 4
        W = "Ｎ 値 算 定 の 補 足 説 明"
        Ret1 = g.MeasureString(W, Buhinfont, 4000, SF)
        ' The notes heading is centred on PLeft + 80, the middle of the 160-wide box.
        W1 = PLeft + 80 - (Ret1.Width / 2)
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)

        InjiTop = InjiTop + 4
        ' InjiWW2 marks the rule below the notes heading. The label divider at +25 starts here, so
        ' the heading row spans the full width.
        InjiWW2 = InjiTop
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 160, InjiTop)

        InjiTop = InjiTop + 4
        W = "算　定　式"
        Ret1 = g.MeasureString(W, Buhinfont, 3000, SF)
        W1 = PLeft + 3
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        ' In the notes, the label column starts at PLeft + 3 and the body text at PLeft + 28. Each
        ' line is centred vertically using the height of "*".
        W = "*"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W = "２階　Ｎ２　＝(Ａ２＋α)×Ｂ２－Ｌ２"
        W1 = PLeft + 28
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        InjiTop = InjiTop + 4
        W = "*"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W = "１階　Ｎ１　＝(Ａ１＋α)×Ｂ１－Ｌ１　　　　∴ ∑Ｎ＝Ｎ１＋Ｎ２"
        W1 = PLeft + 28
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)

        InjiTop = InjiTop + 4
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 160, InjiTop)

        InjiTop = InjiTop + 4
        W = "*"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W = "１階柱のＬ１"
        W1 = PLeft + 3
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "参考書に書かれている１階Ｌの数値を、∑Ｌとすると、　Ｌ１＝∑Ｌ－Ｌ２　となります。"
        W1 = PLeft + 28
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)

        InjiTop = InjiTop + 4
        W = "　について"
        W1 = PLeft + 3
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "１階 出隅柱 1.00 - ２階 出隅柱 0.40 = 0.60"
        W1 = PLeft + 28
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        InjiTop = InjiTop + 4
        W = "１階 中　柱 1.60 - ２階 中　柱 0.60 = 1.00"
        W1 = PLeft + 28
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        InjiTop = InjiTop + 4
        ' L1HasiraCHK picks one of two wordings for the third line of the worked figures.
        If L1HasiraCHK Then
            W = "１階 中　柱 1.60 - ２階 出隅柱 0.40 = 1.20 ですが、 1.00 を採用します。"
        Else
            W = "１階 中　柱 1.60 - ２階 出隅柱 0.40 = 1.20"
        End If
        W1 = PLeft + 28
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)



        InjiTop = InjiTop + 4
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 160, InjiTop)

        InjiTop = InjiTop + 4
        W = "*"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W = "各方向補正"
        W1 = PLeft + 3
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "軸組図では、１方向の計算をして、別方向の値と比較検討はしていません。接合部一覧表で"
        W1 = PLeft + 28
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        InjiTop = InjiTop + 4
        W = "各方向の値を検討して、不利側の耐力（大きな耐力）の符号を表示しています。"
        W1 = PLeft + 28
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)

        InjiTop = InjiTop + 4
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 160, InjiTop)

        InjiTop = InjiTop + 4
        W = "*"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W = "１階の補正"
        W1 = PLeft + 3
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "「２階建ての１階部分の柱については、その直上にある２階部分の柱の引張力を土台若しく"
        W1 = PLeft + 28
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        InjiTop = InjiTop + 4
        W = "は基礎へと伝達する必要があるため、２階部分の柱の仕口の仕様と同等以上の仕様とする必"
        W1 = PLeft + 28
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        InjiTop = InjiTop + 4
        W = "要がある。」と、改正建築基準法（２年目施行）の解説に、掲載されています。"
        W1 = PLeft + 28
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        InjiTop = InjiTop + 4
        W = "よって、２階が不利な場合は、＊付の符号で表示し、１階のＮ値は表示しません。"
        W1 = PLeft + 28
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)


        InjiTop = InjiTop + 4
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 160, InjiTop)

        InjiTop = InjiTop + 4
        W = "*"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W = "出隅柱と中柱"
        W1 = PLeft + 3
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "１・２階共、出隅柱とは建物の出隅部分の柱で、その他を中柱と区別できますが、出隅柱の"
        W1 = PLeft + 28
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        InjiTop = InjiTop + 4
        W = "指定がない限り、各階共各軸組の両端部分を出隅柱と仮定して計算しますので、必ず不利側"
        W1 = PLeft + 28
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        InjiTop = InjiTop + 4
        W = "の耐力（大きな耐力）で、表示されます。"
        W1 = PLeft + 28
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)

        InjiTop = InjiTop + 4
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 160, InjiTop)

        InjiTop = InjiTop + 4
        W = "*"
        Ret1 = g.MeasureString(W, Buhinfont, 2000, SF)
        W = "柱ズレ補正"
        W1 = PLeft + 3
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        W = "１階の柱がない場合、１階の両側の柱にその２階の軸力を考慮する。方法は、１階柱がない"
        W1 = PLeft + 28
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        InjiTop = InjiTop + 4
        W = "２階軸力と、両側の柱の２階軸力を比較して、大きい方を１階の軸力に加算します。"
        W1 = PLeft + 28
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        InjiTop = InjiTop + 4
        W = "その場合のみ、柱ズレの補正「有」と表示する。両側の柱それぞれに、同じ補正をします。"
        W1 = PLeft + 28
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        InjiTop = InjiTop + 4
        W = "柱間隔で、１ｍ以内は全て柱ズレ補正を行うように設定しています。"
        W1 = PLeft + 28
        W2 = InjiTop - (Ret1.Height / 2)
        g.DrawString(W, Buhinfont, Brushes.Black, W1, W2)
        InjiTop = InjiTop + 4
        g.DrawLine(PEN1, PLeft, InjiTop, PLeft + 160, InjiTop)


        ' The divider at +25 spans only the note rows. The left and right borders span from the
        ' box top in InjiWW1, so the heading row stays open.
        g.DrawLine(PEN1, PLeft + 25, InjiWW2, PLeft + 25, InjiTop)
        g.DrawLine(PEN1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(PEN1, PLeft + 160, InjiWW1, PLeft + 160, InjiTop)

        ' Frees the GDI objects this method created. The stock Brushes.Black used for the text is
        ' not disposed here.
        Buhinfont.Dispose()
        buhinBRUSH.Dispose()
        PEN1.Dispose()

        ' This check runs only when PTypeChk is not 1 by this point. It also decides whether the
        ' form closes after the sheet has been drawn.
        If PTypeChk <> 1 Then
            ' Only the first helper executable found, checked in the order 2, 3, 1, is tested. If
            ' its process is running, the method returns and the form stays open.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Then

                For Each LDX In Process.GetProcesses
                    If LDX.ProcessName = "Ka5HspCk2" Then
                        Exit Sub
                    End If
                Next LDX
            ElseIf Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then

                For Each LDX In Process.GetProcesses
                    If LDX.ProcessName = "Ka5HspCk3" Then
                        Exit Sub
                    End If
                Next LDX
            ElseIf Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Then

                For Each LDX In Process.GetProcesses
                    If LDX.ProcessName = "Ka5HspCk1" Then
                        Exit Sub
                    End If
                Next LDX
            Else
                ' With no helper executable, the stored registry setting is decoded as at the top
                ' of the method. Its first 5 and last 3 characters are then compared with the held
                ' values.
                W = GetSetting(RG1REED, RG2REED, RG3REED)
                If W <> "" Then
                    Dim orgdata() As Byte
                    orgdata = System.Convert.FromBase64String(W)
                    W = System.Text.Encoding.UTF8.GetString(orgdata)
                    ' A match of the first 5 characters with either of two values, and of the last
                    ' 3 with any of three, skips the Close. An empty setting or any failed
                    ' comparison falls through to it.
                    If ((Strings.Left(W, 5) = abcKbPw) Or (Strings.Left(W, 5) = RbcKbPw)) AndAlso ((Strings.Right(W, 3) = abdKbPw) Or (Strings.Right(W, 3) = RbdKbPw) Or (Strings.Right(W, 3) = abeKbPw)) Then
                        GoTo ETC_LBL33
                    End If
                End If
            End If
            ' Reached when the helper process is not running, or when the registry comparison
            ' fails.
            Me.Close()

        End If
' Exit point for a successful registry comparison, so the form is not closed.
ETC_LBL33:

    End Sub

End Class
