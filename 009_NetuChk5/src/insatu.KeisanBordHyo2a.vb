' Prints one page of insulation standards onto the Graphics it is given. The page has a header
' with the print date, Komoku(0) and a running page number, an optional repeated trial-version
' watermark, and a thickness table filled from the DannetuT string table. Below that come a boxed
' block of installation rules and an openings table whose rows depend on Chiiki. Layout is driven
' by the class field InjiTop, a vertical cursor in millimetres that rows advance in 3.5 mm steps,
' while InjiWW1 and InjiWW2 record where a table's border and inner column lines start so the
' verticals can be drawn after the rows. PLeft, PTop, Chiiki, KabeSyurui, Yane, Kabe, YukaGaiki,
' YukaSonota and DannetuT are read from class state and must be set before the call, and
' PrintMaisu is advanced by one on every call.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the whole page top to bottom in one pass. The pen, fonts and StringFormat created here
    ''' are disposed before returning, but g itself is left to the caller.
    ''' </summary>
    Private Sub KeisanBordHyo2a(ByVal g As Graphics)


        Dim PenK As Pen '罫線ペン定義
        Dim Font As Font
        ' Font sizes stay in points, because the Font constructor used here defaults to points
        ' even after the page unit is switched to millimetres.
        Dim S5 As Single '文字高さ変数
        Dim jl, jt As Single
        Dim sizef As SizeF
        ' One default StringFormat is passed to every MeasureString call, so each measured width
        ' and height is the basis for the centring and right-alignment arithmetic that follows.
        Dim sf As New StringFormat '文字配置フォーマット定義



        PenK = New System.Drawing.Pen( _
          System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))

        S5 = 20
        Font = New Drawing.Font(InsatuFont, S5, FontStyle.Regular)

        ' From here on every coordinate, pen width and MeasureString result is in millimetres, so
        ' PLeft, PTop and the offsets added to them are all millimetre values.
        g.PageUnit = GraphicsUnit.Millimeter

        PenK.Width = 0.1 '罫線幅 0.1mm

        '印刷した日付と枚数
        W = DATEprint
        S5 = 8
        Font.Dispose()
        Font = New Drawing.Font(InsatuFont, S5, FontStyle.Regular)
        jl = PLeft
        ' The date sits 10 mm above the top margin and Komoku(0) 3 mm below it at PTop - 7, both
        ' outside the tables.
        jt = PTop - 10
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        W = Komoku(0)

        jl = PLeft
        jt = PTop - 7
        g.DrawString(W, Font, Brushes.Black, jl, jt)

        S5 = 10.5
        Font.Dispose()
        Font = New Drawing.Font(InsatuFont, S5, FontStyle.Regular)
        ' The page number is printed as "- n" and the counter is then advanced, so the next call
        ' prints n + 1.
        W = "- " & PrintMaisu
        PrintMaisu = PrintMaisu + 1
        ' The layout width of 1000 mm is far wider than the text, so the string is measured on one
        ' line without wrapping.
        sizef = g.MeasureString(W, Font, 1000, sf)
        ' Subtracting the measured width right-aligns the number so it ends at PLeft + 175
        ' whatever its digit count; for example, a 6 mm wide string starts at PLeft + 169.
        jl = PLeft + 175 - sizef.Width
        jt = PTop - 10
        g.DrawString(W, Font, Brushes.Black, jl, jt)


        ' The watermark is drawn before any table content, so the black text and rules painted
        ' afterwards lie on top of the silver letters.
        If YukoKigenChk2 = False Then
            S5 = 72
            Font.Dispose()
            Font = New Drawing.Font("ＭＳ ゴシック", S5, FontStyle.Bold)
            W = "体験版"
            ' The text and font are the same for all five copies, so one measurement serves every
            ' copy.
            sizef = g.MeasureString(W, Font, 5000, sf)
            ' Each copy is centred horizontally on x = 105 mm and vertically on PTop + 40, 90,
            ' 140, 190 and 240, which spaces the five copies 50 mm apart.
            jl = 105 - sizef.Width / 2
            jt = PTop + 40 - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Silver, jl, jt)
            jl = 105 - sizef.Width / 2
            jt = PTop + 90 - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Silver, jl, jt)
            jl = 105 - sizef.Width / 2
            jt = PTop + 140 - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Silver, jl, jt)
            jl = 105 - sizef.Width / 2
            jt = PTop + 190 - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Silver, jl, jt)
            jl = 105 - sizef.Width / 2
            jt = PTop + 240 - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Silver, jl, jt)
        End If


        S5 = 9
        Font.Dispose()
        Font = New Drawing.Font(InsatuFont, S5, FontStyle.Regular)
        W = "*"
        ' Measuring "*" only provides the line height of the 9 pt font. Every later jt = InjiTop -
        ' Height / 2 uses it to centre a string vertically on InjiTop, which marks the middle of
        ' the current row.
        sizef = g.MeasureString(W, Font, 5000, sf)
        InjiTop = PTop + 15
        W = "ロ－２．断熱材の厚さの基準"
        jl = PLeft + 10
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        ' Rows are 7 mm tall: the cursor moves 3.5 mm down to a row's rule, then another 3.5 mm to
        ' the centre of the next row. InjiWW1 keeps this top rule so the table's verticals can
        ' start there later.
        InjiTop = InjiTop + 3.5
        InjiWW1 = InjiTop
        g.DrawLine(PenK, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "部　　位"
        sizef = g.MeasureString(W, Font, 5000, sf)
        ' Header labels are centred on column midpoints. Parts is centred at 30 (spanning 0 to
        ' 60), resistance at 80 (60 to 100), category at 120 (100 to 140) and thickness at 160
        ' (140 to 180), matching the vertical rules drawn later at 20, 60, 100 and 140.
        jl = PLeft + 30 - sizef.Width / 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)

        W = "断熱材の熱抵抗値"
        sizef = g.MeasureString(W, Font, 5000, sf)
        jl = PLeft + 80 - sizef.Width / 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)

        W = "断熱材区分"
        sizef = g.MeasureString(W, Font, 5000, sf)
        jl = PLeft + 120 - sizef.Width / 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        W = "断熱材厚さ"
        sizef = g.MeasureString(W, Font, 5000, sf)
        jl = PLeft + 160 - sizef.Width / 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)

        ' The unit captions form a second header row 7 mm below the first, under the resistance
        ' and thickness headings only.
        InjiTop = InjiTop + 7
        W = "(m2･K/W)"
        sizef = g.MeasureString(W, Font, 5000, sf)
        jl = PLeft + 80 - sizef.Width / 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        W = "(mm)"
        sizef = g.MeasureString(W, Font, 5000, sf)
        jl = PLeft + 160 - sizef.Width / 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        InjiTop = InjiTop + 3.5
        g.DrawLine(PenK, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "屋根又は天井"
        jl = PLeft + 5
        ' This label uses the height from the last measurement; that string was drawn in the same
        ' 9 pt font, so the centring offset is unchanged.
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        ' Row 0 of DannetuT supplies the resistance-column text, and the column index selects the
        ' building part. Here column 0 is used for the roof or ceiling row.
        W = DannetuT(0, 0)
        sizef = g.MeasureString(W, Font, 5000, sf)
        jl = PLeft + 80 - sizef.Width / 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        ' Category codes 1 to 6 are mapped to the labels A-1, A-2, B, C, D and E; the same mapping
        ' is repeated below for Kabe, YukaGaiki and YukaSonota.
        If Yane = 1 Then W = "Ａ－１"
        If Yane = 2 Then W = "Ａ－２"
        If Yane = 3 Then W = "Ｂ"
        If Yane = 4 Then W = "Ｃ"
        If Yane = 5 Then W = "Ｄ"
        If Yane = 6 Then W = "Ｅ"
        sizef = g.MeasureString(W, Font, 5000, sf)
        jl = PLeft + 120 - sizef.Width / 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        ' The thickness comes from the same column, but from the row whose number equals the
        ' category code; for example, Yane = 3 prints label Ｂ and DannetuT(3, 0).
        W = DannetuT(Yane, 0)
        sizef = g.MeasureString(W, Font, 5000, sf)
        ' Thickness values are right-aligned to PLeft + 163 so their digits line up inside the 140
        ' to 180 column.
        jl = PLeft + 163 - sizef.Width
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)

        InjiTop = InjiTop + 3.5
        ' InjiWW2 keeps the rule under the roof row. The divider at PLeft + 20 starts here, and
        ' the gaps in the Chiiki = 1 column rules are measured from this point.
        InjiWW2 = InjiTop
        g.DrawLine(PenK, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' The extra ceiling row appears only when Chiiki = 1 and KabeSyurui = 1, and it reads
        ' column 1. When Chiiki = 1 the wall and floor columns are therefore numbered 2 to 5
        ' regardless of KabeSyurui, and 1 to 4 otherwise.
        If Chiiki = 1 And KabeSyurui = 1 Then
            InjiTop = InjiTop + 3.5
            ' The subheading is set in 7 pt, and "*" is measured again so the centring uses the 7
            ' pt line height.
            S5 = 7
            Font.Dispose()
            Font = New Drawing.Font(InsatuFont, S5, FontStyle.Regular)
            W = "*"
            sizef = g.MeasureString(W, Font, 5000, sf)
            W = "屋根又は天井"
            jl = PLeft + 2
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            W = "天井に断熱材を施工するもの"
            jl = PLeft + 23
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)

            ' The font goes back to 9 pt before the values so the numbers match the other rows.
            S5 = 9
            Font.Dispose()
            Font = New Drawing.Font(InsatuFont, S5, FontStyle.Regular)
            W = DannetuT(0, 1)
            sizef = g.MeasureString(W, Font, 5000, sf)
            jl = PLeft + 80 - sizef.Width / 2
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            If Yane = 1 Then W = "Ａ－１"
            If Yane = 2 Then W = "Ａ－２"
            If Yane = 3 Then W = "Ｂ"
            If Yane = 4 Then W = "Ｃ"
            If Yane = 5 Then W = "Ｄ"
            If Yane = 6 Then W = "Ｅ"
            sizef = g.MeasureString(W, Font, 5000, sf)
            jl = PLeft + 120 - sizef.Width / 2
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            W = DannetuT(Yane, 1)
            sizef = g.MeasureString(W, Font, 5000, sf)
            jl = PLeft + 163 - sizef.Width
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            InjiTop = InjiTop + 3.5
            g.DrawLine(PenK, PLeft, InjiTop, PLeft + 180, InjiTop)
        End If
        InjiTop = InjiTop + 3.5
        W = "壁"
        jl = PLeft + 5
        ' The vertical offset comes from the last measured 9 pt value, so the wall label centres
        ' like the other rows.
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        ' When Chiiki = 1 and KabeSyurui = 1, the wall occupies two sub-rows. The first prints the
        ' 真壁 text across the columns with a rule from PLeft + 20. The second switches to 7 pt and
        ' leaves the 大壁 text in W for the shared DrawString below. Every other combination only
        ' sets W for a single row.
        If Chiiki = 1 Then
            If KabeSyurui = 1 Then
                W = "真壁造の壁体内に断熱材を充填する"
                jl = PLeft + 23
                jt = InjiTop - sizef.Height / 2
                g.DrawString(W, Font, Brushes.Black, jl, jt)
                InjiTop = InjiTop + 3.5
                g.DrawLine(PenK, PLeft + 20, InjiTop, PLeft + 180, InjiTop)
                InjiTop = InjiTop + 3.5
                S5 = 7
                Font.Dispose()
                Font = New Drawing.Font(InsatuFont, S5, FontStyle.Regular)
                W = "*"
                sizef = g.MeasureString(W, Font, 5000, sf)
                W = "大壁造で断熱材を施工するもの"
            End If
            If KabeSyurui = 2 Then
                W = "大壁造で断熱施工"
            End If
        Else
            If KabeSyurui = 1 Then
                W = "真壁造で断熱施工"
            End If
            If KabeSyurui = 2 Then
                W = "大壁造で断熱施工"
            End If
        End If
        ' This draws whichever subtitle the branch above left in W, in 7 pt or 9 pt depending on
        ' that branch.
        jl = PLeft + 23
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        ' The font returns to 9 pt so the resistance, category and thickness values are drawn at
        ' the table's normal size.
        S5 = 9
        Font.Dispose()
        Font = New Drawing.Font(InsatuFont, S5, FontStyle.Regular)
        ' The wall column depends on both Chiiki and KabeSyurui. For example, Chiiki = 2 with
        ' KabeSyurui = 2 reads DannetuT(0, 2), while Chiiki = 1 with KabeSyurui = 2 reads
        ' DannetuT(0, 3).
        If Chiiki = 1 Then
            If KabeSyurui = 1 Then
                W = DannetuT(0, 2)
            End If
            If KabeSyurui = 2 Then
                W = DannetuT(0, 3)
            End If
        Else
            If KabeSyurui = 1 Then
                W = DannetuT(0, 1)
            End If
            If KabeSyurui = 2 Then
                W = DannetuT(0, 2)
            End If
        End If
        sizef = g.MeasureString(W, Font, 5000, sf)
        jl = PLeft + 80 - sizef.Width / 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        If Kabe = 1 Then W = "Ａ－１"
        If Kabe = 2 Then W = "Ａ－２"
        If Kabe = 3 Then W = "Ｂ"
        If Kabe = 4 Then W = "Ｃ"
        If Kabe = 5 Then W = "Ｄ"
        If Kabe = 6 Then W = "Ｅ"
        ' When the resistance cell for the chosen column is "-", the category label is replaced by
        ' "-" so the row shows dashes in place of a category.
        If Chiiki = 1 Then
            If KabeSyurui = 1 And DannetuT(0, 2) = "-" Then W = "-"
            If KabeSyurui = 2 And DannetuT(0, 3) = "-" Then W = "-"
        Else
            If KabeSyurui = 1 And DannetuT(0, 1) = "-" Then W = "-"
            If KabeSyurui = 2 And DannetuT(0, 2) = "-" Then W = "-"
        End If
        sizef = g.MeasureString(W, Font, 5000, sf)
        jl = PLeft + 120 - sizef.Width / 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)

        ' The thickness uses the same column with row Kabe. For example, Chiiki = 2, KabeSyurui =
        ' 2 and Kabe = 3 prints Ｂ and DannetuT(3, 2).
        If Chiiki = 1 Then
            If KabeSyurui = 1 Then
                W = DannetuT(Kabe, 2)
            End If
            If KabeSyurui = 2 Then
                W = DannetuT(Kabe, 3)
            End If
        Else
            If KabeSyurui = 1 Then
                W = DannetuT(Kabe, 1)
            End If
            If KabeSyurui = 2 Then
                W = DannetuT(Kabe, 2)
            End If
        End If
        sizef = g.MeasureString(W, Font, 5000, sf)
        jl = PLeft + 163 - sizef.Width
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        InjiTop = InjiTop + 3.5
        g.DrawLine(PenK, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' The floor spans two sub-rows, the part exposed to outside air and the other part. The
        ' rule between them starts at PLeft + 20, so the floor label cell is not split.
        InjiTop = InjiTop + 3.5
        W = "床"
        jl = PLeft + 5
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        W = "外気に接する部分"
        jl = PLeft + 23
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        ' The outside-air floor is column 4 when Chiiki = 1 and column 3 otherwise, following the
        ' column shift created by the ceiling column.
        If Chiiki = 1 Then
            W = DannetuT(0, 4)
        Else
            W = DannetuT(0, 3)
        End If
        sizef = g.MeasureString(W, Font, 5000, sf)
        jl = PLeft + 80 - sizef.Width / 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        If YukaGaiki = 1 Then W = "Ａ－１"
        If YukaGaiki = 2 Then W = "Ａ－２"
        If YukaGaiki = 3 Then W = "Ｂ"
        If YukaGaiki = 4 Then W = "Ｃ"
        If YukaGaiki = 5 Then W = "Ｄ"
        If YukaGaiki = 6 Then W = "Ｅ"
        If Chiiki = 1 Then
            If DannetuT(0, 4) = "-" Then
                W = "-"
            End If
        Else
            If DannetuT(0, 3) = "-" Then
                W = "-"
            End If
        End If
        sizef = g.MeasureString(W, Font, 5000, sf)
        jl = PLeft + 120 - sizef.Width / 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        If Chiiki = 1 Then
            W = DannetuT(YukaGaiki, 4)
        Else
            W = DannetuT(YukaGaiki, 3)
        End If
        sizef = g.MeasureString(W, Font, 5000, sf)
        jl = PLeft + 163 - sizef.Width
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        InjiTop = InjiTop + 3.5
        g.DrawLine(PenK, PLeft + 20, InjiTop, PLeft + 180, InjiTop)


        InjiTop = InjiTop + 3.5
        W = "その他の部分"
        jl = PLeft + 23
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        ' The other floor part is column 5 when Chiiki = 1 and column 4 otherwise.
        If Chiiki = 1 Then
            W = DannetuT(0, 5)
        Else
            W = DannetuT(0, 4)
        End If
        sizef = g.MeasureString(W, Font, 5000, sf)
        jl = PLeft + 80 - sizef.Width / 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        If YukaSonota = 1 Then W = "Ａ－１"
        If YukaSonota = 2 Then W = "Ａ－２"
        If YukaSonota = 3 Then W = "Ｂ"
        If YukaSonota = 4 Then W = "Ｃ"
        If YukaSonota = 5 Then W = "Ｄ"
        If YukaSonota = 6 Then W = "Ｅ"
        If Chiiki = 1 Then
            If DannetuT(0, 5) = "-" Then
                W = "-"
            End If
        Else
            If DannetuT(0, 4) = "-" Then
                W = "-"
            End If
        End If
        sizef = g.MeasureString(W, Font, 5000, sf)
        jl = PLeft + 120 - sizef.Width / 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        If Chiiki = 1 Then
            W = DannetuT(YukaSonota, 5)
        Else
            W = DannetuT(YukaSonota, 4)
        End If
        sizef = g.MeasureString(W, Font, 5000, sf)
        jl = PLeft + 163 - sizef.Width
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        InjiTop = InjiTop + 3.5
        ' The table's bottom is known only now, so the verticals are drawn last. The outer borders
        ' start at InjiWW1, and the parts divider at PLeft + 20 starts at InjiWW2, leaving the
        ' roof row label uncut.
        g.DrawLine(PenK, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(PenK, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(PenK, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        g.DrawLine(PenK, PLeft + 20, InjiWW2, PLeft + 20, InjiTop)
        ' In the two-sub-row wall layout, the column rules stop at InjiWW2 + 7 and resume at
        ' InjiWW2 + 14. The ceiling row ends 7 mm below InjiWW2 and the first wall sub-row 7 mm
        ' after that, so the long 真壁 text runs across the columns uncut.
        If Chiiki = 1 And KabeSyurui = 1 Then
            g.DrawLine(PenK, PLeft + 60, InjiWW1, PLeft + 60, InjiWW2 + 7)
            g.DrawLine(PenK, PLeft + 60, InjiWW2 + 14, PLeft + 60, InjiTop)
            g.DrawLine(PenK, PLeft + 100, InjiWW1, PLeft + 100, InjiWW2 + 7)
            g.DrawLine(PenK, PLeft + 100, InjiWW2 + 14, PLeft + 100, InjiTop)
            g.DrawLine(PenK, PLeft + 140, InjiWW1, PLeft + 140, InjiWW2 + 7)
            g.DrawLine(PenK, PLeft + 140, InjiWW2 + 14, PLeft + 140, InjiTop)
        Else
            g.DrawLine(PenK, PLeft + 60, InjiWW1, PLeft + 60, InjiTop)
            g.DrawLine(PenK, PLeft + 100, InjiWW1, PLeft + 100, InjiTop)
            g.DrawLine(PenK, PLeft + 140, InjiWW1, PLeft + 140, InjiTop)
        End If
        ' A 5 mm gap separates the tables, and the section heading reuses the last measured height
        ' for centring.
        InjiTop = InjiTop + 5
        W = "ロ－３．断熱材の施工の基準"
        jl = PLeft + 10
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        InjiTop = InjiTop + 3.5
        InjiWW1 = InjiTop
        g.DrawLine(PenK, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        ' This paragraph is drawn at a point with no layout box, so nothing wraps. Each line break
        ' is fixed in the strings, and the lines are spaced 4 mm apart.
        W = "断熱材の施工に当たっては、次の基準に従い、又はこれらの基準によるものと同等以上の性能を確保すること。"
        jl = PLeft + 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        InjiTop = InjiTop + 4
        W = "　①躯体の断熱性能の確保"
        jl = PLeft + 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        InjiTop = InjiTop + 4
        W = "　　躯体の断熱性能を確保するため、次の事項に従って下さい。"
        jl = PLeft + 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        InjiTop = InjiTop + 4
        W = "　　　ａ．断熱材は、必要な部位に隙間なく施工すること。"
        jl = PLeft + 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        InjiTop = InjiTop + 4
        W = "　　　ｂ．屋根又は天井と壁及び壁と床との取合部においては、外気が室内に流入しないよう有効な措置を講じること。"
        jl = PLeft + 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)

        InjiTop = InjiTop + 4
        W = "　②躯体の断熱性能及び耐久性能を損なうおそれのある結露の防止"
        jl = PLeft + 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        InjiTop = InjiTop + 4
        W = "　　躯体の断熱性能及び耐久性能を損なうおそれのある結露の発生を防止するため、次の事項に従って下さい。"
        jl = PLeft + 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        InjiTop = InjiTop + 4
        W = "　　　ａ．グラスウール、ロックウール、セルローズファイバー等の繊維系断熱材その他これらに類する透湿抵抗の小さ"
        jl = PLeft + 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        InjiTop = InjiTop + 4
        W = "　　　　　い断熱材（以下「繊維系断熱材等」という。）を使用する場合にあっては、防湿層（断熱層の室内側に設けら"
        jl = PLeft + 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        InjiTop = InjiTop + 4
        W = "　　　　　れ、防湿性が高い材料で構成される層であって、断熱層への漏気や水蒸気の侵入を防止するものをいう。）を"
        jl = PLeft + 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        InjiTop = InjiTop + 4
        W = "　　　　　設けること。"
        jl = PLeft + 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)

        ' Once the last text line is placed, the block is closed with a bottom rule and side
        ' borders from InjiWW1.
        InjiTop = InjiTop + 3.5
        g.DrawLine(PenK, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(PenK, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(PenK, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 5
        W = "ハ．開口部の断熱性能等の基準"
        jl = PLeft + 10
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)

        InjiTop = InjiTop + 3.5
        ' InjiWW2 lies 10.5 mm below the top rule, under the two-line glass heading. The rule from
        ' 112 to 180 and the vertical at 136 both start there, splitting the glass column into a
        ' centre-value part centred at 124 and an example-spec part centred at 158.
        InjiWW1 = InjiTop
        InjiWW2 = InjiTop + 10.5
        g.DrawLine(PenK, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(PenK, PLeft + 112, InjiWW2, PLeft + 180, InjiWW2)

        InjiTop = InjiTop + 3.5
        ' The form and fitting labels are placed 7 mm lower, nearer the middle of the header rows
        ' rather than on its first line.
        W = "形態区分"
        jl = PLeft + 2
        jt = InjiTop + 7 - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        W = "建具の仕様"
        sizef = g.MeasureString(W, Font, 5000, sf)
        jl = PLeft + 68 - sizef.Width / 2
        jt = InjiTop + 7 - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        W = "併用することができる"
        sizef = g.MeasureString(W, Font, 5000, sf)
        jl = PLeft + 146 - sizef.Width / 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        InjiTop = InjiTop + 3.5
        W = "ガラスの熱貫流率又は仕様"
        sizef = g.MeasureString(W, Font, 5000, sf)
        jl = PLeft + 146 - sizef.Width / 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        InjiTop = InjiTop + 7
        W = "ガラス中央部"
        sizef = g.MeasureString(W, Font, 5000, sf)
        jl = PLeft + 124 - sizef.Width / 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        W = "代表的な仕様例"
        sizef = g.MeasureString(W, Font, 5000, sf)
        jl = PLeft + 158 - sizef.Width / 2
        ' The example-spec heading is lowered 3.5 mm so it sits between the two lines of the
        ' centre-value heading.
        jt = InjiTop + 3.5 - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        InjiTop = InjiTop + 3.5
        W = "の熱貫流率"
        sizef = g.MeasureString(W, Font, 5000, sf)
        jl = PLeft + 124 - sizef.Width / 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        InjiTop = InjiTop + 3.5
        W = "(W/m2K)"
        sizef = g.MeasureString(W, Font, 5000, sf)
        jl = PLeft + 124 - sizef.Width / 2
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)

        InjiTop = InjiTop + 3.5
        g.DrawLine(PenK, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' The body rows depend on Chiiki: 1 prints double and single windows plus doors, 2 prints
        ' a shorter set, and any other value prints one row. Partial rules from PLeft + 24 group
        ' several spec rows under one form cell, and rules ending at 112 let one glass cell cover
        ' several spec rows.
        If Chiiki = 1 Then
            InjiTop = InjiTop + 3.5
            W = "窓又は引戸"
            jl = PLeft + 2
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            W = "イ　二重(一方の建具が木製又はプラスチック製)"
            jl = PLeft + 26
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            W = "2.91以下"
            sizef = g.MeasureString(W, Font, 5000, sf)
            jl = PLeft + 124 - sizef.Width / 2
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            W = "・単板＋単板"
            jl = PLeft + 137
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            InjiTop = InjiTop + 3.5
            g.DrawLine(PenK, PLeft + 24, InjiTop, PLeft + 112, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "ロ　二重(枠が金属製熱遮断構造)"
            jl = PLeft + 26
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            InjiTop = InjiTop + 3.5
            g.DrawLine(PenK, PLeft + 24, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "ハ　二重(材質は問わない)"
            jl = PLeft + 26
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            W = "2.30以下"
            sizef = g.MeasureString(W, Font, 5000, sf)
            jl = PLeft + 124 - sizef.Width / 2
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            W = "・単板＋複層(空気層6mm)"
            jl = PLeft + 137
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)

            InjiTop = InjiTop + 3.5
            g.DrawLine(PenK, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5
            W = "窓、引戸"
            jl = PLeft + 2
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            W = "イ　一重(木製又はプラスチック製)"
            jl = PLeft + 26
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            W = "3.36以下"
            sizef = g.MeasureString(W, Font, 5000, sf)
            jl = PLeft + 124 - sizef.Width / 2
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            W = "・複層(空気層6mm)"
            jl = PLeft + 137
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            InjiTop = InjiTop + 3.5
            g.DrawLine(PenK, PLeft + 24, InjiTop, PLeft + 180, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "又は框ドア"
            jl = PLeft + 2
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            W = "ロ　一重(木又はプラスチックと金属との複合材料製)"
            jl = PLeft + 26
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            W = "3.01以下"
            sizef = g.MeasureString(W, Font, 5000, sf)
            jl = PLeft + 124 - sizef.Width / 2
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            W = "・単板２枚使用"
            jl = PLeft + 137
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            InjiTop = InjiTop + 3.5
            W = "ハ　一重(金属製熱遮断構造)"
            jl = PLeft + 26
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)

            W = "　(中間空気層12mm以上)"
            jl = PLeft + 137
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            InjiTop = InjiTop + 3.5
            g.DrawLine(PenK, PLeft, InjiTop, PLeft + 112, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "ドア"
            jl = PLeft + 2
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            W = "イ　木製(扉が断熱積層構造)※"
            jl = PLeft + 26
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            W = "・複層(空気層12mm)"
            jl = PLeft + 137
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            InjiTop = InjiTop + 3.5
            g.DrawLine(PenK, PLeft + 24, InjiTop, PLeft + 112, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "ロ　金属製熱遮断構造枠と断熱フラッシュ構造扉"
            jl = PLeft + 26
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            W = "・低放射複層(空気層6mm)"
            jl = PLeft + 137
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            InjiTop = InjiTop + 3.5
            W = "　　(断熱材充填フラッシュ構造で辺縁部を熱遮断"
            jl = PLeft + 26
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            InjiTop = InjiTop + 3.5
            W = "　　構造としたもの)で構成されるもの※"
            jl = PLeft + 26
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
        ElseIf Chiiki = 2 Then
            InjiTop = InjiTop + 3.5
            W = "窓又は引戸"
            jl = PLeft + 2
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            W = "イ　二重(材質は問わない)"
            jl = PLeft + 26
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            W = "4.00以下"
            sizef = g.MeasureString(W, Font, 5000, sf)
            jl = PLeft + 124 - sizef.Width / 2
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            W = "・単板＋単板"
            jl = PLeft + 137
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)

            InjiTop = InjiTop + 3.5
            g.DrawLine(PenK, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5
            W = "窓、引戸"
            jl = PLeft + 2
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            W = "イ　一重(材質は問わない)"
            jl = PLeft + 26
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            W = "4.00以下"
            sizef = g.MeasureString(W, Font, 5000, sf)
            jl = PLeft + 124 - sizef.Width / 2
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            W = "・単板２枚使用"
            jl = PLeft + 137
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)

            InjiTop = InjiTop + 3.5
            W = "又は框ドア"
            jl = PLeft + 2
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            W = "　(中間空気層12mm以上)"
            jl = PLeft + 137
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)

            InjiTop = InjiTop + 3.5
            g.DrawLine(PenK, PLeft, InjiTop, PLeft + 112, InjiTop)
            InjiTop = InjiTop + 3.5
            W = "ドア"
            jl = PLeft + 2
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            W = "イ　扉がフラッシュ構造※"
            jl = PLeft + 26
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            W = "・複層(空気層6mm)"
            jl = PLeft + 137
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            InjiTop = InjiTop + 3.5
            W = "ロ　扉が木製※"
            jl = PLeft + 26
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            InjiTop = InjiTop + 3.5
            W = "ハ　扉が金属製熱遮断構造パネル※"
            jl = PLeft + 26
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
        Else
            InjiTop = InjiTop + 3.5
            W = "窓、引戸"
            jl = PLeft + 2
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            W = "イ　一重(材質は問わない)※"
            jl = PLeft + 26
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            W = "問わない"
            sizef = g.MeasureString(W, Font, 5000, sf)
            jl = PLeft + 124 - sizef.Width / 2
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            W = "・単板"
            jl = PLeft + 137
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
            InjiTop = InjiTop + 3.5
            W = "又はドア"
            jl = PLeft + 2
            jt = InjiTop - sizef.Height / 2
            g.DrawString(W, Font, Brushes.Black, jl, jt)
        End If
        ' The verticals are drawn after the rows: 24 divides the form and spec columns, 112
        ' divides spec from glass, and 136 starts at InjiWW2 so it does not cut the glass heading.
        InjiTop = InjiTop + 3.5
        g.DrawLine(PenK, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(PenK, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(PenK, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        g.DrawLine(PenK, PLeft + 24, InjiWW1, PLeft + 24, InjiTop)
        g.DrawLine(PenK, PLeft + 112, InjiWW1, PLeft + 112, InjiTop)
        g.DrawLine(PenK, PLeft + 136, InjiWW2, PLeft + 136, InjiTop)

        InjiTop = InjiTop + 3.5
        ' The footnote is right-aligned to the table edge at PLeft + 180, with its line break
        ' fixed in the two strings.
        W = "※印の建具には、ガラスを併用するものとしないものがある。ガラ"
        sizef = g.MeasureString(W, Font, 5000, sf)
        jl = PLeft + 180 - sizef.Width
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        InjiTop = InjiTop + 3.5
        W = "スの熱貫流率又は仕様欄は、ガラスを併用するものに適用する。"
        sizef = g.MeasureString(W, Font, 5000, sf)
        jl = PLeft + 180 - sizef.Width
        jt = InjiTop - sizef.Height / 2
        g.DrawString(W, Font, Brushes.Black, jl, jt)
        ' The last font in use, the pen and the StringFormat are released here. Every earlier font
        ' was disposed just before it was replaced.
        Font.Dispose()
        PenK.Dispose()
        sf.Dispose()

    End Sub

End Class
