' Prints the Japanese foundation criteria for anti-termite ground treatment, foundation height,
' and underfloor moisture-proofing and ventilation as a stack of ruled boxes on the graphics
' surface it is given. Each section is drawn the same way: a heading, a top rule whose y is
' remembered in InjiWW1, fixed-height text lines, then a bottom rule and two side rules joining
' back to InjiWW1. The shared field InjiTop is the running vertical cursor. It is read on entry
' and left on the last box's bottom rule, so a caller can continue drawing below. The moisture
' section adds a three-column insulation-thickness table that uses InjiWW2 and InjiWW3 as extra
' row marks.
Partial Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub KeisanBordHyoRekka2(ByVal g As Graphics)

        Dim pen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim fs As Single = 20
        Dim f As New Font(InsatuFont, fs, FontStyle.Regular)

        Dim s As SizeF
        Dim sf As New StringFormat()

        ' From here every coordinate, offset and pen width is in millimetres, so the 180 box
        ' width, the 4 line step and the 0.1 pen width are all physical sizes on the printed page.
        g.PageUnit = GraphicsUnit.Millimeter
        pen.Width = 0.1
        fs = 9
        f.Dispose()
        f = New Font(InsatuFont, fs, FontStyle.Regular)
        W = "*"
        ' Measures a single "*" to get the line height at 9 pt. Every left-aligned line is then
        ' drawn at InjiTop minus half this height, which makes InjiTop the vertical centre of the
        ' current line rather than its top.
        s = g.MeasureString(W, f, 5000, sf)

        'ニ．地盤の防蟻の基準
        W = "ニ．地盤の防蟻の基準"
        ' The heading sits 4 mm above the box's top rule and is indented 10 mm. The body lines
        ' below are indented only 2 mm.
        g.DrawString(W, f, Brushes.Black, PLeft + 10, InjiTop - s.Height / 2)
        InjiTop += 4
        ' Records the box's top edge so the side rules drawn after the last line can span exactly
        ' from this rule to the bottom one.
        InjiWW1 = InjiTop
        g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' The 3.5 mm gap between a rule and the first text centre is matched by the 3.5 mm after
        ' the last line. For a one-line box, as in section ホ below, the box is therefore 7 mm
        ' tall.
        InjiTop = InjiTop + 3.5
        W = "・基礎の内周部及び束石の周囲の地盤に、次のいずれかの防蟻措置を行うこと。"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop += 4
        W = "　ただし、基礎断熱工法を用いる場合はａに限る。"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop += 4
        ' Long sentences are split by hand into separate DrawString calls, with full-width spaces
        ' for indentation. The 5000 layout width given to MeasureString never wraps at this size,
        ' so any new text line must be split the same way.
        W = "　　ａ．地盤を鉄筋コンクリート造のべた基礎又は布基礎と鉄筋で一体となって基礎の内周部の地盤に一様に打設された"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop += 4
        W = "　　　コンクリートで覆う。"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop += 4
        W = "　　ｂ．防蟻に有効な土壌処理を施す。"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)

        InjiTop += 4
        W = "　　　　・（社）しろあり対策協会認定の土壌処理材、（社）日本木材保存協会認定土壌処理用木材防蟻材、又はこれと"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop += 4
        W = "　　　　　同等以上の効力を有するものとします。"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop += 4
        W = "　　　　・土壌処理を行う部分は、外周部布基礎の内側及び内部布基礎の周辺２０cm並びに束石等の周囲２０cm以上とし"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop += 4
        W = "　　　　　ます。"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)

        InjiTop += 4
        W = "　　ｃ．ａ、ｂと同等の防蟻性能があると確かめられた措置"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop += 4
        W = "　　　　・ａ、ｂと同等の防蟻性能があるものには、床下土壌面からのシロアリの侵入を阻止する防蟻効果を有するシー"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop += 4
        W = "　　　　　トを床下の土壌面に敷設する工法などがあります。"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)

        InjiTop += 4
        W = "・この基準は、北海道、青森県、岩手県、秋田県、宮城県、山形県、福島県、新潟県、富山県、石川県、福井県には適用"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop += 4
        W = "　しない。"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        ' Closes the section box: bottom rule first, then the left and right rules from the
        ' remembered top edge down to the new cursor.
        InjiTop = InjiTop + 3.5
        g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(pen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(pen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)


        ' A 5 mm gap separates one box's bottom rule from the next heading's centre line.
        InjiTop += 5
        W = "ホ．基礎の高さの基準"
        g.DrawString(W, f, Brushes.Black, PLeft + 10, InjiTop - s.Height / 2)
        InjiTop += 4
        InjiWW1 = InjiTop
        g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "・地面から基礎上端までの高さを４００mm以上とすること。"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop = InjiTop + 3.5
        g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(pen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(pen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        'へ．床下の防湿・換気の基準
        InjiTop += 5
        W = "ヘ．床下の防湿・換気の基準"
        g.DrawString(W, f, Brushes.Black, PLeft + 10, InjiTop - s.Height / 2)
        InjiTop += 4
        InjiWW1 = InjiTop
        g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "・床下に次のａ（防湿）かつｂ（換気）の措置を行うこと。"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop += 4
        W = "　　ａ．床下の防湿措置"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop += 4
        W = "　　　・基礎断熱工法以外の場合"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop += 4
        W = "　　　　　床下を以下のいずれかの防湿上有効な材料で覆って下さい。"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop += 4
        W = "　　　　　　１．厚さ６０mm以上のコンクリート"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop += 4
        W = "　　　　　　２．厚さ０．１mm以上の防湿フィルム"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop += 4
        W = "　　　　　　３．１、２と同等の防湿性能があると確かめられた材料"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop += 4
        W = "　　　・基礎断熱工法の場合"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop += 4
        W = "　　　　　基礎断熱工法で、ｂの換気口を設けない場合は、床下を以下のいずれかの防湿上有効な材料で覆って下さい。"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop += 4
        W = "　　　　　　１．厚さ１００mm以上のコンクリート"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop += 4
        W = "　　　　　　２．厚さ０．１mm以上の防湿フィルム（重ね幅を３００mm以上とし、厚さ５０mm以上のコンクコンクリート"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop += 4
        W = "　　　　　　　　又は乾燥した砂で押さえたもの）"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop += 4
        W = "　　　　　　３．１、２と同等の防湿性能があると確かめられた材料"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop += 4
        W = "　　　　　基礎断熱工法で用いる断熱材は、「温熱環境」の地域区分、断熱材の区分に応じ、次の厚さを確保して下さい。"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop = InjiTop + 3.5
        ' InjiWW2 marks the table's top edge. The table runs from PLeft+2 to PLeft+178, so it sits
        ' 2 mm inside the section box on each side.
        InjiWW2 = InjiTop
        g.DrawLine(pen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "断熱材の種類"
        s = g.MeasureString(W, f, 5000, sf)
        ' The table has four 44 mm columns bounded at offsets 2, 46, 90, 134 and 178. Each cell is
        ' centred at its column midpoint, for example (90+134)/2 = 112. Subtracting half the
        ' measured width centres the text horizontally.
        g.DrawString(W, f, Brushes.Black, PLeft + 112 - s.Width / 2, InjiTop - s.Height / 2)
        InjiTop = InjiTop + 3.5
        ' InjiWW3 marks the rule under "断熱材の種類". It starts at offset 46, so that heading spans the
        ' three material columns, and the first column stays one merged cell down to the next
        ' rule.
        InjiWW3 = InjiTop
        ' A centred string overwrites s with its own size, so s here no longer holds the "*" line
        ' height.
        g.DrawLine(pen, PLeft + 46, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "A-1、A-2"
        s = g.MeasureString(W, f, 5000, sf)
        g.DrawString(W, f, Brushes.Black, PLeft + 68 - s.Width / 2, InjiTop - s.Height / 2)
        W = "B"
        s = g.MeasureString(W, f, 5000, sf)
        g.DrawString(W, f, Brushes.Black, PLeft + 112 - s.Width / 2, InjiTop - s.Height / 2)
        W = "C、D、E"
        s = g.MeasureString(W, f, 5000, sf)
        g.DrawString(W, f, Brushes.Black, PLeft + 156 - s.Width / 2, InjiTop - s.Height / 2)
        InjiTop = InjiTop + 3.5
        g.DrawLine(pen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "Ⅰ地域"
        s = g.MeasureString(W, f, 5000, sf)
        g.DrawString(W, f, Brushes.Black, PLeft + 24 - s.Width / 2, InjiTop - s.Height / 2)
        W = "65mm"
        s = g.MeasureString(W, f, 5000, sf)
        g.DrawString(W, f, Brushes.Black, PLeft + 68 - s.Width / 2, InjiTop - s.Height / 2)
        W = "60mm"
        s = g.MeasureString(W, f, 5000, sf)
        g.DrawString(W, f, Brushes.Black, PLeft + 112 - s.Width / 2, InjiTop - s.Height / 2)
        W = "50mm"
        s = g.MeasureString(W, f, 5000, sf)
        g.DrawString(W, f, Brushes.Black, PLeft + 156 - s.Width / 2, InjiTop - s.Height / 2)

        InjiTop = InjiTop + 3.5
        g.DrawLine(pen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "その他の地域"
        s = g.MeasureString(W, f, 5000, sf)
        g.DrawString(W, f, Brushes.Black, PLeft + 24 - s.Width / 2, InjiTop - s.Height / 2)
        W = "35mm"
        s = g.MeasureString(W, f, 5000, sf)
        g.DrawString(W, f, Brushes.Black, PLeft + 68 - s.Width / 2, InjiTop - s.Height / 2)
        W = "30mm"
        s = g.MeasureString(W, f, 5000, sf)
        g.DrawString(W, f, Brushes.Black, PLeft + 112 - s.Width / 2, InjiTop - s.Height / 2)
        W = "25mm"
        s = g.MeasureString(W, f, 5000, sf)
        g.DrawString(W, f, Brushes.Black, PLeft + 156 - s.Width / 2, InjiTop - s.Height / 2)

        InjiTop = InjiTop + 3.5
        g.DrawLine(pen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)
        ' The rules at offsets 2, 46 and 178 start at InjiWW2 and span the full table height. The
        ' rules at 90 and 134 start at InjiWW3, which leaves the material heading undivided.
        g.DrawLine(pen, PLeft + 2, InjiWW2, PLeft + 2, InjiTop)
        g.DrawLine(pen, PLeft + 46, InjiWW2, PLeft + 46, InjiTop)
        g.DrawLine(pen, PLeft + 90, InjiWW3, PLeft + 90, InjiTop)
        g.DrawLine(pen, PLeft + 134, InjiWW3, PLeft + 134, InjiTop)
        g.DrawLine(pen, PLeft + 178, InjiWW2, PLeft + 178, InjiTop)

        InjiTop += 4
        W = "*"
        ' Re-measures "*" because s still holds the size of the last centred cell ("25mm").
        ' Without this, the ventilation lines would be centred against that size instead of the
        ' standard line height.
        s = g.MeasureString(W, f, 5000, sf)
        W = "　　ｂ．床下の換気措置"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop += 4
        W = "　　　・外壁の床下部分に、以下のいずれかの換気口を設けて下さい。"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop += 4
        W = "　　　　１．壁の長さ４m以下毎に有効３００cm2以上の換気口"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop += 4
        W = "　　　　２．（ねこ土台の場合）壁の全周にわたって１m当たり有効面積７５cm2以上の換気口"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop += 4
        W = "　　　　３．１、２と同等の換気性能があると確かめられたもの"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)
        InjiTop += 4
        W = "　　　・ただし、基礎断熱工法とし、ａの基準を満たしたものは、換気口を設ける必要はありません。"
        g.DrawString(W, f, Brushes.Black, PLeft + 2, InjiTop - s.Height / 2)

        ' The moisture section box closes around both subsections and the table, because InjiWW1
        ' was last set at this section's top rule and was not changed by the table.
        InjiTop = InjiTop + 3.5
        g.DrawLine(pen, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(pen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(pen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' The string format, font and pen created in this method are released here. Brushes.Black
        ' is a shared system brush and is not disposed.
        sf.Dispose()
        f.Dispose()
        pen.Dispose()

    End Sub

End Class
