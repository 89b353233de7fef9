Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the floor-area table of storey MMkai from YukaSyuturyokuData1/2/3, YukaMaisu and
    ''' SumYukaMenseki, in the layout of 性能表示床面積算定. InjiTop is left on the closing rule, so
    ''' 有効壁量算定 continues below it on the same page.
    ''' </summary>
    Private Sub 床面積算定(ByVal g As Graphics)

        Dim printFont As Font
        Dim PFontSize As Single
        Dim Pen1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim strFormat As New System.Drawing.StringFormat
        Dim strSize As SizeF
        Dim X, Y As Single
        Dim d As Integer
        Dim YD(,) As Object

        ' Any runtime error jumps to InjiError, which draws a large "Print Error" on the page
        ' instead of raising. InjiTop stays wherever the drawing had reached.
        On Error GoTo InjiError

        ' Any MMkai other than 1 or 2, including 0, falls back to the third storey's data.
        If MMkai = 1 Then
            YD = YukaSyuturyokuData1
        ElseIf MMkai = 2 Then
            YD = YukaSyuturyokuData2
        Else
            YD = YukaSyuturyokuData3
        End If

        Pen1.Width = 0.1
        PFontSize = 12
        printFont = New Font(InsatuFont, PFontSize, FontStyle.Regular)
        ' Mid picks the full-width digit for the storey, so storey 2 gives "２階 壁量計算"; an MMkai
        ' above 3 yields no digit.
        W = Mid("１２３", MMkai, 1) & "階 壁量計算"

        '表題
        strSize = g.MeasureString(W, printFont, 1000, strFormat)
        ' Text is centred within a 180-unit width. For example, a 40-unit-wide title starts at
        ' PLeft + 70.
        X = PLeft + ((180 - strSize.Width) / 2)
        Y = PTop + 2
        g.DrawString(W, printFont, Brushes.Black, X, Y)

        ' InjiWW1 keeps the top of the frame so the vertical borders at the end can be drawn down
        ' from it.
        InjiTop = PTop + 8
        InjiWW1 = InjiTop
        g.DrawLine(Pen1, PLeft + 0, InjiTop, PLeft + 181, InjiTop)
        InjiTop += 3
        PFontSize = 9
        printFont = New Font(InsatuFont, PFontSize, FontStyle.Regular)
        W = "床面積算定"
        strSize = g.MeasureString(W, printFont, 2000, strFormat)
        X = PLeft + ((180 - strSize.Width) / 2)
        Y = InjiTop - (strSize.Height / 2)
        g.DrawString(W, printFont, Brushes.Black, X, Y)

        InjiTop += 3
        g.DrawLine(Pen1, PLeft + 0, InjiTop, PLeft + 181, InjiTop)
        InjiTop += 3

        ' Column heads: the three numeric columns are right-aligned at PLeft + 23, 46 and 69.
        For d = 0 To 2
            W = Choose(d + 1, "Ｘ(m)", "Ｙ(m)", "床面積Ｎ(㎡)")
            strSize = g.MeasureString(W, printFont, 2000, strFormat)
            g.DrawString(W, printFont, Brushes.Black, (PLeft + 23 * (d + 1)) - strSize.Width, InjiTop - (strSize.Height / 2))
        Next
        g.DrawString("形状", printFont, Brushes.Black, PLeft + 77, InjiTop - (strSize.Height / 2))
        g.DrawString("備考", printFont, Brushes.Black, PLeft + 105, InjiTop - (strSize.Height / 2))

        InjiTop += 3
        g.DrawLine(Pen1, PLeft + 0, InjiTop, PLeft + 181, InjiTop)
        ' Moving back 1 unit puts the first row, at InjiTop + 3, 2 units below the heading rule.
        InjiTop -= 1

        For d = 1 To YukaMaisu(MMkai)
            ' Rows are 3 units apart and indexing starts at 1, so row 0 of YD is never drawn; a
            ' YukaMaisu of 0 draws no rows.
            Y = InjiTop + (d * 3)
            ' Column 5: 2 is a rectangular section, 10 a small or excluded section (attic store,
            ' solar panel); any other code is an added part, whose column 1 holds its text.
            If YD(d, 5) = 2 Or YD(d, 5) = 10 Then
                ' For attic rows a small "h=" note with the storey's maximum attic height goes at
                ' the left edge. It appears only when column 2 is below 99999999.
                If YD(d, 5) = 10 And YD(d, 2) < 99999999 And InStr(YD(d, 8), "小屋裏") > 0 Then
                    printFont = New Font(InsatuFont, 6, FontStyle.Regular)
                    g.DrawString("h= " & MaxKoyaTakasa(MMkai), printFont, Brushes.Black, PLeft + 1, Y + 1)
                    printFont = New Font(InsatuFont, 9, FontStyle.Regular)
                End If
                ' Column 0 is divided by 1000 to print in metres with four decimals, so 3640 gives
                ' "3.6400". It is padded to 10 characters and right-aligned on the measured width.
                W = Format(YD(d, 0) / 1000, "0.0000")
                W = Space(10 - Len(W)) & W
                strSize = g.MeasureString(W, printFont, 3000, strFormat)
                g.DrawString(W, printFont, Brushes.Black, (PLeft + 23) - strSize.Width, Y)

                W = Format(YD(d, 1) / 1000, "0.0000")
                W = Space(10 - Len(W)) & W
                strSize = g.MeasureString(W, printFont, 3000, strFormat)
                g.DrawString(W, printFont, Brushes.Black, (PLeft + 46) - strSize.Width, Y)
            Else
                printFont = New Font(InsatuFont, 7, FontStyle.Regular)
                W = YD(d, 1)
                g.DrawString(W, printFont, Brushes.Black, PLeft + 3, Y + 1)
                printFont = New Font(InsatuFont, 9, FontStyle.Regular)
            End If

            ' Column 4 is already an area in ㎡.
            W = Format(YD(d, 4), "0.0000")
            W = Space(10 - Len(W)) & W
            strSize = g.MeasureString(W, printFont, 3000, strFormat)
            g.DrawString(W, printFont, Brushes.Black, (PLeft + 69) - strSize.Width, Y)

            ' A code-10 row with column 7 equal to 99999999 is drawn as ★. Other code-10 rows are
            ' named from column 8 as attic store or solar panel.
            If YD(d, 5) = 2 Then
                W = "□"
            ElseIf YD(d, 5) = 10 And YD(d, 7) = 99999999 Then
                W = "★"
            ElseIf YD(d, 5) = 10 Then
                If InStr(YD(d, 8), "小屋裏") > 0 Then
                    W = "小屋裏物置"
                Else
                    W = "太陽光Ｐ"
                End If
            Else
                W = "⊿"
            End If
            g.DrawString(W, printFont, Brushes.Black, PLeft + 78, Y)

            ' Excluded rows already name themselves in the shape column.
            If YD(d, 5) = 10 And YD(d, 7) < 99999999 Then
                W = ""
            Else
                W = YD(d, 8)
            End If
            g.DrawString(W, printFont, Brushes.Black, PLeft + 105, Y)
        Next

        ' The total line sits 5 units below the last row slot, so 4 rows move InjiTop down by 17.
        InjiTop = InjiTop + (YukaMaisu(MMkai) * 3) + 5

        g.DrawLine(Pen1, PLeft + 0, InjiTop, PLeft + 181, InjiTop)
        InjiTop += 3
        W = "合　計"
        strSize = g.MeasureString(W, printFont, 3000, strFormat)
        g.DrawString(W, printFont, Brushes.Black, (PLeft + 23) - strSize.Width, InjiTop - (strSize.Height / 2))
        W = "∑Ａ"
        strSize = g.MeasureString(W, printFont, 3000, strFormat)
        g.DrawString(W, printFont, Brushes.Black, (PLeft + 69) - strSize.Width, InjiTop - (strSize.Height / 2))

        InjiTop += 4
        ' The total uses two decimals, while the rows use four.
        W = Format(SumYukaMenseki(MMkai), "0.00")
        W = Space(10 - Len(W)) & W
        strSize = g.MeasureString(W, printFont, 3000, strFormat)
        g.DrawString(W, printFont, Brushes.Black, (PLeft + 69) - strSize.Width, InjiTop - (strSize.Height / 2))

        InjiTop += 3
        g.DrawLine(Pen1, PLeft + 0, InjiTop, PLeft + 181, InjiTop)
        ' These two vertical lines from InjiWW1 to the closing rule finish the table's frame.
        g.DrawLine(Pen1, PLeft + 0, InjiWW1, PLeft + 0, InjiTop)
        g.DrawLine(Pen1, PLeft + 181, InjiWW1, PLeft + 181, InjiTop)
        Exit Sub

InjiError:
        ' The error text is centred about x = 105, independent of PLeft.
        printFont = New Font("ＭＳ ゴシック", 72, FontStyle.Bold)
        W = "Print Error"
        strSize = g.MeasureString(W, printFont, 5000, strFormat)
        g.DrawString(W, printFont, Brushes.Silver, 105 - (strSize.Width / 2), PTop + 140 - (strSize.Height / 2))

    End Sub

End Class
