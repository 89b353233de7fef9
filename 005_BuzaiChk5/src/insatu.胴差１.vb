' Draws one printed page in millimetres onto the supplied Graphics: a header line, a repeated
' watermark when YukoKigenChk2 is False, a centred title, and two ruled tables whose cell text
' comes from the DosasiHyo11/12 and DosasiHyo21/22 arrays. The method uses class-level state:
' PLeft and PTop set the margins, InjiTop is a vertical cursor that only moves downward as each
' line is printed, and InjiWW1 to InjiWW3 record header row positions. Each table's text and
' horizontal rules are drawn first. The vertical frame lines come last, because they run from the
' recorded header top down to the final value of InjiTop. The BuzaiMain checkboxes choose which
' row sets print and how tall each data row is.
Imports System.Drawing.Printing
Imports System.Math


Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub 胴差１(ByVal g As System.Drawing.Graphics)

        ' Width 0.1 is set later, after the page unit becomes millimetres, so every rule is a
        ' hairline of 0.1 mm.
        Dim p1 As New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Size1 As Single = 20
        ' This first font only exists so that each later change can dispose the previous Font1
        ' before creating the next one; the method ends with one live font, which it disposes at
        ' the end.
        Dim Font1 As Font = New Font(InsatuFont, Size1, FontStyle.Regular)
        Dim h As Single
        Dim v As Single
        Dim sf As New StringFormat


        Dim i As Integer
        Dim j As Integer
        Dim lx(4) As Single


        ' After this call, every coordinate, every line width and every MeasureString result is in
        ' millimetres, while font sizes stay in points, which is the Font constructor default.
        g.PageUnit = GraphicsUnit.Millimeter


        ' The left margin absorbs small printer offsets so the printed margin stays fixed; for
        ' example, PrOffsetX = 3 gives PLeft = 17, while any offset above 5 falls back to a flat
        ' 15.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If

        ' Same rule for the top: PrOffsetY = 4 gives PTop = 11, and offsets above 5 give 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If


        W = DATEprint
        Size1 = 8
        Font1.Dispose()
        Font1 = New Font(InsatuFont, Size1, FontStyle.Regular)
        h = PLeft
        ' The header sits above PTop, so PTop must be at least 10 mm or this line would be drawn
        ' above the page origin.
        v = PTop - 10


        g.DrawString(W, Font1, Brushes.Black, h, v)


        W = Komoku(0)
        h = PLeft
        v = PTop - 7
        g.DrawString(W, Font1, Brushes.Black, h, v)

        Size1 = 10.5
        Font1.Dispose()
        Font1 = New Font(InsatuFont, Size1, FontStyle.Regular)
        W = "- 8"

        Dim sz As SizeF = g.MeasureString(W, Font1, 1000, sf)
        ' The string is right-aligned, so its right edge lands at PLeft + 175 whatever its
        ' measured width.
        h = PLeft + 175 - sz.Width
        v = PTop - 10
        g.DrawString(W, Font1, Brushes.Black, h, v)


        ' When YukoKigenChk2 is False, five silver copies of the watermark text are stacked 50 mm
        ' apart, from PTop + 40 to PTop + 240. They are drawn before the title and the tables, so
        ' the black text prints over them.
        If YukoKigenChk2 = False Then
            Size1 = 72
            Font1.Dispose()
            Font1 = New Font("ＭＳ ゴシック", Size1, FontStyle.Bold)


            W = "体験版"

            Dim sz2 As SizeF = g.MeasureString(W, Font1, 5000, sf)
            ' Each copy is centred horizontally on the absolute x = 105 mm and vertically on its
            ' target y, independent of PLeft.
            h = 105 - sz2.Width / 2
            v = PTop + 40 - sz2.Height / 2
            g.DrawString(W, Font1, Brushes.Silver, h, v)

            h = 105 - sz2.Width / 2
            v = PTop + 90 - sz2.Height / 2
            g.DrawString(W, Font1, Brushes.Silver, h, v)

            h = 105 - sz2.Width / 2
            v = PTop + 140 - sz2.Height / 2
            g.DrawString(W, Font1, Brushes.Silver, h, v)

            h = 105 - sz2.Width / 2
            v = PTop + 190 - sz2.Height / 2
            g.DrawString(W, Font1, Brushes.Silver, h, v)

            h = 105 - sz2.Width / 2
            v = PTop + 240 - sz2.Height / 2
            g.DrawString(W, Font1, Brushes.Silver, h, v)


        End If

        Size1 = 12
        Font1.Dispose()
        Font1 = New Font(InsatuFont, Size1, FontStyle.Regular)
        W = "§９　胴差（１・２階開口部位置一致）"

        Dim sz1 As SizeF = g.MeasureString(W, Font1, 5000, sf)
        ' The title is centred inside the 180 mm content width that starts at PLeft; a 120 mm wide
        ' string, for example, starts at PLeft + 30.
        h = PLeft + (180 - sz1.Width) / 2
        v = PTop + 5
        g.DrawString(W, Font1, Brushes.Black, h, v)

        p1.Width = 0.1


        Size1 = 9
        Font1.Dispose()
        Font1 = New Font(InsatuFont, Size1, FontStyle.Regular)
        W = "*"

        ' The height of a single character in the 9-point font is measured once. It is used to
        ' centre the left-aligned lines vertically on InjiTop, so InjiTop marks each text line's
        ' midline, not its top.
        Dim sz0 As SizeF = g.MeasureString(W, Font1, 1000, sf)
        InjiTop = PTop + 20

        W = "９－１．床の小梁が胴差に平行する場合"
        h = PLeft + 5
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)

        InjiTop = InjiTop + 5

        W = "設計条件"
        h = PLeft + 5
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)

        InjiTop = InjiTop + 3.5

        ' KihonSunpo = 91 selects one set of span texts, and any other value selects the
        ' alternative set; the same test picks the span figures printed in both tables.
        If KihonSunpo = 91 Then
            W = "適用範囲　：根太スパン 1.820m以下、外壁モルタル仕上げ"
        Else
            W = "適用範囲　：根太スパン 2.000m以下、外壁モルタル仕上げ"
        End If

        h = PLeft + 5
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)

        InjiTop = InjiTop + 3.5

        W = "たわみ制限：固定荷重＋積載荷重(600N/m2)に対してスパンの1/250以下"
        h = PLeft + 5
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)

        InjiTop = InjiTop + 3.5

        If DosasiKikaku = "JAS規格材" Then
            W = "樹　　　種：目視等級区分（べいまつ・甲種１級）"
        Else
            W = "樹　　　種：針葉樹（べいまつ）"
        End If
        h = PLeft + 5
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)

        InjiTop = InjiTop + 5

        ' These three positions mark the top border of the first table and the two header sub-rows
        ' at +7 and +14. They are reused by the frame lines drawn after the data rows.
        InjiWW1 = InjiTop
        InjiWW2 = InjiTop + 7
        InjiWW3 = InjiTop + 14

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "根太スパン"
        sz0 = g.MeasureString(W, Font1, 5000, sf)
        ' Header and cell text is centred on column midlines at PLeft + 15, 45, 100 and 160. These
        ' match the vertical rules at +30, +60, +100, +140 and +180 drawn after the rows.
        h = PLeft + 15 - sz0.Width / 2
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)

        W = "胴差スパン"
        sz0 = g.MeasureString(W, Font1, 5000, sf)
        h = PLeft + 45 - sz0.Width / 2
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)


        W = "胴差断面 b X h (mm)"
        sz0 = g.MeasureString(W, Font1, 5000, sf)
        h = PLeft + 100 - sz0.Width / 2
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)


        W = "(参考値)"
        sz0 = g.MeasureString(W, Font1, 5000, sf)
        h = PLeft + 160 - sz0.Width / 2
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)

        InjiTop = InjiTop + 7

        W = "(m)"
        sz0 = g.MeasureString(W, Font1, 5000, sf)
        h = PLeft + 15 - sz0.Width / 2
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)

        ' sz0 still holds the size of the unit label, so the same label is reused centred under
        ' the second column without measuring it again.
        h = PLeft + 45 - sz0.Width / 2
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)


        W = DosasiKikaku
        sz0 = g.MeasureString(W, Font1, 5000, sf)
        h = PLeft + 100 - sz0.Width / 2
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)
        W = "長期反力※"
        sz0 = g.MeasureString(W, Font1, 5000, sf)
        h = PLeft + 160 - sz0.Width / 2
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)

        InjiTop = InjiTop + 7

        W = "強度による断面"
        sz0 = g.MeasureString(W, Font1, 5000, sf)
        ' The lowest header row splits the +60 to +140 band at +100 into two sub-columns centred
        ' at +80 and +120. That is why the vertical rule at +100 starts only at InjiWW3.
        h = PLeft + 80 - sz0.Width / 2
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)


        W = "たわみ制限による断面"
        sz0 = g.MeasureString(W, Font1, 5000, sf)
        h = PLeft + 120 - sz0.Width / 2
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)

        W = "R (N)"
        sz0 = g.MeasureString(W, Font1, 5000, sf)
        h = PLeft + 160 - sz0.Width / 2
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)


        InjiTop = InjiTop + 3.5

        ' The header is 21 mm tall in total: three text rows 7 mm apart, plus 3.5 mm of padding
        ' above and below.
        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5

        If KihonSunpo = 91 Then
            W = "1.820"
        Else
            W = "2.000"

        End If
        sz0 = g.MeasureString(W, Font1, 5000, sf)
        h = PLeft + 15 - sz0.Width / 2
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)

        ' Each of the three data rows takes its cells from column index i of the selected table
        ' array. Indexes 0 to 3 select the span, the strength section, the deflection section and
        ' the reaction values.
        For i = 0 To 2

            ' When both checkboxes are checked, the first row set prints its full row and InjiTop
            ' moves 4 mm lower. The second row set then prints only its two section cells beneath
            ' it, sharing the span and reaction cells from above. With one checkbox, its row set
            ' prints all four cells.
            If BuzaiMain.Check胴差断１０５.Checked = True Then
                W = DosasiHyo11(0, i)
                sz0 = g.MeasureString(W, Font1, 5000, sf)
                h = PLeft + 45 - sz0.Width / 2
                v = InjiTop - sz0.Height / 2
                g.DrawString(W, Font1, Brushes.Black, h, v)

                W = DosasiHyo11(1, i)
                sz0 = g.MeasureString(W, Font1, 5000, sf)
                h = PLeft + 80 - sz0.Width / 2
                v = InjiTop - sz0.Height / 2
                g.DrawString(W, Font1, Brushes.Black, h, v)

                W = DosasiHyo11(2, i)
                sz0 = g.MeasureString(W, Font1, 5000, sf)
                h = PLeft + 120 - sz0.Width / 2
                v = InjiTop - sz0.Height / 2
                g.DrawString(W, Font1, Brushes.Black, h, v)

                W = DosasiHyo11(3, i)
                sz0 = g.MeasureString(W, Font1, 5000, sf)
                ' The reaction value is right-aligned with its right edge at PLeft + 164, so the
                ' digits line up in the column.
                h = PLeft + 164 - sz0.Width
                v = InjiTop - sz0.Height / 2
                g.DrawString(W, Font1, Brushes.Black, h, v)

                If BuzaiMain.Check胴差断１２０.Checked = True Then
                    InjiTop = InjiTop + 4
                End If

            End If

            If BuzaiMain.Check胴差断１２０.Checked = True Then

                If BuzaiMain.Check胴差断１０５.Checked = False Then

                    W = DosasiHyo12(0, i)
                    sz0 = g.MeasureString(W, Font1, 5000, sf)
                    h = PLeft + 45 - sz0.Width / 2
                    v = InjiTop - sz0.Height / 2
                    g.DrawString(W, Font1, Brushes.Black, h, v)


                End If

                W = DosasiHyo12(1, i)
                sz0 = g.MeasureString(W, Font1, 5000, sf)
                h = PLeft + 80 - sz0.Width / 2
                v = InjiTop - sz0.Height / 2
                g.DrawString(W, Font1, Brushes.Black, h, v)

                W = DosasiHyo12(2, i)
                sz0 = g.MeasureString(W, Font1, 5000, sf)
                h = PLeft + 120 - sz0.Width / 2
                v = InjiTop - sz0.Height / 2
                g.DrawString(W, Font1, Brushes.Black, h, v)


                If BuzaiMain.Check胴差断１０５.Checked = False Then

                    W = DosasiHyo12(3, i)
                    sz0 = g.MeasureString(W, Font1, 5000, sf)
                    h = PLeft + 164 - sz0.Width
                    v = InjiTop - sz0.Height / 2
                    g.DrawString(W, Font1, Brushes.Black, h, v)

                End If


            End If


            ' Separator lines start at PLeft + 30 so the first column reads as one cell spanning
            ' all three rows. The separator is skipped after the last row, leaving the full-width
            ' bottom border to close the table.
            If i < 2 Then
                InjiTop = InjiTop + 3.5
                g.DrawLine(p1, PLeft + 30, InjiTop, PLeft + 180, InjiTop)
                InjiTop = InjiTop + 3.5

            End If
        Next


        InjiTop = InjiTop + 3.5
        ' The bottom border goes at the final cursor position. With one checkbox the three data
        ' rows take 21 mm; with both, each row adds 4 mm, for 33 mm.
        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' The outer verticals and those at +30, +60 and +140 run from the table top. The one at
        ' +100 runs only from InjiWW3, matching the split header.
        g.DrawLine(p1, PLeft, InjiWW1, PLeft, InjiTop)

        g.DrawLine(p1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        g.DrawLine(p1, PLeft + 30, InjiWW1, PLeft + 30, InjiTop)


        g.DrawLine(p1, PLeft + 60, InjiWW1, PLeft + 60, InjiTop)
        g.DrawLine(p1, PLeft + 100, InjiWW3, PLeft + 100, InjiTop)
        g.DrawLine(p1, PLeft + 140, InjiWW1, PLeft + 140, InjiTop)

        g.DrawLine(p1, PLeft + 60, InjiWW2, PLeft + 140, InjiWW2)

        g.DrawLine(p1, PLeft + 60, InjiWW3, PLeft + 140, InjiWW3)


        InjiTop = InjiTop + 3.5
        W = "※固定荷重＋積載荷重(1300N/m2)に対する反力を示す。"
        sz0 = g.MeasureString(W, Font1, 5000, sf)
        ' The footnote is right-aligned to the table's right edge at PLeft + 180.
        h = PLeft + 180 - sz0.Width
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)


        ' A 20 mm gap separates the first table from the second section. The "*" measurement is
        ' then repeated because sz0 was overwritten by the centred cell measurements.
        InjiTop = InjiTop + 20


        W = "*"
        sz0 = g.MeasureString(W, Font1, 1000, sf)

        W = "９－２．床の小梁が胴差に直行する場合"
        h = PLeft + 5
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)

        InjiTop = InjiTop + 7

        W = "設計条件"
        h = PLeft + 5
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)

        InjiTop = InjiTop + 3.5

        If KihonSunpo = 91 Then
            W = "適用範囲　：根太スパン 1.820m以下、外壁モルタル仕上げ"
        Else
            W = "適用範囲　：根太スパン 2.000m以下、外壁モルタル仕上げ"
        End If

        h = PLeft + 5
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)

        InjiTop = InjiTop + 3.5

        W = "たわみ制限：固定荷重＋積載荷重(600N/m2)に対してスパンの1/250以下"
        h = PLeft + 5
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)


        InjiTop = InjiTop + 3.5

        If DosasiKikaku = "JAS規格材" Then
            W = "樹　　　種：目視等級区分（べいまつ・甲種１級）"
        Else
            W = "樹　　　種：針葉樹（べいまつ）"
        End If
        h = PLeft + 5
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)

        InjiTop = InjiTop + 5

        ' The second table's header positions overwrite the first table's. That is safe because
        ' the first frame has already been drawn.
        InjiWW1 = InjiTop
        InjiWW2 = InjiTop + 7
        InjiWW3 = InjiTop + 14

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "床の小梁スパン"
        sz0 = g.MeasureString(W, Font1, 5000, sf)
        h = PLeft + 15 - sz0.Width / 2
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)

        W = "胴差スパン"
        sz0 = g.MeasureString(W, Font1, 5000, sf)
        h = PLeft + 45 - sz0.Width / 2
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)


        W = "胴差断面 b X h (mm)"
        sz0 = g.MeasureString(W, Font1, 5000, sf)
        h = PLeft + 100 - sz0.Width / 2
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)


        W = "(参考値)"
        sz0 = g.MeasureString(W, Font1, 5000, sf)
        h = PLeft + 160 - sz0.Width / 2
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)

        InjiTop = InjiTop + 7

        W = "(m)"
        sz0 = g.MeasureString(W, Font1, 5000, sf)
        h = PLeft + 15 - sz0.Width / 2
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)

        h = PLeft + 45 - sz0.Width / 2
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)


        W = DosasiKikaku
        sz0 = g.MeasureString(W, Font1, 5000, sf)
        h = PLeft + 100 - sz0.Width / 2
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)
        W = "長期反力※"
        sz0 = g.MeasureString(W, Font1, 5000, sf)
        h = PLeft + 160 - sz0.Width / 2
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)

        InjiTop = InjiTop + 7

        W = "強度による断面"
        sz0 = g.MeasureString(W, Font1, 5000, sf)
        h = PLeft + 80 - sz0.Width / 2
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)


        W = "たわみ制限による断面"
        sz0 = g.MeasureString(W, Font1, 5000, sf)
        h = PLeft + 120 - sz0.Width / 2
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)

        W = "R (N)"
        sz0 = g.MeasureString(W, Font1, 5000, sf)
        h = PLeft + 160 - sz0.Width / 2
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)


        InjiTop = InjiTop + 3.5

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5


        ' The second table has two groups of three rows. The outer index picks the group's span
        ' label in the first column, and 3 * i + j maps the six rows onto array columns 0 to 5 of
        ' DosasiHyo21 and DosasiHyo22.
        For i = 0 To 1

            If i = 0 Then

                If KihonSunpo = 91 Then
                    W = "2.730"
                Else
                    W = "3.000"
                End If

            ElseIf i = 1 Then

                If KihonSunpo = 91 Then
                    W = "3.640"
                Else
                    W = "4.000"
                End If

            End If


            sz0 = g.MeasureString(W, Font1, 5000, sf)
            h = PLeft + 15 - sz0.Width / 2
            v = InjiTop - sz0.Height / 2
            g.DrawString(W, Font1, Brushes.Black, h, v)


            For j = 0 To 2

                If BuzaiMain.Check胴差断１０５.Checked = True Then
                    W = DosasiHyo21(0, 3 * i + j)
                    sz0 = g.MeasureString(W, Font1, 5000, sf)
                    ' Here the span cell is left-aligned at PLeft + 38, not centred. Its width is
                    ' still measured, but only its height is used.
                    h = PLeft + 38

                    v = InjiTop - sz0.Height / 2

                    g.DrawString(W, Font1, Brushes.Black, h, v)

                    W = DosasiHyo21(1, 3 * i + j)
                    sz0 = g.MeasureString(W, Font1, 5000, sf)
                    h = PLeft + 80 - sz0.Width / 2

                    v = InjiTop - sz0.Height / 2

                    g.DrawString(W, Font1, Brushes.Black, h, v)

                    W = DosasiHyo21(2, 3 * i + j)
                    sz0 = g.MeasureString(W, Font1, 5000, sf)
                    h = PLeft + 120 - sz0.Width / 2
                    v = InjiTop - sz0.Height / 2

                    g.DrawString(W, Font1, Brushes.Black, h, v)

                    W = DosasiHyo21(3, 3 * i + j)
                    sz0 = g.MeasureString(W, Font1, 5000, sf)
                    h = PLeft + 164 - sz0.Width
                    v = InjiTop - sz0.Height / 2
                    g.DrawString(W, Font1, Brushes.Black, h, v)

                    ' The same 4 mm offset applies as in the first table when both row sets are
                    ' printed together.
                    If BuzaiMain.Check胴差断１２０.Checked = True Then
                        InjiTop = InjiTop + 4
                    End If

                End If

                If BuzaiMain.Check胴差断１２０.Checked = True Then

                    If BuzaiMain.Check胴差断１０５.Checked = False Then

                        W = DosasiHyo22(0, 3 * i + j)
                        sz0 = g.MeasureString(W, Font1, 5000, sf)

                        h = PLeft + 38

                        v = InjiTop - sz0.Height / 2
                        g.DrawString(W, Font1, Brushes.Black, h, v)

                    End If

                    W = DosasiHyo22(1, 3 * i + j)
                    sz0 = g.MeasureString(W, Font1, 5000, sf)
                    h = PLeft + 80 - sz0.Width / 2

                    v = InjiTop - sz0.Height / 2
                    g.DrawString(W, Font1, Brushes.Black, h, v)

                    W = DosasiHyo22(2, 3 * i + j)
                    sz0 = g.MeasureString(W, Font1, 5000, sf)
                    h = PLeft + 120 - sz0.Width / 2
                    v = InjiTop - sz0.Height / 2

                    g.DrawString(W, Font1, Brushes.Black, h, v)

                    If BuzaiMain.Check胴差断１０５.Checked = False Then

                        W = DosasiHyo22(3, 3 * i + j)
                        sz0 = g.MeasureString(W, Font1, 5000, sf)
                        h = PLeft + 164 - sz0.Width
                        v = InjiTop - sz0.Height / 2
                        g.DrawString(W, Font1, Brushes.Black, h, v)

                    End If


                End If

                ' Within a group, separators start at PLeft + 30 so the group's span label spans
                ' its three rows.
                If j < 2 Then
                    InjiTop = InjiTop + 3.5
                    g.DrawLine(p1, PLeft + 30, InjiTop, PLeft + 180, InjiTop)
                    InjiTop = InjiTop + 3.5

                End If

            Next

            ' Only between the two groups is a full-width separator drawn. After the second group,
            ' the loop leaves the bottom border to the code below.
            If i = 0 Then

                InjiTop = InjiTop + 3.5
                g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)
                InjiTop = InjiTop + 3.5

            End If


        Next


        InjiTop = InjiTop + 3.5
        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' This frame uses the same column geometry as the first table. It must follow the loops,
        ' because InjiTop only reaches the table bottom here.
        g.DrawLine(p1, PLeft, InjiWW1, PLeft, InjiTop)

        g.DrawLine(p1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        g.DrawLine(p1, PLeft + 30, InjiWW1, PLeft + 30, InjiTop)


        g.DrawLine(p1, PLeft + 60, InjiWW1, PLeft + 60, InjiTop)
        g.DrawLine(p1, PLeft + 100, InjiWW3, PLeft + 100, InjiTop)
        g.DrawLine(p1, PLeft + 140, InjiWW1, PLeft + 140, InjiTop)

        g.DrawLine(p1, PLeft + 60, InjiWW2, PLeft + 140, InjiWW2)

        g.DrawLine(p1, PLeft + 60, InjiWW3, PLeft + 140, InjiWW3)

        InjiTop = InjiTop + 3.5
        W = "※固定荷重＋積載荷重(1300N/m2)に対する反力を示す。"
        sz0 = g.MeasureString(W, Font1, 5000, sf)
        h = PLeft + 180 - sz0.Width
        v = InjiTop - sz0.Height / 2
        g.DrawString(W, Font1, Brushes.Black, h, v)


        ' The last font, the pen and the StringFormat are released here. The brushes come from the
        ' shared Brushes class and are not disposed.
        Font1.Dispose()
        p1.Dispose()
        sf.Dispose()

    End Sub


End Class
