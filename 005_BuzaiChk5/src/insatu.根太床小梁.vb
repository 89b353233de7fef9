' Draws one printed page onto a Graphics surface in millimetre units. The page has a header with
' the print date, Komoku(0) and a fixed page label, an optional repeated watermark, then a §２
' joist table and a §３ floor small-beam table. Layout depends on the shared fields PLeft and PTop,
' which are set from the printer offsets, and on InjiTop, a running vertical position advanced
' after each line so that each text is centred on it. Which rows appear is decided by checkbox
' states read from BuzaiMain, and the cell text comes from NetaHyo1, NetaHyo2, KobariHyo1 and
' KobariHyo2, which must be filled before this runs. InjiWW1 to InjiWW3 remember each table's
' header row boundaries so its vertical rules can be drawn once the rows are known.
Partial Public Class insatu
    Inherits Form

    ''' <summary>
    ''' Renders the whole page in one pass from top to bottom and returns nothing. The state it
    ''' leaves behind is in the shared fields PLeft, PTop, InjiTop, InjiWW1 to InjiWW3 and W. The
    ''' caller owns g, while the pen, the string format and every font created here are disposed
    ''' before returning.
    ''' </summary>
    Private Sub 根太床小梁(ByVal g As Drawing.Graphics)
        Dim AA(4) As Single
        Dim FS As Single
        Dim Fnt As Font
        ' RGB(0, 0, 0) converted from an OLE colour gives black. Its width is set to 0.1 further
        ' down, which under the millimetre page unit gives 0.1 mm rules.
        Dim PEN As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim I, II As Integer
        Dim Xpos, Ypos As Single
        Dim myFormat As New StringFormat

        FS = 20
        Fnt = New Font(InsatuFont, FS, FontStyle.Regular)

        ' From here on, all positions, MeasureString results and pen widths are in millimetres.
        ' Font sizes stay in points because the Font constructors used here take points.
        g.PageUnit = Drawing.GraphicsUnit.Millimeter

        ' The left margin shrinks by the printer's hard offset so output lands at the same place
        ' on paper. An offset of 3 gives PLeft = 17, and any offset above 5 gives 15, the same
        ' value the first branch reaches at exactly 5.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If

        ' The top margin follows the same rule: an offset of 3 gives PTop = 12, and offsets above
        ' 5 fall back to 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        '印刷日の印字


        W = DATEprint

        FS = 8
        Fnt.Dispose()
        Fnt = New Font(InsatuFont, FS, FontStyle.Regular)

        Xpos = PLeft
        ' The date and Komoku(0) print above the top margin, at 10 mm and 7 mm above PTop.
        Ypos = PTop - 10
        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        W = Komoku(0)
        Xpos = PLeft
        Ypos = PTop - 7
        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        FS = 10.5
        Fnt.Dispose()
        Fnt = New Font(InsatuFont, FS, FontStyle.Regular)

        W = "- 4"

        ' Measured only for its width, so the label can be right-aligned with its right edge at
        ' PLeft + 175.
        Dim stringSize As SizeF = g.MeasureString(W, Fnt, 1000, myFormat)

        Xpos = PLeft + 175 - stringSize.Width
        Ypos = PTop - 10
        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        ' When YukoKigenChk2 is False, a silver label is stamped five times down the page, 50 mm
        ' apart starting at PTop + 40. It is drawn before the tables, so later black text prints
        ' over it.
        If YukoKigenChk2 = False Then
            FS = 72
            Fnt.Dispose()
            ' This uses a fixed font face at 72 points instead of InsatuFont.
            Fnt = New Font("ＭＳ ゴシック", FS, FontStyle.Bold)

            W = "体験版"

            Dim strSize As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)

            ' Each copy is centred on x = 105 mm measured from the page origin, not from PLeft. It
            ' is centred vertically on its target y by subtracting half the measured height.
            Xpos = 105 - strSize.Width / 2
            Ypos = PTop + 40 - strSize.Height / 2
            g.DrawString(W, Fnt, Brushes.Silver, Xpos, Ypos)

            Xpos = 105 - strSize.Width / 2
            Ypos = PTop + 90 - strSize.Height / 2
            g.DrawString(W, Fnt, Brushes.Silver, Xpos, Ypos)

            Xpos = 105 - strSize.Width / 2
            Ypos = PTop + 140 - strSize.Height / 2
            g.DrawString(W, Fnt, Brushes.Silver, Xpos, Ypos)

            Xpos = 105 - strSize.Width / 2
            Ypos = PTop + 190 - strSize.Height / 2
            g.DrawString(W, Fnt, Brushes.Silver, Xpos, Ypos)

            Xpos = 105 - strSize.Width / 2
            Ypos = PTop + 240 - strSize.Height / 2
            g.DrawString(W, Fnt, Brushes.Silver, Xpos, Ypos)

        End If


        FS = 12
        Fnt.Dispose()
        Fnt = New Font(InsatuFont, FS, FontStyle.Regular)

        W = "§２　根　太"

        Dim totalStr As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)

        ' Centred inside the 180 mm table width that starts at PLeft: a title 30 mm wide would
        ' start at PLeft + 75.
        Xpos = PLeft + ((180 - totalStr.Width) / 2)
        Ypos = PTop + 5
        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        PEN.Width = 0.1
        ' InjiTop is the running y position, and each text below is drawn with its vertical centre
        ' on it.
        InjiTop = PTop + 12

        FS = 9
        Fnt.Dispose()
        Fnt = New Font(InsatuFont, FS, FontStyle.Regular)

        ' The height of one character is measured once and reused to centre every design-condition
        ' line, since they all use the same 9 point font.
        W = "*"

        Dim infoStr As SizeF = g.MeasureString(W, Fnt, 1000, myFormat)

        W = "設計条件"

        Xpos = PLeft + 5
        Ypos = InjiTop - infoStr.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        ' Design-condition lines are spaced 3.5 mm apart.
        InjiTop += 3.5

        W = "たわみ制限：固定＋積載荷重(600N/m2)に対してスパンの1/250以下"

        Xpos = PLeft + 5
        Ypos = InjiTop - infoStr.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        InjiTop += 3.5

        W = "　　　Fsys：荷重を分散して負担する目的で並列して設けた部材(根太)の曲げに対する基準強度の割増係数"
        Xpos = PLeft + 5
        Ypos = InjiTop - infoStr.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        InjiTop += 3.5

        W = "　　　　　　Fsys=1.25　並列した部材に構造用合板又はこれと同等以上の面材をはる場合"
        Xpos = PLeft + 5
        Ypos = InjiTop - infoStr.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        InjiTop += 3.5

        W = "　　　　　　Fsys=1.15　上記1.25の場合以外"
        Xpos = PLeft + 5
        Ypos = InjiTop - infoStr.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        InjiTop += 3.5

        W = "　　　　　　Fsys=1.00　割増なし"
        Xpos = PLeft + 5
        Ypos = InjiTop - infoStr.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        InjiTop += 3.5

        ' Only an exact match with that string selects the graded wording. Any other value,
        ' including empty, prints the second wording.
        If NetaKikaku = "JAS規格材" Then
            W = "樹　　　種：目視等級区分（すぎ・甲種２級）"
        Else
            W = "樹　　　種：針葉樹（すぎ）"
        End If
        Xpos = PLeft + 5
        Ypos = InjiTop - infoStr.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        InjiTop += 5

        ' Records the y of the three header row boundaries (table top, +7 and +14). The vertical
        ' rules drawn later start at these rows so that header cells can span several columns.
        InjiWW1 = InjiTop
        InjiWW2 = InjiTop + 7
        InjiWW3 = InjiTop + 14

        ' Top border of the joist table.
        g.DrawLine(PEN, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop += 3.5

        W = "根太間隔"

        Dim stringSize1 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)

        ' Header texts are centred on column middles. 10 is the middle of 0-20, 35 of 20-50, 62 of
        ' 50-74, and 127 of the 74-180 block spanning all span columns.
        Xpos = PLeft + 10 - stringSize1.Width / 2
        Ypos = InjiTop - stringSize1.Height / 2

        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        W = "樹　種"

        Dim stringSize2 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)

        Xpos = PLeft + 35 - stringSize2.Width / 2
        Ypos = InjiTop - stringSize2.Height / 2

        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)


        W = "根太断面"

        Dim stringSize3 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
        Ypos = InjiTop - stringSize3.Height / 2
        Xpos = PLeft + 62 - stringSize3.Width / 2

        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        W = "許容根太スパン (m)"

        Dim stringSize4 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
        Ypos = InjiTop - stringSize4.Height / 2
        Xpos = PLeft + 127 - stringSize4.Width / 2

        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        InjiTop += 7

        W = "(m)"

        Dim stringSize5 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
        Ypos = InjiTop - stringSize5.Height / 2
        Xpos = PLeft + 10 - stringSize5.Width / 2

        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        W = "b X h (mm)"

        Dim stringSize6 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
        Ypos = InjiTop - stringSize6.Height / 2
        Xpos = PLeft + 62 - stringSize6.Width / 2

        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        W = "強度による場合"

        Dim stringSize7 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
        Ypos = InjiTop - stringSize7.Height / 2
        ' The second header row splits the span block. 110 is the middle of 74-146, which holds
        ' the three strength columns, and 163 is the middle of 146-180, the deflection column.
        Xpos = PLeft + 110 - stringSize7.Width / 2

        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        W = "たわみ制限の場合"

        Dim stringSize8 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
        Ypos = InjiTop - stringSize8.Height / 2
        Xpos = PLeft + 163 - stringSize8.Width / 2

        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        InjiTop += 7

        ' The third header row labels the three strength columns, each 24 mm wide starting at 74.
        ' Their centres come out at 86, 110 and 134 for II = 0, 1 and 2.
        For II = 0 To 2
            If II = 0 Then
                W = "Fsys=1.00"
            End If

            If II = 1 Then
                W = "Fsys=1.15"
            End If

            If II = 2 Then
                W = "Fsys=1.25"
            End If

            Dim stringSize9 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
            Ypos = InjiTop - stringSize9.Height / 2
            Xpos = PLeft + 86 + 24 * II - stringSize9.Width / 2
            g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)
        Next

        InjiTop += 3.5

        g.DrawLine(PEN, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' First row group. Its spacing label is 0.303 when KihonSunpo equals 91 and 0.333 for any
        ' other value.
        If BuzaiMain.Check根太３０３.Checked = True Then
            InjiTop += 3.5

            '0.303/0.333

            If KihonSunpo = 91 Then
                W = "0.303"
            Else
                W = "0.333"
            End If

            Dim stringSize14 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
            Ypos = InjiTop - stringSize14.Height / 2
            Xpos = PLeft + 10 - stringSize14.Width / 2
            g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

            W = NetaKikaku

            Dim stringSize15 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
            Ypos = InjiTop - stringSize15.Height / 2
            Xpos = PLeft + 35 - stringSize15.Width / 2
            g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)


            ' Walks the six section sizes. The empty branches let a checked size fall through to
            ' drawing, while an unchecked size hits Continue For and leaves no row and no extra
            ' spacing.
            For I = 0 To 5

                If I = 0 And BuzaiMain.Check根太断４５.Checked = True Then
                ElseIf I = 1 And BuzaiMain.Check根太断６０.Checked = True Then
                ElseIf I = 2 And BuzaiMain.Check根太断７５.Checked = True Then
                ElseIf I = 3 And BuzaiMain.Check根太断９０.Checked = True Then
                ElseIf I = 4 And BuzaiMain.Check根太断１０５.Checked = True Then
                ElseIf I = 5 And BuzaiMain.Check根太断１２０.Checked = True Then
                Else
                    Continue For
                End If

                ' NetaHyo1 is indexed as (column, section size). Column 0 is left-aligned at PLeft
                ' + 54 rather than centred, columns 1 to 3 fill the strength columns, and column 4
                ' fills the deflection column.
                W = NetaHyo1(0, I)

                Dim stringSize16 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
                Ypos = InjiTop - stringSize16.Height / 2
                Xpos = PLeft + 54
                g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

                For II = 0 To 2

                    W = NetaHyo1(1 + II, I)

                    Dim stringSize11 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
                    Ypos = InjiTop - stringSize11.Height / 2
                    Xpos = PLeft + 86 + 24 * II - stringSize11.Width / 2
                    g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)
                Next

                W = NetaHyo1(4, I)

                Dim stringSize12 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
                Ypos = InjiTop - stringSize12.Height / 2
                Xpos = PLeft + 163 - stringSize12.Width / 2
                g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

                ' Looks ahead for the next checked size and adds 4 mm only if one exists, so the
                ' last printed row leaves InjiTop on its own centre. II is reused here, after the
                ' strength-column loop above has finished with it. Example with 45 and 90 checked:
                ' after I = 0 the scan stops at II = 3 and adds 4; after I = 3 it finds nothing at
                ' 4 or 5, so nothing is added.
                If I < 5 Then
                    For II = I + 1 To 5
                        If II = 1 And BuzaiMain.Check根太断６０.Checked = True Then
                        ElseIf II = 2 And BuzaiMain.Check根太断７５.Checked = True Then
                        ElseIf II = 3 And BuzaiMain.Check根太断９０.Checked = True Then
                        ElseIf II = 4 And BuzaiMain.Check根太断１０５.Checked = True Then
                        ElseIf II = 5 And BuzaiMain.Check根太断１２０.Checked = True Then
                        Else
                            Continue For
                        End If

                        InjiTop += 4

                        Exit For
                    Next
                End If

            Next I

            ' The separator between the two groups is drawn only when the second group follows.
            ' Otherwise the closing code draws the bottom border.
            If BuzaiMain.Check根太４５５.Checked = True Then
                InjiTop += 3.5
                g.DrawLine(PEN, PLeft, InjiTop, PLeft + 180, InjiTop)
            End If

        End If

        ' The second group mirrors the first but reads NetaHyo2 and labels the spacing 0.455 or
        ' 0.500. If neither group is checked, the table closes with only its header.
        If BuzaiMain.Check根太４５５.Checked = True Then
            InjiTop += 3.5

            '0.455/0.500

            If KihonSunpo = 91 Then
                W = "0.455"
            Else
                W = "0.500"
            End If

            Dim stringSize17 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
            Ypos = InjiTop - stringSize17.Height / 2
            Xpos = PLeft + 10 - stringSize17.Width / 2
            g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

            W = NetaKikaku

            Dim stringSize18 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
            Ypos = InjiTop - stringSize18.Height / 2
            Xpos = PLeft + 35 - stringSize18.Width / 2
            g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)


            For I = 0 To 5

                If I = 0 And BuzaiMain.Check根太断４５.Checked = True Then
                ElseIf I = 1 And BuzaiMain.Check根太断６０.Checked = True Then
                ElseIf I = 2 And BuzaiMain.Check根太断７５.Checked = True Then
                ElseIf I = 3 And BuzaiMain.Check根太断９０.Checked = True Then
                ElseIf I = 4 And BuzaiMain.Check根太断１０５.Checked = True Then
                ElseIf I = 5 And BuzaiMain.Check根太断１２０.Checked = True Then
                Else
                    Continue For
                End If

                W = NetaHyo2(0, I)

                Dim stringSize19 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
                Ypos = InjiTop - stringSize19.Height / 2
                Xpos = PLeft + 54
                g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

                For II = 0 To 2

                    W = NetaHyo2(1 + II, I)

                    Dim stringSize20 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
                    Ypos = InjiTop - stringSize20.Height / 2
                    Xpos = PLeft + 86 + 24 * II - stringSize20.Width / 2
                    g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)
                Next

                W = NetaHyo2(4, I)

                Dim stringSize21 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
                Ypos = InjiTop - stringSize21.Height / 2
                Xpos = PLeft + 163 - stringSize21.Width / 2
                g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

                If I < 5 Then
                    For II = I + 1 To 5
                        If II = 1 And BuzaiMain.Check根太断６０.Checked = True Then
                        ElseIf II = 2 And BuzaiMain.Check根太断７５.Checked = True Then
                        ElseIf II = 3 And BuzaiMain.Check根太断９０.Checked = True Then
                        ElseIf II = 4 And BuzaiMain.Check根太断１０５.Checked = True Then
                        ElseIf II = 5 And BuzaiMain.Check根太断１２０.Checked = True Then
                        Else
                            Continue For
                        End If

                        InjiTop += 4

                        Exit For
                    Next
                End If

            Next I

        End If

        ' Closes the joist table with the bottom border and the vertical rules, whose start rows
        ' come from InjiWW1 to InjiWW3. The 98 and 122 rules begin at the third header row and the
        ' 146 rule at the second, matching the merged header cells.
        InjiTop += 3.5
        g.DrawLine(PEN, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(PEN, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(PEN, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        g.DrawLine(PEN, PLeft + 20, InjiWW1, PLeft + 20, InjiTop)
        g.DrawLine(PEN, PLeft + 50, InjiWW1, PLeft + 50, InjiTop)
        g.DrawLine(PEN, PLeft + 74, InjiWW1, PLeft + 74, InjiTop)

        g.DrawLine(PEN, PLeft + 98, InjiWW3, PLeft + 98, InjiTop)
        g.DrawLine(PEN, PLeft + 122, InjiWW3, PLeft + 122, InjiTop)

        g.DrawLine(PEN, PLeft + 146, InjiWW2, PLeft + 146, InjiTop)

        ' Horizontal rules under the spanning header cells, drawn only across the columns those
        ' cells divide.
        g.DrawLine(PEN, PLeft + 74, InjiWW2, PLeft + 180, InjiWW2)
        g.DrawLine(PEN, PLeft + 74, InjiWW3, PLeft + 146, InjiWW3)

        ' Gap before the next section title.
        InjiTop += 9

        FS = 12
        Fnt.Dispose()
        Fnt = New Font(InsatuFont, FS, FontStyle.Regular)

        W = "§３　床の小梁"

        Dim totalStr1 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
        Ypos = InjiTop - totalStr1.Height / 2
        Xpos = PLeft + ((180 - totalStr1.Width) / 2)
        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)


        FS = 9
        Fnt.Dispose()
        Fnt = New Font(InsatuFont, FS, FontStyle.Regular)

        InjiTop += 6

        W = "*"

        ' stringSize3 is reused to hold the one-character height for the second table's
        ' design-condition lines.
        stringSize3 = g.MeasureString(W, Fnt, 1000, myFormat)

        W = "設計条件"

        Xpos = PLeft + 5
        Ypos = InjiTop - stringSize3.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)


        InjiTop += 3.5

        W = "たわみ制限：固定＋積載荷重(600N/m2)に対してスパンの1/250以下"

        Xpos = PLeft + 5
        Ypos = InjiTop - stringSize3.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        InjiTop += 3.5

        If KobariKikaku = "JAS規格材" Then
            W = "樹　　　種：目視等級区分（べいまつ・甲種１級）"
        Else
            W = "樹　　　種：針葉樹（べいまつ）"
        End If
        Xpos = PLeft + 5
        Ypos = InjiTop - stringSize3.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        InjiTop += 5

        ' Same header-row bookkeeping as the first table, reset for the small-beam table.
        InjiWW1 = InjiTop
        InjiWW2 = InjiTop + 7
        InjiWW3 = InjiTop + 14

        g.DrawLine(PEN, PLeft, InjiTop, PLeft + 180, InjiTop)


        InjiTop += 3.5

        W = "床の小梁間隔"

        stringSize3 = g.MeasureString(W, Fnt, 5000, myFormat)

        ' Column layout of this table: spacing 0-30 (centre 15), span 30-60 (centre 45), section
        ' 60-140 (centre 100, split at 100 from the third header row down) and reaction 140-180
        ' (centre 160).
        Xpos = PLeft + 15 - stringSize3.Width / 2
        Ypos = InjiTop - stringSize3.Height / 2

        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        W = "床の小梁スパン"

        stringSize4 = g.MeasureString(W, Fnt, 5000, myFormat)
        Xpos = PLeft + 45 - stringSize4.Width / 2
        Ypos = InjiTop - stringSize4.Height / 2

        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        W = "床の小梁断面 b X h (mm)"

        stringSize4 = g.MeasureString(W, Fnt, 5000, myFormat)
        Ypos = InjiTop - stringSize4.Height / 2
        Xpos = PLeft + 100 - stringSize4.Width / 2

        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        W = "(参考値)"

        stringSize8 = g.MeasureString(W, Fnt, 5000, myFormat)
        Ypos = InjiTop - stringSize8.Height / 2
        Xpos = PLeft + 160 - stringSize8.Width / 2

        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        InjiTop += 7

        W = "(m)"

        stringSize5 = g.MeasureString(W, Fnt, 5000, myFormat)
        Ypos = InjiTop - stringSize5.Height / 2
        Xpos = PLeft + 15 - stringSize5.Width / 2

        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        W = "(m)"

        stringSize6 = g.MeasureString(W, Fnt, 5000, myFormat)
        Ypos = InjiTop - stringSize5.Height / 2
        Xpos = PLeft + 45 - stringSize6.Width / 2

        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        ' The second header row shows the KobariKikaku value under the section heading.
        W = KobariKikaku
        stringSize7 = g.MeasureString(W, Fnt, 5000, myFormat)
        Xpos = PLeft + 100 - stringSize7.Width / 2
        Ypos = InjiTop - stringSize7.Height / 2

        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        W = "長期反力※"

        Dim stringSize22 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
        Ypos = InjiTop - stringSize22.Height / 2
        Xpos = PLeft + 160 - stringSize22.Width / 2

        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        InjiTop += 7

        W = "強度による断面"

        Dim stringSize10 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
        Ypos = InjiTop - stringSize10.Height / 2
        Xpos = PLeft + 80 - stringSize10.Width / 2

        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        W = "たわみ制限による断面"

        Dim stringSize23 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
        Ypos = InjiTop - stringSize23.Height / 2
        Xpos = PLeft + 120 - stringSize23.Width / 2

        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        W = "R (N)"

        Dim stringSize24 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
        Ypos = InjiTop - stringSize24.Height / 2
        Xpos = PLeft + 160 - stringSize24.Width / 2

        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        InjiTop += 3.5

        g.DrawLine(PEN, PLeft, InjiTop, PLeft + 180, InjiTop)


        InjiTop += 3.5

        ' Three spacing groups, each shown only when its checkbox is set. Labels come from
        ' KihonSunpo: for example, I = 1 prints 1.365 when it is 91 and 1.500 otherwise.
        For I = 0 To 2

            If I = 0 And BuzaiMain.Check床小梁９１０.Checked = True Then
            ElseIf I = 1 And BuzaiMain.Check床小梁１３６５.Checked = True Then
            ElseIf I = 2 And BuzaiMain.Check床小梁１８２０.Checked = True Then
            Else
                Continue For
            End If

            If I = 0 Then
                If KihonSunpo = 91 Then
                    W = "0.910"
                Else
                    W = "1.000"
                End If
            End If

            If I = 1 Then
                If KihonSunpo = 91 Then
                    W = "1.365"
                Else
                    W = "1.500"
                End If
            End If

            If I = 2 Then
                If KihonSunpo = 91 Then
                    W = "1.820"
                Else
                    W = "2.000"
                End If
            End If

            Dim stringSize13 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
            Ypos = InjiTop - stringSize13.Height / 2
            Xpos = PLeft + 15 - stringSize13.Width / 2
            g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

            ' Each spacing group has three sub-rows, and entry I * 3 + II selects the data. For
            ' example, I = 1 and II = 2 reads entry 5 of KobariHyo1 or KobariHyo2.
            For II = 0 To 2
                ' With the 105 size checked, the sub-row shows its span, strength section,
                ' deflection section and reaction. The reaction is right-aligned to PLeft + 164.
                If BuzaiMain.Check床小梁断１０５.Checked = True Then

                    W = KobariHyo1(0, I * 3 + II)

                    Dim stringSize14 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
                    Ypos = InjiTop - stringSize14.Height / 2
                    Xpos = PLeft + 45 - stringSize14.Width / 2
                    g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

                    W = KobariHyo1(1, I * 3 + II)

                    Dim stringSize15 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
                    Ypos = InjiTop - stringSize15.Height / 2
                    Xpos = PLeft + 80 - stringSize15.Width / 2
                    g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

                    W = KobariHyo1(2, I * 3 + II)

                    Dim stringSize16 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
                    Ypos = InjiTop - stringSize16.Height / 2
                    Xpos = PLeft + 120 - stringSize16.Width / 2
                    g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

                    W = KobariHyo1(3, I * 3 + II)

                    Dim stringSize17 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
                    Ypos = InjiTop - stringSize17.Height / 2
                    Xpos = PLeft + 164 - stringSize17.Width
                    g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

                    ' If the 120 size is also shown, moves 4 mm down so its sections print on
                    ' their own line within the same sub-row.
                    If BuzaiMain.Check床小梁断１２０.Checked = True Then
                        InjiTop += 4
                    End If

                End If

                ' When both sizes are checked, only the two section columns are printed for 120,
                ' and span and reaction come from the 105 entry above. When only 120 is checked,
                ' all four columns come from KobariHyo2.
                If BuzaiMain.Check床小梁断１２０.Checked = True Then

                    If BuzaiMain.Check床小梁断１０５.Checked = False Then
                        W = KobariHyo2(0, I * 3 + II)

                        Dim stringSize14 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
                        Ypos = InjiTop - stringSize14.Height / 2
                        Xpos = PLeft + 45 - stringSize14.Width / 2
                        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)
                    End If

                    W = KobariHyo2(1, I * 3 + II)

                    Dim stringSize15 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
                    Ypos = InjiTop - stringSize15.Height / 2
                    Xpos = PLeft + 80 - stringSize15.Width / 2
                    g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

                    W = KobariHyo2(2, I * 3 + II)

                    Dim stringSize16 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
                    Ypos = InjiTop - stringSize16.Height / 2
                    Xpos = PLeft + 120 - stringSize16.Width / 2
                    g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

                    If BuzaiMain.Check床小梁断１０５.Checked = False Then
                        W = KobariHyo2(3, I * 3 + II)

                        Dim stringSize17 As SizeF = g.MeasureString(W, Fnt, 5000, myFormat)
                        Ypos = InjiTop - stringSize17.Height / 2
                        Xpos = PLeft + 164 - stringSize17.Width
                        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)
                    End If

                End If

                ' Between sub-rows a rule is drawn from PLeft + 30, leaving the spacing column
                ' undivided for the whole group. If neither section size is checked, the sub-rows
                ' stay blank but these rules are still drawn.
                If II < 2 Then
                    InjiTop += 3.5

                    g.DrawLine(PEN, PLeft + 30, InjiTop, PLeft + 180, InjiTop)

                    InjiTop += 3.5
                End If

            Next II

            ' The separator to the next spacing group is skipped when no later group is checked. I
            ' = 0 exits if neither 1365 nor 1820 is set, and I = 1 exits if 1820 is not set. An
            ' unchecked group between two shown ones still leaves one separator, because the test
            ' looks at all later groups.
            If I < 2 Then
                If I = 0 And BuzaiMain.Check床小梁１３６５.Checked = False And BuzaiMain.Check床小梁１８２０.Checked = False Then
                    Exit For
                ElseIf I = 1 And BuzaiMain.Check床小梁１８２０.Checked = False Then
                    Exit For
                End If

                InjiTop += 3.5
                g.DrawLine(PEN, PLeft, InjiTop, PLeft + 180, InjiTop)

                InjiTop += 3.5
            End If
        Next I

        ' Closing borders. The 100 mm rule starts at the third header row so the section heading
        ' above it stays merged.
        InjiTop += 3.5
        g.DrawLine(PEN, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(PEN, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(PEN, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        g.DrawLine(PEN, PLeft + 30, InjiWW1, PLeft + 30, InjiTop)
        g.DrawLine(PEN, PLeft + 60, InjiWW1, PLeft + 60, InjiTop)
        g.DrawLine(PEN, PLeft + 100, InjiWW3, PLeft + 100, InjiTop)
        g.DrawLine(PEN, PLeft + 140, InjiWW1, PLeft + 140, InjiTop)

        g.DrawLine(PEN, PLeft + 60, InjiWW2, PLeft + 140, InjiWW2)
        g.DrawLine(PEN, PLeft + 60, InjiWW3, PLeft + 140, InjiWW3)

        InjiTop += 3.5

        ' Footnote for the ※ on the reaction header, right-aligned to the table's right edge at
        ' PLeft + 180.
        W = "※固定荷重＋積載荷重(1800N/m2)に対する反力を示す。"

        stringSize10 = g.MeasureString(W, Fnt, 5000, myFormat)
        Ypos = InjiTop - stringSize10.Height / 2
        Xpos = PLeft + 180 - stringSize10.Width
        g.DrawString(W, Fnt, Brushes.Black, Xpos, Ypos)

        ' Releases the drawing objects created here. Each earlier font was already disposed before
        ' it was replaced.
        Fnt.Dispose()
        PEN.Dispose()
        myFormat.Dispose()

    End Sub

End Class
