' Draws one printed page of a thermal-environment table onto the supplied Graphics, in
' millimetres. The page has a header with a date, an item name and a running page number, an
' optional silver watermark, a framed summary box and a framed block of fixed clause text, and it
' ends with the next section's heading. Positions come from the class fields PLeft and PTop, which
' are derived from the printer offsets. Each row then moves the shared field InjiTop down, and
' InjiWW1 remembers where each frame starts. Each call also increments PrintMaisu, so successive
' calls number their pages consecutively.
Partial Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub KeisanBordHyo4(ByVal g As Graphics)

        Dim f As Font
        ' With PageUnit set to Millimeter below, a width of 0.1 gives a hairline rule.
        Dim p As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim FontSc As Single
        Dim SI As Single
        Dim SWj As Single
        FontSc = 20

        ' This 20pt font is disposed and replaced before anything is drawn; the font object is
        ' swapped this way throughout.
        f = New System.Drawing.Font(InsatuFont, FontSc, FontStyle.Regular)

        Dim sf As New System.Drawing.StringFormat

        g.PageUnit = GraphicsUnit.Millimeter

        p.Width = 0.1
        InjiTop = 0

        InjiWW1 = 0
        InjiWW2 = 0
        InjiWW3 = 0

        ' An offset of 5 or less is subtracted from a fixed margin, and anything larger clamps the
        ' margin. For example, an X offset of 3 gives PLeft = 17, while 5 or more gives 15, so the
        ' two branches meet at 5.
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        ' The date goes 10 mm above PTop and the item name 7 mm above it, both in 8pt.
        W = DATEprint

        FontSc = 8

        f.Dispose()
        f = New System.Drawing.Font(InsatuFont, FontSc, FontStyle.Regular)
        SI = PLeft
        SWj = PTop - 10
        g.DrawString(W, f, System.Drawing.Brushes.Black, SI, SWj)

        W = Komoku(0)
        SI = PLeft
        SWj = PTop - 7
        g.DrawString(W, f, System.Drawing.Brushes.Black, SI, SWj)

        FontSc = 10.5

        f.Dispose()
        f = New System.Drawing.Font(InsatuFont, FontSc, FontStyle.Regular)
        ' The number is formatted before the increment, so this page prints n and the next call
        ' prints n+1.
        W = "- " + CStr(PrintMaisu)
        PrintMaisu = PrintMaisu + 1

        Dim sz As System.Drawing.SizeF = g.MeasureString(W, f, 1000, sf)
        ' The page number is right-aligned so that its measured width ends exactly at PLeft + 175.
        SI = (PLeft + 175) - sz.Width
        SWj = PTop - 10
        g.DrawString(W, f, System.Drawing.Brushes.Black, SI, SWj)

        ' When YukoKigenChk2 is False, five copies of the watermark are drawn. Each is centred on
        ' x = 105, and their vertical centres are 50 mm apart, from PTop + 40 to PTop + 240.
        If YukoKigenChk2 = False Then
            FontSc = 72

            f.Dispose()
            f = New System.Drawing.Font("ＭＳ ゴシック", FontSc, System.Drawing.FontStyle.Bold)
            W = "体験版"

            sz = g.MeasureString(W, f, 5000, sf)
            SI = (105 - sz.Width / 2)
            SWj = (PTop + 40) - (sz.Height / 2)
            g.DrawString(W, f, System.Drawing.Brushes.Silver, SI, SWj)

            SI = (105 - sz.Width / 2)
            SWj = (PTop + 90) - (sz.Height / 2)
            g.DrawString(W, f, System.Drawing.Brushes.Silver, SI, SWj)

            SI = (105 - sz.Width / 2)
            SWj = (PTop + 140) - (sz.Height / 2)
            g.DrawString(W, f, System.Drawing.Brushes.Silver, SI, SWj)

            SI = (105 - sz.Width / 2)
            SWj = (PTop + 190) - (sz.Height / 2)
            g.DrawString(W, f, System.Drawing.Brushes.Silver, SI, SWj)

            SI = (105 - sz.Width / 2)
            SWj = (PTop + 240) - (sz.Height / 2)
            g.DrawString(W, f, System.Drawing.Brushes.Silver, SI, SWj)


        End If



        FontSc = 12

        f.Dispose()
        f = New System.Drawing.Font(InsatuFont, FontSc, FontStyle.Regular)
        W = "温熱環境表"
        sz = g.MeasureString(W, f, 5000, sf)
        ' The title is centred in the 180 mm table width. For example, a width of 20 gives SI =
        ' PLeft + 80.
        SI = PLeft + ((180 - sz.Width) / 2)
        SWj = PTop + 5
        g.DrawString(W, f, System.Drawing.Brushes.Black, SI, SWj)

        FontSc = 9

        f.Dispose()
        f = New System.Drawing.Font(InsatuFont, FontSc, FontStyle.Regular)
        ' The asterisk is measured only to obtain a line height. Each row then sets SWj = InjiTop
        ' − height/2, so its text is vertically centred on InjiTop.
        W = "*"
        sz = g.MeasureString(W, f, 5000, sf)

        InjiTop = PTop + 15

        W = "概　要"
        SI = PLeft + 10
        SWj = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, System.Drawing.Brushes.Black, SI, SWj)

        ' Each box row is 7 mm high: 3.5 mm from the text centre down to the rule, then 3.5 mm to
        ' the next centre. InjiWW1 keeps the top rule for the vertical borders drawn later.
        InjiTop = InjiTop + 3.5
        InjiWW1 = InjiTop
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5


        W = "地域区分"
        SI = PLeft + 10
        SWj = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, System.Drawing.Brushes.Black, SI, SWj)

        ' For the two named fixed-pitch fonts, the region label is drawn in their proportional
        ' variants. The regular font is restored after the label.
        If InsatuFont = "ＭＳ ゴシック" Then
            f.Dispose()
            f = New System.Drawing.Font("ＭＳ Ｐゴシック", FontSc)
        End If
        If InsatuFont = "ＭＳ 明朝" Then
            f.Dispose()
            f = New System.Drawing.Font("ＭＳ Ｐ明朝", FontSc)
        End If

        ' A Chiiki value outside 1–6 matches no branch, so W still holds the heading text and that
        ' text is printed in the value column.
        If Chiiki = 1 Then
            W = "Ⅰ地域"
        End If
        If Chiiki = 2 Then
            W = "Ⅱ地域"
        End If
        If Chiiki = 3 Then
            W = "Ⅲ地域"
        End If
        If Chiiki = 4 Then
            W = "Ⅳ地域"
        End If
        If Chiiki = 5 Then
            W = "Ⅴ地域"
        End If
        If Chiiki = 6 Then
            W = "Ⅵ地域"
        End If

        ' sz is re-measured here with the label font, so every later row is centred using this
        ' height rather than the asterisk's.
        sz = g.MeasureString(W, f, 5000, sf)
        SI = PLeft + 50
        SWj = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, System.Drawing.Brushes.Black, SI, SWj)

        f.Dispose()
        f = New System.Drawing.Font(InsatuFont, FontSc, FontStyle.Regular)

        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "等　級"
        SI = PLeft + 10
        SWj = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, System.Drawing.Brushes.Black, SI, SWj)

        ' The grade text is fixed and does not depend on any input.
        W = "等級４"
        SI = PLeft + 50
        SWj = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, System.Drawing.Brushes.Black, SI, SWj)

        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "構　造"
        SI = PLeft + 10
        SWj = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, System.Drawing.Brushes.Black, SI, SWj)

        ' A DannetuKoho value other than 1 or 2 leaves W holding the heading text, which is then
        ' printed again as the value.
        If DannetuKoho = 1 Then
            W = "気密住宅　　充填断熱工法"
        End If
        If DannetuKoho = 2 Then
            W = "気密住宅　　外張断熱工法"
        End If

        SI = PLeft + 50
        SWj = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, System.Drawing.Brushes.Black, SI, SWj)

        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' The left and right borders, plus a divider at PLeft + 40, run from the first rule to the
        ' last. The divider separates the labels at +10 from the values at +50.
        g.DrawLine(p, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(p, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        g.DrawLine(p, PLeft + 40, InjiWW1, PLeft + 40, InjiTop)

        ' A 5 mm gap opens the next section; its heading sits outside any frame.
        InjiTop = InjiTop + 5
        W = "イ．断熱構造とする部分の基準"
        SI = PLeft + 10
        SWj = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, System.Drawing.Brushes.Black, SI, SWj)

        InjiTop = InjiTop + 3.5
        InjiWW1 = InjiTop
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' DrawString from a point origin does not wrap, so long clauses are split by hand. Clause
        ' e, for example, continues on a separate line further down. Lines are 4 mm apart.
        InjiTop = InjiTop + 3.5
        W = "次のａ～ｄの部分を断熱構造（断熱、日射遮蔽、結露防止及び気密のための措置を講じた構造）とすること。"
        SI = PLeft + 2
        SWj = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, System.Drawing.Brushes.Black, SI, SWj)

        InjiTop = InjiTop + 4
        W = "ただし、ｅ～ｇの部分は断熱構造とする必要はない。"
        SI = PLeft + 2
        SWj = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, System.Drawing.Brushes.Black, SI, SWj)

        InjiTop = InjiTop + 4
        W = "　ａ．屋根（小屋裏又は天井裏が外気に通じているものを除く）又はその直下の天井"
        SI = PLeft + 2
        SWj = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, System.Drawing.Brushes.Black, SI, SWj)

        InjiTop = InjiTop + 4
        W = "　ｂ．外気等（※１）に接する天井、壁、床（土間等（※２）を除く）"
        SI = PLeft + 2
        SWj = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, System.Drawing.Brushes.Black, SI, SWj)

        InjiTop = InjiTop + 4
        W = "　ｃ．開口部"
        SI = PLeft + 2
        SWj = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, System.Drawing.Brushes.Black, SI, SWj)

        InjiTop = InjiTop + 4
        W = "　ｄ．外周が外気等に接する土間床等"
        SI = PLeft + 2
        SWj = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, System.Drawing.Brushes.Black, SI, SWj)

        InjiTop = InjiTop + 4
        W = "　　　※１．外気等　：外気又は外気に通じる床裏、小屋裏若しくは天井裏"
        SI = PLeft + 2
        SWj = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, System.Drawing.Brushes.Black, SI, SWj)

        InjiTop = InjiTop + 4
        W = "　　　※２．土間床等：地盤面をコンクリートその他これらに類する材料で覆ったもの又は床裏が外気に通じないもの"
        SI = PLeft + 2
        SWj = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, System.Drawing.Brushes.Black, SI, SWj)

        InjiTop = InjiTop + 4
        W = "　　（居室と区画されている玄関その他これに類する区画の出入口の建具も断熱構造としなければならない）"
        SI = PLeft + 2
        SWj = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, System.Drawing.Brushes.Black, SI, SWj)

        ' The sub-heading gets 4.5 mm instead of 4 mm to set it slightly apart from the clauses
        ' above.
        InjiTop = InjiTop + 4.5
        W = "上記のうち断熱構造としなくてもよい部分"
        SI = PLeft + 2
        SWj = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, System.Drawing.Brushes.Black, SI, SWj)

        InjiTop = InjiTop + 4
        W = "　ｅ．居室に面する部位が断熱構造となっている物置、車庫その他これに類する空間における、居室に面する部位以外の"
        SI = PLeft + 2
        SWj = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, System.Drawing.Brushes.Black, SI, SWj)

        InjiTop = InjiTop + 4
        W = "　　　部位"
        SI = PLeft + 2
        SWj = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, System.Drawing.Brushes.Black, SI, SWj)

        InjiTop = InjiTop + 4
        W = "　ｆ．外気に通じる床裏、小屋裏又は天井裏に接する壁"
        SI = PLeft + 2
        SWj = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, System.Drawing.Brushes.Black, SI, SWj)

        InjiTop = InjiTop + 4
        W = "　ｇ．断熱構造となっている外壁から突き出した軒、袖壁、ベランダその他これらに類するもの"
        SI = PLeft + 2
        SWj = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, System.Drawing.Brushes.Black, SI, SWj)

        ' This frame has only the outer borders, with no column divider, because its text spans
        ' the full width.
        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        g.DrawLine(p, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(p, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' InjiTop is a field, so after the method returns it still holds this heading's row
        ' position.
        InjiTop = InjiTop + 5
        W = "ロ．躯体の断熱性能等の基準"
        SI = PLeft + 10
        SWj = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, System.Drawing.Brushes.Black, SI, SWj)

        ' The last font, the pen and the string format are disposed here; each earlier font was
        ' disposed when it was replaced.
        f.Dispose()
        p.Dispose()
        sf.Dispose()
    End Sub

End Class
