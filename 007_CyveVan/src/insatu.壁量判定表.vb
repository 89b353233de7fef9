Imports Microsoft.Win32
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the wall-quantity judgment sheet onto g, in millimetres, from the shared calculation
    ''' arrays. Tables are stacked downward by advancing InjiTop: required wall amounts, the article
    ''' 46 comparison, then optionally eccentricity and wall ratio. Every table lists floors from
    ''' the top down, and Kaidate decides how many are printed: 0 prints floor 1 only, 1 prints
    ''' floors 2 and 1, any other value prints floors 3, 2 and 1. Per-floor arrays are read at
    ''' indexes 1 to 3. The product licence is checked before drawing and again after it.
    ''' </summary>
    Private Sub 壁量判定表(ByVal g As System.Drawing.Graphics)
        ' Black pen whose width is changed as drawing goes on. Each DrawLine uses whatever width
        ' was set last, so moving a line between blocks can change its weight.
        Dim PenX As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' Font sizes here are in points, because this Font constructor takes its size in points.
        ' The millimetre PageUnit set below changes coordinates and pen widths, not text size.
        ' fontHei is reassigned before each new font: 12 for the title, 9 for every table body, 7
        ' for the wall-ratio footnote and 72 for the error text.
        Dim fontHei As Single = 9
        ' fnt is replaced rather than resized, and each replacement disposes the previous instance
        ' first. This first 9 pt instance is disposed before any text is drawn: by the title step,
        ' or by ErrorPrint if the licence block raises first. The last instance is disposed just
        ' before the normal Exit Sub or at the end of ErrorPrint.
        Dim fnt As New System.Drawing.Font(InsatuFont, fontHei, FontStyle.Regular)
        ' MeasureString reports in the Graphics page unit, so sizen holds millimetres once
        ' PageUnit is set. Its Width drives centring and right alignment, and its Height the
        ' vertical centring on InjiTop.
        Dim sizen As SizeF
        ' PXX and PYY are the top-left corner passed to DrawString. Each cell derives them from a
        ' column anchor and sizen: anchor minus half the width to centre, anchor minus the full
        ' width to right-align, or the bare anchor to left-align.
        Dim PXX As Single
        Dim PYY As Single
        ' One default StringFormat serves every MeasureString call in this method. DrawString is
        ' called without it, so drawing also uses default layout. It is disposed on both exit
        ' paths.
        Dim sf As StringFormat = New StringFormat()
        ' Receives the first line of the work file. That product name selects the helper process
        ' to look for and the value PTypeChk gets.
        Dim line As String
        ' Receives the work file's third line as a Date. Only its whole-day difference from
        ' Datechk is used.
        Dim Datek As Date
        ' A local named Process hides the Process type inside this method. That is why every
        ' GetProcesses call spells out System.Diagnostics.Process. The local itself only serves as
        ' the loop variable in the check after drawing, at SectionEnd.
        Dim Process As System.Diagnostics.Process
        Dim NotX(3), NotY(3) As Boolean
        ' From here on, any runtime error jumps to ErrorPrint. That overlays "Print Error" on
        ' whatever has already been drawn and does not clear the page.
        On Error GoTo ErrorPrint
        ' Every coordinate, offset and pen width below is in millimetres: 180 is the table width,
        ' 0.3 the frame pen and 0.1 the inner line pen.
        g.PageUnit = GraphicsUnit.Millimeter
        ' A PTypeChk of 1 marks a failed check. Any other value skips this whole block, so once a
        ' product value has been set, later calls draw without checking again here.
        If PTypeChk <> 1 Then
            ' If any of the three helper executables sits next to the application, the work-file
            ' route is taken. Otherwise the registry route under Else is used.
            If Not Dir(Application.StartupPath & "\Ka5HspCk2" & ".exe", FileAttribute.Normal) = "" Or Not Dir(Application.StartupPath & "\Ka5HspCk1" & ".exe", FileAttribute.Normal) = "" Or Not Dir(Application.StartupPath & "\Ka5HspCk3" & ".exe", FileAttribute.Normal) = "" Then
                ' Without the work file the check fails.
                If Not Dir(TempPath & "ka5work" & ".DAT", FileAttribute.Normal) = "" Then
                    ' FreeFile returns a file number not in use. It is stored in the shared fileNO
                    ' and released by FileClose after the three reads.
                    fileNO = FreeFile()
                    ' The work file is read as three lines: a product line, USBID and a date. The
                    ' third line is converted to Date on assignment, so text that is not a date
                    ' raises an error and lands in ErrorPrint.
                    FileOpen(fileNO, TempPath & "ka5work" & ".DAT", OpenMode.Input)
                    ' Each LineInput call consumes one line, so the three calls take the first
                    ' three lines in order, and anything after the third line is ignored.
                    line = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    Datek = LineInput(fileNO)
                    FileClose(fileNO)
                    ' The product line decides which helper process must be running and which
                    ' value PTypeChk receives. An unrecognised line fails the check.
                    If line = "一般壁量計算" Then
                        ' Each ElseIf branch declares its own pping, so the same name can appear
                        ' again in the branches below without clashing.
                        Dim pping As System.Diagnostics.Process
                        ' The first process named Ka5HspCk1 settles the outcome, and the remaining
                        ' processes are not examined.
                        For Each pping In System.Diagnostics.Process.GetProcesses
                            ' ProcessName is the executable name without its .exe extension. The
                            ' comparison therefore uses the bare helper name, while the Dir tests
                            ' above add .exe.
                            If pping.ProcessName = "Ka5HspCk1" Then
                                ' The work-file date must be less than one day from Datechk as
                                ' counted by DateDiff with "d", so DateDiff has to return 0.
                                If Math.Abs(DateDiff("d", Datechk, Datek)) < 1 Then
                                    ' The value stays in the shared PTypeChk after this method
                                    ' returns. Because it is not 1, the whole check block at the
                                    ' top runs again on the next call, and the after-drawing block
                                    ' at SectionEnd also runs.
                                    PTypeChk = 2789100
                                Else
                                    ' Close only asks the form to close. This method does not
                                    ' return here: control still reaches the GoTo below and
                                    ' continues through the drawing.
                                    Me.Close()
                                End If
                                ' Jumps past the fallback below. Without this jump, a found
                                ' process would always end with PTypeChk = 1.
                                GoTo ProcChecked1
                            End If
                        Next
                        ' Reached only when no Ka5HspCk1 process is running.
                        PTypeChk = 1
' Target of the jump for a found process. From here control leaves the If chain and reaches the
' common PTypeChk test further down.
ProcChecked1:
                    ElseIf line = "一般壁量計算Pro" Then
                        Dim pping As System.Diagnostics.Process
                        For Each pping In System.Diagnostics.Process.GetProcesses
                            ' The Pro product line pairs with the Ka5HspCk3 process. Each product
                            ' line pairs with exactly one helper process name, whichever helper
                            ' files sit in the startup folder.
                            If pping.ProcessName = "Ka5HspCk3" Then
                                ' Same one-day rule as the first product line.
                                If Math.Abs(DateDiff("d", Datechk, Datek)) < 1 Then
                                    ' A separate value for the Pro product line, kept in PTypeChk
                                    ' the same way as the first.
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                ' Skips the fallback, as for the first product line.
                                GoTo ProcChecked2
                            End If
                        Next
                        ' Reached only when no Ka5HspCk3 process is running.
                        PTypeChk = 1
