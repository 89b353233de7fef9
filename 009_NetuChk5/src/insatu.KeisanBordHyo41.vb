' Draws, onto a millimetre-based Graphics page, the section on solar shading of openings (heading
' ハ－２) and the section on opening airtightness (heading ハ－３). The region code Chiiki chooses the
' table rows and thresholds. One method moves the shared vertical cursor InjiTop down row by row.
' It records the outer frame's top in InjiWW1 and the inner table's top in InjiWW2, then draws the
' vertical grid lines only after all rows, so they span the final height. When Chiiki is 3 it also
' prints the page header, the page number and, if YukoKigenChk2 is False, a silver watermark, and
' restarts InjiTop from PTop; for any other code it continues 5 mm below the InjiTop left by
' earlier drawing. It needs PLeft, PTop, InsatuFont, Komoku and PrintMaisu set beforehand, and it
' leaves InjiTop on the bottom border of the last frame.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every coordinate below is in millimetres, offset from PLeft and InjiTop. InjiTop marks the
    ''' vertical centre of the current text line, so each string is drawn half its measured height
    ''' above it. Rows follow one pattern: add 3.5 to reach the text line, draw the cells, then add
    ''' 3.5 and draw the row's bottom rule. That gives 7 mm per single-line row plus 3.5 mm for each
    ''' extra line. The Graphics object belongs to the caller and is not disposed here; the pen,
    ''' fonts and StringFormat made here are.
    ''' </summary>
    Private Sub KeisanBordHyo41(ByVal g As System.Drawing.Graphics)

        ' ペン作成
        Dim cPen As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim font As System.Drawing.Font
        ' PosX and PosY are the top-left point handed to DrawString, in millimetres, recomputed
        ' before each string.
        Dim PosX, PosY As Single

        Dim FontSize As Single
        ' Default StringFormat shared by every MeasureString call, so all measured sizes come from
        ' one layout setting.
        Dim stf As New System.Drawing.StringFormat()
        ' Holds a vertical position: the top of the rule at PLeft+19, set after the table as
        ' InjiWW2 + 10.5.
        Dim p1X As Single
        ' Last measured string size. Its Height centres text on InjiTop; its Width centres a cell
        ' or right-aligns the page label.
        Dim Wsize As SizeF


        '-----------------
        ' 共通処理
        '-----------------

        ' ペンの幅
        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter
        ' PageUnit must be set before any measuring or drawing, because it makes this 0.1 pen
        ' width, every offset and every MeasureString result millimetres; another unit would
        ' rescale the whole layout.
        cPen.Width = 0.1

        '文字サイズ設定
        FontSize = 20
        ' Starting font in the page face. Both paths below dispose and replace it before drawing,
        ' so only one Font object is alive at a time.
        font = New System.Drawing.Font(InsatuFont, FontSize, System.Drawing.FontStyle.Regular)

        ' Region 3 starts its page here: it draws the header lines, the page label and the
        ' optional watermark, and resets InjiTop from PTop instead of continuing it.
        If Chiiki = 3 Then
            ' Date string at 8 pt, 10 mm above PTop; the project name from Komoku(0) follows 3 mm
            ' lower in the same font.
            W = DATEprint
            FontSize = 8
            font.Dispose()
            font = New System.Drawing.Font(InsatuFont, FontSize, System.Drawing.FontStyle.Regular)
            PosX = PLeft
            PosY = PTop - 10
            g.DrawString(W, font, System.Drawing.Brushes.Black, PosX, PosY)


            W = Komoku(0)    '物件名
            PosX = PLeft
            PosY = PTop - 7
            g.DrawString(W, font, System.Drawing.Brushes.Black, PosX, PosY)

            ' A 10.5-point font used only for the page label; the 9-point body font is created
            ' after this block.
            FontSize = 10.5
            font.Dispose()
            font = New System.Drawing.Font(InsatuFont, FontSize, System.Drawing.FontStyle.Regular)
            ' Page label, for example PrintMaisu = 3 gives "- 3". The counter is raised after the
            ' text is built, so the next printed page shows "- 4".
            W = "- " & PrintMaisu & ""
            PrintMaisu += 1
            ' Measured so it can be right-aligned: PosX = PLeft + 175 − width puts the label's
            ' right edge 175 mm from PLeft whatever the digit count. The 1000 layout width far
            ' exceeds the label, so it does not wrap.
            Wsize = g.MeasureString(W, font, 1000, stf)
            PosX = PLeft + 175 - Wsize.Width
            PosY = PTop - 10
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

            ' When YukoKigenChk2 is False the same 72-point bold word is stamped five times down
            ' the page in silver. It is drawn before the table, so the black table text lands over
            ' it.
            If YukoKigenChk2 = False Then       '有効期限をチェックしない（yyyy=0000
                '文字サイズ設定
                FontSize = 72
                font.Dispose()
                ' The watermark face is fixed rather than taken from InsatuFont, so it looks the
                ' same whatever face the page uses.
                font = New System.Drawing.Font("ＭＳ ゴシック", FontSize, System.Drawing.FontStyle.Bold)
                W = "体験版"
                ' Measured once and reused for all five stamps, since the text and font do not
                ' change between them.
                Wsize = g.MeasureString(W, font, 5000, stf)

                ' The horizontal centre is 105 mm (210 / 2) from the page origin, not from PLeft.
                ' Each stamp is centred vertically on PTop + 40, 90, 140, 190 and 240, 50 mm
                ' apart.
                PosX = 210 / 2 - Wsize.Width / 2
                PosY = PTop + 40 - (Wsize.Height / 2)
                g.DrawString(W, font, Brushes.Silver, PosX, PosY)

                ' Same X for every copy; only the vertical centre moves down by 50 mm.
                PosX = 210 / 2 - Wsize.Width / 2
                PosY = PTop + 90 - (Wsize.Height / 2)
                g.DrawString(W, font, Brushes.Silver, PosX, PosY)

                PosX = 210 / 2 - Wsize.Width / 2
                PosY = PTop + 140 - (Wsize.Height / 2)
                g.DrawString(W, font, Brushes.Silver, PosX, PosY)

                PosX = 210 / 2 - Wsize.Width / 2
                PosY = PTop + 190 - (Wsize.Height / 2)
                g.DrawString(W, font, Brushes.Silver, PosX, PosY)

                PosX = 210 / 2 - Wsize.Width / 2
                PosY = PTop + 240 - (Wsize.Height / 2)
                g.DrawString(W, font, Brushes.Silver, PosX, PosY)

            End If
            ' Region 3 starts the section 15 mm below PTop, below the header lines at PTop − 10
            ' and PTop − 7.
            InjiTop = PTop + 15
        Else
            ' Other regions add to a page already in progress: the section starts 5 mm below
            ' wherever earlier drawing left the shared cursor.
            InjiTop = InjiTop + 5
        End If

        '文字サイズ設定
        FontSize = 9
        font.Dispose()
        ' Headings and table cells use this 9-point font in the page face; only the airtightness
        ' sentence may switch face further down.
        font = New System.Drawing.Font(InsatuFont, FontSize, System.Drawing.FontStyle.Regular)

        '見出し（インデックス）
        W = "*"
        ' An asterisk is measured only to get the 9-point line height, which left-aligned lines
        ' use as Wsize.Height / 2 to centre on InjiTop. Later cell measurements overwrite Wsize,
        ' but they are single 9-point lines too, so they give a single line's height as well.
        Wsize = g.MeasureString(W, font, 5000, stf)


        W = "ハ－２．開口部の日射遮蔽の基準"
        ' The section heading is indented 10 mm, and the outer frame's top rule follows 3.5 mm
        ' below it.
        PosX = PLeft + 10
        PosY = InjiTop - (Wsize.Height / 2)
        g.DrawString(W, font, Brushes.Black, PosX, PosY)
        InjiTop = InjiTop + 3.5
        ' InjiWW1 keeps the outer frame's top edge so the side borders can be drawn once the
        ' table's height is known.
        InjiWW1 = InjiTop
        g.DrawLine(cPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        '----
        InjiTop = InjiTop + 3.5
        ' Paragraph lines are broken by hand and stepped 4 mm apart, a little looser than the 3.5
        ' mm table rows. DrawString gets a point, not a rectangle, so nothing wraps on its own;
        ' edited wording must be split manually to stay inside the 180 mm frame.
        W = "夏期の日射熱が建物内部へ侵入し、室温の上昇や冷房負荷増大の原因とならないよう、次の基準に従い、開口部に日射遮"
        PosX = PLeft + 2
        PosY = InjiTop - (Wsize.Height / 2)
        g.DrawString(W, font, Brushes.Black, PosX, PosY)
        InjiTop = InjiTop + 4
        W = "蔽の措置を行うこと。"
        PosX = PLeft + 2
        PosY = InjiTop - (Wsize.Height / 2)
        g.DrawString(W, font, Brushes.Black, PosX, PosY)
        InjiTop = InjiTop + 4
        ' Leading full-width spaces do the indenting of numbered and lettered items, because every
        ' paragraph line starts at the same PosX of PLeft + 2.
        W = "　①各地域共通の基準"
        PosX = PLeft + 2
        PosY = InjiTop - (Wsize.Height / 2)
        g.DrawString(W, font, Brushes.Black, PosX, PosY)
        InjiTop = InjiTop + 4
        W = "　　　ａ．「付属部材」の基準"
        PosX = PLeft + 2
        PosY = InjiTop - (Wsize.Height / 2)
        g.DrawString(W, font, Brushes.Black, PosX, PosY)
        InjiTop = InjiTop + 4
        W = "　　　　　「付属部材」とは、レースカーテン等、内付けブラインド等、紙障子、外付けブラインド等の４種類をいい、"
        PosX = PLeft + 2
        PosY = InjiTop - (Wsize.Height / 2)
        g.DrawString(W, font, Brushes.Black, PosX, PosY)
        InjiTop = InjiTop + 4
        W = "　　　　　この順番に日射遮蔽の効果が高くなります。"
        PosX = PLeft + 2
        PosY = InjiTop - (Wsize.Height / 2)
        g.DrawString(W, font, Brushes.Black, PosX, PosY)
        InjiTop = InjiTop + 4
        W = "　　　ｂ．「庇、軒等」の基準"
        PosX = PLeft + 2
        PosY = InjiTop - (Wsize.Height / 2)
        g.DrawString(W, font, Brushes.Black, PosX, PosY)
        InjiTop = InjiTop + 4
        W = "　　　　　庇、軒又はその他オーバーハング型日除けで、東南から南を経て南西の方位に設置され、かつ外壁からの出寸"
        PosX = PLeft + 2
        PosY = InjiTop - (Wsize.Height / 2)
        g.DrawString(W, font, Brushes.Black, PosX, PosY)
        InjiTop = InjiTop + 4
        W = "　　　　　法(Z)がその下端から窓下端までの高さ寸法(Y1+Y2)の 0.3倍以上のものを有効とします。"
        PosX = PLeft + 2
        PosY = InjiTop - (Wsize.Height / 2)
        g.DrawString(W, font, Brushes.Black, PosX, PosY)
        InjiTop = InjiTop + 4
        ' The printed rule says overhang depth Z must be at least 0.3 × (Y1 + Y2); for Y1 + Y2 =
        ' 1500 that means Z ≥ 450 in the same unit.
        W = "　　　　　　　　Ｚ≧０．３×（Ｙ１＋Ｙ２）"
        PosX = PLeft + 2
        PosY = InjiTop - (Wsize.Height / 2)
        g.DrawString(W, font, Brushes.Black, PosX, PosY)
        ' A 4.5 mm step leaves a little extra space before sub-heading ②.
        InjiTop = InjiTop + 4.5
        W = "　②各地域の開口部の日射遮蔽の基準"
        PosX = PLeft + 2
        PosY = InjiTop - (Wsize.Height / 2)
        g.DrawString(W, font, Brushes.Black, PosX, PosY)
        InjiTop = InjiTop + 3.5
        ' InjiWW2 is the inner table's top edge. The table runs from PLeft+2 to PLeft+178, 2 mm
        ' inside the outer frame on each side.
        InjiWW2 = InjiTop
        g.DrawLine(cPen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)

        ' The first header line sits at InjiWW2 + 3.5 and holds the first part of each column
        ' title.
        InjiTop = InjiTop + 3.5
        ' Each header title is centred on its column's midpoint, for example 方位 on 7.5 = (2 + 13)
        ' / 2, which matches the vertical rules drawn after the table.
        W = "方位"
        Wsize = g.MeasureString(W, font, 5000, stf)
        PosX = PLeft + 7.5 - (Wsize.Width / 2)
        PosY = InjiTop - (Wsize.Height / 2)
        g.DrawString(W, font, Brushes.Black, PosX, PosY)

        ' Centred on 66.5 = (19 + 114) / 2, the midpoint of the specification column.
        W = "建具の仕様"
        Wsize = g.MeasureString(W, font, 5000, stf)
        PosX = PLeft + 66.5 - (Wsize.Width / 2)
        PosY = InjiTop - (Wsize.Height / 2)
        g.DrawString(W, font, Brushes.Black, PosX, PosY)

        ' The glass title is split over two header lines, both centred on 125 = (114 + 136) / 2.
        W = "ガラスの"
        Wsize = g.MeasureString(W, font, 5000, stf)
        PosX = PLeft + 125 - (Wsize.Width / 2)
        PosY = InjiTop - (Wsize.Height / 2)
        g.DrawString(W, font, Brushes.Black, PosX, PosY)

        ' The last column's title is centred on 157 = (136 + 178) / 2, but the cell text below it
        ' is left-aligned at 138.
        W = "付属部材／庇、軒等"
        Wsize = g.MeasureString(W, font, 5000, stf)
        PosX = PLeft + 157 - (Wsize.Width / 2)
        PosY = InjiTop - (Wsize.Height / 2)
        g.DrawString(W, font, Brushes.Black, PosX, PosY)

        ' The second header line holds only the rest of the glass title.
        InjiTop = InjiTop + 3.5
        W = "日射侵入率"
        Wsize = g.MeasureString(W, font, 5000, stf)
        PosX = PLeft + 125 - (Wsize.Width / 2)
        PosY = InjiTop - (Wsize.Height / 2)
        g.DrawString(W, font, Brushes.Black, PosX, PosY)

        ' The header's bottom rule lies at InjiWW2 + 10.5 (three 3.5 mm steps); the rule at
        ' PLeft+19 later starts from this same height.
        InjiTop = InjiTop + 3.5
        g.DrawLine(cPen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)

        ' The region code picks the row set: 1 or 2, 3, 4 or 5, and any other value falls to the
        ' final Else. Each branch ends with its last row's text drawn but no bottom rule; the
        ' shared code after End If adds it.
        If Chiiki = 1 Or Chiiki = 2 Then     '--地域区分

            ' Regions 1 and 2 use a single orientation group covering all directions, with two
            ' options.
            InjiTop = InjiTop + 3.5
            W = "全方位"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 7.5 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

            ' Option letters are centred at 16 in the 13–19 column; the specification text starts
            ' at 21 and the requirement text at 138, both left-aligned.
            W = "イ"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 16 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

            ' Left-aligned text needs only the row height, so the Wsize measured for the letter is
            ' reused instead of measuring this string.
            W = "問わない"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

            ' The rate is measured because it is centred on 125 in the glass column.
            W = "0.66以下"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 125 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

            W = "不要"
            PosX = PLeft + 138
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

            InjiTop = InjiTop + 3.5
            ' Rules starting at PLeft+13 separate options inside one orientation group and leave
            ' the orientation cell open; rules from PLeft+2 close a whole group.
            g.DrawLine(cPen, PLeft + 13, InjiTop, PLeft + 178, InjiTop)

            '---
            InjiTop = InjiTop + 3.5
            W = "ロ"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 16 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

            W = "問わない"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

            W = "問わない"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 125 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

            W = "付属部材又は庇、軒等"
            PosX = PLeft + 138
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

        ElseIf Chiiki = 3 Then     '--地域区分

            ' Region 3: the due-north ±30° group has three options and the other-orientation group
            ' has nine, several of them two or three text lines tall.
            InjiTop = InjiTop + 3.5
            W = "真北"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 7.5 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

            W = "イ"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 16 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

            ' The specification text begins on the same line as the group label and option letter.
            W = "・一方が「木製又はプラスチック製」の二重窓"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

            W = "0.70以下"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 125 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

            W = "不要"
            PosX = PLeft + 138
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

            InjiTop = InjiTop + 3.5
            ' The orientation label continues on the row's second line, so 真北 and ±30° stack in
            ' the first column as one two-line label.
            W = "±30°"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 7.5 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "・「木製又はプラスチック製」の一重窓又は框ドア"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            ' Each extra line of a tall row adds only 3.5 mm, so the row's bottom rule still falls
            ' 3.5 mm under its last text line.
            InjiTop = InjiTop + 3.5
            W = "・「木又はプラスチックと金属との複合材料製」の"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            InjiTop = InjiTop + 3.5
            W = "　一重窓又は框ドア"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

            InjiTop = InjiTop + 3.5
            g.DrawLine(cPen, PLeft + 13, InjiTop, PLeft + 178, InjiTop)
            '---
            InjiTop = InjiTop + 3.5
            ' Option ロ: the rate and requirement sit on its first line, and the second
            ' specification line follows below them.
            W = "ロ"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 16 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "・枠が「金属製熱遮断構造」の二重窓"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "0.62以下"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 125 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "不要"
            PosX = PLeft + 138
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            InjiTop = InjiTop + 3.5
            W = "・枠及び框が「金属製熱遮断構造」の一重窓又は框ドア"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

            InjiTop = InjiTop + 3.5
            g.DrawLine(cPen, PLeft + 13, InjiTop, PLeft + 178, InjiTop)
            '---
            InjiTop = InjiTop + 3.5
            W = "ハ"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 16 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "問わない"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "問わない"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 125 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "付属部材"
            PosX = PLeft + 138
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            InjiTop = InjiTop + 3.5
            ' A full-width rule from PLeft+2 ends the due-north group before the other-orientation
            ' group begins.
            g.DrawLine(cPen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)
            '---
            InjiTop = InjiTop + 3.5
            ' 上記 and 以外 go on consecutive lines, forming the two-line label of the second group in
            ' the first column.
            W = "上記"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 7.5 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "イ"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 16 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "・一方が「木製又はプラスチック製」の二重窓"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "0.57以下"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 125 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "不要"
            PosX = PLeft + 138
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            InjiTop = InjiTop + 3.5
            W = "以外"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 7.5 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "・「木製又はプラスチック製」の一重窓又は框ドア"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            InjiTop = InjiTop + 3.5
            W = "・「木又はプラスチックと金属との複合材料製」の"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            InjiTop = InjiTop + 3.5
            W = "　一重窓又は框ドア"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)


            InjiTop = InjiTop + 3.5
            g.DrawLine(cPen, PLeft + 13, InjiTop, PLeft + 178, InjiTop)
            '--
            InjiTop = InjiTop + 3.5
            W = "ロ"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 16 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "・枠が「金属製熱遮断構造」の二重窓"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "0.51以下"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 125 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "不要"
            PosX = PLeft + 138
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            InjiTop = InjiTop + 3.5
            W = "・枠及び框が「金属製熱遮断構造」の一重窓又は框ドア"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            InjiTop = InjiTop + 3.5
            g.DrawLine(cPen, PLeft + 13, InjiTop, PLeft + 178, InjiTop)
            '---
            InjiTop = InjiTop + 3.5
            W = "ハ"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 16 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "・一方が「木製又はプラスチック製」の二重窓"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "問わない"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 125 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "付属部材又は庇、軒等"
            PosX = PLeft + 138
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            InjiTop = InjiTop + 3.5
            g.DrawLine(cPen, PLeft + 13, InjiTop, PLeft + 178, InjiTop)
            '---
            InjiTop = InjiTop + 3.5
            ' ニ and ホ share the metal thermal-break double window and split at a rate of 0.69.
            ' Below 0.69 the row names 付属部材又は庇、軒等; at 0.69 or above, rows ホ and ヘ name stricter
            ' combinations.
            W = "ニ"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 16 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "・枠が「金属製熱遮断構造」の二重窓"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "0.69未満"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 125 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "付属部材又は庇、軒等"
            PosX = PLeft + 138
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            InjiTop = InjiTop + 3.5
            g.DrawLine(cPen, PLeft + 13, InjiTop, PLeft + 178, InjiTop)
            '--
            InjiTop = InjiTop + 3.5
            W = "ホ"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 16 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            ' 同上 stands for the specification of the row above; only the rate and the requirement
            ' change.
            W = "　同上"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "0.69以上"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 125 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "付属部材(ﾚｰｽｶｰﾃﾝ以外)"
            PosX = PLeft + 138
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            InjiTop = InjiTop + 3.5
            g.DrawLine(cPen, PLeft + 13, InjiTop, PLeft + 178, InjiTop)
            '--
            InjiTop = InjiTop + 3.5
            W = "ヘ"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 16 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "　同上"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "0.69以上"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 125 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "付属部材及び庇、軒等"
            PosX = PLeft + 138
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            InjiTop = InjiTop + 3.5
            g.DrawLine(cPen, PLeft + 13, InjiTop, PLeft + 178, InjiTop)
            '---
            InjiTop = InjiTop + 3.5
            ' チ, リ and ヌ repeat the same 0.69 split for single windows or framed doors whose
            ' frames are metal thermal-break.
            W = "チ"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 16 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "・枠及び框が「金属製熱遮断構造」の一重窓又は框ドア"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

            W = "0.69未満"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 125 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "付属部材又は庇、軒等"
            PosX = PLeft + 138
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            InjiTop = InjiTop + 3.5
            g.DrawLine(cPen, PLeft + 13, InjiTop, PLeft + 178, InjiTop)
            '---
            InjiTop = InjiTop + 3.5
            W = "リ"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 16 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "　同上"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "0.69以上"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 125 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "付属部材(ﾚｰｽｶｰﾃﾝ以外)"
            PosX = PLeft + 138
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            InjiTop = InjiTop + 3.5
            g.DrawLine(cPen, PLeft + 13, InjiTop, PLeft + 178, InjiTop)
            '--
            InjiTop = InjiTop + 3.5
            W = "ヌ"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 16 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "　同上"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "0.69以上"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 125 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "付属部材及び庇、軒等"
            PosX = PLeft + 138
            PosY = InjiTop - (Wsize.Height / 2)
            ' No rule after the final option; the common code after End If draws the table's
            ' bottom line.
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            '--

        ElseIf Chiiki = 4 Or Chiiki = 5 Then     '--地域区分
            ' Regions 4 and 5 use two options for due north ±30° and four for other orientations,
            ' with rates of 0.60, 0.49 and 0.66 printed.
            InjiTop = InjiTop + 3.5
            W = "真北"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 7.5 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

            W = "イ"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 16 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

            W = "問わない"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

            W = "0.60以下"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 125 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

            W = "不要"
            PosX = PLeft + 138
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

            InjiTop = InjiTop + 3.5
            g.DrawLine(cPen, PLeft + 13, InjiTop, PLeft + 178, InjiTop)

            '---
            InjiTop = InjiTop + 3.5
            ' The ±30° part of the orientation label shares the line of option ロ, so the group's
            ' two rows carry the two halves of the label.
            W = "±30°"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 7.5 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "ロ"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 16 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "問わない"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "問わない"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 125 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "付属部材"
            PosX = PLeft + 138
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            InjiTop = InjiTop + 3.5
            ' This full-width rule closes the due-north group for regions 4 and 5.
            g.DrawLine(cPen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)
            '---
            InjiTop = InjiTop + 3.5
            W = "上記"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 7.5 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "イ"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 16 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "問わない"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "0.49以下"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 125 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "不要"
            PosX = PLeft + 138
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            InjiTop = InjiTop + 3.5
            g.DrawLine(cPen, PLeft + 13, InjiTop, PLeft + 178, InjiTop)
            '----
            InjiTop = InjiTop + 3.5
            W = "以外"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 7.5 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "ロ"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 16 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "・二重窓"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            ' Options ロ, ハ and ホ print the same two-line window specification and split at 0.66.
            ' Below it one of the two measures is listed; at or above it the stricter requirement
            ' texts follow.
            W = "0.66未満"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 125 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "付属部材又は庇、軒等"
            PosX = PLeft + 138
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            ' The second specification line of this option; its rate and requirement stay on the
            ' first line.
            InjiTop = InjiTop + 3.5
            W = "・複層ガラス入りの一重窓又は框ドア"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            InjiTop = InjiTop + 3.5
            g.DrawLine(cPen, PLeft + 13, InjiTop, PLeft + 178, InjiTop)
            '----
            InjiTop = InjiTop + 3.5
            W = "ハ"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 16 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "・二重窓"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "0.66以上"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 125 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "付属部材(ﾚｰｽｶｰﾃﾝ以外)"
            PosX = PLeft + 138
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            InjiTop = InjiTop + 3.5
            W = "・複層ガラス入りの一重窓又は框ドア"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

            InjiTop = InjiTop + 3.5
            g.DrawLine(cPen, PLeft + 13, InjiTop, PLeft + 178, InjiTop)
            '---
            InjiTop = InjiTop + 3.5
            W = "ホ"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 16 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "・二重窓"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "0.66以上"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 125 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "付属部材及び庇、軒等"
            PosX = PLeft + 138
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            InjiTop = InjiTop + 3.5
            W = "・複層ガラス入りの一重窓又は框ドア"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

        Else
            ' Any other region code, including values outside 1 to 5, draws this set: two
            ' due-north options, then four for other orientations built around a 0.43 rate.
            InjiTop = InjiTop + 3.5
            W = "真北"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 7.5 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

            W = "イ"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 16 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

            W = "問わない"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

            W = "0.66以下"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 125 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

            W = "不要"
            PosX = PLeft + 138
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)

            InjiTop = InjiTop + 3.5
            g.DrawLine(cPen, PLeft + 13, InjiTop, PLeft + 178, InjiTop)
            '--
            InjiTop = InjiTop + 3.5
            W = "±30°"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 7.5 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "ロ"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 16 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "問わない"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "問わない"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 125 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "付属部材"
            PosX = PLeft + 138
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            InjiTop = InjiTop + 3.5
            g.DrawLine(cPen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)
            '--
            InjiTop = InjiTop + 3.5
            W = "上記"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 7.5 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "イ"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 16 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "問わない"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "0.43以下"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 125 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "不要"
            PosX = PLeft + 138
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            InjiTop = InjiTop + 3.5
            g.DrawLine(cPen, PLeft + 13, InjiTop, PLeft + 178, InjiTop)
            '--
            InjiTop = InjiTop + 3.5
            W = "以外"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 7.5 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "ロ"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 16 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "・一重窓又は框ドア"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            ' ロ prints 0.43超える, the counterpart of 0.43以下 in the option just above.
            W = "0.43超える"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 125 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "付属部材又は庇、軒等"
            PosX = PLeft + 138
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            InjiTop = InjiTop + 3.5
            ' The bracketed glass types qualify the single-window specification on the line above,
            ' and recur under ハ and ニ.
            W = "（遮熱複層ガラス又は熱線反射ガラス）"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            InjiTop = InjiTop + 3.5
            g.DrawLine(cPen, PLeft + 13, InjiTop, PLeft + 178, InjiTop)
            '--
            InjiTop = InjiTop + 3.5
            W = "ハ"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 16 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "・一重窓又は框ドア"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "問わない"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 125 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            ' The requirement text here is split across the row's two lines at the same X of PLeft
            ' + 138, with its second half drawn on the next line.
            W = "付属部材(ﾚｰｽｶｰﾃﾝ、"
            PosX = PLeft + 138
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            InjiTop = InjiTop + 3.5
            W = "（遮熱複層ガラス又は熱線反射ガラス）"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "内付けﾌﾞﾗｲﾝﾄﾞ以外"
            PosX = PLeft + 138
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            InjiTop = InjiTop + 3.5
            g.DrawLine(cPen, PLeft + 13, InjiTop, PLeft + 178, InjiTop)
            '--
            InjiTop = InjiTop + 3.5
            W = "ニ"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 16 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "・一重窓又は框ドア"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "問わない"
            Wsize = g.MeasureString(W, font, 5000, stf)
            PosX = PLeft + 125 - (Wsize.Width / 2)
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            W = "付属部材及び庇、軒等"
            PosX = PLeft + 138
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
            InjiTop = InjiTop + 3.5
            W = "（遮熱複層ガラス又は熱線反射ガラス）"
            PosX = PLeft + 21
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)


        End If

        ' p1X = InjiWW2 + 10.5 is the header's bottom rule, where the PLeft+19 line begins; for
        ' example InjiWW2 = 100 gives 110.5.
        p1X = InjiWW2 + 10.5
        ' One more 3.5 mm step puts the bottom rule under the last text line of whichever region
        ' branch ran.
        InjiTop = InjiTop + 3.5
        g.DrawLine(cPen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)
        '縦線
        g.DrawLine(cPen, PLeft + 2, InjiWW2, PLeft + 2, InjiTop)

        ' Column rules at 2, 13, 19, 114, 136 and 178 mm from PLeft bound the orientation, option
        ' letter, specification, rate and requirement columns. All of them run from the table top
        ' at InjiWW2 except the one at PLeft+19.
        g.DrawLine(cPen, PLeft + 13, InjiWW2, PLeft + 13, InjiTop)

        ' It starts at p1X, so the letter column has no rule inside the header and the
        ' specification title spans 13 to 114.
        g.DrawLine(cPen, PLeft + 19, p1X, PLeft + 19, InjiTop)

        g.DrawLine(cPen, PLeft + 114, InjiWW2, PLeft + 114, InjiTop)

        g.DrawLine(cPen, PLeft + 136, InjiWW2, PLeft + 136, InjiTop)

        g.DrawLine(cPen, PLeft + 178, InjiWW2, PLeft + 178, InjiTop)

        ' The outer frame closes 2 mm below the table, and its side borders run up to InjiWW1,
        ' recorded above the paragraph text.
        InjiTop = InjiTop + 2
        g.DrawLine(cPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(cPen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(cPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)


        '------------
        '-------------
        '---------
        InjiTop = InjiTop + 5
        W = "ハ－３．開口部の気密性能の基準"
        PosX = PLeft + 10
        PosY = InjiTop - (Wsize.Height / 2)
        g.DrawString(W, font, Brushes.Black, PosX, PosY)
        InjiTop = InjiTop + 3.5
        InjiWW1 = InjiTop
        g.DrawLine(cPen, PLeft, InjiTop, PLeft + 180, InjiTop)


        ' For these two fixed-pitch faces the long airtightness sentence switches to the matching
        ' proportional face at the same 9-point size; any other InsatuFont stays as it is.
        If InsatuFont = "ＭＳ ゴシック" Then
            font.Dispose()
            font = New System.Drawing.Font("ＭＳ Ｐゴシック", FontSize, System.Drawing.FontStyle.Regular)
        End If
        If InsatuFont = "ＭＳ 明朝" Then
            font.Dispose()
            font = New System.Drawing.Font("ＭＳ Ｐ明朝", FontSize, System.Drawing.FontStyle.Regular)
        End If

        ' Regions 1 and 2 get the A-4 airtightness grade sentence; every other code, including 3
        ' to 5 and unlisted values, gets the A-3 sentence.
        If Chiiki = 1 Or Chiiki = 2 Then     '--地域区分
            InjiTop = InjiTop + 3.5
            W = "Ⅰ・Ⅱ地域は、開口部にJISA4706に定める気密性等級がＡ－４以上のサッシを用い、開口部の気密を高めること。"
            PosX = PLeft + 2
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
        Else
            ' This sentence names regions Ⅲ to Ⅵ, and every code other than 1 or 2 prints it.
            InjiTop = InjiTop + 3.5
            W = "Ⅲ・Ⅳ・Ⅴ・Ⅵ地域は、開口部にJISA4706に定める気密性等級がＡ－３以上のサッシを用い、開口部の気密高めること。"
            PosX = PLeft + 2
            PosY = InjiTop - (Wsize.Height / 2)
            g.DrawString(W, font, Brushes.Black, PosX, PosY)
        End If

        ' Restores the page face in case the proportional swap above ran; this font is released
        ' together with the pen and StringFormat just below.
        font.Dispose()
        font = New System.Drawing.Font(InsatuFont, FontSize, System.Drawing.FontStyle.Regular)

        ' The second frame is a single 7 mm row: 3.5 mm down to the sentence, then 3.5 mm to the
        ' bottom rule. Its sides run from InjiWW1, and InjiTop is left on this rule for whatever
        ' the caller draws next.
        InjiTop = InjiTop + 3.5
        g.DrawLine(cPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        '縦線
        g.DrawLine(cPen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(cPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        ' Release the GDI+ objects created in this method; the caller's Graphics is left open.
        font.Dispose()
        cPen.Dispose()
        stf.Dispose()
    End Sub

End Class
