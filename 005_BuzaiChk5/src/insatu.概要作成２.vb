' Draws the second page of a printed design summary onto the Graphics it is given, using
' millimetre units. The page has a date and item header and a right-aligned page mark, an optional
' repeated watermark, and a centred title. Below these sits a ruled two-column table of fixed
' wording about timber members, allowable stresses, live loads, snow loads and snow-resistance
' grades. Layout depends on fields set outside this code: the printer offsets, the print font, the
' header values and a flag that selects the watermark. A running vertical cursor, InjiTop, steps
' down the page, and every row and rule is placed from it, so rows are drawn strictly top to
' bottom.
Partial Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws everything in one pass with no return value, so the caller must supply a Graphics
    ''' whose page unit may be changed. All the distances below are millimetres because PageUnit is
    ''' set first. The Font, Pen and StringFormat created here are disposed before the method ends.
    ''' </summary>
    Private Sub 概要作成２(ByVal g As Graphics)

        Dim S(4) As Single
        Dim Fnt3 As System.Drawing.Font
        Dim FontSize As Single

        ' Black pen used for every rule line; its width is set to 0.1 later, before the first line
        ' is drawn.
        Dim pn As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        FontSize = 20
        Fnt3 = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)
        Dim X1, Y1 As Single
        Dim sf As New System.Drawing.StringFormat


        ' Must come before any measuring or drawing: MeasureString results and every coordinate
        ' below are read as millimetres, so a page 210 wide puts 105 at its centre.
        g.PageUnit = GraphicsUnit.Millimeter

        ' For offsets up to 5 the left margin shrinks by the printer offset, so an offset of 3
        ' gives PLeft 17. Above 5 it is fixed at 15, the same value an offset of exactly 5 gives,
        ' so the margin has no jump at the boundary.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If

        ' Same clamping for the top margin: an offset of 4 gives PTop 11, and any offset above 5
        ' gives 10, matching the value at 5.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If


        ' The header lines sit above PTop, at PTop-10 and PTop-7, in an 8-point font, so they
        ' print in the top margin band.
        W = DATEprint
        Fnt3.Dispose()
        FontSize = 8
        Fnt3 = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)
        X1 = PLeft
        Y1 = PTop - 10
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)

        W = Komoku(0)
        X1 = PLeft
        Y1 = PTop - 7
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)

        ' Each size change disposes the previous Font before creating the next, so only one Font
        ' is alive at a time.
        Fnt3.Dispose()
        FontSize = 10.5
        Fnt3 = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)

        W = "- 2"
        Dim mS As System.Drawing.SizeF
        ' Measures the page mark so its right edge, not its left, lands at PLeft+175. With a width
        ' of 6 the text starts at PLeft+169.
        mS = g.MeasureString(W, Fnt3, 1000, sf)
        X1 = PLeft + 175 - mS.Width
        Y1 = PTop - 10
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)

        '本  文
        If YukoKigenChk2 = False Then
            ' When the flag is False, a silver 72-point bold word is stamped five times before the
            ' body. Because GDI+ paints in call order, the black table text drawn later lies on
            ' top of it.
            Fnt3.Dispose()
            FontSize = 72
            Fnt3 = New System.Drawing.Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
            W = "体験版"
            mS = g.MeasureString(W, Fnt3, 5000, sf)

            ' The horizontal centre is the fixed page position 105, not PLeft-based, so it does
            ' not move with the printer offset. Vertical centres are PTop+40 up to PTop+240 in
            ' 50-unit steps, each shifted up by half the measured height.
            X1 = 105 - (mS.Width / 2)
            Y1 = PTop + 40 - mS.Height / 2
            g.DrawString(W, Fnt3, Brushes.Silver, X1, Y1)
            X1 = 105 - (mS.Width / 2)
            Y1 = PTop + 90 - mS.Height / 2
            g.DrawString(W, Fnt3, Brushes.Silver, X1, Y1)
            X1 = 105 - (mS.Width / 2)
            Y1 = PTop + 140 - mS.Height / 2
            g.DrawString(W, Fnt3, Brushes.Silver, X1, Y1)
            X1 = 105 - (mS.Width / 2)
            Y1 = PTop + 190 - mS.Height / 2
            g.DrawString(W, Fnt3, Brushes.Silver, X1, Y1)
            X1 = 105 - (mS.Width / 2)
            Y1 = PTop + 240 - mS.Height / 2
            g.DrawString(W, Fnt3, Brushes.Silver, X1, Y1)
        End If


        Fnt3.Dispose()
        FontSize = 12
        Fnt3 = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)

        W = "設 計 概 要"
        mS = g.MeasureString(W, Fnt3, 5000, sf)

        ' Centres the title within the 180-wide table: a title 30 wide starts at PLeft+75.
        X1 = PLeft + ((180 - mS.Width) / 2)
        Y1 = PTop + 5
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)



        Fnt3.Dispose()
        FontSize = 9
        Fnt3 = New System.Drawing.Font(InsatuFont, FontSize, FontStyle.Regular)
        ' The asterisk is measured only to get one line height for this 9-point font; every row
        ' below subtracts half of it from InjiTop so the text is vertically centred on the cursor.
        W = "*"
        mS = g.MeasureString(W, Fnt3, 1000, sf)

        '木造部材編 表題
        InjiTop = PTop + 15
        ' Section heading above the table, placed 15 below PTop and with no rule around it.
        W = "木造部材編"
        X1 = PLeft + 7
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)

        ' In millimetre units this makes hairline rules 0.1 thick.
        pn.Width = 0.1

        '        ■ 3.部材の寸法形式
        '使用する断面寸法は、針葉樹の構造用製材の日本農林規格
        '（平成３年農林水産省告示第１４３号第３条寸法）の定めるところによる

        InjiTop = InjiTop + 3.5
        ' Remembers the top edge of the table; the outer vertical borders drawn at the end start
        ' here.
        InjiWW1 = InjiTop

        '罫線
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' Rows follow a fixed rhythm: the cursor moves 3.5 per text line, and a rule is drawn half
        ' a line below the last text. Changing the step changes every row position below it.
        InjiTop = InjiTop + 3.5

        W = "3.部材の寸法形式"
        X1 = PLeft + 7
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)

        W = "使用する断面寸法は、針葉樹の構造用製材の日本農林規格(平成３年農林水産省告示"
        ' Body text starts at PLeft+50 while labels start at PLeft+7, leaving the column divider
        ' at PLeft+45 between them.
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "第１４３号第３条寸法)の定めるところによる"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)

        InjiTop = InjiTop + 3.5
        '罫線
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' Divider for the first section only, from the table top down to this rule. The next
        ' heading row has no divider, so its text spans the full width.
        g.DrawLine(pn, PLeft + 45, InjiWW1, PLeft + 45, InjiTop)

        '        ■ 4.部材の許容応力度とヤング係数
        '4-1.部 材 の 許 容 応 力 度
        '建築基準法施行令第８９条の定める木材の繊維方向の許容応力度とする。ただし、建
        '築基準法第８２条第１号から第３号までの規定によって、積雪時の構造計算をするに
        '当たっては、長期に生ずる力に対する許容応力度は当該数値に1.3を乗じて得た数値と
        '短期に生ずる力に対する許容応力度は当該数値に0.8を乗じて得た数値としなければ
        'ならない。
        InjiTop = InjiTop + 3.5
        W = "4.部材の許容応力度とヤング係数"
        X1 = PLeft + 7
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)

        InjiTop = InjiTop + 3.5
        ' Start of the second divided block; the divider drawn at the end runs from here to the
        ' bottom of the table.
        InjiWW2 = InjiTop
        '罫線
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "4-1.部材の許容応力度"
        X1 = PLeft + 7
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        W = "建築基準法施行令第８９条の定める木材の繊維方向の許容応力度とする。ただし、建"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "築基準法第８２条第１号から第３号までの規定によって、積雪時の構造計算をするに"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "当たっては、長期に生ずる力に対する許容応力度は当該数値に1.3を乗じて得た数値と"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "短期に生ずる力に対する許容応力度は当該数値に0.8を乗じて得た数値としなければ"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "ならない。"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        ' A full-width rule closes the first subsection, while the divider continues down through
        ' the later subsections.
        InjiTop = InjiTop + 3.5
        '罫線
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)
        '4-2.部 材 の 基 準 強 度

        '無等級材(日本農林規格に定められていない木材をいう。)の針葉樹
        '　基準強度は、建設省告示第１４５２号(平成１２年５月３１日)第６無等級材の基準
        '　強度による。ただし、垂木、根太その他荷重を分散して負担する目的で並列して設
        '　けた部材にあっては、曲げに対する基準強度の数値について、当該部材群に構造用
        '　合板又はこれと同等以上の面材をはる場合には1.25を、その他の場合には1.15を
        '　乗じた数値とする。
        '針葉樹の構造用製材の日本農林規格(平成３年農林水産省告示第１４３号)に適合する
        '目視等級区分による製材
        '　基準強度は、建設省告示第１４５２号(平成１２年５月３１日)第１により、針葉樹
        '　の針葉樹の構造用製材の日本農林規格(平成３年農林水産省告示第１４３号)に適合
        '　する目視等級区分によるもの、その樹種、区分及び等級に応じた数値とする。ただ
        '　し、垂木、根太その他荷重を分散して負担する目的で並列して設けた部材にあって
        '　は、曲げに対する基準強度の数値について、当該部材群に構造用合板又はこれと同
        '　等以上の面材をはる場合には1.25を、その他の場合には1.15を乗じた数値とする。

        InjiTop = InjiTop + 3.5
        W = "4-2.部材の基準強度"
        X1 = PLeft + 7
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)

        W = "無等級材(日本農林規格に定められていない木材をいう。)の針葉樹"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "　基準強度は、建設省告示第１４５２号(平成１２年５月３１日)第６無等級材の基準"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "　強度による。ただし、垂木、根太その他荷重を分散して負担する目的で並列して設"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "　けた部材にあっては、曲げに対する基準強度の数値について、当該部材群に構造用"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "　合板又はこれと同等以上の面材をはる場合には1.25を、その他の場合には1.15を"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "　乗じた数値とする。"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)

        ' A 5 step instead of 3.5 separates two paragraphs inside the same cell without a rule
        ' between them.
        InjiTop = InjiTop + 5
        W = "針葉樹の構造用製材の日本農林規格(平成３年農林水産省告示第１４３号)に適合する"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "目視等級区分による製材"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "　基準強度は、建設省告示第１４５２号(平成１２年５月３１日)第１により、針葉樹"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "　の針葉樹の構造用製材の日本農林規格(平成３年農林水産省告示第１４３号)に適合"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "　する目視等級区分によるもの、その樹種、区分及び等級に応じた数値とする。ただ"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "　し、垂木、根太その他荷重を分散して負担する目的で並列して設けた部材にあって"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "　は、曲げに対する基準強度の数値について、当該部材群に構造用合板又はこれと同"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "　等以上の面材をはる場合には1.25を、その他の場合には1.15を乗じた数値とする。"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        '罫線
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        '4-3.スパン表作成時の許容応力度及び各荷重状態に対する許容応力度を、表５（スパン
        '表参照）に示す。ただし、ヤング係数の数値については、「日本建築学会木質構造設計
        '規準・同解説（１９９５年）表4.5 木材の繊維方向のヤング係数で、普通構造材の場
        '合」による数値をＳＩ単位に換算したものを示す。
        '　針葉樹の構造用製材の日本農林規格（平成３年農林水産省告示第１４３号）に適合
        'する目視等級区分による製材
        '　各荷重状態に対する許容応力度を、表６（スパン表参照）に示す。ただし、ヤン
        'グ係数の数値については、「日本建築学会木質構造設計規準・同解説（１９９５年）
        '表4.5 木材の繊維方向のヤング係数で、普通構造材の場合」による数値をＳＩ単位に
        '換算したものを示す。
        W = "4-3.スパン表作成時の"
        ' The left-column label is split over three rows; the label rows advance the cursor
        ' together with the body lines beside them, so both columns stay aligned.
        X1 = PLeft + 7
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)

        W = "無等級材(日本農林規格に定められていない木材をいう。)の針葉樹"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        ' Leading spaces indent the label's continuation lines under the first line.
        W = "    許容応力度及び"
        X1 = PLeft + 7
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        W = "　各荷重状態に対する許容応力度を、表５(スパン表参照)に示す。ただし、ヤング係"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "    ヤング係数"
        X1 = PLeft + 7
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        W = "　数については、「日本建築学会木質構造設計規準・同解説(１９９５年)表4.5木材"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "　の繊維方向のヤング係数で、普通構造材の場合」による数値をＳＩ単位に換算した"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "　ものを示す。"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)

        ' Second paragraph of this cell, again set off by the wider 5 gap.
        InjiTop = InjiTop + 5
        W = "針葉樹の構造用製材の日本農林規格(平成３年農林水産省告示第１４３号)に適合する"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "目視等級区分による製材"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "　各荷重状態に対する許容応力度を、表６(スパン表参照)に示す。ただし、ヤング係"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "　数については、「日本建築学会木質構造設計規準・同解説(１９９５年)表4.5木材"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "　の繊維方向のヤング係数で、普通構造材の場合」による数値をＳＩ単位に換算した"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "　ものを示す。"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        '罫線
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)

        '■ 5.積載荷重
        '建築基準法施行令第８２条及び令第８５条の規定による。
        '　　積載荷重１　(根太・床の小梁用)　　1800N/m2
        '　　積載荷重２　(床の大梁・胴差用)　　1300N/m2
        'たわみ算定時の積載荷重
        '建築基準法施行令第８２条第４号の規定に基づき、建設省告示第１４５９号により以
        '下の数値とする。
        '　　積載荷重３　(たわみ用)　　　　　　 600N/m2
        InjiTop = InjiTop + 3.5
        ' Each later section repeats the same pattern: the heading at PLeft+7 and the first body
        ' line share one cursor row, then the body continues alone at PLeft+50.
        W = "5.積載荷重"
        X1 = PLeft + 7
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        W = "建築基準法施行令第８２条及び令第８５条の規定による。"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "　　積載荷重１　(根太・床の小梁用)　　1800N/m2"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "　　積載荷重２　(床の大梁・胴差用)　　1300N/m2"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        ' The wider gap sets the deflection-load paragraph apart from the two live-load lines
        ' above it within the same cell.
        InjiTop = InjiTop + 5
        W = "たわみ算定時の積載荷重"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "建築基準法施行令第８２条第４号の規定に基づき、建設省告示第１４５９号により以"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "下の数値とする。"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "　　積載荷重３　(たわみ用)　　　　　　 600N/m2"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        '罫線
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)


        '■ 6.積雪荷重
        '建築基準法施行令第８２条及び令第８６条の規定による。
        '    積雪の単位重量
        '　　　一般地　　20N/cm/m2
        '　　　多雪区域　30N/cm/m2(標準)*
        '　　　*印は特定行政庁の定める値によるが、標準として30N/cm/m2を採用する。
        InjiTop = InjiTop + 3.5
        ' Fixed text block; the load values are literals in the strings and are not computed from
        ' any field.
        W = "6.積雪荷重"
        X1 = PLeft + 7
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        W = "建築基準法施行令第８２条及び令第８６条の規定による。"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "　　積雪の単位重量"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "　　　一般地　　20N/cm/m2"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "　　　多雪区域　30N/cm/m2(標準)*"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "　　　*印は特定行政庁の定める値によるが、標準として30N/cm/m2を採用する。"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        '罫線
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)

        '■ 7.耐積雪等級
        '適用範囲：建築基準法施行令第８６条第２項に規定する多雪区域に建つ階数が２以下
        '　　　　　の木造建築物
        '等級１　　建築基準法施行令第８６条による積雪荷重による。
        '　　　　　スパン表の表示等級１
        '等級２　　建築基準法施行令第８６条による積雪荷重の1.2倍の積雪荷重による。
        '　　　　　スパン表の表示等級２
        InjiTop = InjiTop + 3.5
        ' Last section; after its final line the cursor is advanced once more so the closing rule
        ' sits below the text.
        W = "7.耐積雪等級"
        X1 = PLeft + 7
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        W = "適用範囲：建築基準法施行令第８６条第２項に規定する多雪区域に建つ階数が２以下"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "　　　　　の木造建築物"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "等級１　　建築基準法施行令第８６条による積雪荷重による。"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "　　　　　スパン表の表示等級１"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "等級２　　建築基準法施行令第８６条による積雪荷重の1.2倍の積雪荷重による。"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5
        W = "　　　　　スパン表の表示等級２"
        X1 = PLeft + 50
        Y1 = InjiTop - (mS.Height / 2)
        g.DrawString(W, Fnt3, Brushes.Black, X1, Y1)
        InjiTop = InjiTop + 3.5

        '罫線
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' The closing rules must come after the last row, because their lengths depend on the
        ' final InjiTop. The inner divider runs from the second block's start, and the outer
        ' borders run from the table top, to the bottom rule.
        g.DrawLine(pn, PLeft + 45, InjiWW2, PLeft + 45, InjiTop)
        g.DrawLine(pn, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(pn, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' Releases the remaining GDI+ objects; the Fnt3 disposed here is the 9-point body font.
        Fnt3.Dispose()
        pn.Dispose()
        sf.Dispose()


    End Sub

End Class