' Same landing point as ProcChecked1, for the second product line.
ProcChecked2:
                    ElseIf line = "性能表示計算" Then
                        Dim pping As System.Diagnostics.Process
                        For Each pping In System.Diagnostics.Process.GetProcesses
                            ' The third product line pairs with the Ka5HspCk2 process. The date
                            ' rule and the fallback are unchanged.
                            If pping.ProcessName = "Ka5HspCk2" Then
                                ' Same one-day rule as the first product line.
                                If Math.Abs(DateDiff("d", Datechk, Datek)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                ' Skips the fallback, as for the first product line.
                                GoTo ProcChecked3
                            End If
                        Next
                        ' Reached only when no Ka5HspCk2 process is running.
                        PTypeChk = 1
ProcChecked3:
                    Else
                        ' Any other first line fails the check, including an empty one or a
                        ' product name with different spacing or width.
                        PTypeChk = 1
                    End If
                Else
                    ' Without the work file in TempPath there is no product line to match, so the
                    ' check fails even when a helper executable is present.
                    PTypeChk = 1
                End If
            Else
                ' Registry route. The stored value is Base64 of UTF-8 text. An empty value closes
                ' the form, and text that is not valid Base64 makes FromBase64String throw, which
                ' goes to ErrorPrint.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                ' An empty setting closes the form, but the method goes on. FromBase64String of an
                ' empty string gives an empty array, so PASSWORD1 stays empty. PasswordCHK29 is
                ' then skipped and PTypeChk stays 1.
                If PASSWORD1 = "" Then Me.Close()
                Dim byt As Byte() = System.Convert.FromBase64String(PASSWORD1)
                'レジストリから取り出した文字列をデコードする
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(byt)
                ' Time_PASSWORD1(0) is built from Ktsc01 to Ktsc04. A setting counts only when it
                ' is exactly four characters long, and then it gives its 2nd and 3rd characters: a
                ' value "a12b" adds "12". Four valid settings give eight characters; a setting of
                ' any other length adds nothing, so the result can be shorter.
                Time_PASSWORD1(0) = ""
                ' The last argument of GetSetting makes a missing key return an empty string. Its
                ' length of 0 fails the four-character test, so the key adds nothing.
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Mid(W, 2, 2)

                ' The four reads append in key order 01 to 04. A skipped key moves the later pairs
                ' forward rather than leaving a gap: with Ktsc02 missing, the pairs from 03 and 04
                ' take the 3rd to 6th characters.
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)

                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)

                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)

                ' Time_PASSWORD1 is shared, so element 3 is cleared here. Without this, a missing
                ' subkey would leave a value from an earlier call in place.
                Time_PASSWORD1(3) = ""
                ' The ProNo values come from the current user's hive, under the subkey named by
                ' abhKbPw. When that subkey is missing, Time_PASSWORD1(2) and (3) stay empty.
                Dim regkey As Microsoft.Win32.RegistryKey
                regkey = Registry.CurrentUser
                ' OpenSubKey with only a name opens the key read-only, and nothing is written back
                ' to the registry in this method.
                regkey = regkey.OpenSubKey(abhKbPw)
                ' Cleared for the same reason as element 3, before the subkey is tested.
                Time_PASSWORD1(2) = ""

                ' The empty Then branch makes a missing subkey not an error. The check continues
                ' with elements 2 and 3 empty.
                If regkey Is Nothing Then

                Else
                    ' Same four-character rule as the Ktsc settings: ProNo01 to ProNo04 each add
                    ' their 2nd and 3rd characters to Time_PASSWORD1(3).
                    W = regkey.GetValue("ProNo01")
                    ' GetValue returns Nothing for a value name that does not exist. Len of
                    ' Nothing is 0, so a missing ProNo value is skipped, just like one of the
                    ' wrong length.
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Mid(W, 2, 2)

                    W = regkey.GetValue("ProNo02")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)

                    W = regkey.GetValue("ProNo03")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)

                    W = regkey.GetValue("ProNo04")
                    If Len(W) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)

                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens, e.g.
                    ' "A-B-C". A missing value concatenates as empty, giving "A--C".
                    Time_PASSWORD1(2) = regkey.GetValue("ProNo08")
                    ' ProNo09 and ProNo10 are appended without any length test, unlike ProNo01 to
                    ' ProNo04, so their full text goes into element 2.
                    W = regkey.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = regkey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                End If

                ' Preset to failed. PasswordCHK29 is called only for a non-empty decoded password,
                ' and the check passes here only if PTypeChk is no longer 1 after that call.
                PTypeChk = 1
                If PASSWORD1 <> "" Then PasswordCHK29()
                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If
            ' Common end for both routes: a check still at 1 closes the form.
            If PTypeChk = 1 Then
                ' Both routes end here. If PTypeChk is not 1, the method leaves the block with a
                ' value that the after-drawing block at SectionEnd tests again.
                Me.Close()
            End If
        End If

        PenX.Width = 0.1

        ' Only the title uses 12 pt. The font is rebuilt from InsatuFont, so only the size
        ' changes, not the face.
        fontHei = 12
        fnt.Dispose()
        fnt = New System.Drawing.Font(InsatuFont, fontHei, FontStyle.Regular)

        ' W is a shared field used as the scratch string for every cell. Each cell sets it, then
        ' measures it, then draws it.
        W = "壁　量　判　定　表"
        ' The 1000 mm layout width only keeps MeasureString from wrapping. sizen is then used to
        ' centre or right-align each string.
        sizen = g.MeasureString(W, fnt, 1000, sf)
        ' Centres the title across the 180 mm table: a 40 mm wide title starts at PLeft + 70.
        PXX = PLeft + (180 - sizen.Width) / 2
        ' The title's top edge sits 2 mm below PTop, above the first frame line that is drawn at
        ' PTop + 8.
        PYY = PTop + 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        ' Back to 9 pt for the body. Every table uses this size until the wall-ratio footnote.
        fontHei = 9
        fnt.Dispose()
        fnt = New System.Drawing.Font(InsatuFont, fontHei, FontStyle.Regular)
        PenX.Width = 0.3
        ' InjiTop is the running vertical position. InjiWW1 keeps the top of the table's outer
        ' frame and InjiWW2 the top of the column area below the heading, so the vertical lines
        ' can be drawn once the table's height is known.
        InjiTop = PTop + 8
        InjiWW1 = InjiTop
        ' Top edge of the required-wall table, across the full 180 mm from PLeft. It uses the 0.3
        ' pen set just above.
        g.DrawLine(PenX, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' The heading band is 8 mm deep. The heading text is centred 4 mm down, and the band's
        ' bottom line is drawn 4 mm further.
        InjiTop += 4
        W = "必　要　壁　量　計　算"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + (180 - sizen.Width) / 2
        ' Text is centred vertically on InjiTop by lifting it half its measured height. Every cell
        ' below follows the same pattern.
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
        PenX.Width = 0.3
        InjiTop += 4
        InjiWW2 = InjiTop
        g.DrawLine(PenX, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop += 4
        W = "階"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        ' Header cells are centred in their columns. Each centre is the midpoint of two dividers
        ' drawn at the end of the table; for example, 77.5 is halfway between 65 and 90. Moving a
        ' divider means moving the centres and right edges between it and its neighbours.
        PXX = PLeft + 6.25 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        W = "方向"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        ' Column spans in this table: floor 0–12.5, direction 12.5–25, floor area 25–45,
        ' coefficient 45–65, earthquake 65–90, facade 90–110, wind coefficient 110–130, wind
        ' requirement 130–155, design requirement 155–180. 18.75 is the direction column's
        ' midpoint.
        PXX = PLeft + 18.75 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        W = "床面積"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        ' 35 is midway between the dividers at 25 and 45.
        PXX = PLeft + 35 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        W = "壁量係数"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        ' 55 is midway between 45 and 65. The coefficient values below are centred on this same
        ' point.
        PXX = PLeft + 55 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        W = "地震時必要"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 77.5 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        W = "壁見付"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        ' The facade-area header is centred at 100, between 90 and 110. It is the first of the
        ' columns that split into X and Y rows.
        PXX = PLeft + 100 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        W = "風圧係数"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        ' 120 is midway between 110 and 130. The wind-coefficient values are centred on it, not
        ' right-aligned.
        PXX = PLeft + 120 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        W = "風圧時必要"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        ' 142.5 is midway between 130 and 155.
        PXX = PLeft + 142.5 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        W = "設計必要"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        ' 167.5 is midway between 155 and the right frame at 180.
        PXX = PLeft + 167.5 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        ' Second header line, 5 mm lower, carries the units for the columns above.
        InjiTop += 5
        ' The floor and direction columns have no unit, so the unit line starts at the floor-area
        ' column.
        W = "㎡"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 35 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)


        W = "㎝/㎡"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 55 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        W = "壁量 ㎝"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 77.5 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        W = "面積 ㎡"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 100 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        W = "㎝/㎡"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 120 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        W = "壁量 ㎝"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 142.5 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        W = "壁量 ㎝"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 167.5 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        ' The header's bottom line still uses the 0.3 pen, so it is as heavy as the frame.
        InjiTop += 4
        g.DrawLine(PenX, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Floor 3 is drawn only when Kaidate is neither 0 nor 1; floor 2 is drawn whenever Kaidate
        ' is not 0.
        If Kaidate = 0 Then
        Else
            ' Each printed floor takes 16 mm: X row centre at +4, split line at +8, Y row centre
            ' at +12 and closing line at +16. With three floors the body is 48 mm, so the table
            ' ends 77 mm below PTop (8 + 8 + 13 + 48).
            If Kaidate = 1 Then
            Else
                ' This branch draws floor 3 only, from index 3 of every per-floor array.
                InjiTop += 4
                W = "３"
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 6.25 - sizen.Width / 2
                ' The floor number is drawn 4 mm lower than the X row, which centres it over the X
                ' and Y rows that together span 8 mm.
                PYY = InjiTop + 4 - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                W = "Ｘ"
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 18.75 - sizen.Width / 2
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                '床面積
                If TyokuYukaMensekiChk = True Then
                    ' TyokuYukaMensekiChk selects the directly entered floor areas over the summed
                    ' ones.
                    W = Format(TyokuYukaMenseki(3), "0.00")
                Else
                    ' SumYukaMenseki is used whenever TyokuYukaMensekiChk is False.
                    W = Format(SumYukaMenseki(3), "0.00")
                End If
                ' Pads on the left to 10 characters, then right-aligns the text at PLeft + 40.
                ' "0.00" has no group separator, so 123.45 gets four leading spaces. This holds
                ' only for values that format to at most 10 characters, up to 9999999.99. A longer
                ' string gives Space a negative count, which raises an error and ends in
                ' ErrorPrint.
                W = Space(10 - Len(W)) & W
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 40 - sizen.Width
                ' Floor area, wall coefficient and earthquake requirement do not depend on
                ' direction. They are drawn 4 mm down, centred over both direction rows.
                PYY = InjiTop + 4 - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                '壁量係数
                W = Format(JisinRyoku(3), "0.000")
                ' The coefficient keeps three decimals and is centred at 55 without padding, so it
                ' does not line up on its right edge like the amounts.
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 55 - sizen.Width / 2
                PYY = InjiTop + 4 - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
                '地震時必要壁量
                W = Format(JisinjiKabeRyo(3), "0.00")
                ' The earthquake requirement appears once per floor. The wind values below have
                ' separate X and Y rows.
                W = Space(10 - Len(W)) & W
                sizen = g.MeasureString(W, fnt, 1000, sf)
                ' Right edge at PLeft + 85, 5 mm inside the divider at 90. Every padded number in
                ' this table ends 5 mm before its right divider: 40/45, 85/90, 105/110, 150/155,
                ' 175/180.
                PXX = PLeft + 85 - sizen.Width
                PYY = InjiTop + 4 - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
                '壁見付面積
                If maincad.Radio簡易計算.Checked = True Then
                    ' With the simplified calculation selected, facade areas come from the
                    ' KaniMitukeMenseki arrays; otherwise from MitukeMenseki.
                    W = Format(KaniMitukeMensekiX(3), "0.00")
                Else
                    ' The choice between the simplified and detailed facade areas is read from
                    ' maincad's radio button while drawing, so it follows that form's current
                    ' state.
                    W = Format(MitukeMensekiX(3), "0.00")
                End If

                W = Space(10 - Len(W)) & W
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 105 - sizen.Width
                ' Direction-dependent values sit on their own row at InjiTop, without the 4 mm
                ' shift.
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
                '風圧係数
                W = Format(Val(HuatuRyoku), "0.0")
                ' Val reads only a leading numeric part of HuatuRyoku's text. Text with no leading
                ' number gives 0 and prints as 0.0. The same value fills the wind-coefficient cell
                ' of every row on every floor.
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 120 - sizen.Width / 2
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
                '風圧時必要壁量
                W = Format(HuatujiKabeRyoX(3), "0.00")
                W = Space(10 - Len(W)) & W
                sizen = g.MeasureString(W, fnt, 1000, sf)
                ' The wind requirement ends at 150, 5 mm inside the divider at 155.
                PXX = PLeft + 150 - sizen.Width
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
                '設計必要壁量
                W = Format(HituyoKabeRyoX(3), "0.00")
                W = Space(10 - Len(W)) & W
                sizen = g.MeasureString(W, fnt, 1000, sf)
                ' The design requirement ends at 175, 5 mm inside the right frame.
                PXX = PLeft + 175 - sizen.Width
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                ' The pen switches to 0.1 here and stays thin through the remaining floor rows,
                ' including the full-width lines between floors, until the heavy bottom edge at
                ' the end of the table.
                PenX.Width = 0.1
                InjiTop += 4
                ' The thin line between the X and Y rows runs only across the direction column and
                ' the direction-dependent columns from 90 to 180. This leaves the floor, area,
                ' coefficient and earthquake cells merged over both rows.
                g.DrawLine(PenX, PLeft + 12.5, InjiTop, PLeft + 25, InjiTop)
                g.DrawLine(PenX, PLeft + 90, InjiTop, PLeft + 180, InjiTop)

                ' The Y row fills only the direction label and the direction-dependent columns.
                ' The merged cells were already drawn from the X row.
                InjiTop += 4
                W = "Ｙ"
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 18.75 - sizen.Width / 2
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                '壁見付面積
                If maincad.Radio簡易計算.Checked = True Then
                    ' Same simplified-or-detailed choice as the X row, reading the Y arrays.
                    W = Format(KaniMitukeMensekiY(3), "0.00")
                Else
                    W = Format(MitukeMensekiY(3), "0.00")
                End If
                W = Space(10 - Len(W)) & W
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 105 - sizen.Width
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                '風圧係数
                W = Format(Val(HuatuRyoku), "0.0")
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 120 - sizen.Width / 2
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
                '風圧時必要壁量
                W = Format(HuatujiKabeRyoY(3), "0.00")
                W = Space(10 - Len(W)) & W
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 150 - sizen.Width
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
                '設計必要壁量
                W = Format(HituyoKabeRyoY(3), "0.00")
                W = Space(10 - Len(W)) & W
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 175 - sizen.Width
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                ' The pen is still 0.1 here, so the line between floors is thin and not a frame
                ' line.
                InjiTop += 4
                ' Full-width line closes the floor before the next one starts.
                g.DrawLine(PenX, PLeft, InjiTop, PLeft + 180, InjiTop)
            End If

            ' Floor 2 mirrors the floor 3 block with index 2. It runs for every Kaidate except 0,
            ' so with Kaidate 1 it is the first row under the header.
            InjiTop += 4
            W = "２"
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 6.25 - sizen.Width / 2
            PYY = InjiTop + 4 - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            W = "Ｘ"
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 18.75 - sizen.Width / 2
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            '床面積
            If TyokuYukaMensekiChk = True Then
                ' Direct or summed area for floor 2, chosen by the same flag as for floor 3.
                W = Format(TyokuYukaMenseki(2), "0.00")
            Else
                W = Format(SumYukaMenseki(2), "0.00")
            End If
            W = Space(10 - Len(W)) & W
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 40 - sizen.Width
            PYY = InjiTop + 4 - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            '壁量係数
            W = Format(JisinRyoku(2), "0.000")
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 55 - sizen.Width / 2
            PYY = InjiTop + 4 - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
            '地震時必要壁量
            W = Format(JisinjiKabeRyo(2), "0.00")
            W = Space(10 - Len(W)) & W
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 85 - sizen.Width
            PYY = InjiTop + 4 - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
            '壁見付面積
            If maincad.Radio簡易計算.Checked = True Then
                W = Format(KaniMitukeMensekiX(2), "0.00")
            Else
                W = Format(MitukeMensekiX(2), "0.00")
            End If

            W = Space(10 - Len(W)) & W
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 105 - sizen.Width
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
            '風圧係数
            W = Format(Val(HuatuRyoku), "0.0")
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 120 - sizen.Width / 2
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
            '風圧時必要壁量
            W = Format(HuatujiKabeRyoX(2), "0.00")
            W = Space(10 - Len(W)) & W
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 150 - sizen.Width
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
            '設計必要壁量
            W = Format(HituyoKabeRyoX(2), "0.00")
            W = Space(10 - Len(W)) & W
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 175 - sizen.Width
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            ' Thin pen again. When floor 3 was skipped, this is the first change from the header's
            ' 0.3 pen.
            PenX.Width = 0.1
            InjiTop += 4
            g.DrawLine(PenX, PLeft + 12.5, InjiTop, PLeft + 25, InjiTop)
            g.DrawLine(PenX, PLeft + 90, InjiTop, PLeft + 180, InjiTop)

            InjiTop += 4
            W = "Ｙ"
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 18.75 - sizen.Width / 2
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            '壁見付面積
            If maincad.Radio簡易計算.Checked = True Then
                W = Format(KaniMitukeMensekiY(2), "0.00")
            Else
                W = Format(MitukeMensekiY(2), "0.00")
            End If
            W = Space(10 - Len(W)) & W
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 105 - sizen.Width
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            '風圧係数
            W = Format(Val(HuatuRyoku), "0.0")
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 120 - sizen.Width / 2
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
            '風圧時必要壁量
            W = Format(HuatujiKabeRyoY(2), "0.00")
            W = Space(10 - Len(W)) & W
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 150 - sizen.Width
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
            '設計必要壁量
            W = Format(HituyoKabeRyoY(2), "0.00")
            W = Space(10 - Len(W)) & W
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 175 - sizen.Width
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            ' A thin full-width line separates floor 2 from floor 1.
            InjiTop += 4
            g.DrawLine(PenX, PLeft, InjiTop, PLeft + 180, InjiTop)
        End If

        ' Floor 1 is outside every Kaidate test, so it prints whatever Kaidate holds. With Kaidate
        ' 0 it is the only floor and sits directly under the header.
        InjiTop += 4
        W = "１"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 6.25 - sizen.Width / 2
        PYY = InjiTop + 4 - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
        W = "Ｘ"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 18.75 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        '床面積
        If TyokuYukaMensekiChk = True Then
            W = Format(TyokuYukaMenseki(1), "0.00")
        Else
            W = Format(SumYukaMenseki(1), "0.00")
        End If
        W = Space(10 - Len(W)) & W
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 40 - sizen.Width
        PYY = InjiTop + 4 - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        '壁量係数
        W = Format(JisinRyoku(1), "0.000")
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 55 - sizen.Width / 2
        PYY = InjiTop + 4 - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
        '地震時必要壁量
        W = Format(JisinjiKabeRyo(1), "0.00")
        W = Space(10 - Len(W)) & W
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 85 - sizen.Width
        PYY = InjiTop + 4 - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
        '壁見付面積
        If maincad.Radio簡易計算.Checked = True Then
            W = Format(KaniMitukeMensekiX(1), "0.00")
        Else
            W = Format(MitukeMensekiX(1), "0.00")
        End If

        W = Space(10 - Len(W)) & W
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 105 - sizen.Width
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
        '風圧係数
        W = Format(Val(HuatuRyoku), "0.0")
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 120 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
        '風圧時必要壁量
        W = Format(HuatujiKabeRyoX(1), "0.00")
        W = Space(10 - Len(W)) & W
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 150 - sizen.Width
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
        '設計必要壁量
        W = Format(HituyoKabeRyoX(1), "0.00")
        W = Space(10 - Len(W)) & W
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 175 - sizen.Width
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        ' Same partial split line as the upper floors: the direction column plus 90 to 180.
        PenX.Width = 0.1
        InjiTop += 4
        g.DrawLine(PenX, PLeft + 12.5, InjiTop, PLeft + 25, InjiTop)
        g.DrawLine(PenX, PLeft + 90, InjiTop, PLeft + 180, InjiTop)

        InjiTop += 4
        W = "Ｙ"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 18.75 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        '壁見付面積
        If maincad.Radio簡易計算.Checked = True Then
            W = Format(KaniMitukeMensekiY(1), "0.00")
        Else
            W = Format(MitukeMensekiY(1), "0.00")
        End If
        W = Space(10 - Len(W)) & W
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 105 - sizen.Width
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        '風圧係数
        W = Format(Val(HuatuRyoku), "0.0")
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 120 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
        '風圧時必要壁量
        W = Format(HuatujiKabeRyoY(1), "0.00")
        W = Space(10 - Len(W)) & W
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 150 - sizen.Width
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
        '設計必要壁量
        W = Format(HituyoKabeRyoY(1), "0.00")
        W = Space(10 - Len(W)) & W
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 175 - sizen.Width
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        ' The heavy pen returns for the bottom edge. The table's outer frame and header lines are
        ' 0.3, and its inner lines are 0.1.
        PenX.Width = 0.3
        InjiTop += 4
        g.DrawLine(PenX, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' Outer verticals use the heavy pen and start at InjiWW1, so they include the heading
        ' band.
        g.DrawLine(PenX, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(PenX, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' The dividers are drawn after all rows so they can run down to the final InjiTop,
        ' whatever number of floors was printed.
        PenX.Width = 0.1


        ' Inner dividers start at InjiWW2, below the section heading. Their positions must stay in
        ' step with the header centres and right edges above.
        g.DrawLine(PenX, PLeft + 12.5, InjiWW2, PLeft + 12.5, InjiTop)
        g.DrawLine(PenX, PLeft + 25, InjiWW2, PLeft + 25, InjiTop)
        g.DrawLine(PenX, PLeft + 45, InjiWW2, PLeft + 45, InjiTop)
        g.DrawLine(PenX, PLeft + 65, InjiWW2, PLeft + 65, InjiTop)
        ' The divider at 90 separates the merged per-floor cells on the left from the
        ' per-direction cells on the right. It is also where the right part of each X/Y split line
        ' begins.
        g.DrawLine(PenX, PLeft + 90, InjiWW2, PLeft + 90, InjiTop)
        g.DrawLine(PenX, PLeft + 110, InjiWW2, PLeft + 110, InjiTop)
        g.DrawLine(PenX, PLeft + 130, InjiWW2, PLeft + 130, InjiTop)
        g.DrawLine(PenX, PLeft + 155, InjiWW2, PLeft + 155, InjiTop)
        PenX.Width = 0.3

        ' Tables are separated by a 5 mm gap.
        InjiTop += 5
        ' Table 2 starts 5 mm below table 1, and InjiWW1 now marks its top edge for the outer
        ' verticals.
        InjiWW1 = InjiTop
        g.DrawLine(PenX, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop += 4
        ' Heading of the article 46 comparison table, centred over the full width.
        W = "施行令４６条４項　壁量計算"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        ' PLeft + 90 minus half the width gives the same position as PLeft + (180 − width) / 2,
        ' used for the first heading.
        PXX = PLeft + 90 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)


        ' Table 2 columns: dividers at 12.5, 25, 55, 85, 117.5 and 147.5. Centres 40, 70, 101.25,
        ' 132.5 and 163.75 are their midpoints.
        PenX.Width = 0.3
        ' Table 2 has the same 8 mm heading band and 13 mm two-line header as table 1.
        InjiTop += 4
        InjiWW2 = InjiTop
        g.DrawLine(PenX, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop += 4
        W = "階"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 6.25 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        W = "方向"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 18.75 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        ' The effective wall amount is centred at 40, between the dividers at 25 and 55.
        W = "有効壁量"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 40 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        W = "設計必要壁量"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 70 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)


        ' The verdict columns at 101.25 and 163.75 hold the ratio and its OK/NG text, and they get
        ' no unit on the line below.
        W = "判　　定"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 101.25 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        W = "地震時必要"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 132.5 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        W = "判　　定"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 163.75 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        ' Unit line, 5 mm below the labels. Only the two amount columns and the earthquake column
        ' get units.
        InjiTop += 5

        W = "㎝"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 40 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        ' W still holds "㎝", so the design-required column gets the same unit without reassigning
        ' it.
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 70 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
        W = "壁量 ㎝"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 132.5 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        InjiTop += 4
        ' Header bottom line, drawn with the 0.3 pen that is still set.
        g.DrawLine(PenX, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Per floor and direction, the effective wall amount is compared with the design
        ' requirement and with the earthquake requirement. The same floor selection by Kaidate
        ' applies.
        If Kaidate = 0 Then
        Else
            If Kaidate = 1 Then
            Else
                ' Floors in table 2 are also 16 mm, but every value has its own X or Y row. Only
                ' the floor number is centred over both.
                InjiTop += 4
                W = "３"
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 6.25 - sizen.Width / 2
                PYY = InjiTop + 4 - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                W = "Ｘ"
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 18.75 - sizen.Width / 2
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                '壁量
                W = Format(SumKabeRyoX1(3), "0.00")
                ' SumKabeRyoX1 is the effective amount that both verdicts in this row divide by a
                ' requirement.
                W = Space(10 - Len(W)) & W
                sizen = g.MeasureString(W, fnt, 1000, sf)
                ' Numbers here end 7 mm inside their dividers: 48 before 55, 78 before 85 and
                ' 140.5 before 147.5.
                PXX = PLeft + 48 - sizen.Width
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                '設計必要壁量
                W = Format(HituyoKabeRyoX(3), "0.00")
                W = Space(10 - Len(W)) & W
                sizen = g.MeasureString(W, fnt, 1000, sf)
                ' The X design requirement for floor 3 is the same value shown in table 1's last
                ' column.
                PXX = PLeft + 78 - sizen.Width
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
                '壁量の判定　割る(NOT0)
                W = Format(Fix(SumKabeRyoX1(3) * 100 / HituyoKabeRyoX(3)) / 100, "0.00")
                ' W holds effective over required, cut to two decimals by Fix: 1234.5 over 1000
                ' gives 123.45, then 123, then 1.23. The verdict compares the raw amounts, not the
                ' cut figure, so 1000.5 over 1000 prints 1.00 followed by > 1.00 OK.
                If HituyoKabeRyoX(3) < SumKabeRyoX1(3) Then
                    W = W & " > 1.00 OK"
                ElseIf HituyoKabeRyoX(3) = SumKabeRyoX1(3) Then
                    W = W & " = 1.00 OK"
                Else
                    W = W & " < 1.00 NG"
                End If
                ' The ratio and its verdict are measured and centred as one string at 101.25.
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 101.25 - sizen.Width / 2
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                '地震時必要壁量
                W = Format(JisinjiKabeRyo(3), "0.00")
                W = Space(10 - Len(W)) & W
                sizen = g.MeasureString(W, fnt, 1000, sf)
                ' The earthquake requirement is right-aligned at 140.5, 7 mm inside the divider at
                ' 147.5.
                PXX = PLeft + 140.5 - sizen.Width
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
                '地震時必要壁量の判定　割る(NOT0)
                W = Format(Fix(SumKabeRyoX1(3) * 100 / JisinjiKabeRyo(3)) / 100, "0.00")
                ' The second ratio divides the same effective amount by the earthquake
                ' requirement, with the same cut and the same comparison order.
                If JisinjiKabeRyo(3) < SumKabeRyoX1(3) Then
                    W = W & " > 1.00 OK"
                ElseIf JisinjiKabeRyo(3) = SumKabeRyoX1(3) Then
                    W = W & " = 1.00 OK"
                Else
                    W = W & " < 1.00 NG"
                End If
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 163.75 - sizen.Width / 2
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                ' Thin pen for the X/Y split and for the floor line that follows.
                PenX.Width = 0.1
                InjiTop += 4
                ' Every column except the floor cell is split per direction, so the separator runs
                ' from 12.5 to the right edge.
                g.DrawLine(PenX, PLeft + 12.5, InjiTop, PLeft + 180, InjiTop)
                InjiTop += 4
                W = "Ｙ"
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 18.75 - sizen.Width / 2
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                '壁量
                W = Format(SumKabeRyoY1(3), "0.00")
                ' The Y row repeats the X row with SumKabeRyoY1 and the Y design requirement. The
                ' earthquake requirement is the same per-floor value as in the X row.
                W = Space(10 - Len(W)) & W
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 48 - sizen.Width
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                '設計必要壁量
                W = Format(HituyoKabeRyoY(3), "0.00")
                W = Space(10 - Len(W)) & W
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 78 - sizen.Width
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
                '壁量の判定　割る(NOT0)
                W = Format(Fix(SumKabeRyoY1(3) * 100 / HituyoKabeRyoY(3)) / 100, "0.00")
                If HituyoKabeRyoY(3) < SumKabeRyoY1(3) Then
                    W = W & " > 1.00 OK"
                ElseIf HituyoKabeRyoY(3) = SumKabeRyoY1(3) Then
                    W = W & " = 1.00 OK"
                Else
                    W = W & " < 1.00 NG"
                End If
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 101.25 - sizen.Width / 2
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                '地震時必要壁量
                W = Format(JisinjiKabeRyo(3), "0.00")
                W = Space(10 - Len(W)) & W
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 140.5 - sizen.Width
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                '地震時必要壁量の判定　割る(NOT0)
                W = Format(Fix(SumKabeRyoY1(3) * 100 / JisinjiKabeRyo(3)) / 100, "0.00")
                If JisinjiKabeRyo(3) < SumKabeRyoY1(3) Then
                    W = W & " > 1.00 OK"
                ElseIf JisinjiKabeRyo(3) = SumKabeRyoY1(3) Then
                    W = W & " = 1.00 OK"
                Else
                    W = W & " < 1.00 NG"
                End If

                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 163.75 - sizen.Width / 2
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                InjiTop += 4
                ' A thin full-width line closes floor 3 of table 2.
                g.DrawLine(PenX, PLeft, InjiTop, PLeft + 180, InjiTop)
            End If

            ' Floor 2 of table 2, printed for any Kaidate except 0.
            InjiTop += 4
            W = "２"
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 6.25 - sizen.Width / 2
            PYY = InjiTop + 4 - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            W = "Ｘ"
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 18.75 - sizen.Width / 2
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            '壁量
            W = Format(SumKabeRyoX1(2), "0.00")
            W = Space(10 - Len(W)) & W
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 48 - sizen.Width
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            '設計必要壁量
            W = Format(HituyoKabeRyoX(2), "0.00")
            W = Space(10 - Len(W)) & W
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 78 - sizen.Width
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
            '壁量の判定　割る(NOT0)
            W = Format(Fix(SumKabeRyoX1(2) * 100 / HituyoKabeRyoX(2)) / 100, "0.00")
            ' Floor 2, X, design check. Same comparison order: a smaller requirement gives >, an
            ' equal one gives =, a larger one gives NG.
            If HituyoKabeRyoX(2) < SumKabeRyoX1(2) Then
                W = W & " > 1.00 OK"
            ElseIf HituyoKabeRyoX(2) = SumKabeRyoX1(2) Then
                W = W & " = 1.00 OK"
            Else
                W = W & " < 1.00 NG"
            End If

            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 101.25 - sizen.Width / 2
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            '地震時必要壁量
            W = Format(JisinjiKabeRyo(2), "0.00")
            W = Space(10 - Len(W)) & W
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 140.5 - sizen.Width
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
            '地震時必要壁量の判定 割る(NOT0)
            W = Format(Fix(SumKabeRyoX1(2) * 100 / JisinjiKabeRyo(2)) / 100, "0.00")
            If JisinjiKabeRyo(2) < SumKabeRyoX1(2) Then
                W = W & " > 1.00 OK"
            ElseIf JisinjiKabeRyo(2) = SumKabeRyoX1(2) Then
                W = W & " = 1.00 OK"
            Else
                W = W & " < 1.00 NG"
            End If
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 163.75 - sizen.Width / 2
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            PenX.Width = 0.1
            InjiTop += 4
            g.DrawLine(PenX, PLeft + 12.5, InjiTop, PLeft + 180, InjiTop)
            InjiTop += 4
            W = "Ｙ"
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 18.75 - sizen.Width / 2
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            '壁量
            W = Format(SumKabeRyoY1(2), "0.00")
            W = Space(10 - Len(W)) & W
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 48 - sizen.Width
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            '設計必要壁量
            W = Format(HituyoKabeRyoY(2), "0.00")
            W = Space(10 - Len(W)) & W
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 78 - sizen.Width
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
            '壁量の判定　割る
            W = Format(Fix(SumKabeRyoY1(2) * 100 / HituyoKabeRyoY(2)) / 100, "0.00")
            If HituyoKabeRyoY(2) < SumKabeRyoY1(2) Then
                W = W & " > 1.00 OK"
            ElseIf HituyoKabeRyoY(2) = SumKabeRyoY1(2) Then
                W = W & " = 1.00 OK"
            Else
                W = W & " < 1.00 NG"
            End If
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 101.25 - sizen.Width / 2
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            '地震時必要壁量
            W = Format(JisinjiKabeRyo(2), "0.00")
            W = Space(10 - Len(W)) & W
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 140.5 - sizen.Width
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            '地震時必要壁量の判定　割る
            W = Format(Fix(SumKabeRyoY1(2) * 100 / JisinjiKabeRyo(2)) / 100, "0.00")
            If JisinjiKabeRyo(2) < SumKabeRyoY1(2) Then
                W = W & " > 1.00 OK"
            ElseIf JisinjiKabeRyo(2) = SumKabeRyoY1(2) Then
                W = W & " = 1.00 OK"
            Else
                W = W & " < 1.00 NG"
            End If

            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 163.75 - sizen.Width / 2
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            InjiTop += 4
            g.DrawLine(PenX, PLeft, InjiTop, PLeft + 180, InjiTop)
        End If

        ' Floor 1 of table 2, printed whatever Kaidate holds.
        InjiTop += 4
        W = "１"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 6.25 - sizen.Width / 2
        PYY = InjiTop + 4 - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
        W = "Ｘ"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 18.75 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        '壁量
        W = Format(SumKabeRyoX1(1), "0.00")
        W = Space(10 - Len(W)) & W
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 48 - sizen.Width
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        '設計必要壁量
        W = Format(HituyoKabeRyoX(1), "0.00")
        W = Space(10 - Len(W)) & W
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 78 - sizen.Width
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
        '壁量の判定　割る
        W = Format(Fix(SumKabeRyoX1(1) * 100 / HituyoKabeRyoX(1)) / 100, "0.00")
        ' Equal amounts count as OK and show = 1.00. Only a requirement above the effective amount
        ' gives NG.
        If HituyoKabeRyoX(1) < SumKabeRyoX1(1) Then
            W = W & " > 1.00 OK"
        ElseIf HituyoKabeRyoX(1) = SumKabeRyoX1(1) Then
            W = W & " = 1.00 OK"
        Else
            W = W & " < 1.00 NG"
        End If
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 101.25 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)


        '地震時必要壁量
        W = Format(JisinjiKabeRyo(1), "0.00")
        W = Space(10 - Len(W)) & W
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 140.5 - sizen.Width
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
        '地震時必要壁量の判定　割る
        W = Format(Fix(SumKabeRyoX1(1) * 100 / JisinjiKabeRyo(1)) / 100, "0.00")
        If JisinjiKabeRyo(1) < SumKabeRyoX1(1) Then
            W = W & " > 1.00 OK"
        ElseIf JisinjiKabeRyo(1) = SumKabeRyoX1(1) Then
            W = W & " = 1.00 OK"
        Else
            W = W & " < 1.00 NG"
        End If
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 163.75 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        PenX.Width = 0.1
        InjiTop += 4
        g.DrawLine(PenX, PLeft + 12.5, InjiTop, PLeft + 180, InjiTop)
        InjiTop += 4
        W = "Ｙ"
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 18.75 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        '壁量
        W = Format(SumKabeRyoY1(1), "0.00")
        W = Space(10 - Len(W)) & W
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 48 - sizen.Width
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        '設計必要壁量
        W = Format(HituyoKabeRyoY(1), "0.00")
        W = Space(10 - Len(W)) & W
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 78 - sizen.Width
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
        '壁量の判定　割る
        W = Format(Fix(SumKabeRyoY1(1) * 100 / HituyoKabeRyoY(1)) / 100, "0.00")
        If HituyoKabeRyoY(1) < SumKabeRyoY1(1) Then
            W = W & " > 1.00 OK"
        ElseIf HituyoKabeRyoY(1) = SumKabeRyoY1(1) Then
            W = W & " = 1.00 OK"
        Else
            W = W & " < 1.00 NG"
        End If
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 101.25 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        '地震時必要壁量
        W = Format(JisinjiKabeRyo(1), "0.00")
        W = Space(10 - Len(W)) & W
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 140.5 - sizen.Width
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
        '地震時必要壁量の判定　割る
        W = Format(Fix(SumKabeRyoY1(1) * 100 / JisinjiKabeRyo(1)) / 100, "0.00")
        If JisinjiKabeRyo(1) < SumKabeRyoY1(1) Then
            W = W & " > 1.00 OK"
        ElseIf JisinjiKabeRyo(1) = SumKabeRyoY1(1) Then
            W = W & " = 1.00 OK"
        Else
            W = W & " < 1.00 NG"
        End If
        sizen = g.MeasureString(W, fnt, 1000, sf)
        PXX = PLeft + 163.75 - sizen.Width / 2
        PYY = InjiTop - sizen.Height / 2
        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

        ' A heavy bottom line and the outer verticals from InjiWW1 close table 2.
        PenX.Width = 0.3
        InjiTop += 4
        g.DrawLine(PenX, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(PenX, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(PenX, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        PenX.Width = 0.1
        g.DrawLine(PenX, PLeft + 12.5, InjiWW2, PLeft + 12.5, InjiTop)
        g.DrawLine(PenX, PLeft + 25, InjiWW2, PLeft + 25, InjiTop)
        ' Dividers for table 2; they must match the centres 40, 70, 101.25, 132.5 and 163.75 used
        ' above.
        g.DrawLine(PenX, PLeft + 55, InjiWW2, PLeft + 55, InjiTop)
        g.DrawLine(PenX, PLeft + 85, InjiWW2, PLeft + 85, InjiTop)
        g.DrawLine(PenX, PLeft + 117.5, InjiWW2, PLeft + 117.5, InjiTop)
        g.DrawLine(PenX, PLeft + 147.5, InjiWW2, PLeft + 147.5, InjiTop)
        ' With neither option ticked, both optional tables are skipped, but the licence check
        ' after SectionEnd still runs.
        If Check偏心率.Checked = False And Check壁率比.Checked = False Then
            GoTo SectionEnd
        End If
        ' The eccentricity and wall-ratio tables are separate options. When both are ticked they
        ' print one after the other, unless the Kaidate 2 rule below leaves out the wall-ratio
        ' table.
        If Check偏心率.Checked = True Then
            PenX.Width = 0.3

            ' A 5 mm gap below table 2, then the top edge.
            InjiTop += 5
            InjiWW1 = InjiTop
            g.DrawLine(PenX, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop += 4
            ' Eccentricity table. Columns are divided at 12.5, 25, 75 and 125: the ratio is
            ' centred at 50, the allowable value at 100 and the verdict at 152.5.
            W = "施行令８２条の６　偏心率計算"
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 90 - sizen.Width / 2
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            PenX.Width = 0.3
            ' Same 8 mm heading band. The header here is a single 8 mm line, with no unit row.
            InjiTop += 4
            InjiWW2 = InjiTop
            g.DrawLine(PenX, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop += 4
            W = "階"
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 6.25 - sizen.Width / 2
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            W = "方向"
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 18.75 - sizen.Width / 2
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            W = "偏心率"
            sizen = g.MeasureString(W, fnt, 1000, sf)
            ' The eccentricity ratio is centred at 50, midway between 25 and 75.
            PXX = PLeft + 50 - sizen.Width / 2
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            W = "許容偏心率"
            sizen = g.MeasureString(W, fnt, 1000, sf)
            ' The allowable value is centred at 100, between 75 and 125. The verdict at 152.5 is
            ' midway from 125 to 180.
            PXX = PLeft + 100 - sizen.Width / 2
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            W = "判　定"
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 152.5 - sizen.Width / 2
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            InjiTop += 4
            g.DrawLine(PenX, PLeft, InjiTop, PLeft + 180, InjiTop)

            ' Same floor selection by Kaidate as the tables above.
            If Kaidate = 0 Then
            Else
                If Kaidate = 1 Then
                Else
                    InjiTop += 4
                    W = "３"
                    sizen = g.MeasureString(W, fnt, 1000, sf)
                    PXX = PLeft + 6.25 - sizen.Width / 2
                    PYY = InjiTop + 4 - sizen.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                    W = "Ｘ"
                    sizen = g.MeasureString(W, fnt, 1000, sf)
                    PXX = PLeft + 18.75 - sizen.Width / 2
                    PYY = InjiTop - sizen.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                    '偏心率
                    W = Format(Fix(HensinRituX(3) * 100 + 0.9) / 100, "0.00")
                    ' W holds the ratio raised to the next hundredth unless the excess beyond the
                    ' hundredths is under a thousandth. 0.2912 gives 29.12 + 0.9 = 30.02, Fix 30,
                    ' printed 0.30. 0.2905 gives 29.95, Fix 29, printed 0.29.
                    sizen = g.MeasureString(W, fnt, 1000, sf)
                    PXX = PLeft + 50 - sizen.Width / 2
                    PYY = InjiTop - sizen.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
                    '許容偏心率
                    W = Format(KyoyoHensinRitu, "0.00")
                    sizen = g.MeasureString(W, fnt, 1000, sf)
                    PXX = PLeft + 100 - sizen.Width / 2
                    PYY = InjiTop - sizen.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                    '判定
                    If Fix(HensinRituX(3) * 100 + 0.9) / 100 > KyoyoHensinRitu Then
                        ' The verdict compares the same raised figure that is printed, so a
                        ' printed value equal to the allowable value counts as OK.
                        W = "NG"
                    Else
                        W = "OK"
                    End If
                    sizen = g.MeasureString(W, fnt, 1000, sf)
                    PXX = PLeft + 152.5 - sizen.Width / 2
                    PYY = InjiTop - sizen.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                    ' Thin pen for the X/Y split and the floor lines below.
                    PenX.Width = 0.1
                    InjiTop += 4
                    g.DrawLine(PenX, PLeft + 12.5, InjiTop, PLeft + 180, InjiTop)
                    InjiTop += 4
                    W = "Ｙ"
                    sizen = g.MeasureString(W, fnt, 1000, sf)
                    PXX = PLeft + 18.75 - sizen.Width / 2
                    PYY = InjiTop - sizen.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                    '偏心率
                    W = Format(Fix(HensinRituY(3) * 100 + 0.9) / 100, "0.00")
                    sizen = g.MeasureString(W, fnt, 1000, sf)
                    PXX = PLeft + 50 - sizen.Width / 2
                    PYY = InjiTop - sizen.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                    '許容偏心率
                    W = Format(KyoyoHensinRitu, "0.00")
                    sizen = g.MeasureString(W, fnt, 1000, sf)
                    PXX = PLeft + 100 - sizen.Width / 2
                    PYY = InjiTop - sizen.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                    '判定
                    If Fix(HensinRituY(3) * 100 + 0.9) / 100 > KyoyoHensinRitu Then
                        W = "NG"
                    Else
                        W = "OK"
                    End If
                    sizen = g.MeasureString(W, fnt, 1000, sf)
                    PXX = PLeft + 152.5 - sizen.Width / 2
                    PYY = InjiTop - sizen.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                    InjiTop += 4
                    g.DrawLine(PenX, PLeft, InjiTop, PLeft + 180, InjiTop)
                End If

                ' Floor 2 of the eccentricity table, from HensinRituX(2) and HensinRituY(2), with
                ' the same rounding and verdict.
                InjiTop += 4
                W = "２"
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 6.25 - sizen.Width / 2
                PYY = InjiTop + 4 - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                W = "Ｘ"
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 18.75 - sizen.Width / 2
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                '偏心率
                W = Format(Fix(HensinRituX(2) * 100 + 0.9) / 100, "0.00")
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 50 - sizen.Width / 2
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
                '許容偏心率
                W = Format(KyoyoHensinRitu, "0.00")
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 100 - sizen.Width / 2
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                '判定
                If Fix(HensinRituX(2) * 100 + 0.9) / 100 > KyoyoHensinRitu Then
                    W = "NG"
                Else
                    W = "OK"
                End If
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 152.5 - sizen.Width / 2
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                PenX.Width = 0.1
                InjiTop += 4
                g.DrawLine(PenX, PLeft + 12.5, InjiTop, PLeft + 180, InjiTop)
                InjiTop += 4
                W = "Ｙ"
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 18.75 - sizen.Width / 2
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                '偏心率
                W = Format(Fix(HensinRituY(2) * 100 + 0.9) / 100, "0.00")
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 50 - sizen.Width / 2
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                '許容偏心率
                W = Format(KyoyoHensinRitu, "0.00")
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 100 - sizen.Width / 2
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                '判定
                If Fix(HensinRituY(2) * 100 + 0.9) / 100 > KyoyoHensinRitu Then
                    W = "NG"
                Else
                    W = "OK"
                End If
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 152.5 - sizen.Width / 2
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                InjiTop += 4
                g.DrawLine(PenX, PLeft, InjiTop, PLeft + 180, InjiTop)
            End If

            ' Floor 1 of the eccentricity table, printed whenever the table is.
            InjiTop += 4
            W = "１"
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 6.25 - sizen.Width / 2
            PYY = InjiTop + 4 - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
            W = "Ｘ"
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 18.75 - sizen.Width / 2
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            '偏心率
            W = Format(Fix(HensinRituX(1) * 100 + 0.9) / 100, "0.00")
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 50 - sizen.Width / 2
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
            '許容偏心率
            W = Format(KyoyoHensinRitu, "0.00")
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 100 - sizen.Width / 2
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            '判定
            If Fix(HensinRituX(1) * 100 + 0.9) / 100 > KyoyoHensinRitu Then
                W = "NG"
            Else
                W = "OK"
            End If
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 152.5 - sizen.Width / 2
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            PenX.Width = 0.1
            InjiTop += 4
            g.DrawLine(PenX, PLeft + 12.5, InjiTop, PLeft + 180, InjiTop)
            InjiTop += 4
            W = "Ｙ"
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 18.75 - sizen.Width / 2
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            '偏心率
            W = Format(Fix(HensinRituY(1) * 100 + 0.9) / 100, "0.00")
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 50 - sizen.Width / 2
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            '許容偏心率
            W = Format(KyoyoHensinRitu, "0.00")
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 100 - sizen.Width / 2
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            '判定
            If Fix(HensinRituY(1) * 100 + 0.9) / 100 > KyoyoHensinRitu Then
                W = "NG"
            Else
                W = "OK"
            End If
            sizen = g.MeasureString(W, fnt, 1000, sf)
            PXX = PLeft + 152.5 - sizen.Width / 2
            PYY = InjiTop - sizen.Height / 2
            g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

            InjiTop += 4
            ' Closes the eccentricity table: heavy bottom line and outer verticals from InjiWW1,
            ' then thin dividers from InjiWW2.
            PenX.Width = 0.3
            ' The bottom edge and outer verticals use the heavy pen, running from InjiWW1.
            g.DrawLine(PenX, PLeft, InjiTop, PLeft + 180, InjiTop)
            g.DrawLine(PenX, PLeft, InjiWW1, PLeft, InjiTop)
            g.DrawLine(PenX, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

            PenX.Width = 0.1
            g.DrawLine(PenX, PLeft + 12.5, InjiWW2, PLeft + 12.5, InjiTop)
            g.DrawLine(PenX, PLeft + 25, InjiWW2, PLeft + 25, InjiTop)
            ' Dividers at 75 and 125 bound the allowable column. The verdict cell runs from 125 to
            ' the frame.
            g.DrawLine(PenX, PLeft + 75, InjiWW2, PLeft + 75, InjiTop)
            g.DrawLine(PenX, PLeft + 125, InjiWW2, PLeft + 125, InjiTop)

        End If
        If Check壁率比.Checked = True Then
            ' When Kaidate is 2 and the eccentricity table is printed, the wall-ratio table is
            ' left out entirely, including its heading and footnote.
            If Kaidate = 2 And Check偏心率.Checked = True Then
            Else
                PenX.Width = 0.3

                ' A 5 mm gap below the previous table, which is table 2 or the eccentricity table
                ' depending on Check偏心率.
                InjiTop += 5
                InjiWW1 = InjiTop
                g.DrawLine(PenX, PLeft, InjiTop, PLeft + 180, InjiTop)

                InjiTop += 4
                W = "建告１３５２号　壁率比計算"
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 90 - sizen.Width / 2
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                PenX.Width = 0.3
                InjiTop += 4
                InjiWW2 = InjiTop
                g.DrawLine(PenX, PLeft, InjiTop, PLeft + 180, InjiTop)

                ' A single 8 mm header line, as in the eccentricity table.
                InjiTop += 4
                W = "階"
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 6.25 - sizen.Width / 2
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                W = "方向"
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 18.75 - sizen.Width / 2
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                ' Wall-ratio table. Only dividers 12.5, 25 and 55 exist, so the ratio text and the
                ' note share one cell from 55 to 180.
                W = "壁量充足率"
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 40 - sizen.Width / 2
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                W = "壁率比"
                sizen = g.MeasureString(W, fnt, 1000, sf)
                ' The ratio header is centred at 90 over the 55–180 cell, while the row text
                ' starts at the fixed 65.
                PXX = PLeft + 90 - sizen.Width / 2
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                InjiTop += 4
                g.DrawLine(PenX, PLeft, InjiTop, PLeft + 180, InjiTop)

                ' Floors here take 20 mm each, 10 mm for X and 10 mm for Y, so three floors make a
                ' 60 mm body.
                If Kaidate = 0 Then
                Else
                    If Kaidate = 1 Then
                    Else
                        ' Rows in this table are 10 mm high per direction. Each row holds two side
                        ' values 2 mm above and below InjiTop, and the floor number moves down 5
                        ' mm to sit centred over X and Y.
                        InjiTop += 5
                        W = "３"
                        sizen = g.MeasureString(W, fnt, 1000, sf)
                        PXX = PLeft + 6.25 - sizen.Width / 2
                        ' PYY = InjiTop + 5 puts the floor number on the X/Y split line, 5 mm
                        ' below the X row's centre.
                        PYY = InjiTop + 5 - sizen.Height / 2
                        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                        W = "Ｘ"
                        sizen = g.MeasureString(W, fnt, 1000, sf)
                        PXX = PLeft + 18.75 - sizen.Width / 2
                        PYY = InjiTop - sizen.Height / 2
                        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
                        W = "上"
                        sizen = g.MeasureString(W, fnt, 1000, sf)
                        ' Side labels start at a fixed 30 and are not positioned from their
                        ' measured width.
                        PXX = PLeft + 30
                        PYY = InjiTop - 2 - sizen.Height / 2
                        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                        '壁量充足率　上側
                        W = Format(JusokuRituX(3, 1), "0.00")
                        ' In the X row, JusokuRituX(floor, 1) is the upper side and (floor, 0) the
                        ' lower side. In the Y row, JusokuRituY(floor, 0) is the left side and
                        ' (floor, 1) the right side.
                        W = Space(10 - Len(W)) & W
                        sizen = g.MeasureString(W, fnt, 1000, sf)
                        ' Side values end at 50, 5 mm inside the divider at 55. The upper value
                        ' sits 2 mm above the row centre and the lower value 2 mm below it.
                        PXX = PLeft + 50 - sizen.Width
                        PYY = InjiTop - 2 - sizen.Height / 2
                        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                        W = "下"
                        sizen = g.MeasureString(W, fnt, 1000, sf)
                        PXX = PLeft + 30
                        PYY = InjiTop + 2 - sizen.Height / 2
                        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                        '壁量充足率　下側
                        W = Format(JusokuRituX(3, 0), "0.00")
                        W = Space(10 - Len(W)) & W
                        sizen = g.MeasureString(W, fnt, 1000, sf)
                        PXX = PLeft + 50 - sizen.Width
                        PYY = InjiTop + 2 - sizen.Height / 2
                        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
                        ' The X row reports JusokuKabeRitu(floor, 1) and the Y row
                        ' JusokuKabeRitu(floor, 0). Whether the row counts is decided by element 0
                        ' of TatemonoHanteiHouhouX or Y, for every floor.
                        If TatemonoHanteiHouhouX(0) = "○" Then
                            ' With "○" the ratio is printed against 0.50 as reference only, with
                            ' no OK/NG. Otherwise 0.50 or more is OK and anything below is NG.
                            If JusokuKabeRitu(3, 1) > 0.5 Then
                                ' The two modes differ only in their text. Both compare with 0.5
                                ' in the same way; reference mode appends （参考）, and the other mode
                                ' appends OK or NG.
                                W = Format(JusokuKabeRitu(3, 1), "0.00") & " > 0.50 （参考）"
                            ElseIf JusokuKabeRitu(3, 1) = 0.5 Then
                                W = Format(JusokuKabeRitu(3, 1), "0.00") & " = 0.50 （参考）"
                            Else
                                W = Format(JusokuKabeRitu(3, 1), "0.00") & " < 0.50 （参考）"
                            End If
                        Else
                            ' In verdict mode a ratio of exactly 0.5 passes.
                            If JusokuKabeRitu(3, 1) > 0.5 Then
                                W = Format(JusokuKabeRitu(3, 1), "0.00") & " > 0.50  OK"
                            ElseIf JusokuKabeRitu(3, 1) = 0.5 Then
                                W = Format(JusokuKabeRitu(3, 1), "0.00") & " = 0.50  OK"
                            Else
                                W = Format(JusokuKabeRitu(3, 1), "0.00") & " < 0.50  NG"

                            End If
                        End If
                        sizen = g.MeasureString(W, fnt, 1000, sf)
                        ' The ratio text starts at a fixed PLeft + 65 rather than being centred,
                        ' leaving room for the note at PLeft + 110.
                        PXX = PLeft + 65
                        ' The ratio line is centred vertically on the row, between the two side
                        ' values.
                        PYY = InjiTop - sizen.Height / 2
                        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                        ' JusokuKabeHantei is printed only when the ratio is below 0.5. The empty
                        ' string still goes through MeasureString and DrawString.
                        If JusokuKabeRitu(3, 1) >= 0.5 Then
                            W = ""
                        Else
                            ' JusokuKabeHantei is indexed like JusokuKabeRitu: (floor, 1) in the X
                            ' row and (floor, 0) in the Y row. The note is shown in both modes
                            ' when the ratio is below 0.5.
                            W = JusokuKabeHantei(3, 1)
                        End If
                        sizen = g.MeasureString(W, fnt, 1000, sf)
                        PXX = PLeft + 110
                        PYY = InjiTop - sizen.Height / 2
                        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                        PenX.Width = 0.1
                        ' The split sits 5 mm below the X row centre and runs from the direction
                        ' column to the frame.
                        InjiTop += 5
                        g.DrawLine(PenX, PLeft + 12.5, InjiTop, PLeft + 180, InjiTop)

                        ' The Y row centre is 5 mm below the split.
                        InjiTop += 5
                        W = "Ｙ"
                        sizen = g.MeasureString(W, fnt, 1000, sf)
                        PXX = PLeft + 18.75 - sizen.Width / 2
                        PYY = InjiTop - sizen.Height / 2
                        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
                        W = "左"
                        sizen = g.MeasureString(W, fnt, 1000, sf)
                        PXX = PLeft + 30
                        PYY = InjiTop - 2 - sizen.Height / 2
                        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                        '壁量充足率　左側
                        W = Format(JusokuRituY(3, 0), "0.00")
                        W = Space(10 - Len(W)) & W
                        sizen = g.MeasureString(W, fnt, 1000, sf)
                        PXX = PLeft + 50 - sizen.Width
                        PYY = InjiTop - 2 - sizen.Height / 2
                        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                        W = "右"
                        sizen = g.MeasureString(W, fnt, 1000, sf)
                        PXX = PLeft + 30
                        PYY = InjiTop + 2 - sizen.Height / 2
                        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                        '壁量充足率　右側
                        W = Format(JusokuRituY(3, 1), "0.00")
                        W = Space(10 - Len(W)) & W
                        sizen = g.MeasureString(W, fnt, 1000, sf)
                        PXX = PLeft + 50 - sizen.Width
                        PYY = InjiTop + 2 - sizen.Height / 2
                        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                        ' Same rule as the X row, using TatemonoHanteiHouhouY(0) and
                        ' JusokuKabeRitu(floor, 0).
                        If TatemonoHanteiHouhouY(0) = "○" Then
                            If JusokuKabeRitu(3, 0) > 0.5 Then
                                W = Format(JusokuKabeRitu(3, 0), "0.00") & " > 0.50 （参考）"
                            ElseIf JusokuKabeRitu(3, 0) = 0.5 Then
                                W = Format(JusokuKabeRitu(3, 0), "0.00") & " = 0.50 （参考）"
                            Else
                                W = Format(JusokuKabeRitu(3, 0), "0.00") & " < 0.50 （参考）"
                            End If
                        Else
                            If JusokuKabeRitu(3, 0) > 0.5 Then
                                W = Format(JusokuKabeRitu(3, 0), "0.00") & " > 0.50  OK"
                            ElseIf JusokuKabeRitu(3, 0) = 0.5 Then
                                W = Format(JusokuKabeRitu(3, 0), "0.00") & " = 0.50  OK"
                            Else
                                W = Format(JusokuKabeRitu(3, 0), "0.00") & " < 0.50  NG"

                            End If
                        End If
                        sizen = g.MeasureString(W, fnt, 1000, sf)
                        PXX = PLeft + 65
                        PYY = InjiTop - sizen.Height / 2
                        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                        ' Note shown only below 0.5, as for the X row.
                        If JusokuKabeRitu(3, 0) >= 0.5 Then
                            W = ""
                        Else
                            W = JusokuKabeHantei(3, 0)
                        End If
                        sizen = g.MeasureString(W, fnt, 1000, sf)
                        PXX = PLeft + 110
                        PYY = InjiTop - sizen.Height / 2
                        g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                        InjiTop += 5
                        ' A thin full-width line closes floor 3, since the pen is still 0.1.
                        g.DrawLine(PenX, PLeft, InjiTop, PLeft + 180, InjiTop)
                    End If

                    ' Floor 2 of the wall-ratio table, for any Kaidate except 0.
                    InjiTop += 5
                    W = "２"
                    sizen = g.MeasureString(W, fnt, 1000, sf)
                    PXX = PLeft + 6.25 - sizen.Width / 2
                    PYY = InjiTop + 5 - sizen.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                    W = "Ｘ"
                    sizen = g.MeasureString(W, fnt, 1000, sf)
                    PXX = PLeft + 18.75 - sizen.Width / 2
                    PYY = InjiTop - sizen.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
                    W = "上"
                    sizen = g.MeasureString(W, fnt, 1000, sf)
                    PXX = PLeft + 30
                    PYY = InjiTop - 2 - sizen.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                    '壁量充足率　上側
                    W = Format(JusokuRituX(2, 1), "0.00")
                    W = Space(10 - Len(W)) & W
                    sizen = g.MeasureString(W, fnt, 1000, sf)
                    PXX = PLeft + 50 - sizen.Width
                    PYY = InjiTop - 2 - sizen.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                    W = "下"
                    sizen = g.MeasureString(W, fnt, 1000, sf)
                    PXX = PLeft + 30
                    PYY = InjiTop + 2 - sizen.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                    '壁量充足率　下側
                    W = Format(JusokuRituX(2, 0), "0.00")
                    W = Space(10 - Len(W)) & W
                    sizen = g.MeasureString(W, fnt, 1000, sf)
                    PXX = PLeft + 50 - sizen.Width
                    PYY = InjiTop + 2 - sizen.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
                    ' Same reference-or-verdict rule for floor 2, X row.
                    If TatemonoHanteiHouhouX(0) = "○" Then
                        ' The floor 2 X row reads JusokuKabeRitu(2, 1). The mode is still taken
                        ' from TatemonoHanteiHouhouX(0).
                        If JusokuKabeRitu(2, 1) > 0.5 Then
                            W = Format(JusokuKabeRitu(2, 1), "0.00") & " > 0.50 （参考）"
                        ElseIf JusokuKabeRitu(2, 1) = 0.5 Then
                            W = Format(JusokuKabeRitu(2, 1), "0.00") & " = 0.50 （参考）"
                        Else
                            W = Format(JusokuKabeRitu(2, 1), "0.00") & " < 0.50 （参考）"
                        End If
                    Else
                        If JusokuKabeRitu(2, 1) > 0.5 Then
                            W = Format(JusokuKabeRitu(2, 1), "0.00") & " > 0.50  OK"
                        ElseIf JusokuKabeRitu(2, 1) = 0.5 Then
                            W = Format(JusokuKabeRitu(2, 1), "0.00") & " = 0.50  OK"
                        Else
                            W = Format(JusokuKabeRitu(2, 1), "0.00") & " < 0.50  NG"

                        End If
                    End If
                    sizen = g.MeasureString(W, fnt, 1000, sf)
                    PXX = PLeft + 65
                    PYY = InjiTop - sizen.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                    If JusokuKabeRitu(2, 1) >= 0.5 Then
                        W = ""
                    Else
                        W = JusokuKabeHantei(2, 1)
                    End If
                    sizen = g.MeasureString(W, fnt, 1000, sf)
                    PXX = PLeft + 110
                    PYY = InjiTop - sizen.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                    PenX.Width = 0.1
                    InjiTop += 5
                    g.DrawLine(PenX, PLeft + 12.5, InjiTop, PLeft + 180, InjiTop)

                    InjiTop += 5
                    W = "Ｙ"
                    sizen = g.MeasureString(W, fnt, 1000, sf)
                    PXX = PLeft + 18.75 - sizen.Width / 2
                    PYY = InjiTop - sizen.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
                    W = "左"
                    sizen = g.MeasureString(W, fnt, 1000, sf)
                    PXX = PLeft + 30
                    PYY = InjiTop - 2 - sizen.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                    '壁量充足率　左側
                    W = Format(JusokuRituY(2, 0), "0.00")
                    W = Space(10 - Len(W)) & W
                    sizen = g.MeasureString(W, fnt, 1000, sf)
                    PXX = PLeft + 50 - sizen.Width
                    PYY = InjiTop - 2 - sizen.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                    W = "右"
                    sizen = g.MeasureString(W, fnt, 1000, sf)
                    PXX = PLeft + 30
                    PYY = InjiTop + 2 - sizen.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                    '壁量充足率　右側
                    W = Format(JusokuRituY(2, 1), "0.00")
                    W = Space(10 - Len(W)) & W
                    sizen = g.MeasureString(W, fnt, 1000, sf)
                    PXX = PLeft + 50 - sizen.Width
                    PYY = InjiTop + 2 - sizen.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                    ' Same rule for floor 2, Y row.
                    If TatemonoHanteiHouhouY(0) = "○" Then
                        If JusokuKabeRitu(2, 0) > 0.5 Then
                            W = Format(JusokuKabeRitu(2, 0), "0.00") & " > 0.50 （参考）"
                        ElseIf JusokuKabeRitu(2, 0) = 0.5 Then
                            W = Format(JusokuKabeRitu(2, 0), "0.00") & " = 0.50 （参考）"
                        Else
                            W = Format(JusokuKabeRitu(2, 0), "0.00") & " < 0.50 （参考）"
                        End If
                    Else
                        If JusokuKabeRitu(2, 0) > 0.5 Then
                            W = Format(JusokuKabeRitu(2, 0), "0.00") & " > 0.50  OK"
                        ElseIf JusokuKabeRitu(2, 0) = 0.5 Then
                            W = Format(JusokuKabeRitu(2, 0), "0.00") & " = 0.50  OK"
                        Else
                            W = Format(JusokuKabeRitu(2, 0), "0.00") & " < 0.50  NG"

                        End If
                    End If
                    sizen = g.MeasureString(W, fnt, 1000, sf)
                    PXX = PLeft + 65
                    PYY = InjiTop - sizen.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
                    If JusokuKabeRitu(2, 0) >= 0.5 Then
                        W = ""
                    Else
                        W = JusokuKabeHantei(2, 0)
                    End If
                    sizen = g.MeasureString(W, fnt, 1000, sf)
                    PXX = PLeft + 110
                    PYY = InjiTop - sizen.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                    InjiTop += 5
                    g.DrawLine(PenX, PLeft, InjiTop, PLeft + 180, InjiTop)

                End If

                ' Floor 1 of the wall-ratio table, printed whenever the table is.
                InjiTop += 5
                W = "１"
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 6.25 - sizen.Width / 2
                PYY = InjiTop + 5 - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                W = "Ｘ"
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 18.75 - sizen.Width / 2
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
                W = "上"
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 30
                PYY = InjiTop - 2 - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                '壁量充足率　上側
                W = Format(JusokuRituX(1, 1), "0.00")
                W = Space(10 - Len(W)) & W
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 50 - sizen.Width
                PYY = InjiTop - 2 - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                W = "下"
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 30
                PYY = InjiTop + 2 - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                '壁量充足率　下側
                W = Format(JusokuRituX(1, 0), "0.00")
                W = Space(10 - Len(W)) & W
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 50 - sizen.Width
                PYY = InjiTop + 2 - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                ' Same rule for floor 1, X row.
                If TatemonoHanteiHouhouX(0) = "○" Then
                    If JusokuKabeRitu(1, 1) > 0.5 Then
                        W = Format(JusokuKabeRitu(1, 1), "0.00") & " > 0.50 （参考）"
                    ElseIf JusokuKabeRitu(1, 1) = 0.5 Then
                        W = Format(JusokuKabeRitu(1, 1), "0.00") & " = 0.50 （参考）"
                    Else
                        W = Format(JusokuKabeRitu(1, 1), "0.00") & " < 0.50 （参考）"
                    End If
                Else
                    If JusokuKabeRitu(1, 1) > 0.5 Then
                        W = Format(JusokuKabeRitu(1, 1), "0.00") & " > 0.50  OK"
                    ElseIf JusokuKabeRitu(1, 1) = 0.5 Then
                        W = Format(JusokuKabeRitu(1, 1), "0.00") & " = 0.50  OK"
                    Else
                        W = Format(JusokuKabeRitu(1, 1), "0.00") & " < 0.50  NG"

                    End If
                End If
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 65
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                If JusokuKabeRitu(1, 1) >= 0.5 Then
                    W = ""
                Else
                    W = JusokuKabeHantei(1, 1)
                End If
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 110
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                PenX.Width = 0.1
                InjiTop += 5
                g.DrawLine(PenX, PLeft + 12.5, InjiTop, PLeft + 180, InjiTop)

                InjiTop += 5
                W = "Ｙ"
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 18.75 - sizen.Width / 2
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                W = "左"
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 30
                PYY = InjiTop - 2 - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                '壁量充足率　左側
                W = Format(JusokuRituY(1, 0), "0.00")
                W = Space(10 - Len(W)) & W
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 50 - sizen.Width
                PYY = InjiTop - 2 - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                W = "右"
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 30
                PYY = InjiTop + 2 - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                '壁量充足率　右側
                W = Format(JusokuRituY(1, 1), "0.00")
                W = Space(10 - Len(W)) & W
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 50 - sizen.Width
                PYY = InjiTop + 2 - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                ' Same rule for floor 1, Y row.
                If TatemonoHanteiHouhouY(0) = "○" Then
                    If JusokuKabeRitu(1, 0) > 0.5 Then
                        W = Format(JusokuKabeRitu(1, 0), "0.00") & " > 0.50 （参考）"
                    ElseIf JusokuKabeRitu(1, 0) = 0.5 Then
                        W = Format(JusokuKabeRitu(1, 0), "0.00") & " = 0.50 （参考）"
                    Else
                        W = Format(JusokuKabeRitu(1, 0), "0.00") & " < 0.50 （参考）"
                    End If
                Else
                    If JusokuKabeRitu(1, 0) > 0.5 Then
                        W = Format(JusokuKabeRitu(1, 0), "0.00") & " > 0.50  OK"
                    ElseIf JusokuKabeRitu(1, 0) = 0.5 Then
                        W = Format(JusokuKabeRitu(1, 0), "0.00") & " = 0.50  OK"
                    Else
                        W = Format(JusokuKabeRitu(1, 0), "0.00") & " < 0.50  NG"

                    End If
                End If
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 65
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
                If JusokuKabeRitu(1, 0) >= 0.5 Then
                    W = ""
                Else
                    W = JusokuKabeHantei(1, 0)
                End If
                sizen = g.MeasureString(W, fnt, 1000, sf)
                PXX = PLeft + 110
                PYY = InjiTop - sizen.Height / 2
                g.DrawString(W, fnt, Brushes.Black, PXX, PYY)

                ' Heavy pen for the bottom edge and the outer verticals from InjiWW1.
                PenX.Width = 0.3
                InjiTop += 5
                g.DrawLine(PenX, PLeft, InjiTop, PLeft + 180, InjiTop)
                g.DrawLine(PenX, PLeft, InjiWW1, PLeft, InjiTop)
                g.DrawLine(PenX, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

                PenX.Width = 0.1
                g.DrawLine(PenX, PLeft + 12.5, InjiWW2, PLeft + 12.5, InjiTop)
                g.DrawLine(PenX, PLeft + 25, InjiWW2, PLeft + 25, InjiTop)
                ' There are only three inner dividers, so the ratio, its verdict and the note
                ' share the cell from 55 to 180.
                g.DrawLine(PenX, PLeft + 55, InjiWW2, PLeft + 55, InjiTop)

                ' Footnote drawn 3 mm below the table's bottom line in 7 pt. One text covers both
                ' directions when both are reference only; otherwise it names the single
                ' direction. fnt stays at 7 pt after this.
                If TatemonoHanteiHouhouX(0) = "○" And TatemonoHanteiHouhouY(0) = "○" Then
                    ' InjiTop is not advanced for the footnote and stays on the table's bottom
                    ' line.
                    fontHei = 7
                    fnt.Dispose()
                    fnt = New System.Drawing.Font(InsatuFont, fontHei, FontStyle.Regular)
                    W = "※本建物は、許容偏心率以下なので、壁率比は参考値とする。"
                    sizen = g.MeasureString(W, fnt, 1000, sf)
                    PXX = PLeft + 65
                    PYY = InjiTop + 3 - sizen.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
                ElseIf TatemonoHanteiHouhouX(0) = "○" Then
                    fontHei = 7
                    fnt.Dispose()
                    fnt = New System.Drawing.Font(InsatuFont, fontHei, FontStyle.Regular)
                    W = "※Ｘ方向は、許容偏心率以下なので、壁率比は参考値とする。"
                    sizen = g.MeasureString(W, fnt, 1000, sf)
                    PXX = PLeft + 65
                    PYY = InjiTop + 3 - sizen.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
                ElseIf TatemonoHanteiHouhouY(0) = "○" Then
                    fontHei = 7
                    fnt.Dispose()
                    fnt = New System.Drawing.Font(InsatuFont, fontHei, FontStyle.Regular)
                    W = "※Ｙ方向は、許容偏心率以下なので、壁率比は参考値とする。"
                    sizen = g.MeasureString(W, fnt, 1000, sf)
                    PXX = PLeft + 65
                    PYY = InjiTop + 3 - sizen.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, PXX, PYY)
                End If
            End If
        End If
' Also reached by normal flow after the optional tables.
SectionEnd:

        ' After drawing, the check is repeated unless it already failed at the start. Only the
        ' first helper executable found, in the order Ka5HspCk2, Ka5HspCk3, Ka5HspCk1, is looked
        ' for among running processes. Finding that process returns with the page drawn; otherwise
        ' the form is closed below.
        If PTypeChk <> 1 Then
            ' The Dir order decides which helper name is looked for. When several helper files are
            ' present, only Ka5HspCk2 is searched for among the processes.
            If Dir(Application.StartupPath & "\Ka5HspCk2" & ".exe", FileAttribute.Normal) <> "" Then
                For Each Process In System.Diagnostics.Process.GetProcesses()
                    If Process.ProcessName = "Ka5HspCk2" Then
                        ' Leaving from inside the loop ends the method with the page already
                        ' drawn.
                        Exit Sub
                    End If
                Next
            ElseIf Dir(Application.StartupPath & "\Ka5HspCk3" & ".exe", FileAttribute.Normal) <> "" Then
                For Each Process In System.Diagnostics.Process.GetProcesses()
                    If Process.ProcessName = "Ka5HspCk3" Then
                        Exit Sub
                    End If
                Next
            ElseIf Dir(Application.StartupPath & "\Ka5HspCk1" & ".exe", FileAttribute.Normal) <> "" Then
                For Each Process In System.Diagnostics.Process.GetProcesses()
                    If Process.ProcessName = "Ka5HspCk1" Then
                        Exit Sub
                    End If
                Next
            Else
                ' Without helper executables, the registry value is decoded again. It is accepted
                ' when its first five characters match abcKbPw or RbcKbPw and its last three match
                ' abdKbPw, RbdKbPw or abeKbPw. An empty value closes the form.
                W = GetSetting(RG1REED, RG2REED, RG3REED, "")
                ' An empty setting skips the decoding and falls through to the Close below.
                If W <> "" Then
                    ' Text that is not valid Base64 raises here, and the active On Error sends
                    ' control to ErrorPrint, which draws over the finished page.
                    Dim byt As Byte() = System.Convert.FromBase64String(W)
                    'レジストリから取り出した文字列をデコードする
                    W = System.Text.Encoding.UTF8.GetString(byt)
                    ' Strings.Left and Strings.Right return the whole string when it is shorter
                    ' than the count, so a short decoded value is compared in full.
                    If Strings.Left(W, 5) = abcKbPw Or Strings.Left(W, 5) = RbcKbPw Then
                        If Strings.Right(W, 3) = abdKbPw Or Strings.Right(W, 3) = RbdKbPw Or Strings.Right(W, 3) = abeKbPw Then
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' Reached by every path in this block that did not Exit Sub above.
            Me.Close()
        End If
        ' Keeps a normal run from falling into ErrorPrint.
        fnt.Dispose() : PenX.Dispose() : sf.Dispose()
        Exit Sub
ErrorPrint:
        ' The error text is always 72 pt, whatever size was in use when the error happened.
        fontHei = 72

        ' The error text uses a fixed font rather than InsatuFont, at 72 pt bold. It is measured
        ' with a 5000 mm width so it stays on one line.
        fnt.Dispose()
        fnt = New System.Drawing.Font("ＭＳ ゴシック", fontHei, FontStyle.Bold)
        W = "Print Error"
        sizen = g.MeasureString(W, fnt, 5000, sf)
        ' Placed 105 mm from the page origin, independent of PLeft, and 140 mm below PTop, in
        ' silver over any content already drawn.
        PXX = 105 - sizen.Width / 2
        PYY = PTop + 140 - sizen.Height / 2
        ' Brushes.Silver is a shared system brush, like Brushes.Black above, so it is never
        ' disposed here.
        g.DrawString(W, fnt, Brushes.Silver, PXX, PYY)
        ' The handler ends the method here. There is no Resume, so control does not return to the
        ' drawing code.
        fnt.Dispose() : PenX.Dispose() : sf.Dispose()
    End Sub
End Class
