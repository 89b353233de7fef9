' Draws the legend block of an A3 floor-plan printout onto a supplied Graphics. It draws a centred
' title naming the storey and a grid giving the centre of gravity and centre of rigidity for that
' storey. Optional cells show corner-wall counts, wall and column ratios and brace symbols, and
' when dampers are in use a second grid counts them. Positions come from PLeft, PTop, PrOffsetX
' and the storey index MMkai, while the shared string W and the row cursor InjiTop are overwritten
' step by step, so each text block sets them before drawing. Option Strict Off is what lets the
' Object-typed coordinates and counters take part in arithmetic and string assignment here.
Option Strict Off
Option Explicit On
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '平面図凡例作図Ａ３()
    Private Sub 平面図凡例作図Ａ３(ByVal g As Graphics)
        ' A thin black pen and a brush are created here and disposed on both exit paths; the pen
        ' is replaced for the brace symbols, so the last pen assigned is the one disposed.
        Dim j As Pen
        j = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim brsh As System.Drawing.SolidBrush
        brsh = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim f As Single = 9
        Dim Font1 As Font = New Font(InsatuFont, f, System.Drawing.FontStyle.Regular)

        ' The same default StringFormat is passed to every MeasureString, so widths used for
        ' centring and right alignment are measured consistently.
        Dim mojiretu As New StringFormat()

        Dim Polygon As Point()
        Dim polydot(2) As Point
        polydot(0) = New Point(-3000, -3000)
        polydot(1) = New Point(-1000, -3000)
        polydot(2) = New Point(-2500, -500)
        Polygon = polydot

        Dim Xb As SizeF
        Dim dx As Single
        Dim dy As Single

        ' X2 and Y2 hold the top-left corner of the first grid; declared as Object they are
        ' late-bound, which Option Strict Off permits.
        Dim X2, Y2 As Object

        Dim i As Integer
        Dim LineXY(4) As Single
        ' Damper counters per direction: index 0 feeds the column headed "１", index 1 the column
        ' headed "上下２".
        Dim KasyoX(1), KasyoY(1) As Object
        Dim ii As Integer

        '凡例タイトル表示
        f = 12
        ' The 9-point font is swapped for a 12-point one for the title only and swapped back
        ' afterwards, disposing each font it replaces.
        Font1.Dispose()
        Font1 = New Font(InsatuFont, f, System.Drawing.FontStyle.Regular)
        ' MMkai selects the storey text; for values other than 1 to 3, W keeps whatever it last
        ' held.
        If MMkai = 1 Then W = "１階 耐力壁配置平面図"
        If MMkai = 2 Then W = "２階 耐力壁配置平面図"
        If MMkai = 3 Then W = "３階 耐力壁配置平面図"
        Xb = g.MeasureString(W, Font1, 5000, mojiretu)
        ' Centres the title in a 170-unit band starting at PLeft: a title 60 wide gives dx = PLeft
        ' + 55.
        dx = PLeft + (170 - Xb.Width) / 2
        dy = PTop + 2
        g.DrawString(W, Font1, Brushes.Black, dx, dy)

        f = 9
        Font1.Dispose()
        Font1 = New Font(InsatuFont, f, System.Drawing.FontStyle.Regular)

        ' Grid line width, in whatever page units the Graphics currently uses.
        j.Width = 0.2F

        '基準線表示
        If PrOffsetX <= 5 Then
            X2 = 265 - PrOffsetX
        Else
            X2 = 260
        End If
        Y2 = PTop - 4
        ' Three grid layouts: 90 wide when neither the corner check nor the upper-storey ratio
        ' check applies, 142 wide with a merged ratio-label cell for upper storeys with the ratio
        ' check, and 142 wide with full rows for the corner check. The second branch is tested
        ' first, so an upper storey with both checks gets the merged layout.
        If SumikadoChk = 0 And (MMkai = 1 Or TyokkaChk = 0) Then

            ' Six horizontal rules 6 apart make five rows from Y2 to Y2 + 30.
            g.DrawLine(j, X2, Y2, X2 + 90, Y2)

            g.DrawLine(j, X2, Y2 + 6, X2 + 90, Y2 + 6)
            g.DrawLine(j, X2, Y2 + 12, X2 + 90, Y2 + 12)
            g.DrawLine(j, X2, Y2 + 18, X2 + 90, Y2 + 18)
            g.DrawLine(j, X2, Y2 + 24, X2 + 90, Y2 + 24)
            g.DrawLine(j, X2, Y2 + 30, X2 + 90, Y2 + 30)
            g.DrawLine(j, X2, Y2, X2, Y2 + 30)

            g.DrawLine(j, X2 + 30, Y2, X2 + 30, Y2 + 30)

            ' The divider at X2 + 60 stops after the third row, leaving the fourth and fifth rows
            ' open from X2 + 30 to X2 + 90 for the brace legend text.
            g.DrawLine(j, X2 + 60, Y2, X2 + 60, Y2 + 18)

            g.DrawLine(j, X2 + 90, Y2, X2 + 90, Y2 + 30)

        ElseIf MMkai > 1 And TyokkaChk = 1 Then

            g.DrawLine(j, X2, Y2, X2 + 142, Y2)

            g.DrawLine(j, X2, Y2 + 6, X2 + 142, Y2 + 6)
            g.DrawLine(j, X2, Y2 + 12, X2 + 142, Y2 + 12)
            ' This rule is broken between X2 + 90 and X2 + 120, merging the third and fourth rows
            ' of the label column where the wall ratio label sits.
            g.DrawLine(j, X2, Y2 + 18, X2 + 90, Y2 + 18)
            g.DrawLine(j, X2 + 120, Y2 + 18, X2 + 142, Y2 + 18)
            g.DrawLine(j, X2, Y2 + 24, X2 + 142, Y2 + 24)
            g.DrawLine(j, X2, Y2 + 30, X2 + 142, Y2 + 30)
            g.DrawLine(j, X2, Y2, X2, Y2 + 30)

            g.DrawLine(j, X2 + 30, Y2, X2 + 30, Y2 + 30)

            g.DrawLine(j, X2 + 60, Y2, X2 + 60, Y2 + 18)

            g.DrawLine(j, X2 + 90, Y2, X2 + 90, Y2 + 30)

            g.DrawLine(j, X2 + 120, Y2, X2 + 120, Y2 + 30)

            g.DrawLine(j, X2 + 142, Y2, X2 + 142, Y2 + 30)

        ElseIf SumikadoChk = 1 Then

            g.DrawLine(j, X2, Y2, X2 + 142, Y2)

            g.DrawLine(j, X2, Y2 + 6, X2 + 142, Y2 + 6)
            g.DrawLine(j, X2, Y2 + 12, X2 + 142, Y2 + 12)
            g.DrawLine(j, X2, Y2 + 18, X2 + 142, Y2 + 18)
            g.DrawLine(j, X2, Y2 + 24, X2 + 142, Y2 + 24)
            g.DrawLine(j, X2, Y2 + 30, X2 + 142, Y2 + 30)
            g.DrawLine(j, X2, Y2, X2, Y2 + 30)

            g.DrawLine(j, X2 + 30, Y2, X2 + 30, Y2 + 30)

            g.DrawLine(j, X2 + 60, Y2, X2 + 60, Y2 + 18)

            g.DrawLine(j, X2 + 90, Y2, X2 + 90, Y2 + 30)

            g.DrawLine(j, X2 + 120, Y2, X2 + 120, Y2 + 30)

            g.DrawLine(j, X2 + 142, Y2, X2 + 142, Y2 + 30)

        End If

        ' InjiTop is the vertical centre of the current row; rows are 6 high, so Y2 + 3 is the
        ' middle of the first.
        InjiTop = Y2 + 3

        If KitenHyoji = 0 Then
            W = "Ｘ座標"
        Else
            W = "Ｘ方向距離"
        End If
        Xb = g.MeasureString(W, Font1, 2000, mojiretu)
        ' Headers are centred in their columns: X2 + 45 lies midway between the dividers at 30 and
        ' 60, and X2 + 75 between 60 and 90.
        dx = X2 + 45 - Xb.Width / 2
        dy = InjiTop - (Xb.Height / 2)
        g.DrawString(W, Font1, Brushes.Black, dx, dy)

        If KitenHyoji = 0 Then
            W = "Ｙ座標"
        Else
            W = "Ｙ方向距離"
        End If
        Xb = g.MeasureString(W, Font1, 2000, mojiretu)
        dx = X2 + 75 - Xb.Width / 2
        dy = InjiTop - (Xb.Height / 2)
        g.DrawString(W, Font1, Brushes.Black, dx, dy)

        InjiTop = InjiTop + 6

        W = "重心位置　(㎜)"
        Xb = g.MeasureString(W, Font1, 3000, mojiretu)
        dx = X2 + 3
        dy = InjiTop - (Xb.Height / 2)
        g.DrawString(W, Font1, Brushes.Black, dx, dy)

        '重心位置表示

        If KitenHyoji = 0 Then
            ' KitenHyoji picks the reference. 0 prints the raw coordinate, and otherwise the value
            ' becomes JusinX minus an extent, using MaxWidthX1 for 1 and 2 and MaxWidthX2 for 3
            ' and 4. For example, JusinX = 4550 with MaxWidthX2 = 9100 prints -4,550.
            W = Format(JusinX(MMkai), "###,##0")
        End If
        If KitenHyoji = 1 Then
            W = Format(-(MaxWidthX1(MMkai) - JusinX(MMkai)), "###,##0")
        End If
        If KitenHyoji = 2 Then
            W = Format(-(MaxWidthX1(MMkai) - JusinX(MMkai)), "###,##0")
        End If
        If KitenHyoji = 3 Then
            W = Format(-(MaxWidthX2(MMkai) - JusinX(MMkai)), "###,##0")
        End If
        If KitenHyoji = 4 Then
            W = Format(-(MaxWidthX2(MMkai) - JusinX(MMkai)), "###,##0")
        End If

        ' Left-padding to ten characters and then subtracting the measured width puts the right
        ' edge at X2 + 50, so values right-align inside the X column.
        W = Space(10 - Len(W)) + W
        Xb = g.MeasureString(W, Font1, 2000, mojiretu)
        dx = X2 + 50 - Xb.Width
        dy = InjiTop - (Xb.Height / 2)
        g.DrawString(W, Font1, Brushes.Black, dx, dy)

        '重心位置表示
        If KitenHyoji = 0 Then
            ' For Y the extents pair differently, MaxWidthY1 for 1 and 4 and MaxWidthY2 for 2 and
            ' 3, so each KitenHyoji value names one combination of X and Y extents.
            W = Format(JusinY(MMkai), "###,##0")
        End If
        If KitenHyoji = 1 Then
            W = Format(-(MaxWidthY1(MMkai) - JusinY(MMkai)), "###,##0")
        End If
        If KitenHyoji = 2 Then
            W = Format(-(MaxWidthY2(MMkai) - JusinY(MMkai)), "###,##0")
        End If
        If KitenHyoji = 3 Then
            W = Format(-(MaxWidthY2(MMkai) - JusinY(MMkai)), "###,##0")
        End If
        If KitenHyoji = 4 Then
            W = Format(-(MaxWidthY1(MMkai) - JusinY(MMkai)), "###,##0")
        End If
        W = Space(10 - Len(W)) + W
        Xb = g.MeasureString(W, Font1, 2000, mojiretu)
        dx = X2 + 80 - Xb.Width
        dy = InjiTop - (Xb.Height / 2)
        g.DrawString(W, Font1, Brushes.Black, dx, dy)

        InjiTop = InjiTop + 6

        W = "剛心位置　(㎜)"
        Xb = g.MeasureString(W, Font1, 3000, mojiretu)
        dx = X2 + 3
        dy = InjiTop - (Xb.Height / 2)
        g.DrawString(W, Font1, Brushes.Black, dx, dy)

        '剛心位置表示

        If KitenHyoji = 0 Then
            ' The centre of rigidity row follows the same KitenHyoji rules as the centre of
            ' gravity row above, with GosinX and GosinY in place of JusinX and JusinY.
            W = Format(GosinX(MMkai), "###,##0")
        End If
        If KitenHyoji = 1 Then
            W = Format(-(MaxWidthX1(MMkai) - GosinX(MMkai)), "###,##0")
        End If
        If KitenHyoji = 2 Then
            W = Format(-(MaxWidthX1(MMkai) - GosinX(MMkai)), "###,##0")
        End If
        If KitenHyoji = 3 Then
            W = Format(-(MaxWidthX2(MMkai) - GosinX(MMkai)), "###,##0")
        End If
        If KitenHyoji = 4 Then
            W = Format(-(MaxWidthX2(MMkai) - GosinX(MMkai)), "###,##0")
        End If

        W = Space(10 - Len(W)) + W
        Xb = g.MeasureString(W, Font1, 2000, mojiretu)
        dx = X2 + 50 - Xb.Width
        dy = InjiTop - (Xb.Height / 2)
        g.DrawString(W, Font1, Brushes.Black, dx, dy)

        '剛心位置表示
        If KitenHyoji = 0 Then
            W = Format(GosinY(MMkai), "###,##0")
        End If
        If KitenHyoji = 1 Then
            W = Format(-(MaxWidthY1(MMkai) - GosinY(MMkai)), "###,##0")
        End If
        If KitenHyoji = 2 Then
            W = Format(-(MaxWidthY2(MMkai) - GosinY(MMkai)), "###,##0")
        End If
        If KitenHyoji = 3 Then
            W = Format(-(MaxWidthY2(MMkai) - GosinY(MMkai)), "###,##0")
        End If
        If KitenHyoji = 4 Then
            W = Format(-(MaxWidthY1(MMkai) - GosinY(MMkai)), "###,##0")
        End If
        W = Space(10 - Len(W)) + W
        Xb = g.MeasureString(W, Font1, 2000, mojiretu)
        dx = X2 + 80 - Xb.Width
        dy = InjiTop - (Xb.Height / 2)
        g.DrawString(W, Font1, Brushes.Black, dx, dy)

        '隅角部無し箇所数表示
        If SumikadoChk = 1 Then
            ' Corner counts reuse the first two rows of the right-hand cells, restarting the row
            ' cursor at the top; values right-align at X2 + 135, inside the column between X2 +
            ' 120 and X2 + 142.
            InjiTop = Y2 + 3
            W = "隅角部両壁無箇所"
            Xb = g.MeasureString(W, Font1, 3000, mojiretu)
            dx = X2 + 92
            dy = InjiTop - (Xb.Height / 2)
            g.DrawString(W, Font1, Brushes.Black, dx, dy)

            ' SumiKadoKasyo0 and SumiKadoKasyo1 are indexed by storey and assigned straight into W
            ' before padding.
            W = SumiKadoKasyo0(MMkai)
            W = Space(10 - Len(W)) + W
            Xb = g.MeasureString(W, Font1, 2000, mojiretu)
            dx = X2 + 135 - Xb.Width
            dy = InjiTop - (Xb.Height / 2)
            g.DrawString(W, Font1, Brushes.Black, dx, dy)

            InjiTop = InjiTop + 6

            W = "隅角部片壁無箇所"
            Xb = g.MeasureString(W, Font1, 3000, mojiretu)
            dx = X2 + 92
            dy = InjiTop - (Xb.Height / 2)
            g.DrawString(W, Font1, Brushes.Black, dx, dy)

            W = SumiKadoKasyo1(MMkai)
            W = Space(10 - Len(W)) + W
            Xb = g.MeasureString(W, Font1, 2000, mojiretu)
            dx = X2 + 135 - Xb.Width
            dy = InjiTop - (Xb.Height / 2)
            g.DrawString(W, Font1, Brushes.Black, dx, dy)

        End If

        '耐力壁直下率表示
        If MMkai > 1 And TyokkaChk = 1 Then
            ' The ratio rows start at the third row, below the corner rows.
            InjiTop = Y2 + 15
            W = "耐力壁直下率"
            Xb = g.MeasureString(W, Font1, 3000, mojiretu)
            dx = X2 + 92
            dy = InjiTop - (Xb.Height / 2)
            g.DrawString(W, Font1, Brushes.Black, dx, dy)
            ' The ratio arrays are read at index MMkai - 1, one below the storey index, and print
            ' with two decimals, so 0.857 shows as 0.86.
            W = "X方向 " & Format(TyokaKabeRituX(MMkai - 1), "0.00")
            Xb = g.MeasureString(W, Font1, 3000, mojiretu)
            dx = X2 + 123
            dy = InjiTop - (Xb.Height / 2)
            g.DrawString(W, Font1, Brushes.Black, dx, dy)

            InjiTop = InjiTop + 6
            W = "Y方向 " & Format(TyokaKabeRituY(MMkai - 1), "0.00")
            Xb = g.MeasureString(W, Font1, 3000, mojiretu)
            dx = X2 + 123
            dy = InjiTop - (Xb.Height / 2)
            g.DrawString(W, Font1, Brushes.Black, dx, dy)

            '柱直下率表示
            If maincad.Check枠組壁工法.Checked = False Then
                InjiTop = InjiTop + 6
                W = "柱 直 下 率"
                Xb = g.MeasureString(W, Font1, 3000, mojiretu)
                dx = X2 + 92
                dy = InjiTop - (Xb.Height / 2)
                g.DrawString(W, Font1, Brushes.Black, dx, dy)
                W = Format(TyokaHasiraRitu(MMkai - 1), "0.00")
                W = Space(10 - Len(W)) + W
                Xb = g.MeasureString(W, Font1, 3000, mojiretu)
                dx = X2 + 135 - Xb.Width
                dy = InjiTop - (Xb.Height / 2)
                g.DrawString(W, Font1, Brushes.Black, dx, dy)
            End If
        End If

        'かい表示
        If maincad.Check枠組壁工法.Checked = False And Sujikai3kaku = 1 Then
            ' Brace symbols occupy the fourth and fifth rows of the left grid, centred at Y2 + 21
            ' and Y2 + 27, with text from X2 + 33. The pen is disposed and recreated, red for
            ' colour printing and black otherwise.
            InjiTop = Y2 + 21
            j.Dispose()
            If Checkカラー印刷.Checked = True Then
                j = New Pen(Brushes.Red)
            Else
                j = New Pen(Brushes.Black)
            End If
            j.Width = 0.2F
            ' Two slanted strokes meeting at X2 + 15, closed by a 2-unit vertical at X2 + 13, form
            ' the small triangle for the single brace.
            g.DrawLine(j, X2 + 13, InjiTop - 1, X2 + 15, InjiTop)
            g.DrawLine(j, X2 + 13, InjiTop + 1, X2 + 15, InjiTop)
            g.DrawLine(j, X2 + 13, InjiTop - 1, X2 + 13, InjiTop + 1)

            W = "片筋かい (例　左：柱脚 右：柱頭)"
            Xb = g.MeasureString(W, Font1, 4000, mojiretu)
            dx = X2 + 33
            dy = InjiTop - (Xb.Height / 2)
            g.DrawString(W, Font1, Brushes.Black, dx, dy)

            InjiTop = InjiTop + 6
            j.Dispose()
            If Checkカラー印刷.Checked = True Then
                j = New Pen(Brushes.Red)
            Else
                j = New Pen(Brushes.Black)
            End If
            j.Width = 0.2F
            ' Crossed diagonals 4 wide, closed by verticals at both ends, mark the cross brace.
            g.DrawLine(j, X2 + 13, InjiTop - 1, X2 + 17, InjiTop + 1)
            g.DrawLine(j, X2 + 13, InjiTop + 1, X2 + 17, InjiTop - 1)
            g.DrawLine(j, X2 + 13, InjiTop - 1, X2 + 13, InjiTop + 1)
            g.DrawLine(j, X2 + 17, InjiTop - 1, X2 + 17, InjiTop + 1)

            W = "たすき掛筋かい"
            Xb = g.MeasureString(W, Font1, 4000, mojiretu)
            dx = X2 + 33
            dy = InjiTop - (Xb.Height / 2)
            g.DrawString(W, Font1, Brushes.Black, dx, dy)
        End If

        '耐力壁設置箇所数表示

        '個数表示

        If DanperUMUchk = 0 Then
            ' With no dampers the legend ends here, so the pen, font and brush are disposed before
            ' leaving and the second grid is not drawn.
            j.Dispose()
            Font1.Dispose()
            brsh.Dispose()
            Exit Sub
        End If

        For i = 0 To 1
            KasyoX(i) = 0
            KasyoY(i) = 0
        Next

        ' Counts damper lines on this storey: CadData rows whose column 8 equals MMkai and column
        ' 0 equals 200, read from 1 to LineCount. In column 10, codes 0 and 2 count as single Y, 1
        ' and 3 as single X, 4 and 6 as paired Y, and 5 and 7 as paired X; other codes are not
        ' counted.
        For ii = 1 To LineCount
            If CadData(ii, 8) = MMkai And CadData(ii, 0) = 200 Then
                If CadData(ii, 10) = 0 Or CadData(ii, 10) = 2 Then
                    KasyoY(0) = KasyoY(0) + 1
                ElseIf CadData(ii, 10) = 1 Or CadData(ii, 10) = 3 Then
                    KasyoX(0) = KasyoX(0) + 1
                ElseIf CadData(ii, 10) = 4 Or CadData(ii, 10) = 6 Then
                    KasyoY(1) = KasyoY(1) + 1
                ElseIf CadData(ii, 10) = 5 Or CadData(ii, 10) = 7 Then
                    KasyoX(1) = KasyoX(1) + 1
                End If
            End If
        Next

        ' The damper grid sits 2 lower than the first grid and 160 to the right, with dividers at
        ' 160, 190, 210 and 230. Labels start at X2 + 165, and values centre at X2 + 200 and X2 +
        ' 220.
        Y2 = PTop - 2

        j.Width = 0.1F

        g.DrawLine(j, X2 + 160, Y2, X2 + 230, Y2)

        g.DrawLine(j, X2 + 160, Y2 + 6, X2 + 230, Y2 + 6)
        g.DrawLine(j, X2 + 160, Y2 + 12, X2 + 230, Y2 + 12)
        g.DrawLine(j, X2 + 160, Y2 + 18, X2 + 230, Y2 + 18)
        g.DrawLine(j, X2 + 160, Y2 + 24, X2 + 230, Y2 + 24)
        g.DrawLine(j, X2 + 160, Y2 + 30, X2 + 230, Y2 + 30)

        g.DrawLine(j, X2 + 160, Y2, X2 + 160, Y2 + 30)

        g.DrawLine(j, X2 + 190, Y2, X2 + 190, Y2 + 30)
        g.DrawLine(j, X2 + 210, Y2, X2 + 210, Y2 + 30)
        g.DrawLine(j, X2 + 230, Y2, X2 + 230, Y2 + 30)

        '記号表示
        InjiTop = Y2 - 3
        ' DanperName is drawn above the grid, its centre half a row over the top edge.
        W = DanperName
        Xb = g.MeasureString(W, Font1, 4000, mojiretu)
        dx = X2 + 165
        dy = InjiTop - (Xb.Height / 2)
        g.DrawString(W, Font1, Brushes.Black, dx, dy)

        InjiTop = Y2 + 3
        W = "凡　例"
        Xb = g.MeasureString(W, Font1, 4000, mojiretu)
        dx = X2 + 165
        dy = InjiTop - (Xb.Height / 2)
        g.DrawString(W, Font1, Brushes.Black, dx, dy)

        j.Width = 0.2F

        ' Each legend symbol is a left-pointing triangle with its apex 2 left of a 4-high vertical
        ' edge; the one at X2 + 221 is then filled in.
        g.DrawLine(j, X2 + 201, InjiTop - 2, X2 + 201, InjiTop + 2)
        g.DrawLine(j, X2 + 199, InjiTop, X2 + 201, InjiTop - 2)
        g.DrawLine(j, X2 + 199, InjiTop, X2 + 201, InjiTop + 2)

        g.DrawLine(j, X2 + 221, InjiTop - 2, X2 + 221, InjiTop + 2)
        g.DrawLine(j, X2 + 219, InjiTop, X2 + 221, InjiTop - 2)
        g.DrawLine(j, X2 + 219, InjiTop, X2 + 221, InjiTop + 2)

        ' Ten vertical strokes fill the second triangle. Stroke i sits at X2 + 219 + 0.2i and
        ' spans ±0.2i, tracing the slanted edges, so i = 5 gives x = X2 + 220 from InjiTop - 1 to
        ' InjiTop + 1.
        For i = 1 To 10
            LineXY(1) = X2 + 219 + (2 * i) / 10
            LineXY(2) = InjiTop - (2 * i) / 10
            LineXY(3) = X2 + 219 + (2 * i) / 10
            LineXY(4) = InjiTop + (2 * i) / 10
            g.DrawLine(j, LineXY(1), LineXY(2), LineXY(3), LineXY(4))

        Next

        InjiTop = InjiTop + 6

        W = "個　数"
        Xb = g.MeasureString(W, Font1, 4000, mojiretu)
        dx = X2 + 165
        dy = InjiTop - (Xb.Height / 2)
        g.DrawString(W, Font1, Brushes.Black, dx, dy)

        W = "１"
        Xb = g.MeasureString(W, Font1, 4000, mojiretu)
        dx = X2 + 200 - Xb.Width / 2
        dy = InjiTop - (Xb.Height / 2)
        g.DrawString(W, Font1, Brushes.Black, dx, dy)

        W = "上下２"
        Xb = g.MeasureString(W, Font1, 4000, mojiretu)
        dx = X2 + 220 - Xb.Width / 2
        dy = InjiTop - (Xb.Height / 2)
        g.DrawString(W, Font1, Brushes.Black, dx, dy)

        InjiTop = InjiTop + 6

        W = "壁倍率"
        Xb = g.MeasureString(W, Font1, 4000, mojiretu)
        dx = X2 + 165
        dy = InjiTop - (Xb.Height / 2)
        g.DrawString(W, Font1, Brushes.Black, dx, dy)

        If DanperBairitu1 - DanperBairitu > 0 Then

            W = Format(DanperBairitu / 100, "0.00")
            Xb = g.MeasureString(W, Font1, 2000, mojiretu)
            dx = X2 + 200 - Xb.Width / 2
            dy = InjiTop - 1.5 - (Xb.Height / 2)
            g.DrawString(W, Font1, Brushes.Black, dx, dy)

            W = "(" + Format(DanperBairitu1 / 100, "0.00") + ")"
            Xb = g.MeasureString(W, Font1, 2000, mojiretu)
            dx = X2 + 200 - Xb.Width / 2
            dy = InjiTop + 1.5 - (Xb.Height / 2)
            g.DrawString(W, Font1, Brushes.Black, dx, dy)

        Else

            W = Format(DanperBairitu / 100, "0.00")

            Xb = g.MeasureString(W, Font1, 2000, mojiretu)
            dx = X2 + 200 - Xb.Width / 2
            dy = InjiTop - (Xb.Height / 2)
            g.DrawString(W, Font1, Brushes.Black, dx, dy)

        End If

        If DanperBairitu1 - DanperBairitu > 0 Then

            ' The paired column doubles the single value, so DanperBairitu = 150 prints as 3.00.
            W = Format(DanperBairitu * 2 / 100, "0.00")
            Xb = g.MeasureString(W, Font1, 2000, mojiretu)
            dx = X2 + 220 - Xb.Width / 2
            dy = InjiTop - 1.5 - (Xb.Height / 2)
            g.DrawString(W, Font1, Brushes.Black, dx, dy)

            W = "(" + Format(DanperBairitu1 * 2 / 100, "0.00") + ")"
            Xb = g.MeasureString(W, Font1, 2000, mojiretu)
            dx = X2 + 220 - Xb.Width / 2
            dy = InjiTop + 1.5 - (Xb.Height / 2)
            g.DrawString(W, Font1, Brushes.Black, dx, dy)

        Else

            W = Format(DanperBairitu * 2 / 100, "0.00")
            Xb = g.MeasureString(W, Font1, 2000, mojiretu)
            dx = X2 + 220 - Xb.Width / 2
            dy = InjiTop - (Xb.Height / 2)
            g.DrawString(W, Font1, Brushes.Black, dx, dy)

        End If

        InjiTop = InjiTop + 6

        W = "Ｘ方向設置箇所"
        Xb = g.MeasureString(W, Font1, 2000, mojiretu)
        dx = X2 + 165
        dy = InjiTop - (Xb.Height / 2)
        g.DrawString(W, Font1, Brushes.Black, dx, dy)

        ' The Object counters become strings when assigned to W, which Option Strict Off allows.
        W = KasyoX(0)
        Xb = g.MeasureString(W, Font1, 2000, mojiretu)
        dx = X2 + 200 - Xb.Width / 2
        dy = InjiTop - (Xb.Height / 2)
        g.DrawString(W, Font1, Brushes.Black, dx, dy)

        W = KasyoX(1)
        Xb = g.MeasureString(W, Font1, 2000, mojiretu)
        dx = X2 + 220 - Xb.Width / 2
        dy = InjiTop - (Xb.Height / 2)
        g.DrawString(W, Font1, Brushes.Black, dx, dy)

        InjiTop = InjiTop + 6

        W = "Ｙ方向設置箇所"
        Xb = g.MeasureString(W, Font1, 2000, mojiretu)
        dx = X2 + 165
        dy = InjiTop - (Xb.Height / 2)
        g.DrawString(W, Font1, Brushes.Black, dx, dy)

        W = KasyoY(0)
        Xb = g.MeasureString(W, Font1, 2000, mojiretu)
        dx = X2 + 200 - Xb.Width / 2
        dy = InjiTop - (Xb.Height / 2)
        g.DrawString(W, Font1, Brushes.Black, dx, dy)

        W = KasyoY(1)
        Xb = g.MeasureString(W, Font1, 2000, mojiretu)
        dx = X2 + 220 - Xb.Width / 2
        dy = InjiTop - (Xb.Height / 2)
        g.DrawString(W, Font1, Brushes.Black, dx, dy)

        ' The footnote explaining the parenthesised values appears only in the two-value case,
        ' just below the last row, right-aligned at X2 + 70 and left of the damper grid.
        If DanperBairitu1 - DanperBairitu > 0 Then

            InjiTop = InjiTop + 5.5
            W = "( )内壁倍率は、水平抵抗力用を示す"
            Xb = g.MeasureString(W, Font1, 4000, mojiretu)
            dx = X2 + 70 - Xb.Width
            dy = InjiTop - (Xb.Height / 2)
            g.DrawString(W, Font1, Brushes.Black, dx, dy)

        End If

        ' Disposal on the normal path, matching the early exit above.
        j.Dispose()
        Font1.Dispose()
        brsh.Dispose()

    End Sub

End Class
