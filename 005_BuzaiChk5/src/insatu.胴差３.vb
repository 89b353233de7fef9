' Draws one printed page of a table of beam cross-sections for the case where floor joists run at
' right angles to the girder. Everything is drawn in millimetres onto the supplied Graphics. The
' table is built from settings in Module1 (region, snow depth, roof finish, base module, grade)
' and from the tables DosasiHyo41 and DosasiHyo42, which are chosen by two checkboxes on
' BuzaiMain. The routine uses the shared members PLeft, PTop, InjiTop, InjiWW1–InjiWW3 and W as a
' moving layout cursor and scratch text. It writes PLeft and PTop itself before it reads them.
Partial Public Class insatu
    Inherits Form

    ''' <summary>
    ''' Draws the page in order: header, optional watermark, title, design conditions, a three-row
    ''' table header, then the data rows, then the grid lines and a footnote. InjiTop only moves
    ''' downward. The vertical grid lines are drawn last, because they need both the header top
    ''' saved in InjiWW1 and the final table bottom.
    ''' </summary>
    Private Sub 胴差３(ByVal g As Drawing.Graphics)
        Dim Hei As New Drawing.Pen( _
            System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)) _
        )
        Dim S As Integer, Z As Integer
        Dim fs As Single
        ' The 20 pt font is never used for drawing. It is disposed and replaced by the 8 pt font
        ' before the first DrawString call.
        fs = 20 : Dim f As Font = New Font(Module1.InsatuFont, fs, FontStyle.Regular)
        Dim x As Single, h As Single
        Dim sf As StringFormat = New StringFormat()
        Dim pos(4) As Single
        '倍率指定
        g.PageUnit = GraphicsUnit.Millimeter
        '余白中央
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
        ' The date and Komoku(0) are drawn at PTop-10 and PTop-7, which places them above the top
        ' margin in the 8 pt font.
        W = DATEprint
        f.Dispose() : fs = 8 : f = New Font(Module1.InsatuFont, fs, FontStyle.Regular)
        x = PLeft : h = PTop - 10 : g.DrawString(W, f, Brushes.Black, x, h)
        W = Komoku(0)
        x = PLeft : h = PTop - 7 : g.DrawString(W, f, Brushes.Black, x, h)
        f.Dispose() : fs = 10.5 : f = New Font(Module1.InsatuFont, fs, FontStyle.Regular)
        ' MeasureString with a 1000-unit layout width gives the text width, so the string can end
        ' exactly at PLeft+175 and be right-aligned.
        W = "- 10" : Dim sz As SizeF = g.MeasureString(W, f, 1000, sf)
        x = PLeft + 175 - sz.Width : h = PTop - 10 : g.DrawString(W, f, Brushes.Black, x, h)
        '体験版
        If YukoKigenChk2 = False Then
            f.Dispose() : fs = 72 : f = New Font("ＭＳ ゴシック", fs, FontStyle.Bold)
            W = "体験版" : sz = g.MeasureString(W, f, 5000, sf)
            x = 105 - sz.Width / 2 : h = PTop + 40 - sz.Height / 2 : g.DrawString(W, f, Brushes.Silver, x, h)
            x = 105 - sz.Width / 2 : h = PTop + 90 - sz.Height / 2 : g.DrawString(W, f, Brushes.Silver, x, h)
            x = 105 - sz.Width / 2 : h = PTop + 140 - sz.Height / 2 : g.DrawString(W, f, Brushes.Silver, x, h)
            x = 105 - sz.Width / 2 : h = PTop + 190 - sz.Height / 2 : g.DrawString(W, f, Brushes.Silver, x, h)
            x = 105 - sz.Width / 2 : h = PTop + 240 - sz.Height / 2 : g.DrawString(W, f, Brushes.Silver, x, h)
        End If
        f.Dispose() : fs = 12 : f = New Font(Module1.InsatuFont, fs, FontStyle.Regular)
        W = "§１０　胴差（１・２階開口部位置不一致）"
        sz = g.MeasureString(W, f, 5000, sf)
        ' The title is centred over the 180 mm table width that starts at PLeft. For example, a
        ' title 100 mm wide starts at PLeft+40.
        x = PLeft + (180 - sz.Width) / 2 : h = PTop + 5 : g.DrawString(W, f, Brushes.Black, x, h)
        ' The pen width is in millimetres because PageUnit was set above, so grid lines are 0.1 mm
        ' thick.
        Hei.Width = 0.1
        InjiTop = PTop + 20
        f.Dispose() : fs = 9 : f = New Font(Module1.InsatuFont, fs, FontStyle.Regular)
        W = "*"
        ' The height of "*" at 9 pt serves as the line height for the design-condition lines. Each
        ' line's top is set to InjiTop minus half that height, so the text sits centred on the
        ' cursor.
        sz = g.MeasureString(W, f, 1000, sf)
        W = "１０－２．床の小梁が胴差に直行する場合"
        x = PLeft + 5 : h = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, Brushes.Black, x, h)
        InjiTop = InjiTop + 5
        W = "設計条件"
        x = PLeft + 5 : h = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, Brushes.Black, x, h)
        InjiTop = InjiTop + 3.5
        ' The two region branches print the same span line, chosen by KihonSunpo (91 gives the
        ' 0.910/1.820 values, anything else gives 1.000/2.000). They differ only in the region
        ' label and in the snow term of the second deflection line, where the snow-area branch
        ' adds ×0.7.
        If Module1.ChiikiMokuzai = "一般地" Then
            W = "適用範囲　：一般地(屋根勾配による積雪荷重の低減あり)"
            x = PLeft + 5 : h = InjiTop - (sz.Height / 2)
            g.DrawString(W, f, Brushes.Black, x, h)
            InjiTop = InjiTop + 3.5
            If Module1.KihonSunpo = 91 Then
                W = "　　　　　　垂木スパン 0.910以下、小屋梁間隔 1.820m、根太スパン 1.820m以下、外壁モルタル仕上げ"
            Else
                W = "　　　　　　垂木スパン 1.000以下、小屋梁間隔 2.000m、根太スパン 2.000m以下、外壁モルタル仕上げ"
            End If
            x = PLeft + 5 : h = InjiTop - (sz.Height / 2)
            g.DrawString(W, f, Brushes.Black, x, h)
            InjiTop = InjiTop + 3.5
            W = "たわみ制限：固定＋積載荷重(600N/m2)に対してスパンの1/250以下"
            x = PLeft + 5 : h = InjiTop - (sz.Height / 2)
            g.DrawString(W, f, Brushes.Black, x, h)
            InjiTop = InjiTop + 3.5
            W = "　　　　　　固定＋積載荷重(600N/m2)＋積雪荷重に対してスパンの1/250以下"
            x = PLeft + 5 : h = InjiTop - (sz.Height / 2)
            g.DrawString(W, f, Brushes.Black, x, h)
            InjiTop = InjiTop + 3.5
        Else
            W = "適用範囲　：多雪区域(屋根勾配による積雪荷重の低減あり)"
            x = PLeft + 5 : h = InjiTop - (sz.Height / 2)
            g.DrawString(W, f, Brushes.Black, x, h)
            InjiTop = InjiTop + 3.5
            If Module1.KihonSunpo = 91 Then
                W = "　　　　　　垂木スパン 0.910以下、小屋梁間隔 1.820m、根太スパン 1.820m以下、外壁モルタル仕上げ"
            Else
                W = "　　　　　　垂木スパン 1.000以下、小屋梁間隔 2.000m、根太スパン 2.000m以下、外壁モルタル仕上げ"
            End If
            x = PLeft + 5 : h = InjiTop - (sz.Height / 2)
            g.DrawString(W, f, Brushes.Black, x, h)
            InjiTop = InjiTop + 3.5
            W = "たわみ制限：固定＋積載荷重(600N/m2)に対してスパンの1/250以下"
            x = PLeft + 5 : h = InjiTop - (sz.Height / 2)
            g.DrawString(W, f, Brushes.Black, x, h)
            InjiTop = InjiTop + 3.5
            W = "　　　　　　固定＋積載荷重(600N/m2)＋積雪荷重×０．７に対してスパンの1/250以下"
            x = PLeft + 5 : h = InjiTop - (sz.Height / 2)
            g.DrawString(W, f, Brushes.Black, x, h)
            InjiTop = InjiTop + 3.5
        End If
        ' Only the exact value "JAS規格材" selects the graded species text; any other value prints
        ' the general softwood line.
        If Module1.DosasiKikaku = "JAS規格材" Then
            W = "樹　　　種：目視等級区分（べいまつ・甲種１級）"
        Else
            W = "樹　　　種：針葉樹（べいまつ）"
        End If
        x = PLeft + 5 : h = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, Brushes.Black, x, h)
        InjiTop = InjiTop + 5
        ' Saves three header row positions: the table top, +7 mm and +14 mm. The closing grid
        ' lines start from these, because the cursor will have moved far below by then.
        InjiWW1 = InjiTop : InjiWW2 = InjiTop + 7 : InjiWW3 = InjiTop + 14
        g.DrawLine(Hei, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        ' The header labels are centred at 10, 30, 50, 70, 91, 131 and 170 mm from PLeft. These
        ' are the midpoints of the columns bounded by the vertical rules at 0, 20, 40, 60, 80,
        ' 102, 160 and 180; the label at 131 is centred over the 102–160 section column.
        W = "建設地"
        sz = g.MeasureString(W, f, 5000, sf)
        x = PLeft + 10 - sz.Width / 2 : h = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, Brushes.Black, x, h)
        W = "屋根葺の"
        sz = g.MeasureString(W, f, 5000, sf)
        x = PLeft + 30 - sz.Width / 2 : h = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, Brushes.Black, x, h)
        W = "小屋梁"
        sz = g.MeasureString(W, f, 5000, sf)
        x = PLeft + 50 - sz.Width / 2 : h = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, Brushes.Black, x, h)
        W = "床の小梁"
        sz = g.MeasureString(W, f, 5000, sf)
        x = PLeft + 70 - sz.Width / 2 : h = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, Brushes.Black, x, h)
        W = "胴差"
        sz = g.MeasureString(W, f, 5000, sf)
        x = PLeft + 91 - sz.Width / 2 : h = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, Brushes.Black, x, h)
        W = "胴差断面 b X h (mm)"
        sz = g.MeasureString(W, f, 5000, sf)
        x = PLeft + 131 - sz.Width / 2 : h = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, Brushes.Black, x, h)
        W = "(参考値)"
        sz = g.MeasureString(W, f, 5000, sf)
        x = PLeft + 170 - sz.Width / 2 : h = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, Brushes.Black, x, h)
        InjiTop = InjiTop + 7
        W = "(積雪量)"
        sz = g.MeasureString(W, f, 5000, sf)
        x = PLeft + 10 - sz.Width / 2 : h = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, Brushes.Black, x, h)
        W = "種別・勾配"
        sz = g.MeasureString(W, f, 5000, sf)
        x = PLeft + 30 - sz.Width / 2 : h = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, Brushes.Black, x, h)
        W = "スパン(m)"
        sz = g.MeasureString(W, f, 5000, sf)
        x = PLeft + 50 - sz.Width / 2 : h = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, Brushes.Black, x, h)
        ' W and sz still hold "スパン(m)", so the same label is repeated under the floor-joist and
        ' girder headings without being measured again.
        x = PLeft + 70 - sz.Width / 2 : h = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, Brushes.Black, x, h)
        x = PLeft + 91 - sz.Width / 2 : h = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, Brushes.Black, x, h)
        ' The second header row under the cross-section heading shows the grade setting itself.
        W = Module1.DosasiKikaku
        sz = g.MeasureString(W, f, 5000, sf)
        x = PLeft + 131 - sz.Width / 2 : h = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, Brushes.Black, x, h)
        W = "長期反力※"
        sz = g.MeasureString(W, f, 5000, sf)
        x = PLeft + 170 - sz.Width / 2 : h = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, Brushes.Black, x, h)
        InjiTop = InjiTop + 7
        ' The third header row splits the section column into strength (centred at 116) and
        ' deflection (centred at 145). The vertical rule at 130 drawn later separates the two.
        W = "強度による断面"
        sz = g.MeasureString(W, f, 5000, sf)
        x = PLeft + 116 - sz.Width / 2 : h = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, Brushes.Black, x, h)
        W = "たわみ制限の断面"
        sz = g.MeasureString(W, f, 5000, sf)
        x = PLeft + 145 - sz.Width / 2 : h = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, Brushes.Black, x, h)
        W = "R (N)"
        sz = g.MeasureString(W, f, 5000, sf)
        x = PLeft + 170 - sz.Width / 2 : h = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, Brushes.Black, x, h)
        InjiTop = InjiTop + 3.5
        ' After this rule the cursor moves to the first data row.
        g.DrawLine(Hei, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        ' The first column stacks five lines at +0, +4, +8, +12 and +16 mm: region, snow depth,
        ' the TokyuMokuzai value, the eave label, and an eave limit.
        W = Module1.ChiikiMokuzai
        sz = g.MeasureString(W, f, 5000, sf)
        x = PLeft + 10 - sz.Width / 2 : h = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, Brushes.Black, x, h)
        W = "(" & Module1.SekisetuMokuzai & ")"
        sz = g.MeasureString(W, f, 5000, sf)
        x = PLeft + 10 - sz.Width / 2 : h = InjiTop + 4 - (sz.Height / 2)
        g.DrawString(W, f, Brushes.Black, x, h)
        W = Module1.TokyuMokuzai
        sz = g.MeasureString(W, f, 5000, sf)
        x = PLeft + 10 - sz.Width / 2 : h = InjiTop + 8 - (sz.Height / 2)
        g.DrawString(W, f, Brushes.Black, x, h)
        W = "軒の出"
        sz = g.MeasureString(W, f, 5000, sf)
        x = PLeft + 10 - sz.Width / 2 : h = InjiTop + 12 - (sz.Height / 2)
        g.DrawString(W, f, Brushes.Black, x, h)
        ' The eave limit depends on region and snow depth: 90 cm for the general region, and 60,
        ' 45 or 30 cm for 1.0, 1.5 or 2.0 m of snow in the snow area.
        If Module1.ChiikiMokuzai = "一般地" Then
            W = "90cm以下"
        ElseIf Module1.ChiikiMokuzai = "多雪区域" And Module1.SekisetuMokuzai = "1.0m" Then
            W = "60cm以下"
        ElseIf Module1.ChiikiMokuzai = "多雪区域" And Module1.SekisetuMokuzai = "1.5m" Then
            W = "45cm以下"
        ElseIf Module1.ChiikiMokuzai = "多雪区域" And Module1.SekisetuMokuzai = "2.0m" Then
            W = "30cm以下"
        End If
        sz = g.MeasureString(W, f, 5000, sf)
        x = PLeft + 10 - sz.Width / 2 : h = InjiTop + 16 - (sz.Height / 2)
        g.DrawString(W, f, Brushes.Black, x, h)
        W = Module1.YaneSiage
        sz = g.MeasureString(W, f, 5000, sf)
        x = PLeft + 30 - sz.Width / 2 : h = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, Brushes.Black, x, h)
        ' The pitch range is 4/10–5/10 only for "瓦葺"; any other roof finish prints 4/10–6/10.
        If Module1.YaneSiage = "瓦葺" Then
            W = "4/10-5/10"
        Else
            W = "4/10-6/10"
        End If
        sz = g.MeasureString(W, f, 5000, sf)
        x = PLeft + 30 - sz.Width / 2 : h = InjiTop + 4 - (sz.Height / 2)
        g.DrawString(W, f, Brushes.Black, x, h)
        ' S selects the roof-beam span and Z the floor-joist span. D4 selects one of three girder
        ' rows. Together they address table column 6*S+3*Z+D4, which ranges from 0 to 11. For
        ' example, S=1, Z=0, D4=2 reads column 8.
        For S = 0 To 1
            If Module1.KihonSunpo = 91 Then
                If S = 0 Then W = "3.640"
                If S = 1 Then W = "4.550"
            Else
                If S = 0 Then W = "4.000"
                If S = 1 Then W = "5.000"
            End If
            sz = g.MeasureString(W, f, 5000, sf)
            x = PLeft + 50 - sz.Width / 2 : h = InjiTop - (sz.Height / 2)
            g.DrawString(W, f, Brushes.Black, x, h)
            For Z = 0 To 1
                If Module1.KihonSunpo = 91 Then
                    If Z = 0 Then W = "2.730"
                    If Z = 1 Then W = "3.640"
                Else
                    If Z = 0 Then W = "3.000"
                    If Z = 1 Then W = "4.000"
                End If
                sz = g.MeasureString(W, f, 5000, sf)
                x = PLeft + 70 - sz.Width / 2 : h = InjiTop - (sz.Height / 2)
                g.DrawString(W, f, Brushes.Black, x, h)
                ' Each D4 row prints table row 0 left-aligned at 82 mm in the girder column. It
                ' prints rows 1 and 2 centred under the strength and deflection sub-columns, and
                ' row 3 right-aligned at 174 mm in the reaction column.
                For D4 As Integer = 0 To 2
                    If BuzaiMain.Check胴差断１０５.Checked = True Then
                        W = Module1.DosasiHyo41(0, 6 * S + 3 * Z + D4)
                        sz = g.MeasureString(W, f, 5000, sf)
                        x = PLeft + 82 : h = InjiTop - (sz.Height / 2)
                        g.DrawString(W, f, Brushes.Black, x, h)
                        W = Module1.DosasiHyo41(1, 6 * S + 3 * Z + D4)
                        sz = g.MeasureString(W, f, 5000, sf)
                        x = PLeft + 116 - sz.Width / 2 : h = InjiTop - (sz.Height / 2)
                        g.DrawString(W, f, Brushes.Black, x, h)
                        W = Module1.DosasiHyo41(2, 6 * S + 3 * Z + D4)
                        sz = g.MeasureString(W, f, 5000, sf)
                        x = PLeft + 145 - sz.Width / 2 : h = InjiTop - (sz.Height / 2)
                        g.DrawString(W, f, Brushes.Black, x, h)
                        W = Module1.DosasiHyo41(3, 6 * S + 3 * Z + D4)
                        sz = g.MeasureString(W, f, 5000, sf)
                        x = PLeft + 174 - sz.Width : h = InjiTop - (sz.Height / 2)
                        g.DrawString(W, f, Brushes.Black, x, h)
                        If BuzaiMain.Check胴差断１２０.Checked = True Then InjiTop = InjiTop + 4
                    End If
                    If BuzaiMain.Check胴差断１２０.Checked = True Then
                        ' DosasiHyo42 supplies the span (index 0) and reaction (index 3) only when
                        ' the 105 section is unchecked. Otherwise those columns would be printed
                        ' twice.
                        If BuzaiMain.Check胴差断１０５.Checked = False Then
                            W = Module1.DosasiHyo42(0, 6 * S + 3 * Z + D4)
                            sz = g.MeasureString(W, f, 5000, sf)
                            x = PLeft + 82 : h = InjiTop - (sz.Height / 2)
                            g.DrawString(W, f, Brushes.Black, x, h)
                        End If
                        W = Module1.DosasiHyo42(1, 6 * S + 3 * Z + D4)
                        sz = g.MeasureString(W, f, 5000, sf)
                        x = PLeft + 116 - sz.Width / 2 : h = InjiTop - (sz.Height / 2)
                        g.DrawString(W, f, Brushes.Black, x, h)
                        W = Module1.DosasiHyo42(2, 6 * S + 3 * Z + D4)
                        sz = g.MeasureString(W, f, 5000, sf)
                        x = PLeft + 145 - sz.Width / 2 : h = InjiTop - (sz.Height / 2)
                        g.DrawString(W, f, Brushes.Black, x, h)
                        If BuzaiMain.Check胴差断１０５.Checked = False Then
                            W = Module1.DosasiHyo42(3, 6 * S + 3 * Z + D4)
                            sz = g.MeasureString(W, f, 5000, sf)
                            x = PLeft + 174 - sz.Width : h = InjiTop - (sz.Height / 2)
                            g.DrawString(W, f, Brushes.Black, x, h)
                        End If
                    End If
                    ' The separator rules get shorter as the loop level rises. D4 rows are divided
                    ' from 80 mm, Z blocks from 60 mm, and S blocks from 40 mm, so each span label
                    ' spans its merged cell. No rule follows the last item at any level; the
                    ' full-width bottom rule closes the table instead.
                    If D4 < 2 Then
                        InjiTop = InjiTop + 3.5
                        g.DrawLine(Hei, PLeft + 80, InjiTop, PLeft + 180, InjiTop)
                        InjiTop = InjiTop + 3.5
                    End If
                Next
                If Z = 0 Then
                    InjiTop = InjiTop + 3.5
                    g.DrawLine(Hei, PLeft + 60, InjiTop, PLeft + 180, InjiTop)
                    InjiTop = InjiTop + 3.5
                End If
            Next
            If S = 0 Then
                InjiTop = InjiTop + 3.5
                g.DrawLine(Hei, PLeft + 40, InjiTop, PLeft + 180, InjiTop)
                InjiTop = InjiTop + 3.5
            End If
        Next
        ' The bottom rule ends the table. The vertical rules then run from the saved header top
        ' down to this final cursor, so they stretch to fit however many lines the checkboxes
        ' produced.
        InjiTop = InjiTop + 3.5
        g.DrawLine(Hei, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(Hei, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(Hei, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)   'Ａ
        g.DrawLine(Hei, PLeft + 20, InjiWW1, PLeft + 20, InjiTop)    'Ａ
        g.DrawLine(Hei, PLeft + 40, InjiWW1, PLeft + 40, InjiTop)    'Ａ
        g.DrawLine(Hei, PLeft + 60, InjiWW1, PLeft + 60, InjiTop)    'Ａ
        g.DrawLine(Hei, PLeft + 80, InjiWW1, PLeft + 80, InjiTop)    'Ａ
        g.DrawLine(Hei, PLeft + 102, InjiWW1, PLeft + 102, InjiTop)    'Ａ
        ' The strength/deflection divider starts at InjiWW3, because the two header rows above it
        ' span the whole 102–160 column.
        g.DrawLine(Hei, PLeft + 130, InjiWW3, PLeft + 130, InjiTop)    'Ａ
        g.DrawLine(Hei, PLeft + 160, InjiWW1, PLeft + 160, InjiTop)    'Ａ
        ' These two short rules separate the three header rows within the section column only.
        g.DrawLine(Hei, PLeft + 102, InjiWW2, PLeft + 160, InjiWW2)    'Ａ
        g.DrawLine(Hei, PLeft + 102, InjiWW3, PLeft + 160, InjiWW3)    'Ａ
        InjiTop = InjiTop + 3.5
        ' The footnote text changes with the region to match the load case used for the reaction
        ' values. It is right-aligned to the table's right edge at PLeft+180.
        If Module1.ChiikiMokuzai = "一般地" Then
            W = "※固定荷重＋積載荷重(1300N/m2)に対する反力を示す。"
        Else
            W = "※固定荷重＋積載荷重(1300N/m2)＋積雪荷重×０．７に対する反力を示す。"
        End If
        sz = g.MeasureString(W, f, 5000, sf)
        x = PLeft + 180 - sz.Width : h = InjiTop - (sz.Height / 2)
        g.DrawString(W, f, Brushes.Black, x, h)
        ' Releases the last font created, the pen and the string format. Every earlier font was
        ' disposed each time it was replaced.
        f.Dispose() : Hei.Dispose() : sf.Dispose()
    End Sub

End Class
