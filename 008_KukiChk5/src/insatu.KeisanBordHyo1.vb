' Draws one printed page of a ventilation check onto the Graphics it is given. The page has a
' header, a summary table whose rows depend on the selected options, a boxed text of the
' applicable standards, and a three-row table for kitchen, bath and toilet ventilation. Layout
' runs off a vertical cursor, InjiTop, which every row advances in millimetre steps. InjiWW1
' remembers where each box starts, so its side borders can be drawn once its height is known.
' Option values kept outside the method choose which rows and paragraphs appear through GoTo
' jumps, the last table reads checkbox states from the KukiMain form, and each call advances
' PrintMaisu, the page counter.
Partial Public Class insatu
    Inherits Form

    ''' <summary>
    ''' Draws the whole page onto g in one pass. It writes the layout variables declared outside
    ''' this method (PLeft, PTop, InjiTop, InjiWW1, W), so their values persist after the call.
    ''' Every label the GoTo statements target lies before the dispose calls at the end, so no path
    ''' skips releasing the font, format and pen created here.
    ''' </summary>
    Private Sub KeisanBordHyo1(ByVal g As Graphics)
        ' Black pen for every ruled line. Its width is set to 0.1 below, which is 0.1 mm once
        ' PageUnit is millimetres, giving hairline table rules.
        Dim p1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim PF As Font
        Dim PFsize As Single
        Dim fmt As New StringFormat
        Dim PosX1 As Single
        Dim PoSY1 As Single
        Dim PSize As SizeF

        ' This 20-point font is replaced before any text is drawn. Font sizes here are in points
        ' and are not affected by the millimetre PageUnit set next.
        PFsize = 20
        PF = New Font(InsatuFont, PFsize, FontStyle.Regular)
        ' From here on, coordinates, MeasureString results and the pen width are all millimetres,
        ' so offsets such as 175, 180 and 3.5 are distances on paper.
        g.PageUnit = GraphicsUnit.Millimeter
        p1.Width = 0.1

        ' When the printer offset is 5 or less, the left margin shrinks by the offset: 3 gives 17
        ' mm and 5 gives 15 mm. Any larger offset is clamped to 15, so the two branches agree at
        ' exactly 5 and the margin does not jump there.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If

        ' Same clamping for the top margin: an offset of 2 gives 13 mm, and 5 or more gives 10 mm.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If


        ' The date line is placed 10 mm above PTop, in the band above the tables.
        W = DATEprint


        ' The old font is disposed before each new one is created, so only one GDI font is held at
        ' a time. The header lines use 8 points.
        PFsize = 8
        PF.Dispose()
        PF = New Font(InsatuFont, PFsize, FontStyle.Regular)
        PosX1 = PLeft
        PoSY1 = PTop - 10
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        ' The first Komoku entry goes 3 mm below the date line, at the same left edge.
        W = Komoku(0)

        PosX1 = PLeft
        PoSY1 = PTop - 7
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        PFsize = 10.5
        PF.Dispose()
        PF = New Font(InsatuFont, PFsize, FontStyle.Regular)
        ' The counter is printed before it is incremented. The first page therefore shows
        ' PrintMaisu's starting value, and each later call shows one more.
        W = "- " & PrintMaisu
        PrintMaisu = PrintMaisu + 1
        ' The page number is right-aligned so its right edge sits at PLeft + 175. For example,
        ' with PLeft 15 and text 7 mm wide, it starts at x = 183. The 1000 mm layout width is far
        ' wider than the text, so it never wraps.
        PSize = g.MeasureString(W, PF, 1000, fmt)
        PosX1 = PLeft + 175 - PSize.Width

        PoSY1 = PTop - 10
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        ' When YukoKigenChk2 is False, a large silver stamp is repeated down the page. It is drawn
        ' before the tables, so all later text prints on top of it.
        If YukoKigenChk2 = False Then
            PFsize = 72
            PF.Dispose()
            PF = New Font("ＭＳ ゴシック", PFsize, FontStyle.Bold)
            W = "体験版"
            ' The stamp is measured once, because the same text and font are reused for all five
            ' copies.
            PSize = g.MeasureString(W, PF, 5000, fmt)
            ' The horizontal centre is a fixed 105 mm from the page origin and does not use PLeft.
            ' Each copy is also centred vertically on its target line by subtracting half the
            ' measured height.
            PosX1 = 105 - (PSize.Width / 2)
            PoSY1 = PTop + 40 - PSize.Height / 2

            g.DrawString(W, PF, Brushes.Silver, PosX1, PoSY1)

            ' The five copies are centred 50 mm apart, at PTop + 40, 90, 140, 190 and 240.
            PosX1 = 105 - (PSize.Width / 2)
            PoSY1 = PTop + 90 - PSize.Height / 2

            g.DrawString(W, PF, Brushes.Silver, PosX1, PoSY1)

            PosX1 = 105 - (PSize.Width / 2)
            PoSY1 = PTop + 140 - PSize.Height / 2

            g.DrawString(W, PF, Brushes.Silver, PosX1, PoSY1)


            PosX1 = 105 - (PSize.Width / 2)
            PoSY1 = PTop + 190 - PSize.Height / 2

            g.DrawString(W, PF, Brushes.Silver, PosX1, PoSY1)

            PosX1 = 105 - (PSize.Width / 2)
            PoSY1 = PTop + 240 - PSize.Height / 2

            g.DrawString(W, PF, Brushes.Silver, PosX1, PoSY1)

        End If


        ' The title uses 12 points, one step larger than the 9-point body text that follows.
        PFsize = 12
        PF.Dispose()
        PF = New Font(InsatuFont, PFsize, FontStyle.Regular)

        W = "空　気　環　境"
        PSize = g.MeasureString(W, PF, 5000, fmt)
        ' The title is centred across the 180 mm table width. For example, text 40 mm wide starts
        ' at PLeft + 70.
        PosX1 = PLeft + ((180 - PSize.Width) / 2)
        PoSY1 = PTop + 5

        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        ' InjiTop is the running cursor for everything below. It starts 15 mm under PTop, and each
        ' row or text line moves it down.
        InjiTop = PTop + 15

        PFsize = 9
        PF.Dispose()
        PF = New Font(InsatuFont, PFsize, FontStyle.Regular)
        ' "*" is measured only to get the height of one 9-point line. Every line below is drawn at
        ' InjiTop minus half that height, so its text is vertically centred on the cursor. This
        ' PSize stays in use until the local-ventilation table re-measures, and that table uses
        ' the same font, so the height is unchanged.
        W = "*"
        PSize = g.MeasureString(W, PF, 5000, fmt)


        W = "全般換気（住宅全体の換気）"
        PosX1 = PLeft + 10
        PoSY1 = InjiTop - (PSize.Height / 2)

        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


        ' Every table row follows the same pattern: add 3.5 mm, draw the rule, add 3.5 mm, then
        ' centre the text there. Each row is therefore 7 mm tall with its text midway.
        InjiTop = InjiTop + 3.5

        ' Top edge of the summary table. The vertical borders drawn at KimituJutakuLabel run from
        ' here down to wherever the cursor ends up.
        InjiWW1 = InjiTop

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "気密の程度"
        ' Labels start at PLeft + 10 and values at PLeft + 70. The column divider drawn later at
        ' PLeft + 60 falls between them.
        PosX1 = PLeft + 10
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        ' KimituJutaku picks the airtightness wording: 0 for the non-airtight text, 1 for the
        ' airtight text.
        If KimituJutaku = 0 Then
            W = "気密住宅以外の住宅"
        End If
        If KimituJutaku = 1 Then
            W = "気密住宅"
        End If

        PosX1 = PLeft + 70
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


        InjiTop = InjiTop + 3.5

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        W = "換気方法"
        PosX1 = PLeft + 10
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        ' The method text has two branches. A non-airtight house uses KimituJutakuGaiKanki: 0 is
        ' natural ventilation, anything else is "other". An airtight house uses KimituJutakuKanki:
        ' 0 is natural, 1 is mechanical, anything else is "other".
        If KimituJutaku = 0 Then
            If KimituJutakuGaiKanki = 0 Then
                W = "一定の換気量を確保するための常時の自然換気"
            Else
                W = "その他"
            End If
        ElseIf KimituJutaku = 1 Then
            If KimituJutakuKanki = 0 Then
                W = "一定の換気量を確保するための常時の自然換気"
            ElseIf KimituJutakuKanki = 1 Then
                W = "一定の換気量を確保するための常時の機械換気"
            Else
                W = "その他"
            End If
        End If

        PosX1 = PLeft + 70
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


        ' This is the first dispatch. A non-airtight house, or an airtight house with method 2,
        ' closes the table straight after the method row. An airtight house with method 1 jumps to
        ' the mechanical rows. Method 0 falls through to the natural-ventilation rows below. VB's
        ' And evaluates both sides, which is harmless here because both are plain comparisons.
        If KimituJutaku = 0 Then
            GoTo KimituJutakuLabel

        ElseIf KimituJutaku = 1 And KimituJutakuKanki = 2 Then
            GoTo KimituJutakuLabel
        ElseIf KimituJutaku = 1 And KimituJutakuKanki = 1 Then
            GoTo KikaiKankiHosikiLabel
        End If

        ' Natural-ventilation rows for an airtight house: floor area, region, gap area, unit
        ' opening area and total opening area, five rows of 7 mm each.
        InjiTop = InjiTop + 3.5

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        W = "床　面　積"
        PosX1 = PLeft + 10
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        ' The value is joined with & and printed in VB's default string form, for example 120.5
        ' becomes "120.5 (㎡)". No rounding is applied here.
        W = YukaMenseki & " (㎡)"
        PosX1 = PLeft + 70
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


        InjiTop = InjiTop + 3.5

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "地域区分"
        PosX1 = PLeft + 10
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        ' KimituJutakuKankiTiiki chooses between the two region groupings. The same flag later
        ' decides whether standards item ③ is printed.
        If KimituJutakuKankiTiiki = 0 Then
            W = "Ⅰ・Ⅱ 地域"
        End If
        If KimituJutakuKankiTiiki = 1 Then
            W = "Ⅲ・Ⅳ・Ⅴ・Ⅵ 地域"
        End If

        PosX1 = PLeft + 70
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


        InjiTop = InjiTop + 3.5

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "有効相当隙間面積"
        PosX1 = PLeft + 10
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        ' This natural branch shows KimituJutakuKankiSukima1. The mechanical exhaust-fan branch
        ' uses the separate KimituJutakuKankiSukima2 flag instead.
        If KimituJutakuKankiSukima1 = 0 Then
            W = "２を超え ５以下  (cm2/㎡)"
        End If
        If KimituJutakuKankiSukima1 = 1 Then
            W = "２以下  (cm2/㎡)"
        End If
        PosX1 = PLeft + 70
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


        InjiTop = InjiTop + 3.5

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        W = "単位有効開口面積"
        PosX1 = PLeft + 10
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        ' TaniYukoKaiko is printed as given; nothing in this method calculates it.
        W = TaniYukoKaiko & " (cm2/㎡)"
        PosX1 = PLeft + 70
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 3.5

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        W = "自然給排気口の有効開口面積"
        PosX1 = PLeft + 10
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


        W = YukoKaiko & " (cm2)"
        PosX1 = PLeft + 70
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        ' After the natural rows, jump over both mechanical row sets to close the table.
        GoTo KimituJutakuLabel
