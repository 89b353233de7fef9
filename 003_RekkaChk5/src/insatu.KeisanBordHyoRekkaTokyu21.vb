' Prints two boxed blocks of notes onto a caller-supplied Graphics, laid out in millimetres. Both
' methods follow the same scheme. The shared InjiTop field is a vertical cursor that each step
' advances by a fixed amount. Each line of text is vertically centred on that cursor, using the
' height of a measured "*". The box's top edge is stored in InjiWW1, and InjiWW2 for the inner
' table, so the side borders can be drawn once the bottom is known. Each method starts 5 mm below
' the incoming InjiTop and leaves InjiTop on the box's bottom border, so calls can be chained to
' stack blocks down the page.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Draws a titled frame containing a bulleted rule, a three-column-wide grid of parts versus
    ''' treatments, and a closing note. The 20-point font is created and then replaced by a 9-point
    ''' one before anything is drawn.
    ''' </summary>
    Private Sub KeisanBordHyoRekkaTokyu21(ByVal g As System.Drawing.Graphics)

        Dim pen As New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim font As System.Drawing.Font
        Dim t As Single = 20.0
        font = New System.Drawing.Font(InsatuFont, t, FontStyle.Regular)
        Dim H As Single
        Dim L, R, TT, u As Single
        Dim sf As System.Drawing.StringFormat

        sf = New System.Drawing.StringFormat
        ' Switching PageUnit to millimetres makes every offset below (PLeft + 180, steps of 3.5
        ' and 4) a physical distance. The setting stays on the caller's Graphics after return.
        g.PageUnit = GraphicsUnit.Millimeter
        pen.Width = 0.1
        t = 9.0
        font.Dispose()
        font = New System.Drawing.Font(InsatuFont, t, FontStyle.Regular)

        InjiTop = InjiTop + 5

        W = "*"
        Dim Size As System.Drawing.SizeF
        ' The height of one "*" in this font serves as the line height. Setting TT = InjiTop -
        ' Height / 2 centres each string on the cursor; for example, a 4 mm line height puts the
        ' text top 2 mm above InjiTop.
        Size = g.MeasureString(W, font, 5000, sf)

        W = "イ．外壁の軸組等の防腐防蟻の基準"
        L = PLeft + 10
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        InjiTop = InjiTop + 4
        ' Remembers the frame's top edge; the left and right borders at the end run from here down
        ' to the final InjiTop.
        InjiWW1 = InjiTop
        g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "・外壁の軸組等のうち地面から高さ１ｍ以内の部分に、次のａ～ｃのいずれかの防腐・防蟻措置を行うこと。"
        L = PLeft + 2
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        InjiTop = InjiTop + 4
        W = "・ただし、北海道及び青森では、防蟻処理は要さない。"
        L = PLeft + 2
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        InjiTop = InjiTop + 4
        W = "　　ａ．外壁を通気構造等（注１）とする。"
        L = PLeft + 2
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        InjiTop = InjiTop + 4
        W = "　　ｂ．外壁の軸組等の各部位ごとに、次のいずれかの措置を行う。"
        L = PLeft + 2
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        InjiTop = InjiTop + 3.5
        ' Remembers the inner table's top so its three vertical rules can be drawn after the last
        ' row.
        InjiWW2 = InjiTop
        g.DrawLine(pen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)

        InjiTop = InjiTop + 3.5

        W = "部　位"
        Size = g.MeasureString(W, font, 5000, sf)
        ' 32 is the midpoint of the left column, which runs from PLeft + 2 to PLeft + 62.
        ' Subtracting half the measured width centres the heading there. At 75, 120 is likewise
        ' the midpoint of the 62–178 column.
        L = PLeft + 32 - Size.Width / 2
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        W = "措　置"
        Size = g.MeasureString(W, font, 5000, sf)
        L = PLeft + 120 - Size.Width / 2
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        InjiTop = InjiTop + 3.5
        g.DrawLine(pen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5

        ' Size was overwritten by the heading measurements, so "*" is measured again to restore
        ' the plain line height used for TT.
        W = "*"
        Size = g.MeasureString(W, font, 5000, sf)

        W = "・製材、集成材等（注２）を使用し、薬剤処理（注３）"
        L = PLeft + 64
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        InjiTop = InjiTop + 3.5
        ' This rule starts at PLeft + 62 rather than PLeft + 2, so the three treatment rows for
        ' one part share a single undivided left cell. The part name is drawn on the middle row of
        ' the three.
        g.DrawLine(pen, PLeft + 62, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "柱"
        Size = g.MeasureString(W, font, 5000, sf)
        L = PLeft + 32 - Size.Width / 2
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        W = "・耐久性区分Ｄ１（注４）の樹種の製材、集成材等を使用"
        L = PLeft + 64
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        InjiTop = InjiTop + 3.5
        g.DrawLine(pen, PLeft + 62, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "・小径が 12.0cm以上の製材、集成材等を使用"
        L = PLeft + 64
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        InjiTop = InjiTop + 3.5
        g.DrawLine(pen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "柱以外の軸組・下地材"
        ' Only the width of this measurement matters for centring. The 5000 mm layout width keeps
        ' the string on one line, so Size.Height stays a single line height for the rows that
        ' follow.
        Size = g.MeasureString(W, font, 5000, sf)

        L = PLeft + 32 - Size.Width / 2
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        W = "(間柱・筋かい・胴縁等)"
        Size = g.MeasureString(W, font, 5000, sf)

        L = PLeft + 32 - Size.Width / 2
        ' The second label line sits 4 mm lower without moving the cursor. This lets the left cell
        ' hold two lines while the right column keeps its own 3.5 mm row steps.
        TT = InjiTop + 4 - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        W = "・製材、集成材等を使用し、薬剤処理"
        L = PLeft + 64
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        InjiTop = InjiTop + 3.5
        g.DrawLine(pen, PLeft + 62, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "・耐久性区分Ｄ１の樹種の製材、集成材等を使用"
        L = PLeft + 64
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        InjiTop = InjiTop + 3.5
        g.DrawLine(pen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "合板"
        Size = g.MeasureString(W, font, 5000, sf)

        L = PLeft + 32 - Size.Width / 2
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        W = "・構造用合板等（注５）を使用し、薬剤処理"
        L = PLeft + 64
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        InjiTop = InjiTop + 3.5
        g.DrawLine(pen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)

        ' Vertical rules are drawn only now, because the table's bottom is known only after the
        ' last row has advanced InjiTop.
        g.DrawLine(pen, PLeft + 2, InjiWW2, PLeft + 2, InjiTop)
        g.DrawLine(pen, PLeft + 62, InjiWW2, PLeft + 62, InjiTop)
        g.DrawLine(pen, PLeft + 178, InjiWW2, PLeft + 178, InjiTop)

        InjiTop = InjiTop + 3.5

        ' This note belongs to option b but sits outside the grid. It is indented with leading
        ' full-width spaces rather than a larger L.
        W = "　　　　（薬剤処理を行う場合は柱・間柱の木口、ほぞまで行い、柱の室内側の見えがかりは行わない）"
        L = PLeft + 2
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        InjiTop = InjiTop + 4

        W = "　　ｃ．その他ａ、ｂの措置と同等以上と確かめられた措置を行う。"
        L = PLeft + 2
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        InjiTop = InjiTop + 3.5
        ' Closes the outer frame: bottom edge first, then both sides from InjiWW1, so the box
        ' encloses everything drawn since the title.
        g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(pen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(pen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        ' Disposes only the pen, font and format created here. The Graphics belongs to the caller
        ' and stays open.
        pen.Dispose()
        font.Dispose()
        sf.Dispose()

    End Sub

    ''' <summary>
    ''' Draws a single framed block of bulleted text with no inner table. DrawString at a point does
    ''' not wrap, so long sentences are split by hand into consecutive strings. Each continuation
    ''' line is indented with full-width spaces and placed 4 mm lower.
    ''' </summary>
    Private Sub KeisanBordHyoRekkaTokyu22(ByVal g As System.Drawing.Graphics)

        Dim pen As New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim font As System.Drawing.Font
        Dim t As Single = 20.0
        font = New System.Drawing.Font(InsatuFont, t, FontStyle.Regular)
        Dim H As Single
        Dim L, R, TT, u As Single
        Dim sf As System.Drawing.StringFormat

        sf = New System.Drawing.StringFormat
        g.PageUnit = GraphicsUnit.Millimeter
        pen.Width = 0.1
        t = 9.0
        font.Dispose()
        font = New System.Drawing.Font(InsatuFont, t, FontStyle.Regular)

        InjiTop = InjiTop + 5

        W = "*"
        Dim Size As System.Drawing.SizeF
        Size = g.MeasureString(W, font, 5000, sf)

        W = "ハ．浴室・脱衣室の防水の基準"
        L = PLeft + 10
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        InjiTop = InjiTop + 4
        ' InjiWW1 is overwritten here. Any earlier block's frame must therefore already be
        ' finished, as KeisanBordHyoRekkaTokyu21 does before returning.
        InjiWW1 = InjiTop
        g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "・浴室の軸組等・床組・天井、脱衣室の軸組等・床組は、次のいずれかの防水措置を行うか、又は、イ．外壁の軸組等の"
        L = PLeft + 2
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        InjiTop = InjiTop + 4
        W = "　防腐の基準（等級２）の措置を行うこと。"
        L = PLeft + 2
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        InjiTop = InjiTop + 4
        W = "　　ａ．防水上有効な仕上げを施したもの"
        L = PLeft + 2
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        InjiTop = InjiTop + 4
        W = "　　ｂ．浴室は、JISA4416に規定する浴室ユニットとするもの"
        L = PLeft + 2
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        InjiTop = InjiTop + 4
        W = "　　ｃ．その他ａ、ｂと同等の防水上の効果があると確かめられた措置"
        L = PLeft + 2
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        InjiTop = InjiTop + 4
        W = "・ただし、１階の浴室廻りで「布基礎の上にコンクリートブロックを積み上げて腰壁とした部分」又は「コンクリート造"
        L = PLeft + 2
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        InjiTop = InjiTop + 4
        W = "　の腰高布基礎とした部分」を除く。"
        L = PLeft + 2
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        InjiTop = InjiTop + 4
        W = "・防水措置及び防腐措置の留意点は、次の①、②によること。"
        L = PLeft + 2
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        InjiTop = InjiTop + 4
        W = "　①防水措置の場合の留意点"
        L = PLeft + 2
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        InjiTop = InjiTop + 4
        W = "　　・防水上有効な仕上げとは、ビニールクロス、ビニール床シート等が挙げられます。また、下地にも、耐水性のある"
        L = PLeft + 2
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        InjiTop = InjiTop + 4
        W = "　　　下地材（耐水石膏ボード、耐水合板等）を用いることが有効です。"
        L = PLeft + 2
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        InjiTop = InjiTop + 4
        W = "　②防腐措置の場合の留意点"
        L = PLeft + 2
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        InjiTop = InjiTop + 4
        W = "　　・防腐措置を行う場合は、浴室の軸組等・床組・天井、脱衣室の軸組等・床組に行います。"
        L = PLeft + 2
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        InjiTop = InjiTop + 4
        W = "　　・浴室又は脱衣室が２階以上にある場合、床組の下地板まで防腐措置を行って下さい。"
        L = PLeft + 2
        TT = InjiTop - Size.Height / 2
        g.DrawString(W, font, System.Drawing.Brushes.Black, L, TT)

        ' The final step is 3.5 mm instead of the 4 mm used between lines, placing the bottom
        ' border just under the last line's centre plus half a line.
        InjiTop = InjiTop + 3.5
        g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(pen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(pen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        pen.Dispose()
        font.Dispose()
        sf.Dispose()

    End Sub

End Class
