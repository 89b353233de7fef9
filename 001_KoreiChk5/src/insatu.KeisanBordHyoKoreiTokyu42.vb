' Draws two fixed text blocks onto a caller-supplied Graphics, working in millimetres, each with a
' heading above a ruled box. The shared field InjiTop acts as a vertical cursor. It is read on
' entry as the centre line of the first heading and advanced after every line, so it ends on the
' bottom border of the second box. InjiWW1 holds each box's top edge until its side lines are
' drawn. PLeft fixes the left margin and InsatuFont the typeface, and both must be set before the
' call.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Partial Public Class insatu
    Inherits System.Windows.Forms.Form


    '別紙4工事(42)項
    Private Sub KeisanBordHyoKoreiTokyu42(ByVal g As Graphics)
        Dim kei, sei As Pen
        Dim hfont As Font
        Dim wKeisu As Single
        Dim wSR As StringFormat
        Dim Xpos, YPos As Single
        Dim wSize As SizeF
        Dim WW1 As Single
        Dim WItemH As Single

        Dim k1, k2, k3, k4 As Integer
        ' Black pen for the box rules. Its 0.1 width is read in millimetres once PageUnit is
        ' switched below.
        kei = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        wKeisu = 20
        hfont = New Font(InsatuFont, wKeisu, FontStyle.Regular)

        wSR = New StringFormat
        ' PageUnit is set before any measuring, so the sizes from MeasureString come back in
        ' millimetres like every coordinate here.
        g.PageUnit = GraphicsUnit.Millimeter  'ミリ

        '幅
        kei.Width = 0.1

        'Font
        wKeisu = 9
        hfont.Dispose()
        ' All text in this routine is drawn with this 9-point font.
        hfont = New Font(InsatuFont, wKeisu, FontStyle.Regular)

        '項目名
        W = "*"
        ' Measuring a single character gives one line height. Each line is then placed at InjiTop
        ' minus half that height, so the text is vertically centred on the cursor.
        wSize = g.MeasureString(W, hfont, 1000, wSR)
        W = "ホ．通路・出入口の幅員の基準"
        Xpos = PLeft + 10
        YPos = InjiTop - wSize.Height / 2
        g.DrawString(W, hfont, Brushes.Black, Xpos, YPos)

        InjiTop = InjiTop + 4
        ' Remember the top border's Y so the side lines can later run from here to the bottom
        ' border.
        InjiWW1 = InjiTop
        g.DrawLine(kei, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' 3.5 mm padding below the border, then a 4 mm pitch per line. With InjiTop at 50 on
        ' entry, the border lands at 54 and the first line centres at 57.5. The thirteenth line
        ' centres at 105.5 and the bottom border falls at 109.
        InjiTop = InjiTop + 3.5
        W = "・日常生活空間内の通路及び出入口の幅員は、次の基準を満たすこと。"
        Xpos = PLeft + 2
        YPos = InjiTop - wSize.Height / 2
        g.DrawString(W, hfont, Brushes.Black, Xpos, YPos)
        InjiTop = InjiTop + 4
        W = "　①日常生活空間内の通路の幅員"
        Xpos = PLeft + 2
        YPos = InjiTop - wSize.Height / 2
        g.DrawString(W, hfont, Brushes.Black, Xpos, YPos)
        InjiTop = InjiTop + 4
        W = "　　・日常生活空間内相互を結ぶ通路の有効な幅員を７８０mm以上（柱等の箇所は７５０mm以上）として下さい。"
        Xpos = PLeft + 2
        YPos = InjiTop - wSize.Height / 2
        g.DrawString(W, hfont, Brushes.Black, Xpos, YPos)
        InjiTop = InjiTop + 4
        ' DrawString at a point does not wrap, so long sentences are split by hand. The
        ' continuation line carries extra leading full-width spaces to stay aligned.
        W = "　　・ただし、ホームエレベーターを設置する場合は、ホームエレベーターから日常生活空間に至る経路も対象となりま"
        Xpos = PLeft + 2
        YPos = InjiTop - wSize.Height / 2
        g.DrawString(W, hfont, Brushes.Black, Xpos, YPos)
        InjiTop = InjiTop + 4
        W = "　　　す。"
        Xpos = PLeft + 2
        YPos = InjiTop - wSize.Height / 2
        g.DrawString(W, hfont, Brushes.Black, Xpos, YPos)
        InjiTop = InjiTop + 4
        W = "　②日常生活空間内の出入口の幅員"
        Xpos = PLeft + 2
        YPos = InjiTop - wSize.Height / 2
        g.DrawString(W, hfont, Brushes.Black, Xpos, YPos)
        InjiTop = InjiTop + 4
        W = "　　ａ．玄関・浴室の出入口"
        Xpos = PLeft + 2
        YPos = InjiTop - wSize.Height / 2
        g.DrawString(W, hfont, Brushes.Black, Xpos, YPos)
        InjiTop = InjiTop + 4
        W = "　　　・日常生活空間内の玄関の出入口の幅員は７５０mm以上、浴室の出入口の幅員は６５０mm以上確保して下さい。"
        Xpos = PLeft + 2
        YPos = InjiTop - wSize.Height / 2
        g.DrawString(W, hfont, Brushes.Black, Xpos, YPos)
        InjiTop = InjiTop + 4
        W = "　　　・ただしこの場合の幅員は、開き戸では建具の厚み、引戸では引き残しを勘案した通行上有効な寸法をいいます。"
        Xpos = PLeft + 2
        YPos = InjiTop - wSize.Height / 2
        g.DrawString(W, hfont, Brushes.Black, Xpos, YPos)
        InjiTop = InjiTop + 4
        W = "　　ｂ．玄関・浴室以外の出入口"
        Xpos = PLeft + 2
        YPos = InjiTop - wSize.Height / 2
        g.DrawString(W, hfont, Brushes.Black, Xpos, YPos)
        InjiTop = InjiTop + 4
        W = "　　　・日常生活空間内の玄関・浴室以外の出入口の幅員は７５０mm以上確保して下さい。（工事を伴わない撤去等によ"
        Xpos = PLeft + 2
        YPos = InjiTop - wSize.Height / 2
        g.DrawString(W, hfont, Brushes.Black, Xpos, YPos)
        InjiTop = InjiTop + 4
        W = "　　　　る確保も可）"
        Xpos = PLeft + 2
        YPos = InjiTop - wSize.Height / 2
        g.DrawString(W, hfont, Brushes.Black, Xpos, YPos)
        InjiTop = InjiTop + 4
        W = "　　　・また、日常生活空間内のバルコニーの出入口には、この基準は適用されません。"
        Xpos = PLeft + 2
        YPos = InjiTop - wSize.Height / 2
        g.DrawString(W, hfont, Brushes.Black, Xpos, YPos)


        ' The bottom padding matches the top padding so the text sits evenly inside the box.
        InjiTop = InjiTop + 3.5
        g.DrawLine(kei, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' The left and right sides close the 180 mm wide box between the saved top and the current
        ' bottom.
        g.DrawLine(kei, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(kei, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' 5 mm gap between the first box and the next heading.
        InjiTop = InjiTop + 5
        'ヘ．寝室・便所・浴室の基準
        W = "ヘ．寝室・便所・浴室の基準"
        Xpos = PLeft + 10
        YPos = InjiTop - wSize.Height / 2
        g.DrawString(W, hfont, Brushes.Black, Xpos, YPos)

        InjiTop = InjiTop + 4
        ' InjiWW1 is overwritten here, so the first box's sides must already be drawn.
        InjiWW1 = InjiTop
        g.DrawLine(kei, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "・日常生活空間内の浴室は短辺が内法寸法で１４００mm以上かつ面積が内法寸法で２．５㎡以上確保すること。"
        Xpos = PLeft + 2
        YPos = InjiTop - wSize.Height / 2
        g.DrawString(W, hfont, Brushes.Black, Xpos, YPos)
        InjiTop = InjiTop + 4
        W = "・日常生活空間内の便所は次のいずれかとし、かつ便器を腰掛け式とすること。"
        Xpos = PLeft + 2
        YPos = InjiTop - wSize.Height / 2
        g.DrawString(W, hfont, Brushes.Black, Xpos, YPos)
        InjiTop = InjiTop + 4
        W = "　ａ．短辺を内法寸法で１１００mm以上確保（軽微な改造による確保も可）、かつ長辺を内法寸法で１３００mm"
        Xpos = PLeft + 2
        YPos = InjiTop - wSize.Height / 2
        g.DrawString(W, hfont, Brushes.Black, Xpos, YPos)
        InjiTop = InjiTop + 4
        W = "　　　以上確保すること。"
        Xpos = PLeft + 2
        YPos = InjiTop - wSize.Height / 2
        g.DrawString(W, hfont, Brushes.Black, Xpos, YPos)
        InjiTop = InjiTop + 4
        W = "　ｂ．便器の前方に５００mm以上確保（ドアの開閉による確保又は軽微な改造による確保も可）"
        Xpos = PLeft + 2
        YPos = InjiTop - wSize.Height / 2
        g.DrawString(W, hfont, Brushes.Black, Xpos, YPos)
        InjiTop = InjiTop + 4
        W = "・特定寝室の面積は内法寸法で１２㎡以上確保すること。"
        Xpos = PLeft + 2
        YPos = InjiTop - wSize.Height / 2
        g.DrawString(W, hfont, Brushes.Black, Xpos, YPos)


        InjiTop = InjiTop + 3.5
        g.DrawLine(kei, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(kei, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(kei, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' InjiTop is left on the last bottom border for the caller's next drawing step.
        kei.Dispose()
        hfont.Dispose()
        wSR.Dispose()

    End Sub
End Class
