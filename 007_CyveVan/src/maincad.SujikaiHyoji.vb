Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' Draws the wall segment stored in row ItijiHyoji of ItijiData onto gSub. It lays down a
    ''' background fill, then hatching and brace lines picked by column 10 in a colour picked by
    ''' column 7, then centred text labels. Columns 1 to 4 hold the two corners and column 9 the
    ''' strength shown on the label. Column 10 values 20 and 30 draw and label in the first Select
    ''' and return early; every other non-zero value is labelled in the second Select.
    ''' </summary>
    Private Sub SujikaiHyoji()
        ' rect is a Rectangle structure, so it needs no New and starts with every field at zero.
        ' It is filled from the corner coordinates before the background fill, and every hatch
        ' branch below writes the same four fields again before filling.
        Dim rect As Rectangle
        ' X holds the four corner coordinates rounded down to whole numbers. Every line and
        ' rectangle in this routine draws from X rather than from the raw cells, while the label
        ' positions read the cells again through Val.
        Dim X() As Integer
        ' hb1 and hb2 are replaced, not changed in place, whenever column 7 picks a colour.
        ' Whichever objects they hold when the routine ends are the ones the Finally block
        ' releases.
        Dim hb1 As Drawing2D.HatchBrush
        Dim hb2 As Drawing2D.HatchBrush
        ' f is created once from sz and is used both to measure and to draw every label, so all
        ' text lines of one segment share a single size.
        Dim f As Font
        ' i only drives the coordinate loop. sz is the font size before and after the adjustment
        ' for scaleFactor.
        Dim i, sz As Integer
        ' br paints the background and is never replaced by the column-7 branches, so it keeps the
        ' cream colour for every segment whatever column 7 holds.
        Dim br As SolidBrush
        ' These defaults stay in effect when column 7 is not one of 10 to 20. In that case the pen
        ' has the same cream colour as the background fill, and both hatch brushes are pink with
        ' the same backward diagonal, so hb1 and hb2 look alike.
        Dim p As New Pen(ColorTranslator.FromOle(RGB(255, 255, 230)))
        ' RGB packs red into the low byte of an OLE colour and ColorTranslator.FromOle unpacks it
        ' into a Color, so each argument list reads as red, green, blue.
        br = New SolidBrush(ColorTranslator.FromOle(RGB(255, 255, 230)))
        ' A hatch brush draws its pattern in the first colour over the second. With the cream
        ' background colour as the second colour, a hatched area keeps the same base tone as the
        ' plain fill beneath it.
        hb1 = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.BackwardDiagonal, ColorTranslator.FromOle(RGB(255, 153, 204)), ColorTranslator.FromOle(RGB(255, 255, 230)))
        hb2 = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.BackwardDiagonal, ColorTranslator.FromOle(RGB(255, 153, 204)), ColorTranslator.FromOle(RGB(255, 255, 230)))
        ' sx and sy are Single, while the position expressions below produce Double, so each
        ' assignment narrows the value. Whole-number coordinates of ordinary size come through
        ' unchanged.
        Dim sx, sy As Single
        ' sf is a default StringFormat. It is passed only to MeasureString; the DrawString calls
        ' below get no format argument.
        Dim sf As StringFormat
        ' sz1 is overwritten by every MeasureString call. Each text line is therefore centred from
        ' its own measured width and height, never from those of the line before it.
        Dim sz1 As SizeF
        ' strPUT is reused for every text line of every label, so at any point it holds whatever
        ' the most recent assignment left there. The lookup tables below depend on that when none
        ' of their ranges match.
        Dim strPUT As String = ""
        ' The adjustment below can only lower this value, because a scaleFactor above 0.04 makes
        ' 0.04 / scaleFactor smaller than 1.
        sz = 200
        ' Above 0.04 the font size is inversely proportional to scaleFactor, keeping sz *
        ' scaleFactor near 8. For example, 0.08 gives Fix(200 * 0.04 / 0.08) = 100, and 0.07 gives
        ' Fix(114.28) = 114. At 0.04 or below the size stays 200.
        If scaleFactor > 0.04 Then sz = Fix(sz * 0.04 / scaleFactor)
        ' This Font constructor takes its size in points, the unit it uses when none is given. The
        ' Integer sz widens to Single for the call.
        f = New Font("ＭＳ Ｐゴシック", sz, FontStyle.Regular)
        sf = New StringFormat
        ' p, br, hb1, hb2, f and sf are all created before Try, so the Finally block can dispose
        ' them on every exit from inside it. That includes the Exit Sub for column 10 equal to 0,
        ' for cases 20 and 30, and for column 11 equal to 0.
        Try

        ' ReDim X(4) gives indexes 0 to 4. Index 0 is left unused so that X(n) matches column n of
        ' ItijiData.
        ReDim X(4)
        ' Columns 1 and 2 are read as the first corner's x and y, and columns 3 and 4 as the
        ' opposite corner's x and y. Every DrawLine and rectangle below pairs them that way.
        For i = 1 To 4
            ' Val reads the leading number of the cell and yields 0 for text that does not start
            ' with one. Int then rounds down, so "12.7" becomes 12 and "-12.5" becomes -13.
            X(i) = Int(Val(ItijiData(ItijiHyoji, i)))
        Next

        ' The rectangle always grows from (X(1), X(2)) towards positive x and y, using the
        ' absolute differences as its size. It covers the segment only when that corner holds the
        ' smaller value on both axes. Every hatch fill below is built the same way.
        rect.X = X(1)
        rect.Y = X(2)
        ' For example, corners (100, 50) and (300, 20) give a rectangle at (100, 50) of size 200
        ' by 30. It reaches down to y 80 and leaves the band from 20 to 50 uncovered.
        rect.Width = Math.Abs(X(3) - X(1))
        rect.Height = Math.Abs(X(4) - X(2))
        ' This fill runs before the check on column 10, so a segment with no bracing still has its
        ' area painted in the background colour.
        gSub.FillRectangle(br, rect)

        ' Column 10 = 0 means nothing more is drawn: no lines, hatching or labels.
        If ItijiData(ItijiHyoji, 10) = 0 Then Exit Sub

        ' Column 7 picks the colour of the pen and of both hatch brushes. Only these branches give
        ' hb2 a forward diagonal, so hb1 and hb2 differ in direction only when one of them
        ' matches. The tests are separate Ifs on one value, so at most one applies.
        If ItijiData(ItijiHyoji, 7) = 10 Then
            ' The old objects are disposed before new ones are assigned because the Finally block
            ' only releases what p, hb1 and hb2 reference at the end. Without this step the
            ' defaults made above would never be disposed. Every colour branch repeats the step
            ' for the same reason.
            p.Dispose() : hb1.Dispose() : hb2.Dispose()
            ' Value 10 keeps the default pink for the hatching. What changes from an unlisted
            ' column-7 value is a visible pink pen and hb2's forward diagonal.
            p = New Pen(ColorTranslator.FromOle(RGB(255, 153, 204)))
            hb1 = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.BackwardDiagonal, ColorTranslator.FromOle(RGB(255, 153, 204)), ColorTranslator.FromOle(RGB(255, 255, 230)))
            hb2 = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.ForwardDiagonal, ColorTranslator.FromOle(RGB(255, 153, 204)), ColorTranslator.FromOle(RGB(255, 255, 230)))
        End If
        ' Each later branch follows the same pattern with its own colour. Adding a new code means
        ' repeating all three Dispose calls and all three constructions, so that Finally still
        ' accounts for every object created.
        If ItijiData(ItijiHyoji, 7) = 11 Then
            p.Dispose() : hb1.Dispose() : hb2.Dispose()
            p = New Pen(ColorTranslator.FromOle(RGB(153, 102, 50)))
            hb1 = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.BackwardDiagonal, ColorTranslator.FromOle(RGB(153, 102, 50)), ColorTranslator.FromOle(RGB(255, 255, 230)))
            hb2 = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.ForwardDiagonal, ColorTranslator.FromOle(RGB(153, 102, 50)), ColorTranslator.FromOle(RGB(255, 255, 230)))
        End If
        If ItijiData(ItijiHyoji, 7) = 12 Then
            p.Dispose() : hb1.Dispose() : hb2.Dispose()
            p = New Pen(ColorTranslator.FromOle(RGB(0, 255, 255)))
            hb1 = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.BackwardDiagonal, ColorTranslator.FromOle(RGB(0, 255, 255)), ColorTranslator.FromOle(RGB(255, 255, 230)))
            hb2 = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.ForwardDiagonal, ColorTranslator.FromOle(RGB(0, 255, 255)), ColorTranslator.FromOle(RGB(255, 255, 230)))
        End If
        If ItijiData(ItijiHyoji, 7) = 13 Then
            p.Dispose() : hb1.Dispose() : hb2.Dispose()
            p = New Pen(ColorTranslator.FromOle(RGB(255, 0, 102)))
            hb1 = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.BackwardDiagonal, ColorTranslator.FromOle(RGB(255, 0, 102)), ColorTranslator.FromOle(RGB(255, 255, 230)))
            hb2 = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.ForwardDiagonal, ColorTranslator.FromOle(RGB(255, 0, 102)), ColorTranslator.FromOle(RGB(255, 255, 230)))
        End If
        If ItijiData(ItijiHyoji, 7) = 14 Then
            p.Dispose() : hb1.Dispose() : hb2.Dispose()
            p = New Pen(ColorTranslator.FromOle(RGB(51, 255, 51)))
            hb1 = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.BackwardDiagonal, ColorTranslator.FromOle(RGB(51, 255, 51)), ColorTranslator.FromOle(RGB(255, 255, 230)))
            hb2 = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.ForwardDiagonal, ColorTranslator.FromOle(RGB(51, 255, 51)), ColorTranslator.FromOle(RGB(255, 255, 230)))
        End If
        If ItijiData(ItijiHyoji, 7) = 15 Then
            p.Dispose() : hb1.Dispose() : hb2.Dispose()
            p = New Pen(ColorTranslator.FromOle(RGB(153, 0, 204)))
            hb1 = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.BackwardDiagonal, ColorTranslator.FromOle(RGB(153, 0, 204)), ColorTranslator.FromOle(RGB(255, 255, 230)))
            hb2 = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.ForwardDiagonal, ColorTranslator.FromOle(RGB(153, 0, 204)), ColorTranslator.FromOle(RGB(255, 255, 230)))
        End If
        If ItijiData(ItijiHyoji, 7) = 16 Then
            p.Dispose() : hb1.Dispose() : hb2.Dispose()
            p = New Pen(ColorTranslator.FromOle(RGB(204, 0, 0)))
            hb1 = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.BackwardDiagonal, ColorTranslator.FromOle(RGB(204, 0, 0)), ColorTranslator.FromOle(RGB(255, 255, 230)))
            hb2 = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.ForwardDiagonal, ColorTranslator.FromOle(RGB(204, 0, 0)), ColorTranslator.FromOle(RGB(255, 255, 230)))
        End If
        If ItijiData(ItijiHyoji, 7) = 17 Then
            p.Dispose() : hb1.Dispose() : hb2.Dispose()
            p = New Pen(ColorTranslator.FromOle(RGB(0, 102, 50)))
            hb1 = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.BackwardDiagonal, ColorTranslator.FromOle(RGB(0, 102, 50)), ColorTranslator.FromOle(RGB(255, 255, 230)))
            hb2 = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.ForwardDiagonal, ColorTranslator.FromOle(RGB(0, 102, 50)), ColorTranslator.FromOle(RGB(255, 255, 230)))
        End If
        If ItijiData(ItijiHyoji, 7) = 18 Then
            p.Dispose() : hb1.Dispose() : hb2.Dispose()
            p = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
            hb1 = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.BackwardDiagonal, ColorTranslator.FromOle(RGB(0, 0, 255)), ColorTranslator.FromOle(RGB(255, 255, 230)))
            hb2 = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.ForwardDiagonal, ColorTranslator.FromOle(RGB(0, 0, 255)), ColorTranslator.FromOle(RGB(255, 255, 230)))
        End If
        If ItijiData(ItijiHyoji, 7) = 19 Then
            p.Dispose() : hb1.Dispose() : hb2.Dispose()
            p = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
            hb1 = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.BackwardDiagonal, ColorTranslator.FromOle(RGB(255, 0, 0)), ColorTranslator.FromOle(RGB(255, 255, 230)))
            hb2 = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.ForwardDiagonal, ColorTranslator.FromOle(RGB(255, 0, 0)), ColorTranslator.FromOle(RGB(255, 255, 230)))
        End If
        ' 20 is the highest colour code and 10 the lowest. Any other column-7 value keeps the
        ' cream pen, so lines crossing the plain background are drawn in the background's own
        ' colour.
        If ItijiData(ItijiHyoji, 7) = 20 Then
            p.Dispose() : hb1.Dispose() : hb2.Dispose()
            p = New Pen(ColorTranslator.FromOle(RGB(119, 119, 119)))
            hb1 = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.BackwardDiagonal, ColorTranslator.FromOle(RGB(119, 119, 119)), ColorTranslator.FromOle(RGB(255, 255, 230)))
            hb2 = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.ForwardDiagonal, ColorTranslator.FromOle(RGB(119, 119, 119)), ColorTranslator.FromOle(RGB(255, 255, 230)))
        End If

        ' Column 10 selects the pattern. The line from (X(1), X(2)) to (X(3), X(4)) is one
        ' diagonal and the line from (X(1), X(4)) to (X(3), X(2)) is the other; cases that draw
        ' both make a cross. Fills come before lines, so the lines stay on top of the hatching.
        ' Values with no branch here draw nothing in this Select but are still labelled by the
        ' second one.
        Select Case ItijiData(ItijiHyoji, 10)
            ' Cases 1 and 5 draw the same single diagonal. They differ only in their labels: 1
            ' falls to Case Else in the second Select, while 5 shares the three-line branch with
            ' 6.
            Case 1
                gSub.DrawLine(p, X(1), X(2), X(3), X(4))
            ' Cases 2 and 6 pair up the same way with the other diagonal. 2 is labelled by Case
            ' Else and 6 by the 5/6 branch.
            Case 2
                gSub.DrawLine(p, X(1), X(4), X(3), X(2))
            ' Cases 3 and 7 both draw the full cross. 3 gets a two-line label and 7 a three-line
            ' one.
            Case 3
                gSub.DrawLine(p, X(1), X(2), X(3), X(4))
                gSub.DrawLine(p, X(1), X(4), X(3), X(2))
            ' These assignments repeat the values set before the background fill. Neither X nor
            ' rect changes in between, so the hatch covers exactly the area already painted cream.
            Case 4
                rect.X = X(1)
                rect.Y = X(2)
                rect.Width = Math.Abs(X(3) - X(1))
                rect.Height = Math.Abs(X(4) - X(2))
                ' With column 7 in 10 to 20, hb1 and hb2 hatch in opposite directions, so cases
                ' filling with hb2 show the mirror hatch of those filling with hb1.
                gSub.FillRectangle(hb1, rect)
            Case 5
                gSub.DrawLine(p, X(1), X(2), X(3), X(4))
            Case 6
                gSub.DrawLine(p, X(1), X(4), X(3), X(2))
            Case 7
                gSub.DrawLine(p, X(1), X(2), X(3), X(4))
                gSub.DrawLine(p, X(1), X(4), X(3), X(2))
            ' Case 8 fills with hb1 and draws no line, the same picture as case 4. The two differ
            ' only in their labels: 4 has two lines and 8 has three.
            Case 8
                rect.X = X(1)
                rect.Y = X(2)
                rect.Width = Math.Abs(X(3) - X(1))
                rect.Height = Math.Abs(X(4) - X(2))
                gSub.FillRectangle(hb1, rect)
            ' Cases 9, 12, 14 and 16 all draw the same picture: hb2 hatching plus the line from
            ' (X(1), X(2)) to (X(3), X(4)). Only the second Select tells them apart.
            Case 9
                rect.X = X(1)
                rect.Y = X(2)
                rect.Width = Math.Abs(X(3) - X(1))
                rect.Height = Math.Abs(X(4) - X(2))
                gSub.FillRectangle(hb2, rect)

                gSub.DrawLine(p, X(1), X(2), X(3), X(4))
            ' Cases 10, 13, 15 and 17 are also identical here: hb1 hatching plus the line from
            ' (X(1), X(4)) to (X(3), X(2)).
            Case 10
                rect.X = X(1)
                rect.Y = X(2)
                rect.Width = Math.Abs(X(3) - X(1))
                rect.Height = Math.Abs(X(4) - X(2))
                gSub.FillRectangle(hb1, rect)

                gSub.DrawLine(p, X(1), X(4), X(3), X(2))
            ' Cases 11 and 18 both fill with hb1 and draw the full cross. Below the strength, 11
            ' is labelled with fixed 30*90 and 合板 text, and 18 with fixed 45*90 and 合板 text.
            Case 11
                rect.X = X(1)
                rect.Y = X(2)
                rect.Width = Math.Abs(X(3) - X(1))
                rect.Height = Math.Abs(X(4) - X(2))
                gSub.FillRectangle(hb1, rect)

                gSub.DrawLine(p, X(1), X(2), X(3), X(4))
                gSub.DrawLine(p, X(1), X(4), X(3), X(2))
            Case 12
                rect.X = X(1)
                rect.Y = X(2)
                rect.Width = Math.Abs(X(3) - X(1))
                rect.Height = Math.Abs(X(4) - X(2))
                gSub.FillRectangle(hb2, rect)

                gSub.DrawLine(p, X(1), X(2), X(3), X(4))
            Case 13
                rect.X = X(1)
                rect.Y = X(2)
                rect.Width = Math.Abs(X(3) - X(1))
                rect.Height = Math.Abs(X(4) - X(2))
                gSub.FillRectangle(hb1, rect)

                gSub.DrawLine(p, X(1), X(4), X(3), X(2))
            Case 14
                rect.X = X(1)
                rect.Y = X(2)
                rect.Width = Math.Abs(X(3) - X(1))
                rect.Height = Math.Abs(X(4) - X(2))
                gSub.FillRectangle(hb2, rect)

                gSub.DrawLine(p, X(1), X(2), X(3), X(4))
            Case 15
                rect.X = X(1)
                rect.Y = X(2)
                rect.Width = Math.Abs(X(3) - X(1))
                rect.Height = Math.Abs(X(4) - X(2))
                gSub.FillRectangle(hb1, rect)

                gSub.DrawLine(p, X(1), X(4), X(3), X(2))
            Case 16
                rect.X = X(1)
                rect.Y = X(2)
                rect.Width = Math.Abs(X(3) - X(1))
                rect.Height = Math.Abs(X(4) - X(2))
                gSub.FillRectangle(hb2, rect)

                gSub.DrawLine(p, X(1), X(2), X(3), X(4))
            Case 17
                rect.X = X(1)
                rect.Y = X(2)
                rect.Width = Math.Abs(X(3) - X(1))
                rect.Height = Math.Abs(X(4) - X(2))
                gSub.FillRectangle(hb1, rect)

                gSub.DrawLine(p, X(1), X(4), X(3), X(2))
            Case 18
                rect.X = X(1)
                rect.Y = X(2)
                rect.Width = Math.Abs(X(3) - X(1))
                rect.Height = Math.Abs(X(4) - X(2))
                gSub.FillRectangle(hb1, rect)

                gSub.DrawLine(p, X(1), X(2), X(3), X(4))
                gSub.DrawLine(p, X(1), X(4), X(3), X(2))
            ' Case 20 uses neither p nor the hatch brushes, so the colour picked from column 7 has
            ' no visible effect here. The segment shows only the cream fill and two text lines.
            Case 20
                ' The "0.00" format always gives two decimals, so 1.5 is written as "1.50".
                strPUT = Format(ItijiData(ItijiHyoji, 9), "0.00")
                ' Text is drawn with the y axis flipped so glyphs do not come out mirrored under
                ' gSub's transform, which is why every label y position below is negated.
                ' ScaleTransform multiplies into the current transform, so each flip has to be
                ' paired with a second flip before leaving. Otherwise every later drawing on gSub
                ' is mirrored.
                gSub.ScaleTransform(1, -1)
                ' Text is measured on g but drawn on gSub, so the centring holds only while both
                ' give text sizes in the same units. The 4000 width limit matters only for strings
                ' longer than that.
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                ' The label is centred horizontally on the segment midpoint. For example, x1 =
                ' 100, x3 = 301 and a text width of 45 give Int(200.5) = 200 minus
                ' Math.Round(22.5) = 22, so sx = 178. Math.Round sends halves to the even
                ' neighbour: 22.5 becomes 22 and 23.5 becomes 24.
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                ' In the two-line layout, the first line's top sits half a text height above the
                ' midpoint and the second line's top half a height below it, so the pair is
                ' centred. For example, midpoint y 1000 and height 40 give tops at -1020 and -980.
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) - CDbl(Math.Round(sz1.Height / 2, 0))
                ' Brushes.Black is a shared framework brush. That is why it is used directly and
                ' left out of the Finally block.
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                ' This is an exact comparison with 0.5, not a ±0.01 range. Only at that value does
                ' TutinuriKABEChk choose the material; any other strength is labelled 土塗.
                If ItijiData(ItijiHyoji, 9) = 0.5 Then
                    ' TutinuriKABEChk is only read here, never set. The material text for a 0.5
                    ' strength follows whatever that flag holds when the segment is drawn.
                    If TutinuriKABEChk = True Then
                        strPUT = "土塗"
                    Else
                        strPUT = "木摺"
                    End If
                Else
                    strPUT = "土塗"
                End If
                ' The second line is measured on its own because 土塗 and 木摺 differ in width from
                ' the number above. Each line is centred on its own width.
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                ' Centring uses Val of the raw cells rather than X, so fractions are averaged
                ' before rounding down. For example, cells 100.6 and 201.6 give Int(151.1) = 151,
                ' whereas X(1) and X(3) would give 100 and 201, averaging 150.5.
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) + CDbl(Math.Round(sz1.Height / 2, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                ' Undoes the flip at the start of this case. It has to run before the Exit Sub
                ' below, or gSub is left flipped for whatever draws next.
                gSub.ScaleTransform(1, -1)
                ' Returning here keeps the second Select, which has no Case 20, from drawing its
                ' Case Else label on top of this one.
                Exit Sub
            ' Case 30 also ignores column 7. It paints its own grey fill over the cream one and
            ' draws any brace with black shared pens.
            Case 30
                rect.X = X(1)
                rect.Y = X(2)
                rect.Width = Math.Abs(X(3) - X(1))
                rect.Height = Math.Abs(X(4) - X(2))
                ' Brushes.Gainsboro is a shared brush like Brushes.Black, so it is not disposed
                ' either.
                gSub.FillRectangle(Brushes.Gainsboro, rect)

                ' Shows the larger of columns 13 and 9.
                If ItijiData(ItijiHyoji, 13) > ItijiData(ItijiHyoji, 9) Then
                    strPUT = Format(ItijiData(ItijiHyoji, 13), "0.00")
                Else
                    strPUT = Format(ItijiData(ItijiHyoji, 9), "0.00")
                End If

                ' The flip opened here is closed before the Select on column 11, and a second pair
                ' surrounds the third line. On every path that reaches an Exit Sub in this case,
                ' the number of ScaleTransform calls is even.
                gSub.ScaleTransform(1, -1)
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                ' Int rounds down, so a negative midpoint such as -150.5 becomes -151 and the
                ' label moves one unit left rather than right.
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                ' Case 30 stacks three lines with tops one height above the midpoint, at it, and
                ' one height below: strength, the 特 label, then the timber size.
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) - CDbl(Math.Round(sz1.Height, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                ' Column 15 = 0 labels the segment 特殊, and 1 to 20 map in order to 特A to 特T. Any
                ' other value leaves strPUT holding the formatted strength, which is then drawn
                ' again on the second line.
                If ItijiData(ItijiHyoji, 15) = 0 Then
                    strPUT = "特殊"
                Else
                    ' Select Case compares exact values, so a fractional column-15 value such as
                    ' 2.5 matches none of these cases.
                    Select Case ItijiData(ItijiHyoji, 15)
                        Case 1
                            strPUT = "特A"
                        Case 2
                            strPUT = "特B"
                        Case 3
                            strPUT = "特C"
                        Case 4
                            strPUT = "特D"
                        Case 5
                            strPUT = "特E"
                        Case 6
                            strPUT = "特F"
                        Case 7
                            strPUT = "特G"
                        Case 8
                            strPUT = "特H"
                        Case 9
                            strPUT = "特I"
                        Case 10
                            strPUT = "特J"
                        Case 11
                            strPUT = "特K"
                        Case 12
                            strPUT = "特L"
                        Case 13
                            strPUT = "特M"
                        Case 14
                            strPUT = "特N"
                        Case 15
                            strPUT = "特O"
                        Case 16
                            strPUT = "特P"
                        Case 17
                            strPUT = "特Q"
                        Case 18
                            strPUT = "特R"
                        Case 19
                            strPUT = "特S"
                        Case 20
                            strPUT = "特T"
                    End Select
                End If
                ' The 特 line is measured again because its width differs from the strength text
                ' above it.
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                ' The middle line's top sits exactly at the midpoint, between the strength above
                ' and the timber size below.
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2)
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                ' The flip is undone here, before the Select on column 11. Its Case 0 leaves the
                ' routine at once and must not leave gSub flipped.
                gSub.ScaleTransform(1, -1)

                ' Column 11 draws the case-30 brace lines in black whatever column 7 holds. 1 to 3
                ' label 30*90, 4 to 6 label 45*90 and 7 to 9 label 90*90. Within each triple, the
                ' values draw one diagonal, the other, and both. A value outside 0 to 9 draws no
                ' line, and the third line repeats whatever strPUT held last.
                Select Case ItijiData(ItijiHyoji, 11)
                    ' By the time this return runs, the flip pair is already closed. The segment
                    ' keeps its two text lines, and the Finally block still disposes the pens and
                    ' brushes.
                    Case 0
                        ' 0 means no brace: the segment keeps only its grey fill and the first two
                        ' text lines.
                        Exit Sub
                    Case 1
                        ' Pens.Black is a shared pen independent of p, so it needs no disposal. It
                        ' draws the same diagonal that p draws for column 10 = 1.
                        gSub.DrawLine(Pens.Black, X(1), X(2), X(3), X(4))
                        strPUT = "30*90"
                    Case 2
                        gSub.DrawLine(Pens.Black, X(1), X(4), X(3), X(2))
                        strPUT = "30*90"
                    Case 3
                        gSub.DrawLine(Pens.Black, X(1), X(2), X(3), X(4))
                        gSub.DrawLine(Pens.Black, X(1), X(4), X(3), X(2))
                        strPUT = "30*90"
                    Case 4
                        gSub.DrawLine(Pens.Black, X(1), X(2), X(3), X(4))
                        strPUT = "45*90"
                    Case 5
                        gSub.DrawLine(Pens.Black, X(1), X(4), X(3), X(2))
                        strPUT = "45*90"
                    Case 6
                        gSub.DrawLine(Pens.Black, X(1), X(2), X(3), X(4))
                        gSub.DrawLine(Pens.Black, X(1), X(4), X(3), X(2))
                        strPUT = "45*90"
                    Case 7
                        gSub.DrawLine(Pens.Black, X(1), X(2), X(3), X(4))
                        strPUT = "90*90"
                    Case 8
                        gSub.DrawLine(Pens.Black, X(1), X(4), X(3), X(2))
                        strPUT = "90*90"
                    Case 9
                        gSub.DrawLine(Pens.Black, X(1), X(2), X(3), X(4))
                        gSub.DrawLine(Pens.Black, X(1), X(4), X(3), X(2))
                        strPUT = "90*90"
                End Select

                ' A second flip pair just for the timber label. The flip at the end of this case
                ' restores gSub before returning.
                gSub.ScaleTransform(1, -1)
                ' The text is measured after the Select, so the width fits the timber size just
                ' chosen and not the 特 label drawn above it.
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                ' The top sits one full height below the midpoint, so this third line lands under
                ' the second, which starts at the midpoint.
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) + CDbl(Math.Round(sz1.Height, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)
                ' This call balances the flip just above. After it, gSub has the transform it had
                ' on entry, which the Exit Sub below relies on.
                gSub.ScaleTransform(1, -1)
                ' Exit here for the same reason as case 20: the second Select has no Case 30 and
                ' would add its Case Else label over these lines.
                Exit Sub
            ' Cases 40 and 42 draw one diagonal and 41 and 43 the other, all in the column-7 pen
            ' with no hatching. Cases 40 and 41 end their label with 土1.0, and 42 and 43 with
            ' 土1.5.
            Case 40
                gSub.DrawLine(p, X(1), X(2), X(3), X(4))
            Case 41
                gSub.DrawLine(p, X(1), X(4), X(3), X(2))
            Case 42
                gSub.DrawLine(p, X(1), X(2), X(3), X(4))
            Case 43
                gSub.DrawLine(p, X(1), X(4), X(3), X(2))
            ' Cases 44 and 45 draw the same cross. They differ only in their lookup tables and in
            ' their final material line.
            Case 44
                gSub.DrawLine(p, X(1), X(2), X(3), X(4))
                gSub.DrawLine(p, X(1), X(4), X(3), X(2))
            Case 45
                gSub.DrawLine(p, X(1), X(2), X(3), X(4))
                gSub.DrawLine(p, X(1), X(4), X(3), X(2))
            ' Cases 46 and 47 are both plain hb1 fills with no line. 46 is labelled 土1.0 and 47
            ' 土1.5.
            Case 46
                rect.X = X(1)
                rect.Y = X(2)
                rect.Width = Math.Abs(X(3) - X(1))
                rect.Height = Math.Abs(X(4) - X(2))
                gSub.FillRectangle(hb1, rect)
            Case 47
                rect.X = X(1)
                rect.Y = X(2)
                rect.Width = Math.Abs(X(3) - X(1))
                rect.Height = Math.Abs(X(4) - X(2))
                gSub.FillRectangle(hb1, rect)
            ' Cases 48 and 50 repeat the hb2-plus-line picture of case 9, and 49 and 51 repeat the
            ' hb1-plus-other-line picture of case 10. All four get four-line labels.
            Case 48
                rect.X = X(1)
                rect.Y = X(2)
                rect.Width = Math.Abs(X(3) - X(1))
                rect.Height = Math.Abs(X(4) - X(2))
                gSub.FillRectangle(hb2, rect)

                gSub.DrawLine(p, X(1), X(2), X(3), X(4))
            Case 49
                rect.X = X(1)
                rect.Y = X(2)
                rect.Width = Math.Abs(X(3) - X(1))
                rect.Height = Math.Abs(X(4) - X(2))
                gSub.FillRectangle(hb1, rect)

                gSub.DrawLine(p, X(1), X(4), X(3), X(2))
            Case 50
                rect.X = X(1)
                rect.Y = X(2)
                rect.Width = Math.Abs(X(3) - X(1))
                rect.Height = Math.Abs(X(4) - X(2))
                gSub.FillRectangle(hb2, rect)

                gSub.DrawLine(p, X(1), X(2), X(3), X(4))
            Case 51
                rect.X = X(1)
                rect.Y = X(2)
                rect.Width = Math.Abs(X(3) - X(1))
                rect.Height = Math.Abs(X(4) - X(2))
                gSub.FillRectangle(hb1, rect)

                gSub.DrawLine(p, X(1), X(4), X(3), X(2))

        End Select


        ' This second pass adds the labels and is reached only for column 10 values other than 0,
        ' 20 and 30. Each branch flips once at its start and once at its end. Every branch has its
        ' own table from column 9 to timber size, so changing one type's table does not carry over
        ' to the others.
        Select Case ItijiData(ItijiHyoji, 10)
            ' Case 3's label has two lines, so it uses the half-height offsets. The flip opened
            ' here is undone at the end of this branch.
            Case 3
                strPUT = Format(ItijiData(ItijiHyoji, 9), "0.00")
                gSub.ScaleTransform(1, -1)
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) - CDbl(Math.Round(sz1.Height / 2, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                ' The ±0.01 ranges absorb small floating-point drift in column 9. When no range
                ' matches, strPUT still holds the formatted strength, so that number is drawn a
                ' second time on the next line. The same holds for every range table below.
                Select Case ItijiData(ItijiHyoji, 9)
                    Case 1.99 To 2.01
                        ' Tekkin9Chk switches the label for the lightest brace between 9φ and
                        ' 15*90.
                        If Tekkin9Chk = True Then
                            strPUT = "9φ"
                        Else
                            strPUT = "15*90"
                        End If
                    Case 2.99 To 3.01
                        strPUT = "30*90"
                    Case 3.99 To 4.01
                        strPUT = "45*90"
                    Case 4.99 To 5.01
                        strPUT = "90*90"
                End Select
                ' The timber text is measured again so that a label wider or narrower than the
                ' number still centres on the midpoint.
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) + CDbl(Math.Round(sz1.Height / 2, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                gSub.ScaleTransform(1, -1)
            ' Cases 5 and 6 share one branch because they differ only in which diagonal was drawn,
            ' so their labels are identical.
            Case 5, 6
                strPUT = Format(ItijiData(ItijiHyoji, 9), "0.00")
                gSub.ScaleTransform(1, -1)
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) - CDbl(Math.Round(sz1.Height, 0))
                ' Three-line layout. Line tops sit one text height above the midpoint, at it, and
                ' one height below it: strength, timber size, then material.
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                ' The steps here are half units: 1.5, 2.0, 2.5 and 3.5. For example, a strength of
                ' 2.5 shows 2.50 on the first line and 45*90 on the second.
                Select Case ItijiData(ItijiHyoji, 9)
                    Case 1.49 To 1.51
                        If Tekkin9Chk = True Then
                            strPUT = "9φ"
                        Else
                            strPUT = "15*90"
                        End If
                    Case 1.99 To 2.01
                        strPUT = "30*90"
                    Case 2.49 To 2.51
                        strPUT = "45*90"
                    Case 3.49 To 3.51
                        strPUT = "90*90"
                End Select
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                ' The middle line's top sits at the midpoint with no height offset.
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2)
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                ' TutinuriKABEChk picks 土0.5 or 木摺 as the material line.
                If TutinuriKABEChk = True Then
                    strPUT = "土0.5"
                Else
                    strPUT = "木摺"
                End If
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                ' The third line's top is one full height below the midpoint. With a height of 40
                ' and a midpoint y of 1000, the three tops are -1040, -1000 and -960.
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) + CDbl(Math.Round(sz1.Height, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                gSub.ScaleTransform(1, -1)
            ' Case 7 uses the same three-line layout as 5 and 6, but its table is moved up by one
            ' unit to 2.5, 3.5 and 4.5, and it has no 90*90 entry.
            Case 7
                strPUT = Format(ItijiData(ItijiHyoji, 9), "0.00")
                gSub.ScaleTransform(1, -1)
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) - CDbl(Math.Round(sz1.Height, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                ' For example, a strength of 3.5 gives 30*90, and 2.5 gives 9φ or 15*90 depending
                ' on Tekkin9Chk.
                Select Case ItijiData(ItijiHyoji, 9)
                    Case 2.49 To 2.51
                        If Tekkin9Chk = True Then
                            strPUT = "9φ"
                        Else
                            strPUT = "15*90"
                        End If
                    Case 3.49 To 3.51
                        strPUT = "30*90"
                    Case 4.49 To 4.51
                        strPUT = "45*90"
                End Select
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2)
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                If TutinuriKABEChk = True Then
                    strPUT = "土0.5"
                Else
                    strPUT = "木摺"
                End If
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) + CDbl(Math.Round(sz1.Height, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                gSub.ScaleTransform(1, -1)
            ' Cases 9 and 10 share a branch, and their material line is fixed rather than chosen
            ' by a flag.
            Case 9, 10
                strPUT = Format(ItijiData(ItijiHyoji, 9), "0.00")
                gSub.ScaleTransform(1, -1)
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) - CDbl(Math.Round(sz1.Height, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                ' This table is not ordered by size: 3.0 and 3.5 show 45*90 while 4.0 shows 30*90.
                ' Keep it in step with whatever produced the strength in column 9.
                Select Case ItijiData(ItijiHyoji, 9)
                    ' The ranges do not overlap, so the order of these Case lines has no effect on
                    ' the result. Only the value-to-text pairs matter.
                    Case 2.49 To 2.51
                        strPUT = "30*90"
                    Case 2.99 To 3.01
                        strPUT = "45*90"
                    Case 3.49 To 3.51
                        strPUT = "45*90"
                    Case 3.99 To 4.01
                        strPUT = "30*90"
                    Case 4.49 To 4.51
                        strPUT = "45*90"
                    Case 4.99 To 5.01
                        strPUT = "90*90"
                End Select
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2)
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                ' For 9 and 10 the material line is always 合板, whatever the flags.
                strPUT = "合板"
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) + CDbl(Math.Round(sz1.Height, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                gSub.ScaleTransform(1, -1)
            ' Below the first line, case 11 reads neither column 9 nor any flag, so every strength
            ' gives the same second and third lines.
            Case 11
                strPUT = Format(ItijiData(ItijiHyoji, 9), "0.00")
                gSub.ScaleTransform(1, -1)
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) - CDbl(Math.Round(sz1.Height, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                ' Case 11 uses fixed labels: the timber size is not looked up from column 9.
                strPUT = "30*90"
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2)
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                strPUT = "合板"
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) + CDbl(Math.Round(sz1.Height, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                gSub.ScaleTransform(1, -1)
            ' For cases 14 and 15, 3.0 and 3.5 give 30*90 while 4.0, 4.5 and 5.0 give 45*90. The
            ' material line is fixed at 合板.
            Case 14, 15
                strPUT = Format(ItijiData(ItijiHyoji, 9), "0.00")
                gSub.ScaleTransform(1, -1)
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) - CDbl(Math.Round(sz1.Height, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                Select Case ItijiData(ItijiHyoji, 9)
                    Case 2.99 To 3.01
                        strPUT = "30*90"
                    Case 3.49 To 3.51
                        strPUT = "30*90"
                    Case 3.99 To 4.01
                        strPUT = "45*90"
                    Case 4.49 To 4.51
                        strPUT = "45*90"
                    Case 4.99 To 5.01
                        strPUT = "45*90"
                End Select
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2)
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                strPUT = "合板"
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) + CDbl(Math.Round(sz1.Height, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                gSub.ScaleTransform(1, -1)
            ' Below the strength, case 18 is fully fixed: 45*90 and then 合板, regardless of column
            ' 9 or either flag.
            Case 18
                strPUT = Format(ItijiData(ItijiHyoji, 9), "0.00")
                gSub.ScaleTransform(1, -1)
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) - CDbl(Math.Round(sz1.Height, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                strPUT = "45*90"
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2)
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                strPUT = "合板"
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) + CDbl(Math.Round(sz1.Height, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                gSub.ScaleTransform(1, -1)
            ' Case 4 comes after 18 in this list, but Select Case runs only the first matching
            ' branch, so the order of branches does not matter. It uses the two-line, half-height
            ' layout.
            Case 4
                strPUT = Format(ItijiData(ItijiHyoji, 9), "0.00")
                gSub.ScaleTransform(1, -1)
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) - CDbl(Math.Round(sz1.Height / 2, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                ' An exact comparison with 5, unlike the ranged tests elsewhere, so a stored 4.999
                ' shows 合板.
                If ItijiData(ItijiHyoji, 9) = 5 Then
                    ' This text is printed only when the stored strength is exactly 5. Any other
                    ' value, including 5.0001, takes the Else branch.
                    strPUT = "合*２"
                Else
                    strPUT = "合板"
                End If
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) + CDbl(Math.Round(sz1.Height / 2, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                gSub.ScaleTransform(1, -1)
            ' Case 8 uses full-height offsets for three lines, like 5 and 6, but its middle line
            ' is fixed instead of looked up.
            Case 8
                strPUT = Format(ItijiData(ItijiHyoji, 9), "0.00")
                gSub.ScaleTransform(1, -1)
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) - CDbl(Math.Round(sz1.Height, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                ' Case 8 shows strength, 合板, then the 土0.5 or 木摺 choice, each one text height
                ' apart.
                strPUT = "合板"
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2)
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                If TutinuriKABEChk = True Then
                    strPUT = "土0.5"
                Else
                    strPUT = "木摺"
                End If
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) + CDbl(Math.Round(sz1.Height, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                gSub.ScaleTransform(1, -1)
            ' Cases 12 and 13 share a branch because they differ only in which diagonal was drawn.
            ' These two, together with 16, 17 and 48 to 51, are the only four-line labels.
            Case 12, 13
                strPUT = Format(ItijiData(ItijiHyoji, 9), "0.00")
                gSub.ScaleTransform(1, -1)
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                ' Four-line layout. Line tops sit 1.5 and 0.5 text heights above the midpoint and
                ' 0.5 and 1.5 below it, centring the stack. For example, midpoint y 1000 and
                ' height 40 give tops at -1060, -1020, -980 and -940: strength, timber size, 合板,
                ' then 土0.5 or 木摺.
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) - CDbl(Math.Round(sz1.Height * 1.5, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                ' Every strength from 3.0 to 4.5 in half steps gives 30*90, and only 5.0 gives
                ' 45*90.
                Select Case ItijiData(ItijiHyoji, 9)
                    Case 2.99 To 3.01
                        strPUT = "30*90"
                    Case 3.49 To 3.51
                        strPUT = "30*90"
                    Case 3.99 To 4.01
                        strPUT = "30*90"
                    Case 4.49 To 4.51
                        strPUT = "30*90"
                    Case 4.99 To 5.01
                        strPUT = "45*90"
                End Select
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) - CDbl(Math.Round(sz1.Height / 2, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                strPUT = "合板"
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) + CDbl(Math.Round(sz1.Height / 2, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                If TutinuriKABEChk = True Then
                    strPUT = "土0.5"
                Else
                    strPUT = "木摺"
                End If
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) + CDbl(Math.Round(sz1.Height * 1.5, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                gSub.ScaleTransform(1, -1)
            ' Cases 16 and 17 use the four-line layout of 12 and 13, but they map 3.5, 4.0 and 4.5
            ' all to 45*90. A strength of 3.0 or 5.0 has no entry in this table.
            Case 16, 17
                strPUT = Format(ItijiData(ItijiHyoji, 9), "0.00")
                gSub.ScaleTransform(1, -1)
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) - CDbl(Math.Round(sz1.Height * 1.5, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                Select Case ItijiData(ItijiHyoji, 9)
                    Case 3.49 To 3.51
                        strPUT = "45*90"
                    Case 3.99 To 4.01
                        strPUT = "45*90"
                    Case 4.49 To 4.51
                        strPUT = "45*90"
                End Select
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) - CDbl(Math.Round(sz1.Height / 2, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                strPUT = "合板"
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) + CDbl(Math.Round(sz1.Height / 2, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                If TutinuriKABEChk = True Then
                    strPUT = "土0.5"
                Else
                    strPUT = "木摺"
                End If
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) + CDbl(Math.Round(sz1.Height * 1.5, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                gSub.ScaleTransform(1, -1)
            ' Cases 40 and 41 use three lines. A strength of 2.0 selects the flag-dependent text,
            ' and 2.5, 3.0 and 4.0 give 30*90, 45*90 and 90*90.
            Case 40, 41
                strPUT = Format(ItijiData(ItijiHyoji, 9), "0.00")
                gSub.ScaleTransform(1, -1)
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) - CDbl(Math.Round(sz1.Height, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                Select Case ItijiData(ItijiHyoji, 9)
                    Case 1.99 To 2.01
                        If Tekkin9Chk = True Then
                            strPUT = "9φ"
                        Else
                            strPUT = "15*90"
                        End If
                    Case 2.49 To 2.51
                        strPUT = "30*90"
                    Case 2.99 To 3.01
                        strPUT = "45*90"
                    Case 3.99 To 4.01
                        strPUT = "90*90"
                End Select
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2)
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                ' 40 and 41 always end with 土1.0, and 42 and 43 with 土1.5; TutinuriKABEChk is not
                ' consulted for them.
                strPUT = "土1.0"
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) + CDbl(Math.Round(sz1.Height, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                gSub.ScaleTransform(1, -1)
            ' Cases 42 and 43 shift that table: 2.5 is flag-dependent, 3.0 gives 30*90, 3.5 gives
            ' 45*90 and 4.5 gives 90*90.
            Case 42, 43
                strPUT = Format(ItijiData(ItijiHyoji, 9), "0.00")
                gSub.ScaleTransform(1, -1)
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) - CDbl(Math.Round(sz1.Height, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                Select Case ItijiData(ItijiHyoji, 9)
                    Case 2.49 To 2.51
                        If Tekkin9Chk = True Then
                            strPUT = "9φ"
                        Else
                            strPUT = "15*90"
                        End If
                    Case 2.99 To 3.01
                        strPUT = "30*90"
                    Case 3.49 To 3.51
                        strPUT = "45*90"
                    Case 4.49 To 4.51
                        strPUT = "90*90"
                End Select
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2)
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                strPUT = "土1.5"
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) + CDbl(Math.Round(sz1.Height, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                gSub.ScaleTransform(1, -1)
            ' Case 44 maps whole steps: 3.0 is flag-dependent, 4.0 gives 30*90 and 5.0 gives
            ' 45*90. Its material line is 土1.0.
            Case 44
                strPUT = Format(ItijiData(ItijiHyoji, 9), "0.00")
                gSub.ScaleTransform(1, -1)
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) - CDbl(Math.Round(sz1.Height, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                Select Case ItijiData(ItijiHyoji, 9)
                    Case 2.99 To 3.01
                        If Tekkin9Chk = True Then
                            strPUT = "9φ"
                        Else
                            strPUT = "15*90"
                        End If
                    Case 3.99 To 4.01
                        strPUT = "30*90"
                    Case 4.99 To 5.01
                        strPUT = "45*90"
                End Select
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2)
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                strPUT = "土1.0"
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) + CDbl(Math.Round(sz1.Height, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                gSub.ScaleTransform(1, -1)
            ' Case 45 uses 3.5, 4.5 and 5.0 for the same three texts and ends with 土1.5. A
            ' strength of 5.0 gives 45*90 in both 44 and 45.
            Case 45
                strPUT = Format(ItijiData(ItijiHyoji, 9), "0.00")
                gSub.ScaleTransform(1, -1)
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) - CDbl(Math.Round(sz1.Height, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                Select Case ItijiData(ItijiHyoji, 9)
                    Case 3.49 To 3.51
                        If Tekkin9Chk = True Then
                            strPUT = "9φ"
                        Else
                            strPUT = "15*90"
                        End If
                    Case 4.49 To 4.51
                        strPUT = "30*90"
                    Case 4.99 To 5.01
                        strPUT = "45*90"
                End Select
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2)
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                strPUT = "土1.5"
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) + CDbl(Math.Round(sz1.Height, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                gSub.ScaleTransform(1, -1)
            ' Cases 46 and 47 fix the middle line at 合板 and read column 9 only for the first line.
            Case 46
                strPUT = Format(ItijiData(ItijiHyoji, 9), "0.00")
                gSub.ScaleTransform(1, -1)
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) - CDbl(Math.Round(sz1.Height, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                strPUT = "合板"
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2)
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                strPUT = "土1.0"
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) + CDbl(Math.Round(sz1.Height, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                gSub.ScaleTransform(1, -1)
            Case 47
                strPUT = Format(ItijiData(ItijiHyoji, 9), "0.00")
                gSub.ScaleTransform(1, -1)
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) - CDbl(Math.Round(sz1.Height, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                strPUT = "合板"
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2)
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                strPUT = "土1.5"
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) + CDbl(Math.Round(sz1.Height, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                gSub.ScaleTransform(1, -1)
            ' Cases 48 and 49 use four lines: the strength, 30*90 for any of 3.5 to 5.0, 合板, then
            ' 土1.0.
            Case 48, 49
                strPUT = Format(ItijiData(ItijiHyoji, 9), "0.00")
                gSub.ScaleTransform(1, -1)
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) - CDbl(Math.Round(sz1.Height * 1.5, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                ' Every matched strength here gives 30*90. Unmatched values repeat the strength,
                ' as elsewhere.
                Select Case ItijiData(ItijiHyoji, 9)
                    Case 3.49 To 3.51
                        strPUT = "30*90"
                    Case 3.99 To 4.01
                        strPUT = "30*90"
                    Case 4.49 To 4.51
                        strPUT = "30*90"
                    Case 4.99 To 5.01
                        strPUT = "30*90"
                End Select
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) - CDbl(Math.Round(sz1.Height / 2, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                strPUT = "合板"
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) + CDbl(Math.Round(sz1.Height / 2, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                strPUT = "土1.0"
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) + CDbl(Math.Round(sz1.Height * 1.5, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                gSub.ScaleTransform(1, -1)
            ' Cases 50 and 51 use the same four-line layout, but they accept only 4.0, 4.5 and 5.0
            ' and end with 土1.5.
            Case 50, 51
                strPUT = Format(ItijiData(ItijiHyoji, 9), "0.00")
                gSub.ScaleTransform(1, -1)
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) - CDbl(Math.Round(sz1.Height * 1.5, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                Select Case ItijiData(ItijiHyoji, 9)
                    Case 3.99 To 4.01
                        strPUT = "30*90"
                    Case 4.49 To 4.51
                        strPUT = "30*90"
                    Case 4.99 To 5.01
                        strPUT = "30*90"
                End Select
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) - CDbl(Math.Round(sz1.Height / 2, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                strPUT = "合板"
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) + CDbl(Math.Round(sz1.Height / 2, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                strPUT = "土1.5"
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) + CDbl(Math.Round(sz1.Height * 1.5, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                gSub.ScaleTransform(1, -1)
            ' Covers 1, 2 and every value without a branch of its own, including values that drew
            ' nothing in the first Select. It draws a two-line label: strength, then timber size.
            Case Else
                ' Two-line layout with half-height offsets, the same spacing as cases 3 and 4.
                strPUT = Format(ItijiData(ItijiHyoji, 9), "0.00")
                gSub.ScaleTransform(1, -1)
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) - CDbl(Math.Round(sz1.Height / 2, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                ' This table starts lower than the others. 1.0 is flag-dependent, 1.5 gives 30*90,
                ' 2.0 gives 45*90 and 3.0 gives 90*90. For example, a strength of 2.0 is labelled
                ' 2.00 above 45*90.
                Select Case ItijiData(ItijiHyoji, 9)
                    Case 0.99 To 1.01
                        If Tekkin9Chk = True Then
                            strPUT = "9φ"
                        Else
                            strPUT = "15*90"
                        End If
                    Case 1.49 To 1.51
                        strPUT = "30*90"
                    Case 1.99 To 2.01
                        strPUT = "45*90"
                    Case 2.99 To 3.01
                        strPUT = "90*90"
                End Select
                sz1 = g.MeasureString(strPUT, f, 4000, sf)
                sx = Int((Val(ItijiData(ItijiHyoji, 1)) + Val(ItijiData(ItijiHyoji, 3))) / 2) - CDbl(Math.Round(sz1.Width / 2, 0))
                sy = -Int((Val(ItijiData(ItijiHyoji, 2)) + Val(ItijiData(ItijiHyoji, 4))) / 2) + CDbl(Math.Round(sz1.Height / 2, 0))
                gSub.DrawString(strPUT, f, Brushes.Black, sx, sy)

                ' This closes the Case Else flip. Each branch of this Select opens and closes its
                ' own pair, so gSub leaves the routine unflipped whichever branch ran.
                gSub.ScaleTransform(1, -1)
        End Select
        Finally
            ' Finally runs after a normal end, after each Exit Sub inside the Try, and when an
            ' exception leaves the Try. It releases the pen and brushes held at that moment; any
            ' earlier defaults were already released in the column-7 branches.
            p.Dispose() : br.Dispose() : hb1.Dispose() : hb2.Dispose()
            ' f and sf were created before the Try for the same reason as the pen and brushes, so
            ' they already exist whenever this block runs.
            f.Dispose() : sf.Dispose()
        End Try
    End Sub
End Class
