' Prints a fixed Japanese checklist of three criteria (room placement, removing floor steps and
' stair safety) as three boxed sections onto a Graphics in millimetre units. Drawing is driven by
' the vertical cursor InjiTop held on the class: each text row is placed relative to it and then
' the cursor moves down. The caller must therefore set InjiTop and PLeft before the call, and
' finds InjiTop left at the bottom border of the last box afterwards. InjiWW1 remembers the top of
' the current box so its side borders can be drawn once the bottom is known, and W is reused as
' the string for every row.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All text is fixed, so the output varies only with PLeft, InjiTop and InsatuFont. InjiTop
    ''' ends 195 mm below where it started: the first box bottom is at +19 mm, the second box runs
    ''' from +28 to +115 mm, and the third box from +124 to +195 mm.
    ''' </summary>
    Private Sub KeisanBordHyoKoreiTokyu4(ByVal g As Graphics)
        'ペンの定義
        Dim hPen As System.Drawing.Pen = New Pen(ColorTranslator.FromOle(RGB(000, 0, 0)))
        Dim insFont As Font
        Dim fontPt As Single
        Dim picx As Single
        Dim picy As Single


        fontPt = 20

        insFont = New Font(InsatuFont, fontPt, FontStyle.Regular)

        Dim strFormat As StringFormat
        ' 文字列を描画する時に使用する書式情報を指定するクラス.
        strFormat = New StringFormat()
        ' The page unit must be millimetres before measuring and drawing, so fontSize, the pen
        ' width and every offset below are all in millimetres.
        g.PageUnit = GraphicsUnit.Millimeter
        ' In millimetre page units this gives a 0.1 mm hairline for every border.
        hPen.Width = 0.1
        fontPt = 9
        ' The 20-point font is released before the 9-point one replaces it, so only the 9-point
        ' font ever draws text.
        insFont.Dispose()
        insFont = New Font(InsatuFont, fontPt, FontStyle.Regular)
        W = "*"
        ' One character's height at 9 pt is measured once and reused for every row; subtracting
        ' half of it from InjiTop centres each row vertically on the cursor.
        Dim fontSize As SizeF = g.MeasureString(W, insFont, 1000, strFormat)

        ' Headings are indented 10 mm from PLeft and sit above their box, while body rows are
        ' indented 2 mm inside the 180 mm wide frame.
        W = "イ．部屋の配置の基準"
        picx = PLeft + 10
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)

        ' Stepping 4 mm after the heading places the box's top border, and InjiWW1 keeps that
        ' height for the side lines drawn after the last row.
        InjiTop = InjiTop + 4
        InjiWW1 = InjiTop
        g.DrawLine(hPen, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop) '横線(上側)
        ' The first row sits 3.5 mm below the top border and each later row 4 mm below the
        ' previous one, so a box of n rows is 3.5 + 4×(n−1) + 3.5 mm tall; here 3 rows give 15 mm.
        InjiTop = InjiTop + 3.5
        W = "・日常生活空間のうち便所、浴室が、特定寝室と同じ階にあること。"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        ' DrawString at a point does not wrap, so long sentences are split by hand and the
        ' continuation row starts with a full-width space to line up under the text.
        W = "・ホームエレバーター（出入口の有効な幅員が７５０mm以上（直進して入れるものは６５０mm以上）に限る）を設置する"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　場合は、便所のみが特定寝室と同じ階にあればよい。"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)

        ' To close the box, the bottom border goes 3.5 mm below the last row, then both sides run
        ' from the saved top InjiWW1 down to this bottom.
        InjiTop = InjiTop + 3.5
        g.DrawLine(hPen, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)
        g.DrawLine(hPen, CSng(PLeft), InjiWW1, CSng(PLeft), InjiTop)
        g.DrawLine(hPen, CSng(PLeft + 180), InjiWW1, CSng(PLeft + 180), InjiTop)

        ' A 5 mm gap separates each box from the next heading.
        InjiTop = InjiTop + 5
        W = "ロ．段差の解消の基準"
        picx = PLeft + 10
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)

        InjiTop = InjiTop + 4
        ' InjiWW1 is overwritten for each section so the side borders span only that section's own
        ' rows.
        InjiWW1 = InjiTop
        g.DrawLine(hPen, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop) '横線(上側)
        InjiTop = InjiTop + 3.5
        ' This box holds 21 rows, so it is 3.5 + 4×20 + 3.5 = 87 mm tall.
        W = "・住宅内の床は、次を除き、段差のない構造とすること。"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　①日常生活空間内で認められる段差"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　　・日常生活空間内の、次の段差は認められます。"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        ' Nesting depth is made with leading full-width spaces inside the string, because every
        ' row is drawn at the same x of PLeft + 2.
        W = "　　　ａ．玄関の出入口の段差で、くつずりと玄関外側の高低差を２０mm以下とし、かつ、くつずりと玄関土間の高低差"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　　　　　を５mm以下としたもの"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　　　ｂ．玄関の上がりがまちの段差で１８０mm以下としたもの（ただし接地階にない玄関の上がりがまちは１１０mm以"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　　　　　下）"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　　　ｃ．勝手口その他の開口部の出入口及び上がりがまちの段差"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　　　ｄ．浴室の出入口の段差で、２０mm以下の単純段差としたもの"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　　　ｅ．バルコニーの出入口の段差で、次のいずれかとしたもの"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　　　　・１８０mm以下の単純段差としたもの"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　　　　・２５０mm以下の単純段差とし、手すりを設置したもの"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　　　　・屋内側、屋外側とも１８０mm以下のまたぎ段差とし、かつ手すりを設置したもの"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)

        InjiTop = InjiTop + 4
        ' The second group of allowed steps stays in the same box as the first, since InjiWW1 and
        ' the borders are not touched until the last row.
        W = "　②日常生活空間外で認められる段差"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　　・日常生活空間外の、次の段差は認められます。"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　　　ａ．玄関の出入口の段差"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　　　ｂ．玄関の上がりがまちの段差"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　　　ｃ．勝手口その他の開口部の出入口及び上がりがまちの段差"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　　　ｄ．バルコニーの出入口の段差"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　　　ｅ．浴室の出入口の段差"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　　　ｆ．畳コーナー等の９０mm以上の段差"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)

        ' This closes the second box with the same 3.5 mm bottom margin and side lines from
        ' InjiWW1.
        InjiTop = InjiTop + 3.5
        g.DrawLine(hPen, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)
        g.DrawLine(hPen, CSng(PLeft), InjiWW1, CSng(PLeft), InjiTop)
        g.DrawLine(hPen, CSng(PLeft + 180), InjiWW1, CSng(PLeft + 180), InjiTop)

        InjiTop = InjiTop + 5
        W = "ハ．階段の安全性の基準"
        picx = PLeft + 10
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)

        InjiTop = InjiTop + 4
        ' The third box holds 17 rows, so it is 3.5 + 4×16 + 3.5 = 71 mm tall.
        InjiWW1 = InjiTop
        g.DrawLine(hPen, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop) '横線(上側)
        InjiTop = InjiTop + 3.5
        W = "・階段は、次の基準を満たすこと。"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　①勾配の基準"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　　・勾配は６/７以下、５５０mm≦けあげ×２＋踏面≦６５０mmとして下さい。"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　　・ただし、ホームエレベーターを設置する場合、又は日常生活空間にない階段は、勾配は２２/２１以下、"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　　　５５０mm≦けあげ×２＋踏面≦６５０mm、踏面は１９５mm以上とすることができます。"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　　・日常生活空間にない階段とは、日常生活空間が全て１階にある場合の２階へ上がる階段等が該当します。"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　②蹴込みの基準"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　　・蹴込みは３０mm以下とし、蹴込み板を設置して下さい。"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　③階段形式の基準"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　　・以下の階段形式を用いないで下さい。"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　　　　ａ．まわり階段など安全上問題があると考えられる階段形式"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　　　　ｂ．最上段の通路への食い込み"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　　　　ｃ．最下段の通路への突出"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　④建築基準法の階段に関する基準（令第２３条～令第２７条）"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        ' This sentence spans three rows, broken by hand because drawing at a point never wraps.
        W = "　　・建築基準法施行令第２３条から令第２７条の階段に関する基準（勾配の基準や階段・踊り場の手すりの基準等）を"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　　　満たす必要がありますが、性能表示の等級２・３以上の基準を満たせば、一般的な住宅では建築基準法の基準を満"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)
        InjiTop = InjiTop + 4
        W = "　　　たすことになります。"
        picx = PLeft + 2
        picy = InjiTop - fontSize.Height / 2
        g.DrawString(W, insFont, Brushes.Black, picx, picy)

        ' After this bottom border InjiTop is not advanced again, so a caller that draws more must
        ' add its own gap.
        InjiTop = InjiTop + 3.5
        g.DrawLine(hPen, CSng(PLeft), InjiTop, CSng(PLeft + 180), InjiTop)
        g.DrawLine(hPen, CSng(PLeft), InjiWW1, CSng(PLeft), InjiTop)
        g.DrawLine(hPen, CSng(PLeft + 180), InjiWW1, CSng(PLeft + 180), InjiTop)
        ' The font, string format and pen were all created in this method and are released here;
        ' Brushes.Black is a shared system brush and is not disposed.
        insFont.Dispose()
        strFormat.Dispose()
        hPen.Dispose()
    End Sub

End Class
