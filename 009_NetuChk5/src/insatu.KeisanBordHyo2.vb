' Draws one page of a thermal-environment table onto a Graphics surface in millimetres,
' positioning everything from the shared fields PLeft and PTop. The header holds the date, the
' building name and a right-aligned "- n" counter, and a trial watermark follows when
' YukoKigenChk2 is False. Next come the title, an outline box for region, grade and structure, and
' a box of insulation rules. Rows are stacked by advancing the shared cursor InjiTop, while
' InjiWW1 remembers each box's top edge so that the vertical borders can be drawn once the bottom
' is known. Each call also advances PrintMaisu.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub KeisanBordHyo2(ByVal g As System.Drawing.Graphics)

        Dim pen As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim myFont As Font
        Dim FontSize As Single = 20
        myFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        Dim fmt As New StringFormat
        Dim WW1, WW2 As Single

        ' Every coordinate and size below is in millimetres, including the 0.1 pen width.
        g.PageUnit = GraphicsUnit.Millimeter

        pen.Width = 0.1
        ' InjiTop is the running vertical cursor, so it restarts at zero on each call before PTop
        ' is added.
        InjiTop = 0
        InjiWW1 = 0
        InjiWW2 = 0
        InjiWW3 = 0

        ' A small printer offset is subtracted from the default margin. For example, PrOffsetX = 3
        ' gives PLeft = 17 mm. Any offset above 5 falls back to a fixed 15 mm.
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

        '日付
        W = DATEprint
        FontSize = 8
        myFont.Dispose()
        myFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        WW1 = PLeft
        ' The date and building name sit 10 mm and 7 mm above PTop, in the header band above the
        ' table.
        WW2 = PTop - 10
        g.DrawString(W, myFont, Brushes.Black, WW1, WW2)


        '建物名
        W = Komoku(0)
        WW1 = PLeft
        WW2 = PTop - 7
        g.DrawString(W, myFont, Brushes.Black, WW1, WW2)

        'ドローイング番号
        FontSize = 10.5
        myFont.Dispose()
        myFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        ' The counter is read before it is incremented, so the first call prints the starting
        ' value and the next call prints one more.
        W = "- " & CStr(PrintMaisu)
        PrintMaisu = PrintMaisu + 1
        Dim sizeF As SizeF
        sizeF = g.MeasureString(W, myFont, 1000, fmt)
        ' Right-aligns the counter so that its measured text ends at PLeft + 175.
        WW1 = PLeft + 175 - sizeF.Width
        WW2 = PTop - 10
        g.DrawString(W, myFont, Brushes.Black, WW1, WW2)

        '期限チェック
        If YukoKigenChk2 = False Then
            FontSize = 72
            myFont.Dispose()
            myFont = New Font("ＭＳ ゴシック", FontSize, FontStyle.Bold)
            W = "体験版"
            sizeF = g.MeasureString(W, myFont, 5000, fmt)
            WW1 = 210 / 2 - sizeF.Width / 2
            WW2 = PTop + 40 - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Silver, WW1, WW2)
            WW1 = 210 / 2 - sizeF.Width / 2
            WW2 = PTop + 90 - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Silver, WW1, WW2)
            WW1 = 210 / 2 - sizeF.Width / 2
            WW2 = PTop + 140 - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Silver, WW1, WW2)
            WW1 = 210 / 2 - sizeF.Width / 2
            WW2 = PTop + 190 - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Silver, WW1, WW2)
            WW1 = 210 / 2 - sizeF.Width / 2
            WW2 = PTop + 240 - sizeF.Height / 2
            g.DrawString(W, myFont, Brushes.Silver, WW1, WW2)
        End If

        '躯体の断熱性能等の基準

        'タイトル
        FontSize = 12
        myFont.Dispose()
        myFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        W = "温 熱 環 境 表"
        sizeF = g.MeasureString(W, myFont, 5000, fmt)
        ' Centres the title within the 180 mm table width.
        WW1 = PLeft + ((180 - sizeF.Width) / 2)
        WW2 = PTop + 5
        g.DrawString(W, myFont, Brushes.Black, WW1, WW2)

        'タイトルカッコ
        FontSize = 9
        myFont.Dispose()
        myFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        W = "*"
        sizeF = g.MeasureString(W, myFont, 5000, fmt)
        ' The height of "*" measured at 9 pt is the row height used to vertically centre the label
        ' text on InjiTop.
        InjiTop = PTop + 15

        '項目欄
        W = "概　要"
        WW1 = PLeft + 10
        WW2 = InjiTop - (sizeF.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, WW1, WW2)

        ' Each row is 7 mm: 3.5 mm down to its separator line, then 3.5 mm to the next row's
        ' centre. This first separator becomes the box top saved in InjiWW1.
        InjiTop = InjiTop + 3.5
        InjiWW1 = InjiTop
        g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "地域区分"
        WW1 = PLeft + 10
        WW2 = InjiTop - (sizeF.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, WW1, WW2)

        If InsatuFont = "ＭＳ ゴシック" Then
            myFont.Dispose()
            myFont = New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Regular)
        End If
        If InsatuFont = "ＭＳ 明朝" Then
            myFont.Dispose()
            myFont = New Font("ＭＳ Ｐ明朝", FontSize, FontStyle.Regular)
        End If

        ' If Chiiki is outside 1 to 6, none of these branches match and W still holds "地域区分",
        ' which is printed in the value column.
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
        ' From here on, sizeF holds this measurement, so every later row is centred using the
        ' height of the region text rather than the "*".
        sizeF = g.MeasureString(W, myFont, 5000, fmt)
        WW1 = PLeft + 50
        WW2 = InjiTop - (sizeF.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, WW1, WW2)


        myFont.Dispose()
        myFont = New Font(InsatuFont, FontSize, FontStyle.Regular)
        InjiTop = InjiTop + 3.5
        g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "等　級"
        WW1 = PLeft + 10
        ' This row reuses sizeF from the region text. The grade value is a fixed literal, not
        ' taken from any field.
        WW2 = InjiTop - (sizeF.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, WW1, WW2)
        W = "等級２"
        WW1 = PLeft + 50
        WW2 = InjiTop - (sizeF.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, WW1, WW2)

        InjiTop = InjiTop + 3.5
        g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)


        InjiTop = InjiTop + 3.5
        W = "構　造"
        WW1 = PLeft + 10
        WW2 = InjiTop - (sizeF.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, WW1, WW2)


        If KabeSyurui = 1 Then
            W = "真壁造で断熱施工"
        End If
        If KabeSyurui = 2 Then
            W = "大壁造で断熱施工"
        End If

        WW1 = PLeft + 50
        WW2 = InjiTop - (sizeF.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, WW1, WW2)

        InjiTop = InjiTop + 3.5
        g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)

        '縦線
        g.DrawLine(pen, PLeft, InjiWW1, PLeft, InjiTop)
        ' The right border and the column divider at 40 mm run from the saved top InjiWW1 down to
        ' the last separator, which closes the first box.
        g.DrawLine(pen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        g.DrawLine(pen, PLeft + 40, InjiWW1, PLeft + 40, InjiTop)

        InjiTop = InjiTop + 5
        W = "イ．断熱構造とする部分の基準"
        WW1 = PLeft + 10
        WW2 = InjiTop - (sizeF.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, WW1, WW2)
        InjiTop = InjiTop + 3.5
        ' The first line of the second box becomes its new top, overwriting the first box's saved
        ' top.
        InjiWW1 = InjiTop
        g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Paragraph lines advance by 4 mm, with 4.5 mm before the sub-heading. Long sentences are
        ' split into separate DrawString calls because no wrapping rectangle is used.
        InjiTop = InjiTop + 3.5
        W = "次のａ～ｄの部分を断熱構造（断熱のための措置を講じた構造）とすること。"
        WW1 = PLeft + 2
        WW2 = InjiTop - (sizeF.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, WW1, WW2)
        InjiTop = InjiTop + 4
        W = "ただし、ｅ～ｈの部分は断熱構造とする必要はない。"
        WW1 = PLeft + 2
        WW2 = InjiTop - (sizeF.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, WW1, WW2)
        InjiTop = InjiTop + 4
        W = "　ａ．屋根（小屋裏又は天井裏が外気に通じているものを除く）又はその直下の天井"
        WW1 = PLeft + 2
        WW2 = InjiTop - (sizeF.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, WW1, WW2)
        InjiTop = InjiTop + 4
        W = "　ｂ．外気等（※１）に接する天井、壁、床（土間等（※２）を除く）"
        WW1 = PLeft + 2
        WW2 = InjiTop - (sizeF.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, WW1, WW2)
        InjiTop = InjiTop + 4
        W = "　ｃ．開口部"
        WW1 = PLeft + 2
        WW2 = InjiTop - (sizeF.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, WW1, WW2)
        InjiTop = InjiTop + 4
        W = "　ｄ．外周が外気等に接する土間床等"
        WW1 = PLeft + 2
        WW2 = InjiTop - (sizeF.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, WW1, WW2)
        InjiTop = InjiTop + 4
        W = "　　　※１．外気等　：外気又は外気に通じる床裏、小屋裏若しくは天井裏"
        WW1 = PLeft + 2
        WW2 = InjiTop - (sizeF.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, WW1, WW2)
        InjiTop = InjiTop + 4
        W = "　　　※２．土間床等：地盤面をコンクリートその他これらに類する材料で覆ったもの又は床裏が外気に通じないもの"
        WW1 = PLeft + 2
        WW2 = InjiTop - (sizeF.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, WW1, WW2)
        InjiTop = InjiTop + 4.5
        W = "上記のうち断熱構造としなくてもよい部分"
        WW1 = PLeft + 2
        WW2 = InjiTop - (sizeF.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, WW1, WW2)
        InjiTop = InjiTop + 4
        W = "　ｅ．居室に面する部位が断熱構造となっている物置、車庫その他これに類する空間における、居室に面する部位以外の"
        WW1 = PLeft + 2
        WW2 = InjiTop - (sizeF.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, WW1, WW2)
        InjiTop = InjiTop + 4
        W = "　　　部位"
        WW1 = PLeft + 2
        WW2 = InjiTop - (sizeF.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, WW1, WW2)
        InjiTop = InjiTop + 4
        W = "　ｆ．外気に通じる床裏、小屋裏又は天井裏に接する壁"
        WW1 = PLeft + 2
        WW2 = InjiTop - (sizeF.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, WW1, WW2)
        InjiTop = InjiTop + 4
        W = "　ｇ．断熱構造となっている外壁から突き出した軒、袖壁、ベランダその他これらに類するもの"
        WW1 = PLeft + 2
        WW2 = InjiTop - (sizeF.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, WW1, WW2)
        InjiTop = InjiTop + 4
        W = "　ｈ．居室と区画されている玄関その他これに類する区画の出入口の建具"
        WW1 = PLeft + 2
        WW2 = InjiTop - (sizeF.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, WW1, WW2)

        InjiTop = InjiTop + 3.5
        g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)

        '縦線
        g.DrawLine(pen, PLeft, InjiWW1, PLeft, InjiTop)
        ' This box has no internal column, so only the left and right borders are drawn.
        g.DrawLine(pen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' InjiTop is left at this heading's centre line, and that value remains in the shared
        ' field after the call returns.
        InjiTop = InjiTop + 5
        W = "ロ．躯体の断熱性能等の基準"
        WW1 = PLeft + 10
        WW2 = InjiTop - (sizeF.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, WW1, WW2)

        ' The font, format and pen are created per call and released here. The Brushes are shared
        ' system objects and are not disposed.
        myFont.Dispose()
        fmt.Dispose()
        pen.Dispose()
    End Sub

End Class
