' Draws a printed section on handrail installation standards onto a supplied Graphics surface,
' laid out in millimetres as a heading, explanatory lines and two ruled tables inside an outer
' frame. It shares form-level state with the rest of the class: pleft is the left edge, InjiTop is
' a vertical cursor that each text line and rule pushes downward, W holds the string being drawn,
' InsatuFont names the font family, and InjiWW1 to InjiWW3 keep the y positions where the frame
' and column rules begin. Callers must set pleft and InjiTop before the call. On return InjiTop
' sits just below the outer frame, so the next section can continue from there. Each text line is
' vertically centred on the current InjiTop rather than hung from it.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no position arguments, so placement comes only from pleft and InjiTop. The PageUnit
    ''' change below is not undone, so g stays in millimetre units after return.
    ''' </summary>
    Private Sub KeisanBordHyoKoreiTokyu51(ByVal g As System.Drawing.Graphics)
        Dim myPen As System.Drawing.Pen
        myPen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myFont As System.Drawing.Font
        Dim myFontSize As Single = 20.0F

        myFont = New System.Drawing.Font(InsatuFont, myFontSize, FontStyle.Regular)
        Dim Size1A As SizeF
        Dim myStringFormat As New StringFormat
        ' From here on, every coordinate, offset and pen width is in millimetres. The 180 mm frame
        ' width and offsets such as +22 or +148 assume this unit.
        g.PageUnit = GraphicsUnit.Millimeter
        Dim w1, w2 As Single
        ' Draw the text and the surrounding rectangle.
        myPen.Width = 0.1
        myFontSize = 9.0
        myFont.Dispose()
        ' This 9-point font is the one actually used for all the text that follows.
        myFont = New System.Drawing.Font(InsatuFont, myFontSize, FontStyle.Regular)
        W = "*"
        ' The height of "*" serves as the reference line height for left-aligned lines, which
        ' reuse Size1A without measuring their own text. The 1000 mm layout width is far wider
        ' than the page, so measurement never wraps.
        Size1A = g.MeasureString(W, myFont, 1000, myStringFormat)
        W = "ニ．手すりの設置の基準"

        w1 = pleft + 10
        ' Subtracting half the text height centres the heading on the current InjiTop instead of
        ' placing its top there.
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        ' Each 4 mm step moves to the next text line. Each 3.5 mm step moves halfway between a
        ' text line and a rule, so a text row bounded by rules is 7 mm tall.
        InjiTop += 4.0

        ' Top of the outer frame. The closing vertical lines at the end of the method run from
        ' this y, so it must be saved before InjiTop moves on.
        InjiWW1 = InjiTop
        ' Full 180 mm width from pleft. The tables inside are inset to pleft+2 and pleft+178,
        ' leaving a 2 mm margin inside the frame.
        g.DrawLine(myPen, pleft, InjiTop, pleft + 180, InjiTop)
        InjiTop += 3.5

        W = "・手すりは、次の基準を満たすこと。"
        w1 = pleft + 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)
        InjiTop += 4.0

        W = "　①手すりの設置基準（転落防止以外）"
        w1 = pleft + 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)
        InjiTop += 4.0

        W = "　　・日常生活空間内の便所、浴室、玄関、脱衣室は、下表の手すりの設置の基準を満たして下さい。"
        w1 = pleft + 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)
        InjiTop += 4.0

        W = "　　・階段は、日常生活空間内外にかかわらず下表の手すりの設置の基準を満たして下さい。"
        w1 = pleft + 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        InjiTop += 3.5
        ' Top edge of the first table, kept so its vertical borders can be drawn once the last
        ' row's bottom is known.
        InjiWW2 = InjiTop
        g.DrawLine(myPen, pleft + 2, InjiTop, pleft + 178, InjiTop)

        ' The header row of the first table. Column rules fall at pleft+2, pleft+42 and pleft+178,
        ' so the centres used below are the midpoints of those cells.
        InjiTop += 3.5
        W = "空間"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        ' Horizontal centring: for example, text measuring 6 mm wide gives w1 = pleft + 22 − 3 =
        ' pleft + 19, centred in the 2–42 mm cell.
        w1 = pleft + 22 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)


        W = "手すりの設置基準"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        ' 110 is the midpoint of the 42–178 mm column, so this header sits centred over the
        ' requirement column.
        w1 = pleft + 110 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        InjiTop += 3.5

        g.DrawLine(myPen, pleft + 2, InjiTop, pleft + 178, InjiTop)
        InjiTop += 3.5

        W = "階段"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 22 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "*"
        ' Size1A is measured again on "*" because the previous measurement was of a cell label.
        ' This restores the reference height before the left-aligned lines below.
        Size1A = g.MeasureString(W, myFont, 1000, myStringFormat)
        W = "両側に手すりを設置"
        ' Requirement text is left-aligned 4 mm right of the column rule at pleft+42, not centred.
        w1 = pleft + 46
        w2 = InjiTop - Size1A.Height / 2

        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)
        ' A 4 mm step puts a second text line inside the same row, so this row is 3.5 + 4 + 3.5 =
        ' 11 mm tall instead of 7 mm.
        InjiTop += 4.0

        W = "（踏面の先端からの高さが７００mmから９００mmの位置）"
        w1 = pleft + 46
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        InjiTop += 3.5

        g.DrawLine(myPen, pleft + 2, InjiTop, pleft + 178, InjiTop)
        InjiTop += 3.5

        W = "便所"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 22 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "*"
        Size1A = g.MeasureString(W, myFont, 1000, myStringFormat)
        W = "立ち座りのための手すりを設置"
        w1 = pleft + 46
        w2 = InjiTop - Size1A.Height / 2

        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)
        InjiTop += 3.5

        ' Separators span only the table width (pleft+2 to pleft+178), unlike the outer-frame
        ' lines that use pleft to pleft+180.
        g.DrawLine(myPen, pleft + 2, InjiTop, pleft + 178, InjiTop)
        InjiTop += 3.5

        W = "浴室"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 22 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "*"
        Size1A = g.MeasureString(W, myFont, 1000, myStringFormat)
        W = "次の行為を行なうための手すりを設置"
        w1 = pleft + 46
        w2 = InjiTop - Size1A.Height / 2

        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)
        InjiTop += 4.0

        W = "　浴室出入り、浴槽出入り、浴槽内で立ち座り、姿勢保持、洗い場の立ち座り"
        w1 = pleft + 46
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        InjiTop += 3.5

        g.DrawLine(myPen, pleft + 2, InjiTop, pleft + 178, InjiTop)
        InjiTop += 3.5

        W = "玄関"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 22 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "*"
        Size1A = g.MeasureString(W, myFont, 1000, myStringFormat)
        W = "上がりがまち部の昇降や靴等の脱着のための手すりを設置"
        w1 = pleft + 46
        w2 = InjiTop - Size1A.Height / 2

        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)
        InjiTop += 3.5

        g.DrawLine(myPen, pleft + 2, InjiTop, pleft + 178, InjiTop)
        InjiTop += 3.5

        W = "脱衣室"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 22 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "*"
        Size1A = g.MeasureString(W, myFont, 1000, myStringFormat)
        W = "衣服の脱着のための手すりを設置"
        w1 = pleft + 46
        w2 = InjiTop - Size1A.Height / 2

        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)
        InjiTop += 3.5

        g.DrawLine(myPen, pleft + 2, InjiTop, pleft + 178, InjiTop)
        ' The first table's vertical rules are drawn only now, from its saved top (InjiWW2) to the
        ' current bottom. This has to happen before InjiWW2 is overwritten for the second table.
        g.DrawLine(myPen, pleft + 2, InjiWW2, pleft + 2, InjiTop)
        g.DrawLine(myPen, pleft + 42, InjiWW2, pleft + 42, InjiTop)
        g.DrawLine(myPen, pleft + 178, InjiWW2, pleft + 178, InjiTop)

        InjiTop += 4.0

        W = "　②手すりの設置基準（転落防止）"
        w1 = pleft + 2
        ' Still uses the "*" height measured for the last row of the first table, so these lines
        ' keep the same vertical centring.
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        InjiTop += 4.0

        W = "　　ａ．転落防止のための手すりの設置箇所・設置高さの基準"
        w1 = pleft + 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        InjiTop += 4.0

        W = "　　　・下表の空間毎に、腰壁や窓台の高さに応じて、必要な高さに達するよう、手摺りを設置して下さい。"
        w1 = pleft + 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        InjiTop += 4.0

        W = "　　　・ただし高さ１m以下の階段部分にはこの基準は適用されません。"
        w1 = pleft + 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)
        InjiTop += 3.5

        ' InjiWW2 is reused as the top of the second table. Its old value is no longer needed
        ' because the first table is already closed.
        InjiWW2 = InjiTop
        g.DrawLine(myPen, pleft + 2, InjiTop, pleft + 178, InjiTop)
        InjiTop += 3.5

        W = "空間"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        ' The second table has columns at pleft+2, 32, 38, 118 and 178. Space labels centre on 17
        ' (midpoint of 2 and 32), grade letters on 35, conditions on 78 and required heights on
        ' 148.
        w1 = pleft + 17 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "腰壁又は窓台の高さ"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        ' Centred on 75, the midpoint of 32 and 118, because the header cell spans both the grade
        ' and condition columns. The rule at pleft+38 starts below this row, at InjiWW3.
        w1 = pleft + 75 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "手すりが達する高さ"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 148 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        InjiTop += 3.5

        ' Bottom of the header row. The short rule separating grade letters from conditions starts
        ' here, so it does not cut through the merged header cell.
        InjiWW3 = InjiTop
        g.DrawLine(myPen, pleft + 2, InjiTop, pleft + 178, InjiTop)
        InjiTop += 3.5

        W = "イ"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 35 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "６５０mm ≦ 腰壁の高さ ＜ １１００mm"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 78 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "床面から１１００mm以上"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 148 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        InjiTop += 3.5
        ' Rules between sub-rows start at pleft+32, not pleft+2. This leaves the space label cell
        ' unbroken across its three grade rows, and the label is drawn on the middle row.
        g.DrawLine(myPen, pleft + 32, InjiTop, pleft + 178, InjiTop)
        InjiTop += 3.5
        W = "バルコニー"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 17 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)


        W = "ロ"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 35 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "３００mm ≦ 腰壁の高さ ＜ 　６５０mm"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 78 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "腰壁から　８００mm以上"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 148 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        InjiTop += 3.5
        g.DrawLine(myPen, pleft + 32, InjiTop, pleft + 178, InjiTop)
        InjiTop += 3.5

        W = "ハ"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 35 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "　　　　 　 腰壁の高さ ＜ 　３００mm"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 78 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "床面から１１００mm以上"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 148 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        InjiTop += 3.5

        ' A full-width rule marks the end of one space's group of grade rows. A shorter rule from
        ' pleft+32 separates rows within a group.
        g.DrawLine(myPen, pleft + 2, InjiTop, pleft + 178, InjiTop)
        InjiTop += 3.5

        W = "イ"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 35 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "６５０mm ≦ 窓台の高さ ＜ 　８００mm"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 78 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "床面から　８００mm以上"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 148 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        InjiTop += 3.5

        g.DrawLine(myPen, pleft + 32, InjiTop, pleft + 178, InjiTop)
        InjiTop += 3.5

        W = "２階の窓"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 17 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)


        W = "ロ"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 35 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "３００mm ≦ 窓台の高さ ＜ 　６５０mm"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 78 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "窓台から　８００mm以上"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 148 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        InjiTop += 3.5
        g.DrawLine(myPen, pleft + 32, InjiTop, pleft + 178, InjiTop)
        InjiTop += 3.5

        W = "ハ"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 35 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "　　　　 　 窓台の高さ ＜ 　３００mm"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 78 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "床面から１１００mm以上"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 148 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        InjiTop += 3.5
        g.DrawLine(myPen, pleft + 2, InjiTop, pleft + 178, InjiTop)
        InjiTop += 3.5

        W = "イ"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 35 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "６５０mm ≦ 窓台の高さ ＜ 　８００mm"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 78 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "床面から１１００mm以上"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 148 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        InjiTop += 3.5
        g.DrawLine(myPen, pleft + 32, InjiTop, pleft + 178, InjiTop)
        InjiTop += 3.5

        W = "３階の窓"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 17 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)


        W = "ロ"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 35 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "３００mm ≦ 窓台の高さ ＜ 　６５０mm"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 78 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "窓台から　８００mm以上"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 148 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        InjiTop += 3.5
        g.DrawLine(myPen, pleft + 32, InjiTop, pleft + 178, InjiTop)
        InjiTop += 3.5

        W = "ハ"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 35 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "　　　　 　 窓台の高さ ＜ 　３００mm"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 78 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "床面から１１００mm以上"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 148 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        InjiTop += 3.5

        g.DrawLine(myPen, pleft + 2, InjiTop, pleft + 178, InjiTop)
        InjiTop += 3.5

        W = "廊下及び階段"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 17 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        ' The space label continues on two more lines, drawn 4 mm and 8 mm below the current row
        ' without moving InjiTop. It relies on this group's taller first row to stay inside the
        ' cell.
        W = "（開放されている"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 17 - Size1A.Width / 2
        w2 = InjiTop + 4.0 - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "　　側に限る）　"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 17 - Size1A.Width / 2
        w2 = InjiTop + 8.0 - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "イ"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 35 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "６５０mm ≦ 窓台の高さ ＜ 　８００mm"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 78 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "床面（踏面先端）から"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 148 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        ' The required-height text for this row wraps onto a second line. The extra 4 mm makes the
        ' row 11 mm tall, leaving room for the three-line label at left.
        InjiTop += 4.0

        W = "　　　　　８００mm以上"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 148 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        InjiTop += 3.5

        g.DrawLine(myPen, pleft + 32, InjiTop, pleft + 178, InjiTop)
        InjiTop += 3.5

        W = "ロ"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 35 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "　　　　 　 窓台の高さ ＜ 　６５０mm"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 78 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        W = "腰壁から　８００mm以上"
        Size1A = g.MeasureString(W, myFont, 5000, myStringFormat)
        w1 = pleft + 148 - Size1A.Width / 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        InjiTop += 3.5
        ' Closes the second table. Outer and column rules run from InjiWW2, but the pleft+38 rule
        ' starts at InjiWW3 so it stays out of the merged header cell.
        g.DrawLine(myPen, pleft + 2, InjiTop, pleft + 178, InjiTop)
        g.DrawLine(myPen, pleft + 2, InjiWW2, pleft + 2, InjiTop)
        g.DrawLine(myPen, pleft + 32, InjiWW2, pleft + 32, InjiTop)
        g.DrawLine(myPen, pleft + 38, InjiWW3, pleft + 38, InjiTop)

        ' Rule between the condition column and the required-height column. Its x must stay
        ' consistent with the centres at 78 and 148 used above.
        g.DrawLine(myPen, pleft + 118, InjiWW2, pleft + 118, InjiTop)
        g.DrawLine(myPen, pleft + 178, InjiWW2, pleft + 178, InjiTop)

        InjiTop += 4.0

        ' Reset the reference height before the closing left-aligned lines, since Size1A last held
        ' a table cell measurement.
        W = "*"
        Size1A = g.MeasureString(W, myFont, 1000, myStringFormat)

        W = "　　ｂ．転落防止のための手すりの手すり子の内法寸法の基準"
        w1 = pleft + 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)

        InjiTop += 4.0

        W = "　　　・転落防止のための手すりの手すり子の内法寸法を１１０mm以下として下さい。"
        w1 = pleft + 2
        w2 = InjiTop - Size1A.Height / 2
        g.DrawString(W, myFont, System.Drawing.Brushes.Black, w1, w2)
        InjiTop += 3.5

        ' Bottom of the outer frame, drawn at full 180 mm width. The two vertical sides then run
        ' from the saved top (InjiWW1) down to here, enclosing both tables and the text.
        g.DrawLine(myPen, pleft, InjiTop, pleft + 180, InjiTop)
        g.DrawLine(myPen, pleft, InjiWW1, pleft, InjiTop)
        g.DrawLine(myPen, pleft + 180, InjiWW1, pleft + 180, InjiTop)

        ' The format, font and pen created by this method are released here. Brushes.Black is a
        ' shared system brush, so it is not disposed.
        myStringFormat.Dispose()
        myFont.Dispose()
        myPen.Dispose()
    End Sub
End Class
