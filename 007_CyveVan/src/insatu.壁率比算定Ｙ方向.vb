' Draws the Y-direction wall-ratio table for the floor selected by MMkai onto the supplied
' Graphics. Before drawing, it derives the both-ends verdict and the smaller-over-larger
' sufficiency ratio for both directions and writes them into shared arrays, slot 0 for Y and slot
' 1 for X. Drawing moves a shared vertical cursor, InjiTop, down the page, with the left and right
' halves of every row sharing one height. GoTo labels, driven by the JusikuKaiMenseki arrays, pick
' which storey-type rows appear on each side. After the table, a footnote may follow, and then the
' form is closed unless one of several checks exits first; any runtime error jumps to a handler
' that stamps "Print Error".
Imports Microsoft.VisualBasic.PowerPacks
Imports VB = Microsoft.VisualBasic
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '***************************************************************************************
    '*  壁率比算定Ｙ方向
    '***************************************************************************************
    Private Sub 壁率比算定Ｙ方向(ByVal g As System.Drawing.Graphics)
        ' Every rule and border in the table uses this black pen, whose width is set to 0.1 just
        ' below.
        Dim Pn As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' Body text is 9 point; only the page title switches to 12 point, and the font is rebuilt
        ' at 9 right after.
        Dim PrintFontSize As Single = 9
        Dim Fnt As System.Drawing.Font = New System.Drawing.Font(InsatuFont, PrintFontSize, System.Drawing.FontStyle.Regular)
        Dim i As Integer
        Dim JusoKabeExist(3) As Boolean
        Dim JusoKabeExistRY(3) As Boolean
        Dim prs As Process
        ' Holds the left (index 0) and right (index 1) value of whichever row group is being
        ' printed. Each group reloads it before use, because a group can be reached by a jump that
        ' bypassed the group above it.
        Dim Jusoku(1) As Object
        Dim PX As Single
        Dim PY As Single
        Dim sz As SizeF
        Dim sf As New System.Drawing.StringFormat()
        ' Serves as the loop counter for the two wall listings, and afterwards holds the larger of
        ' the two listing counts.
        Dim kankend As Integer = 0
        Dim KabeSyubetu As Integer = 0
        Dim strKabeSyubetu As String = ""
        ' From here on, any runtime error jumps to Err_Renamed, and whatever was already drawn
        ' stays on the page. That includes Space receiving a negative count when a formatted value
        ' is wider than its pad width.
        On Error GoTo Err_Renamed

        Pn.Width = 0.1
        ' A side with no floor area gets its required wall amount and sufficiency rate forced to
        ' zero, so the verdict and ratio below treat it as empty. MaxTakakuMenseki entries 3 and 2
        ' pair with X-direction slots 1 and 0; entries 0 and 1 pair with the Y slots. These writes
        ' stay in the shared arrays after this method returns.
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
        ' When TatemonoHanteiHouhouY(0) is "○", the Y verdict ends in "（参考）" instead of OK or NG.
        ' Either way it reads "以上" only when both ends reach at least 1; a zeroed side always
        ' gives "未満".
        If TatemonoHanteiHouhouY(0) = "○" Then
            If JusokuRituY(MMkai, 0) >= 1 And JusokuRituY(MMkai, 1) >= 1 Then
                JusokuKabeHantei(MMkai, 0) = "両端壁量充足率１以上" & " （参考）"
            Else
                JusokuKabeHantei(MMkai, 0) = "両端壁量充足率１未満" & " （参考）"
            End If
        Else
            If JusokuRituY(MMkai, 0) >= 1 And JusokuRituY(MMkai, 1) >= 1 Then
                JusokuKabeHantei(MMkai, 0) = "両端壁量充足率１以上" & "　OK"
            Else
                JusokuKabeHantei(MMkai, 0) = "両端壁量充足率１未満" & "　NG"
            End If
        End If
        ' The ratio is always the smaller rate over the larger, truncated (not rounded) to two
        ' decimals. For example, 0.80 and 1.25 give 0.64 → 64 → 0.64, and 0.90 and 1.30 give
        ' 0.6923… → 69.23 → 69 → 0.69. When the larger rate is zero or negative, the ratio is set
        ' to 0 so nothing is divided by zero.
        If JusokuRituY(MMkai, 0) <= JusokuRituY(MMkai, 1) Then
            If JusokuRituY(MMkai, 1) <= 0 Then
                JusokuKabeRitu(MMkai, 0) = 0
            Else
                JusokuKabeRitu(MMkai, 0) = Fix(JusokuRituY(MMkai, 0) / JusokuRituY(MMkai, 1) * 100) / 100
            End If
        ElseIf JusokuRituY(MMkai, 0) > JusokuRituY(MMkai, 1) Then
            If JusokuRituY(MMkai, 0) <= 0 Then
                JusokuKabeRitu(MMkai, 0) = 0
            Else
                JusokuKabeRitu(MMkai, 0) = Fix(JusokuRituY(MMkai, 1) / JusokuRituY(MMkai, 0) * 100) / 100
            End If
        End If

        ' Same verdict and ratio steps for the X direction, keyed on TatemonoHanteiHouhouX(0) and
        ' stored in slot 1.
        If TatemonoHanteiHouhouX(0) = "○" Then
            If JusokuRituX(MMkai, 0) >= 1 And JusokuRituX(MMkai, 1) >= 1 Then
                JusokuKabeHantei(MMkai, 1) = "両端壁量充足率１以上" & " （参考）"
            Else
                JusokuKabeHantei(MMkai, 1) = "両端壁量充足率１未満" & " （参考）"
            End If
        Else
            If JusokuRituX(MMkai, 0) >= 1 And JusokuRituX(MMkai, 1) >= 1 Then
                JusokuKabeHantei(MMkai, 1) = "両端壁量充足率１以上" & "　OK"
            Else
                JusokuKabeHantei(MMkai, 1) = "両端壁量充足率１未満" & "　NG"
            End If
        End If
        If JusokuRituX(MMkai, 0) <= JusokuRituX(MMkai, 1) Then
            If JusokuRituX(MMkai, 1) <= 0 Then
                JusokuKabeRitu(MMkai, 1) = 0
            Else
                JusokuKabeRitu(MMkai, 1) = Fix(JusokuRituX(MMkai, 0) / JusokuRituX(MMkai, 1) * 100) / 100
            End If
        ElseIf JusokuRituX(MMkai, 0) > JusokuRituX(MMkai, 1) Then
            If JusokuRituX(MMkai, 0) <= 0 Then
                JusokuKabeRitu(MMkai, 1) = 0
            Else
                JusokuKabeRitu(MMkai, 1) = Fix(JusokuRituX(MMkai, 1) / JusokuRituX(MMkai, 0) * 100) / 100
            End If
        End If
        ' When PPP is 36 or less, the table continues below earlier output at InjiBasho + 8 with
        ' only a top rule. Otherwise it starts at the page top with a 12-point floor title and a
        ' boxed 9-point subtitle row. InjiWW1 keeps the table's top edge so the outer vertical
        ' borders drawn at the end start there.
        If PPP <= 36 Then
            InjiTop = InjiBasho + 8
            InjiWW1 = InjiTop
            g.DrawLine(Pn, PLeft, InjiTop, PLeft + 181, InjiTop)
        Else
            PrintFontSize = 12
            Fnt = New System.Drawing.Font(InsatuFont, PrintFontSize, System.Drawing.FontStyle.Regular)
            If MMkai = 1 Then W = "１ 階 壁 率 比 計 算"
            If MMkai = 2 Then W = "２ 階 壁 率 比 計 算"
            If MMkai = 3 Then W = "３ 階 壁 率 比 計 算"
            ' Centring within the 180-unit table width: text 60 units wide lands at PLeft + (180 −
            ' 60) / 2 = PLeft + 60.
            sz = g.MeasureString(W, Fnt, 1000, sf)
            PX = PLeft + (180 - sz.Width) / 2
            PY = PTop + 2
            g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
            PrintFontSize = 9
            Fnt = New System.Drawing.Font(InsatuFont, PrintFontSize, System.Drawing.FontStyle.Regular)
            InjiTop = PTop + 8
            InjiWW1 = InjiTop
            g.DrawLine(Pn, PLeft, InjiTop, PLeft + 181, InjiTop)
            InjiTop = InjiTop + 3
            W = "建告１３５２号 壁率比計算"
            sz = g.MeasureString(W, Fnt, 1000, sf)
            PX = PLeft + (180 - sz.Width) / 2
            ' Text rows are vertically centred on InjiTop by lifting them half their measured
            ' height; the rules sit 3 units above and below each centre.
            PY = InjiTop - sz.Height / 2
            g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
            InjiTop = InjiTop + 3
            g.DrawLine(Pn, PLeft, InjiTop, PLeft + 181, InjiTop)
        End If

        ' The "Ｙ方向" banner spans the full width. InjiWW2 records the rule under it, which is where
        ' the centre divider at PLeft + 91 begins.
        InjiTop = InjiTop + 3
        W = "Ｙ方向"
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + (180 - sz.Width) / 2
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
        InjiTop = InjiTop + 3
        InjiWW2 = InjiTop
        g.DrawLine(Pn, PLeft, InjiTop, PLeft + 181, InjiTop)

        InjiTop = InjiTop + 3
        ' The side headings are centred on PLeft + 45 and PLeft + 135, the midpoints of the two
        ' halves. Every right-half column below sits about 90 units to the right of its left-half
        ' counterpart.
        W = "左"
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 45 - sz.Width / 2
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        W = "右"
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 135 - sz.Width / 2
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        InjiTop = InjiTop + 3
        g.DrawLine(Pn, PLeft, InjiTop, PLeft + 181, InjiTop)

        InjiTop = InjiTop + 3
        ' Row labels start at a fixed x (PLeft + 6 or + 97). Units and headings are right-aligned
        ' by subtracting their measured width from the column edge.
        W = "1/4 床面積"
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 6
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
        PX = PLeft + 97
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        W = "(㎡)"
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 35 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
        PX = PLeft + 126 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        W = "地震力倍率"
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 58 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
        PX = PLeft + 149 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        W = "必要壁量"
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 76 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
        PX = PLeft + 166 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        ' This unit is drawn starting at the column edge, just to the right of the right-aligned
        ' 必要壁量 heading.
        W = "(㎝)"
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 76
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
        PX = PLeft + 166
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        InjiTop = InjiTop + 3
        g.DrawLine(Pn, PLeft, InjiTop, PLeft + 181, InjiTop)
        InjiTop = InjiTop + 3
        ' First storey-type row group. On floors 1 and 2, a side is printed here only when its
        ' JusikuKaiMenseki index-0 entry is zero; if both are nonzero, the group is skipped via
        ' L_3. Jusoku becomes the floor area minus the attic-type areas, rounded half-up to two
        ' decimals. For example, 30.00 − 4.126 = 25.874 → 2587.4 + 0.5 = 2587.9 → 2587 → 25.87.
        If MMkai = 1 Then
            If JusikuKaiMenseki1(0, 0) > 0 And JusikuKaiMenseki1(0, 1) > 0 Then GoTo L_3
            Jusoku(0) = Fix((MaxTakakuMenseki(1, 0) - JusikuKoyaMenseki(1, 0) - JusikuKoyaMensekiTA1(2, 0) - JusikuKoyaMensekiTA1(3, 0)) * 100 + 0.5) / 100
            Jusoku(1) = Fix((MaxTakakuMenseki(1, 1) - JusikuKoyaMenseki(1, 1) - JusikuKoyaMensekiTA1(2, 1) - JusikuKoyaMensekiTA1(3, 1)) * 100 + 0.5) / 100
            ' A nonzero left entry leaves the left cell blank and continues straight to the right
            ' cell at L_1.
            If JusikuKaiMenseki1(0, 0) > 0 Then GoTo L_1
        ElseIf MMkai = 2 Then
            If JusikuKaiMenseki2(0, 0) > 0 And JusikuKaiMenseki2(0, 1) > 0 Then GoTo L_3
            Jusoku(0) = Fix((MaxTakakuMenseki(2, 0) - JusikuKoyaMenseki(2, 0) - JusikuKoyaMensekiTA2(3, 0)) * 100 + 0.5) / 100
            Jusoku(1) = Fix((MaxTakakuMenseki(2, 1) - JusikuKoyaMenseki(2, 1) - JusikuKoyaMensekiTA2(3, 1)) * 100 + 0.5) / 100
            If JusikuKaiMenseki2(0, 0) > 0 Then GoTo L_1
        ElseIf MMkai = 3 Then
            ' Floor 3 always fills both cells of this row. At L_2 it then jumps to L_9, so it
            ' never gets the lower-storey groups.
            Jusoku(0) = Fix((MaxTakakuMenseki(3, 0) - JusikuKoyaMenseki(3, 0)) * 100 + 0.5) / 100
            Jusoku(1) = Fix((MaxTakakuMenseki(3, 1) - JusikuKoyaMenseki(3, 1)) * 100 + 0.5) / 100
        End If
