' Draws a fixed block of printed criteria text onto a Graphics surface in millimetres: three
' headed sections on room layout, step elimination and stair safety, each with its body framed by
' a 180 mm wide box. The fields PLeft, InjiTop, InjiWW1 and InsatuFont carry the layout: PLeft is
' the left edge, InjiTop is a running vertical cursor advanced before each row, and InjiWW1 holds
' the top of the box currently open. Each box is opened by a top rule that records InjiWW1, filled
' with rows, and closed by a bottom rule plus two sides reaching back to InjiWW1, so that order
' must be kept. InjiTop is left on the last bottom rule, so later drawing can continue from there.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every position is an offset from PLeft and the incoming InjiTop, and no page height is
    ''' checked; the block uses 16 + 88 + 80 = 184 mm below the entry cursor, so the caller must
    ''' leave that much room.
    ''' </summary>
    Private Sub KeisanBordHyoKoreiTokyu2(ByVal g As Graphics)
        Dim pn As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle((RGB(0, 0, 0))))
        Dim MyFontsize As Single = 20
        Dim MyFont As New Font(InsatuFont, MyFontsize, FontStyle.Regular)
        Dim Wx, Wy As Single
        Dim sf As New StringFormat
        ' Switching PageUnit makes all coordinates, the pen width and the measured size below
        ' millimetres; the setting stays on g after the method returns.
        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter
        pn.Width = 0.1 '罫線幅
        InjiTop += 5

        MyFontsize = 9
        MyFont.Dispose()
        MyFont = New Font(InsatuFont, MyFontsize, FontStyle.Regular)
        W = "*"
        ' Only this one-character sample is measured, and its height is reused for every row, so
        ' all rows get the same vertical offset whatever their text.
        Dim WW As SizeF = g.MeasureString(W, MyFont, 1000, sf) 'WWでWの大きさがわかる
        W = "イ．部屋の配置の基準"
        ' Headings sit 10 mm in and body rows 2 mm in. Subtracting half the sample height centres
        ' each row on InjiTop: with a measured height of 4 mm and InjiTop at 50, the row would
        ' span 48 to 52.
        Wx = PLeft + 10 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        InjiWW1 = InjiTop '枠の開始位置
        ' The top rule is drawn at the height just saved in InjiWW1, so the sides drawn later meet
        ' it exactly.
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' A lone row gets 3.5 mm below the top rule and 3.5 mm above the bottom rule, making this
        ' first box 7 mm tall.
        InjiTop += 3.5
        W = "・日常生活空間のうち便所が、特定寝室と同じ階にあること。"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 3.5
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop) '横線１
        ' The sides run from the saved InjiWW1 to the current InjiTop, so they must come after
        ' every row of the box has advanced the cursor.
        g.DrawLine(pn, PLeft, InjiWW1, PLeft, InjiTop)         '縦線１
        g.DrawLine(pn, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)         '縦線２

        InjiTop += 5 '空行
        W = "ロ．段差の解消の基準"
        Wx = PLeft + 10 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        ' InjiWW1 is overwritten here; the first box is already closed, so its earlier top is no
        ' longer needed.
        InjiWW1 = InjiTop '枠の開始位置
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop += 3.5
        W = "・住宅内の床は、次を除き、段差のない構造とすること。"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        ' Rows after the first in a box step 4 mm, while the gap from the last row to the bottom
        ' rule stays 3.5 mm.
        InjiTop += 4
        W = "　①日常生活空間内で認められる段差"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　　・日常生活空間内の、次の段差は認められます。"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        ' DrawString at a point does not wrap text, so long rows are split by hand and the
        ' following row carries the rest with deeper full-width space indentation.
        W = "　　　ａ．玄関の出入口の段差で、くつずりと玄関外側の高低差を２０mm以下とし、かつ、くつずりと玄関土間の高低差"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　　　　　を５mm以下としたもの"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　　　ｂ．玄関の上がりがまちの段差"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　　　ｃ．勝手口その他の開口部の出入口及び上がりがまちの段差"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　　　ｄ．浴室の出入口の段差で、次のいずれかとしたもの"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　　　　・２０mm以下の単純段差としたもの"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　　　　・浴室内外の高低差を１２０mm以下、またぎ高さを１８０mm以下とし、かつ、手摺りを設置したもの"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　　　ｅ．バルコニーの出入口の段差"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　②日常生活空間外で認められる段差"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　　・日常生活空間外の、次の段差は認められます。"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　　　ａ．玄関の出入口の段差"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　　　ｂ．玄関の上がりがまちの段差"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　　　ｃ．勝手口その他の開口部の出入口及び上がりがまちの段差"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　　　ｄ．バルコニーの出入口の段差"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　　　ｅ．浴室の出入口の段差"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　　　ｆ．畳コーナー等の９０mm以上の段差"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 3.5
        ' Closes the second box: 19 rows give 3.5 + 18 × 4 + 3.5 = 79 mm between its top and
        ' bottom rules.
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop) '横線１
        g.DrawLine(pn, PLeft, InjiWW1, PLeft, InjiTop)         '縦線１
        g.DrawLine(pn, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)         '縦線２

        InjiTop += 5 '空行
        W = "ハ．階段の安全性の基準"
        Wx = PLeft + 10 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        ' The third box opens the same way, reusing InjiWW1 after the second box has been closed.
        InjiWW1 = InjiTop '枠の開始位置
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop += 3.5
        W = "・階段は、次の基準を満たすこと。"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　①勾配の基準"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　　・勾配は２２/２１以下、５５０mm≦けあげ×２＋踏面≦６５０mm、踏面は１９５mm以上として下さい。"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　　・ただし、ホームエレベーターを設置する場合は、この基準は適用されません。"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　②蹴込みの基準"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　　・蹴込みは３０mm以下として下さい。"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　　・ただし、ホームエレベーターを設置する場合は、この基準は適用されません。"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　③曲がり部分の寸法"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        ' This sentence continues on the next row; both halves are indented with full-width spaces
        ' so the continuation lines up under the text.
        W = "　　・階段に曲がり部分がある場合、①、②の各部の寸法は、踏面の狭い方の端から３００mmの位置における寸法としま"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　　　す。しかし、次のいずれかに該当する曲がり部分には、①、②の各部の寸法の規定が適用されません。"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　　　　ａ．９０°の曲がり部分が下階の床から上に３０°ずつ３段で構成される部分"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　　　　ｂ．９０°の曲がり部分が踊り場の床から上に３０°ずつ３段で構成される部分"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　　　　ｃ．１８０°の曲がり部分が、６０°＋３０°＋３０°＋６０°の４段で構成される部分"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　④建築基準法の階段に関する基準（令第２３条～令第２７条）"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　　・建築基準法施行令第２３条から令第２７条の階段に関する基準（勾配の基準や階段・踊り場の手すりの基準等）を"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　　　満たす必要がありますが、性能表示の等級２・３以上の基準を満たせば、一般的な住宅では建築基準法の基準を満"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 4
        W = "　　　たすことになります。"
        Wx = PLeft + 2 : Wy = InjiTop - WW.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, Wx, Wy)

        InjiTop += 3.5
        ' Closes the third box: 17 rows give 3.5 + 16 × 4 + 3.5 = 71 mm, and InjiTop stays on this
        ' bottom rule for the caller.
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop) '横線１
        g.DrawLine(pn, PLeft, InjiWW1, PLeft, InjiTop)         '縦線１
        g.DrawLine(pn, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)         '縦線２

        ' The pen, font and format are created in this method and disposed here; g is not
        ' disposed.
        pn.Dispose()
        MyFont.Dispose()
        sf.Dispose()
    End Sub


End Class
