' Prints two boxed sections of fixed text onto a page: the rules on the width of passages and
' doorways, then the rules for the bath, toilet and bedroom. The shared fields InjiTop and InjiWW1
' pass the layout state between steps. InjiTop is a running vertical cursor in millimetres. Each
' printed line moves it down, and each box's top edge is saved in InjiWW1 so the side borders can
' be drawn once the bottom is known. The cursor is left at the last bottom border so later drawing
' can continue below it.
Imports System.Drawing
Imports System.Drawing.Printing


Partial Public Class insatu
    Inherits Form

    ''' <summary>
    ''' Draws both sections starting from the current InjiTop and PLeft, and leaves InjiTop at the
    ''' bottom border of the second box.
    ''' </summary>
    Private Sub KeisanBordHyoKoreiTokyu3(ByVal g As Graphics)
        Dim PN As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FF As New Font(InsatuFont, 20, FontStyle.Regular)
        Dim sf As New StringFormat()
        ' This must come before MeasureString so that the measured height, like every coordinate
        ' below, is in millimetres.
        g.PageUnit = GraphicsUnit.Millimeter
        ' Under millimetre page units this gives a 0.1 mm hairline border.
        PN.Width = 0.1
        '********************************************
        FF.Dispose()
        FF = New Font(InsatuFont, 9, FontStyle.Regular)
        W = "*"
        ' The height of one 9-point character is measured once and reused to centre every text
        ' line on the cursor.
        Dim sz5 As SizeF = g.MeasureString(W, FF, 1000, sf)
        '********************************************
        W = "ホ．通路・出入口の幅員の基準"
        Dim px As Single
        Dim py As Single
        px = PLeft + 10
        ' Subtracting half the text height makes InjiTop the vertical centre of the line instead
        ' of its top.
        py = InjiTop - sz5.Height / 2
        g.DrawString(W, FF, Brushes.Black, px, py)

        InjiTop = InjiTop + 4
        ' Saves the box's top edge, which the side borders need later.
        InjiWW1 = InjiTop

        ' The box is 180 mm wide, and the heading sits 4 mm above its top edge.
        g.DrawLine(PN, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        W = "・日常生活空間内の通路及び出入口の幅員は、次の基準を満たすこと。"
        px = PLeft + 2
        py = InjiTop - sz5.Height / 2
        g.DrawString(W, FF, Brushes.Black, px, py)

        InjiTop = InjiTop + 4

        W = "　①日常生活空間内の通路の幅員"
        px = PLeft + 2
        py = InjiTop - sz5.Height / 2
        g.DrawString(W, FF, Brushes.Black, px, py)
        InjiTop = InjiTop + 4

        W = "　　・日常生活空間内相互を結ぶ通路の有効な幅員を７８０mm以上（柱等の箇所は７５０mm以上）として下さい。"
        px = PLeft + 2
        py = InjiTop - sz5.Height / 2
        g.DrawString(W, FF, Brushes.Black, px, py)
        InjiTop = InjiTop + 4

        ' Long sentences are split by hand across two DrawString calls, since nothing here wraps
        ' text. The next line carries on the indented tail.
        W = "　　・ただし、ホームエレベーターを設置する場合は、ホームエレベーターから日常生活空間に至る経路も対象となりま"
        px = PLeft + 2
        py = InjiTop - sz5.Height / 2
        g.DrawString(W, FF, Brushes.Black, px, py)
        InjiTop = InjiTop + 4

        W = "　　　す。"
        px = PLeft + 2
        py = InjiTop - sz5.Height / 2
        g.DrawString(W, FF, Brushes.Black, px, py)
        InjiTop = InjiTop + 4

        W = "　②日常生活空間内の出入口の幅員"
        px = PLeft + 2
        py = InjiTop - sz5.Height / 2
        g.DrawString(W, FF, Brushes.Black, px, py)
        InjiTop = InjiTop + 4
        W = "　　ａ．玄関・浴室の出入口"
        px = PLeft + 2
        py = InjiTop - sz5.Height / 2
        g.DrawString(W, FF, Brushes.Black, px, py)
        InjiTop = InjiTop + 4
        W = "　　　・日常生活空間内の玄関の出入口の幅員は７５０mm以上、浴室の出入口の幅員は６００mm以上確保して下さい。"
        px = PLeft + 2
        py = InjiTop - sz5.Height / 2
        g.DrawString(W, FF, Brushes.Black, px, py)
        InjiTop = InjiTop + 4
        W = "　　　・ただしこの場合の幅員は、開き戸では建具の厚み、引戸では引き残しを勘案した通行上有効な寸法をいいます。"
        px = PLeft + 2
        py = InjiTop - sz5.Height / 2
        g.DrawString(W, FF, Brushes.Black, px, py)
        InjiTop = InjiTop + 4
        W = "　　ｂ．玄関・浴室以外の出入口"
        px = PLeft + 2
        py = InjiTop - sz5.Height / 2
        g.DrawString(W, FF, Brushes.Black, px, py)
        InjiTop = InjiTop + 4
        W = "　　　・日常生活空間内の玄関・浴室以外の出入口の幅員は７５０mm以上確保して下さい。（軽微な改造による確保も可）"
        px = PLeft + 2
        py = InjiTop - sz5.Height / 2
        g.DrawString(W, FF, Brushes.Black, px, py)
        InjiTop = InjiTop + 4
        W = "　　　・また、日常生活空間内のバルコニーの出入口には、この基準は適用されません。"
        px = PLeft + 2
        py = InjiTop - sz5.Height / 2
        g.DrawString(W, FF, Brushes.Black, px, py)

        ' Closes the first box with 3.5 mm of padding, matching the top. The box height from
        ' InjiWW1 is 3.5 + 11 steps of 4 + 3.5 = 51 mm.
        InjiTop = InjiTop + 3.5

        g.DrawLine(PN, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' The side borders run from the saved top edge down to the bottom line just drawn.
        g.DrawLine(PN, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(PN, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        '********************************************
        InjiTop = InjiTop + 5

        W = "ヘ．寝室・便所・浴室の基準"
        px = PLeft + 10
        py = InjiTop - sz5.Height / 2
        g.DrawString(W, FF, Brushes.Black, px, py)

        InjiTop = InjiTop + 4
        InjiWW1 = InjiTop

        g.DrawLine(PN, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5


        W = "・日常生活空間内の浴室は短辺が内法寸法で１３００mm以上かつ面積が内法寸法で２．０㎡以上確保すること。"
        px = PLeft + 2
        py = InjiTop - sz5.Height / 2
        g.DrawString(W, FF, Brushes.Black, px, py)

        InjiTop = InjiTop + 4

        W = "・日常生活空間内の便所は次のいずれかとし、かつ便器を腰掛け式とすること。"
        px = PLeft + 2
        py = InjiTop - sz5.Height / 2
        g.DrawString(W, FF, Brushes.Black, px, py)

        InjiTop = InjiTop + 4

        W = "　ａ．長辺を内法寸法で１３００mm以上確保（工事を伴わない撤去等による確保も可）"
        px = PLeft + 2
        py = InjiTop - sz5.Height / 2
        g.DrawString(W, FF, Brushes.Black, px, py)
        InjiTop = InjiTop + 4

        W = "　ｂ．便器の前方に５００mm以上確保（ドアの開閉による確保又は工事を伴わない撤去等による確保も可）"
        px = PLeft + 2
        py = InjiTop - sz5.Height / 2
        g.DrawString(W, FF, Brushes.Black, px, py)
        InjiTop = InjiTop + 4

        W = "・特定寝室の面積は内法寸法で９㎡以上確保すること。"
        px = PLeft + 2
        py = InjiTop - sz5.Height / 2
        g.DrawString(W, FF, Brushes.Black, px, py)

        ' The second box spans 3.5 + 4 × 4 + 3.5 = 23 mm for its five lines.
        InjiTop = InjiTop + 3.5

        g.DrawLine(PN, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(PN, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(PN, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        ' The pen, font and format were created in this method and are released here.
        PN.Dispose()
        FF.Dispose()
        sf.Dispose()
    End Sub
End Class
