' Draws the legend block for an A3 print of the floor plan that checks whether walls and columns
' sit directly above those of the floor below, onto the Graphics it is given. It writes a centred
' title for the floor, rules a table, fills it with the floor's wall ratios in X and Y and, for
' conventional framing, the column ratio, then adds a colour key. The method reads class-level
' state (MMkai, PLeft, PTop, PrOffsetX, InsatuFont and the three ratio arrays) and overwrites the
' shared fields W and InjiTop as scratch. The maincad check box for 枠組壁工法 switches between a
' four-row table with column entries and a two-row table with wall entries only.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub 直下平面図凡例作図Ａ３(ByVal g As System.Drawing.Graphics)

        Dim PCol As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FCol = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))

        Dim fontsize As Single = 9
        Dim MidasiFont = New System.Drawing.Font(InsatuFont, fontsize, System.Drawing.FontStyle.Regular)

        Dim P(2) As System.Drawing.Point
        P(0) = New Point(-3000, -3000)          '耐力壁凡例　四角形
        P(1) = New Point(-1000, -3000)          '耐力壁凡例　四角形
        P(2) = New Point(-2500, -500)           '柱凡例　四角形


        Dim sf As New System.Drawing.StringFormat
        Dim a(4) As Single
        Dim sz As System.Drawing.SizeF
        Dim XX1, YY1 As Single
        Dim b(1) As Object
        Dim c(1) As Object

        ' The title is drawn in 12 point; the font is disposed before being replaced so each
        ' temporary font is released.
        fontsize = 12
        MidasiFont.Dispose()
        MidasiFont = New System.Drawing.Font(InsatuFont, fontsize, System.Drawing.FontStyle.Regular)

        ' Only floors 2 and 3 set a title; for any other MMkai the title drawn is whatever W
        ' already holds.
        If MMkai = 2 Then
            W = "２階 耐力壁・柱直下判定図"
        End If
        If MMkai = 3 Then
            W = "３階 耐力壁・柱直下判定図"
        End If


        sz = g.MeasureString(W, MidasiFont, 5000, sf)
        ' Centres the title in a band 170 units wide starting at PLeft, so a title 70 wide starts
        ' at PLeft + 50.
        XX1 = PLeft + ((170 - sz.Width) / 2)
        YY1 = PTop + 2

        g.DrawString(W, MidasiFont, Brushes.Black, XX1, YY1)

        ' The table text goes back to 9 point.
        fontsize = 9
        MidasiFont.Dispose()
        MidasiFont = New System.Drawing.Font(InsatuFont, fontsize, System.Drawing.FontStyle.Regular)

        PCol.Width = 0.2

        Dim KabeTop As Object
        Dim HasiraTop As Object

        ' KabeTop is the horizontal anchor for every table line and label. PrOffsetX = 2 gives 261
        ' and PrOffsetX = 8 gives 258; at 5 both branches give 258, so the anchor moves smoothly
        ' and stops shifting left once the offset passes 5.
        If PrOffsetX <= 5 Then
            KabeTop = 263 - PrOffsetX
        Else
            KabeTop = 258
        End If

        ' The table's top edge sits 2 units below the page top, level with the title.
        HasiraTop = PTop + 2

        ' Conventional framing needs four rows of height 6 (24 in all); framework construction
        ' needs two (12), because the column rows are left out.
        If maincad.Check枠組壁工法.Checked = False Then

            ' Horizontal rules span from KabeTop - 60 to KabeTop + 120, 180 units wide.
            For i = 0 + 0 To 0 + 4
                g.DrawLine(PCol, KabeTop - 60, HasiraTop + i * 6, KabeTop + 120, HasiraTop + i * 6)
            Next i

            ' Columns are at offsets -60, -28, +30, +31, +63 and +120; the pair at +30 and +31
            ' makes a double rule splitting the table into left and right halves, each with a
            ' narrow label cell and a wide text cell.
            g.DrawLine(PCol, KabeTop - 60, HasiraTop, KabeTop - 60, HasiraTop + 24)
            g.DrawLine(PCol, KabeTop - 28, HasiraTop, KabeTop - 28, HasiraTop + 24)
            g.DrawLine(PCol, KabeTop + 30, HasiraTop, KabeTop + 30, HasiraTop + 24)
            g.DrawLine(PCol, KabeTop + 31, HasiraTop, KabeTop + 31, HasiraTop + 24)
            g.DrawLine(PCol, KabeTop + 63, HasiraTop, KabeTop + 63, HasiraTop + 24)
            g.DrawLine(PCol, KabeTop + 120, HasiraTop, KabeTop + 120, HasiraTop + 24)

        Else
            For i = 0 + 0 To 0 + 2
                g.DrawLine(PCol, KabeTop - 60, HasiraTop + i * 6, KabeTop + 120, HasiraTop + i * 6)
            Next i
            g.DrawLine(PCol, KabeTop - 60, HasiraTop, KabeTop - 60, HasiraTop + 12)
            g.DrawLine(PCol, KabeTop - 28, HasiraTop, KabeTop - 28, HasiraTop + 12)
            g.DrawLine(PCol, KabeTop + 30, HasiraTop, KabeTop + 30, HasiraTop + 12)
            g.DrawLine(PCol, KabeTop + 31, HasiraTop, KabeTop + 31, HasiraTop + 12)
            g.DrawLine(PCol, KabeTop + 63, HasiraTop, KabeTop + 63, HasiraTop + 12)
            g.DrawLine(PCol, KabeTop + 120, HasiraTop, KabeTop + 120, HasiraTop + 12)
        End If

        ' InjiTop is the vertical midline of the current row: 3 below the row's top edge, half the
        ' 6-unit row height.
        InjiTop = HasiraTop + 3

        '下
        W = "耐力壁直下率"
        sz = g.MeasureString(W, MidasiFont, 3000, sf)
        XX1 = KabeTop - 57
        ' Subtracting half the measured text height centres each label on the row midline.
        YY1 = InjiTop - sz.Height / 2
        g.DrawString(W, MidasiFont, Brushes.Black, XX1, YY1)

        ' Ratio arrays are indexed by floor minus one, so floor 2 reads element 1. Format "0.00"
        ' gives two decimals, e.g. 0.85 becomes "X方向 0.85".
        W = "X方向 " & Format(TyokaKabeRituX(MMkai - 1), "0.00")
        ' Pads the text on the left to 10 characters.
        W = Space(10 - Len(W)) & W

        sz = g.MeasureString(W, MidasiFont, 1000, sf)
        ' Right-aligns the X value so its right edge ends at KabeTop - 7, whatever its width; the
        ' Y value below ends at KabeTop + 20.
        XX1 = KabeTop - 7 - sz.Width
        YY1 = InjiTop - sz.Height / 2
        g.DrawString(W, MidasiFont, Brushes.Black, XX1, YY1)

        W = "Y方向 " & Format(TyokaKabeRituY(MMkai - 1), "0.00")
        W = Space(10 - Len(W)) & W

        sz = g.MeasureString(W, MidasiFont, 1000, sf)
        XX1 = KabeTop + 20 - sz.Width
        YY1 = InjiTop - sz.Height / 2
        g.DrawString(W, MidasiFont, Brushes.Black, XX1, YY1)

        ' Only conventional framing shows the column ratio and the column colour entries.
        If maincad.Check枠組壁工法.Checked = False Then

            W = "柱 直 下 率"
            sz = g.MeasureString(W, MidasiFont, 1000, sf)
            XX1 = KabeTop + 33
            YY1 = InjiTop - sz.Height / 2
            g.DrawString(W, MidasiFont, Brushes.Black, XX1, YY1)


            ' The column ratio is padded the same way and right-aligned to end at KabeTop + 81,
            ' inside the right half.
            W = Format(TyokaHasiraRitu(MMkai - 1), "0.00")
            W = Space(10 - Len(W)) & W

            sz = g.MeasureString(W, MidasiFont, 1000, sf)
            XX1 = KabeTop + 81 - sz.Width
            YY1 = InjiTop - sz.Height / 2
            g.DrawString(W, MidasiFont, Brushes.Black, XX1, YY1)

            ' Each later row moves the midline down one 6-unit row, staying inside the ruled
            ' lines.
            InjiTop = InjiTop + 6

            W = "グレー色柱・壁"
            sz = g.MeasureString(W, MidasiFont, 1000, sf)
            XX1 = KabeTop - 57
            YY1 = InjiTop - sz.Height / 2
            g.DrawString(W, MidasiFont, Brushes.Black, XX1, YY1)

            W = "階下の柱・壁を示す"
            sz = g.MeasureString(W, MidasiFont, 1000, sf)
            XX1 = KabeTop - 25
            YY1 = InjiTop - sz.Height / 2
            g.DrawString(W, MidasiFont, Brushes.Black, XX1, YY1)

            InjiTop = InjiTop + 6

            W = "赤色柱"
            sz = g.MeasureString(W, MidasiFont, 1000, sf)
            XX1 = KabeTop - 57
            YY1 = InjiTop - sz.Height / 2
            g.DrawString(W, MidasiFont, Brushes.Black, XX1, YY1)

            W = "当階の柱で、階下に柱がない場合"
            sz = g.MeasureString(W, MidasiFont, 1000, sf)
            XX1 = KabeTop - 25
            YY1 = InjiTop - sz.Height / 2
            g.DrawString(W, MidasiFont, Brushes.Black, XX1, YY1)

            W = "赤色壁"
            sz = g.MeasureString(W, MidasiFont, 1000, sf)
            XX1 = KabeTop + 33
            YY1 = InjiTop - sz.Height / 2
            g.DrawString(W, MidasiFont, Brushes.Black, XX1, YY1)

            W = "当階の壁で、階下に壁がない場合"
            sz = g.MeasureString(W, MidasiFont, 1000, sf)
            XX1 = KabeTop + 65
            YY1 = InjiTop - sz.Height / 2
            g.DrawString(W, MidasiFont, Brushes.Black, XX1, YY1)

            InjiTop = InjiTop + 6

            W = "青色柱"
            sz = g.MeasureString(W, MidasiFont, 1000, sf)
            XX1 = KabeTop - 57
            YY1 = InjiTop - sz.Height / 2
            g.DrawString(W, MidasiFont, Brushes.Black, XX1, YY1)

            W = "当階の柱で、階下に柱がある場合"
            sz = g.MeasureString(W, MidasiFont, 1000, sf)
            XX1 = KabeTop - 25
            YY1 = InjiTop - sz.Height / 2
            g.DrawString(W, MidasiFont, Brushes.Black, XX1, YY1)

            W = "青色壁"
            sz = g.MeasureString(W, MidasiFont, 1000, sf)
            XX1 = KabeTop + 33
            YY1 = InjiTop - sz.Height / 2
            g.DrawString(W, MidasiFont, Brushes.Black, XX1, YY1)

            W = "当階の壁で、階下に壁がある場合"
            sz = g.MeasureString(W, MidasiFont, 1000, sf)
            XX1 = KabeTop + 65
            YY1 = InjiTop - sz.Height / 2
            g.DrawString(W, MidasiFont, Brushes.Black, XX1, YY1)

        Else
            ' With no column entries, the grey key moves into the right half of the first row,
            ' beside the wall ratios.
            W = "グレー色柱・壁"
            sz = g.MeasureString(W, MidasiFont, 1000, sf)
            XX1 = KabeTop + 33
            YY1 = InjiTop - sz.Height / 2
            g.DrawString(W, MidasiFont, Brushes.Black, XX1, YY1)

            W = "階下の柱・壁を示す"
            sz = g.MeasureString(W, MidasiFont, 1000, sf)
            XX1 = KabeTop + 65
            YY1 = InjiTop - sz.Height / 2
            g.DrawString(W, MidasiFont, Brushes.Black, XX1, YY1)

            ' The second and last row holds the red and blue wall entries side by side.
            InjiTop = InjiTop + 6

            W = "赤色壁"
            sz = g.MeasureString(W, MidasiFont, 1000, sf)
            XX1 = KabeTop - 57
            YY1 = InjiTop - sz.Height / 2
            g.DrawString(W, MidasiFont, Brushes.Black, XX1, YY1)

            W = "当階の壁で、階下に壁がない場合"
            sz = g.MeasureString(W, MidasiFont, 1000, sf)
            XX1 = KabeTop - 25
            YY1 = InjiTop - sz.Height / 2
            g.DrawString(W, MidasiFont, Brushes.Black, XX1, YY1)

            W = "青色壁"
            sz = g.MeasureString(W, MidasiFont, 1000, sf)
            XX1 = KabeTop + 33
            YY1 = InjiTop - sz.Height / 2
            g.DrawString(W, MidasiFont, Brushes.Black, XX1, YY1)

            W = "当階の壁で、階下に壁がある場合"
            sz = g.MeasureString(W, MidasiFont, 1000, sf)
            XX1 = KabeTop + 65
            YY1 = InjiTop - sz.Height / 2
            g.DrawString(W, MidasiFont, Brushes.Black, XX1, YY1)

        End If

        ' Releases the font, pen, brush and StringFormat created in this method.
        MidasiFont.Dispose()
        PCol.Dispose()
        FCol.Dispose()
        sf.Dispose()
    End Sub


End Class
