Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the whole image on each call: it sizes the picture box, disposes the previous
    ''' Graphics and image, draws everything again, and releases the brush, font and string format
    ''' on every exit after they exist. The vertical cursor sCol (an Object, so its sums are
    ''' late-bound) moves down in steps of 10: a row's text is centred on sCol, 10 more gives that
    ''' row's bottom rule, and 10 more gives the next row's centre.
    ''' </summary>
    Private Sub SubBordHyo()

        Dim sCol As Object
        Dim AryFont As Font
        Dim stf As StringFormat
        Dim sizef As SizeF
        Dim stackrect1 As Rectangle
        Dim Lineflag As Integer
        Dim str As String
        Dim s As String
        Dim s2 As String
        Dim i As Integer
        Dim KubunHanten As Object
        Dim sy As Object
        Dim x1, y1 As Single
        Dim kpict As Bitmap
        Dim sglCol As System.Drawing.SolidBrush

        'サブボード
        sglCol = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 208, 255)))

        ' From here on, a statement that raises a runtime error is skipped and execution continues
        ' with the next one, so a failed lookup or conversion leaves its target variable with the
        ' value it already had, and drawing carries on.
        On Error Resume Next
        ' Runs before the board is sized and before any of the arrays used below are read.
        TosihasiraCHK()
        ShigutiSubBord.Visible = True
        ShigutiSubBord.BackColor = System.Drawing.Color.White
        ' The 147 pixels cover the label area that ends at x 100 plus 47 pixels of margin, and
        ' each column adds 40. Example: KenkokuSetugoCount = 3 gives 147 + 120 = 267 pixels, and
        ' the grid's right edge is at 100 + 3 * 40 = 220.
        ShigutiSubBord.Width = 147 + (KenkokuSetugoCount * 40)
        ' A height of 210 holds one table, whose last rule is at y 201. A height of 460 holds two
        ' tables, where the second table ends at y 428 and the legend starts at y 438.
        If ((JikuHyoji = 1) And XWidth2(0) = XWidth2(1) And HariXWidth2 = 0) Or _
            ((JikuHyoji = 2) And YWidth2(0) = YWidth2(1) And HariYWidth2 = 0) Then
            ShigutiSubBord.Height = 210
        Else
            ShigutiSubBord.Height = 460
        End If
        ' When Kaidate is 2, the method hides ShigutiMainBord and returns before any drawing,
        ' releasing only the brush, because the font and string format do not exist yet.
        If Kaidate = 2 Then
            ShigutiMainBord.Visible = False
            sglCol.Dispose()
            Exit Sub
        End If
        ' Fixed 9-point font; row spacing is a constant 20 pixels, so the text must stay roughly
        ' within one row for the centring below to look right.
        AryFont = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)
        stf = New StringFormat

        ' Stops when the bitmap would be too small to draw on, releasing all three GDI objects
        ' that have been created so far.
        If ShigutiSubBord.Width < 10 Then sglCol.Dispose() : AryFont.Dispose() : stf.Dispose() : Exit Sub
        If ShigutiSubBord.Height < 10 Then sglCol.Dispose() : AryFont.Dispose() : stf.Dispose() : Exit Sub

        ' The old Graphics and image are released before replacement so that repeated redraws do
        ' not keep earlier bitmaps alive. gSH is a field, so it outlives this call and is cleaned
        ' up on the next one.
        If gSH IsNot Nothing Then gSH.Dispose()
        If ShigutiSubBord.Image IsNot Nothing Then ShigutiSubBord.Image.Dispose()
        kpict = New Bitmap(ShigutiSubBord.Width, ShigutiSubBord.Height)
        ShigutiSubBord.Image = kpict
        ' All drawing below goes through gSH onto this bitmap rather than onto the control, so the
        ' picture box keeps showing the result without a repaint handler.
        gSH = Graphics.FromImage(ShigutiSubBord.Image)
        'アンチエイリアスを指定
        gSH.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit

        ' Chooses the title above the first table. The first-floor title is used for three cases:
        ' an X axis with equal XWidth2 entries and HariXWidth2 = 0, the same test on the Y side,
        ' or a diagonal axis whose type matches equal widths. Every other case gets the
        ' second-floor title. sCol is 4 in every branch and serves as the title's top edge.
        If (JikuHyoji = 1) And XWidth2(0) = XWidth2(1) And HariXWidth2 = 0 Then

            sCol = 4
            str = "１階柱軸力"

        ElseIf (JikuHyoji = 2) And YWidth2(0) = YWidth2(1) And HariYWidth2 = 0 Then
            sCol = 4
            str = "１階柱軸力"
        ElseIf JikuHyoji = 3 And (NanameSinData(NTori, 0) = 3 And XWidth2(0) = XWidth2(1) _
            Or NanameSinData(NTori, 0) = 4 And YWidth2(0) = YWidth2(1)) Then
            ' In the diagonal condition above, And binds tighter than Or, so it reads: type 3 with
            ' equal X widths, or type 4 with equal Y widths. HariXWidth2 and HariYWidth2 are not
            ' tested for this case.
            sCol = 4
            str = "１階柱軸力"
        Else
            sCol = 4
            str = "２階柱軸力"
        End If
        sizef = gSH.MeasureString(str, AryFont, 1000, stf)
        x1 = 17
        y1 = sCol
        gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)

        ' The same three-way single-table test is repeated here. Only the two-table case shades
        ' columns in the first table, and it uses KenkokuSetugo2 field 19.
        If (JikuHyoji = 1) And XWidth2(0) = XWidth2(1) And HariXWidth2 = 0 Then
            '1階通し柱以外は終了
        ElseIf (JikuHyoji = 2) And YWidth2(0) = YWidth2(1) And HariYWidth2 = 0 Then
            '1階通し柱以外は終了
        ElseIf JikuHyoji = 3 And (NanameSinData(NTori, 0) = 3 And XWidth2(0) = XWidth2(1) _
            Or NanameSinData(NTori, 0) = 4 And YWidth2(0) = YWidth2(1)) Then
            '1階通し柱以外は終了
        Else
            '----------------------------------------------
            '   １階通し柱セット
            '---------------------------------------------- 
            If KenkokuSetugoCount > 0 Then
                For i = 1 To KenkokuSetugoCount
                    ' Column i's rectangle runs from x 100 + (i - 1) * 40 to 100 + i * 40 and from
                    ' y 21 to 201, which is exactly the grid drawn later. It is filled first so
                    ' that text and lines land on top of it. Example: i = 2 fills x 140 to 180.
                    If KenkokuSetugo2(i, 19) = 1 Then
                        'ポールクッキー
                        stackrect1.X = 100 + ((i - 1) * 40)
                        stackrect1.Y = sCol + 17
                        stackrect1.Width = 40
                        stackrect1.Height = 180
                        'KenkokuSetuguでポールが有の部分を塗りつぶす
                        gSH.FillRectangle(sglCol, stackrect1)
                    End If
                Next
            End If
        End If

        ' sCol becomes 21, the top rule of the grid. sy keeps this value so the vertical lines
        ' drawn at the end start there.
        sCol = sCol + 17

        sy = sCol
        'メイン
        gSH.DrawLine(Pens.Black, 10, sCol, 100 + KenkokuSetugoCount * 40, sCol)

        ' Centre of the first data row: y 31.
        sCol = sCol + 10

        '-----------------------------
        '         見出し1（柱位置）
        '-----------------------------
        str = "柱の位置"
        sizef = gSH.MeasureString(str, AryFont, 1000, stf)
        x1 = 17
        ' Text is centred vertically on sCol by subtracting half its measured height, truncated by
        ' Int; every row label and cell below uses this same step.
        y1 = sCol - Int(sizef.Height / 2)
        gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)
        If KenkokuSetugoCount <> 0 Then
            ' KubunHanten records which array supplied the column's label, 1 for KenkokuSetugo1
            ' and 2 for KenkokuSetugo2, so the corner-column check after the label reads field 8
            ' from that same array. It is set only in branches that reach a label.
            KubunHanten = 0
            For i = 1 To KenkokuSetugoCount
                ' Val returns 0 for text that does not begin with a number, so s and s2 take field
                ' 15 only when that field is non-numeric. Example: "有" gives Val 0 and is copied,
                ' while "2" gives 2 and leaves the string empty. Later tests against "有" therefore
                ' select columns whose field 15 is exactly that text. Every row loop recomputes
                ' this pair the same way.
                s = ""
                If Val(KenkokuSetugo2(i, 15)) = 0 Then
                    s = KenkokuSetugo2(i, 15)
                End If
                s2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    s2 = KenkokuSetugo1(i, 15)
                End If

                ' The first two branches are the single-table cases and take their labels from
                ' KenkokuSetugo1; the last two take them from KenkokuSetugo2. X-prefixed names go
                ' with JikuHyoji 1 or diagonal type 3, and Y-prefixed names with 2 or type 4. VB
                ' And/Or evaluate both sides, so NanameSinData(NTori, 0) is read even when
                ' JikuHyoji is not 3.
                If ((JikuHyoji = 1 And HariXWidth2 = 0) Or _
                        (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And (XWidth2(0) = XWidth2(1)) Then
                    '2階の柱位置に１階柱位置と入れる
                    If s2 <> "有" Then GoTo hh01
                    ' An axis number of 0 skips the column entirely, so it gets neither a label
                    ' nor the corner note.
                    If KenkokuSetugo1(i, 0) = 0 Then GoTo hh01
                    ' Label sources, in order: the custom name in field 20 when that menu item is
                    ' checked, where "0" means a blank label. Otherwise "X" plus the axis number,
                    ' under the default item or when XJikumei is 0. Otherwise the bare number when
                    ' XJikumei is 3. Failing all of these, the name left in JikuNameHen by
                    ' JikumeiHenko.
                    If 任意軸名ToolStripMenuItem.Checked Then
                        '任意軸名で出力
                        If KenkokuSetugo1(i, 20) = "0" Then
                            str = ""
                        Else
                            str = KenkokuSetugo1(i, 20)
                        End If
                    Else
                        If デフォルトToolStripMenuItem.Checked Then
                            str = "X" & KenkokuSetugo1(i, 0)
                        Else
                            If XJikumei = 0 Then
                                str = "X" & KenkokuSetugo1(i, 0)
                            ElseIf XJikumei = 3 Then
                                str = KenkokuSetugo1(i, 0)
                            Else
                                ' JikumeiHoko (1 for X here) and JikumeiSuji are set just before
                                ' JikumeiHenko is called, and JikuNameHen is read right after the
                                ' call; keep that order when changing any of the four label
                                ' branches.
                                JikumeiHoko = 1
                                JikumeiSuji = CInt(KenkokuSetugo1(i, 0))
                                JikumeiHenko()
                                str = JikuNameHen
                            End If
                        End If
                    End If
                    KubunHanten = 1
                ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or _
                        (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And (YWidth2(0) = YWidth2(1)) Then
                    '2階の柱位置に１階柱位置と入れる
                    If s2 <> "有" Then GoTo hh01
                    If KenkokuSetugo1(i, 0) = 0 Then GoTo hh01
                    If 任意軸名ToolStripMenuItem.Checked Then
                        '任意軸名で出力
                        If KenkokuSetugo1(i, 20) = "0" Then
                            str = ""
                        Else
                            str = KenkokuSetugo1(i, 20)
                        End If
                    Else
                        If デフォルトToolStripMenuItem.Checked Then
                            str = "Y" & KenkokuSetugo1(i, 0)
                        Else
                            If YJikumei = 0 Then
                                str = "Y" & KenkokuSetugo1(i, 0)
                            ElseIf YJikumei = 3 Then
                                str = KenkokuSetugo1(i, 0)
                            Else
                                ' Y-axis counterpart of the branch above: it passes direction 2
                                ' and consults YJikumei instead of XJikumei.
                                JikumeiHoko = 2
                                JikumeiSuji = CInt(KenkokuSetugo1(i, 0))
                                JikumeiHenko()
                                str = JikuNameHen
                            End If
                        End If
                    End If
                    KubunHanten = 1
                ElseIf (JikuHyoji = 1 Or _
                         (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) Then
                    ' Two-table case: the first table shows KenkokuSetugo2, so presence is tested
                    ' on s, which comes from KenkokuSetugo2 field 15, instead of s2.
                    If s <> "有" Then GoTo hh01
                    If KenkokuSetugo2(i, 0) = 0 Then GoTo hh01
                    If 任意軸名ToolStripMenuItem.Checked Then
                        '任意軸名で出力
                        If KenkokuSetugo2(i, 20) = "0" Then
                            str = ""
                        Else
                            str = KenkokuSetugo2(i, 20)
                        End If
                    Else
                        If デフォルトToolStripMenuItem.Checked Then
                            str = "X" & KenkokuSetugo2(i, 0)
                        Else
                            If XJikumei = 0 Then
                                str = "X" & KenkokuSetugo2(i, 0)
                            ElseIf XJikumei = 3 Then
                                str = KenkokuSetugo2(i, 0)
                            Else
                                JikumeiHoko = 1
                                JikumeiSuji = CInt(KenkokuSetugo2(i, 0))
                                JikumeiHenko()
                                str = JikuNameHen
                            End If
                        End If
                    End If
                    KubunHanten = 2
                ElseIf (JikuHyoji = 2 Or _
                         (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) Then

                    If s <> "有" Then GoTo hh01
                    If KenkokuSetugo2(i, 0) = 0 Then GoTo hh01
                    If 任意軸名ToolStripMenuItem.Checked Then
                        '任意軸名で出力
                        If KenkokuSetugo2(i, 20) = "0" Then
                            str = ""
                        Else
                            str = KenkokuSetugo2(i, 20)
                        End If
                    Else
                        If デフォルトToolStripMenuItem.Checked Then
                            str = "Y" & KenkokuSetugo2(i, 0)
                        Else
                            If YJikumei = 0 Then
                                str = "Y" & KenkokuSetugo2(i, 0)
                            ElseIf YJikumei = 3 Then
                                str = KenkokuSetugo2(i, 0)
                            Else
                                JikumeiHoko = 2
                                JikumeiSuji = CInt(KenkokuSetugo2(i, 0))
                                JikumeiHenko()
                                str = JikuNameHen
                            End If
                        End If
                    End If
                    KubunHanten = 2
                End If
                sizef = gSH.MeasureString(str, AryFont, 1000, stf)
                ' Centres the label in column i: x1 = right edge - (width + 40) / 2, which equals
                ' left edge + (40 - width) / 2. Example: i = 2 with a 20-pixel label gives 180 -
                ' 30 = 150, so the text spans 150 to 170 inside the column's 140 to 180. A label
                ' wider than 40 pixels spills equally into both neighbours.
                x1 = 100 + (i * 40) - (Int(sizef.Width + 40)) / 2
                y1 = sCol - Int(sizef.Height / 2)
                gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)

                If KubunHanten = 1 Then
                    ' A column whose field 8, the value later shown in the B row, equals exactly
                    ' 0.8 also gets the note 出隅柱. The note is centred 20 pixels higher than the
                    ' label, at y 11, in the band between the title and the top rule.
                    If KenkokuSetugo1(i, 8) = 0.8 Then
                        str = "出隅柱"
                        sizef = gSH.MeasureString(str, AryFont, 1000, stf)
                        x1 = 100 + (i * 40) - (Int(sizef.Width + 40)) / 2
                        y1 = sCol - 20 - Int(sizef.Height / 2)
                        gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)
                    End If
                ElseIf KubunHanten = 2 Then
                    If KenkokuSetugo2(i, 8) = 0.8 Then
                        str = "出隅柱"
                        sizef = gSH.MeasureString(str, AryFont, 1000, stf)
                        x1 = 100 + (i * 40) - (Int(sizef.Width + 40)) / 2
                        y1 = sCol - 20 - Int(sizef.Height / 2)
                        gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)
                    End If
                End If
hh01:
            Next i
        End If
        ' Bottom rule of the position row at y 41; the next row's centre is at y 51.
        sCol = sCol + 10
        gSH.DrawLine(Pens.Black, 10, sCol, 100 + KenkokuSetugoCount * 40, sCol)

        sCol = sCol + 10
        '-----------------------------
        '         見出し2（壁量）
        '-----------------------------

        If ((JikuHyoji = 1 And HariXWidth2 = 0) Or _
            (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And (XWidth2(0) = XWidth2(1)) Then
            ' Row labels end in 1 when the table shows KenkokuSetugo1 and in 2 when it shows
            ' KenkokuSetugo2; the B, L and N rows use the same three-way test.
            str = "A1"
        ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or _
            (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And (YWidth2(0) = YWidth2(1)) Then
            str = "A1"
        Else
            str = "A2"
        End If

        sizef = gSH.MeasureString(str, AryFont, 1000, stf)
        x1 = 17
        y1 = sCol - Int(sizef.Height / 2)
        gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)

        If KenkokuSetugoCount <> 0 Then
            For i = 1 To KenkokuSetugoCount
                s = ""
                If Val(KenkokuSetugo2(i, 15)) = 0 Then
                    s = KenkokuSetugo2(i, 15)
                End If
                s2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    s2 = KenkokuSetugo1(i, 15)
                End If

                ' The single-table cases read KenkokuSetugo1 and need s2 = "有"; otherwise the cell
                ' reads KenkokuSetugo2 and needs s = "有". A skipped column jumps straight to Next
                ' and its cell stays empty.
                If ((JikuHyoji = 1 And HariXWidth2 = 0) Or _
                    (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And (XWidth2(0) = XWidth2(1)) Then

                    If s2 <> "有" Then GoTo h04
                    ' The A row uses field 6. The "0.00" format gives two decimals, so 1.5 is
                    ' shown as 1.50.
                    str = Format(KenkokuSetugo1(i, 6), "0.00")
                ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or _
                    (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And (YWidth2(0) = YWidth2(1)) Then

                    If s2 <> "有" Then GoTo h04
                    str = Format(KenkokuSetugo1(i, 6), "0.00")
                Else

                    If s = "有" Then
                        str = Format(KenkokuSetugo2(i, 6), "0.00")
                    Else
                        GoTo h04
                    End If
                End If
                sizef = gSH.MeasureString(str, AryFont, 1000, stf)
                ' Right-aligns the value against column i's right edge at 100 + i * 40 with no
                ' padding. Example: a 30-pixel value in column 1 starts at x 110 and ends on the
                ' divider at 140.
                x1 = 100 + (i * 40) - sizef.Width
                y1 = sCol - Int(sizef.Height / 2)
                gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)
h04:
            Next i
        End If

        ' Bottom rule of the A row at y 61; each later row repeats this +10 rule, +10 centre
        ' pattern.
        sCol = sCol + 10
        gSH.DrawLine(Pens.Black, 10, sCol, 100 + KenkokuSetugoCount * 40, sCol)

        sCol = sCol + 10
        '-----------------------------
        '         見出し3（補正）
        '-----------------------------

        str = "α　補正"
        sizef = gSH.MeasureString(str, AryFont, 1000, stf)
        x1 = 17
        y1 = sCol - Int(sizef.Height / 2)
        gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)

        If KenkokuSetugoCount <> 0 Then
            For i = 1 To KenkokuSetugoCount
                s = ""
                If Val(KenkokuSetugo2(i, 15)) = 0 Then
                    s = KenkokuSetugo2(i, 15)
                End If
                s2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    s2 = KenkokuSetugo1(i, 15)
                End If
                If ((JikuHyoji = 1 And HariXWidth2 = 0) Or _
                    (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And (XWidth2(0) = XWidth2(1)) Then
                    If s2 <> "有" Then GoTo h05
                    ' The α row uses field 7 and selects the array by the same rule as the A row.
                    str = Format(KenkokuSetugo1(i, 7), "0.00")
                ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or _
                    (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And (YWidth2(0) = YWidth2(1)) Then
                    If s2 <> "有" Then GoTo h05
                    str = Format(KenkokuSetugo1(i, 7), "0.00")

                Else
                    If s = "有" Then
                        str = Format(KenkokuSetugo2(i, 7), "0.00")
                    Else
                        GoTo h05
                    End If
                End If
                sizef = gSH.MeasureString(str, AryFont, 1000, stf)
                x1 = 100 + (i * 40) - sizef.Width
                y1 = sCol - Int(sizef.Height / 2)
                gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)
h05:
            Next i
        End If

        sCol = sCol + 10
        gSH.DrawLine(Pens.Black, 10, sCol, 100 + KenkokuSetugoCount * 40, sCol)

        sCol = sCol + 10
        '-----------------------------
        '        見出し4（脚線）
        '-----------------------------
        If ((JikuHyoji = 1 And HariXWidth2 = 0) Or _
            (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And (XWidth2(0) = XWidth2(1)) Then
            str = "B1"
        ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or _
            (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And (YWidth2(0) = YWidth2(1)) Then
            str = "B1"
        Else
            str = "B2"
        End If
        sizef = gSH.MeasureString(str, AryFont, 1000, stf)
        x1 = 17
        y1 = sCol - Int(sizef.Height / 2)
        gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)

        If KenkokuSetugoCount <> 0 Then

            For i = 1 To KenkokuSetugoCount
                s = ""
                If Val(KenkokuSetugo2(i, 15)) = 0 Then
                    s = KenkokuSetugo2(i, 15)
                End If
                s2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    s2 = KenkokuSetugo1(i, 15)
                End If
                If ((JikuHyoji = 1 And HariXWidth2 = 0) Or _
                    (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And (XWidth2(0) = XWidth2(1)) Then
                    If s2 <> "有" Then GoTo h06
                    ' The B row uses field 8, the same field the position row compares with 0.8.
                    str = Format(KenkokuSetugo1(i, 8), "0.00")
                ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or _
                    (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And (YWidth2(0) = YWidth2(1)) Then

                    If s2 <> "有" Then GoTo h06
                    str = Format(KenkokuSetugo1(i, 8), "0.00")
                Else
                    If s = "有" Then
                        str = Format(KenkokuSetugo2(i, 8), "0.00")
                    Else
                        GoTo h06
                    End If
                End If
                sizef = gSH.MeasureString(str, AryFont, 1000, stf)
                x1 = 100 + (i * 40) - sizef.Width
                y1 = sCol - Int(sizef.Height / 2)
                gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)
h06:
            Next i
        End If

        sCol = sCol + 10
        gSH.DrawLine(Pens.Black, 10, sCol, 100 + KenkokuSetugoCount * 40, sCol)

        sCol = sCol + 10
        '-----------------------------
        '          見出し5(抜長さ）
        '-----------------------------
        If ((JikuHyoji = 1 And HariXWidth2 = 0) Or _
            (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And (XWidth2(0) = XWidth2(1)) Then
            str = "L1"
        ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or _
            (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And (YWidth2(0) = YWidth2(1)) Then
            str = "L1"
        Else
            str = "L2"
        End If
        sizef = gSH.MeasureString(str, AryFont, 1000, stf)
        x1 = 17
        y1 = sCol - Int(sizef.Height / 2)
        gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)

        If KenkokuSetugoCount <> 0 Then
            For i = 1 To KenkokuSetugoCount
                s = ""
                If Val(KenkokuSetugo2(i, 15)) = 0 Then
                    s = KenkokuSetugo2(i, 15)
                End If
                s2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    s2 = KenkokuSetugo1(i, 15)
                End If
                If ((JikuHyoji = 1 And HariXWidth2 = 0) Or _
                    (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And (XWidth2(0) = XWidth2(1)) Then
                    If s2 <> "有" Then GoTo h07
                    ' The L row uses field 9, with the same array selection and right alignment.
                    str = Format(KenkokuSetugo1(i, 9), "0.00")
                ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or _
                    (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And (YWidth2(0) = YWidth2(1)) Then

                    If s2 <> "有" Then GoTo h07
                    str = Format(KenkokuSetugo1(i, 9), "0.00")
                Else
                    If s = "有" Then
                        str = Format(KenkokuSetugo2(i, 9), "0.00")
                    Else
                        GoTo h07
                    End If
                End If
                sizef = gSH.MeasureString(str, AryFont, 1000, stf)
                x1 = 100 + (i * 40) - sizef.Width
                y1 = sCol - Int(sizef.Height / 2)
                gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)
h07:
            Next i
        End If

        sCol = sCol + 10
        gSH.DrawLine(Pens.Black, 10, sCol, 100 + KenkokuSetugoCount * 40, sCol)

        sCol = sCol + 10
        '-----------------------------
        '         見出し6（設計のN1)
        '-----------------------------
        If ((JikuHyoji = 1 And HariXWidth2 = 0) Or _
            (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And (XWidth2(0) = XWidth2(1)) Then
            str = "N1　値"
        ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or _
            (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And (YWidth2(0) = YWidth2(1)) Then
            str = "N1　値"
        Else
            str = "N2　値"
        End If
        sizef = gSH.MeasureString(str, AryFont, 1000, stf)
        x1 = 17
        y1 = sCol - Int(sizef.Height / 2)
        gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)

        If KenkokuSetugoCount <> 0 Then
            For i = 1 To KenkokuSetugoCount
                s = ""
                If Val(KenkokuSetugo2(i, 15)) = 0 Then
                    s = KenkokuSetugo2(i, 15)
                End If
                s2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    s2 = KenkokuSetugo1(i, 15)
                End If
                If ((JikuHyoji = 1 And HariXWidth2 = 0) Or _
                    (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And (XWidth2(0) = XWidth2(1)) Then
                    If s2 <> "有" Then GoTo h08
                    ' The N row uses field 10.
                    str = Format(KenkokuSetugo1(i, 10), "0.00")
                ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or _
                    (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And (YWidth2(0) = YWidth2(1)) Then
                    If s2 <> "有" Then GoTo h08
                    str = Format(KenkokuSetugo1(i, 10), "0.00")
                Else
                    If s = "有" Then
                        str = Format(KenkokuSetugo2(i, 10), "0.00")
                    Else
                        GoTo h08
                    End If

                End If
                sizef = gSH.MeasureString(str, AryFont, 1000, stf)
                x1 = 100 + (i * 40) - sizef.Width
                y1 = sCol - Int(sizef.Height / 2)
                gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)
h08:
            Next i
        End If

        sCol = sCol + 10
        gSH.DrawLine(Pens.Black, 10, sCol, 100 + KenkokuSetugoCount * 40, sCol)

        sCol = sCol + 10
        '-----------------------------
        '        見出し7（N1+N2)
        '-----------------------------

        str = "N1 + N2"
        sizef = gSH.MeasureString(str, AryFont, 1000, stf)
        x1 = 17
        y1 = sCol - Int(sizef.Height / 2)
        gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)

        If KenkokuSetugoCount <> 0 Then
            For i = 1 To KenkokuSetugoCount
                s = ""
                If Val(KenkokuSetugo2(i, 15)) = 0 Then
                    s = KenkokuSetugo2(i, 15)
                End If
                s2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    s2 = KenkokuSetugo1(i, 15)
                End If
                If ((JikuHyoji = 1 And HariXWidth2 = 0) Or _
                    (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And (XWidth2(0) = XWidth2(1)) Then
                    If s2 <> "有" Then GoTo h09
                    ' The N1 + N2 row shows field 11 as stored; no sum is computed here.
                    str = Format(KenkokuSetugo1(i, 11), "0.00")
                ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or _
                    (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And (YWidth2(0) = YWidth2(1)) Then
                    If s2 <> "有" Then GoTo h09
                    str = Format(KenkokuSetugo1(i, 11), "0.00")
                Else
                    If s = "有" Then
                        str = Format(KenkokuSetugo2(i, 11), "0.00")
                    Else
                        GoTo h09
                    End If

                End If
                sizef = gSH.MeasureString(str, AryFont, 1000, stf)
                x1 = 100 + (i * 40) - sizef.Width
                y1 = sCol - Int(sizef.Height / 2)
                gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)
h09:
            Next i
        End If

        sCol = sCol + 10
        gSH.DrawLine(Pens.Black, 10, sCol, 100 + KenkokuSetugoCount * 40, sCol)

        sCol = sCol + 10
        '-----------------------------
        '　見出し（接合耐力)
        '-----------------------------
        str = "接合耐力 (kN)"
        sizef = gSH.MeasureString(str, AryFont, 1000, stf)
        x1 = 17
        y1 = sCol - Int(sizef.Height / 2)
        gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)

        If KenkokuSetugoCount <> 0 Then

            For i = 1 To KenkokuSetugoCount
                s = ""
                If Val(KenkokuSetugo2(i, 15)) = 0 Then
                    s = KenkokuSetugo2(i, 15)
                End If
                s2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    s2 = KenkokuSetugo1(i, 15)
                End If
                If ((JikuHyoji = 1 And HariXWidth2 = 0) Or _
                    (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And (XWidth2(0) = XWidth2(1)) Then
                    If s2 <> "有" Then GoTo h02
                    ' The strength row uses field 12 with one decimal. Its position is measured
                    ' with "*" appended, but the text is drawn without the asterisk, so the number
                    ' ends one asterisk-width short of the column edge.
                    str = Format(KenkokuSetugo1(i, 12), "0.0") & "*"
                    sizef = gSH.MeasureString(str, AryFont, 1000, stf)
                    x1 = 100 + (i * 40) - sizef.Width
                    y1 = sCol - Int(sizef.Height / 2)
                    str = Format(KenkokuSetugo1(i, 12), "0.0")
                ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or _
                    (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And (YWidth2(0) = YWidth2(1)) Then

                    If s2 <> "有" Then GoTo h02
                    str = Format(KenkokuSetugo1(i, 12), "0.0") & "*"
                    sizef = gSH.MeasureString(str, AryFont, 1000, stf)
                    x1 = 100 + (i * 40) - sizef.Width
                    y1 = sCol - Int(sizef.Height / 2)
                    str = Format(KenkokuSetugo1(i, 12), "0.0")
                Else
                    If s = "有" Then
                        str = Format(KenkokuSetugo2(i, 12), "0.0") & "*"
                        sizef = gSH.MeasureString(str, AryFont, 1000, stf)
                        x1 = 100 + (i * 40) - sizef.Width
                        y1 = sCol - Int(sizef.Height / 2)
                        str = Format(KenkokuSetugo2(i, 12), "0.0")
                    Else
                        GoTo h02
                    End If
                End If

                ' One DrawString serves all three branches; x1 and y1 were set inside whichever
                ' branch ran, and skipped columns never reach this line.
                gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)
h02:
            Next i
        End If

        sCol = sCol + 10
        gSH.DrawLine(Pens.Black, 10, sCol, 100 + KenkokuSetugoCount * 40, sCol)

        sCol = sCol + 10
        '-----------------------------
        '         見出し9（告示表3）
        '-----------------------------
        str = "告示　表三"
        sizef = gSH.MeasureString(str, AryFont, 1000, stf)
        x1 = 17
        y1 = sCol - Int(sizef.Height / 2)
        gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)

        If KenkokuSetugoCount <> 0 Then

            For i = 1 To KenkokuSetugoCount
                s = ""
                If Val(KenkokuSetugo2(i, 15)) = 0 Then
                    s = KenkokuSetugo2(i, 15)
                End If
                s2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    s2 = KenkokuSetugo1(i, 15)
                End If
                If ((JikuHyoji = 1 And HariXWidth2 = 0) Or _
                    (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And (XWidth2(0) = XWidth2(1)) Then
                    If s2 <> "有" Then GoTo h03
                    ' The 告示 row shows field 13 as stored text, centred in the column the same way
                    ' as the position labels.
                    str = KenkokuSetugo1(i, 13)
                ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or _
                    (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And (YWidth2(0) = YWidth2(1)) Then

                    If s2 <> "有" Then GoTo h03
                    str = KenkokuSetugo1(i, 13)
                Else
                    If s = "有" Then
                        str = KenkokuSetugo2(i, 13)
                    Else
                        GoTo h03
                    End If
                End If
                sizef = gSH.MeasureString(str, AryFont, 1000, stf)
                x1 = 100 + (i * 40) - Int(sizef.Width + 40) / 2
                y1 = sCol - Int(sizef.Height / 2)
                gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)
h03:
            Next i
        End If

        ' Rule at y 201 closes the first table.
        sCol = sCol + 10
        gSH.DrawLine(Pens.Black, 10, sCol, 100 + KenkokuSetugoCount * 40, sCol)

        ' Vertical lines run from sy (21) down to the last rule: the outer border at x 10, the
        ' label divider at x 100, and one line at each column's right edge, 100 + i * 40.
        gSH.DrawLine(Pens.Black, 10, sy, 10, sCol)
        gSH.DrawLine(Pens.Black, 100, sy, 100, sCol)

        For i = 1 To KenkokuSetugoCount
            gSH.DrawLine(Pens.Black, 100 + (i * 40), sy, 100 + (i * 40), sCol)
        Next

        ' The single-table cases finish here after releasing the brush, font and string format;
        ' the 210-pixel board height ends just below this table.
        If ((JikuHyoji = 1 And HariXWidth2 = 0) Or _
            (JikuHyoji = 3 And NanameSinData(NTori, 0) = 3)) And (XWidth2(0) = XWidth2(1)) Then
            sglCol.Dispose() : AryFont.Dispose() : stf.Dispose()
            Exit Sub
        ElseIf ((JikuHyoji = 2 And HariYWidth2 = 0) Or _
            (JikuHyoji = 3 And NanameSinData(NTori, 0) = 4)) And (YWidth2(0) = YWidth2(1)) Then
            sglCol.Dispose() : AryFont.Dispose() : stf.Dispose()
            Exit Sub
        End If

        '-----------------------------
        '' 　　　通し柱
        '-----------------------------
        Lineflag = 0
        ' Second table: shading now comes from KenkokuSetugo1 field 19, and Lineflag records
        ' whether any column was shaded so the legend can be drawn at the end. The rectangle runs
        ' from y 201 + 27 = 228 to 428, matching this table's grid.
        If KenkokuSetugoCount > 0 Then
            For i = 1 To KenkokuSetugoCount
                If KenkokuSetugo1(i, 19) = 1 Then
                    Lineflag = 1
                    'ポールクッキー
                    stackrect1.X = 100 + ((i - 1) * 40)
                    stackrect1.Y = sCol + 27
                    stackrect1.Width = 40
                    stackrect1.Height = 200
                    'KenkokuSetuguでポールが有の部分を塗りつぶす
                    gSH.FillRectangle(sglCol, stackrect1)

                End If
            Next
        End If

        ' The title's top edge is at y 211; the top rule follows at 228 and is stored in sy again
        ' for this table's vertical lines.
        sCol = sCol + 10
        str = "１階柱軸力"
        sizef = gSH.MeasureString(str, AryFont, 1000, stf)
        x1 = 17
        y1 = sCol
        gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)

        sCol = sCol + 17

        sy = sCol
        'メイン
        gSH.DrawLine(Pens.Black, 10, sCol, 100 + KenkokuSetugoCount * 40, sCol)

        sCol = sCol + 10


        '-----------------------------
        '         見出し1（柱位置）
        '-----------------------------
        str = "柱の位置"
        sizef = gSH.MeasureString(str, AryFont, 1000, stf)
        x1 = 17
        y1 = sCol - Int(sizef.Height / 2)
        gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)
        If KenkokuSetugoCount <> 0 Then
            ' Every column in this table needs KenkokuSetugo1 field 15 = "有" and a nonzero axis
            ' number. Labels follow the same menu and XJikumei/YJikumei rules as the first table.
            For i = 1 To KenkokuSetugoCount
                s2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    s2 = KenkokuSetugo1(i, 15)
                End If
                If s2 <> "有" Then GoTo h011

                If KenkokuSetugo1(i, 0) = 0 Then GoTo h011
                ' And binds tighter than Or: this means JikuHyoji 1, or JikuHyoji 3 with diagonal
                ' type 3. The ElseIf below is the Y counterpart with type 4.
                If (JikuHyoji = 1 Or JikuHyoji = 3 And NanameSinData(NTori, 0) = 3) Then
                    If 任意軸名ToolStripMenuItem.Checked Then
                        '任意軸名で出力
                        If KenkokuSetugo1(i, 20) = "0" Then
                            str = ""
                        Else
                            str = KenkokuSetugo1(i, 20)
                        End If
                    Else
                        If デフォルトToolStripMenuItem.Checked Then
                            str = "X" & KenkokuSetugo1(i, 0)
                        Else
                            If XJikumei = 0 Then
                                str = "X" & KenkokuSetugo1(i, 0)
                            ElseIf XJikumei = 3 Then
                                str = KenkokuSetugo1(i, 0)
                            Else
                                JikumeiHoko = 1
                                JikumeiSuji = CInt(KenkokuSetugo1(i, 0))
                                JikumeiHenko()
                                str = JikuNameHen
                            End If
                        End If
                    End If

                ElseIf (JikuHyoji = 2 Or JikuHyoji = 3 And NanameSinData(NTori, 0) = 4) Then
                    If 任意軸名ToolStripMenuItem.Checked Then
                        '任意軸名で出力
                        If KenkokuSetugo1(i, 20) = "0" Then
                            str = ""
                        Else
                            str = KenkokuSetugo1(i, 20)
                        End If
                    Else
                        If デフォルトToolStripMenuItem.Checked Then
                            str = "Y" & KenkokuSetugo1(i, 0)
                        Else
                            If YJikumei = 0 Then
                                str = "Y" & KenkokuSetugo1(i, 0)
                            ElseIf YJikumei = 3 Then
                                str = KenkokuSetugo1(i, 0)
                            Else
                                JikumeiHoko = 2
                                JikumeiSuji = CInt(KenkokuSetugo1(i, 0))
                                JikumeiHenko()
                                str = JikuNameHen
                            End If
                        End If
                    End If
                End If
                sizef = gSH.MeasureString(str, AryFont, 1000, stf)
                x1 = 100 + (i * 40) - (Int(sizef.Width + 40)) / 2
                y1 = sCol - Int(sizef.Height / 2)
                gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)

                ' Only KenkokuSetugo1 field 8 decides the corner note here; there is no
                ' KubunHanten choice in this table.
                If KenkokuSetugo1(i, 8) = 0.8 Then
                    str = "出隅柱"
                    sizef = gSH.MeasureString(str, AryFont, 1000, stf)
                    x1 = 100 + (i * 40) - (Int(sizef.Width + 40)) / 2
                    y1 = sCol - 20 - Int(sizef.Height / 2)
                    gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)
                End If

h011:
            Next i

        End If

        sCol = sCol + 10
        gSH.DrawLine(Pens.Black, 10, sCol, 100 + KenkokuSetugoCount * 40, sCol)

        sCol = sCol + 10
        '-----------------------------
        '         見出し2（壁量）
        '-----------------------------

        str = "A1"

        sizef = gSH.MeasureString(str, AryFont, 1000, stf)
        x1 = 17
        y1 = sCol - Int(sizef.Height / 2)
        gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)

        ' The rows of the second table always read KenkokuSetugo1 and use fixed labels ending in
        ' 1. The field mapping is the same as in the first table: A 6, α 7, B 8, L 9, N 10, N1 +
        ' N2 11, strength 12, 告示 13.
        If KenkokuSetugoCount <> 0 Then
            For i = 1 To KenkokuSetugoCount
                s2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    s2 = KenkokuSetugo1(i, 15)
                End If
                If s2 <> "有" Then GoTo h014

                str = Format(KenkokuSetugo1(i, 6), "0.00")
                sizef = gSH.MeasureString(str, AryFont, 1000, stf)
                x1 = 100 + (i * 40) - sizef.Width
                y1 = sCol - Int(sizef.Height / 2)
                gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)
h014:
            Next i
        End If

        sCol = sCol + 10
        gSH.DrawLine(Pens.Black, 10, sCol, 100 + KenkokuSetugoCount * 40, sCol)

        sCol = sCol + 10
        '-----------------------------
        '         見出し3（補正）
        '-----------------------------

        str = "α　補正"
        sizef = gSH.MeasureString(str, AryFont, 1000, stf)
        x1 = 17
        y1 = sCol - Int(sizef.Height / 2)
        gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)

        If KenkokuSetugoCount <> 0 Then
            For i = 1 To KenkokuSetugoCount
                s2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    s2 = KenkokuSetugo1(i, 15)
                End If
                If s2 <> "有" Then GoTo h015

                str = Format(KenkokuSetugo1(i, 7), "0.00")
                sizef = gSH.MeasureString(str, AryFont, 1000, stf)
                x1 = 100 + (i * 40) - sizef.Width
                y1 = sCol - Int(sizef.Height / 2)
                gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)
h015:
            Next i
        End If

        sCol = sCol + 10
        gSH.DrawLine(Pens.Black, 10, sCol, 100 + KenkokuSetugoCount * 40, sCol)

        sCol = sCol + 10
        '-----------------------------
        '        見出し4（脚線）
        '-----------------------------
        str = "B1"
        sizef = gSH.MeasureString(str, AryFont, 1000, stf)
        x1 = 17
        y1 = sCol - Int(sizef.Height / 2)
        gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)

        If KenkokuSetugoCount <> 0 Then

            For i = 1 To KenkokuSetugoCount
                s2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    s2 = KenkokuSetugo1(i, 15)
                End If
                ' Each row loop jumps to its own label at Next when field 15 is not "有", leaving
                ' that cell empty.
                If s2 <> "有" Then GoTo h01

                str = Format(KenkokuSetugo1(i, 8), "0.00")
                sizef = gSH.MeasureString(str, AryFont, 1000, stf)
                x1 = 100 + (i * 40) - sizef.Width
                y1 = sCol - Int(sizef.Height / 2)
                gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)
h01:
            Next i
        End If

        sCol = sCol + 10
        gSH.DrawLine(Pens.Black, 10, sCol, 100 + KenkokuSetugoCount * 40, sCol)

        sCol = sCol + 10
        '-----------------------------
        '          見出し5(抜長さ）
        '-----------------------------

        str = "L1"

        sizef = gSH.MeasureString(str, AryFont, 1000, stf)
        x1 = 17
        y1 = sCol - Int(sizef.Height / 2)
        gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)

        If KenkokuSetugoCount <> 0 Then
            For i = 1 To KenkokuSetugoCount
                s2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    s2 = KenkokuSetugo1(i, 15)
                End If
                If s2 <> "有" Then GoTo h012

                str = Format(KenkokuSetugo1(i, 9), "0.00")
                sizef = gSH.MeasureString(str, AryFont, 1000, stf)
                x1 = 100 + (i * 40) - sizef.Width
                y1 = sCol - Int(sizef.Height / 2)
                gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)
h012:
            Next i
        End If

        sCol = sCol + 10
        gSH.DrawLine(Pens.Black, 10, sCol, 100 + KenkokuSetugoCount * 40, sCol)

        sCol = sCol + 10
        '-----------------------------
        '         見出し6（設計のN1)
        '-----------------------------


        str = "N1　値"

        sizef = gSH.MeasureString(str, AryFont, 1000, stf)
        x1 = 17
        y1 = sCol - Int(sizef.Height / 2)
        gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)

        If KenkokuSetugoCount <> 0 Then
            For i = 1 To KenkokuSetugoCount
                s2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    s2 = KenkokuSetugo1(i, 15)
                End If
                If s2 <> "有" Then GoTo h013

                str = Format(KenkokuSetugo1(i, 10), "0.00")
                sizef = gSH.MeasureString(str, AryFont, 1000, stf)
                x1 = 100 + (i * 40) - sizef.Width
                y1 = sCol - Int(sizef.Height / 2)
                gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)
h013:
            Next i
        End If

        sCol = sCol + 10
        gSH.DrawLine(Pens.Black, 10, sCol, 100 + KenkokuSetugoCount * 40, sCol)

        sCol = sCol + 10
        '-----------------------------
        '        見出し7（N1+N2)
        '-----------------------------

        str = "N1 + N2"
        sizef = gSH.MeasureString(str, AryFont, 1000, stf)
        x1 = 17
        y1 = sCol - Int(sizef.Height / 2)
        gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)

        If KenkokuSetugoCount <> 0 Then
            For i = 1 To KenkokuSetugoCount
                s2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    s2 = KenkokuSetugo1(i, 15)
                End If
                If s2 <> "有" Then GoTo h016

                str = Format(KenkokuSetugo1(i, 11), "0.00")
                sizef = gSH.MeasureString(str, AryFont, 1000, stf)
                x1 = 100 + (i * 40) - sizef.Width
                y1 = sCol - Int(sizef.Height / 2)
                gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)
h016:
            Next i
        End If

        sCol = sCol + 10
        gSH.DrawLine(Pens.Black, 10, sCol, 100 + KenkokuSetugoCount * 40, sCol)

        sCol = sCol + 10
        '-----------------------------
        '　見出し（接合耐力)
        '-----------------------------
        str = "接合耐力 (kN)"
        sizef = gSH.MeasureString(str, AryFont, 1000, stf)
        x1 = 17
        y1 = sCol - Int(sizef.Height / 2)
        gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)

        If KenkokuSetugoCount <> 0 Then

            For i = 1 To KenkokuSetugoCount
                s2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    s2 = KenkokuSetugo1(i, 15)
                End If
                If s2 <> "有" Then GoTo h022
                ' Same asterisk-width offset as the strength row of the first table: the position
                ' is measured with "*", and the number is drawn without it.
                str = Format(KenkokuSetugo1(i, 12), "0.0") & "*"
                sizef = gSH.MeasureString(str, AryFont, 1000, stf)
                x1 = 100 + (i * 40) - sizef.Width
                y1 = sCol - Int(sizef.Height / 2)
                str = Format(KenkokuSetugo1(i, 12), "0.0")

                gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)
h022:
            Next i
        End If

        sCol = sCol + 10
        gSH.DrawLine(Pens.Black, 10, sCol, 100 + KenkokuSetugoCount * 40, sCol)

        sCol = sCol + 10
        '-----------------------------
        '         見出し9（告示表3）
        '-----------------------------
        str = "告示　表三"
        sizef = gSH.MeasureString(str, AryFont, 1000, stf)
        x1 = 17
        y1 = sCol - Int(sizef.Height / 2)
        gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)

        If KenkokuSetugoCount <> 0 Then

            For i = 1 To KenkokuSetugoCount
                s2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    s2 = KenkokuSetugo1(i, 15)
                End If
                If s2 <> "有" Then GoTo h033

                ' Stored text from field 13, centred like the position labels instead of
                ' right-aligned.
                str = KenkokuSetugo1(i, 13)
                sizef = gSH.MeasureString(str, AryFont, 1000, stf)
                x1 = 100 + (i * 40) - Int(sizef.Width + 40) / 2
                y1 = sCol - Int(sizef.Height / 2)
                gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)
h033:
            Next i
        End If

        sCol = sCol + 10
        gSH.DrawLine(Pens.Black, 10, sCol, 100 + KenkokuSetugoCount * 40, sCol)


        '-----------------------------
        '         見出し9（柱ズレ補正）
        '-----------------------------

        sCol = sCol + 10
        ' Row that appears only in the second table: field 14 is shown as stored text and centred.
        ' The row centre is y 418 and its bottom rule is at 428.
        str = "柱ズレ補正"
        sizef = gSH.MeasureString(str, AryFont, 1000, stf)
        x1 = 17
        y1 = sCol - Int(sizef.Height / 2)
        gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)

        If KenkokuSetugoCount <> 0 Then

            For i = 1 To KenkokuSetugoCount
                s2 = ""
                If Val(KenkokuSetugo1(i, 15)) = 0 Then
                    s2 = KenkokuSetugo1(i, 15)
                End If
                If s2 <> "有" Then GoTo h133

                str = KenkokuSetugo1(i, 14)
                sizef = gSH.MeasureString(str, AryFont, 1000, stf)
                x1 = 100 + (i * 40) - Int(sizef.Width + 40) / 2
                y1 = sCol - Int(sizef.Height / 2)
                gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)
h133:
            Next i
        End If


        sCol = sCol + 10
        gSH.DrawLine(Pens.Black, 10, sCol, 100 + KenkokuSetugoCount * 40, sCol)

        ' These vertical lines cover only the second table, from sy = 228 to 428, so the gap with
        ' the title between the two tables has no border.
        gSH.DrawLine(Pens.Black, 10, sy, 10, sCol)
        gSH.DrawLine(Pens.Black, 100, sy, 100, sCol)

        For i = 1 To KenkokuSetugoCount
            gSH.DrawLine(Pens.Black, 100 + (i * 40), sy, 100 + (i * 40), sCol)
        Next

        ' Legend at y 438, inside the 460-pixel board. It is drawn only when at least one column
        ' of the second table was shaded.
        If Lineflag = 1 Then
            str = "ピンク色＝通し柱"
            sizef = gSH.MeasureString(str, AryFont, 1000, stf)
            x1 = 17
            y1 = sCol + 10
            gSH.DrawString(str, AryFont, Brushes.Black, x1, y1)
        End If
        ' Releases the three GDI objects. The bitmap and gSH remain in use for display and are
        ' disposed at the start of the next call.
        sglCol.Dispose() : AryFont.Dispose() : stf.Dispose()
    End Sub
End Class
