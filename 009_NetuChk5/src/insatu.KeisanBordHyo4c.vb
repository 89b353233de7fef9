' Draws one printed page that lists the insulation standards for openings (windows, sliding doors,
' framed doors and doors) as a ruled table on the Graphics it is given, in millimetre units. A
' header comes first, made of the DATEprint text, Komoku(0) and a right-aligned page number, then
' an optional watermark, then the table. The table's body rows depend on Chiiki: one layout for 1
' or 2, one for 3, one for 4 or 5, and one for every other value. The vertical cursor InjiTop and
' the marks InjiWW1 and InjiWW2 are not declared in this method, so their values stay visible to
' the rest of the class after it returns. Each call also advances PrintMaisu by one.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every coordinate below is in millimetres because g.PageUnit is switched before any drawing,
    ''' and PLeft and PTop are read as millimetre offsets that are never changed here. The pen, the
    ''' StringFormat and the current font are created locally and disposed at the end, while g
    ''' itself is left to the caller.
    ''' </summary>
    Private Sub KeisanBordHyo4c(ByVal g As Graphics)
        '窓等の断熱性能
        Dim myPen As New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 0, 0))) '黒鉛筆　Black Pen

        Dim FS As Single = 20
        Dim f1 As Font = New Font(InsatuFont, FS, FontStyle.Regular)  'フォント
        Dim Posi1, Posi2 As Single  'PrintString処理用
        Dim sf As New StringFormat()
        Dim txtsize As SizeF
        g.PageUnit = GraphicsUnit.Millimeter  'ミリ
        ' Pen width is measured in world units, so with the millimetre page unit set on the line
        ' above, every rule in the table is a 0.1 mm hairline.
        myPen.Width = 0.1              '0.1    '鉛筆の太さ設定

        ' The header lines are drawn in 8 pt, flush with PLeft: the DATEprint text sits 10 mm
        ' above PTop and Komoku(0) 7 mm above it, so both print above the table area.
        W = (DATEprint)
        FS = 8 '文字サイズ
        f1.Dispose()
        f1 = New Font(InsatuFont, FS, FontStyle.Regular)
        Posi1 = PLeft : Posi2 = PTop - 10 '左位置
        g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)

        W = Komoku(0)
        Posi1 = PLeft : Posi2 = PTop - 7
        g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)


        FS = 10.5
        f1.Dispose()
        f1 = New Font(InsatuFont, FS, FontStyle.Regular)
        ' The page number is built from the current PrintMaisu before PrintMaisu is incremented.
        ' Because of this order, the first call prints the starting value and each later call
        ' prints the next one.
        W = "- " & PrintMaisu 'ページ数
        PrintMaisu += 1
        txtsize = g.MeasureString(W, f1, 1000, sf)  '文字列の幅・高さ取得
        ' Right-aligns the page number so that its right edge falls at PLeft + 175; for a measured
        ' width of 8 mm, the string starts at PLeft + 167. Measuring with the same font and sf
        ' that are used for drawing keeps the two consistent.
        Posi1 = PLeft + 175 - txtsize.Width : Posi2 = PTop - 10 '左位置
        g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)

        ' When YukoKigenChk2 is False, 体験版 is stamped five times in 72 pt bold silver. Each copy
        ' is centred horizontally on x = 105 and vertically on PTop + 40, 90, 140, 190 and 240,
        ' which are 50 mm apart. It is drawn before the table, so the table's black text and lines
        ' print over it.
        If YukoKigenChk2 = False Then
            FS = 72
            f1.Dispose()
            f1 = New Font("ＭＳ ゴシック", FS, FontStyle.Bold)
            W = "体験版"
            txtsize = g.MeasureString(W, f1, 5000, sf)  '文字列の幅・高さ取得
            ' Subtracting half the measured width and height makes the given point the centre of
            ' the text rather than its top-left corner. One measurement serves all five copies,
            ' since the text and the font do not change.
            Posi1 = 105 - txtsize.Width / 2 : Posi2 = PTop + 40 - txtsize.Height / 2 '中央上段 
            g.DrawString(W, f1, Brushes.Silver, Posi1, Posi2)
            Posi1 = 105 - txtsize.Width / 2 : Posi2 = PTop + 90 - txtsize.Height / 2 '中央上段 
            g.DrawString(W, f1, Brushes.Silver, Posi1, Posi2)
            Posi1 = 105 - txtsize.Width / 2 : Posi2 = PTop + 140 - txtsize.Height / 2 '中央上段 
            g.DrawString(W, f1, Brushes.Silver, Posi1, Posi2)
            Posi1 = 105 - txtsize.Width / 2 : Posi2 = PTop + 190 - txtsize.Height / 2 '中央上段 
            g.DrawString(W, f1, Brushes.Silver, Posi1, Posi2)
            Posi1 = 105 - txtsize.Width / 2 : Posi2 = PTop + 240 - txtsize.Height / 2 '中央上段 
            g.DrawString(W, f1, Brushes.Silver, Posi1, Posi2)

        End If

        ' All remaining text is 9 pt. Measuring "*" gives a line height that is used to centre the
        ' text lines vertically on InjiTop. Label strings that are only left-aligned are never
        ' re-measured; they rely on every string in this font having the same height.
        FS = 9
        f1.Dispose()
        f1 = New Font(InsatuFont, FS, FontStyle.Regular)
        W = "*"
        txtsize = g.MeasureString(W, f1, 5000, sf)  '文字列の幅・高さ取得
        ' InjiTop is a running vertical position. Text is drawn with its middle on InjiTop
        ' (InjiTop - Height / 2), and each 3.5 mm step moves to the next text line or to a rule
        ' between rows.
        InjiTop = PTop + 15
        W = "ハ．開口部の断熱性能等の基準"
        Posi1 = PLeft + 10 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
        g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
        InjiTop = InjiTop + 4.5
        W = "ハ－１．開口部の断熱性能等の基準"
        Posi1 = PLeft + 10 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
        g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
        ' This is the table's top border, called T below. InjiWW1 keeps this y for the vertical
        ' dividers, which are drawn after the body because their lower end is known only once the
        ' Chiiki-dependent rows are done. InjiWW2 (T + 10.5) is where the glass heading splits
        ' into two sub-columns.
        InjiTop = InjiTop + 3.5
        InjiWW1 = InjiTop
        InjiWW2 = InjiTop + 10.5
        ' Columns, in mm from PLeft: 0–24 form category, 24–112 fitting specification, 112–136
        ' centre-of-glass U-value, 136–180 typical glass example. The short rule from 112 to 180
        ' at InjiWW2 closes the shared heading cell over the last two columns.
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(myPen, PLeft + 112, InjiWW2, PLeft + 180, InjiWW2)

        InjiTop = InjiTop + 3.5
        W = "形態区分"
        ' The header block is 24.5 mm tall, from T down to T + 24.5. InjiTop is still T + 3.5 at
        ' this point, so the +7 offset places the two left headings at T + 10.5 without moving the
        ' cursor.
        Posi1 = PLeft + 2 : Posi2 = InjiTop + 7 - txtsize.Height / 2  '左位置
        g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
        W = "建具の仕様"
        txtsize = g.MeasureString(W, f1, 5000, sf)  '文字列の幅・高さ取得
        ' 68 is the midpoint of the 24 and 112 dividers, so this heading is centred in the
        ' fitting-spec column; because it is centred, its width is re-measured.
        Posi1 = PLeft + 68 - txtsize.Width / 2 : Posi2 = InjiTop + 7 - txtsize.Height / 2 '中央 
        g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)

        W = "併用することができる"
        txtsize = g.MeasureString(W, f1, 5000, sf)  '文字列の幅・高さ取得
        ' 146 is the midpoint of 112 and 180. The two-line shared heading is centred across both
        ' glass columns, at T + 3.5 and T + 7, above the InjiWW2 rule at T + 10.5.
        Posi1 = PLeft + 146 - txtsize.Width / 2 : Posi2 = InjiTop - txtsize.Height / 2 '中央  
        g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
        InjiTop = InjiTop + 3.5
        W = "ガラスの熱貫流率又は仕様"
        txtsize = g.MeasureString(W, f1, 5000, sf)  '文字列の幅・高さ取得
        Posi1 = PLeft + 146 - txtsize.Width / 2 : Posi2 = InjiTop - txtsize.Height / 2 '中央 
        g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
        ' This 7 mm jump to T + 14 puts the sub-headings below the InjiWW2 rule. The U-value
        ' heading takes three lines, at T + 14, 17.5 and 21, centred on x = 124 (the midpoint of
        ' 112 and 136). The example heading is one line at T + 17.5, the middle of the 14 mm
        ' sub-header band, centred on 158 (the midpoint of 136 and 180).
        InjiTop = InjiTop + 7

        W = "ガラス中央部"
        txtsize = g.MeasureString(W, f1, 5000, sf)  '文字列の幅・高さ取得
        Posi1 = PLeft + 124 - txtsize.Width / 2 : Posi2 = InjiTop - txtsize.Height / 2 '中央 
        g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
        W = "代表的な仕様例"
        txtsize = g.MeasureString(W, f1, 5000, sf)  '文字列の幅・高さ取得
        Posi1 = PLeft + 158 - txtsize.Width / 2 : Posi2 = InjiTop + 3.5 - txtsize.Height / 2 '中央 
        g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
        InjiTop = InjiTop + 3.5
        W = "の熱貫流率"
        txtsize = g.MeasureString(W, f1, 5000, sf)  '文字列の幅・高さ取得
        Posi1 = PLeft + 124 - txtsize.Width / 2 : Posi2 = InjiTop - txtsize.Height / 2 '中央 
        g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
        InjiTop = InjiTop + 3.5
        W = "(W/m2K)"
        txtsize = g.MeasureString(W, f1, 5000, sf)  '文字列の幅・高さ取得
        Posi1 = PLeft + 124 - txtsize.Width / 2 : Posi2 = InjiTop - txtsize.Height / 2 '中央 
        g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
        InjiTop = InjiTop + 3.5

        ' This is the rule under the header, at T + 24.5; from here InjiTop walks down through the
        ' body rows.
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' Each branch repeats the same pattern. It steps +3.5 to a text line, draws the category,
        ' spec, U-value and example cells, steps +3.5 to the row's lower edge, and draws a rule
        ' there. A rule starting at PLeft + 24 splits rows inside one category, while a rule
        ' starting at PLeft begins a new category.
        If Chiiki = 1 Or Chiiki = 2 Then '1、2地域
            InjiTop = InjiTop + 3.5
            W = "窓又は引戸"
            Posi1 = PLeft + 2 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "イ　三重(材質は問わない)"
            Posi1 = PLeft + 26 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "1.91以下"
            txtsize = g.MeasureString(W, f1, 5000, sf)  '文字列の幅・高さ取得
            ' U-values are centred on x = 124, so they are re-measured. Left-aligned texts start 2
            ' mm after a divider (PLeft + 2, PLeft + 26) or 1 mm after it (PLeft + 137).
            Posi1 = PLeft + 124 - txtsize.Width / 2 : Posi2 = InjiTop - txtsize.Height / 2 '中央 
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "・単板＋単板＋単板"
            Posi1 = PLeft + 137 : Posi2 = InjiTop - txtsize.Height / 2  '左位置

            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            InjiTop = InjiTop + 3.5
            g.DrawLine(myPen, PLeft + 24, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "ロ　二重(材質は問わない)"
            Posi1 = PLeft + 26 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "1.51以下"
            txtsize = g.MeasureString(W, f1, 5000, sf)  '文字列の幅・高さ取得
            Posi1 = PLeft + 124 - txtsize.Width / 2 : Posi2 = InjiTop - txtsize.Height / 2 '中央 
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "・単板＋低放射複層"
            Posi1 = PLeft + 137 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            InjiTop = InjiTop + 3.5
            ' This continues the glass example on a second text line. InjiTop is advanced first,
            ' so the rule below falls under both lines.
            W = "　(空気層12mm)"
            Posi1 = PLeft + 137 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            InjiTop = InjiTop + 3.5
            g.DrawLine(myPen, PLeft + 24, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5
            W = "ハ　二重(一方の建具が木製又はプラスチック製)"
            Posi1 = PLeft + 26 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "1.91以下"
            txtsize = g.MeasureString(W, f1, 5000, sf)  '文字列の幅・高さ取得
            Posi1 = PLeft + 124 - txtsize.Width / 2 : Posi2 = InjiTop - txtsize.Height / 2 '中央 
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "・単板＋複層"
            Posi1 = PLeft + 137 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            InjiTop = InjiTop + 3.5
            W = "　(空気層12mm)"
            Posi1 = PLeft + 137 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            InjiTop = InjiTop + 3.5
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5
            W = "窓、引戸"
            Posi1 = PLeft + 2 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "イ　一重(木製又はプラスチック製)"
            Posi1 = PLeft + 26 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "2.08以下"
            txtsize = g.MeasureString(W, f1, 5000, sf)  '文字列の幅・高さ取得
            Posi1 = PLeft + 124 - txtsize.Width / 2 : Posi2 = InjiTop - txtsize.Height / 2 '中央 
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "・低放射複層"
            Posi1 = PLeft + 137 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "　(空気層12mm)"
            ' The second example line is drawn 3.5 mm lower without moving InjiTop, which is the
            ' height where the next rule goes. That rule stops at PLeft + 112 and does not cross
            ' this text, so the example fills the merged glass cell of sub-rows イ and ロ.
            Posi1 = PLeft + 137 : Posi2 = InjiTop + 3.5 - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            InjiTop = InjiTop + 3.5
            g.DrawLine(myPen, PLeft + 24, InjiTop, PLeft + 112, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "又は框ドア"
            Posi1 = PLeft + 2 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "ロ　一重(木又はプラスチックと金属との複合材料製)"
            Posi1 = PLeft + 26 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            InjiTop = InjiTop + 3.5
            ' This rule runs only from PLeft to 112. The glass columns stay uncut, so their cells
            ' run straight on into the door rows, where only an example text is written and no
            ' U-value appears.
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 112, InjiTop)

            InjiTop = InjiTop + 3.5
            W = "ドア"
            Posi1 = PLeft + 2 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "イ　木製(扉が断熱積層構造)※"
            Posi1 = PLeft + 26 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "・三層複層"
            Posi1 = PLeft + 137 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "　(空気層各12mm)"
            Posi1 = PLeft + 137 : Posi2 = InjiTop + 3.5 - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            InjiTop = InjiTop + 3.5
            g.DrawLine(myPen, PLeft + 24, InjiTop, PLeft + 112, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "ロ　金属製熱遮断構造枠と断熱フラッシュ構造扉"
            Posi1 = PLeft + 26 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            InjiTop = InjiTop + 3.5
            W = "　　(断熱材充填フラッシュ構造で辺縁部を熱遮断"
            Posi1 = PLeft + 26 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            InjiTop = InjiTop + 3.5
            W = "　　構造としたもの)で構成されるもの※"
            Posi1 = PLeft + 26 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)

        ElseIf Chiiki = 3 Then
            InjiTop = InjiTop + 3.5
            W = "窓又は引戸"
            Posi1 = PLeft + 2 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "イ　二重(一方の建具が木製又はプラスチック製)"
            Posi1 = PLeft + 26 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "2.91以下"
            txtsize = g.MeasureString(W, f1, 5000, sf)  '文字列の幅・高さ取得
            Posi1 = PLeft + 124 - txtsize.Width / 2 : Posi2 = InjiTop - txtsize.Height / 2 '中央 
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "・単板＋単板"
            Posi1 = PLeft + 137 : Posi2 = InjiTop - txtsize.Height / 2  '左位置

            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            InjiTop = InjiTop + 3.5
            g.DrawLine(myPen, PLeft + 24, InjiTop, PLeft + 112, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "ロ　二重(枠が金属製熱遮断構造)"
            Posi1 = PLeft + 26 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            InjiTop = InjiTop + 3.5
            g.DrawLine(myPen, PLeft + 24, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "ハ　二重(材質は問わない)"
            Posi1 = PLeft + 26 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "2.30以下"
            txtsize = g.MeasureString(W, f1, 5000, sf)  '文字列の幅・高さ取得
            Posi1 = PLeft + 124 - txtsize.Width / 2 : Posi2 = InjiTop - txtsize.Height / 2 '中央 
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "・単板＋複層(空気層6mm)"
            Posi1 = PLeft + 137 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            InjiTop = InjiTop + 3.5
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5
            W = "窓、引戸"
            Posi1 = PLeft + 2 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "イ　一重(木製又はプラスチック製)"
            Posi1 = PLeft + 26 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "3.36以下"
            txtsize = g.MeasureString(W, f1, 5000, sf)  '文字列の幅・高さ取得
            Posi1 = PLeft + 124 - txtsize.Width / 2 : Posi2 = InjiTop - txtsize.Height / 2 '中央 
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "・複層(空気層6mm)"
            Posi1 = PLeft + 137 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            InjiTop = InjiTop + 3.5
            g.DrawLine(myPen, PLeft + 24, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "又は框ドア"
            Posi1 = PLeft + 2 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "ロ　一重(木又はプラスチックと金属との複合材料製)"
            Posi1 = PLeft + 26 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "3.01以下"
            txtsize = g.MeasureString(W, f1, 5000, sf)  '文字列の幅・高さ取得
            Posi1 = PLeft + 124 - txtsize.Width / 2 : Posi2 = InjiTop - txtsize.Height / 2 '中央 
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "・単板２枚使用"
            Posi1 = PLeft + 137 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "　(中間空気層12mm以上)"
            Posi1 = PLeft + 137 : Posi2 = InjiTop + 3.5 - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            InjiTop = InjiTop + 3.5
            g.DrawLine(myPen, PLeft + 24, InjiTop, PLeft + 112, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "ハ　一重(金属製熱遮断構造)"
            Posi1 = PLeft + 26 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            InjiTop = InjiTop + 3.5
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 112, InjiTop)

            InjiTop = InjiTop + 3.5
            W = "ドア"
            Posi1 = PLeft + 2 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "イ　木製(扉が断熱積層構造)※"
            Posi1 = PLeft + 26 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "・複層(空気層12mm)"
            Posi1 = PLeft + 137 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            InjiTop = InjiTop + 3.5
            g.DrawLine(myPen, PLeft + 24, InjiTop, PLeft + 112, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "ロ　金属製熱遮断構造枠と断熱フラッシュ構造扉"
            Posi1 = PLeft + 26 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "・低放射複層(空気層6mm)"
            Posi1 = PLeft + 137 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            InjiTop = InjiTop + 3.5
            W = "　　(断熱材充填フラッシュ構造で辺縁部を熱遮断"
            Posi1 = PLeft + 26 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            InjiTop = InjiTop + 3.5
            W = "　　構造としたもの)で構成されるもの※"
            Posi1 = PLeft + 26 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
        ElseIf Chiiki = 4 Or Chiiki = 5 Then
            InjiTop = InjiTop + 3.5
            W = "窓又は引戸"
            Posi1 = PLeft + 2 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "イ　二重(材質は問わない)"
            Posi1 = PLeft + 26 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "4.00以下"
            txtsize = g.MeasureString(W, f1, 5000, sf)  '文字列の幅・高さ取得
            Posi1 = PLeft + 124 - txtsize.Width / 2 : Posi2 = InjiTop - txtsize.Height / 2 '中央 
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "・単板＋単板"
            Posi1 = PLeft + 137 : Posi2 = InjiTop - txtsize.Height / 2  '左位置

            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            InjiTop = InjiTop + 3.5
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5
            W = "窓、引戸"
            Posi1 = PLeft + 2 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "イ　一重(材質は問わない)"
            Posi1 = PLeft + 26 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "4.00以下"
            txtsize = g.MeasureString(W, f1, 5000, sf)  '文字列の幅・高さ取得
            Posi1 = PLeft + 124 - txtsize.Width / 2 : Posi2 = InjiTop - txtsize.Height / 2 '中央 
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "・単板２枚使用"
            Posi1 = PLeft + 137 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            InjiTop = InjiTop + 3.5
            W = "又は框ドア"
            Posi1 = PLeft + 2 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "　(中間空気層12mm以上)"
            Posi1 = PLeft + 137 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            InjiTop = InjiTop + 3.5
            g.DrawLine(myPen, PLeft, InjiTop, PLeft + 112, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "ドア"
            Posi1 = PLeft + 2 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "イ　扉がフラッシュ構造※"
            Posi1 = PLeft + 26 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "・複層(空気層6mm)"
            Posi1 = PLeft + 137 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            InjiTop = InjiTop + 3.5
            W = "ロ　扉が木製※"
            Posi1 = PLeft + 26 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            InjiTop = InjiTop + 3.5
            W = "ハ　扉が金属製熱遮断構造パネル※"
            Posi1 = PLeft + 26 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
        Else
            InjiTop = InjiTop + 3.5
            W = "窓、引戸"
            Posi1 = PLeft + 2 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "イ　一重(材質は問わない)※"
            Posi1 = PLeft + 26 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "問わない"
            txtsize = g.MeasureString(W, f1, 5000, sf)  '文字列の幅・高さ取得
            Posi1 = PLeft + 124 - txtsize.Width / 2 : Posi2 = InjiTop - txtsize.Height / 2 '中央 
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            W = "・単板"
            Posi1 = PLeft + 137 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
            InjiTop = InjiTop + 3.5
            W = "又はドア"
            Posi1 = PLeft + 2 : Posi2 = InjiTop - txtsize.Height / 2  '左位置
            g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)

        End If
        ' Every branch leaves InjiTop on its last text line, so this 3.5 mm step lands on the
        ' lower edge where the bottom border goes.
        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' The vertical dividers are drawn last, from the saved top down to this bottom, so they
        ' span the header and the body whatever number of rows the branch produced. The 136
        ' divider starts at InjiWW2 instead, because above that point the two glass columns share
        ' one heading cell.
        g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        g.DrawLine(myPen, PLeft + 24, InjiWW1, PLeft + 24, InjiTop)
        g.DrawLine(myPen, PLeft + 112, InjiWW1, PLeft + 112, InjiTop)
        g.DrawLine(myPen, PLeft + 136, InjiWW2, PLeft + 136, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "※印の建具には、ガラスを併用するものとしないものがある。ガラ"
        txtsize = g.MeasureString(W, f1, 5000, sf)  '文字列の幅・高さ取得
        ' The footnote for rows marked ※ is split over two lines. Each line is re-measured so it
        ' can be right-aligned to the table's right edge at PLeft + 180.
        Posi1 = PLeft + 180 - txtsize.Width : Posi2 = InjiTop - txtsize.Height / 2  '右位置 
        g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
        InjiTop = InjiTop + 3.5
        W = "スの熱貫流率又は仕様欄は、ガラスを併用するものに適用する。"
        txtsize = g.MeasureString(W, f1, 5000, sf)  '文字列の幅・高さ取得
        Posi1 = PLeft + 180 - txtsize.Width : Posi2 = InjiTop - txtsize.Height / 2  '右位置 
        g.DrawString(W, f1, Brushes.Black, Posi1, Posi2)
        ' Each earlier font was disposed when it was replaced, so only the current one remains to
        ' be released here, together with the StringFormat and the pen.
        f1.Dispose()
        sf.Dispose()
        myPen.Dispose()

    End Sub
End Class
