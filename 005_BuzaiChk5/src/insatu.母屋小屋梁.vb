' Draws one printed page for the `insatu` form onto a supplied `Graphics`, using millimetre
' coordinates. The page has a date and header line, an optional repeated silver "体験版" stamp, and
' two framed tables: "§６ 母屋・棟木" and "§７ 小 屋 梁". The text comes from class-level strings and from
' the tables `MoyaHyo`, `KoyahariHyo1` and `KoyahariHyo2`. Two checkboxes on `BuzaiMain` choose
' which of the §７ tables fill its rows. A vertical cursor `InjiTop` moves down the page as each
' line is drawn. For each table, the rows are written first and the grid is drawn last, from the
' top positions saved in `InjiWW1` to `InjiWW3`.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each string is placed with `mojiLeft`/`mojitop`, usually after measuring it, so it can be
    ''' centred or right-aligned. Positions are offsets from `PLeft`/`PTop` or from the running
    ''' `InjiTop`. `W`, `PLeft`, `PTop`, `InjiTop` and `InjiWW1` to `InjiWW3` are not declared in
    ''' this method, so the values written to them here remain after it returns.
    ''' </summary>
    Private Sub 母屋小屋梁(ByVal g As System.Drawing.Graphics)
        '-------------------------------------------------------------
        'ペン生成 
        '------------------------------------------------------------- 
        Dim p As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim sz As SizeF
        Dim prFont As Font
        Dim mFontSize As Single '文字サイズ
        Dim i, j As Integer
        Dim Hei_Chk() As Single
        'フォント・文字サイズ・書式設定


        '************************  フォントと文字サイズ設定


        'フォント文字サイズの設定
        mFontSize = 20.0
        prFont = New Font(InsatuFont, mFontSize, FontStyle.Regular)

        Dim strFormat As New StringFormat
        Dim mojitop, mojiLeft As Single

        '////////////////////////////////////////////
        '////////////////////////////////////////////
        '座標の単位mmに変更する 
        ReDim Hei_Chk(4)

        ' This must come before any measuring or drawing. It makes every coordinate, width and
        ' `MeasureString` result below a millimetre value, while font sizes stay in points.
        g.PageUnit = GraphicsUnit.Millimeter

        ' Small printer offsets are subtracted from a base margin, and larger ones fall back to a
        ' fixed margin. For example, `PrOffsetX` = 3 gives `PLeft` = 17, `PrOffsetX` = 8 gives 15,
        ' and `PrOffsetY` = 4 gives `PTop` = 11.
        If PrOffsetX <= 5 Then PLeft = 20 - PrOffsetX Else PLeft = 15
        If PrOffsetY <= 5 Then PTop = 15 - PrOffsetY Else PTop = 10

        '-------------------------------------------- 

        W = DATEprint

        mFontSize = 8.0 '文字サイズ 
        ' Each font change disposes the previous `Font` before a new one is assigned to `prFont`,
        ' so only one font object is alive at a time.
        prFont.Dispose()
        prFont = New Font(InsatuFont, mFontSize, FontStyle.Regular)

        ' The date line and the `Komoku(0)` line sit above `PTop`, at 10 mm and 7 mm above it,
        ' both at the left margin.
        mojiLeft = PLeft
        mojitop = PTop - 10
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)
        '-----------
        W = Komoku(0)
        mojiLeft = PLeft
        mojitop = PTop - 7
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)
        '----


        prFont.Dispose()
        mFontSize = 10.5
        prFont = New Font(InsatuFont, mFontSize, FontStyle.Regular)
        W = "- 6"

        ' The width is measured so the text can be right-aligned, with its right edge at `PLeft` +
        ' 175.
        sz = g.MeasureString(W, prFont, 1000, strFormat)
        mojiLeft = PLeft + 175 - sz.Width
        mojitop = PTop - 10
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)
        '=====================
        'テスト表示
        '=====================
        If YukoKigenChk2 = False Then

            prFont.Dispose()
            mFontSize = 72
            prFont = New Font("ＭＳ ゴシック", mFontSize, FontStyle.Bold)

            W = "体験版"

            ' The size is measured once and reused for all five copies, because the string and
            ' font do not change between them.
            sz = g.MeasureString(W, prFont, 5000, strFormat)


            ' Each copy is centred on the absolute x = 105 mm, which does not move with `PLeft`.
            ' The copies are centred vertically at `PTop` + 40, 90, 140, 190 and 240, which is 50
            ' mm apart.
            mojiLeft = 105 - sz.Width / 2
            mojitop = PTop + 40 - sz.Height / 2
            g.DrawString(W, prFont, Brushes.Silver, mojiLeft, mojitop)

            mojiLeft = 105 - sz.Width / 2
            mojitop = PTop + 90 - sz.Height / 2
            g.DrawString(W, prFont, Brushes.Silver, mojiLeft, mojitop)

            mojiLeft = 105 - sz.Width / 2
            mojitop = PTop + 140 - sz.Height / 2
            g.DrawString(W, prFont, Brushes.Silver, mojiLeft, mojitop)

            mojiLeft = 105 - sz.Width / 2
            mojitop = PTop + 190 - sz.Height / 2
            g.DrawString(W, prFont, Brushes.Silver, mojiLeft, mojitop)

            mojiLeft = 105 - sz.Width / 2
            mojitop = PTop + 240 - sz.Height / 2
            g.DrawString(W, prFont, Brushes.Silver, mojiLeft, mojitop)

        End If    '======================

        '//////////////////////////////////////////////////////////////////////
        '//////////////////////////////////////////////////////////////////////
        p.Width = 0.1

        ' From here on, lines are drawn with the 0.1 mm pen width set just above.
        prFont.Dispose()
        mFontSize = 12.0
        prFont = New Font(InsatuFont, mFontSize, FontStyle.Regular)

        W = "§６　母屋・棟木"
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        ' This centres the heading within the 180 mm table width. For example, a 40 mm wide
        ' heading starts at `PLeft` + 70.
        mojiLeft = PLeft + (180 - sz.Width) / 2
        mojitop = PTop + 5

        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)
        '----------------
        InjiTop = PTop + 12

        prFont.Dispose()
        mFontSize = 9.0
        prFont = New Font(InsatuFont, mFontSize, FontStyle.Regular)
        W = "*"
        ' Only the height of "*" is used. It serves as the line height for vertically centring
        ' each design-condition line on `InjiTop`, and it is reused until `sz` is next measured.
        sz = g.MeasureString(W, prFont, 1000, strFormat)
        W = "設計条件"
        mojiLeft = PLeft + 5
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)
        InjiTop = InjiTop + 3.5

        ' Any value other than "一般地" takes the second branch, which prints the 多雪区域 conditions
        ' with the snow load multiplied by ０．７. Either branch advances `InjiTop` by three lines of
        ' 3.5 mm.
        If ChiikiMokuzai = "一般地" Then
            W = "適用範囲　：一般地(屋根勾配による積雪荷重の低減あり)"
            mojiLeft = PLeft + 5
            mojitop = InjiTop - sz.Height / 2
            g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)
            InjiTop = InjiTop + 3.5

            W = "たわみ制限：固定荷重に対してスパンの1/150以下"
            mojiLeft = PLeft + 5
            mojitop = InjiTop - sz.Height / 2
            g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)
            InjiTop = InjiTop + 3.5

            W = "　　　　　　固定＋積雪荷重に対してスパンの1/100以下"
            mojiLeft = PLeft + 5
            mojitop = InjiTop - sz.Height / 2
            g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)
            InjiTop = InjiTop + 3.5

        Else
            W = "適用範囲　：多雪区域(屋根勾配による積雪荷重の低減あり)"
            mojiLeft = PLeft + 5
            mojitop = InjiTop - sz.Height / 2
            g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)
            InjiTop = InjiTop + 3.5
            W = "たわみ制限：固定荷重に対してスパンの1/150以下"
            mojiLeft = PLeft + 5
            mojitop = InjiTop - sz.Height / 2
            g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)
            InjiTop = InjiTop + 3.5
            W = "　　　　　　固定＋積雪荷重×０．７に対してスパンの1/100以下"
            mojiLeft = PLeft + 5
            mojitop = InjiTop - sz.Height / 2
            g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)
            InjiTop = InjiTop + 3.5
        End If


        ' Only the exact string "JAS規格材" selects the graded-timber wording; any other value prints
        ' the plain species line.
        If MoyaKikaku = "JAS規格材" Then
            W = "樹　　　種：目視等級区分（すぎ・甲種２級）"
        Else
            W = "樹　　　種：針葉樹（すぎ）"
        End If

        mojiLeft = PLeft + 5
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        '-----------------------
        '************************************************************
        InjiTop = InjiTop + 5
        ' The table's top edge and the two inner header rule positions (7 mm and 14 mm lower) are
        ' saved here. The grid is drawn only after all rows are printed, and it uses these values.
        InjiWW1 = InjiTop
        InjiWW2 = InjiTop + 7
        InjiWW3 = InjiTop + 14

        ' This is the top border of the §６ table, spanning the full 180 mm width.
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "建設地"
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        ' Header cells are centred on their column midpoints: 10 (0–20), 30 (20–40), 55 (40–70),
        ' 85 (70–100) and 140 (100–180). These match the vertical rules drawn later.
        mojiLeft = PLeft + 10 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        W = "屋根葺の"
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 30 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        W = "母屋・棟木"
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 55 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        ' The same "母屋・棟木" text is drawn again over the 70–100 column, reusing the width just
        ' measured for it.
        mojiLeft = PLeft + 85 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        W = "母屋・棟木断面 b X h (mm)"
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 140 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        ' The second header row sits 7 mm lower, inside the band that ends at `InjiWW2`.
        InjiTop = InjiTop + 7


        W = "(積雪量)"
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 10 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        W = "種別・勾配"
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 30 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        W = "間隔 (m)"
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 55 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        W = "スパン (m)"
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 85 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        ' The grade label in `MoyaKikaku` is printed in the header, centred over both result
        ' columns.
        W = MoyaKikaku
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 140 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        InjiTop = InjiTop + 7

        W = "強度による場合"
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        ' The third header row splits the right block into two sub-columns, centred at 120
        ' (100–140) and 160 (140–180). This split matches the divider drawn from `InjiWW3`.
        mojiLeft = PLeft + 120 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        W = "たわみ制限による場合"
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 160 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        InjiTop = InjiTop + 3.5

        ' This rule is at `InjiWW1` + 21 and closes the header. Data starts 3.5 mm below it.
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        ' The location cell stacks three lines at `InjiTop`, `InjiTop` + 4 and `InjiTop` + 8:
        ' `ChiikiMokuzai`, `SekisetuMokuzai` in parentheses, and `TokyuMokuzai`.
        W = ChiikiMokuzai
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 10 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        W = "(" & SekisetuMokuzai & ")"
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 10 - sz.Width / 2
        mojitop = InjiTop + 4 - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        W = TokyuMokuzai
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 10 - sz.Width / 2
        mojitop = InjiTop + 8 - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        W = YaneSiage
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 30 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        ' Only "瓦葺" gets the 4/10–5/10 pitch range; every other `YaneSiage` value prints
        ' 4/10–6/10.
        If YaneSiage = "瓦葺" Then
            W = "4/10-5/10"
        Else
            W = "4/10-6/10"
        End If

        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 30 - sz.Width / 2
        mojitop = InjiTop + 4 - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        ' Only `KihonSunpo` = 91 selects 0.910 m spacing and 1.820 m span; any other value prints
        ' 1.000 and 2.000.
        If KihonSunpo = 91 Then
            W = "0.910"
        Else
            W = "1.000"
        End If

        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 55 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        If KihonSunpo = 91 Then
            W = "1.820"
        Else
            W = "2.000"
        End If

        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 85 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        ' In `MoyaHyo(i, j)`, `j` picks the column (0 at x = 120, 1 at x = 160) and `i` picks the
        ' line within the cell (0 at `InjiTop`, 1 at `InjiTop` + 4).
        For j = 0 To 1
            For i = 0 To 1
                W = MoyaHyo(i, j)
                sz = g.MeasureString(W, prFont, 5000, strFormat)
                mojiLeft = PLeft + 120 + 40 * j - sz.Width / 2
                mojitop = InjiTop + 4 * i - sz.Height / 2
                g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)
            Next

        Next


        ' The bottom edge is fixed at `InjiWW1` + 36, whatever text was drawn, so the §６ table
        ' always has the same height.
        InjiTop = InjiWW3 + 22


        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)


        ' The outer sides and the rules at 20, 40, 70 and 100 run the full table height, from
        ' `InjiWW1` to the bottom.
        g.DrawLine(p, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(p, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        g.DrawLine(p, PLeft + 20, InjiWW1, PLeft + 20, InjiTop)
        g.DrawLine(p, PLeft + 40, InjiWW1, PLeft + 40, InjiTop)
        g.DrawLine(p, PLeft + 70, InjiWW1, PLeft + 70, InjiTop)
        g.DrawLine(p, PLeft + 100, InjiWW1, PLeft + 100, InjiTop)

        ' The 140 mm divider starts at `InjiWW3`, so it splits only the third header row and the
        ' data. The "母屋・棟木断面" and grade headers above it stay spanning the whole block.
        g.DrawLine(p, PLeft + 140, InjiWW3, PLeft + 140, InjiTop)

        ' These two short rules close off the first two header rows, but only across the 100–180
        ' block.
        g.DrawLine(p, PLeft + 100, InjiWW2, PLeft + 180, InjiWW2)
        g.DrawLine(p, PLeft + 100, InjiWW3, PLeft + 180, InjiWW3)


        InjiTop = InjiTop + 3.5

        W = "[　]内は、のし瓦及び丸瓦等を支持する場合の棟木断面を示す。"
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        ' The note is right-aligned to the table's right edge at `PLeft` + 180.
        mojiLeft = PLeft + 180 - sz.Width
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        '***************************************************
        '**********************************************
        '*****************************************

        InjiTop = InjiTop + 10
        prFont.Dispose()
        mFontSize = 12.0
        prFont = New Font(InsatuFont, mFontSize, FontStyle.Regular)

        W = "§７　小 屋 梁"
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        ' The §７ heading is centred across 180 mm, like §６. Here `mojitop` centres it vertically
        ' on `InjiTop` rather than using a fixed offset from `PTop`.
        mojiLeft = PLeft + (180 - sz.Width) / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        InjiTop = InjiTop + 7

        prFont.Dispose()
        mFontSize = 9.0
        prFont = New Font(InsatuFont, mFontSize, FontStyle.Regular)
        W = "*"
        ' The "*" height is measured again because `sz` now holds the heading size; it gives the
        ' line height for the §７ condition lines.
        sz = g.MeasureString(W, prFont, 1000, strFormat)
        W = "設計条件"
        mojiLeft = PLeft + 5
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)


        InjiTop = InjiTop + 3.5


        If ChiikiMokuzai = "一般地" Then
            W = "適用範囲　：一般地(屋根勾配による積雪荷重の低減あり)"
            mojiLeft = PLeft + 5
            mojitop = InjiTop - sz.Height / 2
            g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

            InjiTop = InjiTop + 3.5

            ' The spacing line depends on `KihonSunpo` in the same way as the §６ table cells. The
            ' two branches differ only in the separator between the two values.
            If KihonSunpo = 91 Then
                W = "　　　　　　母屋間隔 0.910m　小屋梁間隔 1.820m"
            Else
                W = "　　　　　　母屋間隔 1.000m　小屋梁間隔 2.000m"
            End If
            mojiLeft = PLeft + 5
            mojitop = InjiTop - sz.Height / 2
            g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

            InjiTop = InjiTop + 3.5

            W = "たわみ制限：固定荷重に対してスパンの1/150以下"
            mojiLeft = PLeft + 5
            mojitop = InjiTop - sz.Height / 2
            g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)
            InjiTop = InjiTop + 3.5

            W = "　　　　　　固定＋積雪荷重に対してスパンの1/100以下"
            mojiLeft = PLeft + 5
            mojitop = InjiTop - sz.Height / 2
            g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)
            InjiTop = InjiTop + 3.5

        Else

            W = "適用範囲　：多雪区域(屋根勾配による積雪荷重の低減あり)"
            mojiLeft = PLeft + 5
            mojitop = InjiTop - sz.Height / 2
            g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)
            InjiTop = InjiTop + 3.5


            If KihonSunpo = 91 Then
                W = "　　　　　　母屋間隔 0.910m、小屋梁間隔 1.820m"
            Else
                W = "　　　　　　母屋間隔 1.000m、小屋梁間隔 2.000m"
            End If
            mojiLeft = PLeft + 5
            mojitop = InjiTop - sz.Height / 2
            g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)
            InjiTop = InjiTop + 3.5

            W = "たわみ制限：固定荷重に対してスパンの1/150以下"
            mojiLeft = PLeft + 5
            mojitop = InjiTop - sz.Height / 2
            g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)
            InjiTop = InjiTop + 3.5

            W = "　　　　　　固定＋積雪荷重×０．７に対してスパンの1/100以下"
            mojiLeft = PLeft + 5
            mojitop = InjiTop - sz.Height / 2
            g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)
            InjiTop = InjiTop + 3.5
        End If

        ' Only "JAS規格材" in `KoyahariKikaku` gives the graded べいまつ wording.
        If KoyahariKikaku = "JAS規格材" Then
            W = "樹　　　種：目視等級区分（べいまつ・甲種１級）"
        Else
            W = "樹　　　種：針葉樹（べいまつ）"
        End If
        mojiLeft = PLeft + 5
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)


        '-----------------------
        '************************************************************
        InjiTop = InjiTop + 5
        ' The §７ grid positions are saved again. They overwrite the §６ values, which are no longer
        ' needed once that table's frame has been drawn.
        InjiWW1 = InjiTop
        InjiWW2 = InjiTop + 7
        InjiWW3 = InjiTop + 14
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        W = "建設地"
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 10 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        W = "屋根葺の"
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 30 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        ' §７ uses different columns: 0–20, 20–40, 40–70 for span, 70–150 for the two cross-section
        ' results (split at 110 below `InjiWW3`), and 150–180 for reaction. The header centres are
        ' 10, 30, 55, 110 and 165.
        W = "小屋梁スパン"
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 55 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        W = "小屋梁断面 b X h (mm)"
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 110 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        W = "(参考値)"
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 165 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        InjiTop = InjiTop + 7


        W = "(積雪量)"
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 10 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        W = "種別・勾配"
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 30 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)


        ' This unit line sits under the span heading in the 40–70 column.
        W = "(m)"
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 55 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        W = KoyahariKikaku
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 110 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        W = "長期反力※"
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 165 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)


        InjiTop = InjiTop + 7


        ' The result sub-columns are centred at 90 (70–110) and 130 (110–150), matching the
        ' divider drawn from `InjiWW3`.
        W = "強度による断面"
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 90 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        W = "たわみ制限による断面"
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 130 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        W = "R (N)"
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 165 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        InjiTop = InjiTop + 3.5

        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5

        W = ChiikiMokuzai
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 10 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        W = "(" & SekisetuMokuzai & ")"
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 10 - sz.Width / 2
        mojitop = InjiTop + 4 - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        W = TokyuMokuzai
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 10 - sz.Width / 2
        mojitop = InjiTop + 8 - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        W = YaneSiage
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 30 - sz.Width / 2
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        If YaneSiage = "瓦葺" Then
            W = "4/10-5/10"
        Else
            W = "4/10-6/10"
        End If
        sz = g.MeasureString(W, prFont, 5000, strFormat)
        mojiLeft = PLeft + 30 - sz.Width / 2
        mojitop = InjiTop + 4 - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        ' Four data rows are drawn. In `KoyahariHyo1(c, i)` and `KoyahariHyo2(c, i)`, the first
        ' index is the column (0 span, 1 strength, 2 deflection, 3 reaction) and the second is the
        ' row. This order is the reverse of `MoyaHyo`.
        For i = 0 To 3
            ' If neither checkbox is checked, the loop still draws the row separators, so the rows
            ' and grid appear with empty cells.
            If BuzaiMain.Check小屋梁断１０５.Checked = True Then

                W = KoyahariHyo1(0, i)
                sz = g.MeasureString(W, prFont, 5000, strFormat)
                ' The span text is left-aligned at a fixed x = 47. The two section values are
                ' centred, and the reaction is right-aligned.
                mojiLeft = PLeft + 47
                mojitop = InjiTop - sz.Height / 2
                g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

                W = KoyahariHyo1(1, i)
                sz = g.MeasureString(W, prFont, 5000, strFormat)
                mojiLeft = PLeft + 90 - sz.Width / 2
                mojitop = InjiTop - sz.Height / 2
                g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

                W = KoyahariHyo1(2, i)
                sz = g.MeasureString(W, prFont, 5000, strFormat)
                mojiLeft = PLeft + 130 - sz.Width / 2
                mojitop = InjiTop - sz.Height / 2
                g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

                W = KoyahariHyo1(3, i)
                sz = g.MeasureString(W, prFont, 5000, strFormat)
                ' The reaction is right-aligned so its right edge is at 169, inside the 150–180
                ' column.
                mojiLeft = PLeft + 169 - sz.Width
                mojitop = InjiTop - sz.Height / 2
                g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

                ' When both checkboxes are checked, the second table's row is printed 4 mm below
                ' the first, inside the same row. Each such row is then 11 mm tall instead of 7
                ' mm.
                If BuzaiMain.Check小屋梁断１２０.Checked = True Then
                    InjiTop = InjiTop + 4
                End If

            End If

            If BuzaiMain.Check小屋梁断１２０.Checked = True Then
                ' The span and reaction from `KoyahariHyo2` are printed only when the first table
                ' is not shown. When both are shown, these cells come from `KoyahariHyo1` alone,
                ' and `KoyahariHyo2` supplies only its two section values.
                If BuzaiMain.Check小屋梁断１０５.Checked = False Then

                    W = KoyahariHyo2(0, i)
                    sz = g.MeasureString(W, prFont, 5000, strFormat)
                    mojiLeft = PLeft + 47
                    mojitop = InjiTop - sz.Height / 2
                    g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

                End If

                W = KoyahariHyo2(1, i)
                sz = g.MeasureString(W, prFont, 5000, strFormat)
                mojiLeft = PLeft + 90 - sz.Width / 2
                mojitop = InjiTop - sz.Height / 2
                g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

                W = KoyahariHyo2(2, i)
                sz = g.MeasureString(W, prFont, 5000, strFormat)
                mojiLeft = PLeft + 130 - sz.Width / 2
                mojitop = InjiTop - sz.Height / 2
                g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

                If BuzaiMain.Check小屋梁断１０５.Checked = False Then
                    W = KoyahariHyo2(3, i)
                    sz = g.MeasureString(W, prFont, 5000, strFormat)
                    mojiLeft = PLeft + 169 - sz.Width
                    mojitop = InjiTop - sz.Height / 2
                    g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

                End If

            End If

            ' Rows are separated by a rule from x = 40, which leaves the location and roof columns
            ' open as one merged cell. There is no separator after the last row.
            If i < 3 Then
                InjiTop = InjiTop + 3.5
                g.DrawLine(p, PLeft + 40, InjiTop, PLeft + 180, InjiTop)
                InjiTop = InjiTop + 3.5
            End If

        Next

        ' The bottom edge depends on how many lines were drawn. With one table shown, it lands at
        ' `InjiWW1` + 49. With both, the rows are at 24.5, 35.5, 46.5 and 57.5 plus 4 each, so it
        ' lands at `InjiWW1` + 65.
        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)


        g.DrawLine(p, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(p, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        g.DrawLine(p, PLeft + 20, InjiWW1, PLeft + 20, InjiTop)
        g.DrawLine(p, PLeft + 40, InjiWW1, PLeft + 40, InjiTop)
        g.DrawLine(p, PLeft + 70, InjiWW1, PLeft + 70, InjiTop)
        ' The 110 mm divider starts at `InjiWW3`, splitting only the third header row and the
        ' data.
        g.DrawLine(p, PLeft + 110, InjiWW3, PLeft + 110, InjiTop)

        ' The 150 mm rule runs the full height and sets the reaction column apart from the result
        ' block.
        g.DrawLine(p, PLeft + 150, InjiWW1, PLeft + 150, InjiTop)

        ' These short rules close the first two header rows across the 70–150 block only. This
        ' leaves the 150–180 header with its three stacked lines undivided.
        g.DrawLine(p, PLeft + 70, InjiWW2, PLeft + 150, InjiWW2)
        g.DrawLine(p, PLeft + 70, InjiWW3, PLeft + 150, InjiWW3)

        InjiTop = InjiTop + 3.5


        ' The reaction footnote follows the same `ChiikiMokuzai` test as the design conditions, so
        ' it names the same load case.
        If ChiikiMokuzai = "一般地" Then
            W = "※固定荷重に対する反力を示す。"
        Else
            W = "※固定荷重＋積雪荷重×０．７に対する反力を示す。"
        End If
        sz = g.MeasureString(W, prFont, 5000, strFormat)

        ' The footnote is right-aligned to the table edge at `PLeft` + 180.
        mojiLeft = PLeft + 180 - sz.Width
        mojitop = InjiTop - sz.Height / 2
        g.DrawString(W, prFont, Brushes.Black, mojiLeft, mojitop)

        ' The last font, the string format and the pen are all created in this method and are
        ' disposed here. The `Graphics` passed in is not disposed.
        prFont.Dispose()
        strFormat.Dispose()
        p.Dispose()
    End Sub


End Class
