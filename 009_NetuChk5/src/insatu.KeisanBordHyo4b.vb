' Prints one page of a form onto a Graphics surface, measuring every position in millimetres from
' the page origin fields PLeft and PTop. It draws a header with the date, a caption and a page
' number. If YukoKigenChk2 is False it adds a repeated watermark. It then draws a boxed section
' holding a small grade table and a long fixed block of construction-standard text. The vertical
' cursor InjiTop moves down row by row. InjiWW1 and InjiWW2 remember the tops of the outer box and
' the table, so their vertical lines can be drawn once the bottom is known. PrintMaisu is
' incremented on every call, so each call numbers one more page.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub KeisanBordHyo4b(ByVal g As Graphics)

        ' Solid black pen; its 0.1 width is read in page units once PageUnit is set below, which
        ' makes the rules 0.1 mm thick.
        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Fontsz, CenterL, FStrL As Single, myFont As Font

        ' This 20 pt font is disposed at the next font change without being drawn with; every font
        ' swap below disposes the old font before replacing it.
        Fontsz = 20 : myFont = New Font(InsatuFont, Fontsz, FontStyle.Regular)
        Dim sf As New StringFormat
        ' All coordinates and sizes below are millimetres, and MeasureString results come back in
        ' millimetres too, so text can be positioned by subtracting measured widths.
        g.PageUnit = GraphicsUnit.Millimeter : myPen.Width = 0.1

        '年月日作成
        W = DATEprint
        Fontsz = 8 : myFont.Dispose() : myFont = New Font(InsatuFont, Fontsz, FontStyle.Regular)
        ' The date and the Komoku(0) caption are left-aligned at PLeft, 10 mm and 7 mm above PTop,
        ' so the header sits above the printable area.
        CenterL = CSng(PLeft) : FStrL = CSng(PTop - 10)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        W = Komoku(0)
        CenterL = CSng(PLeft) : FStrL = CSng(PTop - 7)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        '頁数
        Fontsz = 10.5 : myFont.Dispose() : myFont = New Font(InsatuFont, Fontsz, FontStyle.Regular)
        ' The page label uses the current PrintMaisu, and the post-increment means the next call
        ' prints the following number.
        W = "- " & PrintMaisu : PrintMaisu += 1
        Dim sz As SizeF = g.MeasureString(W, myFont, 1000, sf)
        ' Right-aligns the page label so it ends at PLeft+175; for example, with PLeft 15 and a
        ' measured width of 8, it is drawn from x = 182.
        CenterL = CSng(PLeft + 175 - sz.Width) : FStrL = CSng(PTop - 10)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        ' The watermark is drawn before the body, so the black text and lines later print on top
        ' of the silver words.
        If YukoKigenChk2 = False Then
            '体験版
            Fontsz = 72 : myFont.Dispose() : myFont = New Font("ＭＳ ゴシック", Fontsz, FontStyle.Bold)
            W = "体験版" : sz = g.MeasureString(W, myFont, 5000, sf)
            ' The five copies are centred horizontally on a fixed x of 105, not on PLeft. They are
            ' centred vertically on PTop+40, +90, +140, +190 and +240, a 50 mm step; sz is
            ' measured once because the text and font do not change.
            CenterL = 105 - sz.Width / 2 : FStrL = CSng(PTop + 40 - sz.Height / 2)
            g.DrawString(W, myFont, Brushes.Silver, CenterL, FStrL)

            CenterL = 105 - sz.Width / 2 : FStrL = CSng(PTop + 90 - sz.Height / 2)
            g.DrawString(W, myFont, Brushes.Silver, CenterL, FStrL)

            CenterL = 105 - sz.Width / 2 : FStrL = CSng(PTop + 140 - sz.Height / 2)
            g.DrawString(W, myFont, Brushes.Silver, CenterL, FStrL)

            CenterL = 105 - sz.Width / 2 : FStrL = CSng(PTop + 190 - sz.Height / 2)
            g.DrawString(W, myFont, Brushes.Silver, CenterL, FStrL)


            CenterL = 105 - sz.Width / 2 : FStrL = CSng(PTop + 240 - sz.Height / 2)
            g.DrawString(W, myFont, Brushes.Silver, CenterL, FStrL)
        End If

        Fontsz = 9 : myFont.Dispose() : myFont = New Font(InsatuFont, Fontsz, FontStyle.Regular)
        ' Only the height of this measured sample matters: it is used to centre the following
        ' left-aligned lines vertically on InjiTop.
        W = "*" : sz = g.MeasureString(W, myFont, 5000, sf)


        InjiTop = CSng(PTop + 15)

        W = "ロ－４．気密層の施工基準（気密住宅の場合）"
        ' FStrL = InjiTop - height/2 places each string so its middle sits on the cursor line;
        ' rows then advance by 3.5 mm in the table area and 4 mm in the body.
        CenterL = CSng(PLeft + 10) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)
        InjiTop += CSng(3.5)
        ' InjiWW1 marks the rule under the section title, which becomes the top of the outer box
        ' whose side lines are drawn at the end.
        InjiWW1 = InjiTop
        g.DrawLine(myPen, CSng(PLeft), CSng(InjiTop), CSng(PLeft + 180), CSng(InjiTop))
        InjiTop += CSng(3.5)

        W = "気密住宅とは、床面積１㎡当たりの相当隙間面積が 5.0cm2以下の住宅をいいます。"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)
        InjiTop += CSng(3.5)

        ' InjiWW2 marks the top rule of the grade table; the table's vertical lines run from here
        ' down to the final table row.
        InjiWW2 = InjiTop
        g.DrawLine(myPen, CSng(PLeft + 17), CSng(InjiTop), CSng(PLeft + 157), CSng(InjiTop))
        InjiTop += CSng(3.5)

        W = "等　級"
        sz = g.MeasureString(W, myFont, 5000, sf)

        ' The grade label is centred at PLeft+27, midway between the table lines at +17 and +37.
        CenterL = CSng(PLeft + 27 - sz.Width / 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        W = "相当隙間面積 (cm2/m2)"
        sz = g.MeasureString(W, myFont, 5000, sf)

        ' The area header is centred at PLeft+97, the middle of the span from +37 to +157 that
        ' covers all six value columns.
        CenterL = CSng(PLeft + 97 - sz.Width / 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)
        InjiTop += CSng(3.5)


        ' This rule spans only +37 to +157 and lies 7 mm below InjiWW2. The grade cell on the left
        ' therefore stays open down to the next full-width rule and covers both header rows.
        g.DrawLine(myPen, CSng(PLeft + 37), CSng(InjiTop), CSng(PLeft + 157), CSng(InjiTop))
        InjiTop += CSng(3.5)

        '英文字
        If InsatuFont = "ＭＳ ゴシック" Then myFont.Dispose() : myFont = New Font("ＭＳ Ｐゴシック", Fontsz, FontStyle.Regular)
        If InsatuFont = "ＭＳ 明朝" Then myFont.Dispose() : myFont = New Font("ＭＳ Ｐ明朝", Fontsz, FontStyle.Regular)
        Dim i As Integer
        For i = 0 To 5
            If i = 0 Then W = "Ⅰ"
            If i = 1 Then W = "Ⅱ"
            If i = 2 Then W = "Ⅲ"
            If i = 3 Then W = "Ⅳ"
            If i = 4 Then W = "Ⅴ"
            If i = 5 Then W = "Ⅵ"

            sz = g.MeasureString(W, myFont, 5000, sf)
            ' Column centres are PLeft+47+20*i, giving 47, 67, 87, 107, 127 and 147 for i = 0 to
            ' 5. Each centre is the middle of a 20 mm column between the separators at 37, 57, …,
            ' 157.
            CenterL = CSng(PLeft + 47 + 20 * i - sz.Width / 2) : FStrL = CSng(InjiTop - sz.Height / 2)
            g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)
        Next i
        '調整

        myFont.Dispose() : myFont = New Font(InsatuFont, Fontsz, FontStyle.Regular)
        InjiTop += CSng(3.5)
        g.DrawLine(myPen, CSng(PLeft + 17), CSng(InjiTop), CSng(PLeft + 157), CSng(InjiTop))
        InjiTop += CSng(3.5)
        For i = 0 To 6
            If i = 0 Then W = "４"
            If i = 1 Then W = "2.0"
            If i = 2 Then W = "2.0"
            If i = 3 Then W = "5.0"
            If i = 4 Then W = "5.0"
            If i = 5 Then W = "5.0"
            If i = 6 Then W = "5.0"
            sz = g.MeasureString(W, myFont, 5000, sf)
            ' Index 0 lands at PLeft+27 in the grade column, and indexes 1 to 6 land at 47 to 147,
            ' under the six headings above. After this loop sz holds the measurement of the last
            ' string, which the body lines below use for vertical centring.
            CenterL = CSng(PLeft + 27 + 20 * i - sz.Width / 2) : FStrL = CSng(InjiTop - sz.Height / 2)
            g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)
        Next i
        InjiTop += CSng(3.5)

        g.DrawLine(myPen, CSng(PLeft + 17), CSng(InjiTop), CSng(PLeft + 157), CSng(InjiTop))

        ' The left, grade-divider and right lines run the full height of the table, from InjiWW2
        ' to the bottom rule just drawn.
        g.DrawLine(myPen, CSng(PLeft + 17), CSng(InjiWW2), CSng(PLeft + 17), CSng(InjiTop))
        g.DrawLine(myPen, CSng(PLeft + 37), CSng(InjiWW2), CSng(PLeft + 37), CSng(InjiTop))
        g.DrawLine(myPen, CSng(PLeft + 157), CSng(InjiWW2), CSng(PLeft + 157), CSng(InjiTop))

        For i = 0 To 4
            ' The inner separators at +57, +77, +97, +117 and +137 start at InjiWW2+7. They skip
            ' the first header row, so the area heading spans all six columns as one merged cell.
            g.DrawLine(myPen, CSng(PLeft + 57 + i * 20), CSng(InjiWW2) + 7, CSng(PLeft + 57 + i * 20), CSng(InjiTop))
        Next i
        InjiTop += CSng(3.5)

        ' From here each body line is a literal string drawn at PLeft+2, and the cursor advances 4
        ' mm per line. Long sentences are split by hand across consecutive strings, with leading
        ' full-width spaces giving the indentation levels. Adding or removing a line shifts
        ' everything below it and the bottom of the box.
        W = "　①気密材の基準"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　次の相当隙間面積に応じて、それぞれに定める気密材料を使用して下さい。"

        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　ａ．相当隙間面積が 5.0cm2/m2以下とする場合の気密材料"

        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)


        InjiTop += 4
        W = "　　　　１．厚さ0.1mm以上の住宅用プラスチック系防湿フィルム（JISA6930-1997(住宅用プラスチック系防湿フィルム)"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　　　に定めるものをいう。）又はこれと同等以上の防湿性及び気密性を有するもの"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　２．透湿防水シート（JISA6111-1996(透湿防水シート)に定めるものをいう。）又はこれと同等以上の透湿性、"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　　　防水性及び気密性を有するもの"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　３．合板又はこれと同等以上の防湿性及び気密性を有するもの"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　４．吹付け硬質ウレタンフォーム断熱材（JISA9526-1994(吹付け硬質ウレタンフォーム断熱材)に定めるものを"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　　　いう。）又はこれと同等以上の断熱性及び気密性を有するもの"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　５．乾燥木材等（重量含水率20%以下の木材、集成材、積層材等をいう。）"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　６．鋼製部材"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　７．コンクリート部材"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　②連続した気密層の確保"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　次の施工法に応じて、それぞれに定める基準に従い、連続した気密層を確保するように施工して下さい。"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　ａ．繊維系断熱材等もしくはプラスチック系断熱材を使用した充填断熱工法又は繊維系断熱材等を使用した外張断"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　　熱工法により施工する場合"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　１．屋根、天井、壁及び床の各部位、屋根又は天井と壁及び壁と床との取合部並びに壁の隅角部においては、断"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　　　熱層の室内側に①の気密材を使用して気密層を設けること。"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　２．基礎を断熱構造とする場合、土台と基礎との間に隙間が生じないよう気密材又は気密補強材（気密テープ（"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　　　ブチル系テープ、アスファルト系テープ又はこれらと同等の気密性及び粘着性を有するものをいう。）、気"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　　　密パッキン材、現場発泡断熱材、シーリング材（長期的に弾性の低下しないものに限る。）その他これらに"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　　　類する材料で、気密材に継目の生じる部分の連続性を確保するために使用するものをいう。以下同じ。）の"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　　　施工等、適切な措置を講じること。"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　ｂ．プラスチック系断熱材を使用した外張断熱工法により施工する場合"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　１．屋根、天井、壁及び床の各部位において、相当隙間面積 2.0cm2/m2より大きく 5.0cm2/m2以下とする場合は"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　　　、プラスチック系断熱材を一層以上張り、かつ、気密補助材の施工等により隙間が生じないようにし、相当"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　　　隙間面積 2.0cm2/m2以下とする場合は、①の気密材を使用して気密層を設けること。"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　２．屋根又は天井と壁との取合部及び壁の隅角部においては、①の気密材を使用して気密層を設けること。"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　３．基礎を断熱構造とする場合にあっては、ａの２によること。"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　③気密材の施工上の配慮事項"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　気密材の施工に当たっては、次に定める事項に配慮して下さい。"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　ａ．シート状の気密材の相互の重ね"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　　シート状の気密材の相互の重ねは、下地材がある場合において100mm以上確保し、その部分を合板、乾燥木材、"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　　石膏ボード等の材料で挟みつけること。"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　ｂ．板状の気密材の相互の継目"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　　板状の気密材の相互の継目又はその他の材料との継目は、気密補助材により隙間が生じないようにすること。"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　ｃ．防腐、防蟻の薬剤処理を行う場合の留意事項"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　　防腐又は防蟻のための措置をした構造材がある空間においては、薬剤中の人体に影響を及ぼす物質を室内に高"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　　濃度で流入及び滞留させないようにすること。"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　ｄ．相当隙間面積を 2.0cm2/m2以下とする場合の細部の処理"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　１．気密層を配管、配線その他これらに類するものが貫通する部分においては、気密補助材によりこれらの周囲"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　　　に隙間が生じないようにすること。"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　２．床下及び小屋裏の点検口においては、気密性の高い建具を設けること。"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        InjiTop += 4
        W = "　　　　３．開口部の枠の周囲に気密補助材を施工し、気密層と開口部との間に隙間が生じないようにすること。"
        CenterL = CSng(PLeft + 2) : FStrL = CSng(InjiTop - sz.Height / 2)
        g.DrawString(W, myFont, Brushes.Black, CenterL, FStrL)

        ' The closing rule sits 3.5 mm below the last text line; InjiTop is left at this y when
        ' the method returns.
        InjiTop += CSng(3.5)
        g.DrawLine(myPen, CSng(PLeft), CSng(InjiTop), CSng(PLeft + 180), CSng(InjiTop))


        ' The box sides are drawn last because their length depends on the final InjiTop. They
        ' start at InjiWW1, so the section title above that rule stays outside the box.
        g.DrawLine(myPen, CSng(PLeft), CSng(InjiWW1), CSng(PLeft), CSng(InjiTop))
        g.DrawLine(myPen, CSng(PLeft + 180), CSng(InjiWW1), CSng(PLeft + 180), CSng(InjiTop))
        ' Releases the GDI objects created in this method; the Graphics object belongs to the
        ' caller and is not disposed here.
        myFont.Dispose()
        myPen.Dispose()
        sf.Dispose()

    End Sub

End Class
