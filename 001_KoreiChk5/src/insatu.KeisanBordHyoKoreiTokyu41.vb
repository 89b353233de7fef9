' Prints one page section onto the supplied Graphics: a titled, framed block of handrail
' installation rules containing two ruled tables, one mapping rooms to the handrail each needs and
' one mapping fall-risk spaces and wall or sill heights to the height the rail must reach. The
' whole method runs on one vertical cursor, InjiTop, which is not declared here. It must hold the
' first text line's centre, in millimetres, on entry. Each step moves it down, and on return it
' sits on the frame's bottom rule, so the caller can keep printing below. PLeft gives the left
' edge, InsatuFont the font family and W holds every drawn string. InjiWW1, InjiWW2 and InjiWW3
' keep the y positions where the frame and each table start, because their vertical rules can only
' be drawn once the last row has fixed the bottom edge.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub KeisanBordHyoKoreiTokyu41(ByVal g As Graphics)
        Dim p As New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Hu As Font, FontHeight As Single

        FontHeight = 20
        Hu = New Font(InsatuFont, FontHeight, FontStyle.Regular)
        Dim Layout1X, Layout1Y As Single
        Dim drawFormat = New StringFormat
        ' After this, every coordinate is in millimetres, including PLeft, InjiTop and all the
        ' offsets below. The change is made on the caller's Graphics and is never undone, so it is
        ' still in effect after the method returns.
        g.PageUnit = GraphicsUnit.Millimeter
        ' The width is in page units, so once PageUnit is set this gives 0.1 mm hairlines for
        ' every rule in the section.
        p.Width = 0.1

        Hu.Dispose()
        FontHeight = 9
        Hu = New Font(InsatuFont, FontHeight, FontStyle.Regular)
        W = "*"
        ' A single "*" gives the height of one text line. Each left-aligned line below subtracts
        ' half of this from InjiTop so the text is centred vertically on the cursor. For example,
        ' with a height of 4 mm and InjiTop at 100, the text is drawn from y = 98.
        Dim sz1 = g.MeasureString(W, Hu, 1000, drawFormat)

        W = "ニ．手すりの設置の基準"
        ' The title sits above the frame. It is centred on the incoming InjiTop, and the frame's
        ' top rule is drawn 4 mm lower.
        Layout1X = PLeft + 10 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)

        InjiTop = InjiTop + 4
        ' This is the top of the outer frame. The side rules at the end of the method run from
        ' here to the final bottom rule.
        InjiWW1 = InjiTop
        ' The outer frame runs the full 180 mm from PLeft. The tables inside are inset 2 mm on
        ' each side, from PLeft+2 to PLeft+178.
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "・手すりは、次の基準を満たすこと。"
        Layout1X = PLeft + 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)

        ' Successive lines of a paragraph are 4 mm apart. Each table row uses 3.5 mm down to its
        ' rule and another 3.5 mm to the next row's centre, a 7 mm pitch.
        InjiTop = InjiTop + 4
        W = "　①手すりの設置基準（転落防止以外）"
        Layout1X = PLeft + 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        InjiTop = InjiTop + 4
        W = "　　・日常生活空間内の便所、浴室、玄関、脱衣室は、下表の手すりの設置の基準を満たして下さい。"
        Layout1X = PLeft + 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)

        InjiTop = InjiTop + 4
        W = "　　・階段は、日常生活空間内外にかかわらず下表の手すりの設置の基準を満たして下さい。"
        Layout1X = PLeft + 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)

        InjiTop = InjiTop + 3.5
        ' This marks the top of the first table, which the vertical rules after its last row use.
        ' The second table later reuses this variable, so those rules must be drawn before it is
        ' overwritten.
        InjiWW2 = InjiTop
        g.DrawLine(p, PLeft + 2, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "空間"
        ' Header cells are centred horizontally by subtracting half the measured width from the
        ' column centre. The 5000 mm layout width is large enough that none of these strings wraps
        ' when measured.
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        ' PLeft+22 is the midpoint of the first column, which runs between the rules at PLeft+2
        ' and PLeft+42.
        Layout1X = PLeft + 22 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        W = "手すりの設置基準"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        ' PLeft+110 is the midpoint of the criteria column between PLeft+42 and PLeft+178. For
        ' example, a header 30 mm wide starts at PLeft+95.
        Layout1X = PLeft + 110 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft + 2, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "階段"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 22 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        ' sz1 now holds the size of the last header text, so "*" is measured again to get back a
        ' one-line height. The criteria lines that follow are left-aligned at PLeft+46 and use
        ' only this height.
        W = "*"
        sz1 = g.MeasureString(W, Hu, 1000, drawFormat)
        W = "少なくとも片側に手すりを設置"
        Layout1X = PLeft + 46 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        ' This cell spans three lines. The cursor moves 4 mm for each extra line, and the row's
        ' bottom rule still follows 3.5 mm below the last one.
        InjiTop = InjiTop + 4
        W = "勾配が４５°を超える場合は両側に手すりを設置"
        Layout1X = PLeft + 46 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        InjiTop = InjiTop + 4
        W = "（踏面の先端からの高さが７００mmから９００mmの位置）"
        Layout1X = PLeft + 46 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)

        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft + 2, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "便所"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 22 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        ' Each row follows the same pattern: centre the room name in column one, reset sz1 to a
        ' one-line height, then draw the criterion left-aligned.
        W = "*"
        sz1 = g.MeasureString(W, Hu, 1000, drawFormat)
        W = "立ち座りのための手すりを設置"
        Layout1X = PLeft + 46 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft + 2, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "浴室"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 22 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)

        W = "*"
        sz1 = g.MeasureString(W, Hu, 1000, drawFormat)
        W = "浴槽出入りのための手すりを設置"
        Layout1X = PLeft + 46 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft + 2, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "玄関"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 22 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)

        W = "*"
        sz1 = g.MeasureString(W, Hu, 1000, drawFormat)
        W = "上がりがまち部の昇降や靴等の脱着のための手すりを設置"
        Layout1X = PLeft + 46 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft + 2, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "脱衣室"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 22 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)

        W = "*"
        sz1 = g.MeasureString(W, Hu, 1000, drawFormat)
        W = "衣服の脱着のための手すりを設置"
        Layout1X = PLeft + 46 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        InjiTop = InjiTop + 3.5
        ' The last row's bottom rule is the lower edge of the first table. The cursor stays on it,
        ' so the next paragraph is measured from this rule.
        g.DrawLine(p, PLeft + 2, InjiTop, PLeft + 178, InjiTop)

        ' The vertical rules are drawn only now, from InjiWW2 down to the bottom rule just drawn:
        ' the left edge, the divider at PLeft+42 and the right edge.
        g.DrawLine(p, PLeft + 2, InjiWW2, PLeft + 2, InjiTop)
        g.DrawLine(p, PLeft + 42, InjiWW2, PLeft + 42, InjiTop)
        g.DrawLine(p, PLeft + 178, InjiWW2, PLeft + 178, InjiTop)

        InjiTop = InjiTop + 4
        W = "　②手すりの設置基準（転落防止）"
        ' sz1 still holds the one-line height from the last "*" measurement, so these paragraph
        ' lines are centred like the ones above the first table.
        Layout1X = PLeft + 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        InjiTop = InjiTop + 4
        W = "　　ａ．転落防止のための手すりの設置箇所・設置高さの基準"
        Layout1X = PLeft + 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        InjiTop = InjiTop + 4
        W = "　　　・下表の空間毎に、腰壁や窓台の高さに応じて、必要な高さに達するよう、手摺りを設置して下さい。"
        Layout1X = PLeft + 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        InjiTop = InjiTop + 4
        W = "　　　・ただし高さ１m以下の階段部分にはこの基準は適用されません。"
        Layout1X = PLeft + 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)

        InjiTop = InjiTop + 3.5
        ' InjiWW2 is reused as the top of the second table. This is safe only because the first
        ' table's vertical rules have already been drawn.
        InjiWW2 = InjiTop
        g.DrawLine(p, PLeft + 2, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "空間"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        ' The second table's columns are bounded by rules at PLeft+2, 32, 38, 118 and 178.
        ' PLeft+17 is the midpoint of the space-name column.
        Layout1X = PLeft + 17 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)

        W = "腰壁又は窓台の高さ"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        ' PLeft+75 is the midpoint of PLeft+32 and PLeft+118. This header therefore spans both the
        ' letter column and the height-range column, because the divider at PLeft+38 only starts
        ' below the header row.
        Layout1X = PLeft + 75 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)

        W = "手すりが達する高さ"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 148 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)

        InjiTop = InjiTop + 3.5
        ' InjiWW3 is the bottom of the header row. The divider at PLeft+38 starts here, so the
        ' header cell above it is left merged.
        InjiWW3 = InjiTop
        g.DrawLine(p, PLeft + 2, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "イ"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        ' PLeft+35 centres the row letter in the narrow column between PLeft+32 and PLeft+38.
        Layout1X = PLeft + 35 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        W = "６５０mm ≦ 腰壁の高さ ＜ １１００mm"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        ' PLeft+78 is the midpoint of the range column between PLeft+38 and PLeft+118. PLeft+148
        ' is the midpoint of PLeft+118 and PLeft+178.
        Layout1X = PLeft + 78 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        W = "床面から１１００mm以上"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 148 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        InjiTop = InjiTop + 3.5
        ' Inside a group, rules start at PLeft+32 instead of PLeft+2. This leaves the space-name
        ' cell open across all three rows of the group.
        g.DrawLine(p, PLeft + 32, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5

        ' The space name is drawn with the middle row of its group, so it sits roughly at the
        ' vertical centre of the merged cell.
        W = "バルコニー"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 17 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)

        W = "ロ"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 35 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        W = "３００mm ≦ 腰壁の高さ ＜ 　６５０mm"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 78 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        W = "腰壁から　８００mm以上"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 148 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)

        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft + 32, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "ハ"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 35 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        ' The leading full-width spaces pad this centred string to about the width of the range
        ' strings above it, so that the words in the range column line up.
        W = "　　　　 　 腰壁の高さ ＜ 　３００mm"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 78 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        W = "床面から１１００mm以上"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 148 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        InjiTop = InjiTop + 3.5

        ' A full-width rule closes each group of three rows, including the space-name column.
        g.DrawLine(p, PLeft + 2, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "イ"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 35 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        W = "６５０mm ≦ 窓台の高さ ＜ 　８００mm"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 78 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        W = "床面から　８００mm以上"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 148 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft + 32, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "２階の窓"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 17 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)

        W = "ロ"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 35 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        W = "３００mm ≦ 窓台の高さ ＜ 　６５０mm"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 78 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        W = "窓台から　８００mm以上"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 148 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)

        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft + 32, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "ハ"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 35 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        W = "　　　　 　 窓台の高さ ＜ 　３００mm"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 78 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        W = "床面から１１００mm以上"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 148 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        InjiTop = InjiTop + 3.5

        g.DrawLine(p, PLeft + 2, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "イ"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 35 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        W = "６５０mm ≦ 窓台の高さ ＜ 　８００mm"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 78 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        W = "床面から１１００mm以上"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 148 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft + 32, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "３階の窓"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 17 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)

        W = "ロ"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 35 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        W = "３００mm ≦ 窓台の高さ ＜ 　６５０mm"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 78 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        W = "窓台から　８００mm以上"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 148 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)

        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft + 32, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "ハ"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 35 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        W = "　　　　 　 窓台の高さ ＜ 　３００mm"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 78 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        W = "床面から１１００mm以上"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 148 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        InjiTop = InjiTop + 3.5

        g.DrawLine(p, PLeft + 2, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "廊下及び階段"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 17 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)

        ' These two continuation lines are placed 4 mm and 8 mm below the cursor without moving
        ' it, so the label runs into the next row. No rule crosses the label, because separators
        ' inside the group start at PLeft+32.
        W = "（開放されている"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 17 - sz1.Width / 2 : Layout1Y = InjiTop + 4 - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)

        W = "　　側に限る）　"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 17 - sz1.Width / 2 : Layout1Y = InjiTop + 8 - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)

        W = "イ"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 35 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        W = "６５０mm ≦ 窓台の高さ ＜ 　８００mm"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 78 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        W = "床面（踏面先端）から"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 148 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        ' This row is two lines tall because of the wrapped height text. The 4 mm step here moves
        ' the row's bottom rule down by the same amount.
        InjiTop = InjiTop + 4
        W = "　　　　　８００mm以上"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 148 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)

        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft + 32, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "ロ"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 35 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        W = "　　　　 　 窓台の高さ ＜ 　６５０mm"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 78 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        W = "腰壁から　８００mm以上"
        sz1 = g.MeasureString(W, Hu, 5000, drawFormat)
        Layout1X = PLeft + 148 - sz1.Width / 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        InjiTop = InjiTop + 3.5

        ' The full-width rule below the last group is the bottom of the second table, and all of
        ' its vertical rules end here.
        g.DrawLine(p, PLeft + 2, InjiTop, PLeft + 178, InjiTop)

        ' The outer edges and the space-name divider run from InjiWW2, so they also pass through
        ' the header row.
        g.DrawLine(p, PLeft + 2, InjiWW2, PLeft + 2, InjiTop)
        g.DrawLine(p, PLeft + 32, InjiWW2, PLeft + 32, InjiTop)

        ' The letter-column divider starts at InjiWW3, which keeps the merged header cell above
        ' it. The divider at PLeft+118 starts from the table top, because the required-height
        ' header has its own cell.
        g.DrawLine(p, PLeft + 38, InjiWW3, PLeft + 38, InjiTop)
        g.DrawLine(p, PLeft + 118, InjiWW2, PLeft + 118, InjiTop)
        g.DrawLine(p, PLeft + 178, InjiWW2, PLeft + 178, InjiTop)

        InjiTop = InjiTop + 4
        ' sz1 again holds the size of a table cell's text, so it is reset to a one-line height
        ' before the final left-aligned paragraph.
        W = "*"
        sz1 = g.MeasureString(W, Hu, 1000, drawFormat)
        W = "　　ｂ．転落防止のための手すりの手すり子の内法寸法の基準"
        Layout1X = PLeft + 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)
        InjiTop = InjiTop + 4
        W = "　　　・転落防止のための手すりの手すり子の内法寸法を１１０mm以下として下さい。"
        Layout1X = PLeft + 2 : Layout1Y = InjiTop - sz1.Height / 2
        g.DrawString(W, Hu, Brushes.Black, Layout1X, Layout1Y)

        InjiTop = InjiTop + 3.5
        ' This full-width rule is the bottom of the outer frame, and InjiTop is left on it when
        ' the method returns.
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' The frame's side rules are drawn last, at PLeft and PLeft+180, from the top rule saved
        ' in InjiWW1 down to the bottom rule.
        g.DrawLine(p, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(p, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' Only the objects created in this method are released here. Brushes.Black is a shared
        ' system brush, so it is not disposed.
        Hu.Dispose()
        drawFormat.Dispose()
        p.Dispose()

    End Sub

End Class
