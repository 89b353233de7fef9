' Draws one printed page, titled as section 8 for eaves beams, onto a Graphics surface measured in
' millimetres. The page has a header with a date, a heading string and the page number, then an
' optional watermark, then design-condition text, then a ruled table. The table's rows come from
' NokigetaHyo1 and/or NokigetaHyo2, chosen by two check boxes on BuzaiMain. Placement relies on
' class fields: PLeft and PTop are the margins, and InjiTop is a vertical cursor that each printed
' line moves downward. InjiWW1 to InjiWW3 save the header row positions so the vertical rules can
' be drawn once the table's bottom is known.
Partial Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the whole page in one pass from top to bottom, so the order of the blocks below
    ''' matters: every block reads InjiTop where the previous block left it.
    ''' </summary>
    Private Sub 軒桁(ByVal g As Graphics)
        ' The pen stays at its default width until it is set to 0.1 before the first rule is
        ' drawn.
        Dim p2 As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Fsitei As Single = 20
        Dim fnt As Drawing.Font = New Font(InsatuFont, Fsitei, FontStyle.Regular)
        Dim i As Integer, ii As Integer
        Dim RetstF() As Single
        Dim sf As New System.Drawing.StringFormat()

        ReDim RetstF(4)

        ' From here on, every coordinate and length is in millimetres. The fonts keep their point
        ' sizes because they are created with the default point unit.
        g.PageUnit = GraphicsUnit.Millimeter

        ' The margins allow for the printer's hard offset. An offset of 5 or less is subtracted
        ' (offset 3 gives PLeft 17), and any larger offset falls back to a fixed 15. The top
        ' margin works the same way against 15 and 10.
        If (PrOffsetX <= 5) Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If
        If (PrOffsetY <= 5) Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        ' Each size change disposes the old font before making the new one, so only one font
        ' created here is alive at a time.
        W = DATEprint
        Fsitei = 8
        fnt.Dispose()
        fnt = New Font(InsatuFont, Fsitei, FontStyle.Regular)
        g.DrawString(W, fnt, Brushes.Black, PLeft, PTop - 10)

        ' The second header line sits 3 mm below the date line, above the top margin.
        W = CStr(Komoku(0))
        g.DrawString(W, fnt, Brushes.Black, PLeft, PTop - 7)

        'フォント設定
        Fsitei = 10.5
        fnt.Dispose()
        fnt = New Font(InsatuFont, Fsitei, FontStyle.Regular)

        '----- 頁番号表示 -----
        W = "- 7"
        ' The page number is right-aligned: its right edge lands at PLeft + 175 because the
        ' measured width is subtracted.
        Dim size1 As SizeF = g.MeasureString(W, fnt, 1000, sf)
        g.DrawString(W, fnt, Brushes.Black, PLeft + 175 - size1.Width, PTop - 10)

        '----- 「体験版」文字 -----
        If (YukoKigenChk2 = False) Then
            Fsitei = 72
            fnt.Dispose()
            fnt = New Font("ＭＳ ゴシック", Fsitei, FontStyle.Bold)
            W = "体験版"
            size1 = g.MeasureString(W, fnt, 5000, sf)
            g.DrawString(W, fnt, Brushes.Silver, 105 - size1.Width / 2, PTop + 40 - size1.Height / 2)
            g.DrawString(W, fnt, Brushes.Silver, 105 - size1.Width / 2, PTop + 90 - size1.Height / 2)
            g.DrawString(W, fnt, Brushes.Silver, 105 - size1.Width / 2, PTop + 140 - size1.Height / 2)
            g.DrawString(W, fnt, Brushes.Silver, 105 - size1.Width / 2, PTop + 190 - size1.Height / 2)
            g.DrawString(W, fnt, Brushes.Silver, 105 - size1.Width / 2, PTop + 240 - size1.Height / 2)
        End If

        'タイトル名
        Fsitei = 12
        fnt.Dispose()
        fnt = New Font(InsatuFont, Fsitei, FontStyle.Regular)
        W = "§８　軒　桁"
        size1 = g.MeasureString(W, fnt, 5000, sf)
        ' The title is centred across the 180 mm table width: x = PLeft + (180 − width) / 2.
        g.DrawString(W, fnt, Brushes.Black, PLeft + (180 - size1.Width) / 2, PTop + 5)

        p2.Width = 0.1
        ' Every text line below is drawn at InjiTop − height / 2, so it sits vertically centred on
        ' the cursor line.
        InjiTop = PTop + 12

        'サブタイトル「設計条件」と「建設地」
        '---------------------------------
        Fsitei = 9
        fnt.Dispose()
        fnt = New Font(InsatuFont, Fsitei, FontStyle.Regular)
        ' Measuring "*" gives the single-line height used to centre all the condition lines; its
        ' width is never used.
        W = "*"
        size1 = g.MeasureString(W, fnt, 1000, sf)
        W = "設計条件"
        g.DrawString(W, fnt, Brushes.Black, PLeft + 5, InjiTop - size1.Height / 2)

        InjiTop = InjiTop + 3.5
        ' Any value other than exactly "一般地" takes the heavy-snow branch. The two branches differ
        ' only in the area wording and in the ×0.7 factor of the second deflection line.
        If (ChiikiMokuzai = "一般地") Then
            W = "適用範囲　：一般地(屋根勾配による積雪荷重の低減あり)"
            g.DrawString(W, fnt, Brushes.Black, PLeft + 5, InjiTop - size1.Height / 2)
            InjiTop = InjiTop + 3.5
            ' A KihonSunpo of 91 prints the 0.910/1.820 m module; any other value prints the
            ' 1.000/2.000 m texts.
            If (KihonSunpo = 91) Then
                W = "　　　　　　垂木スパン 0.910m以下、小屋梁間隔 1.820m、外壁モルタル仕上げ"
            Else
                W = "　　　　　　垂木スパン 1.000m以下、小屋梁間隔 2.000m、外壁モルタル仕上げ"
            End If
            g.DrawString(W, fnt, Brushes.Black, PLeft + 5, InjiTop - size1.Height / 2)
            InjiTop = InjiTop + 3.5
            W = "たわみ制限：固定荷重に対してスパンの1/150以下"
            g.DrawString(W, fnt, Brushes.Black, PLeft + 5, InjiTop - size1.Height / 2)
            InjiTop = InjiTop + 3.5
            W = "　　　　　　固定＋積雪荷重に対してスパンの1/100以下"
            g.DrawString(W, fnt, Brushes.Black, PLeft + 5, InjiTop - size1.Height / 2)
            InjiTop = InjiTop + 3.5
        Else
            W = "適用範囲　：多雪区域(屋根勾配による積雪荷重の低減あり)"
            g.DrawString(W, fnt, Brushes.Black, PLeft + 5, InjiTop - size1.Height / 2)
            InjiTop = InjiTop + 3.5
            If (KihonSunpo = 91) Then
                W = "　　　　　　垂木スパン 0.910m以下、小屋梁間隔 1.820m、外壁モルタル仕上げ"
            Else
                W = "　　　　　　垂木スパン 1.000m以下、小屋梁間隔 2.000m、外壁モルタル仕上げ"
            End If
            g.DrawString(W, fnt, Brushes.Black, PLeft + 5, InjiTop - size1.Height / 2)
            InjiTop = InjiTop + 3.5
            W = "たわみ制限：固定荷重に対してスパンの1/150以下"
            g.DrawString(W, fnt, Brushes.Black, PLeft + 5, InjiTop - size1.Height / 2)
            InjiTop = InjiTop + 3.5
            W = "　　　　　　固定＋積雪荷重×０．７に対してスパンの1/100以下"
            g.DrawString(W, fnt, Brushes.Black, PLeft + 5, InjiTop - size1.Height / 2)
            InjiTop = InjiTop + 3.5
        End If

        ' Only the exact text "JAS規格材" prints the graded-species line.
        If (NokigetaKikaku = "JAS規格材") Then
            W = "樹　　　種：目視等級区分（べいまつ・甲種１級）"
        Else
            W = "樹　　　種：針葉樹（べいまつ）"
        End If
        g.DrawString(W, fnt, Brushes.Black, PLeft + 5, InjiTop - size1.Height / 2)
        InjiTop = InjiTop + 5
        ' These save the y of the table's top border, the second header row (+7) and the third
        ' header row (+14) for the rules drawn after the body.
        InjiWW1 = InjiTop
        InjiWW2 = InjiTop + 7
        InjiWW3 = InjiTop + 14
        g.DrawLine(p2, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "建設地"
        size1 = g.MeasureString(W, fnt, 5000, sf)
        ' Header texts are centred at x offsets 10, 30, 50, 72, 118 and 166. These fall inside the
        ' column bounds 0–20, 20–40, 40–60, 60–84, 84–152 and 152–180 that are ruled at the end.
        g.DrawString(W, fnt, Brushes.Black, PLeft + 10 - size1.Width / 2, InjiTop - size1.Height / 2)
        W = "屋根葺の"
        size1 = g.MeasureString(W, fnt, 5000, sf)
        g.DrawString(W, fnt, Brushes.Black, PLeft + 30 - size1.Width / 2, InjiTop - size1.Height / 2)
        W = "小屋梁"
        size1 = g.MeasureString(W, fnt, 5000, sf)
        g.DrawString(W, fnt, Brushes.Black, PLeft + 50 - size1.Width / 2, InjiTop - size1.Height / 2)
        W = "軒桁"
        size1 = g.MeasureString(W, fnt, 5000, sf)
        g.DrawString(W, fnt, Brushes.Black, PLeft + 72 - size1.Width / 2, InjiTop - size1.Height / 2)
        W = "軒桁断面 b X h (mm)"
        size1 = g.MeasureString(W, fnt, 5000, sf)
        g.DrawString(W, fnt, Brushes.Black, PLeft + 118 - size1.Width / 2, InjiTop - size1.Height / 2)
        W = "(参考値)"
        size1 = g.MeasureString(W, fnt, 5000, sf)
        g.DrawString(W, fnt, Brushes.Black, PLeft + 166 - size1.Width / 2, InjiTop - size1.Height / 2)
        InjiTop = InjiTop + 7
        W = "(積雪量)"
        size1 = g.MeasureString(W, fnt, 5000, sf)
        g.DrawString(W, fnt, Brushes.Black, PLeft + 10 - size1.Width / 2, InjiTop - size1.Height / 2)
        W = "種別・勾配"
        size1 = g.MeasureString(W, fnt, 5000, sf)
        g.DrawString(W, fnt, Brushes.Black, PLeft + 30 - size1.Width / 2, InjiTop - size1.Height / 2)
        W = "スパン(m)"
        size1 = g.MeasureString(W, fnt, 5000, sf)
        g.DrawString(W, fnt, Brushes.Black, PLeft + 50 - size1.Width / 2, InjiTop - size1.Height / 2)
        ' The same "スパン(m)" string and width are reused for the beam column header.
        g.DrawString(W, fnt, Brushes.Black, PLeft + 72 - size1.Width / 2, InjiTop - size1.Height / 2)
        W = CStr(NokigetaKikaku)
        size1 = g.MeasureString(W, fnt, 5000, sf)
        g.DrawString(W, fnt, Brushes.Black, PLeft + 116 - size1.Width / 2, InjiTop - size1.Height / 2)
        W = "長期反力※"
        size1 = g.MeasureString(W, fnt, 5000, sf)
        g.DrawString(W, fnt, Brushes.Black, PLeft + 166 - size1.Width / 2, InjiTop - size1.Height / 2)
        InjiTop = InjiTop + 7
        W = "強度による断面"
        size1 = g.MeasureString(W, fnt, 5000, sf)
        g.DrawString(W, fnt, Brushes.Black, PLeft + 100 - size1.Width / 2, InjiTop - size1.Height / 2)
        W = "たわみ制限による断面"
        size1 = g.MeasureString(W, fnt, 5000, sf)
        g.DrawString(W, fnt, Brushes.Black, PLeft + 134 - size1.Width / 2, InjiTop - size1.Height / 2)
        W = "R (N)"
        size1 = g.MeasureString(W, fnt, 5000, sf)
        g.DrawString(W, fnt, Brushes.Black, PLeft + 166 - size1.Width / 2, InjiTop - size1.Height / 2)
        InjiTop = InjiTop + 3.5
        g.DrawLine(p2, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = ChiikiMokuzai
        size1 = g.MeasureString(W, fnt, 5000, sf)
        g.DrawString(W, fnt, Brushes.Black, PLeft + 10 - size1.Width / 2, InjiTop - size1.Height / 2)
        W = "(" & SekisetuMokuzai & ")"
        size1 = g.MeasureString(W, fnt, 5000, sf)
        g.DrawString(W, fnt, Brushes.Black, PLeft + 10 - size1.Width / 2, InjiTop + 4 - size1.Height / 2)

        W = TokyuMokuzai
        size1 = g.MeasureString(W, fnt, 5000, sf)
        g.DrawString(W, fnt, Brushes.Black, PLeft + 10 - size1.Width / 2, InjiTop + 8 - size1.Height / 2)
        W = "軒の出"
        size1 = g.MeasureString(W, fnt, 5000, sf)
        g.DrawString(W, fnt, Brushes.Black, PLeft + 10 - size1.Width / 2, InjiTop + 12 - size1.Height / 2)
        ' The overhang limit is 90 cm for 一般地, and 60/45/30 cm for 多雪区域 with a snow depth of
        ' 1.0/1.5/2.0 m. If no branch matches, W still holds "軒の出", and that text is drawn again.
        If ChiikiMokuzai = "一般地" Then
            W = "90cm以下"
        ElseIf (ChiikiMokuzai = "多雪区域") And (SekisetuMokuzai = "1.0m") Then
            W = "60cm以下"
        ElseIf (ChiikiMokuzai = "多雪区域") And (SekisetuMokuzai = "1.5m") Then
            W = "45cm以下"
        ElseIf (ChiikiMokuzai = "多雪区域") And (SekisetuMokuzai = "2.0m") Then
            W = "30cm以下"
        End If
        size1 = g.MeasureString(W, fnt, 5000, sf)
        g.DrawString(W, fnt, Brushes.Black, PLeft + 10 - size1.Width / 2, InjiTop + 16 - size1.Height / 2)

        W = CStr(YaneSiage)
        size1 = g.MeasureString(W, fnt, 5000, sf)
        g.DrawString(W, fnt, Brushes.Black, PLeft + 30 - size1.Width / 2, InjiTop - size1.Height / 2)
        ' 瓦葺 prints a pitch range of 4/10-5/10; any other roof finish prints 4/10-6/10.
        If YaneSiage = "瓦葺" Then
            W = "4/10-5/10"
        Else
            W = "4/10-6/10"
        End If
        size1 = g.MeasureString(W, fnt, 5000, sf)
        g.DrawString(W, fnt, Brushes.Black, PLeft + 30 - size1.Width / 2, InjiTop + 4 - size1.Height / 2)

        ' There are two span blocks of three rows each. Data column 3*i + ii runs from 0 to 5; for
        ' example, i = 1 and ii = 2 reads column 5. Table row 0 is drawn left-aligned at +62, rows
        ' 1 and 2 are centred at +100 and +134, and row 3 is right-aligned at +170.
        For i = 0 To 1
            If (KihonSunpo = 91) Then
                If i = 0 Then W = "3.640"
                If i = 1 Then W = "4.550"
            Else
                If i = 0 Then W = "4.000"
                If i = 1 Then W = "5.000"
            End If
            size1 = g.MeasureString(W, fnt, 5000, sf)
            g.DrawString(W, fnt, Brushes.Black, PLeft + 50 - size1.Width / 2, InjiTop - size1.Height / 2)

            For ii = 0 To 2
                ' With both boxes checked, the full row 1 line is drawn first and the cursor moves
                ' 4 mm. The row 2 line then adds only its two section sizes, because the beam span
                ' and reaction come from table 1. With neither box checked, only the rules are
                ' drawn.
                If BuzaiMain.Check軒桁断１０５.Checked = True Then
                    W = CStr(NokigetaHyo1(0, 3 * i + ii))
                    size1 = g.MeasureString(W, fnt, 5000, sf)
                    g.DrawString(W, fnt, Brushes.Black, PLeft + 62, InjiTop - size1.Height / 2)
                    W = CStr(NokigetaHyo1(1, 3 * i + ii))
                    size1 = g.MeasureString(W, fnt, 5000, sf)
                    g.DrawString(W, fnt, Brushes.Black, PLeft + 100 - size1.Width / 2, InjiTop - size1.Height / 2)
                    W = CStr(NokigetaHyo1(2, 3 * i + ii))
                    size1 = g.MeasureString(W, fnt, 5000, sf)
                    g.DrawString(W, fnt, Brushes.Black, PLeft + 134 - size1.Width / 2, InjiTop - size1.Height / 2)
                    W = CStr(NokigetaHyo1(3, 3 * i + ii))
                    size1 = g.MeasureString(W, fnt, 5000, sf)
                    g.DrawString(W, fnt, Brushes.Black, PLeft + 170 - size1.Width, InjiTop - size1.Height / 2)

                    If BuzaiMain.Check軒桁断１２０.Checked = True Then
                        InjiTop = InjiTop + 4
                    End If
                End If

                ' With only this box checked, table 2 supplies all four values at the row 1
                ' positions.
                If BuzaiMain.Check軒桁断１２０.Checked = True Then
                    If BuzaiMain.Check軒桁断１０５.Checked = False Then
                        W = CStr(NokigetaHyo2(0, 3 * i + ii))
                        size1 = g.MeasureString(W, fnt, 5000, sf)
                        g.DrawString(W, fnt, Brushes.Black, PLeft + 62, InjiTop - size1.Height / 2)
                    End If
                    W = CStr(NokigetaHyo2(1, 3 * i + ii))
                    size1 = g.MeasureString(W, fnt, 5000, sf)
                    g.DrawString(W, fnt, Brushes.Black, PLeft + 100 - size1.Width / 2, InjiTop - size1.Height / 2)
                    W = CStr(NokigetaHyo2(2, 3 * i + ii))
                    size1 = g.MeasureString(W, fnt, 5000, sf)
                    g.DrawString(W, fnt, Brushes.Black, PLeft + 134 - size1.Width / 2, InjiTop - size1.Height / 2)
                    If BuzaiMain.Check軒桁断１０５.Checked = False Then
                        W = CStr(NokigetaHyo2(3, 3 * i + ii))
                        size1 = g.MeasureString(W, fnt, 5000, sf)
                        g.DrawString(W, fnt, Brushes.Black, PLeft + 170 - size1.Width, InjiTop - size1.Height / 2)
                    End If
                End If

                ' Rows are 7 mm apart, or 11 mm when both tables print. Dividers run only from x +
                ' 60, so the span, roof and site cells stay merged. No divider follows the third
                ' row.
                If ii < 2 Then
                    InjiTop = InjiTop + 3.5
                    g.DrawLine(p2, PLeft + 60, InjiTop, PLeft + 180, InjiTop)
                    InjiTop = InjiTop + 3.5
                End If
            Next

            '1つ目のスパンの下線
            If i = 0 Then
                InjiTop = InjiTop + 3.5
                g.DrawLine(p2, PLeft + 40, InjiTop, PLeft + 180, InjiTop)
                InjiTop = InjiTop + 3.5
            End If
        Next

        InjiTop = InjiTop + 3.5
        g.DrawLine(p2, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' Vertical rules run from the table top down to the final InjiTop. The rule at +116 starts
        ' at InjiWW3, because the header above it spans both section columns. The lines at InjiWW2
        ' and InjiWW3 cover only the 84–152 section header.
        g.DrawLine(p2, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(p2, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        g.DrawLine(p2, PLeft + 20, InjiWW1, PLeft + 20, InjiTop)
        g.DrawLine(p2, PLeft + 40, InjiWW1, PLeft + 40, InjiTop)
        g.DrawLine(p2, PLeft + 60, InjiWW1, PLeft + 60, InjiTop)
        g.DrawLine(p2, PLeft + 84, InjiWW1, PLeft + 84, InjiTop)
        g.DrawLine(p2, PLeft + 116, InjiWW3, PLeft + 116, InjiTop)   '３行目
        g.DrawLine(p2, PLeft + 152, InjiWW1, PLeft + 152, InjiTop)
        g.DrawLine(p2, PLeft + 84, InjiWW2, PLeft + 152, InjiWW2)
        g.DrawLine(p2, PLeft + 84, InjiWW3, PLeft + 152, InjiWW3)

        InjiTop = InjiTop + 3.5
        ' The footnote wording follows the same area test as the deflection lines. It is
        ' right-aligned to the table's right edge.
        If ChiikiMokuzai = "一般地" Then
            W = "※固定荷重に対する反力を示す。"
        Else
            W = "※固定荷重＋積雪荷重×０．７に対する反力を示す。"
        End If
        size1 = g.MeasureString(W, fnt, 5000, sf)
        g.DrawString(W, fnt, Brushes.Black, PLeft + 180 - size1.Width, InjiTop - size1.Height / 2)
        ' Only the objects created in this method are disposed; the shared Brushes instances are
        ' not.
        fnt.Dispose()
        p2.Dispose()
        sf.Dispose()

    End Sub

End Class
