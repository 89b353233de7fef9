' Prints two boxed blocks of fixed Japanese guidance text (headed ホ and ヘ) onto a print Graphics,
' in millimetres. It works as a vertical cursor layout. The shared InjiTop field is the baseline
' of the current row and moves down after every row. The shared InjiWW1 field holds the top of the
' open box until its sides are drawn. Callers must set PLeft, InjiTop and InsatuFont first, and
' they resume from InjiTop, which ends at the last bottom rule.
Option Strict Off
Option Explicit On
Partial Public Class insatu
	Inherits System.Windows.Forms.Form
	
	Private Sub KeisanBordHyoKoreiTokyu52(ByVal g As Graphics)
		Dim myPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
		Dim myFontSize, myFontsizeP, myFontsizeK As Single
		Dim myFont, myFontP, myFontK As Font
		Dim myFsizeP, myFsizeK, myFsizeN As Single
		Dim myStringFormat As New StringFormat
		
		myFontsizeK = 20
		myFontK = New Font(InsatuFont, myFontsizeK, FontStyle.Regular)
		' From here on, every coordinate and offset is in millimetres, so the box spans 180 mm
		' from PLeft. Font sizes stay in points.
		g.PageUnit = GraphicsUnit.Millimeter
		
		myPen.Width = 0.1
		myFontSize = 9
		myFont = New Font(InsatuFont, myFontSize, FontStyle.Regular)
		W = "*"
		' The height of "*" is measured once and used as the row height. Each row sets its top at
		' InjiTop minus half that height, so the text is centred on the cursor line. For example,
		' with a 4 mm height the text starts 2 mm above InjiTop.
		Dim W1 As SizeF = g.MeasureString(W, myFont, 1000, myStringFormat)
		
		W = "ホ．通路・出入口の幅員の基準"
		' Headings sit 10 mm in from the box edge, and body rows sit 2 mm in.
		Dim Yoko As Single = PLeft + 10
		Dim Tate As Single = InjiTop - W1.Height / 2
		g.DrawString(W, myFont, Brushes.Black, Yoko, Tate)
		InjiTop = InjiTop + 4
		
		' Marks the top rule so the box's vertical sides can later run from here down to the
		' bottom rule.
		InjiWW1 = InjiTop
		g.DrawLine(myPen, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)
		InjiTop = InjiTop + 3.5
		
		W = "・日常生活空間内の通路及び出入口の幅員は、次の基準を満たすこと。"
		Yoko = PLeft + 2
		Tate = InjiTop - W1.Height / 2
		g.DrawString(W, myFont, Brushes.Black, Yoko, Tate)
		InjiTop = InjiTop + 4
		
		W = "　①日常生活空間内の通路の幅員"
		Yoko = PLeft + 2
		Tate = InjiTop - W1.Height / 2
		g.DrawString(W, myFont, Brushes.Black, Yoko, Tate)
		InjiTop = InjiTop + 4
		
		W = "　　・日常生活空間内相互を結ぶ通路の有効な幅員を８５０mm以上（柱等の箇所は８００mm以上）として下さい。"
		Yoko = PLeft + 2
		Tate = InjiTop - W1.Height / 2
		g.DrawString(W, myFont, Brushes.Black, Yoko, Tate)
		InjiTop = InjiTop + 4
		
		' DrawString is given only a point, so it does not wrap. Long sentences are split by hand
		' into a row plus an indented continuation row, each advancing 4 mm.
		W = "　　・ただし、ホームエレベーターを設置する場合は、ホームエレベーターから日常生活空間に至る経路も対象となりま"
		Yoko = PLeft + 2
		Tate = InjiTop - W1.Height / 2
		g.DrawString(W, myFont, Brushes.Black, Yoko, Tate)
		InjiTop = InjiTop + 4
		
		W = "　　　す。"
		Yoko = PLeft + 2
		Tate = InjiTop - W1.Height / 2
		g.DrawString(W, myFont, Brushes.Black, Yoko, Tate)
		InjiTop = InjiTop + 4
		
		W = "　②日常生活空間内の出入口の幅員"
		Yoko = PLeft + 2
		Tate = InjiTop - W1.Height / 2
		g.DrawString(W, myFont, Brushes.Black, Yoko, Tate)
		InjiTop = InjiTop + 4
		
		W = "　　ａ．玄関・浴室の出入口"
		Yoko = PLeft + 2
		Tate = InjiTop - W1.Height / 2
		g.DrawString(W, myFont, Brushes.Black, Yoko, Tate)
		InjiTop = InjiTop + 4
		
		W = "　　　・日常生活空間内の玄関、浴室の出入口の幅員は８００mm以上確保して下さい。"
		Yoko = PLeft + 2
		Tate = InjiTop - W1.Height / 2
		g.DrawString(W, myFont, Brushes.Black, Yoko, Tate)
		InjiTop = InjiTop + 4
		
		W = "　　　・ただしこの場合の幅員は、開き戸では建具の厚み、引戸では引き残しを勘案した通行上有効な寸法をいいます。"
		Yoko = PLeft + 2
		Tate = InjiTop - W1.Height / 2
		g.DrawString(W, myFont, Brushes.Black, Yoko, Tate)
		InjiTop = InjiTop + 4
		
		W = "　　ｂ．玄関・浴室以外の出入口"
		Yoko = PLeft + 2
		Tate = InjiTop - W1.Height / 2
		g.DrawString(W, myFont, Brushes.Black, Yoko, Tate)
		InjiTop = InjiTop + 4
		
		W = "　　　・日常生活空間内の玄関・浴室以外の出入口の幅員は８００mm以上確保して下さい。（工事を伴わない撤去等によ"
		Yoko = PLeft + 2
		Tate = InjiTop - W1.Height / 2
		g.DrawString(W, myFont, Brushes.Black, Yoko, Tate)
		InjiTop = InjiTop + 4
		
		W = "　　　　る確保も可）"
		Yoko = PLeft + 2
		Tate = InjiTop - W1.Height / 2
		g.DrawString(W, myFont, Brushes.Black, Yoko, Tate)
		InjiTop = InjiTop + 4
		
		W = "　　　・また、日常生活空間内のバルコニーの出入口には、この基準は適用されません。"
		Yoko = PLeft + 2
		Tate = InjiTop - W1.Height / 2
		g.DrawString(W, myFont, Brushes.Black, Yoko, Tate)
		' The last row steps 3.5 mm instead of 4, matching the gap under the top rule, so the text
		' sits evenly inside the box.
		InjiTop = InjiTop + 3.5
		
		'Line
		g.DrawLine(myPen, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)
		' The sides run from InjiWW1 to the current InjiTop, so the box grows with the number of
		' rows. Adding a row only needs another 4 mm step before this point.
		g.DrawLine(myPen, CSng(PLeft), InjiWW1, CSng(PLeft), InjiTop)
		g.DrawLine(myPen, CSng(PLeft + 180), InjiWW1, CSng(PLeft + 180), InjiTop)
		' Leaves a 5 mm gap between the first box and the next heading.
		InjiTop = InjiTop + 5
		
		W = "ヘ．寝室・便所・浴室の基準"
		Yoko = PLeft + 10
		Tate = InjiTop - W1.Height / 2
		g.DrawString(W, myFont, Brushes.Black, Yoko, Tate)
		InjiTop = InjiTop + 4
		
		' Overwrites the first box's top mark. This is only correct because the first box was
		' fully closed above.
		InjiWW1 = InjiTop
		g.DrawLine(myPen, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)
		InjiTop = InjiTop + 3.5
		
		W = "・日常生活空間内の浴室は短辺が内法寸法で１４００mm以上かつ面積が内法寸法で２．５㎡以上確保すること。"
		Yoko = PLeft + 2
		Tate = InjiTop - W1.Height / 2
		g.DrawString(W, myFont, Brushes.Black, Yoko, Tate)
		InjiTop = InjiTop + 4
		
		W = "・日常生活空間内の便所は次のいずれかとし、かつ便器を腰掛け式とすること。"
		Yoko = PLeft + 2
		Tate = InjiTop - W1.Height / 2
		g.DrawString(W, myFont, Brushes.Black, Yoko, Tate)
		InjiTop = InjiTop + 4
		
		W = "　ａ．短辺を内法寸法で１３００mm以上確保（工事を伴わない撤去等による確保も可）"
		Yoko = PLeft + 2
		Tate = InjiTop - W1.Height / 2
		g.DrawString(W, myFont, Brushes.Black, Yoko, Tate)
		InjiTop = InjiTop + 4
		
		W = "　ｂ．短辺を、便器後方の壁から便器の先端までの距離に５００mmを加えた値以上確保（工事を伴わない撤去等による確"
		Yoko = PLeft + 2
		Tate = InjiTop - W1.Height / 2
		g.DrawString(W, myFont, Brushes.Black, Yoko, Tate)
		InjiTop = InjiTop + 4
		
		W = "　　　保も可）"
		Yoko = PLeft + 2
		Tate = InjiTop - W1.Height / 2
		g.DrawString(W, myFont, Brushes.Black, Yoko, Tate)
		InjiTop = InjiTop + 4
		
		W = "・特定寝室の面積は内法寸法で１２㎡以上確保すること。"
		Yoko = PLeft + 2
		Tate = InjiTop - W1.Height / 2
		g.DrawString(W, myFont, Brushes.Black, Yoko, Tate)
		' Same 3.5 mm closing step as the first box.
		InjiTop = InjiTop + 3.5
		
		'Line
		g.DrawLine(myPen, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)
		g.DrawLine(myPen, CSng(PLeft), InjiWW1, CSng(PLeft), InjiTop)
		' Unlike the first box, nothing is added to InjiTop here. The caller resumes exactly on
		' this bottom rule and must add its own spacing.
		g.DrawLine(myPen, CSng(PLeft + 180), InjiWW1, CSng(PLeft + 180), InjiTop)
		
		' Only objects created in this method are disposed. Brushes.Black is a shared system brush
		' and is left alone.
		myPen.Dispose()
		myFont.Dispose()
		myFontK.Dispose()
		myStringFormat.Dispose()
		
	End Sub
End Class
