' Prints three bordered boxes of Japanese requirement text, on room placement, step removal and
' stair safety, onto a Graphics surface measured in millimetres. The method treats the form's
' shared fields as a vertical cursor. It reads InjiTop as the starting row and advances it after
' every line. PLeft fixes the left edge, InjiWW1 remembers where the current box began, and W
' holds each string before it is drawn. Each box is a heading above an open top rule, then rows of
' text, then a bottom rule and two side rules that close the box back up to InjiWW1. On return
' InjiTop sits on the last box's bottom rule, so a caller can keep drawing below it.
Partial Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub KeisanBordHyoKoreiTokyu5(ByVal g As System.Drawing.Graphics)

        '  枠の設定
        Dim P2 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Fnt As Font
        Dim Hs As Single

        '   文字の大きさ設定
        Hs = 20
        Fnt = New Font(InsatuFont, Hs, FontStyle.Regular)

        '   文字列の大きさを取得
        Dim f As New StringFormat
        Dim Fwide As Single
        Dim Fhigh As Single

        '   単位指定
        g.PageUnit = GraphicsUnit.Millimeter

        '   罫線の太さ指定
        P2.Width = 0.1

        '   文字の大きさを指定
        Hs = 9
        ' The 20-point font is released before being replaced, so only the 9-point font is live
        ' for all drawing below; font sizes are in points and do not depend on the millimetre page
        ' unit.
        Fnt.Dispose()
        Fnt = New Font(InsatuFont, Hs, FontStyle.Regular)

        '  文字列の大きさを取得
        W = "*"
        ' Only the height of this measurement is used. Every row is drawn with its top at InjiTop
        ' minus half this height, so InjiTop marks the vertical middle of each line of text.
        Dim k As SizeF = g.MeasureString(W, Fnt, 1000, f)   '1000はピクセル単位での制限範囲

        '----------------------------------------------------------
        '   枠　１−０
        '----------------------------------------------------------
        '   文字列
        W = "イ．部屋の配置の基準"

        ' Headings start 10 mm in from the box edge and body rows start 2 mm in; the box itself
        ' spans PLeft to PLeft + 180 mm.
        Fwide = PLeft + 10
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        ' The 4 mm advance moves the cursor from the heading down to the box's top rule, so the
        ' heading sits outside and above its box.
        InjiTop = InjiTop + 4

        '　枠
        InjiWW1 = InjiTop
        ' InjiWW1 has just captured the height of this top rule, so the side rules drawn after the
        ' last row can reach back up to it.
        g.DrawLine(P2, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' The first row is centred 3.5 mm below the top rule, later rows step 4 mm, and the last
        ' row steps only 3.5 mm down to the bottom rule. For example, if InjiWW1 is 54, the three
        ' rows here centre at 57.5, 61.5 and 65.5, and the bottom rule lands at 69, giving a 15 mm
        ' box.
        InjiTop = InjiTop + 3.5

        W = "・日常生活空間のうち玄関、便所、浴室、洗面所、脱衣室、食事室が、特定寝室と同じ階にあること。"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4


        W = "・ホームエレバーター（出入口の有効な幅員が７５０mm以上（直進して入れるものは６５０mm以上）に限る）を設置する"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4


        ' Rows that begin with full-width spaces continue the previous row's sentence. Wrapping is
        ' done by hand because DrawString is given a point rather than a rectangle, so a long
        ' string is neither wrapped nor clipped to the 180 mm box.
        W = "　場合は、便所のみが特定寝室と同じ階にあればよい。"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 3.5

        ' To close the box, the bottom rule is drawn at the current row, then the left and right
        ' rules run from InjiWW1 down to it. These three calls must come after every row so that
        ' InjiTop is final.
        g.DrawLine(P2, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(P2, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(P2, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        ' A 5 mm gap separates the closed box from the next heading, which is again centred on
        ' InjiTop.
        InjiTop = InjiTop + 5

        W = "ロ．段差の解消の基準"

        Fwide = PLeft + 10
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        '　枠
        InjiWW1 = InjiTop
        ' The second box repeats the same pattern. InjiWW1 is overwritten here, so the first box's
        ' top position is no longer available after this point.
        g.DrawLine(P2, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "・住宅内の床は、次を除き、段差のない構造とすること。"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　①日常生活空間内で認められる段差"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　　・日常生活空間内の、次の段差は認められます。"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4


        W = "　　　ａ．玄関の出入口の段差で、くつずりと玄関外側の高低差を２０mm以下とし、かつ、くつずりと玄関土間の高低差"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4


        W = "　　　　　を５mm以下としたもの"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　　　ｂ．玄関の上がりがまちの段差で１８０mm以下としたもの（ただし接地階にない玄関の上がりがまちは１１０mm以"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　　　　　下）"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　　　ｃ．勝手口その他の開口部の出入口及び上がりがまちの段差"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　　　ｄ．バルコニーの出入口の段差で、１８０mm以下の単純段差としたもの"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　　　　・１８０mm以下の単純段差としたもの"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　②日常生活空間外で認められる段差"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　　・日常生活空間外の、次の段差は認められます。"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　　　ａ．玄関の出入口の段差"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　　　ｂ．玄関の上がりがまちの段差"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　　　ｃ．勝手口その他の開口部の出入口及び上がりがまちの段差"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　　　ｄ．バルコニーの出入口の段差"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　　　ｅ．浴室の出入口の段差"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　　　ｆ．畳コーナー等の９０mm以上の段差"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        ' As in the first box, the last row steps 3.5 rather than 4. This keeps the bottom rule
        ' the same distance below its text as the top rule sits above the first row.
        InjiTop = InjiTop + 3.5

        g.DrawLine(P2, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(P2, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(P2, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 5


        ' The third heading and box use the same offsets: heading indented 10 mm, 4 mm to the top
        ' rule, 3.5 mm to the first row.
        W = "ハ．階段の安全性の基準"

        Fwide = PLeft + 10
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        '　枠
        InjiWW1 = InjiTop
        g.DrawLine(P2, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5

        W = "・階段は、次の基準を満たすこと。"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　①勾配の基準"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　　・勾配は６/７以下、５５０mm≦けあげ×２＋踏面≦６５０mmとして下さい。"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　　・ただし、ホームエレベーターを設置する場合は、勾配は２２/２１以下、５５０mm≦けあげ×２＋踏面≦６５０mm、"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　　　踏面は１９５mm以上とすることができます。"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　　・なお、日常生活空間にない階段にもこの基準を適用します。"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　②蹴込みの基準"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　　・蹴込みは３０mm以下とし、蹴込み板を設置して下さい。"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　　・踏面にすべり防止のための部材を設ける場合は、踏面と同一面として下さい。"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　　・踏面の先端と蹴込み板を、勾配が６０°以上９０°以下の面で滑らかにつなぐ形状とするなどの措置を行い、段鼻"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　　　を出さないで下さい。"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　③階段形式の基準"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　　・以下の階段形式を用いないで下さい。"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　　　　ａ．まわり階段など安全上問題があると考えられる階段形式"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　　　　ｂ．最上段の通路への食い込み"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　　　　ｃ．最下段の通路への突出"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　④建築基準法の階段に関する基準（令第２３条～令第２７条）"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　　・建築基準法施行令第２３条から令第２７条の階段に関する基準（勾配の基準や階段・踊り場の手すりの基準等）を"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　　　満たす必要がありますが、性能表示の等級２・３以上の基準を満たせば、一般的な住宅では建築基準法の基準を満"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 4

        W = "　　　たすことになります。"
        Fwide = PLeft + 2
        Fhigh = InjiTop - k.Height / 2
        g.DrawString(W, Fnt, Brushes.Black, Fwide, Fhigh)
        InjiTop = InjiTop + 3.5

        ' After this last box InjiTop is not advanced by the 5 mm gap, so the caller receives it
        ' resting on the bottom rule and must add its own spacing.
        g.DrawLine(P2, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(P2, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(P2, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' The pen, font and string format are created in this method and released here. The
        ' Graphics object belongs to the caller and is left open, still set to millimetre page
        ' units.
        P2.Dispose()
        Fnt.Dispose()
        f.Dispose()

    End Sub

End Class