L_0:
        If MMkai = 1 Then
            W = "平　家　建"
        ElseIf MMkai = 2 Then
            W = "２階建２階"
        ElseIf MMkai = 3 Then
            W = "３階建３階"
        End If
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 6
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        ' Each number is first padded with leading spaces to 10 units as counted by
        ' VBStrings.LenB. It is then right-aligned by subtracting its measured width from the
        ' column edge at PLeft + 35.
        W = Format(Jusoku(0), "0.00")
        W = Space(10 - VBStrings.LenB(W)) & W
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 35 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
        ' In this row group, floors 1 and 2 take multiplier index 0 of SonotaJisinRyoku for their
        ' floor; floor 3 takes JisinRyoku(3).
        If MMkai = 1 Then
            W = Format(SonotaJisinRyoku(1, 0), "0.000")
        ElseIf MMkai = 2 Then
            W = Format(SonotaJisinRyoku(2, 0), "0.000")
        ElseIf MMkai = 3 Then
            W = Format(JisinRyoku(MMkai), "0.000")
        End If
        W = Space(10 - VBStrings.LenB(W)) & W
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 55 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        ' The required-amount cell is positioned from the width of a ten-asterisk placeholder, not
        ' from the value itself. Every value in this column therefore starts at the same x. The
        ' value is multiplier × area truncated to three decimals, e.g. 0.110 × 16.56 = 1.8216 →
        ' 1821.6 → 1821 → 1.821, then padded to 11.
        W = "**********"
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 76 - sz.Width
        PY = InjiTop - sz.Height / 2
        If MMkai = 1 Then
            W = Format(Fix(SonotaJisinRyoku(1, 0) * Jusoku(0) * 1000) / 1000, "0.000")
        ElseIf MMkai = 2 Then
            W = Format(Fix(SonotaJisinRyoku(2, 0) * Jusoku(0) * 1000) / 1000, "0.000")
        ElseIf MMkai = 3 Then
            W = Format(Fix(JisinRyoku(MMkai) * Jusoku(0) * 1000) / 1000, "0.00")
        End If
        W = Space(11 - VBStrings.LenB(W)) & W
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
L_1:
        ' Right cell of the same row; it is left blank (jumping to L_2) when the right side's
        ' index-0 entry is nonzero.
        If MMkai = 1 Then
            If JusikuKaiMenseki1(0, 1) > 0 Then GoTo L_2
            W = "平　家　建"
        ElseIf MMkai = 2 Then
            If JusikuKaiMenseki2(0, 1) > 0 Then GoTo L_2
            W = "２階建２階"
        ElseIf MMkai = 3 Then
            W = "３階建３階"
        End If
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 97
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        W = Format(Jusoku(1), "0.00")
        W = Space(10 - VBStrings.LenB(W)) & W
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 126 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
        If MMkai = 1 Then
            W = Format(SonotaJisinRyoku(1, 0), "0.000")
        ElseIf MMkai = 2 Then
            W = Format(SonotaJisinRyoku(2, 0), "0.000")
        ElseIf MMkai = 3 Then
            W = Format(JisinRyoku(MMkai), "0.000")
        End If
        W = Space(10 - VBStrings.LenB(W)) & W
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 146 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
        W = "**********"
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 166 - sz.Width
        PY = InjiTop - sz.Height / 2
        If MMkai = 1 Then
            W = Format(Fix(SonotaJisinRyoku(1, 0) * Jusoku(1) * 1000) / 1000, "0.000")
        ElseIf MMkai = 2 Then
            W = Format(Fix(SonotaJisinRyoku(2, 0) * Jusoku(1) * 1000) / 1000, "0.000")
        ElseIf MMkai = 3 Then
            W = Format(Fix(JisinRyoku(MMkai) * Jusoku(1) * 1000) / 1000, "0.000")
        End If
        W = Space(11 - VBStrings.LenB(W)) & W
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
L_2:
        ' One row height of 4 serves both halves. This point is reached only after at least one
        ' cell of the group was drawn.
        InjiTop = InjiTop + 4
        If MMkai = 3 Then GoTo L_9
