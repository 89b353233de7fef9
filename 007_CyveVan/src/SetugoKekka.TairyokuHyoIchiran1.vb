' Draws the result table for the floor selected by KaiHyoji into a new bitmap on PictureBox1,
' followed by a legend of horizontal-brace (火打) specification numbers. It draws the floor label
' and a three-line column header first, then an X block and a Y block. Each block orders its rows
' through the items of ListBox1, names each row by one of several axis-naming modes, and writes
' columns (3) to (10), deriving the allowable area from the spec number and YukaBairituChk. A
' single vertical cursor y, held as Object, moves down the bitmap and each part adds its own
' height to it, so the parts must be drawn in this order. The legend stars the spec numbers
' flagged in HiutiSiyoBango by HiutiSiyoBangoSantei and lists 18 or 9 rows depending on
' YukaBairituChk.
Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws everything in one pass and returns nothing. It reads form-wide state (KaiHyoji,
    ''' YukaBairituChk, HiutiMensekiChk, the four result arrays and their counts, SinData, the
    ''' axis-naming menu items and settings). As side effects it writes LineWidth, the items of
    ''' ListBox1, JikumeiHoko and JikumeiSuji, and the HiutiSiyoBango array.
    ''' </summary>
    Private Sub TairyokuHyoIchiran1()
        ' With On Error Resume Next, a statement that raises a runtime error is skipped and
        ' drawing goes on with the next one, so a bad value or an out-of-range index yields a
        ' partly drawn table rather than an exception to the caller.
        On Error Resume Next
        Dim myBitmap As Bitmap
        Dim myFont As Font
        Dim g As Graphics
        Dim s, i As Integer

        ' Because y and y0 are Object, every addition and comparison on them is late-bound. y is
        ' the running vertical cursor. y0 keeps the top rule of the table being drawn, so the
        ' vertical grid lines can be drawn from it once the bottom is known.
        Dim y, y0 As Object

        Dim j, m As Integer

        Dim myString As String = ""
        ' Holds the numeric form of the allowable area drawn in column (8) for the current row,
        ' and is reset from that text for every row before the OK test uses it.
        Dim KyoyoMen As Double
        Dim Jkm_x5, Jkm_y5 As Single
        ' One default StringFormat serves every MeasureString call. The 1000 px (later 5000 px)
        ' layout width passed with it only bounds wrapping, so the single-line cells here measure
        ' at their natural width.
        Dim myStringFormat As New System.Drawing.StringFormat
        Dim myMeasure As SizeF

        ' Fonts change size several times. Each one is disposed before the variable receives the
        ' next, so only one font is alive at a time and the last is disposed at the end.
        myFont = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)

        ' The width is fixed at 654 px whatever the form layout is. LineWidth 610 makes each
        ' horizontal rule run from x=10 to x=620, which is also where the rightmost vertical grid
        ' line of both tables sits.
        PictureBox1.Width = 654
        '中央寄せ
        LineWidth = 610

        ' Only the height still comes from the control as laid out. If the bitmap would be under
        ' 10 px, nothing is drawn and the previous image stays in place.
        If PictureBox1.Width < 10 Then Exit Sub
        If PictureBox1.Height < 10 Then Exit Sub
        ' The new bitmap is assigned before the old image is disposed, so the control never holds
        ' a disposed image. From then on the bitmap belongs to PictureBox1 and is not disposed
        ' here.
        Dim oldImage As Image = PictureBox1.Image
        myBitmap = New Bitmap(PictureBox1.Width, PictureBox1.Height)
        PictureBox1.Image = myBitmap
        If oldImage IsNot Nothing Then oldImage.Dispose()

        ' All drawing below goes through this Graphics. Anything placed past the bitmap's height
        ' is clipped, so a long table is cut off at the control's height.
        g = Graphics.FromImage(PictureBox1.Image)

        '文字列描画の精度を設定
        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit

        ' For any KaiHyoji other than 0 or 1 the label stays empty and neither floor branch below
        ' runs, so only the header and the legend are drawn.
        If KaiHyoji = 0 Then   '１階
            myString = "１階"
        End If
        If KaiHyoji = 1 Then    '２階
            myString = "２階"
        End If
        myFont.Dispose()
        myFont = New Font("ＭＳ ゴシック", 14, FontStyle.Bold)
        ' The label is centred vertically on y=20. For example, a measured height of 19.2 gives
        ' Int(9.6)=9, so the text top is at 11, above the first rule at y=40.
        myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
        Jkm_x5 = 44
        Jkm_y5 = 20 - Int(myMeasure.Height / 2)
        g.DrawString(myString, myFont, Brushes.Red, Jkm_x5, Jkm_y5)


        myFont.Dispose()
        myFont = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)

        ' The table begins at y=40. Each header line below is 14 px further down.
        y = 40
        y0 = y

        g.DrawLine(Pens.Black, 10, y, 10 + LineWidth, y)
        y = y + 14

        'X軸表記
        'X軸
        myString = "(1)"
        myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
        ' Text is centred by subtracting half the measured width, floored by Int, from the centre
        ' x. A width of 22.5 gives Int(11.25)=11 and x=16, which centres "(1)" on x=27 in the
        ' 10–44 direction column.
        Jkm_x5 = 27.0! - Int(myMeasure.Width / 2)
        Jkm_y5 = y - Int(myMeasure.Height / 2)
        g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)

        'x1--x8
        For i = 0 To 8
            If i = 0 Then
                myString = "(2)"
            End If
            If i = 1 Then
                myString = "(3)"
            End If
            If i = 2 Then
                myString = "(4)"
            End If
            If i = 3 Then
                myString = "(5)"
            End If
            If i = 4 Then
                myString = "(6)"
            End If
            If i = 5 Then
                myString = "(7)"
            End If
            If i = 6 Then
                myString = "(8)"
            End If
            If i = 7 Then
                myString = "(9)"
            End If
            If i = 8 Then
                myString = "(10)"
            End If

            myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
            ' Column i is centred at 75+i*64. The grid lines drawn at the end sit at 44 and at
            ' 108+i*64, so column 0 spans 44–108 and column 8 spans 556–620. The numbers (2) to
            ' (10) label these nine columns, and (1) labels the direction column.
            Jkm_x5 = (75 + i * 64) - Int(myMeasure.Width / 2)
            Jkm_y5 = y - Int(myMeasure.Height / 2)
            g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)
        Next
        y = y + 14

        'x項目名
        myString = "方向"
        ' "方向" is drawn on the same line as the first title row, at y=68.
        myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
        Jkm_x5 = 27.0! - Int(myMeasure.Width / 2)
        Jkm_y5 = y - Int(myMeasure.Height / 2)
        g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)


        '表題 X軸項目
        For i = 0 To 8
            If i = 0 Then
                myString = "耐力壁線"
            End If
            If i = 1 Then
                myString = "区画符号"
            End If
            If i = 2 Then
                myString = "面　　積"
            End If
            If i = 3 Then
                myString = "火打本数"
            End If
            If i = 4 Then
                myString = "火打１本"
            End If
            If i = 5 Then
                myString = "火打仕様"
            End If
            If i = 6 Then
                myString = "許　　容"
            End If
            If i = 7 Then
                myString = "床 倍 率"
            End If
            If i = 8 Then
                myString = "判　　定"
            End If

            myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
            Jkm_x5 = (75 + i * 64) - Int(myMeasure.Width / 2)
            Jkm_y5 = y - Int(myMeasure.Height / 2)
            g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)
        Next
        y = y + 14

        '表題 X軸項目
        For i = 0 To 8
            If i = 0 Then
                myString = "の存在す"
            End If
            If i = 1 Then
                myString = ""
            End If
            If i = 2 Then
                myString = ""
            End If
            If i = 3 Then
                myString = ""
            End If
            If i = 4 Then
                myString = "負担面積"
            End If
            If i = 5 Then
                myString = "番　　号"
            End If
            If i = 6 Then
                myString = "負担面積"
            End If
            If i = 7 Then
                myString = ""
            End If
            If i = 8 Then
                ' The (8) and (6) in this header refer to the numbered row above, that is the
                ' allowable-area column (i=6) and the per-brace-area column (i=4).
                myString = "(8)>=(6)"
            End If

            myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
            Jkm_x5 = (75 + i * 64) - Int(myMeasure.Width / 2)
            Jkm_y5 = y - Int(myMeasure.Height / 2)
            g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)
        Next
        y = y + 14

        '表題 X軸項目
        For i = 0 To 8
            If i = 0 Then
                myString = "る通り　"
            End If
            If i = 1 Then
                myString = ""
            End If
            If i = 2 Then
                myString = "(㎡)"
            End If
            If i = 3 Then
                myString = ""
            End If
            If i = 4 Then
                myString = "(㎡)"
            End If
            If i = 5 Then
                myString = ""
            End If
            If i = 6 Then
                myString = "(㎡)"
            End If
            If i = 7 Then
                myString = ""
            End If
            If i = 8 Then
                myString = "なら　OK"
            End If

            myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
            Jkm_x5 = (75 + i * 64) - Int(myMeasure.Width / 2)
            Jkm_y5 = y - Int(myMeasure.Height / 2)
            g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)
        Next
        ' After the number row and three title rows, y reaches 110, where the rule closing the
        ' header is drawn.
        y = y + 14

        'x1--x8
        g.DrawLine(Pens.Black, 10, y, 10 + LineWidth, y)

        'X軸表記
        'X軸
        If KaiHyoji = 0 Then   '１階
            ' The first block line, holding the "Ｘ" heading and the first row name, is 14 px below
            ' the header rule, at y=124.
            y = y + 14
            myString = "Ｘ"
            myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
            Jkm_x5 = 27.0! - Int(myMeasure.Width / 2)
            Jkm_y5 = y - Int(myMeasure.Height / 2)
            g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)

            ' ListBox1 is reused as an ordering buffer. It is cleared here so entries from an
            ' earlier draw or the other block cannot mix in.
            ListBox1.Items.Clear()
            For m = 0 To YukaBairituCount1X - 1
                ' Each row's field 1 is stored as field1*10+500000 and decoded again below. For
                ' example, 3640 becomes 536400, and (536400−500000)/10 gives 3640 back. For
                ' field-1 values from 0 up to under 50000, every entry lies between 500000 and
                ' 999999, so all have the same number of integer digits. Rows are then emitted in
                ' whatever order ListBox1 holds these entries.
                ListBox1.Items.Add(YukaBairituKeisan1X(m, 1) * 10 + 500000)
            Next

            j = 0
            ' The X block walks the entries from last to first; the Y block below walks them from
            ' first to last. j counts the entries visited and picks the line, 17 px apart, for
            ' that entry's name.
            For s = ListBox1.Items.Count - 1 To 0 Step -1

                For m = 0 To YukaBairituCount1X - 1
                    ' Rows are matched by value, not by index. Every row whose field 1 equals the
                    ' decoded entry is drawn on line j.
                    If YukaBairituKeisan1X(m, 1) = (Val(ListBox1.Items(s).ToString) - 500000) / 10 Then
                        ' The name comes from the first case that applies: the 任意軸名 menu item,
                        ' then the デフォルト item, then YJikumei 0 (a "Y" prefix) or 3 (the bare
                        ' number), and otherwise JikumeiHenko in direction 2. The X block labels
                        ' its rows with Y-axis names; the Y block uses X-axis names.
                        If maincad.任意軸名ToolStripMenuItem.Checked = True Then
                            If Val(YukaBairituKeisan1X(m, 0)) > 0 Then
                                myString = ""
                                ' Scans SinData rows 1 to SinCount for field 0 equal to 2 and
                                ' field 9 equal to this row's field 0. With several matches the
                                ' last one's field 18 wins, and with none the name stays empty.
                                For i = 1 To SinCount
                                    If SinData(i, 0) = 2 And SinData(i, 9) = Val(YukaBairituKeisan1X(m, 0)) Then
                                        myString = SinData(i, 18)
                                    End If
                                Next
                            Else
                                myString = ""
                            End If
                        ElseIf maincad.デフォルトToolStripMenuItem.Checked = True Then
                            myString = "Y" & YukaBairituKeisan1X(m, 0)
                        ElseIf YJikumei = 0 Then
                            myString = "Y" & YukaBairituKeisan1X(m, 0)
                        ElseIf YJikumei = 3 Then
                            myString = YukaBairituKeisan1X(m, 0)
                        Else
                            ' JikumeiHenko is given its inputs through JikumeiHoko and
                            ' JikumeiSuji, and its result is read from JikuNameHen, so both inputs
                            ' are set before the call.
                            JikumeiHoko = 2
                            JikumeiSuji = YukaBairituKeisan1X(m, 0)
                            JikumeiHenko()
                            myString = JikuNameHen
                        End If
                        myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
                        '中央
                        Jkm_x5 = 75 - Int(myMeasure.Width / 2)
                        ' Names sit on y+j*17, while a row's figures go at y+9+j*17, about halfway
                        ' to the next name. Each figure line therefore lies between two
                        ' consecutive row names.
                        Jkm_y5 = y + (j * 17) - Int(myMeasure.Height / 2)
                        g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)

                        ' For the last entry visited (s=0 in this descending walk) only the name
                        ' is drawn, and Exit For leaves the row loop. N entries thus give N names
                        ' but at most N−1 figure lines.
                        If s = 0 Then Exit For

                        For i = 0 To 4
                            If i = 0 Then
                                myString = YukaBairituKeisan1X(m, 3)
                            End If
                            If i = 1 Then
                                myString = Format(YukaBairituKeisan1X(m, 4), "0.00")
                            End If
                            If i = 2 Then
                                myString = YukaBairituKeisan1X(m, 5)
                            End If
                            If i = 3 Then
                                myString = Format(YukaBairituKeisan1X(m, 6), "0.0")
                            End If
                            If i = 4 Then
                                myString = YukaBairituKeisan1X(m, 7)
                            End If

                            myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
                            ' Figures are right-aligned by subtracting the full measured width
                            ' from 164+i*64, which leaves an 8 px margin inside columns (3) to
                            ' (7), whose right grid lines are at 172+i*64. Fields 3, 5 and 7 are
                            ' drawn as stored; field 4 is formatted with two decimals and field 6
                            ' with one.
                            Jkm_x5 = (164 + i * 64) - Int(myMeasure.Width)
                            Jkm_y5 = y + 9 + (j * 17) - Int(myMeasure.Height / 2)
                            g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)
                        Next


                        ' Column (8) depends on the spec number in field 7 and on YukaBairituChk.
                        ' When it is false, 21–23 and 30–32 give 2.5 and 24–26 and 33–35 give 3.3.
                        ' When it is true, 21–23 give 2.5 and 24–26 give 3.75. Otherwise, a zero
                        ' brace count in field 5 leaves the cell blank and any other count gives
                        ' 5.0.
                        If YukaBairituChk = False Then
                            ' The spec test runs before the count test, so spec 22 with a count of
                            ' 0 still shows 2.5. With YukaBairituChk false, spec 28 and a count of
                            ' 3 fall through to 5.0, as do 27–29 and 36–38, matching the 5.0 rows
                            ' of the legend.
                            If (Val(YukaBairituKeisan1X(m, 7)) >= 21 And Val(YukaBairituKeisan1X(m, 7)) <= 23) Or (Val(YukaBairituKeisan1X(m, 7)) >= 30 And Val(YukaBairituKeisan1X(m, 7)) <= 32) Then
                                myString = "2.5"
                            ElseIf (Val(YukaBairituKeisan1X(m, 7)) >= 24 And Val(YukaBairituKeisan1X(m, 7)) <= 26) Or (Val(YukaBairituKeisan1X(m, 7)) >= 33 And Val(YukaBairituKeisan1X(m, 7)) <= 35) Then
                                myString = "3.3"
                            ElseIf YukaBairituKeisan1X(m, 5) = 0 Then
                                myString = ""
                            Else
                                myString = "5.0"
                            End If
                        Else
                            If (Val(YukaBairituKeisan1X(m, 7)) >= 21 And Val(YukaBairituKeisan1X(m, 7)) <= 23) Then
                                myString = "2.5"
                            ElseIf (Val(YukaBairituKeisan1X(m, 7)) >= 24 And Val(YukaBairituKeisan1X(m, 7)) <= 26) Then
                                myString = "3.75"
                            ElseIf YukaBairituKeisan1X(m, 5) = 0 Then
                                myString = ""
                            Else
                                myString = "5.0"
                            End If
                        End If

                        ' Val of the text just chosen. A blank cell gives 0, and "3.75" gives
                        ' 3.75.
                        KyoyoMen = Val(myString)
                        myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
                        ' Right-aligned to x=480, 12 px inside the 428–492 column.
                        Jkm_x5 = (480) - Int(myMeasure.Width)
                        Jkm_y5 = y + 9 + (j * 17) - Int(myMeasure.Height / 2)
                        g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)

                        'Z軸が5.0以上の時は5.0の位置に(8)の数値を記入
                        If Val(YukaBairituKeisan1X(m, 6)) <= 5 Then
                            ' Column (9) is filled with field 8 in two decimals only when
                            ' Val(field 6) is at most 5. For example, field 6 = 6.2 leaves the
                            ' cell empty, and field 8 = 0.6 is shown as "0.60".
                            myString = Format(YukaBairituKeisan1X(m, 8), "0.00")
                            myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
                            Jkm_x5 = (544) - Int(myMeasure.Width)
                            Jkm_y5 = y + 9 + (j * 17) - Int(myMeasure.Height / 2)
                            g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)
                        End If

                        ' OK is written only for rows with a nonzero field 5, a spec number
                        ' above 0 and column (8) at least column (6). No other judgement text is
                        ' ever drawn, so every other row is left blank.
                        If YukaBairituKeisan1X(m, 5) = 0 Then
                            myString = ""
                        Else
                            ' Worked case: spec 25, count 4, field 6 = 3.2. With YukaBairituChk
                            ' false, KyoyoMen is 3.3, which is at least 3.2, so OK is written. If
                            ' field 6 were 3.4 the cell would stay blank, and with YukaBairituChk
                            ' true the 3.75 limit would pass it.
                            If Val(YukaBairituKeisan1X(m, 7)) > 0 And KyoyoMen >= Val(YukaBairituKeisan1X(m, 6)) Then
                                myString = "OK"
                            Else
                                myString = ""
                            End If
                        End If
                        myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
                        ' OK is centred on x=582, in the 556–620 judgement column.
                        Jkm_x5 = (582) - Int(myMeasure.Width / 2)
                        Jkm_y5 = y + 9 + (j * 17) - Int(myMeasure.Height / 2)
                        g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)
                    End If
                Next
                ' j advances once per entry even when no row matched it, so an unmatched entry
                ' leaves an empty line in the block.
                j = j + 1
            Next


            ' The block height is 14 px to the first name plus 17 px for each further row, counted
            ' from the row total rather than from j. For example, 4 rows give 14+3*17=65 px, which
            ' puts the rule just under the last name line. With no rows the block takes one empty
            ' 14 px line.
            If YukaBairituCount1X - 1 >= 0 Then
                y = y + 14 + (YukaBairituCount1X - 1) * 17
            Else
                y = y + 14
            End If

            g.DrawLine(Pens.Black, 10, y, 10 + LineWidth, y)
            ' The Y heading and first Y name go 14 px below the rule that closes the X block.
            y = y + 14

            'Y軸表記
            'Y軸
            myString = "Ｙ"
            myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
            Jkm_x5 = 27.0! - Int(myMeasure.Width / 2)
            Jkm_y5 = y - Int(myMeasure.Height / 2)
            g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)

            ' Cleared again so the X entries do not remain in the buffer while the Y rows are
            ' ordered.
            ListBox1.Items.Clear()
            For m = 0 To YukaBairituCount1Y - 1
                ListBox1.Items.Add(YukaBairituKeisan1Y(m, 1) * 10 + 500000)
            Next

            j = 0
            ' Ascending walk. Here the last entry visited is at Count−1, and only its name is
            ' drawn.
            For s = 0 To ListBox1.Items.Count - 1
                For m = 0 To YukaBairituCount1Y - 1
                    If YukaBairituKeisan1Y(m, 1) = (Val(ListBox1.Items(s).ToString) - 500000) / 10 Then
                        If maincad.任意軸名ToolStripMenuItem.Checked = True Then
                            If Val(YukaBairituKeisan1Y(m, 0)) > 0 Then
                                myString = ""
                                For i = 1 To SinCount
                                    ' Y-block names are looked up among SinData rows whose field 0
                                    ' is 1, the counterpart of the 2 used in the X block.
                                    If SinData(i, 0) = 1 And SinData(i, 9) = Val(YukaBairituKeisan1Y(m, 0)) Then
                                        myString = SinData(i, 18)
                                    End If
                                Next
                            Else
                                myString = ""
                            End If
                        ElseIf maincad.デフォルトToolStripMenuItem.Checked = True Then
                            myString = "X" & YukaBairituKeisan1Y(m, 0)
                        ElseIf XJikumei = 0 Then
                            myString = "X" & YukaBairituKeisan1Y(m, 0)
                        ElseIf XJikumei = 3 Then
                            myString = YukaBairituKeisan1Y(m, 0)
                        Else
                            ' Direction 1 goes with the XJikumei naming used for this block.
                            JikumeiHoko = 1
                            JikumeiSuji = YukaBairituKeisan1Y(m, 0)
                            JikumeiHenko()
                            myString = JikuNameHen
                        End If
                        myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
                        Jkm_x5 = 75 - Int(myMeasure.Width / 2)
                        Jkm_y5 = y + (j * 17) - Int(myMeasure.Height / 2)
                        g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)

                        ' Mirrors the s=0 test of the X block for the ascending walk: the final
                        ' entry gets a name but no figure line.
                        If s = ListBox1.Items.Count - 1 Then Exit For

                        For i = 0 To 4
                            If i = 0 Then
                                myString = YukaBairituKeisan1Y(m, 3)
                            End If
                            If i = 1 Then
                                myString = Format(YukaBairituKeisan1Y(m, 4), "0.00")
                            End If
                            If i = 2 Then
                                myString = YukaBairituKeisan1Y(m, 5)
                            End If
                            If i = 3 Then
                                myString = Format(YukaBairituKeisan1Y(m, 6), "0.0")
                            End If
                            If i = 4 Then
                                myString = YukaBairituKeisan1Y(m, 7)
                            End If

                            myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
                            Jkm_x5 = (164 + i * 64) - Int(myMeasure.Width)
                            Jkm_y5 = y + 9 + (j * 17) - Int(myMeasure.Height / 2)
                            g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)
                        Next

                        If YukaBairituChk = False Then
                            If (Val(YukaBairituKeisan1Y(m, 7)) >= 21 And Val(YukaBairituKeisan1Y(m, 7)) <= 23) Or (Val(YukaBairituKeisan1Y(m, 7)) >= 30 And Val(YukaBairituKeisan1Y(m, 7)) <= 32) Then
                                myString = "2.5"
                            ElseIf (Val(YukaBairituKeisan1Y(m, 7)) >= 24 And Val(YukaBairituKeisan1Y(m, 7)) <= 26) Or (Val(YukaBairituKeisan1Y(m, 7)) >= 33 And Val(YukaBairituKeisan1Y(m, 7)) <= 35) Then
                                myString = "3.3"
                            ElseIf YukaBairituKeisan1Y(m, 5) = 0 Then
                                myString = ""
                            Else
                                myString = "5.0"
                            End If
                        Else
                            If (Val(YukaBairituKeisan1Y(m, 7)) >= 21 And Val(YukaBairituKeisan1Y(m, 7)) <= 23) Then
                                myString = "2.5"
                            ElseIf (Val(YukaBairituKeisan1Y(m, 7)) >= 24 And Val(YukaBairituKeisan1Y(m, 7)) <= 26) Then
                                myString = "3.75"
                            ElseIf YukaBairituKeisan1Y(m, 5) = 0 Then
                                myString = ""
                            Else
                                myString = "5.0"
                            End If
                        End If
                        KyoyoMen = Val(myString)
                        myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
                        Jkm_x5 = (480) - Int(myMeasure.Width)
                        Jkm_y5 = y + 9 + (j * 17) - Int(myMeasure.Height / 2)
                        g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)

                        'Z軸が5.0以上の時は5.0の位置に(8)の数値を記入
                        If Val(YukaBairituKeisan1Y(m, 6)) <= 5 Then
                            myString = Format(YukaBairituKeisan1Y(m, 8), "0.00")
                            myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
                            Jkm_x5 = (544) - Int(myMeasure.Width)
                            Jkm_y5 = y + 9 + (j * 17) - Int(myMeasure.Height / 2)
                            g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)
                        End If

                        If YukaBairituKeisan1Y(m, 5) = 0 Then
                            myString = ""
                        Else
                            If Val(YukaBairituKeisan1Y(m, 7)) > 0 And KyoyoMen >= Val(YukaBairituKeisan1Y(m, 6)) Then
                                myString = "OK"
                            Else
                                myString = ""
                            End If
                        End If
                        myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
                        Jkm_x5 = (582) - Int(myMeasure.Width / 2)
                        Jkm_y5 = y + 9 + (j * 17) - Int(myMeasure.Height / 2)
                        g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)
                    End If
                Next
                j = j + 1
            Next

            ' Same height rule as the X block, using the Y count.
            If YukaBairituCount1Y - 1 >= 0 Then
                y = y + 14 + (YukaBairituCount1Y - 1) * 17
            Else
                y = y + 14
            End If

            g.DrawLine(Pens.Black, 10, y, 10 + LineWidth, y)

            ' The vertical lines are drawn last, from y0 (the rule at y=40) down to the final y:
            ' x=10 and 44 around the direction column, then 108+i*64 for i=0 to 8, ending at 620.
            g.DrawLine(Pens.Black, 10, y0, 10, y)
            g.DrawLine(Pens.Black, 44, y0, 44, y)

            For i = 0 To 8
                g.DrawLine(Pens.Black, 108 + i * 64, y0, 108 + i * 64, y)
            Next
        ElseIf KaiHyoji = 1 Then    '２階
            ' The second-floor branch repeats the first-floor layout step by step with
            ' YukaBairituKeisan2X and 2Y and their counts. Positions, naming and the column (8) to
            ' (10) rules are identical.
            y = y + 14
            'X軸表記
            'X軸
            myString = "Ｘ"
            myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
            Jkm_x5 = 27.0! - Int(myMeasure.Width / 2)
            Jkm_y5 = y - Int(myMeasure.Height / 2)
            g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)

            ListBox1.Items.Clear()
            For m = 0 To YukaBairituCount2X - 1
                ListBox1.Items.Add(YukaBairituKeisan2X(m, 1) * 10 + 500000)
            Next

            j = 0
            ' Descending walk as in the first-floor X block, so the entry at s=0 gets a name only.
            For s = ListBox1.Items.Count - 1 To 0 Step -1
                For m = 0 To YukaBairituCount2X - 1
                    If YukaBairituKeisan2X(m, 1) = (Val(ListBox1.Items(s).ToString) - 500000) / 10 Then
                        ' Naming priority is the same as in the first-floor X block: SinData field
                        ' 0 = 2, Y prefixes, YJikumei, direction 2.
                        If maincad.任意軸名ToolStripMenuItem.Checked = True Then
                            If Val(YukaBairituKeisan2X(m, 0)) > 0 Then
                                myString = ""
                                For i = 1 To SinCount
                                    If SinData(i, 0) = 2 And SinData(i, 9) = Val(YukaBairituKeisan2X(m, 0)) Then
                                        myString = SinData(i, 18)
                                    End If
                                Next
                            Else
                                myString = ""
                            End If
                        ElseIf maincad.デフォルトToolStripMenuItem.Checked = True Then
                            myString = "Y" & YukaBairituKeisan2X(m, 0)
                        ElseIf YJikumei = 0 Then
                            myString = "Y" & YukaBairituKeisan2X(m, 0)
                        ElseIf YJikumei = 3 Then
                            myString = YukaBairituKeisan2X(m, 0)
                        Else
                            JikumeiHoko = 2
                            JikumeiSuji = YukaBairituKeisan2X(m, 0)
                            JikumeiHenko()
                            myString = JikuNameHen
                        End If
                        myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
                        '中央
                        Jkm_x5 = 75 - Int(myMeasure.Width / 2)
                        Jkm_y5 = y + (j * 17) - Int(myMeasure.Height / 2)
                        g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)

                        If s = 0 Then Exit For

                        For i = 0 To 4
                            If i = 0 Then
                                myString = YukaBairituKeisan2X(m, 3)
                            End If
                            If i = 1 Then
                                myString = Format(YukaBairituKeisan2X(m, 4), "0.00")
                            End If
                            If i = 2 Then
                                myString = YukaBairituKeisan2X(m, 5)
                            End If
                            If i = 3 Then
                                myString = Format(YukaBairituKeisan2X(m, 6), "0.0")
                            End If
                            If i = 4 Then
                                myString = YukaBairituKeisan2X(m, 7)
                            End If

                            myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
                            Jkm_x5 = (164 + i * 64) - Int(myMeasure.Width)
                            Jkm_y5 = y + 9 + (j * 17) - Int(myMeasure.Height / 2)
                            g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)
                        Next


                        ' Same spec-to-area mapping as the first floor, so a spec number gives the
                        ' same allowable area on either floor.
                        If YukaBairituChk = False Then
                            If (Val(YukaBairituKeisan2X(m, 7)) >= 21 And Val(YukaBairituKeisan2X(m, 7)) <= 23) Or (Val(YukaBairituKeisan2X(m, 7)) >= 30 And Val(YukaBairituKeisan2X(m, 7)) <= 32) Then
                                myString = "2.5"
                            ElseIf (Val(YukaBairituKeisan2X(m, 7)) >= 24 And Val(YukaBairituKeisan2X(m, 7)) <= 26) Or (Val(YukaBairituKeisan2X(m, 7)) >= 33 And Val(YukaBairituKeisan2X(m, 7)) <= 35) Then
                                myString = "3.3"
                            ElseIf YukaBairituKeisan2X(m, 5) = 0 Then
                                myString = ""
                            Else
                                myString = "5.0"
                            End If
                        Else
                            If (Val(YukaBairituKeisan2X(m, 7)) >= 21 And Val(YukaBairituKeisan2X(m, 7)) <= 23) Then
                                myString = "2.5"
                            ElseIf (Val(YukaBairituKeisan2X(m, 7)) >= 24 And Val(YukaBairituKeisan2X(m, 7)) <= 26) Then
                                myString = "3.75"
                            ElseIf YukaBairituKeisan2X(m, 5) = 0 Then
                                myString = ""
                            Else
                                myString = "5.0"
                            End If
                        End If

                        ' This row's allowable area, used by the OK test below.
                        KyoyoMen = Val(myString)
                        myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
                        Jkm_x5 = (480) - Int(myMeasure.Width)
                        Jkm_y5 = y + 9 + (j * 17) - Int(myMeasure.Height / 2)
                        g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)

                        'Z軸が5.0以上の時は5.0の位置に(8)の数値を記入
                        If Val(YukaBairituKeisan2X(m, 6)) <= 5 Then
                            ' As on the first floor, column (9) is written only when field 6 is at
                            ' most 5.
                            myString = Format(YukaBairituKeisan2X(m, 8), "0.00")
                            myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
                            Jkm_x5 = (544) - Int(myMeasure.Width)
                            Jkm_y5 = y + 9 + (j * 17) - Int(myMeasure.Height / 2)
                            g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)
                        End If

                        If YukaBairituKeisan2X(m, 5) = 0 Then
                            myString = ""
                        Else
                            If Val(YukaBairituKeisan2X(m, 7)) > 0 And KyoyoMen >= Val(YukaBairituKeisan2X(m, 6)) Then
                                myString = "OK"
                            Else
                                myString = ""
                            End If
                        End If
                        myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
                        Jkm_x5 = (582) - Int(myMeasure.Width / 2)
                        Jkm_y5 = y + 9 + (j * 17) - Int(myMeasure.Height / 2)
                        g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)
                    End If
                Next
                j = j + 1
            Next


            ' The block height comes from YukaBairituCount2X, 14 px plus 17 px per row after the
            ' first.
            If YukaBairituCount2X - 1 >= 0 Then
                y = y + 14 + (YukaBairituCount2X - 1) * 17
            Else
                y = y + 14
            End If

            g.DrawLine(Pens.Black, 10, y, 10 + LineWidth, y)
            y = y + 14

            'Y軸表記
            'Y軸
            myString = "Ｙ"
            myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
            Jkm_x5 = 27.0! - Int(myMeasure.Width / 2)
            Jkm_y5 = y - Int(myMeasure.Height / 2)
            g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)

            ' The buffer is refilled for the second-floor Y rows.
            ListBox1.Items.Clear()
            For m = 0 To YukaBairituCount2Y - 1
                ListBox1.Items.Add(YukaBairituKeisan2Y(m, 1) * 10 + 500000)
            Next

            j = 0
            ' Ascending walk; the entry at Count−1 gets a name only.
            For s = 0 To ListBox1.Items.Count - 1
                For m = 0 To YukaBairituCount2Y - 1
                    If YukaBairituKeisan2Y(m, 1) = (Val(ListBox1.Items(s).ToString) - 500000) / 10 Then
                        If maincad.任意軸名ToolStripMenuItem.Checked = True Then
                            If Val(YukaBairituKeisan2Y(m, 0)) > 0 Then
                                myString = ""
                                For i = 1 To SinCount
                                    If SinData(i, 0) = 1 And SinData(i, 9) = Val(YukaBairituKeisan2Y(m, 0)) Then
                                        myString = SinData(i, 18)
                                    End If
                                Next
                            Else
                                myString = ""
                            End If
                        ElseIf maincad.デフォルトToolStripMenuItem.Checked = True Then
                            myString = "X" & YukaBairituKeisan2Y(m, 0)
                        ElseIf XJikumei = 0 Then
                            myString = "X" & YukaBairituKeisan2Y(m, 0)
                        ElseIf XJikumei = 3 Then
                            myString = YukaBairituKeisan2Y(m, 0)
                        Else
                            JikumeiHoko = 1
                            JikumeiSuji = YukaBairituKeisan2Y(m, 0)
                            JikumeiHenko()
                            myString = JikuNameHen
                        End If
                        myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
                        Jkm_x5 = 75 - Int(myMeasure.Width / 2)
                        Jkm_y5 = y + (j * 17) - Int(myMeasure.Height / 2)
                        g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)

                        ' The last ascending entry stops the row loop after its name is drawn.
                        If s = ListBox1.Items.Count - 1 Then Exit For

                        For i = 0 To 4
                            If i = 0 Then
                                myString = YukaBairituKeisan2Y(m, 3)
                            End If
                            If i = 1 Then
                                myString = Format(YukaBairituKeisan2Y(m, 4), "0.00")
                            End If
                            If i = 2 Then
                                myString = YukaBairituKeisan2Y(m, 5)
                            End If
                            If i = 3 Then
                                myString = Format(YukaBairituKeisan2Y(m, 6), "0.0")
                            End If
                            If i = 4 Then
                                myString = YukaBairituKeisan2Y(m, 7)
                            End If

                            myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
                            Jkm_x5 = (164 + i * 64) - Int(myMeasure.Width)
                            Jkm_y5 = y + 9 + (j * 17) - Int(myMeasure.Height / 2)
                            g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)
                        Next

                        ' Same mapping again; the floor does not affect which area goes with which
                        ' spec.
                        If YukaBairituChk = False Then
                            If (Val(YukaBairituKeisan2Y(m, 7)) >= 21 And Val(YukaBairituKeisan2Y(m, 7)) <= 23) Or (Val(YukaBairituKeisan2Y(m, 7)) >= 30 And Val(YukaBairituKeisan2Y(m, 7)) <= 32) Then
                                myString = "2.5"
                            ElseIf (Val(YukaBairituKeisan2Y(m, 7)) >= 24 And Val(YukaBairituKeisan2Y(m, 7)) <= 26) Or (Val(YukaBairituKeisan2Y(m, 7)) >= 33 And Val(YukaBairituKeisan2Y(m, 7)) <= 35) Then
                                myString = "3.3"
                            ElseIf YukaBairituKeisan2Y(m, 5) = 0 Then
                                myString = ""
                            Else
                                myString = "5.0"
                            End If
                        Else
                            If (Val(YukaBairituKeisan2Y(m, 7)) >= 21 And Val(YukaBairituKeisan2Y(m, 7)) <= 23) Then
                                myString = "2.5"
                            ElseIf (Val(YukaBairituKeisan2Y(m, 7)) >= 24 And Val(YukaBairituKeisan2Y(m, 7)) <= 26) Then
                                myString = "3.75"
                            ElseIf YukaBairituKeisan2Y(m, 5) = 0 Then
                                myString = ""
                            Else
                                myString = "5.0"
                            End If
                        End If
                        KyoyoMen = Val(myString)
                        myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
                        Jkm_x5 = (480) - Int(myMeasure.Width)
                        Jkm_y5 = y + 9 + (j * 17) - Int(myMeasure.Height / 2)
                        g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)

                        'Z軸が5.0以上の時は5.0の位置に(8)の数値を記入
                        If Val(YukaBairituKeisan2Y(m, 6)) <= 5 Then
                            myString = Format(YukaBairituKeisan2Y(m, 8), "0.00")
                            myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
                            Jkm_x5 = (544) - Int(myMeasure.Width)
                            Jkm_y5 = y + 9 + (j * 17) - Int(myMeasure.Height / 2)
                            g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)
                        End If

                        If YukaBairituKeisan2Y(m, 5) = 0 Then
                            myString = ""
                        Else
                            If Val(YukaBairituKeisan2Y(m, 7)) > 0 And KyoyoMen >= Val(YukaBairituKeisan2Y(m, 6)) Then
                                myString = "OK"
                            Else
                                myString = ""
                            End If
                        End If
                        myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
                        Jkm_x5 = (582) - Int(myMeasure.Width / 2)
                        Jkm_y5 = y + 9 + (j * 17) - Int(myMeasure.Height / 2)
                        g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)
                    End If
                Next
                j = j + 1
            Next

            ' Closes the second-floor Y block, with the same height rule.
            If YukaBairituCount2Y - 1 >= 0 Then
                y = y + 14 + (YukaBairituCount2Y - 1) * 17
            Else
                y = y + 14
            End If

            g.DrawLine(Pens.Black, 10, y, 10 + LineWidth, y)

            ' Vertical grid lines for the second-floor table, at the same x positions as the
            ' first.
            g.DrawLine(Pens.Black, 10, y0, 10, y)
            g.DrawLine(Pens.Black, 44, y0, 44, y)

            For i = 0 To 8
                g.DrawLine(Pens.Black, 108 + i * 64, y0, 108 + i * 64, y)
            Next
        End If

        '追加説明
        myFont.Dispose()
        ' The notes use 8 pt. Only "＊" is measured, and its height sets the vertical offset of
        ' both notes.
        myFont = New Font("ＭＳ ゴシック", 8, FontStyle.Regular)
        myString = "＊"
        myMeasure = g.MeasureString(myString, myFont, 5000, myStringFormat)

        myString = "・同一区画内に複数の火打仕様がある場合は、不利な条件で算定する。"
        Jkm_x5 = 10
        ' The first note is always drawn about 10 px below the table's bottom rule.
        Jkm_y5 = y + 10 - (myMeasure.Height / 2)
        g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)

        ' The second note appears only when HiutiMensekiChk is exactly 1, 10 px below the first.
        If HiutiMensekiChk = 1 Then
            myString = "・負担面積は、小数点第２位以下を切捨（木造住宅のための住宅性能表示 平成21年7月 構造編99頁参照）"
            Jkm_x5 = 10
            Jkm_y5 = y + 20 - (myMeasure.Height / 2)
            g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)
        End If
        myFont.Dispose()
        ' The legend table goes back to 9 pt.
        myFont = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)

        '火打による許容床倍率(5)×火打による負担面積×(7)
        y = y + 35

        ' The legend starts 35 px below the main table, leaving room for the two note lines. y0
        ' now marks the legend's top rule for its vertical lines.
        y0 = y

        g.DrawLine(Pens.Black, 10, y, 10 + LineWidth, y)

        y = y + 14

        ' The header cells are centred in their columns: 使用 at 25 (10–40), 番号 at 57 (40–74), the
        ' spec text at 312 (74–556) and ΔＱＥ at 582 (556–620).
        myString = "使用"
        myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
        Jkm_x5 = 25.0! - Int(myMeasure.Width / 2)
        Jkm_y5 = y - Int(myMeasure.Height / 2)
        g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)

        myString = "番号"
        myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
        Jkm_x5 = 57.0! - Int(myMeasure.Width / 2)
        Jkm_y5 = y - Int(myMeasure.Height / 2)
        g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)

        myString = "火打構面の仕様"
        myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
        Jkm_x5 = 312.0! - Int(myMeasure.Width / 2)
        Jkm_y5 = y - Int(myMeasure.Height / 2)
        g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)

        myString = "ΔＱＥ"
        myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
        Jkm_x5 = 582.0! - Int(myMeasure.Width / 2)
        Jkm_y5 = y - Int(myMeasure.Height / 2)
        g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)

        ' A rule 28 px below the legend top closes the header row.
        y = y + 14
        g.DrawLine(Pens.Black, 10, y, 10 + LineWidth, y)

        ' The first legend row is centred 14 px under that rule. Rows are 27 px apart.
        y = y + 14

        'x1--x8
        For i = 0 To 20
            ' Entries 0 to 20 are cleared before HiutiSiyoBangoSantei runs, so only the flags it
            ' sets can show a star. Legend row i reads entry i+1, the row numbered i+21.
            HiutiSiyoBango(i) = 0
        Next
        HiutiSiyoBangoSantei()

        ' With YukaBairituChk false, the legend has 18 rows numbered 21–38: HB fittings at 2.5,
        ' 3.3 and 5.0, then wooden braces at the same areas, each at three beam depths. With it
        ' true there are 9 rows, 21–29, with both kinds combined and 3.75 in place of 3.3, which
        ' matches the mapping used for column (8).
        If YukaBairituChk = False Then
            For i = 0 To 17
                ' A star appears only where the entry is exactly 1; any other value leaves the
                ' cell empty.
                If HiutiSiyoBango(i + 1) = 1 Then
                    myString = "★"
                Else
                    myString = ""
                End If
                myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
                Jkm_x5 = (25.0!) - Int(myMeasure.Width / 2)
                Jkm_y5 = y + i * 27 - Int(myMeasure.Height / 2)
                g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)
            Next

            For i = 0 To 17
                ' The integer sum is converted to text on assignment, so i=0 gives "21" and i=17
                ' gives "38".
                myString = i + 21
                myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
                Jkm_x5 = (57.0!) - Int(myMeasure.Width / 2)
                Jkm_y5 = (y + i * 27) - Int(myMeasure.Height / 2)
                g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)
            Next

            For i = 0 To 17
                If i = 0 Then
                    myString = "火打金物ＨＢ、平均負担面積 2.5㎡以下、梁背240以上"
                End If
                If i = 1 Then
                    myString = "火打金物ＨＢ、平均負担面積 2.5㎡以下、梁背150以上"
                End If
                If i = 2 Then
                    myString = "火打金物ＨＢ、平均負担面積 2.5㎡以下、梁背105以上"
                End If
                If i = 3 Then
                    myString = "火打金物ＨＢ、平均負担面積 3.3㎡以下、梁背240以上"
                End If
                If i = 4 Then
                    myString = "火打金物ＨＢ、平均負担面積 3.3㎡以下、梁背150以上"
                End If
                If i = 5 Then
                    myString = "火打金物ＨＢ、平均負担面積 3.3㎡以下、梁背105以上"
                End If
                If i = 6 Then
                    myString = "火打金物ＨＢ、平均負担面積 5.0㎡以下、梁背240以上"
                End If
                If i = 7 Then
                    myString = "火打金物ＨＢ、平均負担面積 5.0㎡以下、梁背150以上"
                End If
                If i = 8 Then
                    myString = "火打金物ＨＢ、平均負担面積 5.0㎡以下、梁背105以上"
                End If
                If i = 9 Then
                    myString = "木製火打90*90、隅長750以上、平均負担面積 2.5㎡以下、梁背240以上"
                End If
                If i = 10 Then
                    myString = "木製火打90*90、隅長750以上、平均負担面積 2.5㎡以下、梁背150以上"
                End If
                If i = 11 Then
                    myString = "木製火打90*90、隅長750以上、平均負担面積 2.5㎡以下、梁背105以上"
                End If
                If i = 12 Then
                    myString = "木製火打90*90、隅長750以上、平均負担面積 3.3㎡以下、梁背240以上"
                End If
                If i = 13 Then
                    myString = "木製火打90*90、隅長750以上、平均負担面積 3.3㎡以下、梁背150以上"
                End If
                If i = 14 Then
                    myString = "木製火打90*90、隅長750以上、平均負担面積 3.3㎡以下、梁背105以上"
                End If
                If i = 15 Then
                    myString = "木製火打90*90、隅長750以上、平均負担面積 5.0㎡以下、梁背240以上"
                End If
                If i = 16 Then
                    myString = "木製火打90*90、隅長750以上、平均負担面積 5.0㎡以下、梁背150以上"
                End If
                If i = 17 Then
                    myString = "木製火打90*90、隅長750以上、平均負担面積 5.0㎡以下、梁背105以上"
                End If
                myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
                ' The spec text is left-aligned at x=80, 6 px inside the 74 grid line, because
                ' these strings are too long to centre in the column.
                Jkm_x5 = 80
                Jkm_y5 = (y + (i * 27)) - Int(myMeasure.Height / 2)
                g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)
            Next

            For i = 0 To 17
                If i = 0 Then
                    ' The ΔＱＥ values follow the spec order: 0.80, 0.60, 0.50 for the three depths
                    ' at 2.5, then 0.48, 0.36, 0.30, then 0.24, 0.18, 0.15. Rows 9–17 repeat rows
                    ' 0–8.
                    myString = "0.80"
                End If
                If i = 1 Then
                    myString = "0.60"
                End If
                If i = 2 Then
                    myString = "0.50"
                End If
                If i = 3 Then
                    myString = "0.48"
                End If
                If i = 4 Then
                    myString = "0.36"
                End If
                If i = 5 Then
                    myString = "0.30"
                End If
                If i = 6 Then
                    myString = "0.24"
                End If
                If i = 7 Then
                    myString = "0.18"
                End If
                If i = 8 Then
                    myString = "0.15"
                End If
                If i = 9 Then
                    myString = "0.80"
                End If
                If i = 10 Then
                    myString = "0.60"
                End If
                If i = 11 Then
                    myString = "0.50"
                End If
                If i = 12 Then
                    myString = "0.48"
                End If
                If i = 13 Then
                    myString = "0.36"
                End If
                If i = 14 Then
                    myString = "0.30"
                End If
                If i = 15 Then
                    myString = "0.24"
                End If
                If i = 16 Then
                    myString = "0.18"
                End If
                If i = 17 Then
                    myString = "0.15"
                End If

                myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
                Jkm_x5 = (581) - Int(myMeasure.Width / 2)
                Jkm_y5 = (y + i * 27) - Int(myMeasure.Height / 2)
                g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)
            Next

            'x1--x8
            For i = 1 To 17
                ' Row separators sit 14 px above each row centre from the second row on, that is
                ' halfway between rows 27 px apart. Seventeen of them divide the 18 rows.
                g.DrawLine(Pens.Black, 10, (y + i * 27 - 14), 10 + LineWidth, (y + i * 27 - 14))
            Next

            ' 459 is 17*27, the offset of the last row's centre. Adding 14 puts the bottom rule 14
            ' px below it, matching the separator spacing.
            y = (y + 14) + 459
            g.DrawLine(Pens.Black, 10, y, 10 + LineWidth, y)
            ' The legend's vertical lines at 10, 40, 74, 556 and 620 run from y0 to the bottom
            ' rule and bound its four columns.
            g.DrawLine(Pens.Black, 10, y0, 10, y)
            g.DrawLine(Pens.Black, 40, y0, 40, y)
            g.DrawLine(Pens.Black, 74, y0, 74, y)
            g.DrawLine(Pens.Black, 556, y0, 556, y)
            g.DrawLine(Pens.Black, 620, y0, 620, y)
        Else
            ' Nine-row variant. Entries 1–9 of HiutiSiyoBango are read for specs 21–29.
            For i = 0 To 8
                If HiutiSiyoBango(i + 1) = 1 Then
                    myString = "★"
                Else
                    myString = ""
                End If
                myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
                Jkm_x5 = (25.0!) - Int(myMeasure.Width / 2)
                Jkm_y5 = y + i * 27 - Int(myMeasure.Height / 2)
                g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)
            Next

            For i = 0 To 8
                ' The legend is numbered 21 to 29.
                myString = i + 21
                myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
                Jkm_x5 = (57.0!) - Int(myMeasure.Width / 2)
                Jkm_y5 = (y + i * 27) - Int(myMeasure.Height / 2)
                g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)
            Next

            For i = 0 To 8
                If i = 0 Then
                    myString = "火打金物ＨＢ、木製火打90*90、隅長750以上、平均負担面積 2.5㎡以下、梁背240以上"
                End If
                If i = 1 Then
                    myString = "火打金物ＨＢ、木製火打90*90、隅長750以上、平均負担面積 2.5㎡以下、梁背150以上"
                End If
                If i = 2 Then
                    myString = "火打金物ＨＢ、木製火打90*90、隅長750以上、平均負担面積 2.5㎡以下、梁背105以上"
                End If
                If i = 3 Then
                    myString = "火打金物ＨＢ、木製火打90*90、隅長750以上、平均負担面積 3.75㎡以下、梁背240以上"
                End If
                If i = 4 Then
                    myString = "火打金物ＨＢ、木製火打90*90、隅長750以上、平均負担面積 3.75㎡以下、梁背150以上"
                End If
                If i = 5 Then
                    myString = "火打金物ＨＢ、木製火打90*90、隅長750以上、平均負担面積 3.75㎡以下、梁背105以上"
                End If
                If i = 6 Then
                    myString = "火打金物ＨＢ、木製火打90*90、隅長750以上、平均負担面積 5.0㎡以下、梁背240以上"
                End If
                If i = 7 Then
                    myString = "火打金物ＨＢ、木製火打90*90、隅長750以上、平均負担面積 5.0㎡以下、梁背150以上"
                End If
                If i = 8 Then
                    myString = "火打金物ＨＢ、木製火打90*90、隅長750以上、平均負担面積 5.0㎡以下、梁背105以上"
                End If

                myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
                Jkm_x5 = 80
                Jkm_y5 = (y + (i * 27)) - Int(myMeasure.Height / 2)
                g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)
            Next

            ' The same nine ΔＱＥ values as the first half of the 18-row legend.
            For i = 0 To 8
                If i = 0 Then
                    myString = "0.80"
                End If
                If i = 1 Then
                    myString = "0.60"
                End If
                If i = 2 Then
                    myString = "0.50"
                End If
                If i = 3 Then
                    myString = "0.48"
                End If
                If i = 4 Then
                    myString = "0.36"
                End If
                If i = 5 Then
                    myString = "0.30"
                End If
                If i = 6 Then
                    myString = "0.24"
                End If
                If i = 7 Then
                    myString = "0.18"
                End If
                If i = 8 Then
                    myString = "0.15"
                End If

                myMeasure = g.MeasureString(myString, myFont, 1000, myStringFormat)
                Jkm_x5 = (582) - Int(myMeasure.Width / 2)
                Jkm_y5 = (y + i * 27) - Int(myMeasure.Height / 2)
                g.DrawString(myString, myFont, Brushes.Black, Jkm_x5, Jkm_y5)
            Next

            'x1--x8
            For i = 1 To 8
                ' Eight separators divide the nine rows.
                g.DrawLine(Pens.Black, 10, (y + i * 27 - 14), 10 + LineWidth, (y + i * 27 - 14))
            Next

            ' 216 is 8*27, the centre of the ninth row; adding 14 places the bottom rule as in the
            ' 18-row case.
            y = (y + 14) + 216
            g.DrawLine(Pens.Black, 10, y, 10 + LineWidth, y)
            g.DrawLine(Pens.Black, 10, y0, 10, y)
            g.DrawLine(Pens.Black, 40, y0, 40, y)
            g.DrawLine(Pens.Black, 74, y0, 74, y)
            g.DrawLine(Pens.Black, 556, y0, 556, y)
            g.DrawLine(Pens.Black, 620, y0, 620, y)
        End If

        ' Only the last font and the Graphics are released here. The bitmap drawn on stays with
        ' PictureBox1 until the next call replaces and disposes it.
        myFont.Dispose()
        g.Dispose()

    End Sub

End Class