' Start of the mechanical rows, reached only from the dispatch for an airtight house with method
' 1. The first row names the mechanical scheme chosen by KikaiKankiHosiki.
KikaiKankiHosikiLabel:
        InjiTop = InjiTop + 3.5

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "機械換気方式"

        PosX1 = PLeft + 10
        PoSY1 = InjiTop - (PSize.Height / 2)

        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


        If KikaiKankiHosiki = 0 Then
            W = "給気機を設置し自然排気する方式"
        End If
        If KikaiKankiHosiki = 1 Then
            W = "自然給気を行い排気機を設置する方式"
        End If
        If KikaiKankiHosiki = 2 Then
            W = "ダクトを用いた全体機械換気方式"
        End If

        PosX1 = PLeft + 70
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        ' KikaiKankiHosiki 1 jumps to the volume-based rows, and 2 adds no further rows. Value 0
        ' falls through to the supply-fan rows below.
        If KikaiKankiHosiki = 1 Then GoTo kikaikankikaihoshiki
        If KikaiKankiHosiki = 2 Then GoTo KimituJutakuLabel

        InjiTop = InjiTop + 3.5

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        W = "床　面　積"
        PosX1 = PLeft + 10
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        W = YukaMenseki & " (㎡)"
        PosX1 = PLeft + 70
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


        InjiTop = InjiTop + 3.5

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        W = "単位有効開口面積"
        PosX1 = PLeft + 10
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        ' The unit opening area is fixed at 3 rather than taken from input. This matches the
        ' minimum of 3 cm2/㎡ that the standards box prints for the same scheme.
        W = "3 (cm2/㎡)"
        PosX1 = PLeft + 70
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 3.5

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        W = "排気口の有効開口面積"
        PosX1 = PLeft + 10
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


        W = YukoKaiko & " (cm2)"
        PosX1 = PLeft + 70
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)
        ' Skip the exhaust-fan rows that follow.
        GoTo KimituJutakuLabel

