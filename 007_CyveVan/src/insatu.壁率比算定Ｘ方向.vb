' Prints the X-direction wall-ratio table for one floor (chosen by MMkai) onto a Graphics surface,
' along with the stored results it relies on. First it resets the shared sufficiency values for
' any side with zero floor area, in both directions. For each direction it then stores a pass or
' reference judgement and a smaller-over-larger ratio. Next it draws a bordered table with two
' mirrored halves, 上 on the left and 下 on the right, containing floor-area rows with seismic
' multipliers and required amounts, per-wall rows from the floor's data arrays, totals and
' sufficiency ratios. Shared fields carry layout state: W is the scratch text, InjiTop is the
' vertical cursor, and InjiWW1, InjiWW2 and InjiBasho are border edges. After drawing, a process
' or stored-setting check may close the form, and any runtime error diverts to a large "Print
' Error" mark.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Expects MMkai to be 1, 2 or 3 and draws with its top-left corner at PLeft/PTop in the page
    ''' units of g. Besides drawing, it overwrites shared results for both directions, so calling it
    ''' changes JusokuRituX/Y, HituyoKabe1P4X/Y, JusokuKabeHantei and JusokuKabeRitu.
    ''' </summary>
    Private Sub 壁率比算定Ｘ方向(ByVal g As Graphics)
        Dim myPen As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim txFont As Drawing.Font
        Dim sf As StringFormat
        Dim px, py As Single
        Dim yx As Integer
        Dim uc(3), uuc(3) As Boolean
        Dim i, n As Integer
        Dim sh As String
        Dim i7(1) As Object

        ' Body text uses 9-point type; only the floor title switches to 12 and then back again.
        Dim insatu_size As Single '印刷サイズ
        insatu_size = 9
        txFont = New Drawing.Font(InsatuFont, insatu_size, FontStyle.Regular)
        sf = New StringFormat

        n = 0
        i = 0
        sh = ""

        ' From here on, any runtime error jumps to L12, which stamps "Print Error" in place of the
        ' rest of the table. One example is Space receiving a negative count when a formatted
        ' value is longer than the ten characters it is padded to.
        On Error GoTo L12
        ' Every rule and border uses this one thin pen; it is disposed at the end or in the error
        ' handler.
        myPen.Width = 0.1

        ' A side with zero maximum floor area gets zero required wall and zero sufficiency. Area
        ' index 3 pairs with X side 1 (the 上 half, printed on the left) and index 2 with X side 0
        ' (the 下 half, on the right); indices 0 and 1 serve the Y direction.
        If MaxTakakuMenseki(MMkai, 3) = 0 Then
            HituyoKabe1P4X(MMkai, 1) = 0
            JusokuRituX(MMkai, 1) = 0
        End If
        If MaxTakakuMenseki(MMkai, 2) = 0 Then
            HituyoKabe1P4X(MMkai, 0) = 0
            JusokuRituX(MMkai, 0) = 0
        End If
        If MaxTakakuMenseki(MMkai, 0) = 0 Then
            HituyoKabe1P4Y(MMkai, 0) = 0
            JusokuRituY(MMkai, 0) = 0
        End If
        If MaxTakakuMenseki(MMkai, 1) = 0 Then
            HituyoKabe1P4Y(MMkai, 1) = 0
            JusokuRituY(MMkai, 1) = 0
        End If
        ' Y judgement goes to JusokuKabeHantei(MMkai, 0) and X to (MMkai, 1); both ends must reach
        ' 1 to pass. When that direction's method flag is ○, the text is marked as reference
        ' instead of OK/NG. These texts and the ratios below are only stored here, never drawn.
        If TatemonoHanteiHouhouY(0) = "○" Then
            If JusokuRituY(MMkai, 0) >= 1 And JusokuRituY(MMkai, 1) >= 1 Then
                JusokuKabeHantei(MMkai, 0) = "両端壁量充足率１以上 （参考）"
            Else
                JusokuKabeHantei(MMkai, 0) = "両端壁量充足率１未満 （参考）"
            End If
        Else
            If JusokuRituY(MMkai, 0) >= 1 And JusokuRituY(MMkai, 1) >= 1 Then
                JusokuKabeHantei(MMkai, 0) = "両端壁量充足率１以上　OK"
            Else
                JusokuKabeHantei(MMkai, 0) = "両端壁量充足率１未満　NG"
            End If

        End If
        ' The wall ratio is the smaller sufficiency divided by the larger, truncated to two
        ' decimals. For example, 0.85 and 1.30 give 0.6538…, ×100 = 65.38, Fix gives 65, so the
        ' ratio is 0.65. A larger value of zero or less yields 0, which also avoids dividing by
        ' zero.
        If JusokuRituY(MMkai, 0) <= JusokuRituY(MMkai, 1) Then
            If JusokuRituY(MMkai, 1) <= 0 Then
                JusokuKabeRitu(MMkai, 0) = 0
            Else
                JusokuKabeRitu(MMkai, 0) = Fix((JusokuRituY(MMkai, 0) / JusokuRituY(MMkai, 1)) * 100) / 100
            End If
        ElseIf JusokuRituY(MMkai, 0) > JusokuRituY(MMkai, 1) Then
            If JusokuRituY(MMkai, 0) <= 0 Then
                JusokuKabeRitu(MMkai, 0) = 0
            Else
                JusokuKabeRitu(MMkai, 0) = Fix((JusokuRituY(MMkai, 1) / JusokuRituY(MMkai, 0)) * 100) / 100
            End If
        End If
        '
        If TatemonoHanteiHouhouX(0) = "○" Then
            If JusokuRituX(MMkai, 0) >= 1 And JusokuRituX(MMkai, 1) >= 1 Then
                JusokuKabeHantei(MMkai, 1) = "両端壁量充足率１以上 （参考）"
            Else
                JusokuKabeHantei(MMkai, 1) = "両端壁量充足率１未満 （参考）"
            End If
        Else
            If JusokuRituX(MMkai, 0) >= 1 And JusokuRituX(MMkai, 1) >= 1 Then
                JusokuKabeHantei(MMkai, 1) = "両端壁量充足率１以上　OK"
            Else
                JusokuKabeHantei(MMkai, 1) = "両端壁量充足率１未満　NG"
            End If
        End If
        ' Same smaller-over-larger rule for X, stored in JusokuKabeRitu(MMkai, 1).
        If JusokuRituX(MMkai, 0) <= JusokuRituX(MMkai, 1) Then
            If JusokuRituX(MMkai, 1) <= 0 Then
                JusokuKabeRitu(MMkai, 1) = 0
            Else
                JusokuKabeRitu(MMkai, 1) = Fix((JusokuRituX(MMkai, 0) / JusokuRituX(MMkai, 1)) * 100) / 100
            End If
        ElseIf JusokuRituX(MMkai, 0) > JusokuRituX(MMkai, 1) Then
            If JusokuRituX(MMkai, 0) <= 0 Then
                JusokuKabeRitu(MMkai, 1) = 0
            Else
                JusokuKabeRitu(MMkai, 1) = Fix((JusokuRituX(MMkai, 1) / JusokuRituX(MMkai, 0)) * 100) / 100
            End If
        End If

        ' The title is drawn at 12 point and centred in the 180-unit table width, px = PLeft +
        ' (180 − width) / 2. W is only assigned for floors 1 to 3.
        insatu_size = 12
        txFont.Dispose()
        txFont = New Drawing.Font(InsatuFont, insatu_size, FontStyle.Regular)

        If MMkai = 1 Then
            W = "１ 階 壁 率 比 計 算"
        End If
        If MMkai = 2 Then
            W = "２ 階 壁 率 比 計 算"
        End If
        If MMkai = 3 Then
            W = "３ 階 壁 率 比 計 算"
        End If

        ' A layout width of 1000 is far wider than any label, so nothing wraps; the measured width
        ' is used purely for centring or right-aligning.
        Dim sz As SizeF = g.MeasureString(W, txFont, 1000, sf)

        px = PLeft + (180 - sz.Width) / 2
        py = PTop + 2
        g.DrawString(W, txFont, Brushes.Black, px, py)


        insatu_size = 9
        txFont.Dispose()
        txFont = New Drawing.Font(InsatuFont, insatu_size, FontStyle.Regular)

        ' InjiWW1 remembers the table's top edge for the outer borders drawn at the end. Text is
        ' centred vertically on InjiTop (py = InjiTop − height / 2) while rules are drawn at
        ' InjiTop, so each text line sits 3 units between two rules.
        InjiTop = PTop + 8
        InjiWW1 = InjiTop
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)
        InjiTop += 3
        W = "建告１３５２号 壁率比計算"
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + (180 - sz.Width) / 2
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)

        InjiTop += 3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)

        InjiTop += 3
        W = "Ｘ方向"
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + (180 - sz.Width) / 2
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        InjiTop += 3
        ' InjiWW2 marks where the centre divider at PLeft + 91 begins, so the full-width title and
        ' direction rows above it are not split.
        InjiWW2 = InjiTop
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)

        InjiTop += 3
        ' The two halves share one column layout shifted by 90 (91 for the divider); their
        ' headings are centred at +45 and +135.
        W = "上"
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 45 - sz.Width / 2
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = "下"
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 135 - sz.Width / 2
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)

        InjiTop += 3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)

        InjiTop += 3
        ' Column headers: label at +6, area ending at +35, multiplier ending near +55, required
        ' amount ending at +76. The right half mirrors these at +97, +126, +146 and +166.
        W = "1/4 床面積"
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 6
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 97
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = "(㎡)"
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 35 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        px = PLeft + 126 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = "地震力倍率"
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 58 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        px = PLeft + 149 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = "必要壁量"
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 76 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        px = PLeft + 166 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = "(㎝)"
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 76
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        px = PLeft + 166
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        InjiTop += 3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)

        ' Area rows: each half gets at most one row per building category. For floors 1 and 2, the
        ' first category (平家建 or ２階建２階) is printed on a side only when that side's
        ' JusikuKaiMenseki(0, side) is 0. If both sides are non-zero, the whole block is skipped
        ' via SKIP3B.
        InjiTop += 3
        If MMkai = 1 Then
            If JusikuKaiMenseki1(0, 3) > 0 And JusikuKaiMenseki1(0, 2) > 0 Then GoTo SKIP3B

            ' The printed area is the side's maximum area minus the attic-type areas for this and
            ' higher floors, rounded half-up to two decimals. For example, 25.456 → 2545.6 + 0.5 =
            ' 2546.1 → Fix 2546 → 25.46. Fix truncates toward zero, so a negative difference does
            ' not round the same way.
            i7(0) = Fix((MaxTakakuMenseki(1, 3) - JusikuKoyaMenseki(1, 3) - JusikuKoyaMensekiTA1(2, 3) - JusikuKoyaMensekiTA1(3, 3)) * 100 + 0.5) / 100
            i7(1) = Fix((MaxTakakuMenseki(1, 2) - JusikuKoyaMenseki(1, 2) - JusikuKoyaMensekiTA1(2, 2) - JusikuKoyaMensekiTA1(3, 2)) * 100 + 0.5) / 100

            ' The left side belongs to another category, so control skips to SKIP3 and only the
            ' right half is considered.
            If JusikuKaiMenseki1(0, 3) > 0 Then GoTo SKIP3
        ElseIf MMkai = 2 Then
            If JusikuKaiMenseki2(0, 3) > 0 And JusikuKaiMenseki2(0, 2) > 0 Then GoTo SKIP3B

            ' Floor 2 subtracts only its own attic area and floor 3's share.
            i7(0) = Fix((MaxTakakuMenseki(2, 3) - JusikuKoyaMenseki(2, 3) - JusikuKoyaMensekiTA2(3, 3)) * 100 + 0.5) / 100
            i7(1) = Fix((MaxTakakuMenseki(2, 2) - JusikuKoyaMenseki(2, 2) - JusikuKoyaMensekiTA2(3, 2)) * 100 + 0.5) / 100

            If JusikuKaiMenseki2(0, 3) > 0 Then GoTo SKIP3
        ElseIf MMkai = 3 Then
            ' Floor 3 has no category checks, so both halves always get the ３階建３階 row with the
            ' full-area difference.
            i7(0) = Fix((MaxTakakuMenseki(3, 3) - JusikuKoyaMenseki(3, 3)) * 100 + 0.5) / 100
            i7(1) = Fix((MaxTakakuMenseki(3, 2) - JusikuKoyaMenseki(3, 2)) * 100 + 0.5) / 100
        End If

        If MMkai = 1 Then
            W = "平　家　建"
        ElseIf MMkai = 2 Then
            W = "２階建２階"
        ElseIf MMkai = 3 Then
            W = "３階建３階"
        End If

        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 6
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        ' Leading spaces pad to ten characters, and right-aligning on the measured width keeps
        ' every number's right edge on its column line.
        W = Format(i7(0), "0.00")
        W = Space(10 - Len(W)) & W
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 35 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        ' Floors 1 and 2 take this category's multiplier from SonotaJisinRyoku(MMkai, 0); floor 3
        ' uses JisinRyoku(3).
        If MMkai = 1 Then
            W = Format(SonotaJisinRyoku(1, 0), "0.000")
        ElseIf MMkai = 2 Then
            W = Format(SonotaJisinRyoku(2, 0), "0.000")
        ElseIf MMkai = 3 Then
            W = Format(JisinRyoku(MMkai), "0.000")
        End If
        W = Space(10 - Len(W)) & W
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 55 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        ' The required-amount cell is placed by the width of ten asterisks rather than by the
        ' value itself. px is fixed there, and W is then replaced by the value, so these values
        ' share a common left start.
        W = "**********"
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 76 - sz.Width
        py = InjiTop - sz.Height / 2
        If MMkai = 1 Then
            ' Required amount = multiplier × area, truncated (not rounded) to three decimals by
            ' Fix; for example, a product of 3.0756 prints as 3.075.
            W = Format(Fix(SonotaJisinRyoku(1, 0) * i7(0) * 1000) / 1000, "0.000")
        ElseIf MMkai = 2 Then
            W = Format(Fix(SonotaJisinRyoku(2, 0) * i7(0) * 1000) / 1000, "0.000")
        ElseIf MMkai = 3 Then
            W = Format(Fix(JisinRyoku(MMkai) * i7(0) * 1000) / 1000, "0.000")
        End If
        ' The value is padded to eleven characters rather than ten, so its start lands slightly
        ' right of the asterisk anchor.
        W = Space(11 - Len(W)) & W
        g.DrawString(W, txFont, Brushes.Black, px, py)
' Right half of the same category, guarded by JusikuKaiMenseki(0, 2); i7(1) was already computed
' above.
SKIP3:
        If MMkai = 1 Then
            If JusikuKaiMenseki1(0, 2) > 0 Then GoTo SKIP4
            W = "平　家　建"
        ElseIf MMkai = 2 Then
            If JusikuKaiMenseki2(0, 2) > 0 Then GoTo SKIP4
            W = "２階建２階"
        ElseIf MMkai = 3 Then
            W = "３階建３階"
        End If

        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 97
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = Format(i7(1), "0.00")
        W = Space(10 - Len(W)) & W
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 126 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        If MMkai = 1 Then
            W = Format(SonotaJisinRyoku(1, 0), "0.000")
        ElseIf MMkai = 2 Then
            W = Format(SonotaJisinRyoku(2, 0), "0.000")
        ElseIf MMkai = 3 Then
            W = Format(JisinRyoku(MMkai), "0.000")
        End If
        W = Space(10 - Len(W)) & W
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 146 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = "**********"
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 166 - sz.Width
        py = InjiTop - sz.Height / 2
        If MMkai = 1 Then
            W = Format(Fix(SonotaJisinRyoku(1, 0) * i7(1) * 1000) / 1000, "0.000")
        ElseIf MMkai = 2 Then
            W = Format(Fix(SonotaJisinRyoku(2, 0) * i7(1) * 1000) / 1000, "0.000")
        ElseIf MMkai = 3 Then
            W = Format(Fix(JisinRyoku(MMkai) * i7(1) * 1000) / 1000, "0.000")
        End If
        W = Space(11 - Len(W)) & W
        g.DrawString(W, txFont, Brushes.Black, px, py)
SKIP4:
        InjiTop += 4

        ' Floor 3 has no lower-category rows and goes straight to the attic row.
        If MMkai = 3 Then GoTo SKIP13B

' Second category (２階建１階 for floor 1, ３階建２階 for floor 2) mirrors the first. A side prints only
' where JusikuKaiMenseki(0, side) is non-zero, and the multiplier is SonotaJisinRyoku(MMkai, 1).
' i7 is recomputed because the first block may have been skipped entirely.
SKIP3B:
        If MMkai = 1 Then
            If JusikuKaiMenseki1(0, 3) = 0 And JusikuKaiMenseki1(0, 2) = 0 Then GoTo SKIP8B

            i7(0) = Fix((MaxTakakuMenseki(1, 3) - JusikuKoyaMenseki(1, 3) - JusikuKoyaMensekiTA1(2, 3) - JusikuKoyaMensekiTA1(3, 3)) * 100 + 0.5) / 100
            i7(1) = Fix((MaxTakakuMenseki(1, 2) - JusikuKoyaMenseki(1, 2) - JusikuKoyaMensekiTA1(2, 2) - JusikuKoyaMensekiTA1(3, 2)) * 100 + 0.5) / 100

            If JusikuKaiMenseki1(0, 3) = 0 Then GoTo SKIP5B
        ElseIf MMkai = 2 Then
            If JusikuKaiMenseki2(0, 3) = 0 And JusikuKaiMenseki2(0, 2) = 0 Then GoTo SKIP8B

            i7(0) = Fix((MaxTakakuMenseki(2, 3) - JusikuKoyaMenseki(2, 3) - JusikuKoyaMensekiTA2(3, 3)) * 100 + 0.5) / 100
            i7(1) = Fix((MaxTakakuMenseki(2, 2) - JusikuKoyaMenseki(2, 2) - JusikuKoyaMensekiTA2(3, 2)) * 100 + 0.5) / 100

            If JusikuKaiMenseki2(0, 3) = 0 Then GoTo SKIP5B
        End If

        If MMkai = 1 Then
            W = "２階建１階"
        ElseIf MMkai = 2 Then
            W = "３階建２階"
        End If
        ' W holds this category's label only for floors 1 and 2, the only floors that reach this
        ' point.
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 6
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = Format(i7(0), "0.00")
        W = Space(10 - Len(W)) & W
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 35 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        If MMkai = 1 Then
            W = Format(SonotaJisinRyoku(1, 1), "0.000")
        ElseIf MMkai = 2 Then
            W = Format(SonotaJisinRyoku(2, 1), "0.000")
        End If
        W = Space(10 - Len(W)) & W
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 55 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = "**********"
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 76 - sz.Width
        py = InjiTop - sz.Height / 2
        If MMkai = 1 Then
            W = Format(Fix(SonotaJisinRyoku(1, 1) * i7(0) * 1000) / 1000, "0.000")
        ElseIf MMkai = 2 Then
            W = Format(Fix(SonotaJisinRyoku(2, 1) * i7(0) * 1000) / 1000, "0.000")
        End If

        W = Space(11 - Len(W)) & W
        g.DrawString(W, txFont, Brushes.Black, px, py)
' Right half of the second category, skipped when JusikuKaiMenseki(0, 2) is zero.
SKIP5B:
        If MMkai = 1 Then
            If JusikuKaiMenseki1(0, 2) = 0 Then GoTo SKIP6B
            W = "２階建１階"
        ElseIf MMkai = 2 Then
            If JusikuKaiMenseki2(0, 2) = 0 Then GoTo SKIP6B
            W = "３階建２階"
        End If

        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 97
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = Format(i7(1), "0.00")
        W = Space(10 - Len(W)) & W
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 126 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        If MMkai = 1 Then
            W = Format(SonotaJisinRyoku(1, 1), "0.000")
        ElseIf MMkai = 2 Then
            W = Format(SonotaJisinRyoku(2, 1), "0.000")
        End If
        W = Space(10 - Len(W)) & W
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 146 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = "**********"
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 166 - sz.Width
        py = InjiTop - sz.Height / 2
        If MMkai = 1 Then
            W = Format(Fix(SonotaJisinRyoku(1, 1) * i7(1) * 1000) / 1000, "0.000")
        ElseIf MMkai = 2 Then
            W = Format(Fix(SonotaJisinRyoku(2, 1) * i7(1) * 1000) / 1000, "0.000")
        End If

        W = Space(11 - Len(W)) & W
        g.DrawString(W, txFont, Brushes.Black, px, py)

' The cursor advances only when this block ran; when both sides are zero, SKIP8B is reached
' directly without spending a row.
SKIP6B:
        InjiTop += 4

SKIP8B:
        ' The third category (３階建１階) exists only for floor 1 and prints where JusikuKaiMenseki1(1,
        ' side) is non-zero. Its area subtracts only JusikuKoyaMenseki(1, side), without the
        ' upper-floor attic shares.
        If MMkai = 2 Then GoTo SKIP13B
        If MMkai = 1 Then
            If JusikuKaiMenseki1(1, 3) = 0 And JusikuKaiMenseki1(1, 2) = 0 Then GoTo SKIP13B
            i7(0) = Fix((MaxTakakuMenseki(1, 3) - JusikuKoyaMenseki(1, 3)) * 100 + 0.5) / 100
            i7(1) = Fix((MaxTakakuMenseki(1, 2) - JusikuKoyaMenseki(1, 2)) * 100 + 0.5) / 100

            If JusikuKaiMenseki1(1, 3) = 0 Then GoTo SKIP9B
        End If

        W = "３階建１階"

        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 6
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = Format(i7(0), "0.00")
        W = Space(10 - Len(W)) & W
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 35 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = Format(SonotaJisinRyoku(1, 2), "0.000")
        W = Space(10 - Len(W)) & W
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 55 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = "**********"
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 76 - sz.Width
        py = InjiTop - sz.Height / 2
        W = Format(Fix(SonotaJisinRyoku(1, 2) * i7(0) * 1000) / 1000, "0.000")
        W = Space(11 - Len(W)) & W
        g.DrawString(W, txFont, Brushes.Black, px, py)
SKIP9B:
        ' Only floor 1 reaches this point, so JusikuKaiMenseki1 is read directly without checking
        ' MMkai.
        If JusikuKaiMenseki1(1, 2) = 0 Then GoTo SKIP10B

        W = "３階建１階"

        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 97
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = Format(i7(1), "0.00")
        W = Space(10 - Len(W)) & W
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 126 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = Format(SonotaJisinRyoku(1, 2), "0.000")
        W = Space(10 - Len(W)) & W
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 146 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = "**********"
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 166 - sz.Width
        py = InjiTop - sz.Height / 2
        W = Format(Fix(SonotaJisinRyoku(1, 2) * i7(1) * 1000) / 1000, "0.000")
        W = Space(11 - Len(W)) & W
        g.DrawString(W, txFont, Brushes.Black, px, py)
SKIP10B:
        InjiTop += 4

SKIP13B:
        '１、（２）階建は、１、（２）階部分の床面積（小屋裏等として存在する部分の床面積を除く）を採用する
        If MMkai = 1 Then
            i7(0) = JusikuKoyaMenseki(1, 3) + JusikuKoyaMensekiTA1(2, 3) + JusikuKoyaMensekiTA1(3, 3)
            i7(1) = JusikuKoyaMenseki(1, 2) + JusikuKoyaMensekiTA1(2, 2) + JusikuKoyaMensekiTA1(3, 2)
        ElseIf MMkai = 2 Then
            i7(0) = JusikuKoyaMenseki(2, 3) + JusikuKoyaMensekiTA2(3, 3)
            i7(1) = JusikuKoyaMenseki(2, 2) + JusikuKoyaMensekiTA2(3, 2)
        ElseIf MMkai = 3 Then
            i7(0) = JusikuKoyaMenseki(3, 3)
            i7(1) = JusikuKoyaMenseki(3, 2)
        End If

        '小屋裏等が合計ゼロの場合、印字しない
        If i7(0) = 0 And i7(1) = 0 Then GoTo SKIP19B

        ' The attic row's multiplier follows the side's highest category. For floor 1, both flags
        ' zero → SonotaJisinRyoku(1, 0), only the 3-storey flag zero → (1, 1), otherwise (1, 2).
        ' For floor 2 the choice is between (2, 0) and (2, 1) on JusikuKaiMenseki2(0, side); floor
        ' 3 uses JisinRyoku(3).
        If i7(0) <> 0 Then
            W = "小屋裏等"
            sz = g.MeasureString(W, txFont, 1000, sf)
            px = PLeft + 6
            py = InjiTop - sz.Height / 2
            g.DrawString(W, txFont, Brushes.Black, px, py)
            W = Format(i7(0), "0.00")
            W = Space(10 - Len(W)) & W
            sz = g.MeasureString(W, txFont, 1000, sf)
            px = PLeft + 35 - sz.Width
            py = InjiTop - sz.Height / 2
            g.DrawString(W, txFont, Brushes.Black, px, py)
            If MMkai = 1 Then
                If JusikuKaiMenseki1(0, 3) = 0 And JusikuKaiMenseki1(1, 3) = 0 Then
                    W = Format(SonotaJisinRyoku(1, 0), "0.000")
                ElseIf JusikuKaiMenseki1(1, 3) = 0 Then
                    W = Format(SonotaJisinRyoku(1, 1), "0.000")
                Else
                    W = Format(SonotaJisinRyoku(1, 2), "0.000")
                End If
            ElseIf MMkai = 2 Then
                If JusikuKaiMenseki2(0, 3) = 0 Then
                    W = Format(SonotaJisinRyoku(2, 0), "0.000")
                Else
                    W = Format(SonotaJisinRyoku(2, 1), "0.000")
                End If
            ElseIf MMkai = 3 Then
                W = Format(JisinRyoku(MMkai), "0.000")
            End If
            W = Space(10 - Len(W)) & W
            sz = g.MeasureString(W, txFont, 1000, sf)
            px = PLeft + 55 - sz.Width
            py = InjiTop - sz.Height / 2
            g.DrawString(W, txFont, Brushes.Black, px, py)
            W = "**********"
            sz = g.MeasureString(W, txFont, 1000, sf)
            px = PLeft + 76 - sz.Width
            py = InjiTop - sz.Height / 2
            If MMkai = 1 Then
                If JusikuKaiMenseki1(0, 3) = 0 And JusikuKaiMenseki1(1, 3) = 0 Then
                    W = Format(Fix(SonotaJisinRyoku(1, 0) * i7(0) * 1000) / 1000, "0.000")
                ElseIf JusikuKaiMenseki1(1, 3) = 0 Then
                    W = Format(Fix(SonotaJisinRyoku(1, 1) * i7(0) * 1000) / 1000, "0.000")
                Else
                    W = Format(Fix(SonotaJisinRyoku(1, 2) * i7(0) * 1000) / 1000, "0.000")
                End If
            ElseIf MMkai = 2 Then
                If JusikuKaiMenseki2(0, 3) = 0 Then
                    W = Format(Fix(SonotaJisinRyoku(2, 0) * i7(0) * 1000) / 1000, "0.000")
                Else
                    W = Format(Fix(SonotaJisinRyoku(2, 1) * i7(0) * 1000) / 1000, "0.000")
                End If
            ElseIf MMkai = 3 Then
                W = Format(Fix(JisinRyoku(MMkai) * i7(0) * 1000) / 1000, "0.000")
            End If
            W = Space(11 - Len(W)) & W
            g.DrawString(W, txFont, Brushes.Black, px, py)

        End If

        ' Right attic cell. The cursor still advances at SKIP14B, so one row is spent whenever
        ' either side has attic area.
        If i7(1) = 0 Then GoTo SKIP14B
        W = "小屋裏等"
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 97
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = Format(i7(1), "0.00")
        W = Space(10 - Len(W)) & W
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 126 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        If MMkai = 1 Then
            If JusikuKaiMenseki1(0, 2) = 0 And JusikuKaiMenseki1(1, 2) = 0 Then
                W = Format(SonotaJisinRyoku(1, 0), "0.000")
            ElseIf JusikuKaiMenseki1(1, 2) = 0 Then
                W = Format(SonotaJisinRyoku(1, 1), "0.000")
            Else
                W = Format(SonotaJisinRyoku(1, 2), "0.000")
            End If
        ElseIf MMkai = 2 Then
            If JusikuKaiMenseki2(0, 2) = 0 Then
                W = Format(SonotaJisinRyoku(2, 0), "0.000")
            Else
                W = Format(SonotaJisinRyoku(2, 1), "0.000")
            End If
        ElseIf MMkai = 3 Then
            W = Format(JisinRyoku(MMkai), "0.000")
        End If

        W = Space(10 - Len(W)) & W
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 146 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = "**********"
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 166 - sz.Width
        py = InjiTop - sz.Height / 2
        If MMkai = 1 Then
            If JusikuKaiMenseki1(0, 2) = 0 And JusikuKaiMenseki1(1, 2) = 0 Then
                W = Format(Fix(SonotaJisinRyoku(1, 0) * i7(1) * 1000) / 1000, "0.000")
            ElseIf JusikuKaiMenseki1(1, 2) = 0 Then
                W = Format(Fix(SonotaJisinRyoku(1, 1) * i7(1) * 1000) / 1000, "0.000")
            Else
                W = Format(Fix(SonotaJisinRyoku(1, 2) * i7(1) * 1000) / 1000, "0.000")
            End If
        ElseIf MMkai = 2 Then
            If JusikuKaiMenseki2(0, 2) = 0 Then
                W = Format(Fix(SonotaJisinRyoku(2, 0) * i7(1) * 1000) / 1000, "0.000")
            Else
                W = Format(Fix(SonotaJisinRyoku(2, 1) * i7(1) * 1000) / 1000, "0.000")
            End If
        ElseIf MMkai = 3 Then
            W = Format(Fix(JisinRyoku(MMkai) * i7(1) * 1000) / 1000, "0.000")
        End If
        W = Space(11 - Len(W)) & W

        g.DrawString(W, txFont, Brushes.Black, px, py)
SKIP14B:
        InjiTop += 4

SKIP19B:
        ' The totals row prints the stored maximum areas and required amounts (HituyoKabe1P4X),
        ' not a sum of the rows drawn above. Side 1 goes on the left and side 0 on the right,
        ' matching the earlier columns.
        W = "合　　　計"
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 6
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 97
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = Format(MaxTakakuMenseki(MMkai, 3), "0.00")
        W = Space(10 - Len(W)) & W
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 35 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = Format(MaxTakakuMenseki(MMkai, 2), "0.00")
        W = Space(10 - Len(W)) & W
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 126 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = Format(HituyoKabe1P4X(MMkai, 1), "0.00")
        W = Space(10 - Len(W)) & W
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 76 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = Format(HituyoKabe1P4X(MMkai, 0), "0.00")
        W = Space(10 - Len(W)) & W
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 166 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)

        InjiTop += 3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)

        InjiTop += 3

        ' Existing-wall section: a centred title per half, then a label line and a units line
        ' sharing the same right-aligned columns.
        W = "存在壁量"
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 45 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        px = PLeft + 135 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)

        InjiTop += 3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)
        InjiTop += 3
        W = "Ｙ座標"
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 32 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        px = PLeft + 122 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = "倍率"
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 44 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        px = PLeft + 134 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = "壁長"
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 60 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        px = PLeft + 150 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = "壁量"
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 76 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        px = PLeft + 166 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)

        InjiTop += 3
        W = "(m)"
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 32 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        px = PLeft + 122 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = "(㎝)"
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 60 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        px = PLeft + 150 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = "(㎝)"
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 76 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        px = PLeft + 166 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)

        InjiTop += 3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)

        ' Wall rows are drawn with their top at InjiTop + 3n, with no half-height offset. Pulling
        ' the cursor back by 2 therefore puts row 1 one unit below the header rule.
        InjiTop -= 2
        ' The left half lists floor MMkai's top-side (UX) walls. Per row, column 0 is the
        ' coordinate shown in m after dividing by 1000 (3640 → 3.640), 1 the multiplier, 2 the
        ' length divided by 10 (910 → 91.00), 3 the wall amount, 4 a code, and 5 a 1-based index
        ' into KabeYoso.
        For n = 1 To JusokuUXcount(MMkai)

            If MMkai = 1 Then
                W = Format(KabeJusokuData1UX(n, 0) / 1000, "0.000")
            End If
            If MMkai = 2 Then
                W = Format(KabeJusokuData2UX(n, 0) / 1000, "0.000")
            End If
            If MMkai = 3 Then
                W = Format(KabeJusokuData3UX(n, 0) / 1000, "0.000")
            End If

            W = Space(10 - Len(W)) & W
            sz = g.MeasureString(W, txFont, 1000, sf)
            px = PLeft + 32 - sz.Width
            py = InjiTop + (n * 3)
            g.DrawString(W, txFont, Brushes.Black, px, py)
            W = ""
            sh = ""
            yx = 0
            If MMkai = 1 Then
                ' A marker is added when column 5 is between 1 and 20 and either special-wall
                ' calculation is on with a multiplier above 5.0, or KabeYoso column 13 exceeds
                ' column 6 for that entry. For example, index 3 checks KabeYoso(2, …) and marks
                ' with C. Val returning 0 gives no marker.
                i = Val(KabeJusokuData1UX(n, 5))
                If i >= 1 And i <= 20 Then
                    i = i - 1
                    If (TokusyuKabeJkeisanChk = True And Val(KabeJusokuData1UX(n, 1)) > 5.0) Or (Val(KabeYoso(i, 13)) > Val(KabeYoso(i, 6))) Then
                        yx = Val(KabeJusokuData1UX(n, 5))
                    End If
                End If
                W = Format(KabeJusokuData1UX(n, 1), "0.00")
            End If
            If MMkai = 2 Then
                i = Val(KabeJusokuData2UX(n, 5))
                If i >= 1 And i <= 20 Then
                    i = i - 1
                    If (TokusyuKabeJkeisanChk = True And Val(KabeJusokuData2UX(n, 1)) > 5.0) Or (Val(KabeYoso(i, 13)) > Val(KabeYoso(i, 6))) Then
                        yx = Val(KabeJusokuData2UX(n, 5))
                    End If
                End If
                W = Format(KabeJusokuData2UX(n, 1), "0.00")
            End If

            If MMkai = 3 Then
                i = Val(KabeJusokuData3UX(n, 5))
                If i >= 1 And i <= 20 Then
                    i = i - 1
                    If (TokusyuKabeJkeisanChk = True And Val(KabeJusokuData3UX(n, 1)) > 5.0) Or (Val(KabeYoso(i, 13)) > Val(KabeYoso(i, 6))) Then
                        yx = Val(KabeJusokuData3UX(n, 5))
                    End If
                End If
                W = Format(KabeJusokuData3UX(n, 1), "0.00")
            End If

            ' Maps 1–20 to A–T. The same letter is prefixed to the wall amount below, so both
            ' cells show that the value was treated specially.
            If yx > 0 Then
                If yx = 1 Then sh = "A"
                If yx = 2 Then sh = "B"
                If yx = 3 Then sh = "C"
                If yx = 4 Then sh = "D"
                If yx = 5 Then sh = "E"
                If yx = 6 Then sh = "F"
                If yx = 7 Then sh = "G"
                If yx = 8 Then sh = "H"
                If yx = 9 Then sh = "I"
                If yx = 10 Then sh = "J"
                If yx = 11 Then sh = "K"
                If yx = 12 Then sh = "L"
                If yx = 13 Then sh = "M"
                If yx = 14 Then sh = "N"
                If yx = 15 Then sh = "O"
                If yx = 16 Then sh = "P"
                If yx = 17 Then sh = "Q"
                If yx = 18 Then sh = "R"
                If yx = 19 Then sh = "S"
                If yx = 20 Then sh = "T"
                W = sh & W
            End If

            W = Space(10 - Len(W)) & W
            sz = g.MeasureString(W, txFont, 1000, sf)
            px = PLeft + 44 - sz.Width
            py = InjiTop + (n * 3)
            g.DrawString(W, txFont, Brushes.Black, px, py)

            If MMkai = 1 Then
                ' Code 7 in column 4 shows the label 制震 in the length column instead of a number.
                If KabeJusokuData1UX(n, 4) <> 7 Then W = Format(KabeJusokuData1UX(n, 2) / 10, "0.00") Else W = "制震"
            End If
            If MMkai = 2 Then
                If KabeJusokuData2UX(n, 4) <> 7 Then W = Format(KabeJusokuData2UX(n, 2) / 10, "0.00") Else W = "制震"
            End If

            If MMkai = 3 Then
                If KabeJusokuData3UX(n, 4) <> 7 Then W = Format(KabeJusokuData3UX(n, 2) / 10, "0.00") Else W = "制震"
            End If

            ' Both length columns pad with VBStrings.LenB rather than Len, because the cell may
            ' hold the 制震 label instead of digits.
            W = Space(10 - VBStrings.LenB(W)) & W
            sz = g.MeasureString(W, txFont, 1000, sf)
            px = PLeft + 60 - sz.Width
            py = InjiTop + (n * 3)
            g.DrawString(W, txFont, Brushes.Black, px, py)
            W = ""

            If MMkai = 1 Then
                W = Format(KabeJusokuData1UX(n, 3), "0.00")
            End If
            If MMkai = 2 Then
                W = Format(KabeJusokuData2UX(n, 3), "0.00")
            End If
            If MMkai = 3 Then
                W = Format(KabeJusokuData3UX(n, 3), "0.00")
            End If
            If yx > 0 Then W = sh & W
            W = Space(10 - Len(W)) & W
            sz = g.MeasureString(W, txFont, 1000, sf)
            px = PLeft + 76 - sz.Width
            py = InjiTop + (n * 3)
            g.DrawString(W, txFont, Brushes.Black, px, py)


        Next n

        ' The right half repeats the per-row logic for the bottom-side (DX) walls. The two lists
        ' are independent, so row n on the left and row n on the right are different walls.
        For n = 1 To JusokuDXcount(MMkai)

            If MMkai = 1 Then
                W = Format(Module1.KabeJusokuData1DX(n, 0) / 1000, "0.000")
            End If
            If MMkai = 2 Then
                W = Format(Module1.KabeJusokuData2DX(n, 0) / 1000, "0.000")
            End If
            If MMkai = 3 Then
                W = Format(Module1.KabeJusokuData3DX(n, 0) / 1000, "0.000")
            End If
            W = Space(10 - Len(W)) & W
            sz = g.MeasureString(W, txFont, 1000, sf)
            px = PLeft + 122 - sz.Width
            py = InjiTop + (n * 3)
            g.DrawString(W, txFont, Brushes.Black, px, py)
            W = ""
            sh = ""
            yx = 0
            If MMkai = 1 Then
                i = Val(KabeJusokuData1DX(n, 5))
                If i >= 1 And i <= 20 Then
                    i = i - 1
                    If (TokusyuKabeJkeisanChk = True And Val(KabeJusokuData1DX(n, 1)) > 5.0) Or (Val(KabeYoso(i, 13)) > Val(KabeYoso(i, 6))) Then
                        yx = Val(KabeJusokuData1DX(n, 5))
                    End If
                End If
                W = Format(KabeJusokuData1DX(n, 1), "0.00")
            End If
            If MMkai = 2 Then
                i = Val(KabeJusokuData2DX(n, 5))
                If i >= 1 And i <= 20 Then
                    i = i - 1
                    If (TokusyuKabeJkeisanChk = True And Val(KabeJusokuData2DX(n, 1)) > 5.0) Or (Val(KabeYoso(i, 13)) > Val(KabeYoso(i, 6))) Then
                        yx = Val(KabeJusokuData2DX(n, 5))
                    End If
                End If
                W = Format(KabeJusokuData2DX(n, 1), "0.00")
            End If
            If MMkai = 3 Then
                i = Val(KabeJusokuData3DX(n, 5))
                If i >= 1 And i <= 20 Then
                    i = i - 1
                    If (TokusyuKabeJkeisanChk = True And Val(KabeJusokuData3DX(n, 1)) > 5.0) Or (Val(KabeYoso(i, 13)) > Val(KabeYoso(i, 6))) Then
                        yx = Val(KabeJusokuData3DX(n, 5))
                    End If
                End If
                W = Format(KabeJusokuData3DX(n, 1), "0.00")
            End If
            If yx > 0 Then
                If yx = 1 Then sh = "A"
                If yx = 2 Then sh = "B"
                If yx = 3 Then sh = "C"
                If yx = 4 Then sh = "D"
                If yx = 5 Then sh = "E"
                If yx = 6 Then sh = "F"
                If yx = 7 Then sh = "G"
                If yx = 8 Then sh = "H"
                If yx = 9 Then sh = "I"
                If yx = 10 Then sh = "J"
                If yx = 11 Then sh = "K"
                If yx = 12 Then sh = "L"
                If yx = 13 Then sh = "M"
                If yx = 14 Then sh = "N"
                If yx = 15 Then sh = "O"
                If yx = 16 Then sh = "P"
                If yx = 17 Then sh = "Q"
                If yx = 18 Then sh = "R"
                If yx = 19 Then sh = "S"
                If yx = 20 Then sh = "T"
                W = sh & W
            End If
            W = Space(10 - Len(W)) & W
            sz = g.MeasureString(W, txFont, 1000, sf)
            px = PLeft + 134 - sz.Width
            py = InjiTop + (n * 3)
            g.DrawString(W, txFont, Brushes.Black, px, py)

            If MMkai = 1 Then
                If KabeJusokuData1DX(n, 4) <> 7 Then W = Format(KabeJusokuData1DX(n, 2) / 10, "0.00") Else W = "制震"
            End If

            If MMkai = 2 Then
                If KabeJusokuData2DX(n, 4) <> 7 Then W = Format(KabeJusokuData2DX(n, 2) / 10, "0.00") Else W = "制震"
            End If
            If MMkai = 3 Then
                If KabeJusokuData3DX(n, 4) <> 7 Then W = Format(KabeJusokuData3DX(n, 2) / 10, "0.00") Else W = "制震"
            End If

            W = Space(10 - VBStrings.LenB(W)) & W
            sz = g.MeasureString(W, txFont, 1000, sf)
            px = PLeft + 150 - sz.Width
            py = InjiTop + (n * 3)
            g.DrawString(W, txFont, Brushes.Black, px, py)
            W = ""
            If MMkai = 1 Then
                W = Format(KabeJusokuData1DX(n, 3), "0.00")
            End If
            If MMkai = 2 Then
                W = Format(KabeJusokuData2DX(n, 3), "0.00")
            End If
            If MMkai = 3 Then
                W = Format(KabeJusokuData3DX(n, 3), "0.00")
            End If
            If yx > 0 Then W = sh & W
            W = Space(10 - Len(W)) & W
            sz = g.MeasureString(W, txFont, 1000, sf)
            px = PLeft + 166 - sz.Width
            py = InjiTop + (n * 3)
            g.DrawString(W, txFont, Brushes.Black, px, py)

        Next n

        ' The cursor moves past the longer list. For example, 4 left rows and 6 right rows give n
        ' = 6, so InjiTop += 5 + 18.
        If JusokuUXcount(MMkai) < JusokuDXcount(MMkai) Then
            n = JusokuDXcount(MMkai)
        Else
            n = JusokuUXcount(MMkai)
        End If
        InjiTop = InjiTop + 5 + (n * 3)
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)
        InjiTop += 3
        W = "存在壁量合計 (㎝)"
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 22
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        px = PLeft + 112
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)

        ' Existing-wall totals come from the stored SumKabe1P4X, again side 1 on the left and side
        ' 0 on the right.
        W = Format(SumKabe1P4X(MMkai, 1), "0.00")
        W = Space(10 - Len(W)) & W
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 76 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = Format(SumKabe1P4X(MMkai, 0), "0.00")
        W = Space(10 - Len(W)) & W
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 166 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)

        InjiTop += 3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)
        InjiTop += 3
        '壁量充足率
        W = "壁量充足率"
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 22
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        px = PLeft + 112
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)

        ' These sufficiency values already reflect the zeroing applied at the start for a side
        ' with no floor area.
        W = Format(JusokuRituX(MMkai, 1), "0.00")
        W = Space(10 - Len(W)) & W
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 76 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)
        W = Format(JusokuRituX(MMkai, 0), "0.00")
        W = Space(10 - Len(W)) & W
        sz = g.MeasureString(W, txFont, 1000, sf)
        px = PLeft + 166 - sz.Width
        py = InjiTop - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Black, px, py)

        InjiTop += 3

        ' InjiBasho keeps the table's bottom edge in a shared field. The outer borders run from
        ' InjiWW1 and the centre divider from InjiWW2 down to this edge.
        InjiBasho = InjiTop
        '外側２本（縦）
        g.DrawLine(myPen, PLeft + 91, InjiWW2, PLeft + 91, InjiTop)
        g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(myPen, PLeft + 181, InjiWW1, PLeft + 181, InjiTop)
        '外枠　下線（横）
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 181, InjiTop)

        ' A footnote appears only when special-wall calculation is on and this floor's
        ' Jusoku50upChk entry (index MMkai − 1) is set. Even then, SKIP30B prints it only if
        ' SumKabeRyo50upX exceeds SumKabeRyoX for the floor.
        If MMkai = 1 And TokusyuKabeJkeisanChk = True And Jusoku50upChk(0) = True Then GoTo SKIP30B
        If MMkai = 2 And TokusyuKabeJkeisanChk = True And Jusoku50upChk(1) = True Then GoTo SKIP30B
        If MMkai = 3 And TokusyuKabeJkeisanChk = True And Jusoku50upChk(2) = True Then GoTo SKIP30B
        GoTo SKIP31B

SKIP30B:
        If Module1.SumKabeRyo50upX(MMkai) > Module1.SumKabeRyoX(MMkai) Then
            InjiTop += 3
            ' The wording depends on PTypeChk. The note is right-aligned to PLeft + 180 and sits
            ' one half row below the bottom border.
            If PTypeChk = 1 Or PTypeChk = 2789100 Or PTypeChk = 1986250000 Then
                W = "A～T付数値は、特殊壁倍率>5を採用し充足率を算定する"
            Else
                W = "A～T付数値は、Ｎ値用壁倍率を採用し充足率を算定する"
            End If
            sz = g.MeasureString(W, txFont, 3000, sf)
            px = PLeft + 180 - sz.Width
            py = InjiTop - sz.Height / 2
            g.DrawString(W, txFont, Brushes.Black, px, py)
        End If
SKIP31B:
        ' Pen and font are released here; no drawing follows on the normal path.
        myPen.Dispose()
        txFont.Dispose()

        ' For PTypeChk other than 1, three executables are looked for in the startup folder in a
        ' fixed order, and only the first one found is checked. The method returns normally if a
        ' process with that name is running. With none present, a stored setting is Base64-decoded
        ' as UTF-8 and accepted when its first 5 and last 3 characters match the stored fields.
        ' Every other outcome closes the form.
        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", vbNormal) <> "" Then
                Dim obj As Process

                For Each obj In Process.GetProcesses
                    If (obj.ProcessName = "Ka5HspCk2") Then
                        Exit Sub
                    End If
                Next

            ElseIf Dir(Application.StartupPath & "\Ka5HspCk3.exe", vbNormal) <> "" Then
                Dim obj As Process

                For Each obj In Process.GetProcesses
                    If (obj.ProcessName = "Ka5HspCk3") Then
                        Exit Sub
                    End If
                Next
            ElseIf Dir(Application.StartupPath & "\Ka5HspCk1.exe", vbNormal) <> "" Then
                Dim obj As Process

                For Each obj In Process.GetProcesses
                    If (obj.ProcessName = "Ka5HspCk1") Then
                        Exit Sub
                    End If
                Next

            Else
                W = GetSetting(RG1REED, RG2REED, RG3REED)
                If W <> "" Then
                    ' Text that is not valid Base64 raises an error here, which lands in the L12
                    ' handler.
                    Dim encodedstr As Byte() = Convert.FromBase64String(W)
                    W = System.Text.Encoding.UTF8.GetString(encodedstr)
                    If Strings.Left(W, 5) = abcKbPw Or Strings.Left(W, 5) = RbcKbPw Then
                        If Strings.Right(W, 3) = abdKbPw Or Strings.Right(W, 3) = RbdKbPw Or Strings.Right(W, 3) = abeKbPw Then Exit Sub
                    End If
                End If
            End If
            Me.Close()
            Return
        Else
            Return
        End If

' Error handler: disposes the current font, then stamps a large silver "Print Error" centred on x
' = 105 (absolute, not offset by PLeft) and 140 below PTop. Anything already drawn stays on the
' page.
L12:
        insatu_size = 72
        txFont.Dispose()
        txFont = New Drawing.Font("ＭＳ ゴシック", insatu_size, FontStyle.Bold)
        W = "Print Error"
        sz = g.MeasureString(W, txFont, 5000, sf)
        px = 105 - sz.Width / 2
        py = PTop + 140 - sz.Height / 2
        g.DrawString(W, txFont, Brushes.Silver, px, py)
        txFont.Dispose()
        myPen.Dispose()

    End Sub

End Class
