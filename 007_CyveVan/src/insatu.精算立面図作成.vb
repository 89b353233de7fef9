Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the bracing elevation page. It prints the two titles and a floor-by-floor table of
    ''' wall facing areas, then the X-direction elevation in a scaled, y-up frame. A jump back to
    ''' label 310 draws the Y-direction elevation in the same way, 109 units lower. When PTypeChk is
    ''' not 1 on entry, the check block runs first. That block either sets PTypeChk or calls
    ''' Me.Close.
    ''' </summary>
    Private Sub 精算立面図作成(ByVal g As Graphics)

        ' ---------------------------------------------------------------------------------
        '   汎用関数プリント処理 (開始)
        ' ---------------------------------------------------------------------------------
        Dim stRegs As String
        Dim dt As Date
        Dim pPoint() As Single
        Dim pn As System.Drawing.Pen = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim brush As System.Drawing.SolidBrush = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim fnt As Single = 9
        Dim myFont As Font = New Font(InsatuFont, fnt, FontStyle.Regular)
        Dim p As System.Diagnostics.Process
        Dim kx As Integer
        Dim i As Integer
        Dim x As Single
        Dim y As Single
        Dim sf As StringFormat = New StringFormat()
        Dim mojiSize As SizeF
        Dim moji As String
        Dim Keys() As Byte
        Dim rk As Microsoft.Win32.RegistryKey
        Dim found As Boolean
        Dim dot As System.Drawing.Point() = {New Point(+0000 - 3000, +0000 - 3000), New Point(+2000 - 3000, +0000 - 3000), New Point(+500 - 3000, +2500 - 3000)}
        ' ReDim pPoint(4) gives indices 0 to 4. Only 1 to 4 are used, as line endpoints, circle
        ' centre and radius, and frame extents.
        ReDim pPoint(4)
        moji = ""
        ' A PTypeChk of 1 on entry skips this whole block. Inside the block, 1 instead marks a
        ' failed check and leads to Me.Close at the end.
        If PTypeChk <> 1 Then
            ' If any one of the three helper executables sits beside the application, the
            ' work-file check is used. Otherwise the registry check is used.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or _
               Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or _
               Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then

                ' The work file is read as three lines in order: a product string, the value
                ' stored into USBID, and a date.
                If Dir(TempPath & "ka5work.DAT") <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    stRegs = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ' CDate raises an error on a line that is not a date. This method sets no On
                    ' Error, so that error reaches the caller.
                    dt = CDate(LineInput(fileNO))
                    FileClose(fileNO)

                    ' Each accepted product string is paired with exactly one helper process name.
                    ' A missing process sets PTypeChk to 1.
                    If (stRegs = "一般壁量計算") Then
                        Dim pPro() As System.Diagnostics.Process
                        pPro = System.Diagnostics.Process.GetProcesses
                        found = False
                        For Each p In pPro
                            If p.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries, so an absolute
                                ' value below 1 means Datechk and dt fall on the same date. For
                                ' example, 00:05 and 23:50 of one day give 0 and pass, while 23:50
                                ' and 00:05 of the next day give 1 and close the form.
                                If Math.Abs(DateDiff("d", Datechk, dt)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                found = True
                                Exit For
                            End If
                        Next
                        ' found stays False only when no running process has the paired name.
                        If Not found Then PTypeChk = 1
                    ElseIf (stRegs = "一般壁量計算Pro") Then
                        Dim pPro() As System.Diagnostics.Process
                        pPro = System.Diagnostics.Process.GetProcesses
                        found = False
                        For Each p In pPro
                            If p.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, dt)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                found = True
                                Exit For
                            End If
                        Next
                        If Not found Then PTypeChk = 1
                    ElseIf (stRegs = "性能表示計算") Then
                        Dim pPro() As System.Diagnostics.Process
                        pPro = System.Diagnostics.Process.GetProcesses
                        found = False
                        For Each p In pPro
                            If p.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, dt)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                found = True
                                Exit For
                            End If
                        Next
                        If Not found Then PTypeChk = 1
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If

            Else

                '   New Password Generate System

                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                    Me.Close()
                End If

                ' The stored setting is Base64 of UTF-8 text. A value that is not valid Base64
                ' makes FromBase64String raise an error, which is not handled here.
                Keys = Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(Keys)
                Time_PASSWORD1(0) = ""

                ' Time_PASSWORD1(0) is built from four settings, each adding the middle two
                ' characters of a 4-character value. For example, "A12B" adds "12". A value of any
                ' other length adds nothing.
                W = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)
                W = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(W) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(W, 2, 2)

                ' Time_PASSWORD1(3) is built from the ProNo01 to ProNo04 registry values by the
                ' same 4-character rule. When the subkey is missing, both (2) and (3) stay empty.
                Time_PASSWORD1(3) = ""
                rk = Microsoft.Win32.Registry.CurrentUser
                rk = rk.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If (rk Is Nothing) Then
                Else

                    W = rk.GetValue("ProNo01")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Mid(W, 2, 2)
                    End If
                    W = rk.GetValue("ProNo02")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = rk.GetValue("ProNo03")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    W = rk.GetValue("ProNo04")
                    If Len(W) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(W, 2, 2)
                    End If
                    ' Time_PASSWORD1(2) joins ProNo08, ProNo09 and ProNo10 with hyphens. For
                    ' example, "a", "b" and "c" give "a-b-c".
                    Time_PASSWORD1(2) = rk.GetValue("ProNo08")
                    W = rk.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W
                    W = rk.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & W

                End If
                ' PTypeChk is preset to 1. Unless PasswordCHK25 sets another value, the next test
                ' closes the form.
                PTypeChk = 1
                If PASSWORD1 <> "" Then PasswordCHK25()
                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If

            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If
        '  ---------------------------------------------------------------------------------
        pn.Width = 0.1
        pn.DashStyle = Drawing2D.DashStyle.Solid
        '  方向が横でプリント
        SyuturyokuHoko = 1
        ' 壁量計算表ヘッダー
        fnt = 12
        If InsatuFont = "ＭＳ ゴシック" Then
            myFont = New Font("ＭＳ Ｐゴシック", fnt, FontStyle.Regular)
        Else
            myFont = New Font("ＭＳ Ｐ明朝", fnt, FontStyle.Regular)
        End If

        ' When the area radio button is on and neither elevation has any data, only the
        ' wind-pressure title is drawn and the method returns early.
        If maincad.Radio精算面積.Checked = True _
       And DxfDataXcount = 0 And DxfDataYcount = 0 Then
            W = "風圧時筋かい算定用立面図"
            mojiSize = g.MeasureString(W, myFont, 3000, sf)
            ' Centres the title across a 180-unit band. A 60-unit-wide title gives x = PLeft + 60.
            ' PLeft and PTop still hold their values from entry here, because they are reassigned
            ' only further down.
            x = PLeft + (180 - mojiSize.Width) / 2
            y = PTop + 2
            g.DrawString(W, myFont, Brushes.Black, x, y)
            Exit Sub
        End If


        W = "Ｘ方向筋かい算定用立面図"
        mojiSize = g.MeasureString(W, myFont, 3000, sf)
        x = PLeft + (180 - mojiSize.Width) / 2
        y = PTop + 2
        g.DrawString(W, myFont, Brushes.Black, x, y)

        W = "Ｙ方向筋かい算定用立面図"
        mojiSize = g.MeasureString(W, myFont, 3000, sf)
        x = PLeft + (180 - mojiSize.Width) / 2
        ' The Y title sits 109 units below the X title, matching the 209 versus 100 origins used
        ' for the two drawings.
        y = PTop + 111
        g.DrawString(W, myFont, Brushes.Black, x, y)

        '
        fnt = 9
        myFont = New Font(InsatuFont, fnt, FontStyle.Regular)
        '
        If SyuturyokuHoko = 1 Then

            ' InjiWW1 keeps the table's top edge. The diagonal header stroke and all vertical
            ' rules start from it.
            InjiTop = PTop + 220
            InjiWW1 = InjiTop  '  2 Xの開始位置
            ' The table spans PLeft+2 to PLeft+168. Floor columns are 41 units wide between 45,
            ' 86, 127 and 168. Floor labels are centred near each column's middle, for example
            ' (45+86)/2 ≈ 65.
            g.DrawLine(pn, PLeft + 2, InjiTop, PLeft + 168, InjiTop)
            InjiTop = InjiTop + 3
            W = "１階"
            mojiSize = g.MeasureString(W, myFont, 2000, sf)
            x = PLeft + 65 - mojiSize.Width / 2
            y = InjiTop - mojiSize.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x, y)
            ' Kaidate 0 prints only the first floor, and 1 adds the second floor. Any other value
            ' also adds the third floor, reading MitukeMensekiX(3) and MitukeMensekiY(3).
            If Kaidate = 0 Then
            Else
                W = "２階"
                mojiSize = g.MeasureString(W, myFont, 2000, sf)
                x = PLeft + 106 - mojiSize.Width / 2
                y = InjiTop - mojiSize.Height / 2
                g.DrawString(W, myFont, Brushes.Black, x, y)
                If Kaidate = 1 Then
                Else
                    W = "３階"
                    mojiSize = g.MeasureString(W, myFont, 2000, sf)
                    x = PLeft + 147 - mojiSize.Width / 2
                    y = InjiTop - mojiSize.Height / 2
                    g.DrawString(W, myFont, Brushes.Black, x, y)
                End If
            End If
            InjiTop = InjiTop + 3
            InjiWW2 = InjiTop

            g.DrawLine(pn, PLeft + 2, InjiTop, PLeft + 168, InjiTop)
            ' The diagonal stroke splits the top-left header cell, from its upper-left corner down
            ' to column 45 at the bottom of the floor-label row.
            g.DrawLine(pn, PLeft + 2, InjiWW1, PLeft + 45, InjiTop)
            InjiTop = InjiTop + 3
            W = "壁見付面積(㎡)"
            mojiSize = g.MeasureString(W, myFont, 2000, sf)
            x = PLeft + 10
            y = InjiTop - mojiSize.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x, y)
            W = "Ｘ"
            mojiSize = g.MeasureString(W, myFont, 2000, sf)
            x = PLeft + 40 - mojiSize.Width / 2
            y = InjiTop - mojiSize.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x, y)
            ' Each area is formatted to two decimals and left-padded to 10 characters. It is then
            ' right-aligned so its text ends 16 units left of the column's right rule (70 = 86 -
            ' 16). Space raises an error if the formatted value exceeds 10 characters.
            W = Format(MitukeMensekiX(1), "0.00")

            W = Space(10 - Len(W)) & W
            mojiSize = g.MeasureString(W, myFont, 2000, sf)
            x = PLeft + 70 - mojiSize.Width
            y = InjiTop - mojiSize.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x, y)
            If Kaidate = 0 Then
            Else
                W = Format(MitukeMensekiX(2), "0.00")
                W = Space(10 - Len(W)) & W

                mojiSize = g.MeasureString(W, myFont, 2000, sf)
                x = PLeft + 111 - mojiSize.Width
                y = InjiTop - mojiSize.Height / 2
                g.DrawString(W, myFont, Brushes.Black, x, y)
                If Kaidate = 1 Then
                Else
                    W = Format(MitukeMensekiX(3), "0.00")

                    W = Space(10 - Len(W)) & W
                    mojiSize = g.MeasureString(W, myFont, 2000, sf)
                    x = PLeft + 152 - mojiSize.Width
                    y = InjiTop - mojiSize.Height / 2
                    g.DrawString(W, myFont, Brushes.Black, x, y)
                End If
            End If
            InjiTop = InjiTop + 3
            ' This rule starts at 35, not 2, so it separates the X and Y rows only to the right of
            ' the shared area label.
            g.DrawLine(pn, PLeft + 35, InjiTop, PLeft + 168, InjiTop)
            InjiTop = InjiTop + 3
            W = "Ｙ"
            mojiSize = g.MeasureString(W, myFont, 2000, sf)
            x = PLeft + 40 - mojiSize.Width / 2
            y = InjiTop - mojiSize.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x, y)

            W = Format(MitukeMensekiY(1), "0.00")

            W = Space(10 - Len(W)) & W
            mojiSize = g.MeasureString(W, myFont, 2000, sf)
            x = PLeft + 70 - mojiSize.Width
            y = InjiTop - mojiSize.Height / 2
            g.DrawString(W, myFont, Brushes.Black, x, y)
            If Kaidate = 0 Then
            Else
                W = Format(MitukeMensekiY(2), "0.00")
                W = Space(10 - Len(W)) & W
                mojiSize = g.MeasureString(W, myFont, 2000, sf)
                x = PLeft + 111 - mojiSize.Width
                y = InjiTop - mojiSize.Height / 2
                g.DrawString(W, myFont, Brushes.Black, x, y)
                If Kaidate = 1 Then
                Else
                    W = Format(MitukeMensekiY(3), "0.00")

                    W = Space(10 - Len(W)) & W
                    mojiSize = g.MeasureString(W, myFont, 2000, sf)
                    x = PLeft + 152 - mojiSize.Width
                    y = InjiTop - mojiSize.Height / 2
                    g.DrawString(W, myFont, Brushes.Black, x, y)
                End If
            End If
            InjiTop = InjiTop + 3
            g.DrawLine(pn, PLeft + 2, InjiTop, PLeft + 168, InjiTop)
            ' These vertical rules run from InjiWW1 to the bottom. The one at 35 starts at
            ' InjiWW2, so it divides only the X/Y label cells.
            g.DrawLine(pn, PLeft + 2, InjiWW1, PLeft + 2, InjiTop)
            g.DrawLine(pn, PLeft + 45, InjiWW1, PLeft + 45, InjiTop)
            g.DrawLine(pn, PLeft + 86, InjiWW1, PLeft + 86, InjiTop)
            g.DrawLine(pn, PLeft + 127, InjiWW1, PLeft + 127, InjiTop)
            g.DrawLine(pn, PLeft + 168, InjiWW1, PLeft + 168, InjiTop)
            g.DrawLine(pn, PLeft + 35, InjiWW2, PLeft + 35, InjiTop)
        End If

        '壁倍率図面
        GridBairitu = 1
        ' If the X elevation lies within ±9000 across and below 9000 in height, the drawing
        ' half-width stays 10000 and the scale stays 1. Otherwise the half-width grows by the
        ' largest excess over 9000, rounded down to thousands, plus 1000. For example,
        ' DxfWidthX(1) = 12500 gives an excess of 3500, a half-width of 14000 and a scale of
        ' 10000/14000 ≈ 0.714.
        If DxfWidthX(0) > -9000 And DxfWidthX(1) < 9000 And DxfHeightX(1) < 9000 Then
            ww_width = 10000
            ww_height = 10000
        Else
            MaxLengs = Math.Abs(DxfWidthX(0)) - 9000
            If MaxLengs < Math.Abs(DxfWidthX(1)) - 9000 Then
                MaxLengs = Math.Abs(DxfWidthX(1)) - 9000
            End If
            If MaxLengs < Math.Abs(DxfHeightX(1)) - 9000 Then
                MaxLengs = Math.Abs(DxfHeightX(1)) - 9000
            End If
            ww_width = 10000 + Fix(MaxLengs / 1000) * 1000 + 1000
            ww_height = 10000 + Fix(MaxLengs / 1000) * 1000 + 1000
            GridBairitu = 10000 / ww_width
        End If
        ' The Y extents can only enlarge the half-width, never shrink it. Both elevations
        ' therefore share the larger of the two scales.
        If DxfWidthY(0) > -9000 And DxfWidthY(1) < 9000 And DxfHeightY(1) < 9000 Then
        Else
            MaxLengs = Math.Abs(DxfWidthY(0)) - 9000
            If MaxLengs < Math.Abs(DxfWidthY(1)) - 9000 Then
                MaxLengs = Math.Abs(DxfWidthY(1)) - 9000
            End If
            If MaxLengs < Math.Abs(DxfHeightY(1)) - 9000 Then
                MaxLengs = Math.Abs(DxfHeightY(1)) - 9000
            End If
            If ww_width < 10000 + Fix(MaxLengs / 1000) * 1000 + 1000 Then
                ww_width = 10000 + Fix(MaxLengs / 1000) * 1000 + 1000
                ww_height = 10000 + Fix(MaxLengs / 1000) * 1000 + 1000
                GridBairitu = 10000 / ww_width
            End If
        End If

        ' Multiplying by 0.0085 maps the half-width to 85 page units whatever its size. For
        ' example, 10000 × 1 × 0.0085 = 85, and 14000 × 0.714 × 0.0085 ≈ 85.
        GridBairitu = GridBairitu * 0.0085

        ' Margins are reset here from the printer's hard offset. PrOffsetX 3 gives PLeft 2, and
        ' any offset above 5 gives 0. The header and table above used the values PLeft and PTop
        ' held before this point.
        If PrOffsetX <= 5 Then
            PLeft = 5 - PrOffsetX
        Else
            PLeft = 0
        End If
        If PrOffsetY <= 5 Then
            PTop = 5 - PrOffsetY
        Else
            PTop = 0
        End If


310:

        ' Label 310 is the re-entry point for the Y pass. The origin moves to the page's
        ' horizontal centre, 100 units below PTop for X and 209 for Y, and that origin becomes the
        ' elevation's zero line.
        If SyuturyokuHoko = 1 Then
            g.TranslateTransform(PrWidth / 2, 100 + PTop)
        Else
            g.TranslateTransform(PrWidth / 2, 209 + PTop)
        End If

        ' The negative y scale makes y point up, so DXF coordinates can be drawn without
        ' conversion.
        g.ScaleTransform(GridBairitu, -GridBairitu)


        System.Threading.Thread.Sleep(100)
        System.Windows.Forms.Application.DoEvents()
        '壁倍率図面
        pPoint(1) = Int(ww_width)
        pPoint(2) = Int((10 / GridBairitu))
        pPoint(3) = Int((80 / GridBairitu))


        If Checkカラー印刷.Checked Then
            ' The frame is drawn in orange for colour printing and in black otherwise.
            pn = New Pen(Brushes.Orange)
        Else
            pn = New Pen(Brushes.Black)
        End If
        ' Pen widths are in model units. 30 × 0.0085 ≈ 0.26 page units at scale 1.
        pn.Width = 30
        pn.DashStyle = Drawing2D.DashStyle.Solid
        g.DrawLine(pn, -pPoint(1), -pPoint(2), -pPoint(1), pPoint(3))
        g.DrawLine(pn, pPoint(1), -pPoint(2), pPoint(1), pPoint(3))
        g.DrawLine(pn, -pPoint(1), -pPoint(2), pPoint(1), -pPoint(2))

        g.DrawLine(pn, -pPoint(1), pPoint(3), pPoint(1), pPoint(3))

        pn.Width = 20
        pn.DashStyle = Drawing2D.DashStyle.DashDot
        ' The dash-dot line at y = 0 is the base level that the Z0 label names.
        g.DrawLine(pn, -pPoint(1), 0, pPoint(1), 0)

        ' Flips y back so the label is not drawn upside down. The paired flip after DrawString
        ' restores the y-up frame.
        g.ScaleTransform(1, -1)

        fnt = 1000
        If InsatuFont = "ＭＳ ゴシック" Then
            myFont = New Font("ＭＳ Ｐゴシック", fnt, FontStyle.Regular)
        Else
            myFont = New Font("ＭＳ Ｐ明朝", fnt, FontStyle.Regular)
        End If

        If Checkカラー印刷.Checked Then
            brush = New SolidBrush(Color.Red)
        Else
            brush = New SolidBrush(Color.Black)
        End If
        W = "Z0"
        mojiSize = g.MeasureString(W, myFont, 2000, sf)
        ' Places Z0 100 model units right of the frame, vertically centred on y = 0.
        x = Int(ww_width) + 100
        y = -mojiSize.Height / 2

        g.DrawString(W, myFont, brush, x, y)
        g.ScaleTransform(1, -1)

        ' Each DxfDataX row holds a kind in column 0 (1 line, 2 circle, 3 text), coordinates in
        ' columns 1 to 4, a colour index 1 to 6 in column 5, and a line-style code or the text in
        ' column 6.
        If SyuturyokuHoko = 1 And DxfDataXcount > 0 Then    ''  図面プリント実行

            For kx = 1 To DxfDataXcount
                ' The previous pen and brush are disposed only when this row replaced them. In
                ' colour mode, an index outside 1 to 6 keeps the previous row's pen and brush.
                Dim oldPn As System.Drawing.Pen = pn
                Dim oldBrush As System.Drawing.SolidBrush = brush
                If Checkカラー印刷.Checked Then
                    If DxfDataX(kx, 5) = 1 Then
                        pn = New Pen(Brushes.Blue)
                        brush = New SolidBrush(Color.Blue)
                    End If

                    If DxfDataX(kx, 5) = 2 Then
                        pn = New Pen(Brushes.Green)
                        brush = New SolidBrush(Color.Green)
                    End If
                    If DxfDataX(kx, 5) = 3 Then
                        pn = New Pen(Brushes.Cyan)
                        brush = New SolidBrush(Color.Cyan)
                    End If

                    If DxfDataX(kx, 5) = 4 Then
                        pn = New Pen(Brushes.Red)
                        brush = New SolidBrush(Color.Red)
                    End If
                    If DxfDataX(kx, 5) = 5 Then
                        pn = New Pen(Brushes.Magenta)
                        brush = New SolidBrush(Color.Magenta)
                    End If
                    If DxfDataX(kx, 5) = 6 Then
                        pn = New Pen(Brushes.Yellow)
                        brush = New SolidBrush(Color.Yellow)
                    End If
                Else
                    pn = New Pen(Brushes.Black)
                    brush = New SolidBrush(Color.Black)
                End If
                If oldPn IsNot pn Then oldPn.Dispose()
                If oldBrush IsNot brush Then oldBrush.Dispose()

                moji = ""
                moji = DxfDataX(kx, 6)

                ' Only codes "0" to "4" change the dash style. Any other value leaves the pen's
                ' current style.
                If moji = "0" Then
                    pn.DashStyle = Drawing2D.DashStyle.Solid
                End If
                If moji = "1" Then
                    pn.DashStyle = Drawing2D.DashStyle.Dash
                End If
                If moji = "2" Then
                    pn.DashStyle = Drawing2D.DashStyle.Dot
                End If
                If moji = "3" Then
                    pn.DashStyle = Drawing2D.DashStyle.DashDot
                End If
                If moji = "4" Then
                    pn.DashStyle = Drawing2D.DashStyle.DashDotDot
                End If

                ' DxfLineHaba is indexed by colour index minus 1. A 1 there gives width 40 and
                ' anything else gives 10. An index of 0 or below skips the lookup and gives 10.
                If DxfDataX(kx, 5) >= 1 AndAlso DxfLineHaba(DxfDataX(kx, 5) - 1) = 1 Then
                    pn.Width = 40
                Else
                    pn.Width = 10
                End If


                If DxfDataX(kx, 0) = 1 Then
                    For i = 1 To 4
                        ' Val then Int floors each coordinate. For example, "12.7" gives 12 and
                        ' "-3.2" gives -4. Non-numeric text becomes 0.
                        pPoint(i) = Int(Val(DxfDataX(kx, i)))
                    Next
                    g.DrawLine(pn, pPoint(1), pPoint(2), pPoint(3), pPoint(4))


                ElseIf DxfDataX(kx, 0) = 2 Then
                    For i = 1 To 3
                        pPoint(i) = Int(Val(DxfDataX(kx, i)))
                    Next
                    ' Columns 1 and 2 are the centre and column 3 is the radius, so the bounding
                    ' box starts at centre minus radius and spans twice the radius.
                    g.DrawEllipse(pn, pPoint(1) - pPoint(3), pPoint(2) - pPoint(3), pPoint(3) * 2, pPoint(3) * 2)

                ElseIf DxfDataX(kx, 0) = 3 Then
                    g.ScaleTransform(1, -1)
                    ' The font size is three times the value in column 3. For example, 250 gives a
                    ' 750-point font, which the world transform then scales down.
                    fnt = DxfDataX(kx, 3) * 3
                    myFont.Dispose()

                    If InsatuFont = "ＭＳ ゴシック" Then
                        myFont = New Font("ＭＳ Ｐゴシック", fnt, FontStyle.Regular)
                    Else
                        myFont = New Font("ＭＳ Ｐ明朝", fnt, FontStyle.Regular)
                    End If

                    moji = DxfDataX(kx, 6)
                    mojiSize = g.MeasureString(moji, myFont, 10000, sf)
                    x = Int(Val(DxfDataX(kx, 1)))
                    ' In the flipped frame, model y becomes -y. Subtracting the text height puts
                    ' the bottom of the text at the stored y.
                    y = -mojiSize.Height - Int(Val(DxfDataX(kx, 2)))

                    ' Only text shorter than DxfMojiSu characters is drawn. Longer text is
                    ' measured but skipped.
                    If Len(moji) < DxfMojiSu Then
                        g.DrawString(moji, myFont, brush, x, y)       '' 文字書き込み
                    End If
                    g.ScaleTransform(1, -1)

                End If
            Next
        ElseIf SyuturyokuHoko = 2 And DxfDataYcount > 0 Then
            ' The Y pass repeats the X rules on DxfDataY and runs only after the jump back sets
            ' SyuturyokuHoko to 2.
            For kx = 1 To DxfDataYcount
                Dim oldPn As System.Drawing.Pen = pn
                Dim oldBrush As System.Drawing.SolidBrush = brush
                If Checkカラー印刷.Checked Then
                    If DxfDataY(kx, 5) = 1 Then
                        pn = New Pen(Brushes.Blue)
                        brush = New SolidBrush(Color.Blue)
                    End If

                    If DxfDataY(kx, 5) = 2 Then
                        pn = New Pen(Brushes.Green)
                        brush = New SolidBrush(Color.Green)

                    End If
                    If DxfDataY(kx, 5) = 3 Then
                        pn = New Pen(Brushes.Cyan)
                        brush = New SolidBrush(Color.Cyan)
                    End If

                    If DxfDataY(kx, 5) = 4 Then
                        pn = New Pen(Brushes.Red)
                        brush = New SolidBrush(Color.Red)
                    End If
                    If DxfDataY(kx, 5) = 5 Then
                        pn = New Pen(Brushes.Magenta)
                        brush = New SolidBrush(Color.Magenta)
                    End If
                    If DxfDataY(kx, 5) = 6 Then
                        pn = New Pen(Brushes.Yellow)
                        brush = New SolidBrush(Color.Yellow)
                    End If
                Else
                    pn = New Pen(Brushes.Black)
                    brush = New SolidBrush(Color.Black)
                End If
                If oldPn IsNot pn Then oldPn.Dispose()
                If oldBrush IsNot brush Then oldBrush.Dispose()

                moji = ""
                moji = DxfDataY(kx, 6)
                If moji = "0" Then
                    pn.DashStyle = Drawing2D.DashStyle.Solid
                End If
                If moji = "1" Then
                    pn.DashStyle = Drawing2D.DashStyle.Dash
                End If
                If moji = "2" Then
                    pn.DashStyle = Drawing2D.DashStyle.Dot
                End If
                If moji = "3" Then
                    pn.DashStyle = Drawing2D.DashStyle.DashDot
                End If
                If moji = "4" Then
                    pn.DashStyle = Drawing2D.DashStyle.DashDotDot
                End If

                If DxfDataY(kx, 5) >= 1 AndAlso DxfLineHaba(DxfDataY(kx, 5) - 1) = 1 Then
                    pn.Width = 40
                Else
                    pn.Width = 10
                End If

                If DxfDataY(kx, 0) = 1 Then
                    For i = 1 To 4
                        pPoint(i) = Int(Val(DxfDataY(kx, i)))
                    Next
                    g.DrawLine(pn, pPoint(1), pPoint(2), pPoint(3), pPoint(4))


                ElseIf DxfDataY(kx, 0) = 2 Then
                    For i = 1 To 3
                        pPoint(i) = Int(Val(DxfDataY(kx, i)))
                    Next
                    g.DrawEllipse(pn, pPoint(1) - pPoint(3), pPoint(2) - pPoint(3), pPoint(3) * 2, pPoint(3) * 2)

                ElseIf DxfDataY(kx, 0) = 3 Then
                    g.ScaleTransform(1, -1)

                    fnt = DxfDataY(kx, 3) * 3
                    myFont.Dispose()

                    If InsatuFont = "ＭＳ ゴシック" Then
                        myFont = New Font("ＭＳ Ｐゴシック", fnt, FontStyle.Regular)
                    Else
                        myFont = New Font("ＭＳ Ｐ明朝", fnt, FontStyle.Regular)
                    End If

                    moji = DxfDataY(kx, 6)
                    mojiSize = g.MeasureString(moji, myFont, 10000, sf)
                    x = Int(Val(DxfDataY(kx, 1)))
                    y = -mojiSize.Height - Int(Val(DxfDataY(kx, 2)))
                    If Len(moji) < DxfMojiSu Then
                        g.DrawString(moji, myFont, brush, x, y)       '' 文字書き込み
                    End If
                    g.ScaleTransform(1, -1)

                End If
            Next
        End If
        ' The X pass undoes its scale and then its translation, in reverse order of application,
        ' so the transform returns to its state before label 310.
        If SyuturyokuHoko = 1 Then
            '  方向が横でプリント
            g.ScaleTransform(1 / GridBairitu, -1 / GridBairitu)
            g.TranslateTransform(-PrWidth / 2, -100 - PTop)


            SyuturyokuHoko = 2

            System.Threading.Thread.Sleep(100)
            System.Windows.Forms.Application.DoEvents()

            ' The jump redraws the frame and the Z0 line at the Y origin and then takes the Y
            ' branch.
            GoTo 310
        End If


        ' SyuturyokuHoko is reset to 1 and the Y transforms are undone, so the caller gets back
        ' the transform it passed in.
        SyuturyokuHoko = 1
        g.ScaleTransform(1 / GridBairitu, -1 / GridBairitu)
        g.TranslateTransform(-PrWidth / 2, -209 - PTop)
        System.Threading.Thread.Sleep(100)
        System.Windows.Forms.Application.DoEvents()

    End Sub
End Class
