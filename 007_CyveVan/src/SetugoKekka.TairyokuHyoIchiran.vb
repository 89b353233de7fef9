Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the wall-quantity result table as a picture for one floor, chosen by KaiHyoji. It
    ''' makes a new bitmap sized from PictureBox1 and swaps it in as the control's image. It then
    ''' draws a red floor title and four header rows. Next comes an X block and then a Y block of
    ''' data rows, each read from that floor's TairyokuKabeSen array, with rows ordered through
    ''' ListBox1. Last come the vertical rules over the full table height. Axis labels come from the
    ''' menu state on maincad, from SinData, or from JikumeiHenko.
    ''' </summary>
    Private Sub TairyokuHyoIchiran()

        ' Any statement that raises an error is skipped and drawing goes on with the next one. A
        ' failed measurement or draw leaves a blank or a stale value in that cell instead of
        ' stopping the table.
        On Error Resume Next

        ' pic1 becomes PictureBox1.Image and stays there after this method returns. The next run
        ' of this method disposes it as the old image.
        Dim pic1 As System.Drawing.Bitmap
        ' gr1 draws straight onto the bitmap held by PictureBox1. It is disposed at the end of the
        ' method, but the drawn pixels stay in the bitmap.
        Dim gr1 As System.Drawing.Graphics
        ' MojiFont is swapped twice: from the 9 pt body font to the 14 pt bold title font, then
        ' back to 9 pt. Each old instance is disposed before the new one is assigned.
        Dim MojiFont As Font
        ' YYP1 and KCYY are declared as Object, so every addition on them and every DrawLine call
        ' that takes them is resolved at run time. They hold whole-number pixel positions from the
        ' first assignment onward.
        Dim YYP1 As Object, KCYY As Object

        ' Tuika holds the text of whichever cell is being drawn. When a judgment code is not 1, 2
        ' or 3, none of the mark assignments runs, so Tuika keeps the text it last held and that
        ' text is drawn in the mark column.
        Dim Tuika As String = ""
        ' TanYoko is the row index inside the current direction block. Each row's centre is the
        ' block start plus TanYoko * 17.
        Dim TanYoko As Integer
        Dim i As Integer, j As Integer
        ' MM serves two loops in turn: the SinData search for an axis name and the five numeric
        ' columns. The two loops never nest.
        Dim MM As Integer
        ' xST and yST are the top-left corner passed to DrawString. Each cell computes them from
        ' its measured text size to centre, left-align or right-align the text.
        Dim xST As Single, yST As Single
        ' s_center is created with default settings and no alignment is set on it. All centring
        ' and right-alignment is done by the xST and yST arithmetic, and s_center only takes part
        ' in MeasureString.
        Dim s_center As System.Drawing.StringFormat
        Dim size1 As System.Drawing.SizeF

        ' This 9 pt regular font is the body font used for every header and data cell. The title
        ' briefly replaces it with a larger bold font.
        MojiFont = New System.Drawing.Font("ＭＳ ゴシック", 9, FontStyle.Regular) '文字の大きさとフォントを決定

        '描画先とするImageオブジェクトを作成する
        '横、高さ
        s_center = New System.Drawing.StringFormat()
        ' The width is fixed at 720 so that the table's right border at 10 + LineWidth = 684 fits
        ' inside the bitmap. Only the height is taken from the control.
        PictureBox1.Width = 720
        ' LineWidth is not declared in this method, so the value set here stays in place after it
        ' returns. Every horizontal rule runs from x 10 to 10 + LineWidth.
        LineWidth = 674
        ' The width was just set to 720, so only the height check below can end the method early.
        ' Either exit happens before any bitmap is created, leaving the current image untouched.
        If PictureBox1.Width < 10 Then Exit Sub
        If PictureBox1.Height < 10 Then Exit Sub

        ' The bitmap takes its height from PictureBox1. Rows that fall below that height are
        ' clipped, not scaled.
        pic1 = New System.Drawing.Bitmap(PictureBox1.Width, PictureBox1.Height)
        'ImageオブジェクトのGraphicsオブジェクトを作成する
        Dim oldImg As System.Drawing.Image = PictureBox1.Image
        ' The new bitmap is put in place before the old one is disposed. That way the control is
        ' never left holding a disposed image.
        PictureBox1.Image = pic1
        If oldImg IsNot Nothing Then oldImg.Dispose()
        ' The Graphics object comes from PictureBox1.Image, which is pic1 at this point.
        ' Everything drawn lands in the new bitmap.
        gr1 = System.Drawing.Graphics.FromImage(PictureBox1.Image)

        'ピクチャーボックスの描画先

        gr1.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit
        ' Any KaiHyoji value other than 0 or 1 leaves the title empty and skips both direction
        ' blocks, so only the header rows are drawn.
        If KaiHyoji = 0 Then Tuika = "１階"
        ' KaiHyoji 0 shows the first floor and 1 the second. The same value later picks which pair
        ' of arrays fills the table.
        If KaiHyoji = 1 Then Tuika = "２階"
        ' The body font is disposed before the variable is reassigned, so no Font instance made
        ' here is left undisposed.
        MojiFont.Dispose()
        MojiFont = New System.Drawing.Font("ＭＳ ゴシック", 14, FontStyle.Bold)
        ' Only the measured height is used for the title, to centre it on y 20, halfway between
        ' the bitmap top and the top rule at 40. The title is left-aligned, so its width is not
        ' needed.
        size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
        ' x 44 is the border between column (1) and column (2), so the title starts in line with
        ' the first data column.
        xST = 44
        ' Text is centred vertically on its baseline y by subtracting half the measured height.
        ' The same pattern is used for every cell below.
        yST = 20 - Int(size1.Height / 2)
        ' The title is the only header text drawn in red. Every other header cell is black.
        gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Red, xST, yST)

        ' After the title, the font goes back to 9 pt regular, and that font is used for
        ' everything else in the table.
        MojiFont.Dispose()
        MojiFont = New System.Drawing.Font("ＭＳ ゴシック", 9, FontStyle.Regular)
        ' KCYY keeps the table's top edge so the vertical rules can be drawn down to the final
        ' bottom edge at the end.
        YYP1 = 40
        ' KCYY is fixed at 40 from here on, while YYP1 keeps moving down as rows are added.
        KCYY = YYP1
        ' The top rule runs from x 10 to 684, the full table width.
        gr1.DrawLine(System.Drawing.Pens.Black, 10, YYP1, 10 + LineWidth, YYP1)
        ' The header rows are 14 px apart, so their centres fall at 54, 68, 82 and 96.
        YYP1 += 14
        ' The first header row numbers the columns. "(1)" goes over the direction column.
        Tuika = "(1)"
        size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
        ' Column (1), the direction column, spans x 10 to 44, so its centre is 27.
        xST = 27 - Int(size1.Width / 2)
        yST = YYP1 - Int(size1.Height / 2)
        gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)
        ' The data column centres are 76 + i * 64, giving 76, 140, 204 and so on up to 652. The
        ' column borders are drawn at the end at 108 + i * 64.
        For i = 0 To 9
            ' The loop index i picks the column number: i = 0 gives "(2)" and i = 9 gives "(11)".
            ' Each label is then centred on 76 + i * 64.
            If i = 0 Then Tuika = "(2)"
            If i = 1 Then Tuika = "(3)"
            If i = 2 Then Tuika = "(4)"
            If i = 3 Then Tuika = "(5)"
            If i = 4 Then Tuika = "(6)"
            If i = 5 Then Tuika = "(7)"
            If i = 6 Then Tuika = "(8)"
            If i = 7 Then Tuika = "(9)"
            If i = 8 Then Tuika = "(10)"
            If i = 9 Then Tuika = "(11)"
            ' Every label is measured first so that half its width and height can be subtracted
            ' from the column centre and the row centre.
            size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
            xST = 76 + i * 64 - Int(size1.Width / 2)
            yST = YYP1 - Int(size1.Height / 2)
            gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)
        Next
        ' The second header row, centred at 68, carries the column titles.
        YYP1 += 14
        ' The direction column is headed "方向". Each data block later writes "Ｘ" or "Ｙ" in this
        ' column.
        Tuika = "方向"
        size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
        xST = 27 - Int(size1.Width / 2)
        yST = YYP1 - Int(size1.Height / 2)
        gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)
        For i = 0 To 9
            ' The titles are picked by i in the same order as the numbers in the row above, so
            ' each title sits under its column number.
            If i = 0 Then Tuika = "通　　り"
            If i = 1 Then Tuika = "耐 力 壁"
            If i = 2 Then Tuika = "準耐力壁"
            If i = 3 Then Tuika = "存在壁量"
            If i = 4 Then Tuika = "奥行長さ"
            ' By its header, column (7) is column (6) multiplied by 0.6. For example, a depth of
            ' 500 cm shows as 300.
            If i = 5 Then Tuika = "(6)x0.6"
            If i = 6 Then Tuika = "判定　１"
            If i = 7 Then Tuika = "補正壁量"
            If i = 8 Then Tuika = "判定　２"
            If i = 9 Then Tuika = "耐 力 壁"
            size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
            xST = 76 + i * 64 - Int(size1.Width / 2)
            yST = YYP1 - Int(size1.Height / 2)
            gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)
        Next

        ' The third header row, centred at 82, continues the titles of some columns.
        YYP1 += 14
        For i = 0 To 9
            If i = 0 Then Tuika = "耐力壁線"
            If i = 1 Then Tuika = "壁　　量"
            If i = 2 Then Tuika = "壁　　量"
            ' Columns (5), (6) and (7) have no third-row text, so MeasureString gets an empty
            ' string and nothing visible is drawn there.
            If i = 3 Then Tuika = ""
            If i = 4 Then Tuika = ""
            If i = 5 Then Tuika = ""
            If i = 6 Then Tuika = "単独壁量"
            If i = 7 Then Tuika = "他の通り"
            ' Column (10) combines columns (8) and (9), as its own header text says.
            If i = 8 Then Tuika = "(8)(9)の"
            If i = 9 Then Tuika = "線間長さ"
            size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
            xST = 76 + i * 64 - Int(size1.Width / 2)
            yST = YYP1 - Int(size1.Height / 2)
            gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)
        Next

        ' The fourth header row, centred at 96, gives units: cm for columns (3) to (7) and m for
        ' column (11).
        YYP1 += 14
        For i = 0 To 9
            ' This "は◆" finishes the column (2) header "耐力壁線は◆" across two rows. It tells the
            ' reader what the ◆ after a line name means.
            If i = 0 Then Tuika = "は◆　　"
            If i = 1 Then Tuika = "(cm)"
            If i = 2 Then Tuika = "(cm)"
            If i = 3 Then Tuika = "(cm)"
            If i = 4 Then Tuika = "(cm)"
            If i = 5 Then Tuika = "(cm)"
            ' Columns (8) and (9) finish their titles on this row, while column (10) gets its last
            ' part.
            If i = 6 Then Tuika = "による　"
            If i = 7 Then Tuika = "と合算　"
            If i = 8 Then Tuika = "総合判定"
            If i = 9 Then Tuika = "(m)"
            size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
            xST = 76 + i * 64 - Int(size1.Width / 2)
            yST = YYP1 - Int(size1.Height / 2)
            gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)
        Next
        ' Header rules sit at y 40 and 110, so the first data row is centred at 124.
        YYP1 += 14
        ' This rule closes the header and is the line the first data block hangs from.
        gr1.DrawLine(System.Drawing.Pens.Black, 10, YYP1, 10 + LineWidth, YYP1)
        ' The first-floor branch draws the X block and then the Y block from TairyokuKabeSen1X and
        ' TairyokuKabeSen1Y.
        If KaiHyoji = 0 Then
            ' YYP1 moves to 124, which is both the centre of the "Ｘ" label and the centre of the
            ' first X row.
            YYP1 += 14  ''x方向構面数をセット     X
            ' The direction label is drawn once, on the block's first row only.
            Tuika = "Ｘ"
            size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
            xST = 27 - Int(size1.Width / 2)
            yST = YYP1 - Int(size1.Height / 2)
            gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)

            ' ListBox1 serves only as a key list. It is cleared so that keys from the other
            ' direction or an earlier draw do not produce extra rows.
            ListBox1.Items.Clear()
            ' Lines that share a coordinate produce the same key, and Contains lets only the first
            ' one in. Each distinct coordinate therefore gets exactly one key.
            For j = 0 To KabeSenCount1X - 1
                ' Each key is coordinate * 10 + 500000. For example, 910 becomes 509100 and -455
                ' becomes 495450. For coordinates from -40000 to 49999.9 every key is positive
                ' with six integer digits, so ordering the key text matches ordering by
                ' coordinate.
                If Not ListBox1.Items.Contains(TairyokuKabeSen1X(j, 1) * 10 + 500000) Then ListBox1.Items.Add(TairyokuKabeSen1X(j, 1) * 10 + 500000)
            Next
            ' TanYoko restarts at 0 so the block's first row sits at the current YYP1.
            TanYoko = 0
            ' X-direction rows walk the keys from last to first. Y-direction rows walk them from
            ' first to last.
            For i = ListBox1.Items.Count - 1 To 0 Step -1
                ' For each key, the whole line array is scanned again. Every line whose coordinate
                ' matches is drawn on that key's row, so two lines at one coordinate are drawn at
                ' the same y.
                For j = 0 To KabeSenCount1X - 1
                    ' The key is decoded back to a coordinate. A line is drawn only when its
                    ' stored coordinate equals the decoded value exactly.
                    If TairyokuKabeSen1X(j, 1) = ((Val(ListBox1.Items(i).ToString) - 500000) / 10) Then
                        ' X-direction lines take their labels from the Y grid settings: the "Y"
                        ' prefix, YJikumei, SinData type 2 and JikumeiHoko 2. Y-direction lines
                        ' use the X grid settings.
                        If maincad.任意軸名ToolStripMenuItem.Checked Then
                            ' Val reads the leading number of column 0. Text that does not begin
                            ' with a number gives 0, which falls through to the blank label.
                            If Val(TairyokuKabeSen1X(j, 0)) > 0 Then
                                Tuika = ""
                                ' The search runs over SinData rows 1 to SinCount, so row 0 is
                                ' never read. With SinCount at 0, the label stays blank.
                                For MM = 1 To SinCount
                                    ' This matches records of type 2 whose number in column 9
                                    ' equals the line's number. Column 18 supplies the label, and
                                    ' if several records match, the last one wins.
                                    If SinData(MM, 0) = 2 And SinData(MM, 9) = Val(TairyokuKabeSen1X(j, 0)) Then
                                        ' Tuika was cleared just before the loop, so a line with
                                        ' no matching record shows an empty name.
                                        Tuika = SinData(MM, 18)
                                    End If
                                Next
                            Else
                                ' An axis number of zero or less gives a blank label.
                                Tuika = ""
                            End If
                        ElseIf maincad.デフォルトToolStripMenuItem.Checked Then
                            ' With the default naming menu item checked, the label is "Y" joined
                            ' to the axis number. For example, axis 3 shows as "Y3".
                            Tuika = "Y" & TairyokuKabeSen1X(j, 0)
                        Else
                            ' When neither menu item is checked, YJikumei decides: 0 gives the
                            ' same "Y" prefix as the default, 3 gives the raw axis value, and any
                            ' other value goes through JikumeiHenko.
                            If YJikumei = 0 Then
                                Tuika = "Y" & TairyokuKabeSen1X(j, 0)
                            ElseIf YJikumei = 3 Then
                                ' Setting 3 shows column 0 exactly as stored, with no prefix.
                                Tuika = TairyokuKabeSen1X(j, 0)
                            Else
                                ' JikumeiHoko and JikumeiSuji must be set before JikumeiHenko is
                                ' called. Its result is read back from JikuNameHen.
                                JikumeiHoko = 2
                                ' The axis number is passed in as stored in column 0. It is not
                                ' run through Val as the SinData match is.
                                JikumeiSuji = TairyokuKabeSen1X(j, 0)
                                ' JikumeiHoko and JikumeiSuji are overwritten for every line drawn
                                ' this way. After the method ends, they hold the values of the
                                ' last such line.
                                JikumeiHenko()
                                ' JikuNameHen is read right after the call. Reading it before
                                ' would give the name of the previous line.
                                Tuika = JikuNameHen
                            End If
                        End If

                        ' The name is measured only for its height. It is left-aligned, so its
                        ' width does not affect the position.
                        size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                        ' The name is left-aligned at 54 and the ◆ is right-aligned at 98. Both
                        ' sit in the cell from 44 to 108.
                        xST = 54
                        ' Rows are 17 px apart. TanYoko advances once per key, not once per drawn
                        ' line.
                        yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                        ' The name sits in column (2), centred on the current row.
                        gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)

                        ' The ◆ marks a line whose judgment 2 is ◎ or ○, as the header "耐力壁線は◆"
                        ' states.
                        If TairyokuKabeSen1X(j, 9) = 1 Or TairyokuKabeSen1X(j, 9) = 2 Then
                            ' A line whose judgment 2 code is 1 or 2 gets the ◆. Code 3 or any
                            ' other value gets no mark.
                            Tuika = "◆"
                            size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                            ' The full measured width is subtracted so the ◆ ends at x 98, 10 px
                            ' left of the column border at 108.
                            xST = 98 - Int(size1.Width)
                            yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                            gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)

                        End If

                        ' Values (j, 2) to (j, 6) fill columns (3) to (7). Each is right-aligned
                        ' at 162 + MM * 64, which is 162, 226, 290, 354 or 418, always 10 px left
                        ' of the column border.
                        For MM = 0 To 4
                            ' Column 2 of the array holds the value for table column (3). Format
                            ' with "0.00" always gives two decimals, so 455 shows as "455.00".
                            If MM = 0 Then Tuika = Format(TairyokuKabeSen1X(j, 2), "0.00")
                            If MM = 1 Then Tuika = Format(TairyokuKabeSen1X(j, 3), "0.00")
                            If MM = 2 Then Tuika = Format(TairyokuKabeSen1X(j, 4), "0.00")
                            If MM = 3 Then Tuika = Format(TairyokuKabeSen1X(j, 5), "0.00")
                            If MM = 4 Then Tuika = Format(TairyokuKabeSen1X(j, 6), "0.00")
                            ' Padding to 10 characters is applied before measuring, so the right
                            ' edge stays fixed. For example, "123.45" gets 4 leading spaces. Text
                            ' longer than 10 characters makes Space fail; that line is skipped,
                            ' and the text is drawn unpadded but still right-aligned.
                            Tuika = Space(10 - Len(Tuika)) + Tuika
                            size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                            ' For example, with MM = 2 the right edge is at 290. That lands in
                            ' column (5), which spans 236 to 300.
                            xST = 162 + MM * 64 - Int(size1.Width)
                            yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                            gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)

                        Next

                        ' Judgment codes 1, 2 and 3 map to ◎, ○ and ×. The mark is centred in
                        ' column (8) at x 460.
                        If TairyokuKabeSen1X(j, 7) = 1 Then Tuika = "◎"
                        ' Judgment 1 is read from array column 7 and drawn in table column (8).
                        If TairyokuKabeSen1X(j, 7) = 2 Then Tuika = "○"
                        If TairyokuKabeSen1X(j, 7) = 3 Then Tuika = "×"
                        size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                        ' Centre 460 is the middle of column (8), which spans 428 to 492.
                        xST = 460 - Int(size1.Width / 2)
                        yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                        gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)


                        ' An adjusted amount of zero is shown blank, not as 0.00.
                        If TairyokuKabeSen1X(j, 8) = 0 Then
                            ' The empty text is still padded to ten spaces below, so blank cells
                            ' go through the same measure-and-draw path as numbers.
                            Tuika = ""
                        Else
                            ' Array column 8 holds the adjusted wall quantity for table column
                            ' (9).
                            Tuika = Format(TairyokuKabeSen1X(j, 8), "0.00")
                        End If

                        ' The adjusted amount is padded to ten characters the same way as columns
                        ' (3) to (7), so its right edge lines up with theirs.
                        Tuika = Space(10 - Len(Tuika)) + Tuika
                        size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                        ' The right edge at 546 keeps the value 10 px inside column (9), which
                        ' spans 492 to 556.
                        xST = 546 - Int(size1.Width)
                        yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                        ' A zero value draws only spaces, which leaves the cell visually empty.
                        gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)

                        ' Array column 9 holds the overall judgment. It drives both this mark in
                        ' column (10) and the ◆ in column (2).
                        If TairyokuKabeSen1X(j, 9) = 1 Then Tuika = "◎"
                        If TairyokuKabeSen1X(j, 9) = 2 Then Tuika = "○"
                        If TairyokuKabeSen1X(j, 9) = 3 Then Tuika = "×"
                        size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                        ' Centre 588 is the middle of column (10), which spans 556 to 620.
                        xST = 588 - Int(size1.Width / 2)
                        yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                        gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)

                        ' Column (11) spans 620 to 684. The spacing is left-aligned at 630 and OK
                        ' or NG is right-aligned at 674 in the same cell.
                        If TairyokuKabeSen1X(j, 10) = 0 Then
                            ' A zero spacing draws an empty string, so the left part of column
                            ' (11) stays blank.
                            Tuika = ""
                        Else
                            Tuika = Format(TairyokuKabeSen1X(j, 10), "0.00")
                        End If
                        size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                        ' The spacing is not padded. It starts at x 630 whatever its length.
                        xST = 630
                        yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                        gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)

                        ' The 8 m limit is inclusive: 8.00 is OK and 8.01 is NG in red. A spacing
                        ' of zero shows neither a value nor a mark.
                        If TairyokuKabeSen1X(j, 10) = 0 Then
                            Tuika = ""
                        ElseIf TairyokuKabeSen1X(j, 10) <= 8 Then
                            ' Values from just above 0 up to 8 are shown as OK in black.
                            Tuika = "OK"
                            size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                            xST = 674 - Int(size1.Width)
                            yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                            gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)
                        Else
                            ' NG is the only data text drawn in red, so spacings over 8 stand out.
                            Tuika = "NG"
                            size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                            xST = 674 - Int(size1.Width)
                            yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                            gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Red, xST, yST)
                        End If

                    End If

                Next
                ' TanYoko advances even when no line matched the key, which would leave that row
                ' empty.
                TanYoko += 1
            Next
            ' The bottom rule sits 14 px below the last row's centre. For example, 3 lines
            ' starting at 124 occupy 124, 141 and 158, and the rule is drawn at 124 + 14 + 34 =
            ' 172. With no lines, the rule is drawn 14 px below the block start.
            If KabeSenCount1X - 1 >= 0 Then
                ' The bottom position is based on the number of lines, not the number of distinct
                ' keys. When two lines share a coordinate, the rule sits one 17 px step lower per
                ' shared line.
                YYP1 = YYP1 + 14 + (KabeSenCount1X - 1) * 17
            Else
                YYP1 += 14
            End If
            ' This rule closes the X block and also serves as the top edge of the Y block.
            gr1.DrawLine(System.Drawing.Pens.Black, 10, YYP1, 10 + LineWidth, YYP1)
            ' The Y block starts 14 px below the rule that closes the X block.
            YYP1 += 14

            ' "Ｙ" is placed on the first Y row, centred in column (1) like "Ｘ".
            Tuika = "Ｙ"
            '''y方向構面数をセット
            size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
            xST = 27 - Int(size1.Width / 2)
            yST = YYP1 - Int(size1.Height / 2)
            gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)


            ' Clearing here drops the X keys before the Y keys are gathered.
            ListBox1.Items.Clear()
            ' Y keys use the same coordinate * 10 + 500000 scheme and the same rule of one key per
            ' distinct coordinate.
            For j = 0 To KabeSenCount1Y - 1
                If Not ListBox1.Items.Contains(TairyokuKabeSen1Y(j, 1) * 10 + 500000) Then ListBox1.Items.Add(TairyokuKabeSen1Y(j, 1) * 10 + 500000)
            Next
            ' TanYoko restarts so the Y rows count down from the block start, not from where the X
            ' block ended.
            TanYoko = 0
            ' The Y block walks its keys in ascending order, the opposite of the X block.
            For i = 0 To ListBox1.Items.Count - 1
                For j = 0 To KabeSenCount1Y - 1
                    ' A Y line is drawn only when its column 1 value exactly equals the decoded
                    ' key.
                    If TairyokuKabeSen1Y(j, 1) = ((Val(ListBox1.Items(i).ToString) - 500000) / 10) Then
                        ' Y-direction names follow the same three-way choice as X, but use the X
                        ' prefix, SinData type 1, XJikumei and JikumeiHoko 1.
                        If maincad.任意軸名ToolStripMenuItem.Checked Then
                            If Val(TairyokuKabeSen1Y(j, 0)) > 0 Then
                                Tuika = ""
                                For MM = 1 To SinCount
                                    ' Y-direction lines are matched against SinData records of
                                    ' type 1.
                                    If SinData(MM, 0) = 1 And SinData(MM, 9) = Val(TairyokuKabeSen1Y(j, 0)) Then
                                        ' As in the X block, the last matching SinData record sets
                                        ' the name.
                                        Tuika = SinData(MM, 18)
                                    End If
                                Next
                            Else
                                Tuika = ""
                            End If
                        ElseIf maincad.デフォルトToolStripMenuItem.Checked Then
                            ' The default naming gives "X" joined to the axis number, so axis 2
                            ' shows as "X2".
                            Tuika = "X" & TairyokuKabeSen1Y(j, 0)
                        Else
                            ' XJikumei chooses the naming for Y-direction lines just as YJikumei
                            ' does for X-direction lines.
                            If XJikumei = 0 Then
                                Tuika = "X" & TairyokuKabeSen1Y(j, 0)
                            ElseIf XJikumei = 3 Then
                                Tuika = TairyokuKabeSen1Y(j, 0)
                            Else
                                ' JikumeiHoko 1 marks the X-grid naming for JikumeiHenko. It must
                                ' be set before the call, together with JikumeiSuji.
                                JikumeiHoko = 1
                                JikumeiSuji = TairyokuKabeSen1Y(j, 0)
                                JikumeiHenko()
                                Tuika = JikuNameHen
                            End If
                        End If
                        size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                        xST = 54
                        yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                        gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)

                        ' The ◆ rule is the same as in the X block: judgment 2 code 1 or 2.
                        If TairyokuKabeSen1Y(j, 9) = 1 Or TairyokuKabeSen1Y(j, 9) = 2 Then
                            Tuika = "◆"
                            size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                            xST = 98 - Int(size1.Width)
                            yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                            gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)
                        End If

                        ' Columns (3) to (7) for Y lines are filled from array columns 2 to 6 with
                        ' the same padding and right edges as the X block.
                        For MM = 0 To 4
                            If MM = 0 Then Tuika = Format(TairyokuKabeSen1Y(j, 2), "0.00")
                            If MM = 1 Then Tuika = Format(TairyokuKabeSen1Y(j, 3), "0.00")
                            If MM = 2 Then Tuika = Format(TairyokuKabeSen1Y(j, 4), "0.00")
                            If MM = 3 Then Tuika = Format(TairyokuKabeSen1Y(j, 5), "0.00")
                            If MM = 4 Then Tuika = Format(TairyokuKabeSen1Y(j, 6), "0.00")
                            Tuika = Space(10 - Len(Tuika)) + Tuika
                            size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                            xST = 162 + MM * 64 - Int(size1.Width)
                            yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                            gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)
                        Next

                        ' Only codes 1 to 3 set the column (8) mark. Any other code leaves Tuika
                        ' holding the last padded number from the loop above, and that number is
                        ' drawn centred at 460.
                        If TairyokuKabeSen1Y(j, 7) = 1 Then
                            Tuika = "◎"
                        End If
                        If TairyokuKabeSen1Y(j, 7) = 2 Then Tuika = "○"
                        If TairyokuKabeSen1Y(j, 7) = 3 Then Tuika = "×"
                        size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                        xST = 460 - Int(size1.Width / 2)
                        yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                        gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)

                        ' As in the X block, a zero adjusted amount draws blank.
                        If TairyokuKabeSen1Y(j, 8) = 0 Then
                            Tuika = ""
                        Else
                            Tuika = Format(TairyokuKabeSen1Y(j, 8), "0.00")
                        End If
                        Tuika = Space(10 - Len(Tuika)) + Tuika
                        size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                        xST = 546 - Int(size1.Width)
                        yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                        gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)

                        ' The overall judgment mark is centred at 588.
                        If TairyokuKabeSen1Y(j, 9) = 1 Then Tuika = "◎"
                        If TairyokuKabeSen1Y(j, 9) = 2 Then Tuika = "○"
                        If TairyokuKabeSen1Y(j, 9) = 3 Then Tuika = "×"
                        size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                        xST = 588 - Int(size1.Width / 2)
                        yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                        gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)

                        ' The spacing value is left-aligned at 630 and blank when zero.
                        If TairyokuKabeSen1Y(j, 10) = 0 Then
                            Tuika = ""
                        Else
                            Tuika = Format(TairyokuKabeSen1Y(j, 10), "0.00")
                        End If
                        size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                        xST = 630
                        yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                        gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)

                        ' The same inclusive 8 m limit decides between OK and NG for Y lines.
                        If TairyokuKabeSen1Y(j, 10) = 0 Then
                            Tuika = ""
                        ElseIf TairyokuKabeSen1Y(j, 10) <= 8 Then
                            Tuika = "OK"
                            size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                            xST = 674 - Int(size1.Width)
                            yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                            gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)

                        Else
                            Tuika = "NG"
                            size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                            xST = 674 - Int(size1.Width)
                            yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                            gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Red, xST, yST)
                        End If

                    End If

                Next

                ' One row step per Y key, matched or not.
                TanYoko += 1
            Next
            ' For example, with two X lines the X rule falls at 124 + 14 + 17 = 155, the Y block
            ' starts at 169, and three Y lines put this rule at 169 + 14 + 34 = 217.
            If KabeSenCount1Y - 1 >= 0 Then
                YYP1 = YYP1 + 14 + (KabeSenCount1Y - 1) * 17
            Else
                YYP1 += 14
            End If
            ' This rule is the bottom edge of the whole table. YYP1 now holds the y that every
            ' vertical rule runs down to.
            gr1.DrawLine(System.Drawing.Pens.Black, 10, YYP1, 10 + LineWidth, YYP1)
            ' The vertical rules run from the table top (KCYY) to the final bottom edge, so they
            ' can only be drawn after both blocks are laid out.
            gr1.DrawLine(System.Drawing.Pens.Black, 10, KCYY, 10, YYP1)
            ' x 44 separates the direction column (1) from column (2).
            gr1.DrawLine(System.Drawing.Pens.Black, 44, KCYY, 44, YYP1)

            ' Ten more verticals at 108 + i * 64 close columns (2) to (11). Together with x 10 and
            ' 44, that makes twelve vertical rules in all.
            For i = 0 To 9
                ' The borders fall at 108, 172 and so on up to 684. The last one coincides with
                ' the right end of the horizontal rules, 10 + LineWidth.
                gr1.DrawLine(System.Drawing.Pens.Black, 108 + i * 64, KCYY, 108 + i * 64, YYP1)
            Next
        ElseIf KaiHyoji = 1 Then
            ' The second floor uses the same layout and rules as the first, with the 2X and 2Y
            ' arrays and counts.
            YYP1 += 14  ''x方向構面数をセット        X
            ' The second-floor X block also starts at y 124 with the "Ｘ" label on its first row.
            Tuika = "Ｘ"
            size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
            xST = 27 - Int(size1.Width / 2)
            yST = YYP1 - Int(size1.Height / 2)
            gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)
            ' Keys left over from an earlier draw or another floor are removed before the
            ' second-floor X keys are collected.
            ListBox1.Items.Clear()
            ' Each distinct column 1 coordinate in TairyokuKabeSen2X becomes one key.
            For j = 0 To KabeSenCount2X - 1
                If Not ListBox1.Items.Contains(TairyokuKabeSen2X(j, 1) * 10 + 500000) Then ListBox1.Items.Add(TairyokuKabeSen2X(j, 1) * 10 + 500000)
            Next
            TanYoko = 0
            ' Second-floor X rows are also walked from the last key to the first.
            For i = ListBox1.Items.Count - 1 To 0 Step -1
                For j = 0 To KabeSenCount2X - 1
                    If TairyokuKabeSen2X(j, 1) = ((Val(ListBox1.Items(i).ToString) - 500000) / 10) Then
                        ' Naming for second-floor X lines uses the same Y-grid settings as on the
                        ' first floor.
                        If maincad.任意軸名ToolStripMenuItem.Checked Then
                            If Val(TairyokuKabeSen2X(j, 0)) > 0 Then
                                Tuika = ""
                                For MM = 1 To SinCount
                                    ' Second-floor X lines also look up SinData records of type 2
                                    ' by their number.
                                    If SinData(MM, 0) = 2 And SinData(MM, 9) = Val(TairyokuKabeSen2X(j, 0)) Then
                                        Tuika = SinData(MM, 18)
                                    End If
                                Next
                            Else
                                Tuika = ""
                            End If
                        ElseIf maincad.デフォルトToolStripMenuItem.Checked Then
                            ' The default label here is again "Y" plus the axis number.
                            Tuika = "Y" & TairyokuKabeSen2X(j, 0)
                        Else
                            If YJikumei = 0 Then
                                Tuika = "Y" & TairyokuKabeSen2X(j, 0)
                            ElseIf YJikumei = 3 Then
                                Tuika = TairyokuKabeSen2X(j, 0)
                            Else
                                ' JikumeiHoko 2 with JikumeiSuji is the input pair for
                                ' JikumeiHenko. The result comes back in JikuNameHen.
                                JikumeiHoko = 2
                                JikumeiSuji = TairyokuKabeSen2X(j, 0)
                                JikumeiHenko()
                                Tuika = JikuNameHen
                            End If
                        End If

                        size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                        xST = 54
                        yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                        gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)

                        ' The ◆ appears for overall judgment 1 or 2, as on the first floor.
                        If TairyokuKabeSen2X(j, 9) = 1 Or TairyokuKabeSen2X(j, 9) = 2 Then
                            Tuika = "◆"
                            size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                            xST = 98 - Int(size1.Width)
                            yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                            gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)
                        End If

                        ' The five value columns use the same format, padding and right edges at
                        ' 162 to 418.
                        For MM = 0 To 4
                            If MM = 0 Then Tuika = Format(TairyokuKabeSen2X(j, 2), "0.00")
                            If MM = 1 Then Tuika = Format(TairyokuKabeSen2X(j, 3), "0.00")
                            If MM = 2 Then Tuika = Format(TairyokuKabeSen2X(j, 4), "0.00")
                            If MM = 3 Then Tuika = Format(TairyokuKabeSen2X(j, 5), "0.00")
                            If MM = 4 Then Tuika = Format(TairyokuKabeSen2X(j, 6), "0.00")
                            Tuika = Space(10 - Len(Tuika)) + Tuika
                            size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                            xST = 162 + MM * 64 - Int(size1.Width)
                            yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                            gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)

                        Next

                        ' A judgment 1 code outside 1 to 3 leaves the previous text in Tuika, as
                        ' in the other blocks.
                        If TairyokuKabeSen2X(j, 7) = 1 Then Tuika = "◎"
                        If TairyokuKabeSen2X(j, 7) = 2 Then Tuika = "○"
                        If TairyokuKabeSen2X(j, 7) = 3 Then Tuika = "×"
                        size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                        xST = 460 - Int(size1.Width / 2)
                        yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                        gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)


                        ' A zero adjusted amount draws blank, and the padding then yields ten
                        ' spaces.
                        If TairyokuKabeSen2X(j, 8) = 0 Then
                            Tuika = ""
                        Else
                            Tuika = Format(TairyokuKabeSen2X(j, 8), "0.00")
                        End If

                        Tuika = Space(10 - Len(Tuika)) + Tuika
                        size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                        xST = 546 - Int(size1.Width)
                        yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                        gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)

                        If TairyokuKabeSen2X(j, 9) = 1 Then Tuika = "◎"
                        If TairyokuKabeSen2X(j, 9) = 2 Then Tuika = "○"
                        If TairyokuKabeSen2X(j, 9) = 3 Then Tuika = "×"
                        size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                        xST = 588 - Int(size1.Width / 2)
                        yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                        gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)

                        ' A zero spacing gives neither a value nor an OK or NG mark.
                        If TairyokuKabeSen2X(j, 10) = 0 Then
                            Tuika = ""
                        Else
                            Tuika = Format(TairyokuKabeSen2X(j, 10), "0.00")
                        End If
                        size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                        xST = 630
                        yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                        gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)

                        ' Spacings over 8 show NG in red, and up to 8 show OK in black.
                        If TairyokuKabeSen2X(j, 10) = 0 Then
                            Tuika = ""
                        ElseIf TairyokuKabeSen2X(j, 10) <= 8 Then
                            Tuika = "OK"
                            size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                            xST = 674 - Int(size1.Width)
                            yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                            gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)
                        Else
                            Tuika = "NG"
                            size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                            xST = 674 - Int(size1.Width)
                            yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                            gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Red, xST, yST)
                        End If

                    End If

                Next
                ' The row step follows keys, not matched lines.
                TanYoko += 1
            Next
            ' With no second-floor X lines, the rule falls 14 px below the block start, giving an
            ' empty band that holds only "Ｘ".
            If KabeSenCount2X - 1 >= 0 Then
                YYP1 = YYP1 + 14 + (KabeSenCount2X - 1) * 17
            Else
                YYP1 += 14
            End If
            ' This rule separates the second-floor X block from the Y block.
            gr1.DrawLine(System.Drawing.Pens.Black, 10, YYP1, 10 + LineWidth, YYP1)
            ' The second-floor Y block starts 14 px below that rule.
            YYP1 += 14

            Tuika = "Ｙ"
            '''y方向構面数をセット
            size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
            xST = 27 - Int(size1.Width / 2)
            yST = YYP1 - Int(size1.Height / 2)
            gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)
            ' The key list is rebuilt from TairyokuKabeSen2Y alone.
            ListBox1.Items.Clear()
            For j = 0 To KabeSenCount2Y - 1
                If Not ListBox1.Items.Contains(TairyokuKabeSen2Y(j, 1) * 10 + 500000) Then ListBox1.Items.Add(TairyokuKabeSen2Y(j, 1) * 10 + 500000)
            Next
            TanYoko = 0
            ' Second-floor Y rows run in ascending key order, like the first-floor Y rows.
            For i = 0 To ListBox1.Items.Count - 1
                For j = 0 To KabeSenCount2Y - 1
                    If TairyokuKabeSen2Y(j, 1) = ((Val(ListBox1.Items(i).ToString) - 500000) / 10) Then
                        If maincad.任意軸名ToolStripMenuItem.Checked Then
                            If Val(TairyokuKabeSen2Y(j, 0)) > 0 Then
                                Tuika = ""
                                For MM = 1 To SinCount
                                    ' Type 1 records name the second-floor Y lines.
                                    If SinData(MM, 0) = 1 And SinData(MM, 9) = Val(TairyokuKabeSen2Y(j, 0)) Then
                                        Tuika = SinData(MM, 18)
                                    End If
                                Next
                            Else
                                Tuika = ""
                            End If
                        ElseIf maincad.デフォルトToolStripMenuItem.Checked Then
                            ' The default label is "X" plus the axis number.
                            Tuika = "X" & TairyokuKabeSen2Y(j, 0)
                        Else
                            If XJikumei = 0 Then
                                Tuika = "X" & TairyokuKabeSen2Y(j, 0)
                            ElseIf XJikumei = 3 Then
                                Tuika = TairyokuKabeSen2Y(j, 0)
                            Else
                                ' JikumeiHoko 1 selects X-grid naming for this call of
                                ' JikumeiHenko.
                                JikumeiHoko = 1
                                JikumeiSuji = TairyokuKabeSen2Y(j, 0)
                                JikumeiHenko()
                                Tuika = JikuNameHen
                            End If
                        End If
                        size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                        xST = 54
                        yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                        gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)

                        If TairyokuKabeSen2Y(j, 9) = 1 Or TairyokuKabeSen2Y(j, 9) = 2 Then
                            Tuika = "◆"
                            size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                            xST = 98 - Int(size1.Width)
                            yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                            gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)
                        End If

                        For MM = 0 To 4
                            If MM = 0 Then Tuika = Format(TairyokuKabeSen2Y(j, 2), "0.00")
                            If MM = 1 Then Tuika = Format(TairyokuKabeSen2Y(j, 3), "0.00")
                            If MM = 2 Then Tuika = Format(TairyokuKabeSen2Y(j, 4), "0.00")
                            If MM = 3 Then Tuika = Format(TairyokuKabeSen2Y(j, 5), "0.00")
                            If MM = 4 Then Tuika = Format(TairyokuKabeSen2Y(j, 6), "0.00")
                            Tuika = Space(10 - Len(Tuika)) + Tuika
                            size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                            xST = 162 + MM * 64 - Int(size1.Width)
                            yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                            gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)
                        Next

                        ' As in the first-floor Y block, ◎ is set through a block If, with the
                        ' same result as the single-line form.
                        If TairyokuKabeSen2Y(j, 7) = 1 Then
                            Tuika = "◎"
                        End If
                        If TairyokuKabeSen2Y(j, 7) = 2 Then Tuika = "○"
                        If TairyokuKabeSen2Y(j, 7) = 3 Then Tuika = "×"
                        size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                        xST = 460 - Int(size1.Width / 2)
                        yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                        gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)

                        ' Zero adjusted amounts are blank here too.
                        If TairyokuKabeSen2Y(j, 8) = 0 Then
                            Tuika = ""
                        Else
                            Tuika = Format(TairyokuKabeSen2Y(j, 8), "0.00")
                        End If
                        Tuika = Space(10 - Len(Tuika)) + Tuika
                        size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                        xST = 546 - Int(size1.Width)
                        yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                        gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)

                        If TairyokuKabeSen2Y(j, 9) = 1 Then Tuika = "◎"
                        If TairyokuKabeSen2Y(j, 9) = 2 Then Tuika = "○"
                        If TairyokuKabeSen2Y(j, 9) = 3 Then Tuika = "×"
                        size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                        xST = 588 - Int(size1.Width / 2)
                        yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                        gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)

                        If TairyokuKabeSen2Y(j, 10) = 0 Then
                            Tuika = ""
                        Else
                            Tuika = Format(TairyokuKabeSen2Y(j, 10), "0.00")
                        End If
                        size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                        xST = 630
                        yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                        gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)

                        ' The same inclusive 8 m limit applies on the second floor.
                        If TairyokuKabeSen2Y(j, 10) = 0 Then
                            Tuika = ""
                        ElseIf TairyokuKabeSen2Y(j, 10) <= 8 Then
                            Tuika = "OK"
                            size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                            xST = 674 - Int(size1.Width)
                            yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                            gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Black, xST, yST)

                        Else
                            Tuika = "NG"
                            size1 = gr1.MeasureString(Tuika, MojiFont, 1000, s_center)
                            xST = 674 - Int(size1.Width)
                            yST = YYP1 + (TanYoko * 17) - Int(size1.Height / 2)
                            gr1.DrawString(Tuika, MojiFont, System.Drawing.Brushes.Red, xST, yST)
                        End If
                    End If

                Next

                ' One row step per key.
                TanYoko += 1
            Next
            ' The table bottom for the second floor is found the same way, from the Y line count.
            If KabeSenCount2Y - 1 >= 0 Then
                YYP1 = YYP1 + 14 + (KabeSenCount2Y - 1) * 17
            Else
                YYP1 += 14
            End If
            ' Bottom edge of the second-floor table.
            gr1.DrawLine(System.Drawing.Pens.Black, 10, YYP1, 10 + LineWidth, YYP1)
            ' The outer left border and the column (1) border run from KCYY down to the bottom
            ' edge.
            gr1.DrawLine(System.Drawing.Pens.Black, 10, KCYY, 10, YYP1)
            gr1.DrawLine(System.Drawing.Pens.Black, 44, KCYY, 44, YYP1)
            ' The column borders repeat the first-floor positions 108 to 684.
            For i = 0 To 9
                gr1.DrawLine(System.Drawing.Pens.Black, 108 + i * 64, KCYY, 108 + i * 64, YYP1)
            Next
        End If

        ' Disposing gr1 ends drawing. The bitmap keeps the picture and stays in PictureBox1.
        gr1.Dispose()
        ' This disposes the 9 pt body font created after the title.
        MojiFont.Dispose()
        ' s_center was created in this method and is disposed with the other drawing objects.
        s_center.Dispose()
    End Sub
End Class
