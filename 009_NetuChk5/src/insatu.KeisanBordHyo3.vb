' Draws one printed page of the "温熱環境表" sheet onto the supplied Graphics, with every coordinate in
' millimetres measured from PLeft/PTop, which are derived from the printer offsets. The page has a
' header with the date, Komoku(0) and a running page counter, and the silver "体験版" text is
' overlaid when YukoKigenChk2 is False. Below the title come a boxed summary of region, grade and
' structure, then a boxed block of fixed standard text, and finally the next section heading.
' InjiTop is a moving vertical cursor that is the centre line of the current text row, and InjiWW1
' remembers where each box starts so its vertical borders can be drawn once the cursor reaches the
' bottom. Each call increments PrintMaisu, so successive pages number themselves.
Partial Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub KeisanBordHyo3(ByVal g As System.Drawing.Graphics)

        Dim p As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))

        Dim FontSize As Single = 20
        Dim font As System.Drawing.Font = New System.Drawing.Font(Module1.InsatuFont, FontSize, FontStyle.Regular)
        g.PageUnit = GraphicsUnit.Millimeter 'メートル単位に設定

        Dim x As Single
        Dim y As Single

        ' Because PageUnit is millimetres, this width is a 0.1 mm hairline, and every x and y
        ' value below is also in millimetres.
        p.Width = 0.1
        Dim sf As New StringFormat

        ' The cursor fields are reset so that each call lays the page out from the top, whatever
        ' an earlier page left in them.
        InjiTop = 0
        InjiWW1 = 0
        InjiWW2 = 0
        InjiWW3 = 0

        ' The two branches meet at an offset of 5, which gives 15 either way. An offset of 3 gives
        ' PLeft 17, an offset of 8 gives 15, and a negative offset such as -2 gives 22.
        If PrOffsetX <= 5 Then
            PLeft = (20 - PrOffsetX)
        Else
            PLeft = 15
        End If

        ' Same scheme with a base of 15 and a floor of 10: an offset of 2 gives PTop 13, and
        ' anything above 5 gives 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        ' The date line sits 10 mm above PTop, and Komoku(0) is printed 3 mm below it in the same
        ' 8 pt font.
        W = DATEprint

        FontSize = 8
        font.Dispose()
        font = New Font(Module1.InsatuFont, FontSize, System.Drawing.FontStyle.Regular)

        x = PLeft
        y = ((PTop - 10))

        g.DrawString(W, font, System.Drawing.Brushes.Black, x, y)

        W = Module1.Komoku(0)
        x = PLeft
        y = ((PTop - 7))

        g.DrawString(W, font, System.Drawing.Brushes.Black, x, y)

        FontSize = 10.5
        Dim font8 As New System.Drawing.Font(Module1.InsatuFont, FontSize, System.Drawing.FontStyle.Regular)

        ' The counter is printed first and then incremented, so page "- 1" is followed by "- 2" on
        ' the next call.
        W = "- " & PrintMaisu
        PrintMaisu = PrintMaisu + 1

        ' The width is measured so the counter can be right-aligned to PLeft+175; for example, an
        ' 8 mm wide string starts at PLeft+167.
        Dim size As SizeF = g.MeasureString(W, font8, 1000, sf)
        x = ((PLeft + 175) - size.Width)
        y = ((PTop - 10))

        g.DrawString(W, font8, System.Drawing.Brushes.Black, x, y)

        ' When YukoKigenChk2 is False, five copies of the large bold text are drawn 50 mm apart,
        ' from PTop+40 to PTop+240. Each copy is centred on x = 105, which does not depend on
        ' PLeft.
        If YukoKigenChk2 = False Then
            FontSize = 72
            font8.Dispose()
            font8 = New Font("ＭＳ ゴシック", FontSize, System.Drawing.FontStyle.Bold)
            W = "体験版"
            size = g.MeasureString(W, font8, 5000, sf)

            'ｘの幅/2を減じる
            x = 105 - (size.Width / 2)
            y = ((PTop + 40) - (size.Height / 2))
            g.DrawString(W, font8, System.Drawing.Brushes.Silver, x, y)

            x = 105 - (size.Width / 2)
            y = ((PTop + 90) - (size.Height / 2))
            g.DrawString(W, font8, System.Drawing.Brushes.Silver, x, y)

            x = 105 - (size.Width / 2)
            y = ((PTop + 140) - (size.Height / 2))
            g.DrawString(W, font8, System.Drawing.Brushes.Silver, x, y)

            x = 105 - (size.Width / 2)
            y = ((PTop + 190) - (size.Height / 2))
            g.DrawString(W, font8, System.Drawing.Brushes.Silver, x, y)

            x = 105 - (size.Width / 2)
            y = ((PTop + 240) - (size.Height / 2))
            g.DrawString(W, font8, System.Drawing.Brushes.Silver, x, y)
        End If

        FontSize = 12
        font8.Dispose()
        font8 = New Font(Module1.InsatuFont, FontSize, System.Drawing.FontStyle.Regular)
        W = "温熱環境表"
        size = g.MeasureString(W, font8, 5000, sf)
        ' The title is centred across the 180 mm table width: a 30 mm wide title starts at
        ' PLeft+75.
        x = PLeft + ((180 - size.Width) / 2)
        y = PTop + 5
        g.DrawString(W, font8, System.Drawing.Brushes.Black, x, y)

        FontSize = 9
        font8.Dispose()
        font8 = New Font(Module1.InsatuFont, FontSize, System.Drawing.FontStyle.Regular)
        W = "*"
        ' Measuring "*" gives a row height, and half of it is subtracted from InjiTop so that each
        ' row's text is vertically centred on the cursor.
        size = g.MeasureString(W, font8, 5000, sf)

        ' Each table row takes 3.5 mm from the text centre down to the rule below it, plus 3.5 mm
        ' from that rule to the next text centre, so rows are 7 mm apart.
        InjiTop = PTop + 15

        W = "*"
        size = g.MeasureString(W, font8, 5000, sf)
        W = "概　要"
        x = PLeft + 10
        y = InjiTop - (size.Height / 2)
        g.DrawString(W, font8, System.Drawing.Brushes.Black, x, y)
        InjiTop = InjiTop + 3.5
        ' InjiWW1 holds the top rule of the summary box; the vertical borders drawn later run from
        ' here to the final InjiTop.
        InjiWW1 = InjiTop
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "地域区分"
        x = PLeft + 10
        y = InjiTop - (size.Height / 2)
        g.DrawString(W, font8, System.Drawing.Brushes.Black, x, y)

        ' For the region value only, a fixed-pitch MS font is swapped for its proportional
        ' variant; the font is set back to InsatuFont after the value is drawn.
        If Module1.InsatuFont = "ＭＳ ゴシック" Then
            font8.Dispose()
            font8 = New Font("ＭＳ Ｐゴシック", FontSize, System.Drawing.FontStyle.Regular)
        End If
        If Module1.InsatuFont = "ＭＳ 明朝" Then
            font8.Dispose()
            font8 = New Font("ＭＳ Ｐ明朝", FontSize, System.Drawing.FontStyle.Regular)
        End If

        ' If Chiiki is outside 1 to 6, W still holds "地域区分", so that text is drawn in the value
        ' column.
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

        ' This measurement replaces the "*" size, and every later row centres itself with the
        ' height measured here.
        size = g.MeasureString(W, font8, 5000, sf)
        x = PLeft + 50
        y = InjiTop - (size.Height / 2)
        g.DrawString(W, font8, System.Drawing.Brushes.Black, x, y)
        font8.Dispose()
        font8 = New Font(Module1.InsatuFont, FontSize, System.Drawing.FontStyle.Regular)


        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "等　級"
        x = PLeft + 10
        y = InjiTop - (size.Height / 2)
        g.DrawString(W, font8, System.Drawing.Brushes.Black, x, y)

        ' The grade column always shows the same fixed text; no value is consulted.
        W = "等級３"
        x = PLeft + 50
        y = InjiTop - (size.Height / 2)
        g.DrawString(W, font8, System.Drawing.Brushes.Black, x, y)

        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "構　造"
        x = PLeft + 10
        y = InjiTop - (size.Height / 2)
        g.DrawString(W, font8, System.Drawing.Brushes.Black, x, y)
        If Kimitu = 1 Then
            W = "気密住宅"
        End If
        If Kimitu = 2 Then
            W = "気密住宅以外"
        End If

        x = PLeft + 50
        y = InjiTop - (size.Height / 2)
        g.DrawString(W, font8, System.Drawing.Brushes.Black, x, y)
        InjiTop = InjiTop + 3.5

        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' These three verticals close the summary box: two outer edges, plus a divider at PLeft+40
        ' between the labels at +10 and the values at +50.
        g.DrawLine(p, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(p, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        g.DrawLine(p, PLeft + 40, InjiWW1, PLeft + 40, InjiTop)


        ' A 5 mm gap is left before the section heading, and a new box starts 3.5 mm below it.
        InjiTop = InjiTop + 5
        W = "イ．断熱構造とする部分の基準"
        x = PLeft + 10
        y = InjiTop - (size.Height / 2)
        g.DrawString(W, font8, System.Drawing.Brushes.Black, x, y)

        InjiTop = InjiTop + 3.5
        InjiWW1 = InjiTop
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        ' Each DrawString starts at a point with no layout rectangle, so nothing wraps. Long
        ' sentences must fit within the page width, and the text lines are stacked 4 mm apart.
        W = "次のａ～ｄの部分を断熱構造（断熱、日射遮蔽、結露防止及び気密のための措置を講じた構造）とすること。"
        x = PLeft + 2
        y = InjiTop - (size.Height / 2)
        g.DrawString(W, font8, System.Drawing.Brushes.Black, x, y)

        InjiTop = InjiTop + 4
        W = "ただし、ｅ～ｇの部分は断熱構造とする必要はない。"
        x = PLeft + 2
        y = InjiTop - (size.Height / 2)
        g.DrawString(W, font8, System.Drawing.Brushes.Black, x, y)

        InjiTop = InjiTop + 4
        W = "　ａ．屋根（小屋裏又は天井裏が外気に通じているものを除く）又はその直下の天井"
        x = PLeft + 2
        y = InjiTop - (size.Height / 2)
        g.DrawString(W, font8, System.Drawing.Brushes.Black, x, y)

        InjiTop = InjiTop + 4
        W = "　ｂ．外気等（※１）に接する天井、壁、床（土間等（※２）を除く）"
        x = PLeft + 2
        y = InjiTop - (size.Height / 2)
        g.DrawString(W, font8, System.Drawing.Brushes.Black, x, y)

        InjiTop = InjiTop + 4
        W = "　ｃ．開口部"
        x = PLeft + 2
        y = InjiTop - (size.Height / 2)
        g.DrawString(W, font8, System.Drawing.Brushes.Black, x, y)

        InjiTop = InjiTop + 4
        W = "　ｄ．外周が外気等に接する土間床等"
        x = PLeft + 2
        y = InjiTop - (size.Height / 2)
        g.DrawString(W, font8, System.Drawing.Brushes.Black, x, y)

        InjiTop = InjiTop + 4
        W = "　　　※１．外気等　：外気又は外気に通じる床裏、小屋裏若しくは天井裏"

        x = PLeft + 2
        y = InjiTop - (size.Height / 2)
        g.DrawString(W, font8, System.Drawing.Brushes.Black, x, y)

        InjiTop = InjiTop + 4
        W = "　　　※２．土間床等：地盤面をコンクリートその他これらに類する材料で覆ったもの又は床裏が外気に通じないもの"
        x = PLeft + 2
        y = InjiTop - (size.Height / 2)
        g.DrawString(W, font8, System.Drawing.Brushes.Black, x, y)

        InjiTop = InjiTop + 4
        W = "　　（居室と区画されている玄関その他これに類する区画の出入口の建具も断熱構造としなければならない）"
        x = PLeft + 2
        y = InjiTop - (size.Height / 2)
        g.DrawString(W, font8, System.Drawing.Brushes.Black, x, y)

        ' A 4.5 mm step, instead of 4, leaves a slightly larger gap before the list of exempt
        ' parts.
        InjiTop = InjiTop + 4.5
        W = "上記のうち断熱構造としなくてもよい部分"
        x = PLeft + 2
        y = InjiTop - (size.Height / 2)
        g.DrawString(W, font8, System.Drawing.Brushes.Black, x, y)

        InjiTop = InjiTop + 4
        W = "　ｅ．居室に面する部位が断熱構造となっている物置、車庫その他これに類する空間における、居室に面する部位以外の"
        x = PLeft + 2
        y = InjiTop - (size.Height / 2)
        g.DrawString(W, font8, System.Drawing.Brushes.Black, x, y)

        ' This line continues item e, which is split across two rows by hand because lines are not
        ' wrapped.
        InjiTop = InjiTop + 4
        W = "　　　部位"
        x = PLeft + 2
        y = InjiTop - (size.Height / 2)
        g.DrawString(W, font8, System.Drawing.Brushes.Black, x, y)

        InjiTop = InjiTop + 4
        W = "　ｆ．外気に通じる床裏、小屋裏又は天井裏に接する壁"
        x = PLeft + 2
        y = InjiTop - (size.Height / 2)
        g.DrawString(W, font8, System.Drawing.Brushes.Black, x, y)

        InjiTop = InjiTop + 4
        W = "　ｇ．断熱構造となっている外壁から突き出した軒、袖壁、ベランダその他これらに類するもの"
        x = PLeft + 2
        y = InjiTop - (size.Height / 2)
        g.DrawString(W, font8, System.Drawing.Brushes.Black, x, y)

        InjiTop = InjiTop + 3.5
        g.DrawLine(p, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' This box only gets its two outer edges; it has no column divider because the text spans
        ' the full width.
        g.DrawLine(p, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(p, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 5
        ' The heading for the next section is the last thing drawn on this page; no box or content
        ' follows it here.
        W = "ロ．躯体の断熱性能等の基準"

        x = PLeft + 10
        y = InjiTop - (size.Height / 2)
        g.DrawString(W, font8, System.Drawing.Brushes.Black, x, y)

        ' font8 was disposed before each reassignment above, so only the final instances of each
        ' font, along with the format and the pen, remain to be released here.
        font.Dispose()
        font8.Dispose()
        sf.Dispose()
        p.Dispose()

    End Sub

End Class
