' Draws one section of a printed report onto the Graphics it is given. The section is a ruled
' grid: the first column holds row captions, and each remaining column shows one entry of
' KenkokuSetugo1, placed from the vertical cursor InjiTop and the left margin PLeft. Before any
' drawing, a licence check reads a temp file, the running processes or stored settings, sets
' PTypeChk and may call Me.Close(). Layout is driven by the shared values SmollPrint (half-size
' mode), HyoBairitu (scale), PrOffsetX, PrintSetugoKaisi (the entry just before the first shown
' one) and TateLine (how many column dividers to draw). InjiTop is moved down row by row and ends
' at the grid's bottom edge, ready for whatever the caller prints next.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every data row is built the same way: move InjiTop down, draw the caption centred on
    ''' InjiTop, draw one cell per shown entry, move InjiTop down again and draw a horizontal rule.
    ''' The vertical rules come last, because they need both the grid top saved in InjiWW1 and the
    ''' final InjiTop.
    ''' </summary>
    Private Sub 軸組接合計算印刷２(ByVal g As System.Drawing.Graphics)
        Dim pn As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim nomal As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))

        Dim HFont As Single = 9
        ' This first font only fills the variable; it is disposed and replaced once the scaled
        ' size HFont is known.
        Dim TFnt As System.Drawing.Font = New Font(InsatuFont, HFont, FontStyle.Regular)
        Dim sf As New System.Drawing.StringFormat()
        ' Only indices 1 to 4 are used, as x1, y1, x2, y2 of the next line to draw; index 0 stays
        ' unused.
        Dim TPoint(4) As Single
        Dim szMoji As SizeF
        Dim i As Integer
        '改行用LEFT
        Dim leftip, leftk As Single

        ' Holds column 15 of the current entry; only entries whose value there is "有" get a cell
        ' in any row.
        Dim FCk As String = ""
        ' The licence check runs only while PTypeChk differs from 1. Every failing path below sets
        ' it to 1, and the code then calls Me.Close().
        If PTypeChk <> 1 Then
            'パスワード
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or
               Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or
               Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                ' Without the work file there is nothing to compare against, so PTypeChk is set to
                ' 1 at the matching Else.
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    ' The file must hold at least three lines, in order: project type, USBID (kept
                    ' in a shared field) and a date. LineInput past the end of the file raises an
                    ' error.
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    Dim PType As String
                    Dim DateY As Date
                    PType = LineInput(fileNO) 'メインのプロジェクト名
                    USBID = LineInput(fileNO)
                    ' The line is converted implicitly from String to Date, so text that does not
                    ' parse as a date raises InvalidCastException here.
                    DateY = LineInput(fileNO)
                    FileClose(fileNO)

                    ' Each known project-type label maps to one helper process name and one fixed
                    ' PTypeChk value. Any other label fails the check.
                    Select Case PType
                        Case "一般壁量計算"
                            Dim myProcesses() As Process
                            Dim p As Process
                            ' Scans all running processes for the helper that matches this project
                            ' type.
                            myProcesses = Process.GetProcesses()
                            For Each p In myProcesses
                                If p.ProcessName = "Ka5HspCk1" Then
                                    ' DateDiff counts whole calendar days, so an absolute
                                    ' difference below 1 means the file's date and Datechk fall on
                                    ' the same day.
                                    If Math.Abs(DateDiff("d", Datechk, DateY)) < 1 Then
                                        PTypeChk = 2789100
                                        ' Exit Select leaves both the For Each and the Select, so
                                        ' the PTypeChk = 1 after the loop is skipped whenever a
                                        ' matching process was found.
                                        Exit Select
                                    Else
                                        ' A matching helper with a different day closes the form.
                                        ' PTypeChk is not set to 1 on this branch.
                                        Me.Close()
                                        Exit Select
                                    End If
                                End If
                            Next
                            ' Reached only when no running process has the expected name.
                            PTypeChk = 1
                        Case "一般壁量計算Pro"
                            Dim myProcesses() As Process
                            Dim p As Process
                            myProcesses = Process.GetProcesses()
                            For Each p In myProcesses
                                ' Same pattern as the first case, with the helper name and
                                ' PTypeChk value for this label.
                                If p.ProcessName = "Ka5HspCk3" Then
                                    If Math.Abs(DateDiff("d", Datechk, DateY)) < 1 Then
                                        PTypeChk = 2789200
                                        Exit Select
                                    Else
                                        Me.Close()
                                        Exit Select
                                    End If
                                End If
                            Next
                            PTypeChk = 1
                        Case "性能表示計算"
                            Dim myProcesses() As Process
                            Dim p As Process
                            myProcesses = Process.GetProcesses()
                            For Each p In myProcesses
                                ' Same pattern again, with the third helper name and its own
                                ' PTypeChk value.
                                If p.ProcessName = "Ka5HspCk2" Then
                                    If Math.Abs(DateDiff("d", Datechk, DateY)) < 1 Then
                                        PTypeChk = 3780268
                                        Exit Select
                                    Else
                                        Me.Close()
                                        Exit Select
                                    End If
                                End If
                            Next
                            PTypeChk = 1
                        Case Else
                            PTypeChk = 1
                    End Select
                Else
                    PTypeChk = 1
                End If
            Else
                'パスワード処理
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                    Me.Close()
                End If
                Dim b() As Byte
                ' The stored value is Base64 text that decodes to UTF-8 bytes. Text that is not
                ' valid Base64 makes FromBase64String throw FormatException.
                b = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(b)
                '時間の復号
                Time_PASSWORD1(0) = ""
                ' Four settings are joined into Time_PASSWORD1(0). A value contributes its 2nd and
                ' 3rd characters only when it is exactly 4 characters long; for example "a12b"
                ' adds "12". A missing or wrong-length value adds nothing, so the result is 0 to 8
                ' characters.
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                End If
                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) + Mid(W, 2, 2)
                End If
                '日付の復号
                Time_PASSWORD1(3) = ""
                ' The same 2-of-4-character rule is applied to four values under the
                ' HKEY_CURRENT_USER subkey named by abhKbPw, and the result is built in
                ' Time_PASSWORD1(3).
                Dim regKey As Microsoft.Win32.RegistryKey
                ' HKEY_CURRENT_USER を取得する
                regKey = Microsoft.Win32.Registry.CurrentUser
                ' サブキーの名前を指定して開く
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
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If
                    W = regKey.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If
                    W = regKey.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) + Mid(W, 2, 2)
                    End If

                    ' Time_PASSWORD1(2) becomes three values joined by "-". A missing value yields
                    ' Nothing, which VB string concatenation treats as empty text.
                    Time_PASSWORD1(2) = regKey.GetValue("ProNo08")
                    W = regKey.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                    W = regKey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) + "-" + W
                End If
                ' The check starts out failed; the form stays open only if PasswordCHK30 moves
                ' PTypeChk away from 1.
                PTypeChk = 1

                If PASSWORD1 <> "" Then
                    ' PasswordCHK30 is expected to compare PASSWORD1 with the Time_PASSWORD1 parts
                    ' built above and to set PTypeChk as its result.
                    Call PasswordCHK30()
                End If
                If PTypeChk = 1 Then
                    'パスワードが違います
                    Me.Close()
                End If
            End If
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If
        ' A 0.1-wide pen in the page units of g is used for every rule in the grid.
        pn.Width = 0.2 * 0.5
        ' Half-size mode halves the font and every horizontal offset. With at most 10 entries it
        ' also starts the table further right: PLeft = 60 - PrOffsetX while PrOffsetX <= 5 (for
        ' example 3 gives 57), and 55 otherwise.
        If SmollPrint = 1 Then
            HFont = 9 * HyoBairitu / 2
            TFnt.Dispose()
            TFnt = New Font(InsatuFont, HFont, FontStyle.Regular)
            If PrOffsetX <= 5 Then
                PLeft = 60 - PrOffsetX
            Else
                PLeft = 55
            End If
            InjiTop += 4
            ' With more than 10 entries, half-size mode uses the same left margin as full-size
            ' mode: 20 - PrOffsetX, or 15.
            If KenkokuSetugoCount > 10 Then
                If PrOffsetX <= 5 Then
                    PLeft = 20 - PrOffsetX
                Else
                    PLeft = 15
                End If
            End If
        Else
            HFont = 9 * HyoBairitu
            TFnt.Dispose()
            TFnt = New Font(InsatuFont, HFont, FontStyle.Regular)
            If PrOffsetX <= 5 Then
                PLeft = 20 - PrOffsetX
            Else
                PLeft = 15
            End If
            ' This gap above the title row is twice the half-size gap of 4.
            InjiTop += 8
        End If
        '告示 コア
        W = "１階柱軸力"
        ' The layout width of 3000 is wide enough that the measured captions stay on one line. The
        ' measured height is used to centre the text on InjiTop.
        szMoji = g.MeasureString(W, TFnt, 3000, sf)
        If SmollPrint = 1 Then
            ' Captions sit 3 units (scaled) inside the left border; half-size mode halves that to
            ' 1.5 * HyoBairitu.
            leftip = PLeft + 3 * HyoBairitu / 2
        Else
            leftip = PLeft + 3 * HyoBairitu
        End If
        leftk = InjiTop - szMoji.Height / 2
        g.DrawString(W, TFnt, nomal, leftip, leftk)
        If SmollPrint = 1 Then
            If KenkokuSetugoCount > 10 Then
                If PrOffsetX <= 5 Then
                    PLeft = 20 - PrOffsetX
                Else
                    PLeft = 15
                End If
            End If
        End If
        '罫線罫線罫線罫線罫線罫線罫線罫線罫線
        If SmollPrint = 1 Then
            InjiTop += 2
        Else
            InjiTop += 4
        End If
        ' InjiWW1 saves the grid's top edge; every vertical rule drawn at the end runs from here
        ' down to the final InjiTop.
        InjiWW1 = InjiTop
        ' The horizontal rule is 175 units long, except in half-size mode with 10 or fewer
        ' entries, where it is 87.5 units to match the narrower grid.
        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175 / 2
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        Else
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        End If
        '罫線罫線罫線罫線罫線罫線罫線罫線罫線
        If SmollPrint = 1 Then
            ' Each gap is half size in half-size mode. Rule to text centre is 1.5 or 3, and text
            ' centre to the next rule is 1 or 3, so a row is 2.5 units tall (half size) or 6 units
            ' (full size).
            InjiTop += 1.5
        Else
            InjiTop += 3
        End If
        '説明
        W = "柱の位置"
        szMoji = g.MeasureString(W, TFnt, 3000, sf)
        If SmollPrint = 1 Then
            leftip = PLeft + 3 * HyoBairitu / 2
        Else
            leftip = PLeft + 3 * HyoBairitu
        End If
        leftk = InjiTop - szMoji.Height / 2
        g.DrawString(W, TFnt, nomal, leftip, leftk)
        'CELL
        If KenkokuSetugoCount <> 0 Then
            ' Entries from PrintSetugoKaisi + 1 through KenkokuSetugoCount are shown, and entry i
            ' goes in column k = i - PrintSetugoKaisi, starting at 1. Because k comes from i, an
            ' entry skipped by the "有" test leaves its column blank instead of shifting later
            ' entries left.
            For i = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                FCk = KenkokuSetugo1(i, 15)
                If FCk = "有" Then
                    ' An entry whose column 0 is 0 gets no axis label and no corner mark in this
                    ' row.
                    If KenkokuSetugo1(i, 0) <> 0 Then
                        ' X-style labels are chosen when JikuHyoji is 1, or when it is 3 and
                        ' NanameSinData(NTori, 0) is 3. Y-style labels are chosen for JikuHyoji 2,
                        ' or 3 with 4.
                        If JikuHyoji = 1 Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3) Then
                            ' Label precedence: the custom axis-name menu item uses column 20 ("0"
                            ' prints blank). Next, the default menu item prints "X" plus the
                            ' number. Otherwise XJikumei decides: 0 gives "X" plus the number, 3
                            ' gives the bare number, and any other value converts the number
                            ' through JikumeiHenko.
                            If maincad.任意軸名ToolStripMenuItem.Checked = True Then
                                If KenkokuSetugo1(i, 20) = "0" Then
                                    W = ""
                                Else
                                    W = KenkokuSetugo1(i, 20)
                                End If
                            ElseIf maincad.デフォルトToolStripMenuItem.Checked = True Then
                                W = "X" & KenkokuSetugo1(i, 0)
                            Else
                                If XJikumei = 0 Then
                                    W = "X" & KenkokuSetugo1(i, 0)
                                ElseIf XJikumei = 3 Then
                                    W = KenkokuSetugo1(i, 0)
                                Else
                                    ' JikumeiHenko takes its input from the shared JikumeiHoko (1
                                    ' = X direction here) and JikumeiSuji, and returns its result
                                    ' in JikuNameHen, so both inputs must be set before the call.
                                    JikumeiHoko = 1
                                    JikumeiSuji = KenkokuSetugo1(i, 0)
                                    Call JikumeiHenko()
                                    W = JikuNameHen
                                End If
                            End If
                        ElseIf JikuHyoji = 2 Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4) Then
                            If maincad.任意軸名ToolStripMenuItem.Checked = True Then
                                If KenkokuSetugo1(i, 20) = "0" Then
                                    W = ""
                                Else
                                    W = KenkokuSetugo1(i, 20)
                                End If
                            ElseIf maincad.デフォルトToolStripMenuItem.Checked = True Then
                                W = "Y" & KenkokuSetugo1(i, 0)
                            Else
                                If YJikumei = 0 Then
                                    W = "Y" & KenkokuSetugo1(i, 0)
                                ElseIf YJikumei = 3 Then
                                    W = KenkokuSetugo1(i, 0)
                                Else
                                    ' Same conversion as for X, with JikumeiHoko = 2 for the Y
                                    ' direction.
                                    JikumeiHoko = 2
                                    JikumeiSuji = KenkokuSetugo1(i, 0)
                                    Call JikumeiHenko()
                                    W = JikuNameHen
                                End If
                            End If
                        End If

                        szMoji = g.MeasureString(W, TFnt, 3000, sf)
                        If SmollPrint = 1 Then
                            ' The label is centred in its column. Column k spans from PLeft + (25
                            ' + 15(k-1)) * HyoBairitu to PLeft + (25 + 15k) * HyoBairitu. For
                            ' example, with HyoBairitu 1 and k = 1 that is 25 to 40, and the
                            ' formula gives PLeft + 32.5 - width/2. Half-size mode halves every
                            ' term.
                            leftip = PLeft + 25 * HyoBairitu / 2 + ((i - PrintSetugoKaisi) * 15 * HyoBairitu / 2) - (szMoji.Width + 15 * HyoBairitu / 2) / 2
                        Else
                            leftip = PLeft + 25 * HyoBairitu + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) - (szMoji.Width + 15 * HyoBairitu) / 2
                        End If
                        leftk = InjiTop - szMoji.Height / 2
                        g.DrawString(W, TFnt, nomal, leftip, leftk)

                        ' An entry whose column 8 equals 0.8 (the value printed in the B1 row
                        ' below) also gets the "出隅柱" mark. It is drawn 3 units (half size) or 6
                        ' units (full size) above the label, in the space above this row.
                        If KenkokuSetugo1(i, 8) = 0.8 Then
                            W = "出隅柱"
                            szMoji = g.MeasureString(W, TFnt, 3000, sf)
                            If SmollPrint = 1 Then
                                leftip = PLeft + 25 * HyoBairitu / 2 + ((i - PrintSetugoKaisi) * 15 * HyoBairitu / 2) - (szMoji.Width + 15 * HyoBairitu / 2) / 2
                                leftk = InjiTop - 3.0 - szMoji.Height / 2
                            Else
                                leftip = PLeft + 25 * HyoBairitu + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) - (szMoji.Width + 15 * HyoBairitu) / 2
                                leftk = InjiTop - 6 - szMoji.Height / 2
                            End If
                            g.DrawString(W, TFnt, nomal, leftip, leftk)
                        End If

                    End If
                End If
            Next
        End If
        '罫線罫線罫線罫線罫線罫線罫線罫線罫線
        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            ' This closes the caption row. The same three-way rule block recurs after every row,
            ' with only its y changing.
            InjiTop += 1
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            InjiTop += 1
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175 / 2
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        Else
            InjiTop += 3
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        End If
        '罫線罫線罫線罫線罫線罫線罫線罫線罫線
        If SmollPrint = 1 Then
            InjiTop += 1.5
        Else
            InjiTop += 3
        End If
        'A1
        W = "A1"
        szMoji = g.MeasureString(W, TFnt, 3000, sf)
        If SmollPrint = 1 Then
            leftip = PLeft + 3 * HyoBairitu / 2
        Else
            leftip = PLeft + 3 * HyoBairitu
        End If
        leftk = InjiTop - szMoji.Height / 2
        g.DrawString(W, TFnt, nomal, leftip, leftk)
        'CELL
        If KenkokuSetugoCount <> 0 Then
            For i = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                FCk = KenkokuSetugo1(i, 15)
                If FCk = "有" Then
                    ' Numbers print with two decimals and are left-padded to 10 characters; for
                    ' example 1.5 becomes six spaces plus "1.50". Each value cell in the following
                    ' rows repeats this pattern with its own column.
                    W = Format(KenkokuSetugo1(i, 6), "0.00")
                    If Len(W) < 10 Then
                        W = Space(10 - Len(W)) & W
                    End If
                    szMoji = g.MeasureString(W, TFnt, 3000, sf)
                    If SmollPrint = 1 Then
                        ' Value cells are right-aligned: subtracting the measured width puts the
                        ' text's right edge at PLeft + (22 + 15k) * HyoBairitu, which is 3 units
                        ' inside the column's right border (for example 37 against 40 when k = 1
                        ' and HyoBairitu is 1). Because the end point is fixed, the padding spaces
                        ' do not move the visible digits.
                        leftip = PLeft + 22 * HyoBairitu / 2 + ((i - PrintSetugoKaisi) * 15 * HyoBairitu / 2) - szMoji.Width
                    Else
                        leftip = PLeft + 22 * HyoBairitu + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) - szMoji.Width
                    End If
                    leftk = InjiTop - szMoji.Height / 2
                    g.DrawString(W, TFnt, nomal, leftip, leftk)
                End If
            Next
        End If
        '罫線罫線罫線罫線罫線罫線罫線罫線罫線
        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            InjiTop += 1
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            InjiTop += 1
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175 / 2
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        Else
            InjiTop += 3
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        End If
        '罫線罫線罫線罫線罫線罫線罫線罫線罫線
        If SmollPrint = 1 Then
            InjiTop += 1.5
        Else
            InjiTop += 3
        End If
        W = "α" & "　補正"
        szMoji = g.MeasureString(W, TFnt, 3000, sf)
        If SmollPrint = 1 Then
            leftip = PLeft + 3 * HyoBairitu / 2
        Else
            leftip = PLeft + 3 * HyoBairitu
        End If
        leftk = InjiTop - szMoji.Height / 2
        g.DrawString(W, TFnt, nomal, leftip, leftk)
        'CELL
        If KenkokuSetugoCount <> 0 Then
            For i = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                FCk = KenkokuSetugo1(i, 15)
                If FCk = "有" Then
                    ' The α row shows column 7.
                    W = Format(KenkokuSetugo1(i, 7), "0.00")
                    If Len(W) < 10 Then
                        W = Space(10 - Len(W)) & W
                    End If
                    szMoji = g.MeasureString(W, TFnt, 3000, sf)
                    If SmollPrint = 1 Then
                        leftip = PLeft + 22 * HyoBairitu / 2 + ((i - PrintSetugoKaisi) * 15 * HyoBairitu / 2) - szMoji.Width
                    Else
                        leftip = PLeft + 22 * HyoBairitu + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) - szMoji.Width
                    End If
                    leftk = InjiTop - szMoji.Height / 2
                    g.DrawString(W, TFnt, nomal, leftip, leftk)
                End If
            Next
        End If
        '罫線罫線罫線罫線罫線罫線罫線罫線罫線
        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            InjiTop += 1
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            InjiTop += 1
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175 / 2
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        Else
            InjiTop += 3
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        End If
        '罫線罫線罫線罫線罫線罫線罫線罫線罫線

        If SmollPrint = 1 Then
            InjiTop += 1.5
        Else
            InjiTop += 3
        End If
        W = "B1"
        szMoji = g.MeasureString(W, TFnt, 3000, sf)
        If SmollPrint = 1 Then
            leftip = PLeft + 3 * HyoBairitu / 2
        Else
            leftip = PLeft + 3 * HyoBairitu
        End If
        leftk = InjiTop - szMoji.Height / 2
        g.DrawString(W, TFnt, nomal, leftip, leftk)
        'CELL
        If KenkokuSetugoCount <> 0 Then
            For i = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                FCk = KenkokuSetugo1(i, 15)
                If FCk = "有" Then
                    ' The B1 row shows column 8, the same value tested against 0.8 for the corner
                    ' mark.
                    W = Format(KenkokuSetugo1(i, 8), "0.00")
                    If Len(W) < 10 Then
                        W = Space(10 - Len(W)) & W
                    End If
                    szMoji = g.MeasureString(W, TFnt, 3000, sf)
                    If SmollPrint = 1 Then
                        leftip = PLeft + 22 * HyoBairitu / 2 + ((i - PrintSetugoKaisi) * 15 * HyoBairitu / 2) - szMoji.Width
                    Else
                        leftip = PLeft + 22 * HyoBairitu + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) - szMoji.Width
                    End If
                    leftk = InjiTop - szMoji.Height / 2
                    g.DrawString(W, TFnt, nomal, leftip, leftk)
                End If
            Next
        End If
        '罫線罫線罫線罫線罫線罫線罫線罫線罫線
        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            InjiTop += 1
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            InjiTop += 1
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175 / 2
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        Else
            InjiTop += 3
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        End If
        '罫線罫線罫線罫線罫線罫線罫線罫線罫線
        If SmollPrint = 1 Then
            InjiTop += 1.5
        Else
            InjiTop += 3
        End If
        W = "L1"
        szMoji = g.MeasureString(W, TFnt, 3000, sf)
        If SmollPrint = 1 Then
            leftip = PLeft + 3 * HyoBairitu / 2
        Else
            leftip = PLeft + 3 * HyoBairitu
        End If
        leftk = InjiTop - szMoji.Height / 2
        g.DrawString(W, TFnt, nomal, leftip, leftk)
        'CELL
        If KenkokuSetugoCount <> 0 Then
            For i = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                FCk = KenkokuSetugo1(i, 15)
                If FCk = "有" Then
                    ' The L1 row shows column 9.
                    W = Format(KenkokuSetugo1(i, 9), "0.00")
                    If Len(W) < 10 Then
                        W = Space(10 - Len(W)) & W
                    End If
                    szMoji = g.MeasureString(W, TFnt, 3000, sf)
                    If SmollPrint = 1 Then
                        leftip = PLeft + 22 * HyoBairitu / 2 + ((i - PrintSetugoKaisi) * 15 * HyoBairitu / 2) - szMoji.Width
                    Else
                        leftip = PLeft + 22 * HyoBairitu + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) - szMoji.Width
                    End If
                    leftk = InjiTop - szMoji.Height / 2
                    g.DrawString(W, TFnt, nomal, leftip, leftk)
                End If
            Next
        End If
        '罫線罫線罫線罫線罫線罫線罫線罫線罫線
        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            InjiTop += 1
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            InjiTop += 1
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175 / 2
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        Else
            InjiTop += 3
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        End If
        '罫線罫線罫線罫線罫線罫線罫線罫線罫線
        If SmollPrint = 1 Then
            InjiTop += 1.5
        Else
            InjiTop += 3
        End If
        'N1値
        W = "N1" & "　値"
        szMoji = g.MeasureString(W, TFnt, 3000, sf)
        If SmollPrint = 1 Then
            leftip = PLeft + 3 * HyoBairitu / 2
        Else
            leftip = PLeft + 3 * HyoBairitu
        End If
        leftk = InjiTop - szMoji.Height / 2
        g.DrawString(W, TFnt, nomal, leftip, leftk)
        'CELL
        If KenkokuSetugoCount <> 0 Then
            For i = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                FCk = KenkokuSetugo1(i, 15)
                If FCk = "有" Then
                    ' The N1 row shows column 10.
                    W = Format(KenkokuSetugo1(i, 10), "0.00")
                    If Len(W) < 10 Then
                        W = Space(10 - Len(W)) & W
                    End If
                    szMoji = g.MeasureString(W, TFnt, 3000, sf)
                    If SmollPrint = 1 Then
                        leftip = PLeft + 22 * HyoBairitu / 2 + ((i - PrintSetugoKaisi) * 15 * HyoBairitu / 2) - szMoji.Width
                    Else
                        leftip = PLeft + 22 * HyoBairitu + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) - szMoji.Width
                    End If
                    leftk = InjiTop - szMoji.Height / 2
                    g.DrawString(W, TFnt, nomal, leftip, leftk)
                End If
            Next
        End If
        '罫線罫線罫線罫線罫線罫線罫線罫線罫線
        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            InjiTop += 1
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            InjiTop += 1
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175 / 2
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        Else
            InjiTop += 3
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        End If
        '罫線罫線罫線罫線罫線罫線罫線罫線罫線
        If SmollPrint = 1 Then
            InjiTop += 1.5
        Else
            InjiTop += 3
        End If
        'N1
        W = "N1" & " + N2"
        szMoji = g.MeasureString(W, TFnt, 3000, sf)
        If SmollPrint = 1 Then
            leftip = PLeft + 3 * HyoBairitu / 2
        Else
            leftip = PLeft + 3 * HyoBairitu
        End If
        leftk = InjiTop - szMoji.Height / 2
        g.DrawString(W, TFnt, nomal, leftip, leftk)
        'CELL
        If KenkokuSetugoCount <> 0 Then
            For i = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                FCk = KenkokuSetugo1(i, 15)
                If FCk = "有" Then
                    ' The N1 + N2 row shows column 11.
                    W = Format(KenkokuSetugo1(i, 11), "0.00")
                    If Len(W) < 10 Then
                        W = Space(10 - Len(W)) & W
                    End If
                    szMoji = g.MeasureString(W, TFnt, 3000, sf)
                    If SmollPrint = 1 Then
                        leftip = PLeft + 22 * HyoBairitu / 2 + ((i - PrintSetugoKaisi) * 15 * HyoBairitu / 2) - szMoji.Width
                    Else
                        leftip = PLeft + 22 * HyoBairitu + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) - szMoji.Width
                    End If
                    leftk = InjiTop - szMoji.Height / 2
                    g.DrawString(W, TFnt, nomal, leftip, leftk)
                End If
            Next
        End If
        '罫線罫線罫線罫線罫線罫線罫線罫線罫線
        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            InjiTop += 1
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            InjiTop += 1
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175 / 2
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        Else
            InjiTop += 3
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        End If
        '罫線罫線罫線罫線罫線罫線罫線罫線罫線
        If SmollPrint = 1 Then
            InjiTop += 1.5
        Else
            InjiTop += 3
        End If
        '接合耐力 （KN)
        W = "接合耐力 (kN)"
        szMoji = g.MeasureString(W, TFnt, 3000, sf)
        If SmollPrint = 1 Then
            leftip = PLeft + 3 * HyoBairitu / 2
        Else
            leftip = PLeft + 3 * HyoBairitu
        End If
        leftk = InjiTop - szMoji.Height / 2
        g.DrawString(W, TFnt, nomal, leftip, leftk)
        If KenkokuSetugoCount <> 0 Then
            For i = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                FCk = KenkokuSetugo1(i, 15)
                If FCk = "有" Then
                    ' The strength in column 12 is printed with one decimal, and "*" is appended
                    ' before padding and measuring. For example 12.5 becomes "12.5*", padded to "
                    ' 12.5*".
                    W = Format(KenkokuSetugo1(i, 12), "0.0") & "*"
                    If Len(W) < 10 Then
                        W = Space(10 - Len(W)) & W
                    End If
                    szMoji = g.MeasureString(W, TFnt, 3000, sf)
                    If SmollPrint = 1 Then
                        leftip = PLeft + 22 * HyoBairitu / 2 + ((i - PrintSetugoKaisi) * 15 * HyoBairitu / 2) - szMoji.Width
                    Else
                        leftip = PLeft + 22 * HyoBairitu + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) - szMoji.Width
                    End If
                    leftk = InjiTop - szMoji.Height / 2
                    ' The trailing "*" is removed after measuring, so the digits end one
                    ' asterisk-width left of the right edge used by the other rows.
                    W = Strings.Left(W, Len(W) - 1)
                    g.DrawString(W, TFnt, nomal, leftip, leftk)
                End If
            Next
        End If
        '罫線罫線罫線罫線罫線罫線罫線罫線罫線
        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            InjiTop += 1
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            InjiTop += 1
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175 / 2
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        Else
            InjiTop += 3
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        End If
        '罫線罫線罫線罫線罫線罫線罫線罫線罫線
        If SmollPrint = 1 Then
            InjiTop += 1.5
        Else
            InjiTop += 3
        End If
        ' KanaKanriCHK changes only the caption; the cells below show column 13 either way.
        If KanaKanriCHK = True Then
            '告示 表三
            W = "告示　表三"
        Else
            '金物 符号
            W = "金物　符号"
        End If
        szMoji = g.MeasureString(W, TFnt, 3000, sf)
        If SmollPrint = 1 Then
            leftip = PLeft + 3 * HyoBairitu / 2
        Else
            leftip = PLeft + 3 * HyoBairitu
        End If
        leftk = InjiTop - szMoji.Height / 2
        g.DrawString(W, TFnt, nomal, leftip, leftk)
        'CELL
        If KenkokuSetugoCount <> 0 Then
            For i = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                FCk = KenkokuSetugo1(i, 15)
                If FCk = "有" Then
                    ' Column 13 is printed as stored text, padded but not formatted.
                    W = KenkokuSetugo1(i, 13)
                    If Len(W) < 10 Then
                        W = Space(10 - Len(W)) & W
                    End If
                    szMoji = g.MeasureString(W, TFnt, 3000, sf)
                    If SmollPrint = 1 Then
                        leftip = PLeft + 22 * HyoBairitu / 2 + ((i - PrintSetugoKaisi) * 15 * HyoBairitu / 2) - szMoji.Width
                    Else
                        leftip = PLeft + 22 * HyoBairitu + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) - szMoji.Width
                    End If
                    leftk = InjiTop - szMoji.Height / 2
                    g.DrawString(W, TFnt, nomal, leftip, leftk)
                End If
            Next
        End If
        '罫線罫線罫線罫線罫線罫線罫線罫線罫線9
        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            InjiTop += 1
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            InjiTop += 1
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175 / 2
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        Else
            InjiTop += 3
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
        End If
        '罫線罫線罫線罫線罫線罫線罫線罫線罫線
        If SmollPrint = 1 Then
            InjiTop += 1.5
        Else
            InjiTop += 3
        End If
        '柱ズレ補正（ｘ）
        '説明
        W = "柱ズレ補正"
        szMoji = g.MeasureString(W, TFnt, 3000, sf)
        If SmollPrint = 1 Then
            leftip = PLeft + 3 * HyoBairitu / 2
        Else
            leftip = PLeft + 3 * HyoBairitu
        End If
        leftk = InjiTop - szMoji.Height / 2
        g.DrawString(W, TFnt, nomal, leftip, leftk)
        'CELL
        If KenkokuSetugoCount <> 0 Then
            For i = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                FCk = KenkokuSetugo1(i, 15)
                If FCk = "有" Then
                    ' Column 14 is printed as stored text, like the row above.
                    W = KenkokuSetugo1(i, 14)
                    If Len(W) < 10 Then
                        W = Space(10 - Len(W)) & W
                    End If
                    szMoji = g.MeasureString(W, TFnt, 3000, sf)
                    If SmollPrint = 1 Then
                        leftip = PLeft + 22 * HyoBairitu / 2 + ((i - PrintSetugoKaisi) * 15 * HyoBairitu / 2) - szMoji.Width
                    Else
                        leftip = PLeft + 22 * HyoBairitu + ((i - PrintSetugoKaisi) * 15 * HyoBairitu) - szMoji.Width
                    End If
                    leftk = InjiTop - szMoji.Height / 2
                    g.DrawString(W, TFnt, nomal, leftip, leftk)
                End If
            Next
        End If
        '罫線罫線罫線罫線罫線罫線罫線罫線罫線
        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            ' The last row's rule also closes the grid. The right border at PLeft + 175 and the
            ' caption-column divider at PLeft + 25 * HyoBairitu / 2 run from InjiWW1 to the
            ' current InjiTop.
            InjiTop += 1
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
            TPoint(1) = PLeft + 175
            TPoint(2) = InjiWW1
            TPoint(3) = PLeft + 175
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
            TPoint(1) = PLeft + 25 * HyoBairitu / 2
            TPoint(2) = InjiWW1
            TPoint(3) = PLeft + 25 * HyoBairitu / 2
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
            ' Dividers i = 1 to TateLine - 1 are spaced 15 * HyoBairitu / 2 apart, to the right of
            ' the caption column; together with the right border they close the data columns.
            For i = 1 To TateLine - 1
                TPoint(1) = PLeft + 25 * HyoBairitu / 2 + (i * 15 * HyoBairitu / 2)
                TPoint(2) = InjiWW1
                TPoint(3) = PLeft + 25 * HyoBairitu / 2 + (i * 15 * HyoBairitu / 2)
                TPoint(4) = InjiTop
                g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
            Next
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            ' In the narrow half-size layout, the right border moves to PLeft + 87.5 to match the
            ' shorter horizontal rules.
            InjiTop += 1
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175 / 2
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
            TPoint(1) = PLeft + 175 / 2
            TPoint(2) = InjiWW1
            TPoint(3) = PLeft + 175 / 2
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
            TPoint(1) = PLeft + 25 * HyoBairitu / 2
            TPoint(2) = InjiWW1
            TPoint(3) = PLeft + 25 * HyoBairitu / 2
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
            For i = 1 To TateLine - 1
                TPoint(1) = PLeft + 25 * HyoBairitu / 2 + (i * 15 * HyoBairitu / 2)
                TPoint(2) = InjiWW1
                TPoint(3) = PLeft + 25 * HyoBairitu / 2 + (i * 15 * HyoBairitu / 2)
                TPoint(4) = InjiTop
                g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
            Next
        Else
            ' In full-size mode, offsets are not halved. With HyoBairitu 1 the dividers fall at
            ' PLeft + 40, 55, and so on; ten data columns exactly fill the 175-unit width (25 + 10
            ' * 15), so TateLine 10 puts the last divider at 160.
            InjiTop += 3
            TPoint(1) = PLeft
            TPoint(2) = InjiTop
            TPoint(3) = PLeft + 175
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
            TPoint(1) = PLeft + 175
            TPoint(2) = InjiWW1
            TPoint(3) = PLeft + 175
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
            TPoint(1) = PLeft + 25 * HyoBairitu
            TPoint(2) = InjiWW1
            TPoint(3) = PLeft + 25 * HyoBairitu
            TPoint(4) = InjiTop
            g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
            For i = 1 To TateLine - 1
                TPoint(1) = PLeft + 25 * HyoBairitu + (i * 15 * HyoBairitu)
                TPoint(2) = InjiWW1
                TPoint(3) = PLeft + 25 * HyoBairitu + (i * 15 * HyoBairitu)
                TPoint(4) = InjiTop
                g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))
            Next
        End If

        ' The left border is shared by all three layouts and spans the whole grid height.
        TPoint(1) = PLeft
        TPoint(2) = InjiWW1
        TPoint(3) = PLeft
        TPoint(4) = InjiTop
        g.DrawLine(pn, TPoint(1), TPoint(2), TPoint(3), TPoint(4))

        ' Only the objects created in this method are disposed; g belongs to the caller and stays
        ' open.
        TFnt.Dispose()
        sf.Dispose()
        nomal.Dispose()
        pn.Dispose()

    End Sub
End Class
