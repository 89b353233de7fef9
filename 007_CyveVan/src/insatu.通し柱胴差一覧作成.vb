' Draws a printed page about the joints between through-columns and girts onto the Graphics
' surface it is given. The page has a centred title, a table with one row for each entry of
' HasiraDosasi, and a legend table that explains joint types T1 to T3. Before drawing, and again
' after it, the method checks PTypeChk, helper executables in the startup folder, a work file in
' TempPath, running processes and stored settings, and it closes the form when those checks fail.
' Every position is PLeft or PTop plus a fixed offset. InjiTop moves down the page in steps of 3,
' while InjiWW1 and InjiWW2 keep the row where each set of vertical rules starts. Any runtime
' error jumps to PERR01, which draws a large "Print Error" instead.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub 通し柱胴差一覧作成(ByVal g As Graphics)

        Dim DT As String
        Dim fldt As Date
        Dim f As Font
        Dim i As Integer
        Dim msize As Single
        Dim myBr As System.Drawing.SolidBrush
        Dim pFound As Boolean

        Dim myPn As System.Drawing.Pen = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        myBr = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))

        msize = 9
        ' The font is replaced at each size change, and the old instance is disposed first, so
        ' only one font object is alive at a time.
        f = New Font(InsatuFont, msize, FontStyle.Regular)

        Dim p As System.Diagnostics.Process
        Dim X As Single
        Dim Y As Single

        Dim sf As StringFormat = New StringFormat()

        ' From here on, any runtime error goes to PERR01. That includes a failed file read, a date
        ' that cannot be converted, invalid Base64 and errors while drawing.
        On Error GoTo PERR01

        ' The checks run only when PTypeChk is not 1 on entry. A value of 1 skips them and goes
        ' straight to drawing.
        If PTypeChk <> 1 Then
            ' If any of the three executables is present, the work-file branch runs. Otherwise the
            ' stored-setting branch below runs.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                ' If the work file is missing, PTypeChk becomes 1, and the test after this block
                ' then closes the form.
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)

                    ' The work file must hold three lines in this order: a mode label, USBID and a
                    ' date. The third line is converted to a Date when it is assigned.
                    DT = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    fldt = LineInput(fileNO)

                    FileClose(fileNO)

                    ' The mode label selects which process name to look for and which PTypeChk
                    ' value to set. The three branches are otherwise identical.
                    If DT = "一般壁量計算" Then
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff counts whole day boundaries between Datechk and the
                                ' file date, in either direction. If the file date is one day
                                ' after Datechk, the result is 1 and the form is closed. Close
                                ' does not leave this method, so execution carries on below.
                                If Math.Abs(DateDiff("d", Datechk, fldt)) >= 1 Then
                                    Close()
                                Else
                                    PTypeChk = 2789100
                                End If
                                ' The search stops at the first matching process. If no process
                                ' matches, pFound stays False and PTypeChk is set to 1.
                                pFound = True
                                Exit For
                            End If
                        Next
                        If Not pFound Then PTypeChk = 1
                    ElseIf DT = "一般壁量計算Pro" Then
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, fldt)) >= 1 Then
                                    Close()
                                Else
                                    PTypeChk = 2789200
                                End If
                                pFound = True
                                Exit For
                            End If
                        Next
                        If Not pFound Then PTypeChk = 1
                    ElseIf DT = "性能表示計算" Then
                        For Each p In System.Diagnostics.Process.GetProcesses()
                            If p.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, fldt)) >= 1 Then
                                    Close()
                                Else
                                    PTypeChk = 3780268
                                End If
                                pFound = True
                                Exit For
                            End If
                        Next
                        If Not pFound Then PTypeChk = 1
                    Else
                        ' Any other mode label also ends with PTypeChk at 1, which leads to the
                        ' form closing.
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' The stored setting is read as Base64 text and decoded as UTF-8. Text that is not
                ' valid Base64 raises an error, which is handled at PERR01.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then Close()
                Dim arrBinary() As Byte = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(arrBinary)
                ' Time_PASSWORD1(0) is built from the two middle characters of each setting Ktsc01
                ' to Ktsc04. A setting counts only if it is exactly four characters long, so
                ' "a12b" contributes "12".
                Time_PASSWORD1(0) = ""
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)

                ' Time_PASSWORD1(3) is built from ProNo01 to ProNo04 under the current-user key
                ' abhKbPw, using the same rule. Time_PASSWORD1(2) joins ProNo08, ProNo09 and
                ' ProNo10 with hyphens. If the key does not exist, both stay empty.
                Time_PASSWORD1(3) = ""
                Dim regkey4 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
                regkey4 = regkey4.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If regkey4 Is Nothing Then
                Else
                    W = regkey4.GetValue("ProNo01")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)
                    W = regkey4.GetValue("ProNo02")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = regkey4.GetValue("ProNo03")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    W = regkey4.GetValue("ProNo04")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)

                    Time_PASSWORD1(2) = regkey4.GetValue("ProNo08")
                    W = regkey4.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = regkey4.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If

                ' PTypeChk is reset to 1 first, so the form closes unless PasswordCHK39 sets
                ' another value.
                PTypeChk = 1
                If PASSWORD1 <> "" Then Call PasswordCHK39()

                If PTypeChk = 1 Then Close()
            End If

            ' This catches every path inside the check that left PTypeChk at 1.
            If PTypeChk = 1 Then Close()

        End If

        ' The 12-point title is centred across the 180-wide table. For example, text 60 wide
        ' starts at PLeft + 60.
        msize = 12
        f.Dispose()
        f = New Font(InsatuFont, msize, FontStyle.Regular)

        W = "胴差と通し柱の接合部"
        Dim sz As SizeF = g.MeasureString(W, f, 5000, sf)
        X = PLeft + (180 - sz.Width) / 2     '印字開始位置
        Y = PTop + 2
        g.DrawString(W, f, Brushes.Black, X, Y)


        msize = 9
        f.Dispose()
        f = New Font(InsatuFont, msize, FontStyle.Regular)

        ' This thin width is used for every rule in both tables.
        myPn.Width = 0.1!

        ' InjiWW1 keeps the top edge of the first table, so its vertical rules can be drawn once
        ' the row count is known.
        InjiTop = PTop + 10
        InjiWW1 = InjiTop
        g.DrawLine(myPn, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Header text is centred vertically on InjiTop. The horizontal centres 12.5, 37.5, 65 and
        ' 95 are the midpoints of the columns bounded by the vertical rules at 0, 25, 50, 80 and
        ' 110. The joint-type text is left-aligned at 115.
        InjiTop = InjiTop + 3
        W = "Ｙ座標"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 12.5 - sz.Width / 2     '印字開始位置
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        W = "Ｘ座標"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 37.5 - sz.Width / 2     '印字開始位置
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        W = "１階の柱"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 65 - sz.Width / 2     '印字開始位置
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        W = "２階の柱"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 95 - sz.Width / 2     '印字開始位置
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        W = "胴差と通し柱の接合部"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 115
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        InjiTop = InjiTop + 3
        W = "１階・２階とも出隅端の場合   ： T1"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 115
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        InjiTop = InjiTop + 3
        W = "mm"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 12.5 - sz.Width / 2     '印字開始位置
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        ' This reuses the width measured for "mm", so the second unit label is centred in the X
        ' column.
        X = PLeft + 37.5 - sz.Width / 2     '印字開始位置
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        W = "出隅柱：○"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 65 - sz.Width / 2     '印字開始位置
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        ' This reuses the measured width of the corner-column legend, so the 2nd-floor column gets
        ' the same label.
        X = PLeft + 95 - sz.Width / 2     '印字開始位置
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        W = "２階が出隅端の場合　　　　   ： T2"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 115
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        InjiTop = InjiTop + 3
        W = "その他：×"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 65 - sz.Width / 2     '印字開始位置
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        X = PLeft + 95 - sz.Width / 2     '印字開始位置
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        W = "胴差と通し柱の接合部に90×90"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 115
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        InjiTop = InjiTop + 3
        W = "の筋かいが接合する場合       ： T3"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 115
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)


        ' Rows are drawn from the last index down to 0, so entry HasiraDosasiCount - 1 appears
        ' first. Each row adds 6: a rule 3 below the previous line, then text 3 below that rule. A
        ' count of 0 draws no rows.
        For i = HasiraDosasiCount - 1 To 0 Step -1
            InjiTop = InjiTop + 3
            g.DrawLine(myPn, PLeft, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3

            ' Coordinates are right-aligned so that they end at 20, inside the 0–25 column. Val
            ' turns non-numeric text into 0, which prints as "0.0". The value 12345.67 prints as
            ' "12,345.7".
            W = Format(Val(HasiraDosasi(i, 0)), "###,##0.0")
            sz = g.MeasureString(W, f, 5000, sf)
            X = PLeft + 20 - sz.Width      '印字開始位置
            Y = InjiTop - sz.Height / 2
            g.DrawString(W, f, Brushes.Black, X, Y)
            W = Format(Val(HasiraDosasi(i, 1)), "###,##0.0")
            sz = g.MeasureString(W, f, 5000, sf)
            X = PLeft + 45 - sz.Width      '印字開始位置
            Y = InjiTop - sz.Height / 2
            g.DrawString(W, f, Brushes.Black, X, Y)
            ' Only a value of exactly 1 prints ○. Any other value, including empty text, prints ×.
            If Val(HasiraDosasi(i, 2)) = 1 Then
                W = "○"
            Else
                W = "×"
            End If
            sz = g.MeasureString(W, f, 5000, sf)
            X = PLeft + 65 - sz.Width / 2     '印字開始位置
            Y = InjiTop - sz.Height / 2
            g.DrawString(W, f, Brushes.Black, X, Y)
            If Val(HasiraDosasi(i, 3)) = 1 Then
                W = "○"
            Else
                W = "×"
            End If
            sz = g.MeasureString(W, f, 5000, sf)
            X = PLeft + 95 - sz.Width / 2     '印字開始位置
            Y = InjiTop - sz.Height / 2
            g.DrawString(W, f, Brushes.Black, X, Y)

            ' Codes 1 and 31 print T1, codes 2 and 32 print T2, and 33 prints T3. Anything else
            ' prints "---". The text is centred at 145, the midpoint of the 110–180 column.
            If Val(HasiraDosasi(i, 4)) = 1 Or Val(HasiraDosasi(i, 4)) = 31 Then
                W = "T1"
            ElseIf Val(HasiraDosasi(i, 4)) = 2 Or Val(HasiraDosasi(i, 4)) = 32 Then
                W = "T2"
            ElseIf Val(HasiraDosasi(i, 4)) = 33 Then
                W = "T3"
            Else
                W = "---"
            End If
            sz = g.MeasureString(W, f, 5000, sf)
            X = PLeft + 145 - sz.Width / 2     '印字開始位置
            Y = InjiTop - sz.Height / 2
            g.DrawString(W, f, Brushes.Black, X, Y)
        Next

        ' After the closing rule, the vertical rules run from InjiWW1 down to the final row, at
        ' the same offsets used to centre the columns.
        InjiTop = InjiTop + 3
        g.DrawLine(myPn, PLeft, InjiTop, PLeft + 180, InjiTop)

        g.DrawLine(myPn, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(myPn, PLeft + 25, InjiWW1, PLeft + 25, InjiTop)
        g.DrawLine(myPn, PLeft + 50, InjiWW1, PLeft + 50, InjiTop)
        g.DrawLine(myPn, PLeft + 80, InjiWW1, PLeft + 80, InjiTop)
        g.DrawLine(myPn, PLeft + 110, InjiWW1, PLeft + 110, InjiTop)

        g.DrawLine(myPn, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' InjiWW1 is reused as the top of the legend table. InjiWW2, set under the legend heading,
        ' lets the divider at 15 start below the heading, while the dividers at 0, 95 and 180 span
        ' the heading too.
        InjiTop = InjiTop + 3
        InjiWW1 = InjiTop
        g.DrawLine(myPn, PLeft, InjiTop, PLeft + 180, InjiTop)


        msize = 9
        f.Dispose()
        f = New Font(InsatuFont, msize, FontStyle.Regular)

        InjiTop = InjiTop + 3
        W = "通し柱と胴差の条件"
        sz = g.MeasureString(W, f, 5000, sf)
        ' The two headings are centred at 47.5 and 137.5, the midpoints of the 0–95 and 95–180
        ' spans. The T labels are centred at 7.5, inside the 0–15 column, and the other text is
        ' left-aligned at 20 or 100.
        X = PLeft + 47.5 - sz.Width / 2     '印字開始位置
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        W = "仕　　口"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 137.5 - sz.Width / 2     '印字開始位置
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        InjiTop = InjiTop + 3
        InjiWW2 = InjiTop
        g.DrawLine(myPn, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        W = "T1"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 7.5 - sz.Width / 2     '印字開始位置
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        W = "通し柱の片側に胴差がとりつく場合"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 20     '印字開始位置
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        W = "胴差を柱にかたぎ大入れ短ほぞ差しの上、"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 100     '印字開始位置
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        InjiTop = InjiTop + 3
        W = "羽子板ボルト、かね折り金物又は同等以上の仕口"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 100     '印字開始位置
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        InjiTop = InjiTop + 3
        g.DrawLine(myPn, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        W = "T2"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 7.5 - sz.Width / 2     '印字開始位置
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        W = "通し柱の両側に胴差がとりつく場合"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 20     '印字開始位置
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        W = "胴差を柱にかたぎ大入れ短ほぞ差しの上、"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 100     '印字開始位置
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        InjiTop = InjiTop + 3
        W = "短ざく金物又は同等以上の仕口で胴差相互を緊結"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 100     '印字開始位置
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        InjiTop = InjiTop + 3
        g.DrawLine(myPn, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3
        W = "T3"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 7.5 - sz.Width / 2     '印字開始位置
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        W = "通し柱と胴差の接合部の近くに断面寸法90×90mm"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 20     '印字開始位置
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        W = "胴差を柱に15kN用引き寄せ金物を"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 100     '印字開始位置
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        InjiTop = InjiTop + 3
        W = "以上の木製筋かいがとりつく場合"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 20     '印字開始位置
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        W = "水平に用いて緊結"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 100     '印字開始位置
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        InjiTop = InjiTop + 3
        W = "（通し柱が建物の出隅にあるか、筋かい壁が"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 20     '印字開始位置
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        W = "又は同等以上の仕口"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 100     '印字開始位置
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        InjiTop = InjiTop + 3
        W = "外壁と直行して接する場合）"
        sz = g.MeasureString(W, f, 5000, sf)
        X = PLeft + 20     '印字開始位置
        Y = InjiTop - sz.Height / 2
        g.DrawString(W, f, Brushes.Black, X, Y)

        InjiTop = InjiTop + 3
        g.DrawLine(myPn, PLeft, InjiTop, PLeft + 180, InjiTop)

        g.DrawLine(myPn, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(myPn, PLeft + 15, InjiWW2, PLeft + 15, InjiTop)
        g.DrawLine(myPn, PLeft + 95, InjiWW1, PLeft + 95, InjiTop)
        g.DrawLine(myPn, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)


        ' The drawing objects are released here, because the second check below does not draw
        ' anything.
        f.Dispose()
        myPn.Dispose()
        myBr.Dispose()

        ' Only the first executable found, checked in the order Ka5HspCk2, Ka5HspCk3, Ka5HspCk1,
        ' is tested. If its process is running, the method returns. If it is not, control falls
        ' through to Close.
        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Then
                For Each p In System.Diagnostics.Process.GetProcesses()
                    If p.ProcessName = "Ka5HspCk2" Then Exit Sub
                Next
            ElseIf Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
                For Each p In System.Diagnostics.Process.GetProcesses()
                    If p.ProcessName = "Ka5HspCk3" Then Exit Sub
                Next
            ElseIf Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Then
                For Each p In System.Diagnostics.Process.GetProcesses()
                    If p.ProcessName = "Ka5HspCk1" Then Exit Sub
                Next
            Else
                ' When none of the executables exists, the stored setting is decoded again. The
                ' method returns only if its first five characters and its last three characters
                ' each match one of the listed constants.
                W = GetSetting(RG1REED, RG2REED, RG3REED)
                If W <> "" Then
                    Dim arrBinary() As Byte = System.Convert.FromBase64String(W)
                    W = System.Text.Encoding.UTF8.GetString(arrBinary)
                    If Strings.Left(W, 5) = abcKbPw Or Strings.Left(W, 5) = RbcKbPw Then
                        If Strings.Right(W, 3) = abdKbPw Or Strings.Right(W, 3) = RbdKbPw Or Strings.Right(W, 3) = abeKbPw Then Exit Sub
                    End If
                End If
            End If

            ' Every outcome that did not return above reaches this point, after the page has
            ' already been drawn.
            Close()
        End If

        Exit Sub

' The error handler draws 72-point bold silver text, centred horizontally on 105 regardless of
' PLeft, and vertically on PTop + 140. Text 100 wide starts at X = 55. After disposing, it leaves
' through End Sub.
PERR01:     'プリンタエラー

        msize = 72
        f.Dispose()
        f = New Font("ＭＳ ゴシック", msize, FontStyle.Bold)
        W = "Print Error"
        sz = g.MeasureString(W, f, 5000, sf)
        X = ((210 / 2) - (sz.Width / 2))     '印字開始位置
        Y = PTop + 140 - (sz.Height / 2)     '項目名の印字
        g.DrawString(W, f, Brushes.Silver, X, Y)
        f.Dispose()
        myPn.Dispose()
        myBr.Dispose()

    End Sub

End Class