L_3:
        ' Second row group: "２階建１階" on floor 1 and "３階建２階" on floor 2. It is the complement of the
        ' first group: a side is printed only where its index-0 JusikuKaiMenseki entry is nonzero,
        ' and both being zero jumps to L_7. Jusoku is recomputed with the same formula because a
        ' direct jump here bypassed the first computation.
        If MMkai = 1 Then
            If JusikuKaiMenseki1(0, 0) = 0 And JusikuKaiMenseki1(0, 1) = 0 Then GoTo L_7
            Jusoku(0) = Fix((MaxTakakuMenseki(1, 0) - JusikuKoyaMenseki(1, 0) - JusikuKoyaMensekiTA1(2, 0) - JusikuKoyaMensekiTA1(3, 0)) * 100 + 0.5) / 100
            Jusoku(1) = Fix((MaxTakakuMenseki(1, 1) - JusikuKoyaMenseki(1, 1) - JusikuKoyaMensekiTA1(2, 1) - JusikuKoyaMensekiTA1(3, 1)) * 100 + 0.5) / 100
            If JusikuKaiMenseki1(0, 0) = 0 Then GoTo L_5
        ElseIf MMkai = 2 Then
            If JusikuKaiMenseki2(0, 0) = 0 And JusikuKaiMenseki2(0, 1) = 0 Then GoTo L_7
            Jusoku(0) = Fix((MaxTakakuMenseki(2, 0) - JusikuKoyaMenseki(2, 0) - JusikuKoyaMensekiTA2(3, 0)) * 100 + 0.5) / 100
            Jusoku(1) = Fix((MaxTakakuMenseki(2, 1) - JusikuKoyaMenseki(2, 1) - JusikuKoyaMensekiTA2(3, 1)) * 100 + 0.5) / 100
            If JusikuKaiMenseki2(0, 0) = 0 Then GoTo L_5
        End If
L_4:
        If MMkai = 1 Then
            W = "２階建１階"
        ElseIf MMkai = 2 Then
            W = "３階建２階"
        End If
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 6
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        W = Format(Jusoku(0), "0.00")
        W = Space(10 - VBStrings.LenB(W)) & W
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 35 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        ' This row type uses multiplier index 1 of SonotaJisinRyoku for the floor.
        If MMkai = 1 Then
            W = Format(SonotaJisinRyoku(1, 1), "0.000")
        ElseIf MMkai = 2 Then
            W = Format(SonotaJisinRyoku(2, 1), "0.000")
        End If
        W = Space(10 - VBStrings.LenB(W)) & W
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 55 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        ' Same placeholder-anchored layout and three-decimal truncation as the first group, now
        ' with the index-1 multiplier.
        W = "**********"
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 76 - sz.Width
        PY = InjiTop - sz.Height / 2
        If MMkai = 1 Then
            W = Format(Fix(SonotaJisinRyoku(1, 1) * Jusoku(0) * 1000) / 1000, "0.000")
        ElseIf MMkai = 2 Then
            W = Format(Fix(SonotaJisinRyoku(2, 1) * Jusoku(0) * 1000) / 1000, "0.000")
        End If
        W = Space(11 - VBStrings.LenB(W)) & W
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
L_5:
        ' The right cell follows the right side's index-0 entry; zero leaves it blank and jumps to
        ' L_6.
        If MMkai = 1 Then
            If JusikuKaiMenseki1(0, 1) = 0 Then GoTo L_6
            W = "２階建１階"
        ElseIf MMkai = 2 Then
            If JusikuKaiMenseki2(0, 1) = 0 Then GoTo L_6
            W = "３階建２階"
        End If
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 97
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        W = Format(Jusoku(1), "0.00")
        W = Space(10 - VBStrings.LenB(W)) & W
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 126 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        If MMkai = 1 Then
            W = Format(SonotaJisinRyoku(1, 1), "0.000")
        ElseIf MMkai = 2 Then
            W = Format(SonotaJisinRyoku(2, 1), "0.000")
        End If
        W = Space(10 - VBStrings.LenB(W)) & W
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 146 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        W = "**********"
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 166 - sz.Width
        PY = InjiTop - sz.Height / 2
        If MMkai = 1 Then
            W = Format(Fix(SonotaJisinRyoku(1, 1) * Jusoku(1) * 1000) / 1000, "0.000")
        ElseIf MMkai = 2 Then
            W = Format(Fix(SonotaJisinRyoku(2, 1) * Jusoku(1) * 1000) / 1000, "0.000")
        End If
        W = Space(11 - VBStrings.LenB(W)) & W
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
L_6:
        ' Advances one row height for the second group; a jump to L_7 for an empty group does not
        ' advance.
        InjiTop = InjiTop + 4
