Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws a ruled table of per-entry values onto the Graphics passed in. It first runs a check
    ''' of helper processes or stored registry values, and that check can close the form. Then it
    ''' sets margins from PrOffsetX and PrOffsetY and takes a scale and column count from
    ''' KenkokuSetugoCount. After that it draws a title and eight rows in fixed order: names, A, α,
    ''' B, L, N, joint strength, hardware code. PLeft, PTop, InjiTop, InjiWW1, TateLine and
    ''' HyoBairitu are not declared here, so the values written to them remain after the method
    ''' returns.
    ''' </summary>
    Private Sub 軸組接合計算印刷１(ByVal g As System.Drawing.Graphics)

        ' The pen is created with default width, and its width is set to 0.1 only after the check
        ' block. That width, like every coordinate below, is in the units of the Graphics object
        ' supplied by the caller.
        Dim ppenBLACK As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim BBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' Used only as the loop variable of the three process scans below.
        Dim lb As System.Diagnostics.Process
        ' This is a starting value only. Both layout branches recompute it from HyoBairitu before
        ' any text is measured or drawn.
        Dim fontsize As Single = 9
        ' Both SmollPrint branches dispose this instance and rebuild it at the scaled size, so
        ' every MeasureString and DrawString call uses the rebuilt font.
        Dim myFont As New System.Drawing.Font(Module1.InsatuFont, fontsize, System.Drawing.FontStyle.Regular)
        Dim buf As String
        Dim F22 As Date
        ' One default StringFormat is shared by every MeasureString call, so all widths and
        ' heights are measured the same way. It is disposed at the end.
        Dim sf As New StringFormat()
        Dim Xcontrol, Ycontrol As Single
        ' Only elements 1 and 2 are written. They hold the start and end points of each rule or
        ' separator just before DrawLine.
        Dim SPoint(4) As PointF
        Dim SmojiSize As SizeF
        ' Holds column 15 of the current entry. Only the exact string "有" lets that entry's cell
        ' be drawn in any row.
        Dim YOBI As String = ""
        ' Declared as Object but only ever assigned 0, 1 or 2. The corner-mark test compares it
        ' after each name is drawn.
        Dim TState As Object
        ' The same counter serves every row loop as the entry index, and the final block uses it
        ' as the separator index.
        Dim SKB As Integer

        ' The whole check block runs only when PTypeChk is not already 1 on entry. Inside, both
        ' the helper-process route and the registry route end at the shared test further down,
        ' which closes the form if PTypeChk is 1.
        If PTypeChk <> 1 Then
            ' If any of the three helper executables sits in the startup folder, the work-file
            ' route is taken. Otherwise the registry route in the Else branch is used.
            If Dir(Application.StartupPath & "\" & "Ka5HspCk2" & ".exe") <> "" Or Dir(Application.StartupPath & "\" & "Ka5HspCk1" & ".exe") <> "" Or Dir(Application.StartupPath & "\" & "Ka5HspCk3" & ".exe") <> "" Then
                ' A missing work file counts as a failure.
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    ' TempPath is joined to the file name with no separator in both the Dir test
                    ' and FileOpen, so TempPath must already end with one.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    ' The work file must hold at least three lines: the product kind, USBID and a
                    ' date. Reading past the end, or a third line that CDate cannot parse, throws
                    ' here.
                    buf = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ' CDate parses the third line with the current culture's date rules, so the
                    ' same text can parse differently under another regional setting.
                    F22 = CDate(LineInput(fileNO))
                    ' The file is closed before the process scan, so its handle is not held while
                    ' processes are enumerated.
                    FileClose(fileNO)

                    ' Each product kind is paired with exactly one helper process name. Any other
                    ' first line is a failure.
                    If buf = "一般壁量計算" Then
                        ' GetProcesses returns a snapshot of all running processes. ProcessName
                        ' carries no ".exe" extension, which is why the bare names are compared
                        ' here while the Dir tests above add ".exe".
                        For Each lb In Process.GetProcesses

                            ' Only the helper name paired with this kind is compared. A running
                            ' helper of another kind does not count for this kind and leads to
                            ' failure.
                            If lb.ProcessName = "Ka5HspCk1" Then
                                ' The file's date must be zero days from Datechk as counted by
                                ' DateDiff. Otherwise the form is closed.
                                If Math.Abs(DateDiff("d", Datechk, F22)) < 1 Then
                                    ' The digit strings are joined and converted by CInt. The
                                    ' result is not 1, which is what lets the shared test at the
                                    ' end of the block pass.
                                    PTypeChk = CInt("2" & "789" & "100")
                                Else
                                    Me.Close()
                                End If
                                ' The first matching process ends the scan. The GoTo also skips
                                ' the failure assignment that follows the loop.
                                GoTo ss000
                            End If

                        Next
                        ' Reached only when no process with the paired name is running.
                        PTypeChk = 1
' This is the target of the GoTo above. Nothing follows it in this branch, so control moves on to
' the shared test that closes the form when PTypeChk is 1.
ss000:
                    ElseIf buf = "一般壁量計算Pro" Then
                        ' Same scan as the first kind, but the "Pro" kind pairs with Ka5HspCk3.
                        For Each lb In Process.GetProcesses

                            If lb.ProcessName = "Ka5HspCk3" Then
                                ' DateDiff with "d" counts the calendar-day boundaries crossed,
                                ' not elapsed hours. For example, 23:00 and 01:00 the next day
                                ' give 1 and fail, while 00:10 and 23:50 on one day give 0 and
                                ' pass.
                                If Math.Abs(DateDiff("d", Datechk, F22)) < 1 Then
                                    PTypeChk = CInt("2" & "789" & "200")
                                Else
                                    Me.Close()
                                End If
                                GoTo ss100
                            End If
                        Next
                        PTypeChk = 1
ss100:
                    ElseIf buf = "性能表示計算" Then
                        For Each lb In Process.GetProcesses

                            If lb.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, F22)) < 1 Then
                                    ' The value built for this kind uses different digit strings
                                    ' from the other two kinds, so the three kinds leave three
                                    ' distinct values in PTypeChk.
                                    PTypeChk = CInt("3" & "78" & "026" & "8")

                                Else
                                    Me.Close()
                                End If
                                GoTo ss200
                            End If
                        Next
                        PTypeChk = 1
ss200:
                    Else
                        ' The first line must match one of the three kind strings exactly. Any
                        ' other text, including one with extra trailing spaces, ends here.
                        PTypeChk = 1
                    End If
                Else
                    ' Reached when a helper executable exists but the work file does not.
                    PTypeChk = 1
                End If

            Else
                ' The stored value is read as Base64 of UTF-8 text. An empty value closes the
                ' form, and a value that is not Base64 makes FromBase64String throw.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then Me.Close()
                Dim g1 As Byte() = System.Convert.FromBase64String(PASSWORD1)
                ' PASSWORD1 now holds the decoded text in place of the stored Base64 form. The
                ' non-empty test before PasswordCHK31 checks this decoded text.
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(g1)

                ' Characters 2-3 of each of Ktsc01 to Ktsc04 are concatenated in that order. A
                ' setting whose length is not 4 adds nothing; for example, "x12y" adds "12".
                Time_PASSWORD1(0) = ""
                ' When all four settings are four characters long, the combined string is eight
                ' characters. GetSetting without a default gives an empty string for a missing
                ' setting, which fails the length test.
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

                ' Both parts taken from the registry key are reset before the key is opened, so
                ' values left by an earlier call never carry over into this one.
                Time_PASSWORD1(3) = ""
                ' This is read from HKEY_CURRENT_USER under abhKbPw. A missing key leaves
                ' Time_PASSWORD1(2) and Time_PASSWORD1(3) empty.
                Dim hklm As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                ' OpenSubKey with one argument opens the key read-only and returns Nothing when
                ' the key does not exist. The empty Then branch below relies on that.
                hklm = hklm.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""

                If hklm Is Nothing Then
                Else
                    ' GetValue returns Nothing for a missing value, and Len of Nothing is 0, so a
                    ' missing ProNo value adds nothing, just as a missing setting does above.
                    W = hklm.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = hklm.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = hklm.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = hklm.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If

                    ' ProNo08 to ProNo10 are joined with hyphens. A missing value adds an empty
                    ' segment, so all three missing gives "--".
                    Time_PASSWORD1(2) = hklm.GetValue("ProNo08")
                    W = hklm.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = hklm.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If
                ' PTypeChk starts at 1 here, so only PasswordCHK31 can lift it. If it stays 1, the
                ' form is closed.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    ' The outcome of PasswordCHK31 is observed here only through PTypeChk. The
                    ' strings prepared above sit in fields that are not local when it is called.
                    PasswordCHK31()
                End If
                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If
            ' This is the shared exit test for both routes. Any path that left PTypeChk at 1
            ' closes the form here: a missing work file, an unknown kind, a missing helper
            ' process, or a registry check that did not raise the value.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        ppenBLACK.Width = 0.1

        ' The printer offsets are subtracted but capped at 5. Example: an offset of 3 gives PLeft
        ' = 57, and an offset of 8 gives 55.
        If SmollPrint = 1 Then
            'XY方向A４横印刷の場合'
            If SyuturyokuHoko = 1 Then
                'XY方向A４横小印刷の場合'
                If PrOffsetX <= 5 Then
                    PLeft = 60 - PrOffsetX
                Else
                    PLeft = 60 - 5
                End If

                If PrOffsetY <= 5 Then
                    PTop = 22 - PrOffsetY
                Else
                    PTop = 22 - 5
                End If

            Else
                'XY方向A４縦印刷の場合'
                If PrOffsetX <= 5 Then
                    PLeft = 60 - PrOffsetX
                Else
                    PLeft = 60 - 5
                End If

                If PrOffsetY <= 5 Then
                    PTop = 157 - PrOffsetY
                Else
                    PTop = 157 - 5
                End If

            End If

        Else
            'XY方向A４縦印刷の場合'
            If PrOffsetX <= 5 Then
                ' Normal print uses 20 as the left base and 15 as the top base. For example,
                ' offsets of 2 and 9 give PLeft 18 and PTop 10, because the second offset is
                ' capped at 5.
                PLeft = 20 - PrOffsetX
            Else
                PLeft = 20 - 5
            End If

            If PrOffsetY <= 5 Then
                PTop = 15 - PrOffsetY
            Else
                PTop = 15 - 5
            End If

        End If

        ' InjiTop is the running baseline for every row below. Each row's text is centred on it.
        If SmollPrint = 1 Then
            '行の始まり調整'
            InjiTop = PTop + 53
        Else
            '行の始まり調整'
            InjiTop = PTop + 110
        End If

        ' Table width is fixed: HyoBairitu × (25 + 15 × TateLine) always comes to 175, with a
        ' 25-unit heading column and 15-unit value columns before scaling. Example for 20 entries:
        ' 175 / 325 ≈ 0.538, so the heading column is about 13.5 wide, each value column about
        ' 8.1, and the font is about 4.8 pt. Small print halves every width, so the total is 87.5
        ' for up to 10 entries and (25 + 375) / 2 × 0.875 = 175 above that.
        If SmollPrint = 1 Then
            '軸の校たんと倍率'
            If KenkokuSetugoCount < 11 Then
                ' Ten columns are always ruled for 10 or fewer entries. With HyoBairitu 1 in small
                ' print the heading column is 12.5 wide and each value column 7.5. With 3 entries,
                ' columns 4 to 10 stay empty but still get separators.
                TateLine = 10
                HyoBairitu = 20 / 20
            Else
                ' The wide small table needs the full 175 width, so PLeft falls back to the
                ' 20-based margin. This overrides the 60-based value set above, and it must come
                ' after that block.
                If PrOffsetX <= 5 Then
                    PLeft = 20 - PrOffsetX
                Else
                    PLeft = 20 - 5
                End If

                ' Any count above 10 in small print gets 25 ruled columns. For example, with 14
                ' entries the heading column is 25 × 0.875 / 2 ≈ 10.94 wide and each column 15 ×
                ' 0.875 / 2 ≈ 6.56, and columns 15 to 25 stay empty.
                TateLine = 25
                HyoBairitu = 175 / 200
            End If

            '文字の大きさと倍率'
            fontsize = 9 * HyoBairitu / 2

            ' The font is rebuilt only after the scale is known. It comes to 9 × 0.875 / 2 ≈ 3.94
            ' pt for more than 10 entries and 4.5 pt otherwise. The old instance is disposed first
            ' so its resources are released.
            myFont.Dispose()
            myFont = New System.Drawing.Font(Module1.InsatuFont, fontsize, System.Drawing.FontStyle.Regular)

        Else
            '軸の校たんと倍率'
            If KenkokuSetugoCount < 11 Then
                TateLine = 10
                HyoBairitu = 20 / 20
            ElseIf KenkokuSetugoCount < 26 Then
                ' Example with 15 entries: the scale is 175 / 250 = 0.7, the heading column is
                ' 17.5 wide, each value column is 10.5, the font is 6.3 pt, and exactly 15 columns
                ' are ruled.
                TateLine = KenkokuSetugoCount
                HyoBairitu = 175 / (25 + 15 * KenkokuSetugoCount)
            ElseIf KenkokuSetugoCount >= 26 Then
                ' From 26 entries the table is fixed at 25 columns with scale 175 / 400 = 0.4375.
                ' That gives each column 6.5625 and a font of about 3.94 pt, the same as the wide
                ' small-print table.
                TateLine = 25
                HyoBairitu = 175 / 400
            End If

            '文字の大きさと倍率'
            fontsize = 9 * HyoBairitu

            myFont.Dispose()
            myFont = New System.Drawing.Font(Module1.InsatuFont, fontsize, System.Drawing.FontStyle.Regular)

        End If

        '１階柱軸力'

        If JikuHyoji = 1 And XWidth2(0) = XWidth2(1) And HariXWidth2 = 0 Then
            ' The first title is chosen under exactly the conditions that make the names loop read
            ' KenkokuSetugo1. As a result, the title and the array whose names are printed always
            ' agree.
            W = "１階柱軸力"
        ElseIf JikuHyoji = 2 And YWidth2(0) = YWidth2(1) And HariYWidth2 = 0 Then
            W = "１階柱軸力"
        ElseIf (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3 And XWidth2(0) = XWidth2(1)) _
        Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4 And YWidth2(0) = YWidth2(1)) Then
            W = "１階柱軸力"
        Else
            ' Every other combination gets the second title. That includes view 3 when
            ' NanameSinData(NTori, 0) is neither 3 nor 4.
            W = "２階柱軸力"
        End If

        ' The 3000-unit layout width keeps headings on one line, so the measured height is a
        ' single line.
        SmojiSize = g.MeasureString(W, myFont, 3000, sf)

        ' Row headings start 3 scaled units in from the left border. For example, with scale 0.7
        ' in normal print the heading starts at PLeft + 2.1.
        If SmollPrint = 1 Then
            '横の始まり'
            Xcontrol = PLeft + 3 * (HyoBairitu / 2)
        Else
            '横の始まり'
            Xcontrol = PLeft + 3 * HyoBairitu
        End If
        '縦の始まり'
        Ycontrol = InjiTop - SmojiSize.Height / 2

        ' The heading is drawn from its measured top, so its vertical centre falls on InjiTop. The
        ' x position is its left edge, so all headings are left-aligned.
        g.DrawString(W, myFont, BBrush, Xcontrol, Ycontrol)

        ' The gap below the title is 4 units (2 in small print), larger than a row's half-height
        ' of 3 (1.5). This separates the title from the table's top rule.
        If SmollPrint = 1 Then
            ''次の行
            InjiTop = InjiTop + 2
        Else
            ''次の行
            InjiTop = InjiTop + 4
        End If

        ' InjiWW1 keeps the top rule's y position, because every vertical line at the end starts
        ' there.
        InjiWW1 = InjiTop

        ' Trace for normal print: the title centre is at PTop + 110 and this top rule at PTop +
        ' 114. Each of the eight rows adds 3 + 3, so the bottom rule lands at PTop + 162. In small
        ' print the rule is at PTop + 55, each row adds 2.5, and the table ends at PTop + 75.
        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            SPoint(1).X = PLeft
            SPoint(1).Y = InjiTop
            SPoint(2).X = PLeft + 175
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            SPoint(1).X = PLeft
            SPoint(1).Y = InjiTop
            SPoint(2).X = PLeft + 87.5
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)
        Else
            SPoint(1).X = PLeft
            SPoint(1).Y = InjiTop
            SPoint(2).X = PLeft + 175
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)
        End If

        ' A row is 1.5 + 1 units tall in small print and 3 + 3 otherwise: half the height goes
        ' from the rule to the text centre, the rest from the text to the next rule.
        If SmollPrint = 1 Then
            ''次の行
            InjiTop = InjiTop + 1.5
        Else
            ''次の行
            InjiTop = InjiTop + 3
        End If

        '柱の位置'
        W = "柱の位置"

        ' The names row heading is fixed text. Only the title and the A, B, L and N headings
        ' switch between the 1 and 2 variants.
        SmojiSize = g.MeasureString(W, myFont, 3000, sf)

        If SmollPrint = 1 Then
            '横の始まり'
            Xcontrol = PLeft + 3 * (HyoBairitu / 2)
        Else
            '横の始まり'
            Xcontrol = PLeft + 3 * HyoBairitu
        End If
        '縦の始まり'
        Ycontrol = InjiTop - SmojiSize.Height / 2

        g.DrawString(W, myFont, BBrush, Xcontrol, Ycontrol)

        ' With no entries, only the row headings and rules are printed.
        If KenkokuSetugoCount <> 0 Then

            ' TState is cleared only once here, not per entry. It is set again by whichever branch
            ' handles the current entry.
            TState = 0
            ' Printing starts after PrintSetugoKaisi entries, so the first printed entry always
            ' goes in column 1. The scaling above depends on KenkokuSetugoCount, not on the number
            ' of entries left to print.
            For SKB = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                ' And and Or do not short-circuit in Visual Basic, so NanameSinData(NTori, 0) is
                ' read for every entry even when JikuHyoji is not 3. NTori must therefore be a
                ' valid first index in every view.
                If ((JikuHyoji = 1 And HariXWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And XWidth2(0) = XWidth2(1) Then

                    ' Only entries whose column 15 is "有" get a cell. Skipped entries leave their
                    ' column empty but still take up its position.
                    YOBI = KenkokuSetugo1(SKB, 15)

                    ' A skip jumps to the label just before Next, past both the name drawing and
                    ' the corner test. That entry's name cell therefore stays empty.
                    If YOBI <> "有" Then GoTo G00010
                    ' An entry number of 0 produces no name.
                    If KenkokuSetugo1(SKB, 0) = 0 Then GoTo G00010
                    ' Arbitrary names take precedence, then the default menu item, then XJikumei.
                    ' A stored name of "0" prints as blank.
                    If maincad.任意軸名ToolStripMenuItem.Checked = True Then
                        ' The stored name in column 20 is compared with the text "0", while column
                        ' 0 above is compared with the number 0.
                        If KenkokuSetugo1(SKB, 20) = "0" Then
                            W = ""
                        Else
                            W = KenkokuSetugo1(SKB, 20)
                        End If
                    ElseIf maincad.デフォルトToolStripMenuItem.Checked = True Then
                        ' The default menu item takes priority over XJikumei, so with it checked
                        ' even XJikumei = 3 prints the X prefix. With the item unchecked and
                        ' XJikumei = 3, the bare entry number is printed.
                        W = "X" & KenkokuSetugo1(SKB, 0)
                    ElseIf XJikumei = 0 Then
                        W = "X" & KenkokuSetugo1(SKB, 0)
                    ElseIf XJikumei = 3 Then
                        W = KenkokuSetugo1(SKB, 0)
                    Else
                        ' Any XJikumei other than 0 or 3 goes through JikumeiHenko with direction
                        ' 1. The matching Y branches pass direction 2.
                        JikumeiHoko = 1
                        JikumeiSuji = KenkokuSetugo1(SKB, 0)
                        ' The converted name is read back from JikuNameHen, so JikumeiHoko and
                        ' JikumeiSuji must be set before the call.
                        JikumeiHenko()
                        W = JikuNameHen
                    End If

                    ' TState records which table section this column came from, so the
                    ' corner-column test reads the same array.
                    TState = 1
                ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And YWidth2(0) = YWidth2(1) Then

                    YOBI = KenkokuSetugo1(SKB, 15)

                    If YOBI <> "有" Then GoTo G00010
                    If KenkokuSetugo1(SKB, 0) = 0 Then GoTo G00010
                    If maincad.任意軸名ToolStripMenuItem.Checked = True Then
                        If KenkokuSetugo1(SKB, 20) = "0" Then
                            W = ""
                        Else
                            W = KenkokuSetugo1(SKB, 20)
                        End If
                    ElseIf maincad.デフォルトToolStripMenuItem.Checked = True Then
                        W = "Y" & KenkokuSetugo1(SKB, 0)
                    ElseIf YJikumei = 0 Then
                        W = "Y" & KenkokuSetugo1(SKB, 0)
                    ElseIf YJikumei = 3 Then
                        W = KenkokuSetugo1(SKB, 0)
                    Else
                        JikumeiHoko = 2
                        JikumeiSuji = KenkokuSetugo1(SKB, 0)
                        JikumeiHenko()
                        W = JikuNameHen
                    End If

                    TState = 1

                ElseIf JikuHyoji = 1 _
            Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3) Then

                    ' This branch is reached only after the first one failed. For view 1 that
                    ' means the two XWidth2 entries differ or HariXWidth2 is nonzero. For view 3
                    ' it means the XWidth2 entries differ. Names then come from KenkokuSetugo2.
                    YOBI = KenkokuSetugo2(SKB, 15)

                    If YOBI <> "有" Then GoTo G00010
                    If KenkokuSetugo2(SKB, 0) = 0 Then GoTo G00010
                    If maincad.任意軸名ToolStripMenuItem.Checked = True Then
                        If KenkokuSetugo2(SKB, 20) = "0" Then
                            W = ""
                        Else
                            W = KenkokuSetugo2(SKB, 20)
                        End If
                    ElseIf maincad.デフォルトToolStripMenuItem.Checked = True Then
                        W = "X" & KenkokuSetugo2(SKB, 0)
                    ElseIf XJikumei = 0 Then
                        W = "X" & KenkokuSetugo2(SKB, 0)
                    ElseIf XJikumei = 3 Then
                        W = KenkokuSetugo2(SKB, 0)
                    Else
                        JikumeiHoko = 1
                        JikumeiSuji = KenkokuSetugo2(SKB, 0)
                        JikumeiHenko()
                        W = JikuNameHen
                    End If

                    TState = 2

                ElseIf JikuHyoji = 2 _
            Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4) Then

                    ' This is the Y counterpart of the branch above. It reads KenkokuSetugo2 when
                    ' the YWidth2 entries differ or HariYWidth2 is nonzero.
                    YOBI = KenkokuSetugo2(SKB, 15)

                    If YOBI <> "有" Then GoTo G00010
                    If KenkokuSetugo2(SKB, 0) = 0 Then GoTo G00010
                    If maincad.任意軸名ToolStripMenuItem.Checked = True Then
                        If KenkokuSetugo2(SKB, 20) = "0" Then
                            W = ""
                        Else
                            W = KenkokuSetugo2(SKB, 20)
                        End If
                    ElseIf maincad.デフォルトToolStripMenuItem.Checked = True Then
                        W = "Y" & KenkokuSetugo2(SKB, 0)
                    ElseIf YJikumei = 0 Then
                        W = "Y" & KenkokuSetugo2(SKB, 0)
                    ElseIf YJikumei = 3 Then
                        W = KenkokuSetugo2(SKB, 0)
                    Else
                        JikumeiHoko = 2
                        JikumeiSuji = KenkokuSetugo2(SKB, 0)
                        JikumeiHenko()
                        W = JikuNameHen
                    End If

                    TState = 2

                End If

                SmojiSize = g.MeasureString(W, myFont, 3000, sf)

                ' Centring example for normal print with scale 1: column 1 spans PLeft + 25 to
                ' PLeft + 40. A name 6 wide gives Xcontrol = PLeft + 25 + 15 − (6 + 15) / 2 =
                ' PLeft + 29.5, so its centre sits at PLeft + 32.5, the column's middle.
                If SmollPrint = 1 Then
                    '横の始まり'
                    Xcontrol = PLeft + 25 * (HyoBairitu / 2) + (SKB - PrintSetugoKaisi) * 15 * (HyoBairitu / 2) - (SmojiSize.Width + (15 * HyoBairitu / 2)) / 2
                Else
                    '横の始まり'
                    Xcontrol = PLeft + 25 * HyoBairitu + (SKB - PrintSetugoKaisi) * 15 * HyoBairitu - (SmojiSize.Width + (15 * HyoBairitu)) / 2
                End If
                '縦の始まり'
                Ycontrol = InjiTop - SmojiSize.Height / 2

                g.DrawString(W, myFont, BBrush, Xcontrol, Ycontrol)

                If TState = 1 Then
                    ' Column 8 equal to 0.8 marks a corner column. The mark is drawn 3 units
                    ' (small) or 6 units higher than the name, above the name within the same
                    ' cell.
                    If KenkokuSetugo1(SKB, 8) = 0.8 Then
                        W = "出隅柱"

                        ' The mark is centred in the same column with the same formula as the
                        ' name. Only its vertical offset differs.
                        SmojiSize = g.MeasureString(W, myFont, 3000, sf)
                        If SmollPrint = 1 Then
                            '横の始まり'
                            Xcontrol = PLeft + 25 * (HyoBairitu / 2) + (SKB - PrintSetugoKaisi) * 15 * (HyoBairitu / 2) - (SmojiSize.Width + (15 * HyoBairitu / 2)) / 2
                            '縦の始まり'
                            Ycontrol = InjiTop - 3 - SmojiSize.Height / 2
                        Else
                            '横の始まり'
                            Xcontrol = PLeft + 25 * HyoBairitu + (SKB - PrintSetugoKaisi) * 15 * HyoBairitu - (SmojiSize.Width + (15 * HyoBairitu)) / 2
                            '縦の始まり'
                            Ycontrol = InjiTop - 6 - SmojiSize.Height / 2
                        End If

                        g.DrawString(W, myFont, BBrush, Xcontrol, Ycontrol)
                    End If
                ElseIf TState = 2 Then
                    ' This is an exact equality test against 0.8, so only a stored value equal to
                    ' 0.8 is marked.
                    If KenkokuSetugo2(SKB, 8) = 0.8 Then
                        W = "出隅柱"

                        SmojiSize = g.MeasureString(W, myFont, 3000, sf)

                        If SmollPrint = 1 Then
                            '横の始まり'
                            Xcontrol = PLeft + 25 * (HyoBairitu / 2) + (SKB - PrintSetugoKaisi) * 15 * (HyoBairitu / 2) - (SmojiSize.Width + (15 * HyoBairitu / 2)) / 2
                            '縦の始まり'
                            Ycontrol = InjiTop - 3 - SmojiSize.Height / 2
                        Else
                            '横の始まり'
                            Xcontrol = PLeft + 25 * HyoBairitu + (SKB - PrintSetugoKaisi) * 15 * HyoBairitu - (SmojiSize.Width + (15 * HyoBairitu)) / 2
                            '縦の始まり'
                            Ycontrol = InjiTop - 6 - SmojiSize.Height / 2
                        End If

                        g.DrawString(W, myFont, BBrush, Xcontrol, Ycontrol)
                    End If
                End If
' Every skip in the names loop lands here, just before Next, so a skip moves straight on to the
' following entry.
G00010:
            Next SKB

        End If

        ' Every row ends with this same three-way rule block. Its width choice must stay in step
        ' with the top rule and the final border block, or rules of different lengths are drawn.
        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            ''次の行
            InjiTop = InjiTop + 1
            SPoint(1).X = PLeft
            SPoint(1).Y = InjiTop
            SPoint(2).X = PLeft + 175
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            ''次の行
            InjiTop = InjiTop + 1
            SPoint(1).X = PLeft
            SPoint(1).Y = InjiTop
            SPoint(2).X = PLeft + 87.5
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)
        Else
            ''次の行
            InjiTop = InjiTop + 3
            SPoint(1).X = PLeft
            SPoint(1).Y = InjiTop
            SPoint(2).X = PLeft + 175
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)
        End If

        If SmollPrint = 1 Then
            ''次の行
            InjiTop = InjiTop + 1.5
        Else
            ''次の行
            InjiTop = InjiTop + 3
        End If

        ' This heading condition matches the cases that the value loop below tests.
        If (JikuHyoji = 1 And XWidth2(0) = XWidth2(1) And HariXWidth2 = 0) Then
            W = "A1"
        ElseIf (JikuHyoji = 2 And YWidth2(0) = YWidth2(1) And HariYWidth2 = 0) Then
            W = "A1"
        ElseIf (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3 And XWidth2(0) = XWidth2(1)) _
        Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4 And YWidth2(0) = YWidth2(1)) Then
            W = "A1"
        Else
            W = "A2"
        End If

        SmojiSize = g.MeasureString(W, myFont, 3000, sf)

        If SmollPrint = 1 Then
            '横の始まり'
            Xcontrol = PLeft + 3 * (HyoBairitu / 2)
        Else
            '横の始まり'
            Xcontrol = PLeft + 3 * HyoBairitu
        End If
        '縦の始まり'
        Ycontrol = InjiTop - SmojiSize.Height / 2

        g.DrawString(W, myFont, BBrush, Xcontrol, Ycontrol)

        If KenkokuSetugoCount <> 0 Then

            For SKB = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                ' Unlike the names loop, the final Else here catches every remaining case. Each
                ' value row therefore always has a source array, and KenkokuSetugo2 is used
                ' whenever none of the four KenkokuSetugo1 tests holds.
                If JikuHyoji = 1 And XWidth2(0) = XWidth2(1) And HariXWidth2 = 0 Then
                    YOBI = KenkokuSetugo1(SKB, 15)

                    ' Value rows test only column 15, not the entry number in column 0. An entry
                    ' marked "有" whose number is 0 therefore gets values under an empty name cell.
                    If YOBI <> "有" Then GoTo G00020
                    ' Columns 6, 7, 8, 9, 10 and 12 of an entry feed the A, α, B, L, N and
                    ' joint-strength rows. All of them are formatted to two decimals except joint
                    ' strength, which uses one.
                    W = Format(KenkokuSetugo1(SKB, 6), "0.00")
                ElseIf JikuHyoji = 2 And YWidth2(0) = YWidth2(1) And HariYWidth2 = 0 Then
                    YOBI = KenkokuSetugo1(SKB, 15)

                    If YOBI <> "有" Then GoTo G00020
                    W = Format(KenkokuSetugo1(SKB, 6), "0.00")
                ElseIf JikuHyoji = 3 And NanameSinData(NTori, 0) = 3 And XWidth2(0) = XWidth2(1) Then
                    YOBI = KenkokuSetugo1(SKB, 15)

                    If YOBI <> "有" Then GoTo G00020
                    W = Format(KenkokuSetugo1(SKB, 6), "0.00")
                ElseIf JikuHyoji = 3 And NanameSinData(NTori, 0) = 4 And YWidth2(0) = YWidth2(1) Then
                    YOBI = KenkokuSetugo1(SKB, 15)

                    If YOBI <> "有" Then GoTo G00020
                    W = Format(KenkokuSetugo1(SKB, 6), "0.00")
                Else
                    YOBI = KenkokuSetugo2(SKB, 15)

                    If YOBI <> "有" Then GoTo G00020
                    W = Format(KenkokuSetugo2(SKB, 6), "0.00")
                End If

                ' Leading spaces pad the text to 10 characters. Because the x position subtracts
                ' the measured width, the padding does not move the right edge.
                If Len(W) < 10 Then W = Space(10 - Len(W)) & W

                SmojiSize = g.MeasureString(W, myFont, 3000, sf)

                ' The text's right edge is at PLeft + 22b + n × 15b, which is 3 scaled units short
                ' of column n's right boundary at 25b + n × 15b. For example, with b = 1 and n =
                ' 2, the text ends at PLeft + 52 and the boundary is at PLeft + 55.
                If SmollPrint = 1 Then
                    '横の始まり'
                    Xcontrol = PLeft + 22 * (HyoBairitu / 2) + (SKB - PrintSetugoKaisi) * 15 * (HyoBairitu / 2) - SmojiSize.Width
                Else
                    '横の始まり'
                    Xcontrol = PLeft + 22 * HyoBairitu + (SKB - PrintSetugoKaisi) * 15 * HyoBairitu - SmojiSize.Width
                End If
                '縦の始まり'
                Ycontrol = InjiTop - SmojiSize.Height / 2

                g.DrawString(W, myFont, BBrush, Xcontrol, Ycontrol)
G00020:
            Next SKB

        End If

        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            ''次の行
            InjiTop = InjiTop + 1
            SPoint(1).X = PLeft
            SPoint(1).Y = InjiTop
            SPoint(2).X = PLeft + 175
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            ''次の行
            InjiTop = InjiTop + 1
            SPoint(1).X = PLeft
            SPoint(1).Y = InjiTop
            SPoint(2).X = PLeft + 87.5
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)
        Else
            ''次の行
            InjiTop = InjiTop + 3
            SPoint(1).X = PLeft
            SPoint(1).Y = InjiTop
            SPoint(2).X = PLeft + 175
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)
        End If

        If SmollPrint = 1 Then
            ''次の行
            InjiTop = InjiTop + 1.5
        Else
            ''次の行
            InjiTop = InjiTop + 3

        End If
        '"α　補正"'
        W = "α　補正"

        SmojiSize = g.MeasureString(W, myFont, 3000, sf)

        If SmollPrint = 1 Then
            '横の始まり'
            Xcontrol = PLeft + 3 * (HyoBairitu / 2)
        Else
            '横の始まり'
            Xcontrol = PLeft + 3 * HyoBairitu
        End If
        '縦の始まり'
        Ycontrol = InjiTop - SmojiSize.Height / 2

        g.DrawString(W, myFont, BBrush, Xcontrol, Ycontrol)

        If KenkokuSetugoCount <> 0 Then

            For SKB = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                If JikuHyoji = 1 And XWidth2(0) = XWidth2(1) And HariXWidth2 = 0 Then
                    YOBI = KenkokuSetugo1(SKB, 15)

                    If YOBI <> "有" Then GoTo G00030
                    ' Format with "0.00" rounds to two places and keeps a leading zero. For
                    ' example, 0.8 prints as 0.80 and 1.234 as 1.23.
                    W = Format(KenkokuSetugo1(SKB, 7), "0.00")
                ElseIf JikuHyoji = 2 And YWidth2(0) = YWidth2(1) And HariYWidth2 = 0 Then
                    YOBI = KenkokuSetugo1(SKB, 15)

                    If YOBI <> "有" Then GoTo G00030
                    W = Format(KenkokuSetugo1(SKB, 7), "0.00")
                ElseIf JikuHyoji = 3 And NanameSinData(NTori, 0) = 3 And XWidth2(0) = XWidth2(1) Then
                    YOBI = KenkokuSetugo1(SKB, 15)

                    If YOBI <> "有" Then GoTo G00030
                    W = Format(KenkokuSetugo1(SKB, 7), "0.00")
                ElseIf JikuHyoji = 3 And NanameSinData(NTori, 0) = 4 And YWidth2(0) = YWidth2(1) Then
                    YOBI = KenkokuSetugo1(SKB, 15)

                    If YOBI <> "有" Then GoTo G00030
                    W = Format(KenkokuSetugo1(SKB, 7), "0.00")
                Else
                    YOBI = KenkokuSetugo2(SKB, 15)

                    If YOBI <> "有" Then GoTo G00030
                    W = Format(KenkokuSetugo2(SKB, 7), "0.00")
                End If

                If Len(W) < 10 Then W = Space(10 - Len(W)) & W

                SmojiSize = g.MeasureString(W, myFont, 3000, sf)

                If SmollPrint = 1 Then
                    '横の始まり'
                    Xcontrol = PLeft + 22 * (HyoBairitu / 2) + (SKB - PrintSetugoKaisi) * 15 * (HyoBairitu / 2) - SmojiSize.Width
                Else
                    '横の始まり'
                    Xcontrol = PLeft + 22 * HyoBairitu + (SKB - PrintSetugoKaisi) * 15 * HyoBairitu - SmojiSize.Width
                End If
                '縦の始まり'
                Ycontrol = InjiTop - SmojiSize.Height / 2

                g.DrawString(W, myFont, BBrush, Xcontrol, Ycontrol)
G00030:
            Next SKB

        End If

        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            ''次の行
            InjiTop = InjiTop + 1
            SPoint(1).X = PLeft
            SPoint(1).Y = InjiTop
            SPoint(2).X = PLeft + 175
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            ''次の行
            InjiTop = InjiTop + 1
            SPoint(1).X = PLeft
            SPoint(1).Y = InjiTop
            SPoint(2).X = PLeft + 87.5
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)
        Else
            ''次の行
            InjiTop = InjiTop + 3
            SPoint(1).X = PLeft
            SPoint(1).Y = InjiTop
            SPoint(2).X = PLeft + 175
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)
        End If

        If SmollPrint = 1 Then
            ''次の行
            InjiTop = InjiTop + 1.5
        Else
            ''次の行
            InjiTop = InjiTop + 3
        End If

        If (JikuHyoji = 1 And XWidth2(0) = XWidth2(1) And HariXWidth2 = 0) Then
            W = "B1"
        ElseIf (JikuHyoji = 2 And YWidth2(0) = YWidth2(1) And HariYWidth2 = 0) Then
            W = "B1"
        ElseIf (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3 And XWidth2(0) = XWidth2(1)) _
        Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4 And YWidth2(0) = YWidth2(1)) Then
            W = "B1"
        Else
            W = "B2"
        End If

        SmojiSize = g.MeasureString(W, myFont, 3000, sf)

        If SmollPrint = 1 Then
            '横の始まり'
            Xcontrol = PLeft + 3 * (HyoBairitu / 2)
        Else
            '横の始まり'
            Xcontrol = PLeft + 3 * HyoBairitu
        End If
        '縦の始まり'
        Ycontrol = InjiTop - SmojiSize.Height / 2

        g.DrawString(W, myFont, BBrush, Xcontrol, Ycontrol)

        If KenkokuSetugoCount <> 0 Then

            For SKB = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                If JikuHyoji = 1 And XWidth2(0) = XWidth2(1) And HariXWidth2 = 0 Then
                    YOBI = KenkokuSetugo1(SKB, 15)

                    If YOBI <> "有" Then GoTo G00040
                    ' Column 8 is also the value the corner test compares with 0.8, so a marked
                    ' corner column shows 0.80 in this row.
                    W = Format(KenkokuSetugo1(SKB, 8), "0.00")
                ElseIf JikuHyoji = 2 And YWidth2(0) = YWidth2(1) And HariYWidth2 = 0 Then
                    YOBI = KenkokuSetugo1(SKB, 15)

                    If YOBI <> "有" Then GoTo G00040
                    W = Format(KenkokuSetugo1(SKB, 8), "0.00")
                ElseIf JikuHyoji = 3 And NanameSinData(NTori, 0) = 3 And XWidth2(0) = XWidth2(1) Then
                    YOBI = KenkokuSetugo1(SKB, 15)

                    If YOBI <> "有" Then GoTo G00040
                    W = Format(KenkokuSetugo1(SKB, 8), "0.00")
                ElseIf JikuHyoji = 3 And NanameSinData(NTori, 0) = 4 And YWidth2(0) = YWidth2(1) Then
                    YOBI = KenkokuSetugo1(SKB, 15)

                    If YOBI <> "有" Then GoTo G00040
                    W = Format(KenkokuSetugo1(SKB, 8), "0.00")
                Else
                    YOBI = KenkokuSetugo2(SKB, 15)

                    If YOBI <> "有" Then GoTo G00040
                    W = Format(KenkokuSetugo2(SKB, 8), "0.00")
                End If

                If Len(W) < 10 Then W = Space(10 - Len(W)) & W

                SmojiSize = g.MeasureString(W, myFont, 3000, sf)

                If SmollPrint = 1 Then
                    '横の始まり'
                    Xcontrol = PLeft + 22 * (HyoBairitu / 2) + (SKB - PrintSetugoKaisi) * 15 * (HyoBairitu / 2) - SmojiSize.Width
                Else
                    '横の始まり'
                    Xcontrol = PLeft + 22 * HyoBairitu + (SKB - PrintSetugoKaisi) * 15 * HyoBairitu - SmojiSize.Width
                End If
                '縦の始まり'
                Ycontrol = InjiTop - SmojiSize.Height / 2

                g.DrawString(W, myFont, BBrush, Xcontrol, Ycontrol)
G00040:
            Next SKB

        End If

        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            ''次の行
            InjiTop = InjiTop + 1
            SPoint(1).X = PLeft
            SPoint(1).Y = InjiTop
            SPoint(2).X = PLeft + 175
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            ''次の行
            InjiTop = InjiTop + 1
            SPoint(1).X = PLeft
            SPoint(1).Y = InjiTop
            SPoint(2).X = PLeft + 87.5
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)
        Else
            ''次の行
            InjiTop = InjiTop + 3
            SPoint(1).X = PLeft
            SPoint(1).Y = InjiTop
            SPoint(2).X = PLeft + 175
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)
        End If

        If SmollPrint = 1 Then
            ''次の行
            InjiTop = InjiTop + 1.5
        Else
            ''次の行
            InjiTop = InjiTop + 3
        End If

        If (JikuHyoji = 1 And XWidth2(0) = XWidth2(1) And HariXWidth2 = 0) Then
            W = "L1"
        ElseIf (JikuHyoji = 2 And YWidth2(0) = YWidth2(1) And HariYWidth2 = 0) Then
            W = "L1"
        ElseIf (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3 And XWidth2(0) = XWidth2(1)) _
        Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4 And YWidth2(0) = YWidth2(1)) Then
            W = "L1"
        Else
            W = "L2"
        End If

        SmojiSize = g.MeasureString(W, myFont, 3000, sf)

        If SmollPrint = 1 Then
            '横の始まり'
            Xcontrol = PLeft + 3 * (HyoBairitu / 2)
        Else
            '横の始まり'
            Xcontrol = PLeft + 3 * HyoBairitu
        End If
        '縦の始まり'
        Ycontrol = InjiTop - SmojiSize.Height / 2

        g.DrawString(W, myFont, BBrush, Xcontrol, Ycontrol)

        If KenkokuSetugoCount <> 0 Then

            For SKB = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                If JikuHyoji = 1 And XWidth2(0) = XWidth2(1) And HariXWidth2 = 0 Then
                    YOBI = KenkokuSetugo1(SKB, 15)

                    If YOBI <> "有" Then GoTo G00050
                    W = Format(KenkokuSetugo1(SKB, 9), "0.00")
                ElseIf JikuHyoji = 2 And YWidth2(0) = YWidth2(1) And HariYWidth2 = 0 Then
                    YOBI = KenkokuSetugo1(SKB, 15)

                    If YOBI <> "有" Then GoTo G00050
                    W = Format(KenkokuSetugo1(SKB, 9), "0.00")
                ElseIf JikuHyoji = 3 And NanameSinData(NTori, 0) = 3 And XWidth2(0) = XWidth2(1) Then
                    YOBI = KenkokuSetugo1(SKB, 15)

                    If YOBI <> "有" Then GoTo G00050
                    W = Format(KenkokuSetugo1(SKB, 9), "0.00")
                ElseIf JikuHyoji = 3 And NanameSinData(NTori, 0) = 4 And YWidth2(0) = YWidth2(1) Then
                    YOBI = KenkokuSetugo1(SKB, 15)

                    If YOBI <> "有" Then GoTo G00050
                    W = Format(KenkokuSetugo1(SKB, 9), "0.00")
                Else
                    YOBI = KenkokuSetugo2(SKB, 15)

                    If YOBI <> "有" Then GoTo G00050
                    W = Format(KenkokuSetugo2(SKB, 9), "0.00")
                End If

                If Len(W) < 10 Then W = Space(10 - Len(W)) & W

                SmojiSize = g.MeasureString(W, myFont, 3000, sf)

                If SmollPrint = 1 Then
                    '横の始まり'
                    Xcontrol = PLeft + 22 * (HyoBairitu / 2) + (SKB - PrintSetugoKaisi) * 15 * (HyoBairitu / 2) - SmojiSize.Width
                Else
                    '横の始まり'
                    Xcontrol = PLeft + 22 * HyoBairitu + (SKB - PrintSetugoKaisi) * 15 * HyoBairitu - SmojiSize.Width
                End If
                '縦の始まり'
                Ycontrol = InjiTop - SmojiSize.Height / 2

                g.DrawString(W, myFont, BBrush, Xcontrol, Ycontrol)
G00050:
            Next SKB

        End If

        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            ''次の行
            InjiTop = InjiTop + 1
            SPoint(1).X = PLeft
            SPoint(1).Y = InjiTop
            SPoint(2).X = PLeft + 175
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            ''次の行
            InjiTop = InjiTop + 1
            SPoint(1).X = PLeft
            SPoint(1).Y = InjiTop
            SPoint(2).X = PLeft + 87.5
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)
        Else
            ''次の行
            InjiTop = InjiTop + 3
            SPoint(1).X = PLeft
            SPoint(1).Y = InjiTop
            SPoint(2).X = PLeft + 175
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)
        End If

        If SmollPrint = 1 Then
            ''次の行
            InjiTop = InjiTop + 1.5
        Else
            ''次の行
            InjiTop = InjiTop + 3
        End If

        If (JikuHyoji = 1 And XWidth2(0) = XWidth2(1) And HariXWidth2 = 0) Then
            W = "N1　値"
        ElseIf (JikuHyoji = 2 And YWidth2(0) = YWidth2(1) And HariYWidth2 = 0) Then
            W = "N1　値"
        ElseIf (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3 And XWidth2(0) = XWidth2(1)) _
        Or (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4 And YWidth2(0) = YWidth2(1)) Then
            W = "N1　値"
        Else
            W = "N2　値"
        End If

        SmojiSize = g.MeasureString(W, myFont, 3000, sf)

        If SmollPrint = 1 Then
            '横の始まり'
            Xcontrol = PLeft + 3 * (HyoBairitu / 2)
        Else
            '横の始まり'
            Xcontrol = PLeft + 3 * HyoBairitu
        End If
        '縦の始まり'
        Ycontrol = InjiTop - SmojiSize.Height / 2

        g.DrawString(W, myFont, BBrush, Xcontrol, Ycontrol)

        If KenkokuSetugoCount <> 0 Then

            For SKB = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                If JikuHyoji = 1 And XWidth2(0) = XWidth2(1) And HariXWidth2 = 0 Then
                    YOBI = KenkokuSetugo1(SKB, 15)

                    If YOBI <> "有" Then GoTo G00060
                    W = Format(KenkokuSetugo1(SKB, 10), "0.00")
                ElseIf JikuHyoji = 2 And YWidth2(0) = YWidth2(1) And HariYWidth2 = 0 Then
                    YOBI = KenkokuSetugo1(SKB, 15)

                    If YOBI <> "有" Then GoTo G00060
                    W = Format(KenkokuSetugo1(SKB, 10), "0.00")
                ElseIf JikuHyoji = 3 And NanameSinData(NTori, 0) = 3 And XWidth2(0) = XWidth2(1) Then
                    YOBI = KenkokuSetugo1(SKB, 15)

                    If YOBI <> "有" Then GoTo G00060
                    W = Format(KenkokuSetugo1(SKB, 10), "0.00")
                ElseIf JikuHyoji = 3 And NanameSinData(NTori, 0) = 4 And YWidth2(0) = YWidth2(1) Then
                    YOBI = KenkokuSetugo1(SKB, 15)

                    If YOBI <> "有" Then GoTo G00060
                    W = Format(KenkokuSetugo1(SKB, 10), "0.00")
                Else
                    YOBI = KenkokuSetugo2(SKB, 15)

                    If YOBI <> "有" Then GoTo G00060
                    W = Format(KenkokuSetugo2(SKB, 10), "0.00")
                End If

                If Len(W) < 10 Then W = Space(10 - Len(W)) & W

                SmojiSize = g.MeasureString(W, myFont, 3000, sf)

                If SmollPrint = 1 Then
                    '横の始まり'
                    Xcontrol = PLeft + 22 * (HyoBairitu / 2) + (SKB - PrintSetugoKaisi) * 15 * (HyoBairitu / 2) - SmojiSize.Width
                Else
                    '横の始まり'
                    Xcontrol = PLeft + 22 * HyoBairitu + (SKB - PrintSetugoKaisi) * 15 * HyoBairitu - SmojiSize.Width
                End If
                '縦の始まり'
                Ycontrol = InjiTop - SmojiSize.Height / 2

                g.DrawString(W, myFont, BBrush, Xcontrol, Ycontrol)
G00060:
            Next SKB

        End If

        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            ''次の行
            InjiTop = InjiTop + 1
            SPoint(1).X = PLeft
            SPoint(1).Y = InjiTop
            SPoint(2).X = PLeft + 175
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            ''次の行
            InjiTop = InjiTop + 1
            SPoint(1).X = PLeft
            SPoint(1).Y = InjiTop
            SPoint(2).X = PLeft + 87.5
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)
        Else
            ''次の行
            InjiTop = InjiTop + 3
            SPoint(1).X = PLeft
            SPoint(1).Y = InjiTop
            SPoint(2).X = PLeft + 175
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)
        End If

        If SmollPrint = 1 Then
            ''次の行
            InjiTop = InjiTop + 1.5
        Else
            ''次の行
            InjiTop = InjiTop + 3
        End If

        ' The joint strength and hardware rows have no 1 or 2 variant, unlike the title and the A,
        ' B, L and N rows.
        W = "接合耐力 (kN)"

        SmojiSize = g.MeasureString(W, myFont, 3000, sf)

        If SmollPrint = 1 Then
            '横の始まり'
            Xcontrol = PLeft + 3 * (HyoBairitu / 2)
        Else
            '横の始まり'
            Xcontrol = PLeft + 3 * HyoBairitu
        End If
        '縦の始まり'
        Ycontrol = InjiTop - SmojiSize.Height / 2

        g.DrawString(W, myFont, BBrush, Xcontrol, Ycontrol)

        If KenkokuSetugoCount <> 0 Then

            For SKB = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                ' The five-way source choice here is the same as in the A to N rows, so every
                ' numeric cell in one column reads from the same array.
                If JikuHyoji = 1 And XWidth2(0) = XWidth2(1) And HariXWidth2 = 0 Then
                    YOBI = KenkokuSetugo1(SKB, 15)

                    If YOBI <> "有" Then GoTo G00070
                    ' The "*" is appended before padding and measuring, so the right-aligned
                    ' position is computed for the number plus the asterisk.
                    W = Format(KenkokuSetugo1(SKB, 12), "0.0") & "*"
                ElseIf JikuHyoji = 2 And YWidth2(0) = YWidth2(1) And HariYWidth2 = 0 Then
                    YOBI = KenkokuSetugo1(SKB, 15)

                    If YOBI <> "有" Then GoTo G00070
                    W = Format(KenkokuSetugo1(SKB, 12), "0.0") & "*"
                ElseIf JikuHyoji = 3 And NanameSinData(NTori, 0) = 3 And XWidth2(0) = XWidth2(1) Then
                    YOBI = KenkokuSetugo1(SKB, 15)

                    If YOBI <> "有" Then GoTo G00070
                    W = Format(KenkokuSetugo1(SKB, 12), "0.0") & "*"
                ElseIf JikuHyoji = 3 And NanameSinData(NTori, 0) = 4 And YWidth2(0) = YWidth2(1) Then
                    YOBI = KenkokuSetugo1(SKB, 15)

                    If YOBI <> "有" Then GoTo G00070
                    W = Format(KenkokuSetugo1(SKB, 12), "0.0") & "*"
                Else
                    YOBI = KenkokuSetugo2(SKB, 15)

                    If YOBI <> "有" Then GoTo G00070
                    W = Format(KenkokuSetugo2(SKB, 12), "0.0") & "*"
                End If

                ' Example: 12.3 formats as "12.3*", five characters, so five spaces are added.
                ' 123456.7 gives nine characters and one space.
                If Len(W) < 10 Then W = Space(10 - Len(W)) & W

                SmojiSize = g.MeasureString(W, myFont, 3000, sf)

                If SmollPrint = 1 Then
                    '横の始まり'
                    Xcontrol = PLeft + 22 * (HyoBairitu / 2) + (SKB - PrintSetugoKaisi) * 15 * (HyoBairitu / 2) - SmojiSize.Width
                Else
                    '横の始まり'
                    Xcontrol = PLeft + 22 * HyoBairitu + (SKB - PrintSetugoKaisi) * 15 * HyoBairitu - SmojiSize.Width
                End If
                '縦の始まり'
                Ycontrol = InjiTop - SmojiSize.Height / 2

                ' The asterisk is removed only for drawing, so the printed number ends one
                ' asterisk width short of the other rows' right edge. Reordering this with the
                ' measure call changes the column alignment.
                W = Strings.Left(W, Len(W) - 1)
                g.DrawString(W, myFont, BBrush, Xcontrol, Ycontrol)
G00070:
            Next SKB

        End If

        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            ''次の行
            InjiTop = InjiTop + 1
            SPoint(1).X = PLeft
            SPoint(1).Y = InjiTop
            SPoint(2).X = PLeft + 175
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            ''次の行
            InjiTop = InjiTop + 1
            SPoint(1).X = PLeft
            SPoint(1).Y = InjiTop
            SPoint(2).X = PLeft + 87.5
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)
        Else
            ''次の行
            InjiTop = InjiTop + 3
            SPoint(1).X = PLeft
            SPoint(1).Y = InjiTop
            SPoint(2).X = PLeft + 175
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)
        End If

        If SmollPrint = 1 Then
            ''次の行
            InjiTop = InjiTop + 1.5
        Else
            ''次の行
            InjiTop = InjiTop + 3
        End If

        ' KanaKanriCHK only changes the row heading. The cells show column 13 either way.
        If KanaKanriCHK = True Then
            W = "告示　表三"
        Else
            W = "金物　符号"
        End If

        SmojiSize = g.MeasureString(W, myFont, 3000, sf)

        If SmollPrint = 1 Then
            '横の始まり'
            Xcontrol = PLeft + 3 * (HyoBairitu / 2)
        Else
            '横の始まり'
            Xcontrol = PLeft + 3 * HyoBairitu
        End If
        '縦の始まり'
        Ycontrol = InjiTop - SmojiSize.Height / 2

        g.DrawString(W, myFont, BBrush, Xcontrol, Ycontrol)

        If KenkokuSetugoCount <> 0 Then

            For SKB = 1 + PrintSetugoKaisi To KenkokuSetugoCount
                ' The same five-way choice again, so the code row reads column 13 from whichever
                ' array the numeric rows used for that entry.
                If JikuHyoji = 1 And XWidth2(0) = XWidth2(1) And HariXWidth2 = 0 Then
                    YOBI = KenkokuSetugo1(SKB, 15)

                    If YOBI <> "有" Then GoTo G00080
                    ' Column 13 is printed as stored, with no number formatting.
                    W = KenkokuSetugo1(SKB, 13)
                ElseIf JikuHyoji = 2 And YWidth2(0) = YWidth2(1) And HariYWidth2 = 0 Then
                    YOBI = KenkokuSetugo1(SKB, 15)

                    If YOBI <> "有" Then GoTo G00080
                    W = KenkokuSetugo1(SKB, 13)
                ElseIf JikuHyoji = 3 And NanameSinData(NTori, 0) = 3 And XWidth2(0) = XWidth2(1) Then
                    YOBI = KenkokuSetugo1(SKB, 15)

                    If YOBI <> "有" Then GoTo G00080
                    W = KenkokuSetugo1(SKB, 13)
                ElseIf JikuHyoji = 3 And NanameSinData(NTori, 0) = 4 And YWidth2(0) = YWidth2(1) Then
                    YOBI = KenkokuSetugo1(SKB, 15)

                    If YOBI <> "有" Then GoTo G00080
                    W = KenkokuSetugo1(SKB, 13)
                Else
                    YOBI = KenkokuSetugo2(SKB, 15)

                    If YOBI <> "有" Then GoTo G00080
                    W = KenkokuSetugo2(SKB, 13)
                End If

                ' Column 13 text longer than 10 characters gets no padding. It is still
                ' right-aligned by the subtraction below, so it simply extends further left.
                If Len(W) < 10 Then W = Space(10 - Len(W)) & W

                SmojiSize = g.MeasureString(W, myFont, 3000, sf)

                If SmollPrint = 1 Then
                    '横の始まり'
                    Xcontrol = PLeft + 22 * (HyoBairitu / 2) + (SKB - PrintSetugoKaisi) * 15 * (HyoBairitu / 2) - SmojiSize.Width
                Else
                    '横の始まり'
                    Xcontrol = PLeft + 22 * HyoBairitu + (SKB - PrintSetugoKaisi) * 15 * HyoBairitu - SmojiSize.Width
                End If
                '縦の始まり'
                Ycontrol = InjiTop - SmojiSize.Height / 2

                g.DrawString(W, myFont, BBrush, Xcontrol, Ycontrol)

G00080:
            Next SKB

        End If


        ' The bottom rule closes the table. The vertical lines are drawn from InjiWW1 down to this
        ' final InjiTop, so they must come after all rows.
        If SmollPrint = 1 And KenkokuSetugoCount > 10 Then
            ''次の行
            InjiTop = InjiTop + 1
            ' In the wide small table, the bottom rule, right border and all 25 separators share
            ' InjiWW1 and this InjiTop. The grid therefore spans exactly the eight rows.
            SPoint(1).X = PLeft
            SPoint(1).Y = InjiTop
            SPoint(2).X = PLeft + 175
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)

            SPoint(1).X = PLeft + 175
            SPoint(1).Y = InjiWW1
            SPoint(2).X = PLeft + 175
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)

            ' This line separates the heading column from the first value column, at 25 scaled
            ' units.
            SPoint(1).X = PLeft + 25 * HyoBairitu / 2
            ' The heading column boundary is at 25b / 2. For b = 0.875 that is about PLeft +
            ' 10.94.
            SPoint(1).Y = InjiWW1
            SPoint(2).X = PLeft + 25 * HyoBairitu / 2
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)

            ' With HyoBairitu = 0.875 the 25th line lands at PLeft + 175, the same place as the
            ' right border drawn above.
            For SKB = 1 To TateLine

                ' Separator SKB sits at PLeft + 25b/2 + SKB × 15b/2. With b = 0.875, separator 1
                ' is at PLeft + 17.5 and separator 25 at PLeft + 175.
                SPoint(1).X = PLeft + 25 * HyoBairitu / 2 + SKB * 15 * HyoBairitu / 2
                SPoint(1).Y = InjiWW1
                SPoint(2).X = PLeft + 25 * HyoBairitu / 2 + SKB * 15 * HyoBairitu / 2
                SPoint(2).Y = InjiTop
                g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)
            Next
        ElseIf SmollPrint = 1 And KenkokuSetugoCount <= 10 Then
            ''次の行
            InjiTop = InjiTop + 1
            SPoint(1).X = PLeft
            SPoint(1).Y = InjiTop
            SPoint(2).X = PLeft + 87.5
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)

            ' The narrow small table's right border at 87.5 matches the length of the horizontal
            ' rules drawn for 10 or fewer entries.
            SPoint(1).X = PLeft + 87.5
            SPoint(1).Y = InjiWW1
            SPoint(2).X = PLeft + 87.5
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)

            SPoint(1).X = PLeft + 25 * HyoBairitu / 2
            SPoint(1).Y = InjiWW1
            SPoint(2).X = PLeft + 25 * HyoBairitu / 2
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)

            ' The right border at 87.5 is 25/2 + 10 × 15/2 with HyoBairitu = 1, so only the 9
            ' inner separators are drawn here.
            For SKB = 1 To TateLine - 1

                ' With b = 1, the separators fall at PLeft + 20, 27.5 and so on, up to PLeft + 80
                ' for SKB = 9.
                SPoint(1).X = PLeft + 25 * HyoBairitu / 2 + SKB * 15 * HyoBairitu / 2
                SPoint(1).Y = InjiWW1
                SPoint(2).X = PLeft + 25 * HyoBairitu / 2 + SKB * 15 * HyoBairitu / 2
                SPoint(2).Y = InjiTop
                g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)
            Next
        Else
            ''次の行
            InjiTop = InjiTop + 3
            SPoint(1).X = PLeft
            SPoint(1).Y = InjiTop
            SPoint(2).X = PLeft + 175
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)

            SPoint(1).X = PLeft + 175
            SPoint(1).Y = InjiWW1
            SPoint(2).X = PLeft + 175
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)

            ' The heading column boundary is at PLeft + 25 at scale 1 and PLeft + 17.5 at scale
            ' 0.7.
            SPoint(1).X = PLeft + 25 * HyoBairitu
            SPoint(1).Y = InjiWW1
            SPoint(2).X = PLeft + 25 * HyoBairitu
            SPoint(2).Y = InjiTop
            g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)

            ' The right border at PLeft + 175 equals 25 × HyoBairitu + TateLine × 15 × HyoBairitu,
            ' so the separator after the last column would fall on it. That is why the loop stops
            ' at TateLine - 1.
            For SKB = 1 To TateLine - 1

                ' Example with 15 entries (b = 0.7): separators fall at PLeft + 28, 38.5 and so
                ' on, up to PLeft + 164.5 for SKB = 14. The 15th boundary, at 175, is the right
                ' border.
                SPoint(1).X = PLeft + 25 * HyoBairitu + SKB * 15 * HyoBairitu
                SPoint(1).Y = InjiWW1
                SPoint(2).X = PLeft + 25 * HyoBairitu + SKB * 15 * HyoBairitu
                SPoint(2).Y = InjiTop
                g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)
            Next
        End If

        ' The left border is drawn for every layout, which is why it sits outside the branches
        ' above.
        SPoint(1).X = PLeft
        SPoint(1).Y = InjiWW1
        SPoint(2).X = PLeft
        SPoint(2).Y = InjiTop
        g.DrawLine(ppenBLACK, SPoint(1).X, SPoint(1).Y, SPoint(2).X, SPoint(2).Y)

        ' All four drawing objects created in this method are released here. g belongs to the
        ' caller and is not disposed.
        sf.Dispose()
        myFont.Dispose()
        BBrush.Dispose()
        ppenBLACK.Dispose()

    End Sub
End Class
