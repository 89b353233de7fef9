' Draws one fixed page of guidance on airtight layers onto a supplied Graphics, placing everything
' in millimetres relative to the page-origin fields PLeft and PTop. KeisanBordHyo3b first prints a
' header: the DATEprint text, the first Komoku entry and a page number read from and then advanced
' in PrintMaisu. When YukoKigenChk2 is False it adds a repeated grey overlay. It then lays out a
' framed block from top to bottom by advancing the shared field InjiTop. Along the way it records
' InjiWW1 and InjiWW2 as the tops of the outer frame and of the inner grade table, so their
' vertical rules can be drawn once each bottom edge is known. Every font is built from InsatuFont
' and is disposed and rebuilt whenever the size or face changes.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Renders the page in a single pass, so the caller must set PLeft, PTop, InsatuFont,
    ''' DATEprint, Komoku and PrintMaisu beforehand. Each call advances PrintMaisu by one.
    ''' </summary>
    Private Sub KeisanBordHyo3b(ByVal g As System.Drawing.Graphics)

        Dim p1 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))            '黒
        Dim ft As Font
        Dim Fsize As Single
        Fsize = 20
        ft = New System.Drawing.Font(InsatuFont, Fsize, FontStyle.Regular)
        Dim X, Y As Single
        Dim strfmt As New StringFormat()
        Dim sizef As SizeF

        '単位設定
        g.PageUnit = GraphicsUnit.Millimeter
        ' Resets the shared layout cursors so that no position from a previous page carries into
        ' this one.
        InjiTop = 0.0
        InjiWW1 = 0.0
        InjiWW2 = 0.0
        InjiWW3 = 0.0


        W = DATEprint
        Fsize = 8
        ft.Dispose()
        ft = New System.Drawing.Font(InsatuFont, Fsize, FontStyle.Regular)         '印刷フォント
        ' The header sits above PTop. The date is 10 mm above it, and the building-name item below
        ' it is 7 mm above.
        X = PLeft : Y = PTop - 10
        g.DrawString(W, ft, Brushes.Black, X, Y)

        '項目（建物名）印刷
        W = Komoku(0)
        X = PLeft : Y = PTop - 7
        g.DrawString(W, ft, Brushes.Black, X, Y)

        'ページ印刷
        Fsize = 10.5
        ft.Dispose()
        ft = New System.Drawing.Font(InsatuFont, Fsize, FontStyle.Regular)
        ' The number is composed before the increment. For example, if PrintMaisu is 3, the page
        ' shows "- 3" and leaves 4 for the next page.
        W = "- " & PrintMaisu
        PrintMaisu = PrintMaisu + 1  '印刷する枚数を＋１
        sizef = g.MeasureString(W, ft, 1000, strfmt)
        ' Right-aligns the page number by subtracting its measured width, so its right edge falls
        ' at PLeft + 175 whatever the digit count.
        X = PLeft + 175 - sizef.Width : Y = PTop - 10
        g.DrawString(W, ft, Brushes.Black, X, Y)


        '有効期限を過ぎていたら
        If YukoKigenChk2 = False Then
            '印刷文字１
            Fsize = 72
            ft.Dispose()
            ft = New System.Drawing.Font("ＭＳ ゴシック", Fsize, FontStyle.Bold)
            W = "体験版"
            sizef = g.MeasureString(W, ft, 5000, strfmt)
            ' Each copy is centred on the absolute x = 105 mm, not on PLeft. The five copies are
            ' centred vertically at PTop + 40, 90, 140, 190 and 240, which is 50 mm apart. They
            ' are drawn before the body, so the black text lands on top of the silver.
            X = 105 - sizef.Width / 2 : Y = PTop + 40 - sizef.Height / 2
            g.DrawString(W, ft, Brushes.Silver, X, Y)
            X = 105 - sizef.Width / 2 : Y = PTop + 90 - sizef.Height / 2
            g.DrawString(W, ft, Brushes.Silver, X, Y)
            X = 105 - sizef.Width / 2 : Y = PTop + 140 - sizef.Height / 2
            g.DrawString(W, ft, Brushes.Silver, X, Y)
            X = 105 - sizef.Width / 2 : Y = PTop + 190 - sizef.Height / 2
            g.DrawString(W, ft, Brushes.Silver, X, Y)
            X = 105 - sizef.Width / 2 : Y = PTop + 240 - sizef.Height / 2
            g.DrawString(W, ft, Brushes.Silver, X, Y)

        End If

        ' A width of 0.1 is in page units, so every rule on the page is 0.1 mm thick.
        p1.Width = 0.1
        Fsize = 9
        ft.Dispose()
        ft = New System.Drawing.Font(InsatuFont, Fsize, FontStyle.Regular)
        W = "*"
        ' Measures a single character only to get a line height. Each text row is then centred on
        ' InjiTop by subtracting half of that height.
        sizef = g.MeasureString(W, ft, 5000, strfmt)
        ' Vertical layout works as a cursor. InjiTop is the centre line of the current row, and it
        ' is advanced after each row: 4 mm between body lines, and 3.5 mm on each side of every
        ' rule.
        InjiTop = PTop + 15
        W = "ロ－４．気密層の施工基準（気密住宅の場合）"
        X = PLeft + 10 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 3.5
        ' Stores the outer frame's top edge (PTop + 18.5) so that its side rules can be drawn from
        ' here once the bottom is reached.
        InjiWW1 = InjiTop
        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5

        '-----------------------------------------------
        W = "等級３では、Ⅰ地域は気密住宅とする必要がありますので、この基準を満たして下さい。"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "気密住宅とは、床面積１㎡当たりの相当隙間面積が 5.0cm2以下の住宅をいいます。"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)

        InjiTop = InjiTop + 3.5
        ' Stores the grade table's top edge (PTop + 29.5). The table spans PLeft + 17 to PLeft +
        ' 157.
        InjiWW2 = InjiTop
        g.DrawLine(p1, PLeft + 17, InjiTop, PLeft + 157, InjiTop)
        InjiTop = InjiTop + 3.5

        '-----------------------------------------------
        W = "等　級"
        sizef = g.MeasureString(W, ft, 5000, strfmt)
        X = PLeft + 27 - sizef.Width / 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)

        W = "相当隙間面積 (cm2/m2)"
        sizef = g.MeasureString(W, ft, 5000, strfmt)
        ' PLeft + 97 is the midpoint of 37 and 157, so this heading sits centred over all six
        ' region columns.
        X = PLeft + 97 - sizef.Width / 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)

        InjiTop = InjiTop + 3.5
        ' Splits the header at PTop + 36.5, but only across the region columns, giving the
        ' sub-header row for the region numerals.
        g.DrawLine(p1, PLeft + 37, InjiTop, PLeft + 157, InjiTop)
        InjiTop = InjiTop + 3.5


        If InsatuFont = "ＭＳ ゴシック" Then
            ft.Dispose()
            ft = New System.Drawing.Font("ＭＳ Ｐゴシック", Fsize, FontStyle.Regular)
        End If
        If InsatuFont = "ＭＳ 明朝" Then
            ft.Dispose()
            ft = New System.Drawing.Font("ＭＳ Ｐ明朝", Fsize, FontStyle.Regular)
        End If

        For I = 0 To 5
            If I = 0 Then : W = "Ⅰ" : End If
            If I = 1 Then : W = "Ⅱ" : End If
            If I = 2 Then : W = "Ⅲ" : End If
            If I = 3 Then : W = "Ⅳ" : End If
            If I = 4 Then : W = "Ⅴ" : End If
            If I = 5 Then : W = "Ⅵ" : End If
            sizef = g.MeasureString(W, ft, 5000, strfmt)
            X = PLeft + 47 + (20 * I) - sizef.Width / 2 : Y = InjiTop - sizef.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)
        Next
        ft.Dispose()
        ft = New System.Drawing.Font(InsatuFont, Fsize, FontStyle.Regular)

        InjiTop = InjiTop + 3.5
        g.DrawLine(p1, PLeft + 17, InjiTop, PLeft + 157, InjiTop)
        InjiTop = InjiTop + 3.5

        ' The data row holds only two cells: grade "３" in the grade column at 27, and "5.0" under
        ' region Ⅰ at 47. Every other region cell is left empty and crossed out below.
        For I = 0 To 1
            If I = 0 Then : W = "３" : End If
            If I = 1 Then : W = "5.0" : End If

            sizef = g.MeasureString(W, ft, 5000, strfmt)
            X = PLeft + 27 + (20 * I) - sizef.Width / 2 : Y = InjiTop - sizef.Height / 2
            g.DrawString(W, ft, Brushes.Black, X, Y)
        Next

        InjiTop = InjiTop + 3.5
        g.DrawLine(p1, PLeft + 17, InjiTop, PLeft + 157, InjiTop)

        ' The outer table verticals run the full height from InjiWW2. The verticals between region
        ' columns start 7 mm lower, at the sub-header rule, so the region heading stays undivided.
        g.DrawLine(p1, PLeft + 17, InjiWW2, PLeft + 17, InjiTop)
        g.DrawLine(p1, PLeft + 37, InjiWW2, PLeft + 37, InjiTop)
        g.DrawLine(p1, PLeft + 157, InjiWW2, PLeft + 157, InjiTop)

        For I = 0 To 4
            g.DrawLine(p1, PLeft + 57 + (I * 20), InjiWW2 + 7, PLeft + 57 + (I * 20), InjiTop)
            ' Draws a diagonal across each data cell for regions Ⅱ to Ⅵ, from the top-left corner
            ' (InjiTop − 7, the rule above the data row) to the bottom-right corner 20 mm along.
            g.DrawLine(p1, PLeft + 57 + (I * 20), InjiTop - 7, PLeft + 77 + (I * 20), InjiTop)
        Next

        '-----------------------------------------------
        InjiTop = InjiTop + 3.5
        W = "　①気密材の基準"
        ' Every body line starts at PLeft + 2. Indentation comes from the full-width spaces inside
        ' each string. Wrapping is done by hand across consecutive strings, so any change of font
        ' size or frame width needs the text split again. The row height here is the one last
        ' measured, from "5.0".
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　次の相当隙間面積に応じて、それぞれに定める気密材料を使用して下さい。"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　ａ．相当隙間面積が 5.0cm2/m2以下とする場合の気密材料"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　１．厚さ0.1mm以上の住宅用プラスチック系防湿フィルム（JISA6930-1997(住宅用プラスチック系防湿フィルム"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　　　)に定めるものをいう。）又はこれと同等以上の防湿性及び気密性を有するもの"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　２．透湿防水シート（JISA6111-1996(透湿防水シート)に定めるものをいう。）又はこれと同等以上の透湿性、"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　　　防水性及び気密性を有するもの"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　３．合板又はこれと同等以上の防湿性及び気密性を有するもの"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　４．吹付け硬質ウレタンフォーム断熱材（JISA9526-1994(吹付け硬質ウレタンフォーム断熱材)に定めるものを"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　　　いう。）又はこれと同等以上の断熱性及び気密性を有するもの"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　５．乾燥木材等（重量含水率20%以下の木材、集成材、積層材等をいう。）"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　６．鋼製部材"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　７．コンクリート部材"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　②連続した気密層の確保"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　次の施工法に応じて、それぞれに定める基準に従い、連続した気密層を確保するように施工して下さい。"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　ａ．繊維系断熱材等もしくはプラスチック系断熱材を使用した充填断熱工法又は繊維系断熱材等を使用した外張断"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　　熱工法により施工する場合"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　１．屋根、天井、壁及び床の各部位、屋根又は天井と壁及び壁と床との取合部並びに壁の隅角部においては、断"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　　　熱層の室内側に①の気密材を使用して気密層を設けること。"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　２．基礎を断熱構造とする場合、土台と基礎との間に隙間が生じないよう気密材又は気密補強材（気密テープ（ブ"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　　　チル系テープ、アスファルト系テープ又はこれらと同等の気密性及び粘着性を有するものをいう。）、気密"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　　　パッキン材、現場発泡断熱材、シーリング材（長期的に弾性の低下しないものに限る。）その他これらに類"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　　　する材料で、気密材に継目の生じる部分の連続性を確保するために使用するものをいう。以下同じ。）の施"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　　　工等、適切な措置を講じること。"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　ｂ．プラスチック系断熱材を使用した外張断熱工法により施工する場合"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　１．屋根、天井、壁及び床の各部位において、相当隙間面積 2.0cm2/m2より大きく 5.0cm2/m2以下とする場合は"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　　　、プラスチック系断熱材を一層以上張り、かつ、気密補助材の施工等により隙間が生じないようにし、相当"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　　　隙間面積 2.0cm2/m2以下とする場合は、①の気密材を使用して気密層を設けること。"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　２．屋根又は天井と壁との取合部及び壁の隅角部においては、①の気密材を使用して気密層を設けること。"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　３．基礎を断熱構造とする場合にあっては、ａの２によること。"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)


        ' Each heading and its continuation lines share the same 4 mm step. Inserting or removing
        ' a line pushes everything below it down or up, including the frame bottom.
        InjiTop = InjiTop + 4
        W = "　③気密材の施工上の配慮事項"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　気密材の施工に当たっては、次に定める事項に配慮して下さい。"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　ａ．シート状の気密材の相互の重ね"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　　シート状の気密材の相互の重ねは、下地材がある場合において100mm以上確保し、その部分を合板、乾燥木材"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　　、石膏ボード等の材料で挟みつけること。"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　ｂ．板状の気密材の相互の継目"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　　板状の気密材の相互の継目又はその他の材料との継目は、気密補助材により隙間が生じないようにすること。"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　ｃ．防腐、防蟻の薬剤処理を行う場合の留意事項"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　　防腐又は防蟻のための措置をした構造材がある空間においては、薬剤中の人体に影響を及ぼす物質を室内に高"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　　濃度で流入及び滞留させないようにすること。"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　ｄ．相当隙間面積を 2.0cm2/m2以下とする場合の細部の処理"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　１．気密層を配管、配線その他これらに類するものが貫通する部分においては、気密補助材によりこれらの周囲"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　　　に隙間が生じないようにすること。"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　２．床下及び小屋裏の点検口においては、気密性の高い建具を設けること。"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)
        InjiTop = InjiTop + 4
        W = "　　　　３．開口部の枠の周囲に気密補助材を施工し、気密層と開口部との間に隙間が生じないようにすること。"
        X = PLeft + 2 : Y = InjiTop - sizef.Height / 2
        g.DrawString(W, ft, Brushes.Black, X, Y)

        InjiTop = InjiTop + 3.5
        g.DrawLine(p1, PLeft, InjiTop, PLeft + 180, InjiTop)

        g.DrawLine(p1, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(p1, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' Releases the last font, the pen and the string format. The brushes come from the shared
        ' Brushes class and are not disposed here.
        ft.Dispose()
        p1.Dispose()
        strfmt.Dispose()

    End Sub


End Class