L_7:
        ' Third group, "３階建１階". Only floor 1 reaches it: floor 3 has already jumped to L_9, and
        ' floor 2 fails this test. A side is printed where its JusikuKaiMenseki1 index-1 entry is
        ' nonzero. Here Jusoku subtracts only JusikuKoyaMenseki, and the multiplier is
        ' SonotaJisinRyoku(1, 2).
        If MMkai <> 2 Then
            If MMkai = 1 Then
                If JusikuKaiMenseki1(1, 0) = 0 And JusikuKaiMenseki1(1, 1) = 0 Then GoTo L_9
                Jusoku(0) = Fix((MaxTakakuMenseki(1, 0) - JusikuKoyaMenseki(1, 0)) * 100 + 0.5) / 100
                Jusoku(1) = Fix((MaxTakakuMenseki(1, 1) - JusikuKoyaMenseki(1, 1)) * 100 + 0.5) / 100
                If JusikuKaiMenseki1(1, 0) = 0 Then GoTo L_8
            End If
            ' Both values zero drops the row without advancing InjiTop; a zero on the left alone
            ' leaves the left cell blank.
            If Jusoku(0) = 0 And Jusoku(1) = 0 Then GoTo L_9
            If Jusoku(0) = 0 Then
            Else
                W = "３階建１階"
                sz = g.MeasureString(W, Fnt, 1000, sf)
                PX = PLeft + 6
                PY = InjiTop - sz.Height / 2
                g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

                W = Format(Jusoku(0), "0.00")
                W = Space(10 - VBStrings.LenB(W)) & W
                sz = g.MeasureString(W, Fnt, 1000, sf)
                PX = PLeft + 35 - sz.Width
                PY = InjiTop - sz.Height / 2
                g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
                W = Format(SonotaJisinRyoku(1, 2), "0.000")
                W = Space(10 - VBStrings.LenB(W)) & W
                sz = g.MeasureString(W, Fnt, 1000, sf)
                PX = PLeft + 55 - sz.Width
                PY = InjiTop - sz.Height / 2
                g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
                W = "**********"
                sz = g.MeasureString(W, Fnt, 1000, sf)
                PX = PLeft + 76 - sz.Width
                PY = InjiTop - sz.Height / 2
                W = Format(Fix(SonotaJisinRyoku(1, 2) * Jusoku(0) * 1000) / 1000, "0.000")
                W = Space(11 - VBStrings.LenB(W)) & W
                g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
            End If
L_8:
            ' The right cell is keyed on JusikuKaiMenseki1(1, 1), independently of whether the
            ' left cell was drawn.
            If JusikuKaiMenseki1(1, 1) = 0 Then

            Else
                W = "３階建１階"
                sz = g.MeasureString(W, Fnt, 1000, sf)
                PX = PLeft + 97
                PY = InjiTop - sz.Height / 2
                g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
                W = Format(Jusoku(1), "0.00")
                W = Space(10 - VBStrings.LenB(W)) & W
                sz = g.MeasureString(W, Fnt, 1000, sf)
                PX = PLeft + 126 - sz.Width
                PY = InjiTop - sz.Height / 2
                g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

                W = Format(SonotaJisinRyoku(1, 2), "0.000")
                W = Space(10 - VBStrings.LenB(W)) & W
                sz = g.MeasureString(W, Fnt, 1000, sf)
                PX = PLeft + 146 - sz.Width
                PY = InjiTop - sz.Height / 2
                g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
                W = "**********"
                sz = g.MeasureString(W, Fnt, 1000, sf)
                PX = PLeft + 166 - sz.Width
                PY = InjiTop - sz.Height / 2
                W = Format(Fix(SonotaJisinRyoku(1, 2) * Jusoku(1) * 1000) / 1000, "0.000")
                W = Space(11 - VBStrings.LenB(W)) & W
                g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
            End If
            ' One row height for the third group, taken even if only one cell was filled.
            InjiTop = InjiTop + 4
        End If
