' Draws a fixed design-summary page onto a Graphics surface in millimetre units, made of text rows
' and ruled table lines. The layout runs top to bottom by moving the shared vertical cursor
' InjiTop down in 3.5 mm steps, centring each text row on that cursor and ruling a horizontal line
' under each block. InjiWW1, InjiWW2 and InjiWW3 remember the y-positions of earlier rules, so
' vertical borders and column dividers can be drawn once the bottom of the rows they span is
' known. The margins PLeft and PTop are worked out from the printer offsets before anything is
' drawn, and the font, string format and pen are released at the end.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets g.PageUnit to millimetres and leaves it that way on the caller's Graphics after
    ''' returning. Every coordinate passed to DrawString and DrawLine below is therefore in mm,
    ''' while font sizes stay in points.
    ''' </summary>
    Private Sub 概要作成(ByVal g As Graphics)

        ' The pen is black. Its width is set to 0.1 later, just before the first rule, and that
        ' means 0.1 mm under the millimetre page unit.
        Dim p As New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myFontSize As Single
        myFontSize = 20
        ' This 20-point font is never drawn with. Each change of size below disposes the current
        ' Font before creating the next one, so only one font object is held at a time.
        Dim myFont = New Font(Module1.InsatuFont, myFontSize, FontStyle.Regular)
        Dim HaichiSize As SizeF
        Dim HaichiFont As System.Drawing.StringFormat
        ' A default StringFormat used only for MeasureString. The width limits passed with it
        ' (1000, 2000, 5000) are layout widths in page units, which here means millimetres.
        HaichiFont = New System.Drawing.StringFormat()
        Dim kP() As Single

        ReDim kP(4)
        g.PageUnit = GraphicsUnit.Millimeter 'ページ座標での長さの単位をmmに設定する
        ' Offsets up to 5 are subtracted from a 20 mm base, for example PrOffsetX = 3 gives PLeft
        ' = 17. Larger offsets fix PLeft at 15. The two branches meet at 5, where both give 15.
        If PrOffsetX <= 5 Then PLeft = 20 - PrOffsetX Else PLeft = 15
        ' Same rule for the top margin. For example, PrOffsetY = 2 gives PTop = 13. At or below 5
        ' the result is at least 10, and above 5 it is exactly 10, so PTop - 10 used for the
        ' header is never negative.
        If PrOffsetY <= 5 Then PTop = 15 - PrOffsetY Else PTop = 10
        ' The 8 pt header lines go into the margin above PTop. The DATEprint text sits 10 mm above
        ' it and Komoku(0) sits 7 mm above it, both starting at PLeft.
        W = DATEprint
        myFontSize = 8
        myFont.Dispose()
        myFont = New Drawing.Font(Module1.InsatuFont, myFontSize, FontStyle.Regular)
        g.DrawString(W, myFont, Brushes.Black, PLeft, PTop - 10)
        W = Komoku(0)
        g.DrawString(W, myFont, Brushes.Black, PLeft, PTop - 7)
        myFontSize = 10.5
        myFont.Dispose()
        myFont = New Drawing.Font(Module1.InsatuFont, myFontSize, FontStyle.Regular)
        ' The page label is right-aligned. Its measured width is subtracted from PLeft + 175, so
        ' the text ends at that x whatever its length.
        W = "- 1"
        HaichiSize = g.MeasureString(W, myFont, 1000, HaichiFont)
        g.DrawString(W, myFont, Brushes.Black, PLeft + 175 - HaichiSize.Width, PTop - 10)
        ' When YukoKigenChk2 is False, five large silver copies of the stamp text are drawn. Each
        ' is centred on x = 105 mm, independent of PLeft, and at PTop + 40, 90, 140, 190 and 240,
        ' which is 50 mm apart. They are drawn before the body, so later black text is painted
        ' over them.
        If YukoKigenChk2 = False Then
            myFontSize = 72
            myFont.Dispose()
            myFont = New Drawing.Font("ＭＳ ゴシック", myFontSize, FontStyle.Bold)
            W = "体験版"
            HaichiSize = g.MeasureString(W, myFont, 5000, HaichiFont)
            g.DrawString(W, myFont, Brushes.Silver, 105 - HaichiSize.Width / 2, PTop + 40 - HaichiSize.Height / 2)
            g.DrawString(W, myFont, Brushes.Silver, 105 - HaichiSize.Width / 2, PTop + 90 - HaichiSize.Height / 2)
            g.DrawString(W, myFont, Brushes.Silver, 105 - HaichiSize.Width / 2, PTop + 140 - HaichiSize.Height / 2)
            g.DrawString(W, myFont, Brushes.Silver, 105 - HaichiSize.Width / 2, PTop + 190 - HaichiSize.Height / 2)
            g.DrawString(W, myFont, Brushes.Silver, 105 - HaichiSize.Width / 2, PTop + 240 - HaichiSize.Height / 2)
        End If
        ' The 12 pt title is centred within the 180 mm body width. For a title 40 mm wide, x =
        ' PLeft + (180 - 40) / 2 = PLeft + 70.
        myFontSize = 12
        myFont.Dispose()
        myFont = New Drawing.Font(Module1.InsatuFont, myFontSize, FontStyle.Regular)
        W = "設 計 概 要"
        HaichiSize = g.MeasureString(W, myFont, 5000, HaichiFont)
        g.DrawString(W, myFont, Brushes.Black, PLeft + (180 - HaichiSize.Width) / 2, PTop + 5)
        myFontSize = 9
        myFont.Dispose()
        myFont = New Drawing.Font(Module1.InsatuFont, myFontSize, FontStyle.Regular)

        ' "*" is measured once in the 9 pt body font so that HaichiSize.Height acts as the row
        ' height. Every body row is drawn at InjiTop - Height / 2, which centres the text
        ' vertically on the cursor.
        W = "*"
        HaichiSize = g.MeasureString(W, myFont, 1000, HaichiFont)

        ' The body starts 15 mm below PTop, which is 10 mm under the title row drawn at PTop + 5.
        InjiTop = PTop + 15
        W = "これは、「木造住宅のための構造の安定に関する基準に基づく横架材及び基礎のスパン表」"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 7, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        W = "　　　　　監修：建設省住宅局住宅生産課　発行：(財)日本住宅・木材技術センター"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 7, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        W = "に書かれている表の部分を抜粋したものです。使用制限等は、上記スパン表にならいます。"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 7, InjiTop - HaichiSize.Height / 2)
        p.Width = 0.1
        InjiTop = InjiTop + 5
        ' InjiWW1 records the top rule of the bordered box. The outer left and right borders are
        ' drawn from this y down to the final rule at the very end.
        InjiWW1 = InjiTop
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "1.基礎の設計条件"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 7, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        ' InjiWW2 marks the top of the section-1 rows. Labels are drawn at PLeft + 7 and values at
        ' PLeft + 50, on either side of the divider at PLeft + 45, which is drawn from here once
        ' the section's bottom is reached.
        InjiWW2 = InjiTop
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "1-1.対象住宅の階数"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 7, InjiTop - HaichiSize.Height / 2)
        W = "木造の平家建または２階建とする。"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "1-2.基礎形式"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 7, InjiTop - HaichiSize.Height / 2)
        W = "布基礎及び防湿ベタ基礎の２種類とする。"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "1-3.布基礎形状"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 7, InjiTop - HaichiSize.Height / 2)
        W = "基礎の根入れ深さ"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        ' Sub-items under a value heading are indented a further 5 mm, to PLeft + 55.
        W = "一般地及び多雪区域の平家建の場合、２４ｃｍ以上"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 55, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        W = "多雪区域の２階建の場合、４５ｃｍ以上"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 55, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        W = "基礎の立上り"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        W = "厚さ１２ｃｍ以上"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 55, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        W = "高さ３０ｃｍ、４０ｃｍ以上の２種類"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 55, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "1-4.防湿ベタ基礎形状"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 7, InjiTop - HaichiSize.Height / 2)
        W = "採　用　地　域　：一般地のみ"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        W = "形　　　　　　状：シングル配筋及びダブル配筋の２種類とする。"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        W = "基礎の根入れ深さ：１２ｃｍ以上"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        W = "基礎の立上り部分：厚さ１２ｃｍ以上"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        W = "　　　　　　　　　高さ３０ｃｍ、４０ｃｍ以上の２種類"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' The section-1 column divider runs from InjiWW2 to the rule just drawn. It must come
        ' after that rule, because only then is InjiTop at the section's bottom.
        g.DrawLine(p, PLeft + 45, InjiWW2, PLeft + 45, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "2.基礎の構造計算方法"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 7, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "2-1.布基礎"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 7, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        ' InjiWW2 is reused for the 2-1 block. Its section-1 value is no longer needed once that
        ' divider has been drawn.
        InjiWW2 = InjiTop
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "2-1-1.建物の分類"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 7, InjiTop - HaichiSize.Height / 2)
        W = "一般地　：仕上げ材料による建物の分類を行う。"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        W = "　　　　　重い建物(日本瓦、外壁土壁、内壁せっこうボード)"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        W = "　　　　　軽い建物(セメント瓦、外壁鉄網モルタル、内壁せっこうボード)"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        W = "多雪区域：仕上げ材料による建物の分類は行わない。"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        W = "　　　　　屋根葺材日本瓦、外壁土壁、内壁せっこうボードとする。"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "2-1-2.計算方法"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 7, InjiTop - HaichiSize.Height / 2)
        W = "布基礎間隔を考慮した布基礎単位長さ当たりの建物重量を算出し、布基礎に作用する"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        W = "「建物重量／床面積当たり」の荷重を算出する。"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "2-1-3.地耐力"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 7, InjiTop - HaichiSize.Height / 2)
        W = "地耐力は、３０kN/m2、５０kN/m2及び７０kN/m2の３種類とする。"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "2-1-4.布基礎の幅"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 7, InjiTop - HaichiSize.Height / 2)
        W = "告示基準(建設省告示第１３４７号平成１２年５月２３日)で定める数値以上とし、以"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        W = "下の表に示す。"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        ' InjiWW3 marks the top of the inner table, which spans PLeft + 60 to PLeft + 150. A
        ' second rule at InjiWW3 + 7 spans only the 90–150 columns and splits the width header,
        ' centred at +3.5, from the single/two-storey subheaders at +10.5. The kN/m2 row at +7
        ' lies in the 60–90 column, so that rule does not cross it.
        InjiWW3 = InjiTop
        g.DrawLine(p, PLeft + 60, InjiTop, PLeft + 150, InjiTop)
        g.DrawLine(p, PLeft + 90, InjiTop + 7, PLeft + 150, InjiTop + 7)
        InjiTop = InjiTop + 3.5
        ' Each cell is measured and centred on its column's midpoint: 75 for the 60–90 column, 105
        ' for 90–120, and 135 for 120–150. A cell 12 mm wide is drawn at PLeft + 75 - 6.
        W = "地耐力"
        HaichiSize = g.MeasureString(W, myFont, 2000, HaichiFont)
        g.DrawString(W, myFont, Brushes.Black, PLeft + 75 - HaichiSize.Width / 2, InjiTop - HaichiSize.Height / 2)
        W = "底盤の幅 (cm)"
        HaichiSize = g.MeasureString(W, myFont, 2000, HaichiFont)
        g.DrawString(W, myFont, Brushes.Black, PLeft + 120 - HaichiSize.Width / 2, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        W = "(kN/m2)"
        HaichiSize = g.MeasureString(W, myFont, 2000, HaichiFont)
        g.DrawString(W, myFont, Brushes.Black, PLeft + 75 - HaichiSize.Width / 2, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        W = "平家建"
        HaichiSize = g.MeasureString(W, myFont, 2000, HaichiFont)
        g.DrawString(W, myFont, Brushes.Black, PLeft + 105 - HaichiSize.Width / 2, InjiTop - HaichiSize.Height / 2)
        W = "２階建"
        HaichiSize = g.MeasureString(W, myFont, 2000, HaichiFont)
        g.DrawString(W, myFont, Brushes.Black, PLeft + 135 - HaichiSize.Width / 2, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft + 60, InjiTop, PLeft + 150, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "30以上50未満"
        HaichiSize = g.MeasureString(W, myFont, 2000, HaichiFont)
        g.DrawString(W, myFont, Brushes.Black, PLeft + 75 - HaichiSize.Width / 2, InjiTop - HaichiSize.Height / 2)
        W = "30"
        HaichiSize = g.MeasureString(W, myFont, 2000, HaichiFont)
        g.DrawString(W, myFont, Brushes.Black, PLeft + 105 - HaichiSize.Width / 2, InjiTop - HaichiSize.Height / 2)
        W = "45"
        HaichiSize = g.MeasureString(W, myFont, 2000, HaichiFont)
        g.DrawString(W, myFont, Brushes.Black, PLeft + 135 - HaichiSize.Width / 2, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft + 60, InjiTop, PLeft + 150, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "50以上70未満"
        HaichiSize = g.MeasureString(W, myFont, 2000, HaichiFont)
        g.DrawString(W, myFont, Brushes.Black, PLeft + 75 - HaichiSize.Width / 2, InjiTop - HaichiSize.Height / 2)
        W = "24"
        HaichiSize = g.MeasureString(W, myFont, 2000, HaichiFont)
        g.DrawString(W, myFont, Brushes.Black, PLeft + 105 - HaichiSize.Width / 2, InjiTop - HaichiSize.Height / 2)
        W = "36"
        HaichiSize = g.MeasureString(W, myFont, 2000, HaichiFont)
        g.DrawString(W, myFont, Brushes.Black, PLeft + 135 - HaichiSize.Width / 2, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft + 60, InjiTop, PLeft + 150, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "70以上"
        HaichiSize = g.MeasureString(W, myFont, 2000, HaichiFont)
        g.DrawString(W, myFont, Brushes.Black, PLeft + 75 - HaichiSize.Width / 2, InjiTop - HaichiSize.Height / 2)
        W = "18"
        HaichiSize = g.MeasureString(W, myFont, 2000, HaichiFont)
        g.DrawString(W, myFont, Brushes.Black, PLeft + 105 - HaichiSize.Width / 2, InjiTop - HaichiSize.Height / 2)
        W = "24"
        HaichiSize = g.MeasureString(W, myFont, 2000, HaichiFont)
        g.DrawString(W, myFont, Brushes.Black, PLeft + 135 - HaichiSize.Width / 2, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft + 60, InjiTop, PLeft + 150, InjiTop)
        ' The table's vertical lines are drawn only after the last row, once its bottom y is
        ' known. The outer and first inner lines start at InjiWW3 and cover the whole header.
        g.DrawLine(p, PLeft + 60, InjiWW3, PLeft + 60, InjiTop)
        g.DrawLine(p, PLeft + 90, InjiWW3, PLeft + 90, InjiTop)
        ' The 120 mm divider starts at InjiWW3 + 7, so it does not cut through the merged width
        ' header that spans both storey columns.
        g.DrawLine(p, PLeft + 120, InjiWW3 + 7, PLeft + 120, InjiTop)
        g.DrawLine(p, PLeft + 150, InjiWW3, PLeft + 150, InjiTop)
        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' The 2-1 block divider runs from its InjiWW2 down past the whole table, so the table sits
        ' inside the value column to the right of PLeft + 45.
        g.DrawLine(p, PLeft + 45, InjiWW2, PLeft + 45, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "2-2.防湿ベタ基礎"
        ' From here on, rows are centred using the HaichiSize left by the last table cell, not by
        ' "*". Changing the table's font or measuring calls also shifts the vertical placement of
        ' these rows.
        g.DrawString(W, myFont, Brushes.Black, PLeft + 7, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        ' InjiWW2 is taken a third time as the top of the 2-2 block, for the divider drawn at the
        ' end of the page.
        InjiWW2 = InjiTop
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "2-2-1.計算方法"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 7, InjiTop - HaichiSize.Height / 2)
        W = "布基礎間をスパンとするスラブとして応力を解析し、短辺方向に主筋を配筋し、長辺"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        W = "方向にも短辺方向と同じ配筋をする。この場合、基礎梁の剛性特に建物内部基礎梁の"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        W = "剛性を考慮しスラブの端部モーメントを設定する。"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "2-2-2.設計条件"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 7, InjiTop - HaichiSize.Height / 2)
        W = "建設地は、一般地のみとする。"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "2-2-3.設計荷重"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 7, InjiTop - HaichiSize.Height / 2)
        W = "屋　　根　：日本瓦"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        W = "外　　壁　：鉄網モルタル仕上げ"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        ' S and D in these rows match the single and double reinforcement types listed earlier
        ' under 1-4.
        W = "スラブ厚さ：Ｓシングル配筋　t=15cm"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        W = "　　　　　　Ｄダブル配筋　　t=20cm"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "2-2-4.建物重量"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 7, InjiTop - HaichiSize.Height / 2)
        W = "平家建　：　４．０kN/m2"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        W = "２階建　：　７．５kN/m2"
        g.DrawString(W, myFont, Brushes.Black, PLeft + 50, InjiTop - HaichiSize.Height / 2)
        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' The closing rules come last: the 2-2 block divider, then the left and right outer
        ' borders from InjiWW1. Together they close the box whose top and bottom are the first and
        ' last horizontal rules.
        g.DrawLine(p, PLeft + 45, InjiWW2, PLeft + 45, InjiTop)
        g.DrawLine(p, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(p, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        ' Releases the last font, the measuring StringFormat and the pen. Brushes.Black and
        ' Brushes.Silver are shared system brushes and are not disposed.
        myFont.Dispose()
        HaichiFont.Dispose()
        p.Dispose()
    End Sub
End Class