' Exhaust-fan rows: floor area, ceiling height, house volume, gap band, required air changes,
' effective ventilation ratio and fan volume. Each is a 7 mm row.
kikaikankikaihoshiki:
        InjiTop = InjiTop + 3.5

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "床　面　積"
        PosX1 = PLeft + 10
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        W = YukaMenseki & " (㎡)"
        PosX1 = PLeft + 70
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 3.5

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        W = "天　井　高"
        PosX1 = PLeft + 10
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        W = TenjoTakasa & " (m)"
        PosX1 = PLeft + 70
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 3.5

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        W = "住宅の気積"
        PosX1 = PLeft + 10
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


        ' The volume is floor area times ceiling height, with Fix dropping the fraction. For
        ' example, 120.5 × 2.4 = 289.2 prints as 289 (m3).
        W = Fix(YukaMenseki * TenjoTakasa) & " (m3)"
        PosX1 = PLeft + 70
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)
        InjiTop = InjiTop + 3.5

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        W = "有効相当隙間面積"
        PosX1 = PLeft + 10
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        If KimituJutakuKankiSukima2 = 0 Then
            W = "２を超え ５以下  (cm2/㎡)"
        End If
        If KimituJutakuKankiSukima2 = 1 Then
            W = "２以下  (cm2/㎡)"
        End If
        PosX1 = PLeft + 70
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 3.5

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        W = "必要換気回数"
        PosX1 = PLeft + 10
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


        ' The required air-change rate follows the same KimituJutakuKankiSukima2 flag as the gap
        ' row above: 0 gives 0.3 per hour and 1 gives 0.4. The two rows therefore always agree.
        If KimituJutakuKankiSukima2 = 0 Then
            W = "0.3 回以上 / 時"
        End If
        If KimituJutakuKankiSukima2 = 1 Then
            W = "0.4 回以上 / 時"
        End If
        PosX1 = PLeft + 70
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


        InjiTop = InjiTop + 3.5

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        W = "有効換気量率"
        PosX1 = PLeft + 10
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


        ' The ratio is fixed at 1.0. This matches the standards text printed later, which says to
        ' use 1.0 for anything other than heat-exchange units.
        W = "1.0"
        PosX1 = PLeft + 70
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 3.5

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        W = "機械換気設備の換気量"
        PosX1 = PLeft + 10
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        ' HituyoKankiRyo is printed as given. The formula n = a×Q/A appears only as text in the
        ' standards box and is not evaluated here.
        W = HituyoKankiRyo & " (m3/時)"
        PosX1 = PLeft + 70
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