L_9:
        ' Attic row: Jusoku now holds, per side, the sum of the attic-type areas that the rows
        ' above subtracted, unrounded. Both zero jumps to L_12; a zero side stays blank.
        If MMkai = 1 Then
            Jusoku(0) = JusikuKoyaMenseki(1, 0) + JusikuKoyaMensekiTA1(2, 0) + JusikuKoyaMensekiTA1(3, 0)
            Jusoku(1) = JusikuKoyaMenseki(1, 1) + JusikuKoyaMensekiTA1(2, 1) + JusikuKoyaMensekiTA1(3, 1)
        ElseIf MMkai = 2 Then
            Jusoku(0) = JusikuKoyaMenseki(2, 0) + JusikuKoyaMensekiTA2(3, 0)
            Jusoku(1) = JusikuKoyaMenseki(2, 1) + JusikuKoyaMensekiTA2(3, 1)
        ElseIf MMkai = 3 Then
            Jusoku(0) = JusikuKoyaMenseki(3, 0)
            Jusoku(1) = JusikuKoyaMenseki(3, 1)
        End If

        If Jusoku(0) = 0 And Jusoku(1) = 0 Then GoTo L_12
        If Jusoku(0) = 0 Then

        Else
            W = "小屋裏等"
            sz = g.MeasureString(W, Fnt, 1000, sf)
            PX = PLeft + 6
            PY = InjiTop - sz.Height / 2
            g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
            W = Format(Jusoku(0), "0.00")
            W = Space(10 - VBStrings.LenB(W)) & W
            sz = g.MeasureString(W, Fnt, 1000, sf)
            PX = PLeft + 35 - sz.Width
            PY = InjiTop - sz.Height / 2
            g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
            ' The multiplier follows the storey type the side was given above. On floor 1, index 0
            ' is used when both JusikuKaiMenseki1(0, side) and (1, side) are zero, index 1 when
            ' only (1, side) is zero, and index 2 otherwise. Floor 2 picks index 0 or 1 by
            ' JusikuKaiMenseki2(0, side); floor 3 uses JisinRyoku(3).
            If MMkai = 1 Then
                If JusikuKaiMenseki1(0, 0) = 0 And JusikuKaiMenseki1(1, 0) = 0 Then
                    W = Format(SonotaJisinRyoku(1, 0), "0.000")
                ElseIf JusikuKaiMenseki1(1, 0) = 0 Then
                    W = Format(SonotaJisinRyoku(1, 1), "0.000")
                Else
                    W = Format(SonotaJisinRyoku(1, 2), "0.000")
                End If
            ElseIf MMkai = 2 Then
                If JusikuKaiMenseki2(0, 0) = 0 Then
                    W = Format(SonotaJisinRyoku(2, 0), "0.000")
                Else
                    W = Format(SonotaJisinRyoku(2, 1), "0.000")
                End If
            ElseIf MMkai = 3 Then
                W = Format(JisinRyoku(MMkai), "0.000")
            End If
            W = Space(10 - VBStrings.LenB(W)) & W
            sz = g.MeasureString(W, Fnt, 1000, sf)
            PX = PLeft + 55 - sz.Width
            PY = InjiTop - sz.Height / 2
            g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
            W = "**********"
            sz = g.MeasureString(W, Fnt, 1000, sf)
            PX = PLeft + 76 - sz.Width
            PY = InjiTop - sz.Height / 2
            ' The required amount repeats the multiplier choice of the previous column, so the two
            ' selections must be changed together.
            If MMkai = 1 Then
                If JusikuKaiMenseki1(0, 0) = 0 And JusikuKaiMenseki1(1, 0) = 0 Then
                    W = Format(Fix(SonotaJisinRyoku(1, 0) * Jusoku(0) * 1000) / 1000, "0.000")

                ElseIf JusikuKaiMenseki1(1, 0) = 0 Then
                    W = Format(Fix(SonotaJisinRyoku(1, 1) * Jusoku(0) * 1000) / 1000, "0.000")

                Else
                    W = Format(Fix(SonotaJisinRyoku(1, 2) * Jusoku(0) * 1000) / 1000, "0.000")
                End If
            ElseIf MMkai = 2 Then
                If JusikuKaiMenseki2(0, 0) = 0 Then
                    W = Format(Fix(SonotaJisinRyoku(2, 0) * Jusoku(0) * 1000) / 1000, "0.000")
                Else
                    W = Format(Fix(SonotaJisinRyoku(2, 1) * Jusoku(0) * 1000) / 1000, "0.000")
                End If
            ElseIf MMkai = 3 Then
                W = Format(Fix(JisinRyoku(MMkai) * Jusoku(0) * 1000) / 1000, "0.000")
            End If
            W = Space(11 - VBStrings.LenB(W)) & W
            g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
        End If
        If Jusoku(1) = 0 Then

        Else
            W = "小屋裏等"
            sz = g.MeasureString(W, Fnt, 1000, sf)
            PX = PLeft + 97
            PY = InjiTop - sz.Height / 2
            g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
            W = Format(Jusoku(1), "0.00")
            W = Space(10 - VBStrings.LenB(W)) & W
            sz = g.MeasureString(W, Fnt, 1000, sf)
            PX = PLeft + 126 - sz.Width
            PY = InjiTop - sz.Height / 2
            g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
            ' Right-side attic cell, using the same multiplier selection with the side-1
            ' JusikuKaiMenseki entries.
            If MMkai = 1 Then
                If JusikuKaiMenseki1(0, 1) = 0 And JusikuKaiMenseki1(1, 1) = 0 Then
                    W = Format(SonotaJisinRyoku(1, 0), "0.000")
                ElseIf JusikuKaiMenseki1(1, 1) = 0 Then
                    W = Format(SonotaJisinRyoku(1, 1), "0.000")
                Else
                    W = Format(SonotaJisinRyoku(1, 2), "0.000")
                End If
            ElseIf MMkai = 2 Then
                If JusikuKaiMenseki2(0, 1) = 0 Then
                    W = Format(SonotaJisinRyoku(2, 0), "0.000")
                Else
                    W = Format(SonotaJisinRyoku(2, 1), "0.000")
                End If
            ElseIf MMkai = 3 Then
                W = Format(JisinRyoku(MMkai), "0.000")
            End If
            W = Space(10 - VBStrings.LenB(W)) & W
            sz = g.MeasureString(W, Fnt, 1000, sf)
            PX = PLeft + 146 - sz.Width
            PY = InjiTop - sz.Height / 2
            g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
            W = "**********"
            sz = g.MeasureString(W, Fnt, 1000, sf)
            PX = PLeft + 166 - sz.Width
            PY = InjiTop - sz.Height / 2
            If MMkai = 1 Then
                If JusikuKaiMenseki1(0, 1) = 0 And JusikuKaiMenseki1(1, 1) = 0 Then
                    W = Format(Fix(SonotaJisinRyoku(1, 0) * Jusoku(1) * 1000) / 1000, "0.000")
                ElseIf JusikuKaiMenseki1(1, 1) = 0 Then
                    W = Format(Fix(SonotaJisinRyoku(1, 1) * Jusoku(1) * 1000) / 1000, "0.000")
                Else
                    W = Format(Fix(SonotaJisinRyoku(1, 2) * Jusoku(1) * 1000) / 1000, "0.000")
                End If
            ElseIf MMkai = 2 Then
                If JusikuKaiMenseki2(0, 1) = 0 Then
                    W = Format(Fix(SonotaJisinRyoku(2, 0) * Jusoku(1) * 1000) / 1000, "0.000")
                Else
                    W = Format(Fix(SonotaJisinRyoku(2, 1) * Jusoku(1) * 1000) / 1000, "0.000")
                End If
            ElseIf MMkai = 3 Then
                W = Format(Fix(JisinRyoku(MMkai) * Jusoku(1) * 1000) / 1000, "0.000")
            End If
            W = Space(11 - VBStrings.LenB(W)) & W
            g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
        End If
        ' One row height for the attic row, skipped together with it when both sums are zero.
        InjiTop = InjiTop + 4
