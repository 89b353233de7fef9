' Draws one printed page, in millimetre units, onto the Graphics it is given. The page has a
' header with DATEprint, Komoku(0) and a running page number, an optional 体験版 watermark, a
' bordered table for section ロ－２, and a bordered block of fixed text for section ロ－３. One vertical
' cursor, the shared field InjiTop, moves down the page as each row is drawn. InjiWW1 and InjiWW2
' remember y positions so that vertical rules can be drawn after the rows they span. The table
' cells come from the two-dimensional DannetuT array and the category fields Yane, Kabe,
' YukaGaiki, YukaSonota, DomaGaiki and DomaSonota, which must be set before the call. Each call
' also advances PrintMaisu, so the printed number depends on how many pages were drawn before this
' one.
Imports System.Math
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Everything except the watermark is placed relative to PLeft and PTop, and the table spans
    ''' 180 mm to the right of PLeft. The caller owns g and it is not disposed here; only the pen,
    ''' fonts and StringFormat created inside are.
    ''' </summary>
    Private Sub KeisanBordHyo3a(ByVal g As Graphics)
        ' Its width is set to 0.1 further down, which means 0.1 mm once PageUnit is Millimeter.
        Dim flLine As Pen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))

        Dim drawFont As Font

        Dim drawSize As Single = 20.0F

        drawFont = New Font(InsatuFont, drawSize, FontStyle.Regular)

        Dim drawFormat As StringFormat = New StringFormat

        ' From here on, every coordinate, every size returned by MeasureString and the pen width
        ' are in millimetres. Font sizes stay in points, because the Font constructor used here
        ' measures in points by default.
        g.PageUnit = GraphicsUnit.Millimeter

        'ここからスタート
        InjiTop = 0
        ' The row cursor and the two remembered y positions are reset so that values left by an
        ' earlier page cannot carry into this one.
        InjiWW1 = 0
        InjiWW2 = 0
        InjiWW3 = 0

        ' W is one scratch string reused for every piece of text, so each value must be drawn
        ' before the next assignment overwrites it.
        W = DATEprint

        drawSize = 8
        drawFont.Dispose()
        drawFont = New Font(InsatuFont, drawSize, FontStyle.Regular)

        Dim px As Single, py As Single
        px = PLeft
        py = PTop - 10
        ' The header lines sit above PTop at 8 pt: the date 10 mm above it and Komoku(0) 7 mm
        ' above it.
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        W = Komoku(0)
        px = PLeft
        py = PTop - 7
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        drawSize = 10.5
        drawFont.Dispose()
        drawFont = New Font(InsatuFont, drawSize, FontStyle.Regular)
        ' The number is formatted before the increment. For example, PrintMaisu = 3 prints "- 3"
        ' and leaves 4 for the next page.
        W = "- " & PrintMaisu
        PrintMaisu = PrintMaisu + 1
        Dim siz As SizeF = g.MeasureString(W, drawFont, 1000, drawFormat)
        ' Subtracting the measured width right-aligns the text so it ends at PLeft + 175. The 1000
        ' mm layout width is wide enough that the string never wraps.
        px = PLeft + 175 - siz.Width
        py = PTop - 10
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        ' When YukoKigenChk2 is False, 体験版 is drawn five times in silver before the table, so the
        ' table text is painted on top of it.
        If YukoKigenChk2 = False Then
            '体験版と表示
            drawSize = 72
            drawFont.Dispose()
            ' The watermark uses its own fixed font face at 72 pt bold instead of InsatuFont.
            drawFont = New Font("ＭＳ ゴシック", drawSize, FontStyle.Bold)
            W = "体験版"

            Dim siz2 As SizeF = g.MeasureString(W, drawFont, 5000, drawFormat)

            ' Each copy is centred on x = 105 mm from the page origin, not from PLeft, and on y =
            ' PTop + 40, 90, 140, 190 and 240, which are 50 mm apart. Subtracting half the
            ' measured size turns DrawString's top-left point into a centre point.
            px = 105 - (siz2.Width / 2.0F)
            py = PTop + 40 - (siz2.Height / 2)
            g.DrawString(W, drawFont, Brushes.Silver, px, py)
            px = 105 - (siz2.Width / 2.0F)
            py = PTop + 90 - (siz2.Height / 2)
            g.DrawString(W, drawFont, Brushes.Silver, px, py)
            px = 105 - (siz2.Width / 2.0F)
            py = PTop + 140 - (siz2.Height / 2)
            g.DrawString(W, drawFont, Brushes.Silver, px, py)
            px = 105 - (siz2.Width / 2.0F)
            py = PTop + 190 - (siz2.Height / 2)
            g.DrawString(W, drawFont, Brushes.Silver, px, py)
            px = 105 - (siz2.Width / 2.0F)
            py = PTop + 240 - (siz2.Height / 2)
            g.DrawString(W, drawFont, Brushes.Silver, px, py)

        End If

        ' The 0.1 mm rules and the 9 pt font set here are used for the rest of the page.
        flLine.Width = 0.1
        drawSize = 9
        drawFont.Dispose()

        drawFont = New Font(InsatuFont, drawSize, FontStyle.Regular)
        W = "*"
        ' Measuring one character gives the line height used to centre rows vertically. Later rows
        ' reuse siz1 from whatever string was measured last, which gives the same height because
        ' every string uses this font and fits on one line.
        Dim siz1 As SizeF = g.MeasureString(W, drawFont, 5000, drawFormat)

        ' Every row follows the same pattern: InjiTop is the row's vertical centre, text is drawn
        ' at InjiTop minus half its height, and a rule sits 3.5 mm below, so rows are 7 mm apart.
        InjiTop = PTop + 15
        W = "ロ－２．断熱材の厚さの基準"
        px = PLeft + 10
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)
        InjiTop = InjiTop + 3.5
        ' InjiWW1 marks the table's top rule. The outer and column verticals are drawn from here
        ' once the bottom is known.
        InjiWW1 = InjiTop
        g.DrawLine(flLine, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        W = "部　　位"
        siz1 = g.MeasureString(W, drawFont, 5000, drawFormat)
        ' Header texts are centred on x offsets 30, 80, 120 and 160. These are the midpoints of
        ' the columns bounded by the verticals at 0, 60, 100, 140 and 180.
        px = PLeft + 30 - (siz1.Width / 2.0F)
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        W = "断熱材の熱抵抗値"
        siz1 = g.MeasureString(W, drawFont, 5000, drawFormat)
        px = PLeft + 80 - (siz1.Width / 2.0F)
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        W = "断熱材区分"
        siz1 = g.MeasureString(W, drawFont, 5000, drawFormat)
        px = PLeft + 120 - (siz1.Width / 2.0F)
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        W = "断熱材厚さ"
        siz1 = g.MeasureString(W, drawFont, 5000, drawFormat)
        px = PLeft + 160 - (siz1.Width / 2.0F)
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)


        InjiTop = InjiTop + 7

        W = "(m2･K/W)"
        siz1 = g.MeasureString(W, drawFont, 5000, drawFormat)
        px = PLeft + 80 - (siz1.Width / 2.0F)
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        W = "(mm)"
        siz1 = g.MeasureString(W, drawFont, 5000, drawFormat)
        px = PLeft + 160 - (siz1.Width / 2.0F)
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        InjiTop = InjiTop + 3.5
        g.DrawLine(flLine, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "屋根又は天井"
        px = PLeft + 5
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        ' Row 0 of DannetuT holds the thermal resistance text. The second index picks the part: 0
        ' roof or ceiling, 1 wall, 2 and 3 the floor sub-rows, 4 and 5 the earth-floor sub-rows.
        W = DannetuT(0, 0)
        siz1 = g.MeasureString(W, drawFont, 5000, drawFormat)
        px = PLeft + 80 - (siz1.Width / 2.0F)
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        ' Category codes 1 to 6 map to the labels Ａ－１, Ａ－２, Ｂ, Ｃ, Ｄ and Ｅ. With any other value no
        ' branch runs, and W still holds the resistance text just drawn, so that text appears
        ' again in this column. Unlike the later rows, this row has no "-" override.
        If Yane = 1 Then
            W = "Ａ－１"
        End If
        If Yane = 2 Then
            W = "Ａ－２"
        End If
        If Yane = 3 Then
            W = "Ｂ"
        End If
        If Yane = 4 Then
            W = "Ｃ"
        End If
        If Yane = 5 Then
            W = "Ｄ"
        End If
        If Yane = 6 Then
            W = "Ｅ"
        End If

        siz1 = g.MeasureString(W, drawFont, 5000, drawFormat)
        px = PLeft + 120 - (siz1.Width / 2.0F)
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        ' The same category code selects the DannetuT row for the thickness; for example, Yane = 3
        ' reads DannetuT(3, 0). The code therefore has to be a valid first index of the array.
        W = DannetuT(Yane, 0)
        siz1 = g.MeasureString(W, drawFont, 5000, drawFormat)
        ' The thickness is right-aligned to end at PLeft + 163, 3 mm right of the column centre,
        ' so values of different widths line up on their last character.
        px = PLeft + 163 - (siz1.Width)
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        InjiTop = InjiTop + 3.5
        g.DrawLine(flLine, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "壁"
        px = PLeft + 5
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        W = DannetuT(0, 1)
        siz1 = g.MeasureString(W, drawFont, 5000, drawFormat)
        px = PLeft + 80 - (siz1.Width / 2.0F)
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        If Kabe = 1 Then
            W = "Ａ－１"
        End If
        If Kabe = 2 Then
            W = "Ａ－２"
        End If
        If Kabe = 3 Then
            W = "Ｂ"
        End If
        If Kabe = 4 Then
            W = "Ｃ"
        End If
        If Kabe = 5 Then
            W = "Ｄ"
        End If
        If Kabe = 6 Then
            W = "Ｅ"
        End If
        ' When the part's resistance cell is "-", the category is also shown as "-" instead of the
        ' mapped label. The thickness cell is still read using Kabe as the row.
        If DannetuT(0, 1) = "-" Then
            W = "-"
        End If

        siz1 = g.MeasureString(W, drawFont, 5000, drawFormat)
        px = PLeft + 120 - (siz1.Width / 2.0F)
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        W = DannetuT(Kabe, 1)
        siz1 = g.MeasureString(W, drawFont, 5000, drawFormat)
        px = PLeft + 163 - (siz1.Width)
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        InjiTop = InjiTop + 3.5
        ' InjiWW2 is the rule under the wall row. The vertical at PLeft + 20 starts here, so it
        ' splits only the floor and earth-floor rows into a part label and a sub-part label.
        InjiWW2 = InjiTop
        g.DrawLine(flLine, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "床"
        px = PLeft + 5
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        W = "外気に接する部分"
        ' Sub-part labels start at PLeft + 23, just right of that vertical.
        px = PLeft + 23
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        W = DannetuT(0, 2)
        siz1 = g.MeasureString(W, drawFont, 5000, drawFormat)
        px = PLeft + 80 - (siz1.Width / 2.0F)
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        If YukaGaiki = 1 Then
            W = "Ａ－１"
        End If
        If YukaGaiki = 2 Then
            W = "Ａ－２"
        End If
        If YukaGaiki = 3 Then
            W = "Ｂ"
        End If
        If YukaGaiki = 4 Then
            W = "Ｃ"
        End If
        If YukaGaiki = 5 Then
            W = "Ｄ"
        End If
        If YukaGaiki = 6 Then
            W = "Ｅ"
        End If
        If DannetuT(0, 2) = "-" Then
            W = "-"
        End If

        siz1 = g.MeasureString(W, drawFont, 5000, drawFormat)
        px = PLeft + 120 - (siz1.Width / 2.0F)
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        W = DannetuT(YukaGaiki, 2)
        siz1 = g.MeasureString(W, drawFont, 5000, drawFormat)
        px = PLeft + 163 - (siz1.Width)
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        InjiTop = InjiTop + 3.5
        ' This inner rule starts at PLeft + 20, leaving the left cell undivided so that 床 spans
        ' both floor sub-rows.
        g.DrawLine(flLine, PLeft + 20, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "その他の部分"
        px = PLeft + 23
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        W = DannetuT(0, 3)
        siz1 = g.MeasureString(W, drawFont, 5000, drawFormat)
        px = PLeft + 80 - (siz1.Width / 2.0F)
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        If YukaSonota = 1 Then
            W = "Ａ－１"
        End If
        If YukaSonota = 2 Then
            W = "Ａ－２"
        End If
        If YukaSonota = 3 Then
            W = "Ｂ"
        End If
        If YukaSonota = 4 Then
            W = "Ｃ"
        End If
        If YukaSonota = 5 Then
            W = "Ｄ"
        End If
        If YukaSonota = 6 Then
            W = "Ｅ"
        End If
        If DannetuT(0, 3) = "-" Then
            W = "-"
        End If

        siz1 = g.MeasureString(W, drawFont, 5000, drawFormat)
        px = PLeft + 120 - (siz1.Width / 2.0F)
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        ' Each remaining row pairs its own category field with the matching DannetuT column:
        ' YukaSonota with 3, DomaGaiki with 4 and DomaSonota with 5.
        W = DannetuT(YukaSonota, 3)
        siz1 = g.MeasureString(W, drawFont, 5000, drawFormat)
        px = PLeft + 163 - (siz1.Width)
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        InjiTop = InjiTop + 3.5
        g.DrawLine(flLine, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "土間床等"
        px = PLeft + 5
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        W = "外気に接する部分"
        px = PLeft + 23
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        W = DannetuT(0, 4)
        siz1 = g.MeasureString(W, drawFont, 5000, drawFormat)
        px = PLeft + 80 - (siz1.Width / 2.0F)
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        If DomaGaiki = 1 Then
            W = "Ａ－１"
        End If
        If DomaGaiki = 2 Then
            W = "Ａ－２"
        End If
        If DomaGaiki = 3 Then
            W = "Ｂ"
        End If
        If DomaGaiki = 4 Then
            W = "Ｃ"
        End If
        If DomaGaiki = 5 Then
            W = "Ｄ"
        End If
        If DomaGaiki = 6 Then
            W = "Ｅ"
        End If
        If DannetuT(0, 4) = "-" Then
            W = "-"
        End If

        siz1 = g.MeasureString(W, drawFont, 5000, drawFormat)
        px = PLeft + 120 - (siz1.Width / 2.0F)
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        W = DannetuT(DomaGaiki, 4)
        siz1 = g.MeasureString(W, drawFont, 5000, drawFormat)
        px = PLeft + 163 - (siz1.Width)
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        InjiTop = InjiTop + 3.5
        ' The two earth-floor sub-rows also share one left cell. Its label is split across them,
        ' with 土間床等 above this rule and の外周部 below it.
        g.DrawLine(flLine, PLeft + 20, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "の外周部"
        px = PLeft + 5
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        W = "その他の部分"
        px = PLeft + 23
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        W = DannetuT(0, 5)
        siz1 = g.MeasureString(W, drawFont, 5000, drawFormat)
        px = PLeft + 80 - (siz1.Width / 2.0F)
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        If DomaSonota = 1 Then
            W = "Ａ－１"
        End If
        If DomaSonota = 2 Then
            W = "Ａ－２"
        End If
        If DomaSonota = 3 Then
            W = "Ｂ"
        End If
        If DomaSonota = 4 Then
            W = "Ｃ"
        End If
        If DomaSonota = 5 Then
            W = "Ｄ"
        End If
        If DomaSonota = 6 Then
            W = "Ｅ"
        End If
        If DannetuT(0, 5) = "-" Then
            W = "-"
        End If

        siz1 = g.MeasureString(W, drawFont, 5000, drawFormat)
        px = PLeft + 120 - (siz1.Width / 2.0F)
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        W = DannetuT(DomaSonota, 5)
        siz1 = g.MeasureString(W, drawFont, 5000, drawFormat)
        px = PLeft + 163 - (siz1.Width)
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        InjiTop = InjiTop + 3.5
        ' The table is closed here with the bottom rule, then the outer and column verticals from
        ' InjiWW1 down to this point. They are drawn last because the table height is only known
        ' after all rows are placed.
        g.DrawLine(flLine, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(flLine, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(flLine, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        g.DrawLine(flLine, PLeft + 20, InjiWW2, PLeft + 20, InjiTop)

        g.DrawLine(flLine, PLeft + 60, InjiWW1, PLeft + 60, InjiTop)
        g.DrawLine(flLine, PLeft + 100, InjiWW1, PLeft + 100, InjiTop)
        g.DrawLine(flLine, PLeft + 140, InjiWW1, PLeft + 140, InjiTop)

        ' A 5 mm gap comes before the next heading. The heading is centred using siz1 from the
        ' last measured cell, which has the same height because the font is the same.
        InjiTop = InjiTop + 5

        W = "ロ－３．断熱材の施工の基準"
        px = PLeft + 10
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        InjiTop = InjiTop + 3.5
        ' InjiWW1 is reused as the top of the second box, replacing the table's top position.
        InjiWW1 = InjiTop
        g.DrawLine(flLine, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        ' Section ロ－３ is fixed text with no data. DrawString at a point does not wrap, so long
        ' sentences are pre-split into lines and continuation lines are indented with full-width
        ' spaces. Changing the font size or the 180 mm width would mean re-splitting these
        ' strings.
        W = "断熱材の施工に当たっては、次の基準に従い、又はこれらの基準によるものと同等以上の性能を確保すること"
        px = PLeft + 2
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        ' Text lines advance 4 mm each, instead of the 7 mm used for table rows.
        InjiTop = InjiTop + 4

        W = "　①躯体の断熱性能の確保"
        px = PLeft + 2
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        InjiTop = InjiTop + 4

        W = "　　躯体の断熱性能を確保するため、次の事項に従って下さい。"
        px = PLeft + 2
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        InjiTop = InjiTop + 4

        W = "　　　ａ．断熱材は、必要な部位に隙間なく施工すること。"
        px = PLeft + 2
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        InjiTop = InjiTop + 4

        W = "　　　ｂ．屋根又は天井と壁及び壁と床との取合部においては、外気が室内に流入しないよう有効な措置を講じること。"
        px = PLeft + 2
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        InjiTop = InjiTop + 4

        W = "　　　ｃ．間仕切壁と天井又は床との取合部において、間仕切壁の内部空間が天井裏又は床裏に対し開放されている場合"
        px = PLeft + 2
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        InjiTop = InjiTop + 4

        W = "　　　　　にあっては、当該取合部に通気止めを設けること。"
        px = PLeft + 2
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        InjiTop = InjiTop + 4

        W = "　②躯体の断熱性能及び耐久性能を損なうおそれのある結露の防止"
        px = PLeft + 2
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        InjiTop = InjiTop + 4

        W = "　　躯体の断熱性能及び耐久性能を損なうおそれのある結露の発生を防止するため、次の事項に従って下さい。"
        px = PLeft + 2
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        InjiTop = InjiTop + 4

        W = "　　　ａ．グラスウール、ロックウール、セルローズファイバー等の繊維系断熱材その他これらに類する透湿抵抗の小さ"
        px = PLeft + 2
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        InjiTop = InjiTop + 4

        W = "　　　　　い断熱材（以下「繊維系断熱材等」という。）を使用する場合にあっては、防湿層（断熱層の室内側に設けら"
        px = PLeft + 2
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        InjiTop = InjiTop + 4

        W = "　　　　　れ、防湿性が高い材料で構成される層であって、断熱層への漏気や水蒸気の侵入を防止するものをいう。）を"
        px = PLeft + 2
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        InjiTop = InjiTop + 4

        W = "　　　　　設けること。"
        px = PLeft + 2
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        InjiTop = InjiTop + 4

        W = "　　　ｂ．天井を断熱構造とする場合にあっては、小屋裏における換気孔の設置その他の換気上有効な措置を講じること。"
        px = PLeft + 2
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        InjiTop = InjiTop + 4

        W = "　　　　　（ただし、劣化の軽減の「ト．小屋裏換気の基準」に適合している場合は、この基準に適合していると見なし"
        px = PLeft + 2
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        InjiTop = InjiTop + 4

        W = "　　　　　ます。）"
        px = PLeft + 2
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        InjiTop = InjiTop + 4

        W = "　　　ｃ．床を断熱構造とする場合にあっては、床下に換気上有効な措置を講じること。"
        px = PLeft + 2
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        InjiTop = InjiTop + 4

        W = "　　　　　（ただし、劣化の軽減の「ヘ、床下の防湿・換気基準」に適合している場合は、この基準に適合していると見"
        px = PLeft + 2
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        InjiTop = InjiTop + 4

        W = "　　　　　なします。）"
        px = PLeft + 2
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        InjiTop = InjiTop + 4

        W = "　　　ｄ．床下の地盤面には、防湿上有効な措置を講じること。"
        px = PLeft + 2
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        InjiTop = InjiTop + 4

        W = "　　　　　（ただし、劣化の軽減の「ヘ、床下の防湿・換気基準」に適合している場合は、この基準に適合していると見"
        px = PLeft + 2
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        InjiTop = InjiTop + 4

        W = "　　　　　なします。）"
        px = PLeft + 2
        py = InjiTop - (siz1.Height / 2.0F)
        g.DrawString(W, drawFont, Brushes.Black, px, py)

        ' This block is framed only by its top rule, its bottom rule and the two sides; it has no
        ' inner columns.
        InjiTop = InjiTop + 3.5
        g.DrawLine(flLine, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(flLine, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(flLine, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' Only the pen, font and StringFormat created here are disposed. Brushes.Black and
        ' Brushes.Silver are shared system brushes and must not be disposed.
        drawFont.Dispose()
        flLine.Dispose()
        drawFormat.Dispose()

    End Sub
End Class