' Every path through the summary table arrives here. The bottom rule is drawn, then the left
' border, the right border and the column divider at PLeft + 60, each spanning from InjiWW1 to the
' cursor.
KimituJutakuLabel:

        InjiTop = InjiTop + 3.5

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        g.DrawLine(p1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(p1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        g.DrawLine(p1, PLeft + 60, InjiWW1, PLeft + 60, InjiTop)


        ' This is the second dispatch. The two "other" method choices skip both standards boxes
        ' and go to the local table. Mechanical ventilation jumps to the mechanical box.
        ' Everything else falls into the natural-ventilation box.
        If KimituJutaku = 0 And KimituJutakuGaiKanki = 1 Then
            GoTo kyosyoLabel
        ElseIf KimituJutaku = 1 And KimituJutakuKanki = 2 Then
            GoTo kyosyoLabel
        ElseIf KimituJutaku = 1 And KimituJutakuKanki = 1 Then
            GoTo kikaikanki
        End If
        ' The box heading sits 5 mm below the table. A new InjiWW1 is recorded just after it, so
        ' this box gets its own side borders.
        InjiTop = InjiTop + 5
        W = "自然換気の基準"
        PosX1 = PLeft + 10
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 3.5

        InjiWW1 = InjiTop


        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5

        ' Paragraph lines start at PLeft + 2 and are spaced 4 mm apart, with 5 mm before a
        ' numbered heading. Drawing at a point does not wrap text, so each long sentence is split
        ' by hand across several DrawString calls.
        W = "一定の換気量を確保するための常時の自然換気の概要"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 4

        W = "　・空気の温度差を利用して換気を行うことをいい、住宅の気密性の程度に応じて必要な大きさの換気口を設けます。"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 4

        W = "　・平屋建ては住宅内の上下の温度差が小さく、一定量の自然換気が期待できないため、Ⅰ・Ⅱ地域の排気塔方式による"

        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 4

        W = "　　場合以外は常時の自然換気は認められません。"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 5
        W = "１．気密住宅以外の住宅の自然換気の基準"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


        InjiTop = InjiTop + 4

        W = "　・各居室の出入口に、次のいずれかの通気の措置を行うこと。"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 4

        W = "　　ａ．各居室の出入口に１cm程度のアンダーカットを設ける。"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 4

        W = "　　ｂ．各居室の出入口をふすま、障子とする。"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 4

        W = "　　ｃ．各居室の出入口の開き戸又は間仕切に、有効開口面積１００cm2～１５０cm2程度の開口を設ける。"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


        InjiTop = InjiTop + 5
        W = "２．気密住宅の自然換気の基準"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


        InjiTop = InjiTop + 4

        W = "　・原則として、２階建て以上の住宅を対象とする。（平屋建ての場合は③を参照）"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 4

        W = "　・気密住宅は、地区区分に応じた、自然給排気口の有効開口面積を確保すること。"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


        InjiTop = InjiTop + 4

        W = "　・また、自然給排気口の基準は、次の①～③によること。"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


        InjiTop = InjiTop + 5

        W = "　　①自然給排気口の有効開口面積"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 4

        W = "　　　・自然給排気口の有効開口面積とは、気密住宅とする場合に必要な自然給排気口の有効開口面積の合計を住宅の床"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 4

        W = "　　　　面積で、割ったものです。"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 4

        W = "　　　・自然給排気口は、有効開口面積の表示のあるものを選びます。表示のない場合、室内側の実開口部面積の1/4を"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 4

        W = "　　　　有効と見なします。"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 4

        W = "　　②自然給排気口の配置の基準"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 4

        W = "　　　・自然給排気口は、各階の有効開口面積の合計がおおむね均等となるように、主要な居室に必ず配置して下さい。"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 4

        W = "　　　・自然給排気口は、床面からの高さが 1.6m以上の位置に設けて下さい。ただし、給気される外気があらかじめ加"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 4

        W = "　　　　熱されるよう配慮された場合は、この限りではありません。"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        ' Item ③ is printed only when KimituJutakuKankiTiiki is 0. It adds eight 4 mm steps,
        ' making the box 32 mm taller than for the other region value.
        If KimituJutakuKankiTiiki = 0 Then

            InjiTop = InjiTop + 4

            W = "　　③Ⅰ・Ⅱ地域において排気塔を用いる場合の基準（平屋で、自然換気が可能な基準）"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


            InjiTop = InjiTop + 4

            W = "　　　・Ⅰ・Ⅱ地域の相当隙間面積が２cm2/㎡以下の気密住宅において、２階建て以上の住宅で排気塔を用いて自然"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

            InjiTop = InjiTop + 4

            W = "　　　　換気を行う場合は、自然給排気口の有効開口面積を２cm2/㎡以上とすることができます。ただし、排気塔の"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

            InjiTop = InjiTop + 4

            W = "　　　　頂部が最上階の床面から 4.5m以上の高さにあり、全ての有効開口面積に占める排気塔の有効開口面積の割合"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

            InjiTop = InjiTop + 4

            W = "　　　　が 1/3以上であるものに限ります。"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

            InjiTop = InjiTop + 4

            W = "　　　・平屋で自然換気を行う場合は、Ⅰ・Ⅱ地域の相当隙間面積が２cm2/㎡以下の気密住宅で、かつ１階の床面か"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

            InjiTop = InjiTop + 4

            W = "　　　　ら 4.5m以上の高さに排気塔の頂部を設置し、全ての有効開口面積を４cm2/㎡以上、かつ全ての有効開口面"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

            InjiTop = InjiTop + 4

            W = "　　　　積に占める排気塔の有効開口面積の割合が 1/3以上としたものに限ります。"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        End If
        ' Close the natural box with a bottom rule and left and right borders. This box has no
        ' inner divider.
        InjiTop = InjiTop + 3.5
        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(p1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(p1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' The two natural-ventilation selections leave here for the local table. Only a selection
        ' matching neither test continues into the mechanical box below.
        If KimituJutaku = 0 And KimituJutakuGaiKanki = 0 Then
            GoTo kyosyoLabel

        ElseIf KimituJutaku = 1 And KimituJutakuKanki = 0 Then
            GoTo kyosyoLabel

        End If

' Mechanical standards box, reached by the jump at the second dispatch. Its top is recorded in
' InjiWW1 just after the heading, as for the natural box.
kikaikanki:

        InjiTop = InjiTop + 5
        W = "機械換気の基準"
        PosX1 = PLeft + 10
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 3.5

        InjiWW1 = InjiTop
        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "・一定の換気量を確保するための常時の機械換気の概要"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 4

        W = "　・機械設備によりファンを回して強制的に換気を行うことをいい、常時作動して必要な換気量を確保するものを対象と"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 4

        W = "　　しています。"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 5

        ' These two lines start at the box edge with "・" and no leading spaces, so they sit
        ' further left than the indented sub-items that follow.
        W = "・必要換気回数（間けつ的に運転される局所換気によるものを除く。）が確保できる機械換気設備を設置すること。"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 4

        W = "・機械換気設備の基準等については次の①・②によること。"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 5

        W = "　　①機械換気設備の基準"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 4

        W = "　　　・機械換気設備は、当該機械換気設備及びこれと併設されるその他の換気設備は、次のａ～ｄの基準を満たして下"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 4

        W = "　　　　さい。"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 4

        W = "　　　　　ａ．当該機械換気設備が、連続的な運転が確保できるものであること。"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 4

        W = "　　　　　ｂ．当該機械換気設備に係る給気又は排気のための端末換気口が、各居室に設置されていること。当該端末換"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 4

        W = "　　　　　　　気口が設置されない場合は、居室との間に通気のための措置（居室の出入口へのアンダーカットのあるド"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 4

        W = "　　　　　　　アの設置又はこれと同等の措置が講じられた廊下等に設置されていること。"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 4

        W = "　　　　　ｃ．自然給気を行い排気機を設置する方法による場合にあっては、台所、トイレ、浴室等の局所換気用の開口"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 4

        W = "　　　　　　　部は、使用時にシャッターが降りる構造とすること。ただし、各居室に排気のための端末換気口が設置さ"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


        InjiTop = InjiTop + 4

        W = "　　　　　　　れている場合又は当該局所換気が全般換気をかねる場合にあっては、この限りでない。"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 4

        W = "　　　　　ｄ．各居室の出入口のドアにアンダーカット又はこれと同等の措置が講じられていること。ただし、各居室に"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 4

        W = "　　　　　　　排気のための端末換気口が設置されている場合にあっては、この限りでない。"
        PosX1 = PLeft + 2
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        ' The second item depends on KikaiKankiHosiki: 0 prints exhaust-opening rules, 1 prints
        ' the air-change formula, and 2 prints duct guidance. Any other value leaves only item ①
        ' in the box.
        If KikaiKankiHosiki = 0 Then

            InjiTop = InjiTop + 5

            W = "　　②給気機を設置し自然排気を行う場合の排気口の有効開口面積"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

            InjiTop = InjiTop + 4

            W = "　　　・給気機を設置し自然排気を行う場合は、３cm2/㎡以上の排気口の有効開口面積を確保すること。"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

            InjiTop = InjiTop + 4

            W = "　　　・排気口は、各階の有効開口面積の合計がおおむね均等となるように、各居室の床面からの高さが1.6m以上の"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

            InjiTop = InjiTop + 4

            W = "　　　　位置に設置されていること。"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


            InjiTop = InjiTop + 4

            W = "　　　・ただし、Ⅰ地域で有効相当隙間面積が２cm2/㎡を超えるものは、当該方式を用いてはならない。"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        ElseIf KikaiKankiHosiki = 1 Then

            InjiTop = InjiTop + 5

            W = "　　②自然給気を行い排気機を設置する場合の換気回数の計算方法"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

            InjiTop = InjiTop + 4

            W = "　　　・換気回数は次の式により計算して下さい。"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

            InjiTop = InjiTop + 4

            ' The formula is shown for the reader only. As an example, a = 1.0, Q = 120 m3/h and A
            ' = 289 m3 give n ≈ 0.42 per hour, which would meet a 0.4 requirement.
            W = "　　　　　ｎ＝ａ×Ｑ／Ａ"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

            InjiTop = InjiTop + 4

            W = "　　　　　　　ｎ：換気回数（単位　回／時間）"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


            InjiTop = InjiTop + 4

            W = "　　　　　　　ａ：有効換気量率（換気設備の給気量から漏気量を差し引いた割合。熱交換型換気ユニット以外では"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

            InjiTop = InjiTop + 4

            W = "　　　　　　　　　1.0とする。）"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


            InjiTop = InjiTop + 4

            W = "　　　　　　　Ｑ：機械換気設備の換気量（給気量又は排気量）（単位　m3／時）"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


            InjiTop = InjiTop + 4

            W = "　　　　　　　Ａ：住宅の気積（単位　m3）"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


            InjiTop = InjiTop + 4

            W = "　　　・なお、住宅の気積Ａを計算する際に、単純に床面積×平均天井高さとすると、階段室や吹抜け部分の気積が"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

            InjiTop = InjiTop + 4

            W = "　　　　算入されません。そのため、階段室や吹抜けについては上部にも床があるものと見なして気積を計算して下"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

            InjiTop = InjiTop + 4

            W = "　　　　さい。(ただし、仮想の床上に 2.1m以上の天井高さが確保される部分に限ります)"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        ElseIf KikaiKankiHosiki = 2 Then

            InjiTop = InjiTop + 5

            W = "　　②ダクトを用いた全体機械換気"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


            InjiTop = InjiTop + 4

            W = "　　　・ダクトを用いた全体機械換気を行う場合は、端末換気口の圧力損失、ダクトの材質、径、長さ、曲がり、分"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

            InjiTop = InjiTop + 4

            W = "　　　　岐の数等による圧力損失の検討を行って下さい。"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


            InjiTop = InjiTop + 4

            W = "　　　・次に圧力損失を上回る最大機外静圧を有する換気扇を選定して下さい。この場合、専門業者の協力を得るこ"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

            InjiTop = InjiTop + 4

            W = "　　　　とにより、効率良く、確実な全体機械換気が可能となります。"
            PosX1 = PLeft + 2
            PoSY1 = InjiTop - (PSize.Height / 2)
            g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        End If

        ' Close the mechanical box with a bottom rule and left and right borders, again with no
        ' inner divider.
        InjiTop = InjiTop + 3.5

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        g.DrawLine(p1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(p1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

' All paths meet here. The local-ventilation table has three columns split 40/40/100 mm by
' dividers at PLeft + 40 and PLeft + 80. Room names are centred at +20, the yes/no mark is centred
' at +60, and the method text is left-aligned at +90.
kyosyoLabel:

        InjiTop = InjiTop + 5

        W = "局所換気（台所・浴室・便所の換気）"
        PosX1 = PLeft + 10
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        InjiTop = InjiTop + 3.5

        ' InjiWW1 is reset so this table's borders start at its own top rule, not at an earlier
        ' box.
        InjiWW1 = InjiTop
        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        W = "室　名"
        ' Each centred cell is measured separately, because centring needs the width of that
        ' particular string. Only the height is reused to place the text vertically.
        PSize = g.MeasureString(W, PF, 5000, fmt)
        PosX1 = PLeft + 20 - (PSize.Width / 2)
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        W = "換気措置の有無"
        PSize = g.MeasureString(W, PF, 5000, fmt)
        PosX1 = PLeft + 60 - (PSize.Width / 2)
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


        W = "換気措置の方法"
        PSize = g.MeasureString(W, PF, 5000, fmt)
        PosX1 = PLeft + 90
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


        InjiTop = InjiTop + 3.5

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        W = "台　所"
        PSize = g.MeasureString(W, PF, 5000, fmt)
        PosX1 = PLeft + 20 - (PSize.Width / 2)
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        ' The cells read checkboxes on the default KukiMain instance through My.Forms. That
        ' instance must therefore hold the current inputs at print time. The first checkbox of
        ' each room gives the yes/no mark.
        If My.Forms.KukiMain.Check台所換気１.Checked = False Then
            W = "無"
        End If
        If My.Forms.KukiMain.Check台所換気１.Checked = True Then
            W = "有"
        End If

        PSize = g.MeasureString(W, PF, 5000, fmt)
        PosX1 = PLeft + 60 - (PSize.Width / 2)
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


        ' The second and third checkboxes form four combinations, and exactly one If matches each.
        ' If both are unchecked, W is empty and the method cell prints blank.
        If My.Forms.KukiMain.Check台所換気２.Checked And My.Forms.KukiMain.Check台所換気３.Checked Then
            W = "機械換気設備　　　換気のできる窓"
        End If
        If My.Forms.KukiMain.Check台所換気２.Checked And My.Forms.KukiMain.Check台所換気３.Checked = False Then
            W = "機械換気設備"
        End If
        If My.Forms.KukiMain.Check台所換気２.Checked = False And My.Forms.KukiMain.Check台所換気３.Checked Then
            W = "換気のできる窓"
        End If
        If My.Forms.KukiMain.Check台所換気２.Checked = False And My.Forms.KukiMain.Check台所換気３.Checked = False Then
            W = ""
        End If

        PSize = g.MeasureString(W, PF, 5000, fmt)
        PosX1 = PLeft + 90
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


        InjiTop = InjiTop + 3.5

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        W = "浴　室"
        PSize = g.MeasureString(W, PF, 5000, fmt)
        PosX1 = PLeft + 20 - (PSize.Width / 2)
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        ' The bath row follows the same pattern as the kitchen row, using its own three
        ' checkboxes.
        If My.Forms.KukiMain.Check浴室換気１.Checked = False Then
            W = "無"
        End If
        If My.Forms.KukiMain.Check浴室換気１.Checked = True Then
            W = "有"
        End If
        PSize = g.MeasureString(W, PF, 5000, fmt)
        PosX1 = PLeft + 60 - (PSize.Width / 2)
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


        ' Same four-way combination as the kitchen row, using the bath's second and third
        ' checkboxes.
        If My.Forms.KukiMain.Check浴室換気２.Checked And My.Forms.KukiMain.Check浴室換気３.Checked Then
            W = "機械換気設備　　　換気のできる窓"
        End If
        If My.Forms.KukiMain.Check浴室換気２.Checked And My.Forms.KukiMain.Check浴室換気３.Checked = False Then
            W = "機械換気設備"
        End If
        If My.Forms.KukiMain.Check浴室換気２.Checked = False And My.Forms.KukiMain.Check浴室換気３.Checked Then
            W = "換気のできる窓"
        End If
        If My.Forms.KukiMain.Check浴室換気２.Checked = False And My.Forms.KukiMain.Check浴室換気３.Checked = False Then
            W = ""
        End If


        PSize = g.MeasureString(W, PF, 5000, fmt)
        PosX1 = PLeft + 90
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


        InjiTop = InjiTop + 3.5

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        W = "便　所"
        PSize = g.MeasureString(W, PF, 5000, fmt)
        PosX1 = PLeft + 20 - (PSize.Width / 2)
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


        ' The toilet row repeats the pattern with its own checkboxes.
        If My.Forms.KukiMain.Check便所換気１.Checked = False Then
            W = "無"
        End If
        If My.Forms.KukiMain.Check便所換気１.Checked = True Then
            W = "有"
        End If

        PSize = g.MeasureString(W, PF, 5000, fmt)
        PosX1 = PLeft + 60 - (PSize.Width / 2)
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)

        ' Same four-way combination, using the toilet's second and third checkboxes.
        If My.Forms.KukiMain.Check便所換気２.Checked And My.Forms.KukiMain.Check便所換気３.Checked Then
            W = "機械換気設備　　　換気のできる窓"
        End If
        If My.Forms.KukiMain.Check便所換気２.Checked And My.Forms.KukiMain.Check便所換気３.Checked = False Then
            W = "機械換気設備"
        End If
        If My.Forms.KukiMain.Check便所換気２.Checked = False And My.Forms.KukiMain.Check便所換気３.Checked Then
            W = "換気のできる窓"
        End If
        If My.Forms.KukiMain.Check便所換気２.Checked = False And My.Forms.KukiMain.Check便所換気３.Checked = False Then
            W = ""
        End If


        PSize = g.MeasureString(W, PF, 5000, fmt)
        PosX1 = PLeft + 90
        PoSY1 = InjiTop - (PSize.Height / 2)
        g.DrawString(W, PF, Brushes.Black, PosX1, PoSY1)


        ' Close the local table with the bottom rule, the outer borders and the two inner
        ' dividers, all spanning from InjiWW1 to the final cursor.
        InjiTop = InjiTop + 3.5

        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        g.DrawLine(p1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(p1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        g.DrawLine(p1, PLeft + 40, InjiWW1, PLeft + 40, InjiTop)
        g.DrawLine(p1, PLeft + 80, InjiWW1, PLeft + 80, InjiTop)

        ' Release the last font, the string format and the pen created in this method.
        ' Brushes.Black is a shared system brush and is not created here, so it is not disposed.
        PF.Dispose()
        fmt.Dispose()
        p1.Dispose()
    End Sub

End Class
