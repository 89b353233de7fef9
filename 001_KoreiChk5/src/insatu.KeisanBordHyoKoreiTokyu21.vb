' Draws one block of a printed report, in millimetres, on the caller's Graphics. The block holds a
' heading, notes, a two-column table of handrail rules per room, a fall-prevention table with
' three condition rows per space, and a closing note, all inside an outer frame. Every line is
' placed by advancing the shared vertical cursor InjiTop in fixed steps, so whatever the caller
' draws next continues below this block. The tops of the tables are kept in InjiWW1, InjiWW2 and
' InjiWW3 so that vertical rules can be drawn after the rows, once the bottom is known. The method
' reads PLeft and InsatuFont and overwrites W, all declared outside it.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects InjiTop to hold the vertical position where the heading's centre should fall, and
    ''' PLeft to hold the left edge of a block 180 mm wide. On return InjiTop sits exactly on the
    ''' outer frame's bottom rule, with no gap added below it, so a caller adding more content must
    ''' step it down first.
    ''' </summary>
    Private Sub KeisanBordHyoKoreiTokyu21(g As Graphics)

        'シミュレート印刷
        Dim myPen As Pen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))                               'クレヨン生成
        Dim fnt As Font
        Dim fontSize As Single
        fontSize = 20                                                                                   'フォントサイズ
        fnt = New Font(InsatuFont, fontSize, FontStyle.Regular)
        Dim PrtX, PrtY As Single
        Dim sf As StringFormat = New StringFormat()
        ' Sets the caller's Graphics to millimetres, so every coordinate and step below is in mm,
        ' such as 180 for the block width and 3.5 or 4 for line steps. The setting is not
        ' restored, so the caller's later drawing on the same Graphics also stays in millimetres.
        g.PageUnit = GraphicsUnit.Millimeter                                                            'ミリメートル指定
        ' Pen width is read in page units, so after the switch to millimetres this gives a 0.1 mm
        ' hairline for all the table rules.
        myPen.Width = 0.1                                                                               'クレヨンの太さ
        fontSize = 9                                                                                    '印刷フォントサイズ
        fnt.Dispose()
        ' The font size is in points whatever PageUnit is, so text stays 9 pt while positions are
        ' in millimetres; only this 9 pt font draws any text.
        fnt = New Font(InsatuFont, fontSize, FontStyle.Regular)
        ' W is a shared string reused as the text buffer for every line drawn here; after return
        ' it holds the closing note, not this placeholder.
        W = "*"
        ' Measuring one character gives the height of a single line in this font. Only
        ' mSize.Height is used for the left-aligned lines that follow, to centre them vertically
        ' on InjiTop.
        Dim mSize As SizeF = g.MeasureString(W, fnt, 1000, sf)                                          '印刷フォントの"測定"
        '表2
        W = "ニ．手すりの設置の基準"
        ' The heading is indented 10 mm, while body lines start 2 mm in, so it stands out from the
        ' text inside the frame.
        PrtX = CSng(PLeft + 10)                                                                                                  '行頭位置
        ' Subtracting half the line height puts the text's vertical middle on InjiTop, so InjiTop
        ' works as a centre line rather than a top edge. For example, with InjiTop at 50 and a
        ' height near 4, the text is drawn from 48 and spans about 48 to 52.
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング

        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        ' The heading is drawn above this point and the frame's top rule 4 mm below its centre, so
        ' the heading sits outside the outer frame.
        InjiTop = InjiTop + 4                                                                                   '印字位置を下げる
        ' Records the outer frame's top so the left and right frame sides can be drawn from here
        ' to the bottom at the very end.
        InjiWW1 = InjiTop                                                                                       '縦線の開始点
        ' The outer frame runs the full 180 mm width from PLeft; the inner tables are inset 2 mm
        ' on each side, from PLeft+2 to PLeft+178.
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)                                                 '表始点横線
        ' A 3.5 mm step from a rule to the next text centre, with 3.5 mm back down to the
        ' following rule, gives a 7 mm band for a single line of text between rules.
        InjiTop = InjiTop + 3.5
        W = "・手すりは、次の基準を満たすこと。"
        PrtX = PLeft + 2                                                                                                  '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング

        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        ' Consecutive text lines with no rule between them are spaced 4 mm apart, centre to
        ' centre, instead of the 3.5 mm used next to a rule.
        InjiTop = InjiTop + 4
        W = "　①手すりの設置基準（転落防止以外）"
        PrtX = PLeft + 2                                                                                                  '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング

        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        InjiTop = InjiTop + 4
        W = "　　・日常生活空間内の便所、玄関、脱衣室は、下表の手すりの設置の基準を満たして下さい。"
        PrtX = PLeft + 2                                                                                                  '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング

        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        InjiTop = InjiTop + 4
        W = "　　・階段は、日常生活空間内外にかかわらず下表の手すりの設置の基準を満たして下さい。"
        PrtX = PLeft + 2                                                                                                  '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング

        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        InjiTop = InjiTop + 3.5
        ' Marks the top of the first table; its vertical rules run from here to the table's bottom
        ' and are drawn once all rows are placed.
        InjiWW2 = InjiTop                                                                                       '縦線の開始点
        ' Top rule of the first table, spanning the inset width of 176 mm between PLeft+2 and
        ' PLeft+178.
        g.DrawLine(myPen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)                                                 '表上の横線
        InjiTop = InjiTop + 3.5
        W = "空間"
        ' A layout width of 5000 mm is far wider than any label, so MeasureString returns the
        ' width of the string on a single line without wrapping; that width drives horizontal
        ' centring.
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        ' The first column runs from PLeft+2 to the divider at PLeft+42, so its midpoint is
        ' PLeft+22. Subtracting half the text width centres the label there: a 6 mm wide label
        ' starts at PLeft+19.
        PrtX = PLeft + 22 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "手すりの設置基準"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        ' The second column runs from PLeft+42 to PLeft+178, with midpoint PLeft+110, so the
        ' column title is centred on that point.
        PrtX = PLeft + 110 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        InjiTop = InjiTop + 3.5
        ' The rule under the header row doubles as the top rule of the first data row.
        g.DrawLine(myPen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)                                                 '表上の横線

        InjiTop = InjiTop + 3.5
        W = "階段"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 22 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "少なくとも片側に手すりを設置"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        ' Rule texts in the second column are left-aligned 4 mm right of the divider at PLeft+42.
        ' The measurement before it matters only for mSize.Height, since the width is not used for
        ' placement.
        PrtX = PLeft + 46                                                                                                  '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        ' A 4 mm step with no rule adds a second text line to the same cell. The stair row thus
        ' spans a rule at y, text centres at y+3.5, y+7.5 and y+11.5, and its next rule at y+15.
        ' The room label stays on the first line at the top of the cell.
        InjiTop = InjiTop + 4
        W = "勾配が４５°を超える場合は両側に手すりを設置"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 46                                                                                                  '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        InjiTop = InjiTop + 4
        W = "（踏面の先端からの高さが７００mmから９００mmの位置）"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 46                                                                                                  '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷

        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)                                                 '表上の横線
        InjiTop = InjiTop + 3.5
        W = "便所"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 22 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "立ち座りのための手すりを設置"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 46                                                                                                  '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷


        ' The toilet row has a single line, so it closes after the usual 3.5 mm, making a 7 mm
        ' row.
        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)                                                 '表上の横線
        InjiTop = InjiTop + 3.5
        W = "浴室"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 22 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "浴槽出入りのための手すりを設置"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 46                                                                                                  '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷

        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)                                                 '表上の横線
        InjiTop = InjiTop + 3.5
        W = "玄関"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 22 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "上がりがまち部の昇降や靴等の脱着のための手すりを設置"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 46                                                                                                  '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        ' The entrance row's second text line shares the cell, so this row is 11 mm tall; its room
        ' label is drawn on the first line.
        InjiTop = InjiTop + 4
        W = "又は将来設置できるように下地の準備"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 46                                                                                                  '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷

        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)                                                 '表上の横線
        InjiTop = InjiTop + 3.5
        W = "脱衣室"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 22 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "衣服の脱着のための手すりを設置"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 46                                                                                                  '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        InjiTop = InjiTop + 4
        W = "又は将来設置できるように下地の準備"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 46                                                                                                  '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷

        InjiTop = InjiTop + 3.5
        ' Bottom rule of the first table; InjiTop now holds its lower edge, used as the end point
        ' of the three vertical rules below.
        g.DrawLine(myPen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)                                                 '表下の横線
        ' These verticals must be drawn before InjiWW2 is reassigned for the second table; if the
        ' order were swapped, this table's rules would start at the wrong top.
        g.DrawLine(myPen, PLeft + 2, InjiWW2, PLeft + 2, InjiTop)                                                 '表左縦線
        ' The divider at PLeft+42 is the edge used for centring the room labels at PLeft+22 and
        ' for the text start at PLeft+46.
        g.DrawLine(myPen, PLeft + 42, InjiWW2, PLeft + 42, InjiTop)                                                 '表真中縦線
        g.DrawLine(myPen, PLeft + 178, InjiWW2, PLeft + 178, InjiTop)                                                 '表右縦線

        ' Leaves a 4 mm gap below the first table before the next heading's centre.
        InjiTop = InjiTop + 4
        W = "*"
        ' mSize was last set by measuring a long table string, so the single-character measurement
        ' is taken again for the left-aligned lines below, which use its height.
        mSize = g.MeasureString(W, fnt, 1000, sf)                                                                  '印刷フォントの"測定"
        W = "　②手すりの設置基準（転落防止）"                                                                                               'ヒョウダイ
        PrtX = PLeft + 2                                                                                                  '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        InjiTop = InjiTop + 4
        W = "　　ａ．転落防止のための手すりの設置箇所・設置高さの基準"
        PrtX = PLeft + 2                                                                                                  '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        InjiTop = InjiTop + 4
        W = "　　　・下表の空間毎に、腰壁や窓台の高さに応じて、必要な高さに達するよう、手摺りを設置して下さい。"
        PrtX = PLeft + 2                                                                                                  '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        InjiTop = InjiTop + 4
        W = "　　　・ただし高さ１m以下の階段部分にはこの基準は適用されません。"
        PrtX = PLeft + 2                                                                                                  '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        '表
        InjiTop = InjiTop + 3.5
        ' InjiWW2 is reused as the top of the second table, which is safe only because the first
        ' table's verticals have already been drawn.
        InjiWW2 = InjiTop                                                                                       '縦線の開始点
        g.DrawLine(myPen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)                                                 '表上の横線
        InjiTop = InjiTop + 3.5
        W = "空間"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        ' The second table's columns have borders at PLeft+2, 32, 38, 118 and 178. The space label
        ' column runs from 2 to 32, so labels are centred at PLeft+17.
        PrtX = PLeft + 17 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "腰壁又は窓台の高さ"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        ' This header is centred at PLeft+75, the midpoint of 32 and 118, so it spans both the
        ' short letter column and the condition column as one merged cell.
        PrtX = PLeft + 75 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "手すりが達する高さ"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        ' The last column runs from PLeft+118 to PLeft+178, so its content is centred at
        ' PLeft+148.
        PrtX = PLeft + 148 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        InjiTop = InjiTop + 3.5
        ' The divider at PLeft+38 starts from this point, below the header, so it does not cut
        ' through the merged header cell centred at PLeft+75.
        InjiWW3 = InjiTop                                                                                       '縦線の開始点
        g.DrawLine(myPen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)                                                 '表上の横線
        InjiTop = InjiTop + 3.5
        W = "イ"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        ' The letter column lies between PLeft+32 and PLeft+38, so letters are centred at PLeft+35
        ' in that 6 mm band.
        PrtX = PLeft + 35 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "６５０mm ≦ 腰壁の高さ ＜ １１００mm"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        ' Conditions are centred at PLeft+78, the midpoint of 38 and 118.
        PrtX = PLeft + 78 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "床面から１１００mm以上"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 148 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        InjiTop = InjiTop + 3.5
        ' Rules between condition rows of the same space start at PLeft+32, not PLeft+2, so the
        ' space label column reads as one tall cell per group of rows.
        g.DrawLine(myPen, PLeft + 32, InjiTop, PLeft + 178, InjiTop)                                                 '表上の横線
        InjiTop = InjiTop + 3.5
        ' The space label is drawn on the middle of its three condition rows, so it appears
        ' vertically centred in its group. It shares InjiTop with the letter and the condition on
        ' the same row.
        W = "バルコニー"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 17 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "ロ"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 35 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "３００mm ≦ 腰壁の高さ ＜ 　６５０mm"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 78 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "腰壁から　８００mm以上"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 148 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft + 32, InjiTop, PLeft + 178, InjiTop)                                                 '表上の横線
        InjiTop = InjiTop + 3.5
        W = "ハ"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 35 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        ' The leading spaces widen this string toward the width of the ranges above it, so that
        ' when the whole string is centred at PLeft+78 its comparison part falls roughly under
        ' theirs.
        W = "　　　　 　 腰壁の高さ ＜ 　３００mm"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 78 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "床面から１１００mm以上"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 148 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        InjiTop = InjiTop + 3.5
        ' A full-width rule from PLeft+2 closes a whole group, which separates one space's label
        ' from the next.
        g.DrawLine(myPen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)                                                 '表上の横線
        InjiTop = InjiTop + 3.5
        W = "イ"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 35 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "６５０mm ≦ 窓台の高さ ＜ 　８００mm"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 78 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "床面から　８００mm以上"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 148 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft + 32, InjiTop, PLeft + 178, InjiTop)                                                 '表上の横線
        InjiTop = InjiTop + 3.5
        ' The second-floor window group repeats the three-row pattern of the balcony group with
        ' the label on the middle row; the third-floor group below repeats it again.
        W = "２階の窓"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 17 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "ロ"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 35 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "３００mm ≦ 窓台の高さ ＜ 　６５０mm"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 78 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "窓台から　８００mm以上"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 148 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft + 32, InjiTop, PLeft + 178, InjiTop)                                                 '表上の横線
        InjiTop = InjiTop + 3.5
        W = "ハ"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 35 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "　　　　 　 窓台の高さ ＜ 　３００mm"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 78 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "床面から１１００mm以上"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 148 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)                                                 '表上の横線
        InjiTop = InjiTop + 3.5
        W = "イ"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 35 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "６５０mm ≦ 窓台の高さ ＜ 　８００mm"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 78 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "床面から１１００mm以上"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 148 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft + 32, InjiTop, PLeft + 178, InjiTop)                                                 '表上の横線
        InjiTop = InjiTop + 3.5
        W = "３階の窓"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 17 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "ロ"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 35 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "３００mm ≦ 窓台の高さ ＜ 　６５０mm"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 78 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "窓台から　８００mm以上"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 148 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft + 32, InjiTop, PLeft + 178, InjiTop)                                                 '表上の横線
        InjiTop = InjiTop + 3.5
        W = "ハ"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 35 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "　　　　 　 窓台の高さ ＜ 　３００mm"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 78 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "床面から１１００mm以上"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 148 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)                                                 '表上の横線
        InjiTop = InjiTop + 3.5
        ' This space label takes three lines, drawn at InjiTop, InjiTop+4 and InjiTop+8 without
        ' moving InjiTop. It starts on the group's first row instead of the middle because this
        ' group has two rows, not three.
        W = "廊下及び階段"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 17 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "（開放されている"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 17 - (mSize.Width / 2)                                                                     '行頭位置
        ' The offset of 4 is added inside the centring calculation, so the line is placed one text
        ' line lower while InjiTop stays on the row it shares with the letter and condition.
        PrtY = InjiTop + 4 - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "　　側に限る）　"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 17 - (mSize.Width / 2)                                                                     '行頭位置
        ' At InjiTop+8 this label line falls below the sub-row rule, which lies at InjiTop+7.5
        ' after the two-line cell. The rule starts at PLeft+32 and does not reach the label
        ' column, so the two do not overlap.
        PrtY = InjiTop + 8 - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "イ"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 35 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "６５０mm ≦ 窓台の高さ ＜ 　８００mm"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 78 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        ' The height text for this row takes two lines; the second is drawn after a 4 mm step,
        ' which makes this row 11 mm tall instead of 7.
        W = "床面（踏面先端）から"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 148 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        InjiTop = InjiTop + 4
        W = "　　　　　８００mm以上"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 148 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        InjiTop = InjiTop + 3.5
        ' The sub-row rule starts at PLeft+32, leaving the three-line label in the first column
        ' uncut.
        g.DrawLine(myPen, PLeft + 32, InjiTop, PLeft + 178, InjiTop)                                                 '表上の横線
        InjiTop = InjiTop + 3.5
        W = "ロ"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 35 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "　　　　 　 窓台の高さ ＜ 　６５０mm"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 78 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        W = "腰壁から　８００mm以上"
        mSize = g.MeasureString(W, fnt, 5000, sf)                                                                  '印刷フォントの"測定"
        PrtX = PLeft + 148 - (mSize.Width / 2)                                                                     '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        InjiTop = InjiTop + 3.5
        ' Closes the second table; the verticals below run from the recorded tops down to this
        ' bottom edge.
        g.DrawLine(myPen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)                                                 '表下の横線
        g.DrawLine(myPen, PLeft + 2, InjiWW2, PLeft + 2, InjiTop)                                                   '表左縦線
        ' The rule at PLeft+32 runs the table's full height, from InjiWW2 through the header,
        ' because the space column has its own header cell.
        g.DrawLine(myPen, PLeft + 32, InjiWW2, PLeft + 32, InjiTop)                                                 '表真中縦線
        ' The rule at PLeft+38 starts at InjiWW3, below the header, matching the merged header
        ' cell that covers the letter and condition columns.
        g.DrawLine(myPen, PLeft + 38, InjiWW3, PLeft + 38, InjiTop)                                                 '表真中縦線
        ' The rule at PLeft+118 runs the full height, because the header splits there between the
        ' condition title and the height title.
        g.DrawLine(myPen, PLeft + 118, InjiWW2, PLeft + 118, InjiTop)                                               '表真中縦線
        g.DrawLine(myPen, PLeft + 178, InjiWW2, PLeft + 178, InjiTop)                                               '表右縦線
        ' Leaves a 4 mm gap after the second table before the next heading's centre.
        InjiTop = InjiTop + 4
        W = "*"
        ' mSize again holds a long table measurement here, so the single-character line height is
        ' restored for the left-aligned closing lines.
        mSize = g.MeasureString(W, fnt, 1000, sf)                                                                  '印刷フォントの"測定"
        W = "　　ｂ．転落防止のための手すりの手すり子の内法寸法の基準"                                                                                               'ヒョウダイ
        PrtX = PLeft + 2                                                                                                  '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        InjiTop = InjiTop + 4
        W = "　　　・転落防止のための手すりの手すり子の内法寸法を１１０mm以下として下さい。"
        PrtX = PLeft + 2                                                                                                  '行頭位置
        PrtY = InjiTop - (mSize.Height / 2)                                                                        'センタリング
        g.DrawString(W, fnt, Brushes.Black, PrtX, PrtY)                                                 '印刷
        ' A 3.5 mm step below the last text line places the frame's bottom rule, giving the same
        ' spacing as inside the tables.
        InjiTop = InjiTop + 3.5
        ' The outer frame's bottom uses the full 0 to 180 span, matching the top rule drawn at
        ' InjiWW1 rather than the inset table width.
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)                                                 '表下の横線
        ' The frame sides run from InjiWW1, set just below the heading, to this bottom edge, so
        ' they enclose both tables and all notes but not the heading.
        g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)                                                '表左縦線
        g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)                                                '表右縦線
        ' Only the pen, font and string format created in this method are released; the Graphics
        ' belongs to the caller and stays open for further drawing.
        myPen.Dispose()
        fnt.Dispose()
        sf.Dispose()

    End Sub

End Class