L_12:

        '合計
        W = "合　　　計"
        ' The totals label appears in both halves. The area totals are MaxTakakuMenseki per side,
        ' and the required amounts come from HituyoKabe1P4Y, which may have been zeroed at the
        ' start.
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 6
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
        PX = PLeft + 97
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        W = Format(MaxTakakuMenseki(MMkai, 0), "0.00")
        W = Space(10 - VBStrings.LenB(W)) & W
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 35 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
        W = Format(MaxTakakuMenseki(MMkai, 1), "0.00")
        W = Space(10 - VBStrings.LenB(W)) & W
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 126 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        ' Unlike the per-row values, the required-amount total is right-aligned by its own
        ' measured width at the column edge.
        W = Format(HituyoKabe1P4Y(MMkai, 0), "0.00")
        W = Space(10 - VBStrings.LenB(W)) & W
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 76 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
        W = Format(HituyoKabe1P4Y(MMkai, 1), "0.00")
        W = Space(10 - VBStrings.LenB(W)) & W
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 166 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        InjiTop = InjiTop + 3
        g.DrawLine(Pn, PLeft, InjiTop, PLeft + 181, InjiTop)

        InjiTop = InjiTop + 3
        ' Existing-wall section heading, centred in each half like the side headings.
        W = "存在壁量"
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 45 - sz.Width / 2
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
        PX = PLeft + 135 - sz.Width / 2
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        InjiTop = InjiTop + 3
        g.DrawLine(Pn, PLeft, InjiTop, PLeft + 181, InjiTop)

        InjiTop = InjiTop + 3
        ' The listing's column headings span two text lines; the unit line follows 3 units lower,
        ' with its edges matching the data columns below.
        W = "Ｘ座標"
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 32 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
        PX = PLeft + 122 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        W = "倍率"
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 44 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
        PX = PLeft + 134 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        W = "壁長"
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 60 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
        PX = PLeft + 150 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        W = "壁量"
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 76 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
        PX = PLeft + 166 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        InjiTop = InjiTop + 3
        W = "(m)"
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 32 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
        PX = PLeft + 122 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        W = "(㎝)"
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 60 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
        PX = PLeft + 150 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        W = "(㎝)"
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 76 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
        PX = PLeft + 166 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        InjiTop = InjiTop + 3
        g.DrawLine(Pn, PLeft, InjiTop, PLeft + 181, InjiTop)

        ' Moving the cursor back 2 places the first listing line, drawn at InjiTop + 1 × 3, just
        ' below the rule. Listing lines use PY as the text top, not a centre, so no half-height
        ' shift is applied.
        InjiTop = InjiTop - 2

        '左
        '存在壁  (X座標)
        For kankend = 1 To JusokuLYcount(MMkai)

            ' Left-side listing: one line per entry 1 to JusokuLYcount(MMkai) of the floor's LY
            ' table, each 3 units below the previous; a count of 0 draws nothing. Column 0 is
            ' divided by 1000 and shown with three decimals under "(m)", e.g. 3640 → "3.640".
            If MMkai = 1 Then
                W = Format(KabeJusokuData1LY(kankend, 0) / 1000, "0.000")
            End If
            If MMkai = 2 Then
                W = Format(KabeJusokuData2LY(kankend, 0) / 1000, "0.000")
            End If
            If MMkai = 3 Then
                W = Format(KabeJusokuData3LY(kankend, 0) / 1000, "0.000")
            End If
            W = Space(10 - VBStrings.LenB(W)) & W
            sz = g.MeasureString(W, Fnt, 1000, sf)
            PX = PLeft + 32 - sz.Width
            PY = InjiTop + (kankend * 3)
            g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

            ' The letter state is reset per entry so a letter never carries over to the next wall.
            W = ""
            strKabeSyubetu = ""
            i = 0
            If MMkai = 1 Then
                ' Column 5, parsed with Val, gives a wall type from 1 to 20, which becomes a
                ' zero-based KabeYoso row. By VB precedence, the test reads (TokusyuKabeJkeisanChk
                ' and multiplier > 5) Or (KabeYoso column 13 > column 6). When true, i takes the
                ' 1-based type, which later picks a letter.
                KabeSyubetu = Val(KabeJusokuData1LY(kankend, 5))
                If KabeSyubetu >= 1 And KabeSyubetu <= 20 Then
                    KabeSyubetu = KabeSyubetu - 1
                    If TokusyuKabeJkeisanChk = True And Val(KabeJusokuData1LY(kankend, 1)) > 5 Or Val(KabeYoso(KabeSyubetu, 13)) > Val(KabeYoso(KabeSyubetu, 6)) Then
                        i = Val(KabeJusokuData1LY(kankend, 5))
                    End If
                End If
                W = Format(KabeJusokuData1LY(kankend, 1), "0.00")
            End If
            If MMkai = 2 Then
                KabeSyubetu = Val(KabeJusokuData2LY(kankend, 5))
                If KabeSyubetu >= 1 And KabeSyubetu <= 20 Then
                    KabeSyubetu = KabeSyubetu - 1
                    If TokusyuKabeJkeisanChk = True And Val(KabeJusokuData2LY(kankend, 1)) > 5 Or Val(KabeYoso(KabeSyubetu, 13)) > Val(KabeYoso(KabeSyubetu, 6)) Then
                        i = Val(KabeJusokuData2LY(kankend, 5))
                    End If
                End If
                W = Format(KabeJusokuData2LY(kankend, 1), "0.00")
            End If
            If MMkai = 3 Then
                KabeSyubetu = Val(KabeJusokuData3LY(kankend, 5))
                If KabeSyubetu >= 1 And KabeSyubetu <= 20 Then
                    KabeSyubetu = KabeSyubetu - 1
                    If TokusyuKabeJkeisanChk = True And Val(KabeJusokuData3LY(kankend, 1)) > 5 Or Val(KabeYoso(KabeSyubetu, 13)) > Val(KabeYoso(KabeSyubetu, 6)) Then
                        i = Val(KabeJusokuData3LY(kankend, 5))
                    End If
                End If
                W = Format(KabeJusokuData3LY(kankend, 1), "0.00")
            End If
            ' Types 1 to 20 map to letters A to T in order. The letter is prefixed to the
            ' multiplier here and to the wall amount below, matching the footnote about A～T
            ' values.
            If i > 0 Then
                If i = 1 Then strKabeSyubetu = "A"
                If i = 2 Then strKabeSyubetu = "B"
                If i = 3 Then strKabeSyubetu = "C"
                If i = 4 Then strKabeSyubetu = "D"
                If i = 5 Then strKabeSyubetu = "E"
                If i = 6 Then strKabeSyubetu = "F"
                If i = 7 Then strKabeSyubetu = "G"
                If i = 8 Then strKabeSyubetu = "H"
                If i = 9 Then strKabeSyubetu = "I"
                If i = 10 Then strKabeSyubetu = "J"
                If i = 11 Then strKabeSyubetu = "K"
                If i = 12 Then strKabeSyubetu = "L"
                If i = 13 Then strKabeSyubetu = "M"
                If i = 14 Then strKabeSyubetu = "N"
                If i = 15 Then strKabeSyubetu = "O"
                If i = 16 Then strKabeSyubetu = "P"
                If i = 17 Then strKabeSyubetu = "Q"
                If i = 18 Then strKabeSyubetu = "R"
                If i = 19 Then strKabeSyubetu = "S"
                If i = 20 Then strKabeSyubetu = "T"
                W = strKabeSyubetu & W
            End If
            W = Space(10 - VBStrings.LenB(W)) & W
            sz = g.MeasureString(W, Fnt, 1000, sf)
            PX = PLeft + 44 - sz.Width
            PY = InjiTop + (kankend * 3)
            g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

            ' A column 4 value of 7 prints "制震" in place of a length. Otherwise column 2 is
            ' divided by 10 and printed under "(㎝)", e.g. 910 → "91.00".
            If MMkai = 1 Then
                If KabeJusokuData1LY(kankend, 4) = 7 Then
                    W = "制震"
                Else
                    W = Format(((KabeJusokuData1LY(kankend, 2) / 10)), "0.00")
                End If
            End If
            If MMkai = 2 Then
                If KabeJusokuData2LY(kankend, 4) = 7 Then
                    W = "制震"
                Else
                    W = Format(((KabeJusokuData2LY(kankend, 2) / 10)), "0.00")
                End If
            End If
            If MMkai = 3 Then
                If KabeJusokuData3LY(kankend, 4) = 7 Then
                    W = "制震"
                Else
                    W = Format(((KabeJusokuData3LY(kankend, 2) / 10)), "0.00")
                End If
            End If
            W = Space(10 - VBStrings.LenB(W)) & W
            sz = g.MeasureString(W, Fnt, 1000, sf)
            PX = PLeft + 60 - sz.Width
            PY = InjiTop + (kankend * 3)
            g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

            ' The wall amount in column 3 is printed with two decimals and carries the same letter
            ' as the multiplier for this entry.
            W = ""
            If MMkai = 1 Then
                W = Format(KabeJusokuData1LY(kankend, 3), "0.00")
            End If
            If MMkai = 2 Then
                W = Format(KabeJusokuData2LY(kankend, 3), "0.00")
            End If
            If MMkai = 3 Then
                W = Format(KabeJusokuData3LY(kankend, 3), "0.00")
            End If
            If i > 0 Then
                W = strKabeSyubetu & W
            End If
            W = Space(10 - VBStrings.LenB(W)) & W
            sz = g.MeasureString(W, Fnt, 1000, sf)
            PX = PLeft + 76 - sz.Width
            PY = InjiTop + (kankend * 3)
            g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        Next kankend
        '右
        For kankend = 1 To JusokuRYcount(MMkai)
            '存在壁  (X座標)
            If MMkai = 1 Then
                ' The right-side listing mirrors the left using the RY tables and JusokuRYcount,
                ' offset 90 units right. Entries with equal index share a line, so the two lists
                ' align row by row.
                W = Format(KabeJusokuData1RY(kankend, 0) / 1000, "0.000")
            End If
            If MMkai = 2 Then
                W = Format(KabeJusokuData2RY(kankend, 0) / 1000, "0.000")
            End If
            If MMkai = 3 Then
                W = Format(KabeJusokuData3RY(kankend, 0) / 1000, "0.000")
            End If
            W = Space(10 - VBStrings.LenB(W)) & W
            sz = g.MeasureString(W, Fnt, 1000, sf)
            PX = PLeft + 122 - sz.Width
            PY = InjiTop + (kankend * 3)
            g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

            W = ""
            strKabeSyubetu = ""
            i = 0
            If MMkai = 1 Then
                ' Same wall-type letter test as the left side, applied to the RY table's columns 5
                ' and 1.
                KabeSyubetu = Val(KabeJusokuData1RY(kankend, 5))
                If KabeSyubetu >= 1 And KabeSyubetu <= 20 Then
                    KabeSyubetu = KabeSyubetu - 1
                    If TokusyuKabeJkeisanChk = True And Val(KabeJusokuData1RY(kankend, 1)) > 5 Or Val(KabeYoso(KabeSyubetu, 13)) > Val(KabeYoso(KabeSyubetu, 6)) Then
                        i = Val(KabeJusokuData1RY(kankend, 5))
                    End If
                End If
                W = Format(KabeJusokuData1RY(kankend, 1), "0.00")
            End If
            If MMkai = 2 Then
                KabeSyubetu = Val(KabeJusokuData2RY(kankend, 5))
                If KabeSyubetu >= 1 And KabeSyubetu <= 20 Then
                    KabeSyubetu = KabeSyubetu - 1
                    If TokusyuKabeJkeisanChk = True And Val(KabeJusokuData2RY(kankend, 1)) > 5 Or Val(KabeYoso(KabeSyubetu, 13)) > Val(KabeYoso(KabeSyubetu, 6)) Then
                        i = Val(KabeJusokuData2RY(kankend, 5))
                    End If
                End If
                W = Format(KabeJusokuData2RY(kankend, 1), "0.00")
            End If
            If MMkai = 3 Then
                KabeSyubetu = Val(KabeJusokuData3RY(kankend, 5))
                If KabeSyubetu >= 1 And KabeSyubetu <= 20 Then
                    KabeSyubetu = KabeSyubetu - 1
                    If TokusyuKabeJkeisanChk = True And Val(KabeJusokuData3RY(kankend, 1)) > 5 Or Val(KabeYoso(KabeSyubetu, 13)) > Val(KabeYoso(KabeSyubetu, 6)) Then
                        i = Val(KabeJusokuData3RY(kankend, 5))
                    End If
                End If
                W = Format(KabeJusokuData3RY(kankend, 1), "0.00")
            End If
            If i > 0 Then
                If i = 1 Then strKabeSyubetu = "A"
                If i = 2 Then strKabeSyubetu = "B"
                If i = 3 Then strKabeSyubetu = "C"
                If i = 4 Then strKabeSyubetu = "D"
                If i = 5 Then strKabeSyubetu = "E"
                If i = 6 Then strKabeSyubetu = "F"
                If i = 7 Then strKabeSyubetu = "G"
                If i = 8 Then strKabeSyubetu = "H"
                If i = 9 Then strKabeSyubetu = "I"
                If i = 10 Then strKabeSyubetu = "J"
                If i = 11 Then strKabeSyubetu = "K"
                If i = 12 Then strKabeSyubetu = "L"
                If i = 13 Then strKabeSyubetu = "M"
                If i = 14 Then strKabeSyubetu = "N"
                If i = 15 Then strKabeSyubetu = "O"
                If i = 16 Then strKabeSyubetu = "P"
                If i = 17 Then strKabeSyubetu = "Q"
                If i = 18 Then strKabeSyubetu = "R"
                If i = 19 Then strKabeSyubetu = "S"
                If i = 20 Then strKabeSyubetu = "T"
                W = strKabeSyubetu & W
            End If
            W = Space(10 - VBStrings.LenB(W)) & W
            sz = g.MeasureString(W, Fnt, 1000, sf)
            PX = PLeft + 134 - sz.Width
            PY = InjiTop + (kankend * 3)
            g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

            If MMkai = 1 Then
                ' Same "制震" substitution and length scaling as the left side.
                If KabeJusokuData1RY(kankend, 4) = 7 Then
                    W = "制震"
                Else
                    W = Format(((KabeJusokuData1RY(kankend, 2) / 10)), "0.00")
                End If
            End If
            If MMkai = 2 Then
                If KabeJusokuData2RY(kankend, 4) = 7 Then
                    W = "制震"
                Else
                    W = Format(((KabeJusokuData2RY(kankend, 2) / 10)), "0.00")
                End If
            End If
            If MMkai = 3 Then
                If KabeJusokuData3RY(kankend, 4) = 7 Then
                    W = "制震"
                Else
                    W = Format(((KabeJusokuData3RY(kankend, 2) / 10)), "0.00")
                End If
            End If
            W = Space(10 - VBStrings.LenB(W)) & W
            sz = g.MeasureString(W, Fnt, 1000, sf)
            PX = PLeft + 150 - sz.Width
            PY = InjiTop + (kankend * 3)
            g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

            W = ""
            If MMkai = 1 Then
                W = Format(KabeJusokuData1RY(kankend, 3), "0.00")
            End If
            If MMkai = 2 Then
                W = Format(KabeJusokuData2RY(kankend, 3), "0.00")
            End If
            If MMkai = 3 Then
                W = Format(KabeJusokuData3RY(kankend, 3), "0.00")
            End If
            If i > 0 Then
                W = strKabeSyubetu & W
            End If
            W = Space(10 - VBStrings.LenB(W)) & W
            sz = g.MeasureString(W, Fnt, 1000, sf)
            PX = PLeft + 166 - sz.Width
            PY = InjiTop + (kankend * 3)
            g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
        Next kankend

        ' The cursor moves past the longer list plus 5. For example, 4 left and 6 right entries
        ' move it by 5 + 6 × 3 = 23, placing the rule just under the sixth line.
        If JusokuLYcount(MMkai) < JusokuRYcount(MMkai) Then
            kankend = JusokuRYcount(MMkai)
        Else
            kankend = JusokuLYcount(MMkai)
        End If
        InjiTop = InjiTop + 5 + (kankend * 3)
        g.DrawLine(Pn, PLeft, InjiTop, PLeft + 181, InjiTop)

        InjiTop = InjiTop + 3
        W = "存在壁量合計 (㎝)"
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 22
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
        PX = PLeft + 112
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        ' The existing wall totals come from SumKabe1P4Y per side; the sufficiency rates below
        ' come from JusokuRituY, possibly zeroed at the start.
        W = Format(SumKabe1P4Y(MMkai, 0), "0.00")
        W = Space(10 - VBStrings.LenB(W)) & W
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 76 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
        W = Format(SumKabe1P4Y(MMkai, 1), "0.00")
        W = Space(10 - VBStrings.LenB(W)) & W
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 166 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        InjiTop = InjiTop + 3
        g.DrawLine(Pn, PLeft, InjiTop, PLeft + 181, InjiTop)

        InjiTop = InjiTop + 3
        W = "壁量充足率"
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 22
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
        PX = PLeft + 112
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        W = Format(JusokuRituY(MMkai, 0), "0.00")
        W = Space(10 - VBStrings.LenB(W)) & W
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 76 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        W = Format(JusokuRituY(MMkai, 1), "0.00")
        W = Space(10 - VBStrings.LenB(W)) & W
        sz = g.MeasureString(W, Fnt, 1000, sf)
        PX = PLeft + 166 - sz.Width
        PY = InjiTop - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)

        InjiTop = InjiTop + 3
        ' Closing borders: the centre divider runs from InjiWW2 and the outer edges from InjiWW1,
        ' all down to the bottom rule drawn here.
        g.DrawLine(Pn, PLeft + 91, InjiWW2, PLeft + 91, InjiTop)
        g.DrawLine(Pn, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(Pn, PLeft + 181, InjiWW1, PLeft + 181, InjiTop)
        g.DrawLine(Pn, PLeft, InjiTop, PLeft + 181, InjiTop)

        ' The empty branches act as a single condition. The footnote is considered only when the
        ' special-wall flag is set and Jusoku50upChk for this floor (index MMkai − 1) is True;
        ' every other case jumps to L_15.
        If MMkai = 1 And TokusyuKabeJkeisanChk = True And Jusoku50upChk(0) = True Then
        ElseIf MMkai = 2 And TokusyuKabeJkeisanChk = True And Jusoku50upChk(1) = True Then
        ElseIf MMkai = 3 And TokusyuKabeJkeisanChk = True And Jusoku50upChk(2) = True Then
        Else
            GoTo L_15
        End If
        ' The footnote prints only when SumKabeRyo50upY exceeds SumKabeRyoY for this floor, and
        ' PTypeChk selects its wording. A layout width of 3000 keeps the sentence on one line, and
        ' subtracting its width from PLeft + 180 right-aligns it with the table.
        If SumKabeRyo50upY(MMkai) > SumKabeRyoY(MMkai) Then
            InjiTop = InjiTop + 3
            If PTypeChk = 1 Or PTypeChk = 2789100 Or PTypeChk = 1986250000 Then
                W = "A～T付数値は、特殊壁倍率>5を採用し充足率を算定する"
            Else
                W = "A～T付数値は、Ｎ値用壁倍率を採用し充足率を算定する"
            End If
            sz = g.MeasureString(W, Fnt, 3000, sf)
            PX = PLeft + 180 - sz.Width
            PY = InjiTop - sz.Height / 2
            g.DrawString(W, Fnt, System.Drawing.Brushes.Black, PX, PY)
        End If
L_15:
        ' PTypeChk equal to 1 exits at once, leaving the form open. Otherwise the startup folder
        ' is checked for the executables in a fixed order. Only the first one found is looked for
        ' among running processes, and a match exits with the form left open.
        If PTypeChk = 1 Then GoTo L_16
        If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Then
            For Each prs In Process.GetProcesses
                If prs.ProcessName = "Ka5HspCk2" Then Exit Sub
            Next
        Else
            If Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                For Each prs In Process.GetProcesses
                    If prs.ProcessName = "Ka5HspCk3" Then Exit Sub
                Next
            Else
                If Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Then
                    For Each prs In Process.GetProcesses
                        If prs.ProcessName = "Ka5HspCk1" Then Exit Sub
                    Next
                Else
                    ' Reached only when none of the three files exists. The setting named by
                    ' RG1REED, RG2REED and RG3REED is read and Base64-decoded as UTF-8. Its first
                    ' five and last three characters are compared with the listed fields, and a
                    ' match on both ends exits. Malformed Base64 raises an error that lands in
                    ' Err_Renamed.
                    W = GetSetting(RG1REED, RG2REED, RG3REED, "")
                    If W <> "" Then
                        Dim byData() As Byte = Convert.FromBase64String(W)
                        W = System.Text.Encoding.UTF8.GetString(byData)
                        If VB.Left(W, 5) = abcKbPw Or VB.Left(W, 5) = RbcKbPw Then
                            If VB.Right(W, 3) = abdKbPw Or VB.Right(W, 3) = RbdKbPw Or VB.Right(W, 3) = abeKbPw Then Exit Sub
                        End If
                    End If
                End If
            End If
        End If
        ' Every path that has not exited above closes the form once the page has been drawn.
        Me.Close()
L_16:
        ' Exit Sub keeps normal completion out of the error handler that follows.
        Exit Sub
Err_Renamed:
        '印刷エラーの場合の処理
        PrintFontSize = 72
        ' The handler stamps a large bold silver "Print Error" over whatever was drawn before the
        ' failure. It is centred horizontally on x = 105 and vertically on PTop + 140, and the
        ' error is not raised again to the caller.
        Fnt = New System.Drawing.Font("ＭＳ ゴシック", PrintFontSize, System.Drawing.FontStyle.Bold)
        W = "Print Error"
        sz = g.MeasureString(W, Fnt, 5000, sf)
        PX = 105 - sz.Width / 2
        PY = PTop + 140 - sz.Height / 2
        g.DrawString(W, Fnt, System.Drawing.Brushes.Silver, PX, PY)
    End Sub
End Class
