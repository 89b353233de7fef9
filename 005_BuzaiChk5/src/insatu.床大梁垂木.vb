' Prints one page of a member-size report onto a Graphics surface in millimetre units. The page
' has a floor main-beam table and a rafter table, each with a title, a block of design conditions
' and a ruled grid. Checkboxes on BuzaiMain decide which rows are printed, and the cell text is
' read from the OhbariHyo1, OhbariHyo2 and TarukiHyo arrays. The code shares several form-level
' fields: PLeft, PTop, InjiTop, InjiWW1 to InjiWW3 and W. InjiTop acts as a running vertical
' cursor that each printed line moves down, so the order of the drawing steps fixes the layout.
Partial Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the whole page in a single pass from top to bottom. PLeft, PTop, InjiTop, InjiWW1 to
    ''' InjiWW3 and W are not locals, so their last values are still there after the method returns.
    ''' Each font change disposes the previous Font first, and the pen, font and StringFormat are
    ''' disposed at the end.
    ''' </summary>
    Private Sub 床大梁垂木(ByVal g As Drawing.Graphics)
        Dim pn As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim fnt As Font
        Dim WW1 As Single
        Dim WW2 As Single
        Dim WW3 As Single
        Dim myFontSize As Single
        ' A default StringFormat is passed to every MeasureString call. The width limits of 1000
        ' or 5000 are in page millimetres, so ordinary labels are measured on a single line.
        Dim myRect As New System.Drawing.StringFormat
        Dim Wrk As String
        Dim sz As SizeF
        Dim i As Integer
        Dim j As Integer
        Dim count As Integer
        Dim XX As Single
        Dim YY As Single
        Dim ary(4) As Single


        myFontSize = 20
        fnt = New Font(InsatuFont, myFontSize, FontStyle.Regular)
        '現在のページ単位をmmとする
        g.PageUnit = GraphicsUnit.Millimeter
        '余白を考慮して描画を座標をずらす
        If PrOffsetX <= 5 Then
            PLeft = 20 - PrOffsetX
        Else
            PLeft = 15
        End If

        ' Top margin works the same way with a 15 mm target. An offset of 3 gives PTop = 12;
        ' anything above 5 gives a fixed 10.
        If PrOffsetY <= 5 Then
            PTop = 15 - PrOffsetY
        Else
            PTop = 10
        End If

        ''ヘッダー
        W = DATEprint
        fnt.Dispose()
        myFontSize = 8
        fnt = New Font(InsatuFont, myFontSize, FontStyle.Regular)

        XX = PLeft
        YY = PTop - 10
        g.DrawString(W, fnt, Brushes.Black, XX, YY)
        W = Komoku(0)
        XX = PLeft
        YY = PTop - 7
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        fnt.Dispose()
        myFontSize = 10.5
        fnt = New Font(InsatuFont, myFontSize, FontStyle.Regular)
        W = "- 5"
        sz = g.MeasureString(W, fnt, 1000, myRect)
        ' Right-aligns the page marker so that its right edge is at PLeft+175.
        XX = PLeft + 175 - sz.Width
        YY = PTop - 10
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        ' When YukoKigenChk2 is False, five copies of the watermark text are drawn at y = PTop+40,
        ' +90, +140, +190 and +240. Each copy is centred horizontally on x = 105 mm, not on PLeft.
        ' The watermark is drawn in silver before the tables so the table text prints over it.
        If YukoKigenChk2 = False Then
            '体験版印字
            fnt.Dispose()
            myFontSize = 72
            fnt = New Font("ＭＳ ゴシック", myFontSize, FontStyle.Bold)
            W = "体験版"
            sz = g.MeasureString(W, fnt, 5000, myRect)

            XX = 105 - sz.Width / 2
            YY = PTop + 40 - sz.Height / 2
            g.DrawString(W, fnt, Brushes.Silver, XX, YY)

            XX = 105 - sz.Width / 2
            YY = PTop + 90 - sz.Height / 2
            g.DrawString(W, fnt, Brushes.Silver, XX, YY)

            XX = 105 - sz.Width / 2
            YY = PTop + 140 - sz.Height / 2
            g.DrawString(W, fnt, Brushes.Silver, XX, YY)

            XX = 105 - sz.Width / 2
            YY = PTop + 190 - sz.Height / 2
            g.DrawString(W, fnt, Brushes.Silver, XX, YY)

            XX = 105 - sz.Width / 2
            YY = PTop + 240 - sz.Height / 2
            g.DrawString(W, fnt, Brushes.Silver, XX, YY)
        End If

        ' Pen width is in page units, so every rule line is 0.1 mm wide.
        pn.Width = 0.1

        '表題
        fnt.Dispose()
        myFontSize = 12
        fnt = New Font(InsatuFont, myFontSize, FontStyle.Regular)
        W = "§４　床の大梁"
        sz = g.MeasureString(W, fnt, 5000, myRect)
        ' Centres the section title across the 180 mm table width. Its top edge is at PTop+5.
        XX = PLeft + (180 - sz.Width) / 2
        YY = PTop + 5
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        InjiTop = PTop + 12
        fnt.Dispose()
        myFontSize = 9
        fnt = New Font(InsatuFont, myFontSize, FontStyle.Regular)
        ' The height of "*" is measured once and reused as the line height for vertically centring
        ' each design-condition line. sz is not re-measured for those lines.
        W = "*"
        sz = g.MeasureString(W, fnt, 1000, myRect)
        W = "設計条件"
        XX = PLeft + 5
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        InjiTop = InjiTop + 3.5
        ' KihonSunpo = 91 selects the first set of dimension strings and any other value selects
        ' the second. The same test drives the spacing values in the table rows and in the rafter
        ' conditions.
        If KihonSunpo = 91 Then
            W = "適用範囲　：床の小梁間隔 1.820m"
        Else
            W = "適用範囲　：床の小梁間隔 2.000m"
        End If
        XX = PLeft + 5
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        InjiTop = InjiTop + 3.5
        W = "たわみ制限：固定＋積載荷重(600N/m2)に対してスパンの1/250以下"
        XX = PLeft + 5
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        InjiTop = InjiTop + 3.5
        ' The species line depends on whether OhbariKikaku equals the exact string "JAS規格材"; any
        ' other value prints the second text.
        If OhbariKikaku = "JAS規格材" Then
            W = "樹　　　種：目視等級区分（べいまつ・甲種１級）"
        Else
            W = "樹　　　種：針葉樹（べいまつ）"
        End If
        XX = PLeft + 5
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        ' Records the three header-row boundaries of the beam table: top border, +7 and +14. The
        ' vertical and horizontal grid lines drawn after the body use them to span either the full
        ' height or only the lower header rows.
        InjiTop = InjiTop + 5
        InjiWW1 = InjiTop
        InjiWW2 = InjiTop + 7
        InjiWW3 = InjiTop + 14
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "床の大梁間隔"
        sz = g.MeasureString(W, fnt, 5000, myRect)
        ' Header text is centred on column midpoints. The column edges are 0, 30, 60, 140 and 180
        ' mm from PLeft, giving midpoints at 15, 45, 100 and 160.
        XX = PLeft + 15 - sz.Width / 2
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        W = "床の大梁スパン"
        sz = g.MeasureString(W, fnt, 5000, myRect)
        XX = PLeft + 45 - sz.Width / 2
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        W = "床の大梁断面 b X h (mm)"
        sz = g.MeasureString(W, fnt, 5000, myRect)
        XX = PLeft + 100 - sz.Width / 2
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        W = "(参考値)"
        sz = g.MeasureString(W, fnt, 5000, myRect)
        XX = PLeft + 160 - sz.Width / 2
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        InjiTop = InjiTop + 7
        W = "(m)"
        sz = g.MeasureString(W, fnt, 5000, myRect)
        XX = PLeft + 15 - sz.Width / 2
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        ' Reuses the size of "(m)" measured just above, because the same unit label is printed
        ' under the span column.
        XX = PLeft + 45 - sz.Width / 2
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        W = OhbariKikaku
        sz = g.MeasureString(W, fnt, 5000, myRect)
        XX = PLeft + 100 - sz.Width / 2
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        W = "長期反力"
        sz = g.MeasureString(W, fnt, 5000, myRect)
        XX = PLeft + 160 - sz.Width / 2
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        InjiTop = InjiTop + 7
        W = "強度による断面"
        sz = g.MeasureString(W, fnt, 5000, myRect)
        ' The third header row splits the 60–140 section column at 100. The two sub-headings are
        ' centred at 80 and 120.
        XX = PLeft + 80 - sz.Width / 2
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        W = "たわみ制限による断面"
        sz = g.MeasureString(W, fnt, 5000, myRect)
        XX = PLeft + 120 - sz.Width / 2
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        W = "R (N)"
        sz = g.MeasureString(W, fnt, 5000, myRect)
        XX = PLeft + 160 - sz.Width / 2
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        ' Header rows sit at T+3.5, T+10.5 and T+17.5, where T is InjiWW1. This rule at T+21
        ' closes the header, and the first body row starts 3.5 mm lower.
        InjiTop = InjiTop + 3.5
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        ' i chooses one of three beam-spacing groups, and each group holds three body rows indexed
        ' by j. A group is skipped entirely when its checkbox is off.
        For i = 0 To 2
            If i = 0 And BuzaiMain.Check床大梁２７３０.Checked = False Then
                Continue For
            ElseIf i = 1 And BuzaiMain.Check床大梁３６４０.Checked = False Then
                Continue For
            ElseIf i = 2 And BuzaiMain.Check床大梁４５５０.Checked = False Then
                Continue For
            End If

            ' The spacing label for group i is printed once, in the first column, on the row where
            ' the group starts.
            If i = 0 Then
                If KihonSunpo = 91 Then
                    W = "2.730"
                Else
                    W = "3.000"
                End If
            End If

            If i = 1 Then
                If KihonSunpo = 91 Then
                    W = "3.640"
                Else
                    W = "4.000"
                End If
            End If

            If i = 2 Then
                If KihonSunpo = 91 Then
                    W = "4.550"
                Else
                    W = "5.000"
                End If
            End If
            sz = g.MeasureString(W, fnt, 5000, myRect)
            XX = PLeft + 15 - sz.Width / 2
            YY = InjiTop - sz.Height / 2
            g.DrawString(W, fnt, Brushes.Black, XX, YY)
            ' The cell data comes from index i*3+j of the second array dimension. The first index
            ' selects the column: 0 is the span (left-aligned at PLeft+38), 1 is the strength
            ' section (centred at 80), 2 is the deflection section (centred at 120) and 3 is the
            ' reaction (right-aligned at 164).
            For j = 0 To 2
                If BuzaiMain.Check床大梁断１０５.Checked = True Then
                    W = OhbariHyo1(0, i * 3 + j)
                    sz = g.MeasureString(W, fnt, 5000, myRect)
                    XX = PLeft + 38
                    YY = InjiTop - sz.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, XX, YY)

                    W = OhbariHyo1(1, i * 3 + j)
                    sz = g.MeasureString(W, fnt, 5000, myRect)
                    XX = PLeft + 80 - sz.Width / 2
                    YY = InjiTop - sz.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, XX, YY)

                    W = OhbariHyo1(2, i * 3 + j)
                    sz = g.MeasureString(W, fnt, 5000, myRect)
                    XX = PLeft + 120 - sz.Width / 2
                    YY = InjiTop - sz.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, XX, YY)

                    W = OhbariHyo1(3, i * 3 + j)
                    sz = g.MeasureString(W, fnt, 5000, myRect)
                    XX = PLeft + 164 - sz.Width
                    YY = InjiTop - sz.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, XX, YY)

                    ' When both section sizes are checked, the OhbariHyo1 row is printed first and
                    ' the cursor moves down 4 mm. The OhbariHyo2 row then goes underneath it
                    ' inside the same cell.
                    If BuzaiMain.Check床大梁断１２０.Checked = True Then
                        InjiTop = InjiTop + 4
                    End If
                End If

                ' For OhbariHyo2, the span and reaction are printed only when the 105 checkbox is
                ' off. With both sizes checked, the second line shows only the two section
                ' columns. With neither checked, the rows stay empty but the lines are still
                ' drawn.
                If BuzaiMain.Check床大梁断１２０.Checked = True Then
                    If BuzaiMain.Check床大梁断１０５.Checked = False Then
                        W = OhbariHyo2(0, i * 3 + j)
                        sz = g.MeasureString(W, fnt, 5000, myRect)
                        XX = PLeft + 38
                        YY = InjiTop - sz.Height / 2
                        g.DrawString(W, fnt, Brushes.Black, XX, YY)
                    End If

                    W = OhbariHyo2(1, i * 3 + j)
                    sz = g.MeasureString(W, fnt, 5000, myRect)
                    XX = PLeft + 80 - sz.Width / 2
                    YY = InjiTop - sz.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, XX, YY)

                    W = OhbariHyo2(2, i * 3 + j)
                    sz = g.MeasureString(W, fnt, 5000, myRect)
                    XX = PLeft + 120 - sz.Width / 2
                    YY = InjiTop - sz.Height / 2
                    g.DrawString(W, fnt, Brushes.Black, XX, YY)

                    If BuzaiMain.Check床大梁断１０５.Checked = False Then
                        W = OhbariHyo2(3, i * 3 + j)
                        sz = g.MeasureString(W, fnt, 5000, myRect)
                        XX = PLeft + 164 - sz.Width
                        YY = InjiTop - sz.Height / 2
                        g.DrawString(W, fnt, Brushes.Black, XX, YY)
                    End If
                End If
                ' Separators between the j rows start at PLeft+30, so the spacing column reads as
                ' one merged cell per group. The two 3.5 mm steps give a 7 mm row pitch.
                If j < 2 Then
                    InjiTop = InjiTop + 3.5
                    g.DrawLine(pn, PLeft + 30, InjiTop, PLeft + 180, InjiTop)
                    InjiTop = InjiTop + 3.5
                End If
            Next j

            ' A full-width separator is drawn only if a later group is still checked, so no rule
            ' doubles the bottom border. For example, with only groups 0 and 2 checked, i=0 draws
            ' a separator, i=1 is skipped by Continue For, and i=2 falls through to the bottom
            ' border.
            If i < 2 Then
                If i = 0 And BuzaiMain.Check床大梁３６４０.Checked = False And BuzaiMain.Check床大梁４５５０.Checked = False Then
                    Exit For
                ElseIf i = 1 And BuzaiMain.Check床大梁４５５０.Checked = False Then
                    Exit For
                End If
                InjiTop = InjiTop + 3.5
                g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)
                InjiTop = InjiTop + 3.5
            End If

        Next i

        InjiTop = InjiTop + 3.5
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' The vertical lines at 0, 30, 60, 140 and 180 span the full table height from InjiWW1.
        ' The line at 100 starts at InjiWW3, so it divides only the strength and deflection
        ' sub-columns. The horizontals at InjiWW2 and InjiWW3 run only across the 60–140 section
        ' block.
        g.DrawLine(pn, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(pn, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        g.DrawLine(pn, PLeft + 30, InjiWW1, PLeft + 30, InjiTop)
        g.DrawLine(pn, PLeft + 60, InjiWW1, PLeft + 60, InjiTop)
        g.DrawLine(pn, PLeft + 100, InjiWW3, PLeft + 100, InjiTop)
        g.DrawLine(pn, PLeft + 140, InjiWW1, PLeft + 140, InjiTop)
        g.DrawLine(pn, PLeft + 60, InjiWW2, PLeft + 140, InjiWW2)
        g.DrawLine(pn, PLeft + 60, InjiWW3, PLeft + 140, InjiWW3)

        InjiTop = InjiTop + 3.5
        W = "※固定荷重＋積載荷重(1300N/m2)に対する反力を示す。"
        sz = g.MeasureString(W, fnt, 5000, myRect)
        ' The footnote is right-aligned to the table's right edge at PLeft+180.
        XX = PLeft + 180 - sz.Width
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        ' Unlike the first title, this title is vertically centred on the cursor, placed 10 mm
        ' below the footnote.
        InjiTop = InjiTop + 10
        fnt.Dispose()
        myFontSize = 12
        fnt = New Font(InsatuFont, myFontSize, FontStyle.Regular)
        W = "§５　垂　木"
        sz = g.MeasureString(W, fnt, 5000, myRect)
        XX = PLeft + (180 - sz.Width) / 2
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)


        InjiTop = InjiTop + 7
        fnt.Dispose()
        myFontSize = 9
        fnt = New Font(InsatuFont, myFontSize, FontStyle.Regular)
        W = "*"
        sz = g.MeasureString(W, fnt, 1000, myRect)
        W = "設計条件"
        XX = PLeft + 5
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        InjiTop = InjiTop + 3.5
        ' Both branches print four lines and leave the cursor 3.5 mm below the last one. They
        ' differ only in the region text and the snow-load deflection wording, so the Fsys lines
        ' that follow continue at the same pitch either way.
        If ChiikiMokuzai = "一般地" Then
            W = "適用範囲　：一般地(屋根勾配による積雪荷重の低減あり)"
            XX = PLeft + 5
            YY = InjiTop - sz.Height / 2
            g.DrawString(W, fnt, Brushes.Black, XX, YY)
            InjiTop = InjiTop + 3.5
            If KihonSunpo = 91 Then
                W = "　　　　　　垂木間隔 0.455m"
            Else
                W = "　　　　　　垂木間隔 0.500m"
            End If
            XX = PLeft + 5
            YY = InjiTop - sz.Height / 2
            g.DrawString(W, fnt, Brushes.Black, XX, YY)

            InjiTop = InjiTop + 3.5
            W = "たわみ制限：固定荷重に対してスパンの1/150以下"
            XX = PLeft + 5
            YY = InjiTop - sz.Height / 2
            g.DrawString(W, fnt, Brushes.Black, XX, YY)

            InjiTop = InjiTop + 3.5
            W = "　　　　　　固定＋積雪荷重に対してスパンの1/100以下"
            XX = PLeft + 5
            YY = InjiTop - sz.Height / 2
            g.DrawString(W, fnt, Brushes.Black, XX, YY)
            InjiTop = InjiTop + 3.5
        Else
            W = "適用範囲　：多雪区域(屋根勾配による積雪荷重の低減あり)"
            XX = PLeft + 5
            YY = InjiTop - sz.Height / 2
            g.DrawString(W, fnt, Brushes.Black, XX, YY)
            InjiTop = InjiTop + 3.5
            If KihonSunpo = 91 Then
                W = "　　　　　　垂木間隔 0.455m"
            Else
                W = "　　　　　　垂木間隔 0.500m"
            End If
            XX = PLeft + 5
            YY = InjiTop - sz.Height / 2
            g.DrawString(W, fnt, Brushes.Black, XX, YY)

            InjiTop = InjiTop + 3.5
            W = "たわみ制限：固定荷重に対してスパンの1/150以下"
            XX = PLeft + 5
            YY = InjiTop - sz.Height / 2
            g.DrawString(W, fnt, Brushes.Black, XX, YY)

            InjiTop = InjiTop + 3.5
            W = "　　　　　　固定＋積雪荷重×０．７に対してスパンの1/100以下"
            XX = PLeft + 5
            YY = InjiTop - sz.Height / 2
            g.DrawString(W, fnt, Brushes.Black, XX, YY)
            InjiTop = InjiTop + 3.5
        End If
        W = "　　　Fsys：荷重を分散して負担する目的で並列して設けた部材(根太)の曲げに対する基準強度の割増係数"
        XX = PLeft + 5
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        InjiTop = InjiTop + 3.5
        W = "　　　　　　Fsys=1.25　並列した部材に構造用合板又はこれと同等以上の面材をはる場合"
        XX = PLeft + 5
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        InjiTop = InjiTop + 3.5
        W = "　　　　　　Fsys=1.15　上記1.25の場合以外"
        XX = PLeft + 5
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        InjiTop = InjiTop + 3.5
        W = "　　　　　　Fsys=1.00　割増なし"
        XX = PLeft + 5
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        InjiTop = InjiTop + 3.5
        If TarukiKikaku = "JAS規格材" Then
            W = "樹　　　種：目視等級区分（すぎ・甲種２級）"
        Else
            W = "樹　　　種：針葉樹（すぎ）"
        End If
        XX = PLeft + 5
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        InjiTop = InjiTop + 5
        ' Same header-row bookkeeping as the beam table: top border, +7 and +14. The column edges
        ' here are 0, 20, 40, 60, 82, 104, 126, 148 and 180.
        InjiWW1 = InjiTop
        InjiWW2 = InjiTop + 7
        InjiWW3 = InjiTop + 14
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "建設地"
        sz = g.MeasureString(W, fnt, 5000, myRect)
        XX = PLeft + 10 - sz.Width / 2
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        W = "屋根葺の"
        sz = g.MeasureString(W, fnt, 5000, myRect)
        XX = PLeft + 30 - sz.Width / 2
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        W = "樹　種"
        sz = g.MeasureString(W, fnt, 5000, myRect)
        XX = PLeft + 50 - sz.Width / 2
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        W = "垂木断面"
        sz = g.MeasureString(W, fnt, 5000, myRect)
        XX = PLeft + 73 - sz.Width / 2
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        W = "許容垂木スパン (m)"
        sz = g.MeasureString(W, fnt, 5000, myRect)
        ' The span heading is centred at 131, the middle of the 82–180 block. In the next row it
        ' splits into a strength part (82–148, centred at 115) and a deflection part (148–180,
        ' centred at 164).
        XX = PLeft + 131 - sz.Width / 2
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        InjiTop = InjiTop + 7
        W = "(積雪量)"
        sz = g.MeasureString(W, fnt, 5000, myRect)
        XX = PLeft + 10 - sz.Width / 2
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        W = "種別・勾配"
        sz = g.MeasureString(W, fnt, 5000, myRect)
        XX = PLeft + 30 - sz.Width / 2
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        W = "b X h (mm)"
        sz = g.MeasureString(W, fnt, 5000, myRect)
        XX = PLeft + 70 - sz.Width / 2
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        W = "強度による場合"
        sz = g.MeasureString(W, fnt, 5000, myRect)
        XX = PLeft + 115 - sz.Width / 2
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        W = "たわみ制限の場合"
        sz = g.MeasureString(W, fnt, 5000, myRect)
        XX = PLeft + 164 - sz.Width / 2
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        InjiTop = InjiTop + 7
        ' Labels the three strength sub-columns at 93, 115 and 137 (PLeft+93+22*j). These are the
        ' midpoints of 82–104, 104–126 and 126–148.
        For j = 0 To 2
            If j = 0 Then
                W = "Fsys=1.00"
            End If
            If j = 1 Then
                W = "Fsys=1.15"
            End If
            If j = 2 Then
                W = "Fsys=1.25"
            End If
            sz = g.MeasureString(W, fnt, 5000, myRect)
            XX = PLeft + 93 + 22 * j - sz.Width / 2
            YY = InjiTop - sz.Height / 2
            g.DrawString(W, fnt, Brushes.Black, XX, YY)
        Next j

        InjiTop = InjiTop + 3.5
        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' The first body row starts at T+24.5, where T is InjiWW1.
        InjiTop = InjiTop + 3.5
        W = ChiikiMokuzai
        sz = g.MeasureString(W, fnt, 5000, myRect)
        XX = PLeft + 10 - sz.Width / 2
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)
        ' The first column stacks three values at offsets +0, +4 and +8 mm: region, snow amount
        ' and grade. The roofing column below stacks two, at +0 and +4.
        W = "(" & SekisetuMokuzai & ")"
        sz = g.MeasureString(W, fnt, 5000, myRect)
        XX = PLeft + 10 - sz.Width / 2
        YY = InjiTop + 4 - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        W = TokyuMokuzai
        sz = g.MeasureString(W, fnt, 5000, myRect)
        XX = PLeft + 10 - sz.Width / 2
        YY = InjiTop + 8 - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        W = YaneSiage
        sz = g.MeasureString(W, fnt, 5000, myRect)
        XX = PLeft + 30 - sz.Width / 2
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)
        ' The pitch range depends on whether YaneSiage is exactly "瓦葺"; every other roofing value
        ' gets the second range.
        If YaneSiage = "瓦葺" Then
            W = "4/10-5/10"
        Else
            W = "4/10-6/10"
        End If
        sz = g.MeasureString(W, fnt, 5000, myRect)
        XX = PLeft + 30 - sz.Width / 2
        YY = InjiTop + 4 - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)

        W = TarukiKikaku
        sz = g.MeasureString(W, fnt, 5000, myRect)
        XX = PLeft + 50 - sz.Width / 2
        YY = InjiTop - sz.Height / 2
        g.DrawString(W, fnt, Brushes.Black, XX, YY)
        ' count holds the number of rafter sizes printed so far. It is used to place each row 4 mm
        ' below the previous one and to size the table afterwards.
        count = 0
        For i = 0 To 5
            If i = 0 And BuzaiMain.Check垂木断４５.Checked = False Then
                Continue For
            ElseIf i = 1 And BuzaiMain.Check垂木断６０.Checked = False Then
                Continue For
            ElseIf i = 2 And BuzaiMain.Check垂木断７５.Checked = False Then
                Continue For
            ElseIf i = 3 And BuzaiMain.Check垂木断９０.Checked = False Then
                Continue For
            ElseIf i = 4 And BuzaiMain.Check垂木断１０５.Checked = False Then
                Continue For
            ElseIf i = 5 And BuzaiMain.Check垂木断１２０.Checked = False Then
                Continue For
            End If
            If count > 0 Then
                InjiTop = InjiTop + 4
            End If
            count = count + 1
            ' TarukiHyo(0,i) is the section, left-aligned at PLeft+64. Indices 1 to 3 land at 93,
            ' 115 and 137, matching the three Fsys sub-columns. Index 4 goes in the deflection
            ' column at 164.
            W = TarukiHyo(0, i)
            sz = g.MeasureString(W, fnt, 5000, myRect)
            XX = PLeft + 64
            YY = InjiTop - sz.Height / 2
            g.DrawString(W, fnt, Brushes.Black, XX, YY)
            For j = 1 To 3
                W = TarukiHyo(j, i)
                sz = g.MeasureString(W, fnt, 5000, myRect)
                XX = PLeft + 71 + 22 * j - sz.Width / 2
                YY = InjiTop - sz.Height / 2
                g.DrawString(W, fnt, Brushes.Black, XX, YY)
            Next j
            W = TarukiHyo(4, i)
            sz = g.MeasureString(W, fnt, 5000, myRect)
            XX = PLeft + 164 - sz.Width / 2
            YY = InjiTop - sz.Height / 2
            g.DrawString(W, fnt, Brushes.Black, XX, YY)
        Next i
        ' The stacked first-column cells reach T+32.5, so the table is given a minimum height.
        ' With fewer than three rows the bottom becomes InjiWW3+20 = T+34. With three rows the
        ' last row sits at T+32.5 and the border at T+36; more rows push the border lower.
        If count < 3 Then
            InjiTop = InjiWW3 + 20
        Else
            InjiTop = InjiTop + 3.5
        End If

        g.DrawLine(pn, PLeft, InjiTop, PLeft + 180, InjiTop)

        g.DrawLine(pn, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(pn, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        ' The lines at 104 and 126 start at InjiWW3, dividing only the Fsys sub-columns. The line
        ' at 148 starts at InjiWW2, separating strength from deflection. The horizontal at InjiWW2
        ' spans 82–180, while the one at InjiWW3 spans only 82–148.
        g.DrawLine(pn, PLeft + 20, InjiWW1, PLeft + 20, InjiTop)
        g.DrawLine(pn, PLeft + 40, InjiWW1, PLeft + 40, InjiTop)
        g.DrawLine(pn, PLeft + 60, InjiWW1, PLeft + 60, InjiTop)
        g.DrawLine(pn, PLeft + 82, InjiWW1, PLeft + 82, InjiTop)
        g.DrawLine(pn, PLeft + 104, InjiWW3, PLeft + 104, InjiTop)
        g.DrawLine(pn, PLeft + 126, InjiWW3, PLeft + 126, InjiTop)
        g.DrawLine(pn, PLeft + 148, InjiWW2, PLeft + 148, InjiTop)
        g.DrawLine(pn, PLeft + 82, InjiWW2, PLeft + 180, InjiWW2)
        g.DrawLine(pn, PLeft + 82, InjiWW3, PLeft + 148, InjiWW3)
        ' Releases the last font, the pen and the StringFormat. Earlier fonts were disposed each
        ' time they were replaced.
        fnt.Dispose()
        pn.Dispose()
        myRect.Dispose()
    End Sub
End Class
