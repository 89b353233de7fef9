Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "プリンタ開基礎計算書出力"
    ''' <summary>
    ''' Draws one printed page of the ground bearing sheet onto g. INSATUNO selects the storey: 3
    ''' uses the controls ending in 1, 4 those ending in 2, and 5 those ending in 3. Kaidate (0, 1
    ''' or 2) selects one, two or three storeys. Check布基礎概算 chooses the strip or the mat layout.
    ''' Only the ground-floor page goes on to the foundation and summary tables. Every other page
    ''' stops after its storey block.
    ''' </summary>
    Private Sub プリンタベタ基礎地耐力出力(ByVal g As System.Drawing.Graphics)
        ' A is one scratch accumulator used for every computed cell. Each block overwrites it or
        ' builds on its previous value, so the order of the steps that set A matters.
        Dim A As Single, yukax As String = ""
        ' p1 holds the y of the top rule of the current framed block, where the thick outer
        ' verticals start. p2 holds the top of the current sub-table, where its thin column lines
        ' start. Both are reset whenever a new block or sub-table begins.
        Dim p1, p2 As Object
        ' Sikiichi is the running vertical cursor in millimetres. Every row, rule and label below
        ' is placed relative to it, and it only ever grows, so the page is laid out strictly from
        ' top to bottom in the order the code runs.
        Dim Sikiichi As Single
        ' MojiKomoku is the one font variable shared by every MeasureString and DrawString pair.
        ' Whatever it holds when a pair runs decides both the measured size and the printed
        ' glyphs, so each reassignment affects every following string until the next one.
        Dim MojiKomoku As New System.Drawing.Font("ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular)
        ' sf is a default StringFormat passed only to MeasureString. DrawString is called without
        ' a format, so each measured size is used only to work out a top-left point for the text
        ' by hand.
        Dim sf As New StringFormat
        ' px and py are the page origin in millimetres. The table is 180 mm wide from px, and its
        ' centre is px + 90.
        Dim px, py As Object
        ' pointX and pointY are the top-left corner handed to each DrawString. They are rewritten
        ' before every string, so no position carries over from one cell to the next.
        Dim pointX As Single, pointY As Single
        ' sizeKomokuMoji receives the width and height of the current string in millimetres.
        ' Centring uses half of each: x = column centre − width / 2 and y = row centre − height /
        ' 2. For example, a string 12 mm wide and 4 mm tall centred at px + 45 on a row line at 60
        ' starts at px + 39, y 58.
        Dim sizeKomokuMoji As SizeF

        ' Starting A at 0 means a computed cell whose If chain assigns nothing still prints a
        ' number. With A = 0 the round-up gives Fix(0 × 100 + 0.9) / 100 = Fix(0.9) / 100 = 0,
        ' which prints as 0.00.
        A = 0
        ' A single black pen serves every line on the page. Its width is switched between 0.3 and
        ' 0.1 around each thick rule, so each block must set it back to 0.1 before drawing thin
        ' lines again.
        Dim pn As New System.Drawing.Pen(System.Drawing.Color.Black)
        ' The pen width is in page units, so once PageUnit is millimetres this is a 0.1 mm
        ' hairline. Block borders switch to 0.3 mm and back.
        pn.Width = 0.1
        ' This must be set before any drawing, because every coordinate and size below is in
        ' millimetres, including the results of MeasureString.
        g.PageUnit = GraphicsUnit.Millimeter

        ' Komoku(0) is refreshed with the project name on each page, because it is printed in the
        ' header below.
        Komoku(0) = Text工事名称.Text
        ' With printer correction on, an offset of up to 5 mm is taken off a wider base margin.
        ' Larger offsets fall back to the uncorrected 15/10 origin.
        If PrSyuturyokuChk = False Then
            ' Uncorrected origin: the table's left edge is 15 mm and the title's top is 10 mm from
            ' the page origin.
            px = 15
            py = 10
        Else
            ' Worked example: PrOffsetX = 3 gives px = 17 and PrOffsetY = 3 gives py = 12. An
            ' offset of 6 gives px = 15 and py = 10.
            If PrOffsetX <= 5 Then
                ' At the limit PrOffsetX = 5 this gives 20 − 5 = 15, the same as the fallback, so
                ' the origin does not jump at the boundary. A negative offset such as −2 satisfies
                ' the test and moves the table right, to 22 mm.
                px = 20 - PrOffsetX
            Else
                px = 15
            End If
            If PrOffsetY <= 5 Then
                ' As with X, PrOffsetY = 5 gives 15 − 5 = 10, matching the fallback, and a zero
                ' offset gives 15.
                py = 15 - PrOffsetY
            Else
                py = 10
            End If
        End If

        ' The version and project lines sit 9 mm and 6 mm above py, so they print above the title
        ' and outside the table.
        MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 8, System.Drawing.FontStyle.Regular)
        ' The program name and VERSION are wrapped in slashes to form the first header line, set
        ' in 8 pt Mincho.
        yukax = "/壁Check５ " & VERSION & "/"
        pointX = px
        ' With py = 10 this line starts at 1 mm, and the project name below starts at 4 mm, so
        ' both clear the title that starts at py.
        pointY = py - 9
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' Komoku(0) was just refreshed from Text工事名称, so this prints the project name currently in
        ' the form.
        yukax = Komoku(0)
        pointX = px
        pointY = py - 6
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' PrintMaisu is shared state and grows by one on every call. The page numbers continue
        ' from whatever value it held before this print run.
        PrintMaisu += 1 '枚数カウンタ
        ' The page number uses the user-chosen InsatuFont at 10.5 pt, not the fixed faces used for
        ' the rest of the sheet.
        MojiKomoku = New System.Drawing.Font(InsatuFont, 10.5, System.Drawing.FontStyle.Regular)
        ' For example, PrintMaisu 3 gives the string "- 3 -".
        yukax = "- " & PrintMaisu & " -" '現在印刷中の枚数
        ' The 1000 mm layout width means MeasureString never wraps, so the size returned is that
        ' of one line.
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        ' The page number is centred 90 mm right of PLeft, with its bottom edge 275 mm below PTop.
        ' It uses PLeft/PTop, not the corrected px/py.
        pointX = PLeft + 90 - sizeKomokuMoji.Width / 2
        ' Subtracting the full height puts the text's bottom, not its top, at PTop + 275 mm, so a
        ' taller font grows upward and never below that line.
        pointY = PTop + 275 - sizeKomokuMoji.Height
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        '***** 項目タイトル名 *****
        MojiKomoku = New System.Drawing.Font("ＭＳ ゴシック", 14, System.Drawing.FontStyle.Bold)
        ' Only INSATUNO 3, 4 and 5 set a title here. The suffix -1, -2 or -3 is the same storey
        ' index used for the control suffixes.
        If Check布基礎概算.Checked = True Then
            ' The title pairs the foundation type from the check box with the storey index. With
            ' the box ticked and INSATUNO 4, the title is the strip version ending in －２.
            If INSATUNO = 3 Then
                yukax = "布基礎用概算必要地耐力算定－１"
            ElseIf INSATUNO = 4 Then
                yukax = "布基礎用概算必要地耐力算定－２"
            ElseIf INSATUNO = 5 Then
                yukax = "布基礎用概算必要地耐力算定－３"
            End If
        Else
            If INSATUNO = 3 Then
                yukax = "ベタ基礎用概算必要地耐力算定－１"
            ElseIf INSATUNO = 4 Then
                yukax = "ベタ基礎用概算必要地耐力算定－２"
            ElseIf INSATUNO = 5 Then
                yukax = "ベタ基礎用概算必要地耐力算定－３"
            End If
        End If

        ' Worked example: a title 80 mm wide starts at px + 90 - 40 = px + 50, so it is centred
        ' over the 180 mm table.
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 90 - sizeKomokuMoji.Width / 2
        ' The title's top edge sits exactly on py, 6 mm below the top of the project-name line.
        pointY = py
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' From here 9 pt Mincho is the body font. Each later switch to Gothic, or to 6 or 8 pt, is
        ' followed by a reassignment back to this face before more body text is measured.
        MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 9, System.Drawing.FontStyle.Regular)

        '****1行目 *****
        Sikiichi = py + 8
        ' p1 marks the top of the first storey frame. Its left and right 0.3 mm verticals are
        ' drawn only when the block closes, once the bottom is known.
        p1 = Sikiichi
        pn.Width = 0.3
        ' The top rule of the frame spans the full table width, from px to px + 180, at 0.3 mm.
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        ' The pen goes back to the 0.1 mm hairline before any row content is drawn.
        pn.Width = 0.1
        ' Row rhythm: Sikiichi advances 3 mm to a row's centre line, where text is centred
        ' vertically, then 3 mm more to its rule. Each single-line row is therefore 6 mm tall, and
        ' a two-line header row is 10 mm.
        Sikiichi += 3
        ' The roof table is printed only when this storey's adopted roof weight is non-zero.
        ' Otherwise the page starts directly with the outer-wall rows at L10. Any INSATUNO outside
        ' 3 to 5 falls through into the roof table.
        If INSATUNO = 3 Then
            ' Val reads empty or non-numeric text as 0, so a blank adopted roof weight also skips
            ' the roof table. Any non-zero value, including a negative one, prints it.
            If Val(Text屋根採用重量1.Text) <> 0 Then
                GoTo L20
            Else
                GoTo L10
            End If
        ElseIf INSATUNO = 4 Then
            If Val(Text屋根採用重量2.Text) <> 0 Then
                GoTo L20
            Else
                GoTo L10
            End If
        ElseIf INSATUNO = 5 Then
            If Val(Text屋根採用重量3.Text) <> 0 Then
                GoTo L20
            Else
                GoTo L10
            End If
        End If

' L20 is reached by fall-through as well as by the jumps above, so the roof block runs for every
' page that does not jump to L10.
L20:
        ' Storey number = Kaidate + 4 - INSATUNO. For example, Kaidate 2 with INSATUNO 3 is storey
        ' 3, and INSATUNO 5 is storey 1. INSATUNO 3 is always the top storey, so its roof is
        ' labelled Ｒ階屋根. A lower page with a roof is labelled by its own storey number.
        If Kaidate = 0 Then
            ' A one-storey house has only the top storey, so every page with Kaidate 0 that
            ' reaches here labels its roof Ｒ階屋根.
            yukax = "Ｒ階屋根"
        ElseIf Kaidate = 1 Then
            If INSATUNO = 3 Then
                yukax = "Ｒ階屋根"
            ElseIf INSATUNO = 4 Then
                ' On a two-storey house the second page is storey 1, so a roof printed there is
                ' labelled １階屋根 by its own storey number.
                yukax = "１階屋根"
            End If
        ElseIf Kaidate = 2 Then
            If INSATUNO = 3 Then
                yukax = "Ｒ階屋根"
            ElseIf INSATUNO = 4 Then
                ' On a three-storey house the middle page is storey 2, and its roof label says so.
                yukax = "２階屋根"
            ElseIf INSATUNO = 5 Then
                yukax = "１階屋根"
            End If
        End If
        ' Block labels are left-aligned 5 mm inside the frame. Only table cells are centred.
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        ' The storey label's left edge is fixed at px + 5, while its vertical position is centred
        ' on the row's centre line.
        pointX = px + 5
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        If INSATUNO = 3 Then
            If Radio屋根仕上11.Checked = True Then
                yukax = "：　" & Radio屋根仕上11.Text
            ElseIf Radio屋根仕上12.Checked = True Then
                yukax = "：　" & Radio屋根仕上12.Text
            ElseIf Radio屋根仕上13.Checked = True Then
                yukax = "：　" & Radio屋根仕上13.Text
            ElseIf Radio屋根仕上14.Checked = True Then
                yukax = "：　" & Radio屋根仕上14.Text
            ElseIf Radio屋根仕上10.Checked = True Then
                yukax = ""
            End If
        ElseIf INSATUNO = 4 Then
            If Radio屋根仕上21.Checked = True Then
                yukax = "：　" & Radio屋根仕上21.Text
            ElseIf Radio屋根仕上22.Checked = True Then
                yukax = "：　" & Radio屋根仕上22.Text
            ElseIf Radio屋根仕上23.Checked = True Then
                yukax = "：　" & Radio屋根仕上23.Text
            ElseIf Radio屋根仕上24.Checked = True Then
                yukax = "：　" & Radio屋根仕上24.Text
            ElseIf Radio屋根仕上20.Checked = True Then
                yukax = ""
            End If
        ElseIf INSATUNO = 5 Then
            If Radio屋根仕上31.Checked = True Then
                yukax = "：　" & Radio屋根仕上31.Text
            ElseIf Radio屋根仕上32.Checked = True Then
                yukax = "：　" & Radio屋根仕上32.Text
            ElseIf Radio屋根仕上33.Checked = True Then
                yukax = "：　" & Radio屋根仕上33.Text
            ElseIf Radio屋根仕上34.Checked = True Then
                yukax = "：　" & Radio屋根仕上34.Text
            ElseIf Radio屋根仕上30.Checked = True Then
                yukax = ""
            End If
        End If

        ' The finish name is left-aligned at px + 30 on the label row, so long captions run to the
        ' right and are not centred.
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 30
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' Advancing 3 mm from the label row's centre line reaches the rule that ends this 6 mm
        ' label row.
        Sikiichi += 3
        ' This rule is the top of the roof sub-table, so p2 takes it as the start of the column
        ' lines.
        p2 = Sikiichi
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        ' This part uses four 45 mm columns, centred at 22.5, 67.5, 112.5 and 157.5 mm from px.
        ' The verticals drawn later at 45, 90 and 135 must match these centres.
        Sikiichi += 3
        ' Each header names its unit, because the values printed underneath are bare numbers.
        yukax = "屋根仕上 kN/㎡"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        ' For example, a 20 mm wide caption in the first 45 mm column starts at px + 22.5 − 10 =
        ' px + 12.5.
        pointX = px + 22.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "積載荷重 kN/㎡"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 67.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The slope cell shows the caption of the checked slope button. Its coefficient is printed
        ' in the same column on the next row.
        yukax = "勾配："

        ' The slope chain appends the checked button's caption to "勾配：". Unlike the finish chain,
        ' button 0 also contributes its caption. If no button of the storey is checked, the cell
        ' shows "勾配：" alone.
        If INSATUNO = 3 Then
            If Radio屋根勾配11.Checked = True Then
                yukax = yukax & Radio屋根勾配11.Text
            ElseIf Radio屋根勾配12.Checked = True Then
                yukax = yukax & Radio屋根勾配12.Text
            ElseIf Radio屋根勾配13.Checked = True Then
                yukax = yukax & Radio屋根勾配13.Text
            ElseIf Radio屋根勾配14.Checked = True Then
                yukax = yukax & Radio屋根勾配14.Text
            ElseIf Radio屋根勾配10.Checked = True Then
                yukax = yukax & Radio屋根勾配10.Text
            End If
        ElseIf INSATUNO = 4 Then
            If Radio屋根勾配21.Checked = True Then
                yukax = yukax & Radio屋根勾配21.Text
            ElseIf Radio屋根勾配22.Checked = True Then
                yukax = yukax & Radio屋根勾配22.Text
            ElseIf Radio屋根勾配23.Checked = True Then
                yukax = yukax & Radio屋根勾配23.Text
            ElseIf Radio屋根勾配24.Checked = True Then
                yukax = yukax & Radio屋根勾配24.Text
            ElseIf Radio屋根勾配20.Checked = True Then
                yukax = yukax & Radio屋根勾配20.Text
            End If
        ElseIf INSATUNO = 5 Then
            If Radio屋根勾配31.Checked = True Then
                yukax = yukax & Radio屋根勾配31.Text
            ElseIf Radio屋根勾配32.Checked = True Then
                yukax = yukax & Radio屋根勾配32.Text
            ElseIf Radio屋根勾配33.Checked = True Then
                yukax = yukax & Radio屋根勾配33.Text
            ElseIf Radio屋根勾配34.Checked = True Then
                yukax = yukax & Radio屋根勾配34.Text
            ElseIf Radio屋根勾配30.Checked = True Then
                yukax = yukax & Radio屋根勾配30.Text
            End If
        End If

        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        ' The slope text is centred in the third 45 mm column, at px + 112.5.
        pointX = px + 112.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "屋根面補正荷重 kN/㎡"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        ' The corrected-load header is the longest caption on this row and is centred on the last
        ' column, at px + 157.5.
        pointX = px + 157.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' Half a row down from the header's centre line is the rule that separates headers from
        ' values.
        Sikiichi += 3
        ' This thin rule spans the full width. The value row below repeats the same 3 + 3 mm
        ' rhythm.
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        Sikiichi += 3
        ' Inputs are printed exactly as typed in the form, not reformatted. Only the computed
        ' cells go through Format.
        If INSATUNO = 3 Then
            ' The finish weight of the storey is the text of Text屋根仕上重量11, 21 or 31, the first of
            ' each storey's roof weight fields.
            yukax = Text屋根仕上重量11.Text
        ElseIf INSATUNO = 4 Then
            yukax = Text屋根仕上重量21.Text
        ElseIf INSATUNO = 5 Then
            yukax = Text屋根仕上重量31.Text
        End If

        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 22.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        If INSATUNO = 3 Then
            ' The roof live load comes from the storey's Text屋根積載 field and is printed as entered.
            yukax = Text屋根積載1.Text
        ElseIf INSATUNO = 4 Then
            yukax = Text屋根積載2.Text
        ElseIf INSATUNO = 5 Then
            yukax = Text屋根積載3.Text
        End If

        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 67.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        If INSATUNO = 3 Then
            ' The slope coefficient is printed with a "係数： " prefix in the same column as the
            ' slope caption, so caption and coefficient read as one pair across the two rows.
            yukax = "係数： " & Text屋根勾配係数1.Text
        ElseIf INSATUNO = 4 Then
            yukax = "係数： " & Text屋根勾配係数2.Text
        ElseIf INSATUNO = 5 Then
            yukax = "係数： " & Text屋根勾配係数3.Text
        End If

        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 112.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' Corrected roof load = (finish + live load) × slope coefficient. Val reads empty or
        ' non-numeric text as 0, so a missing coefficient makes the corrected load 0.
        If INSATUNO = 3 Then
            A = (Val(Text屋根仕上重量11.Text) + Val(Text屋根積載1.Text)) * Val(Text屋根勾配係数1.Text)
        ElseIf INSATUNO = 4 Then
            A = (Val(Text屋根仕上重量21.Text) + Val(Text屋根積載2.Text)) * Val(Text屋根勾配係数2.Text)
        ElseIf INSATUNO = 5 Then
            A = (Val(Text屋根仕上重量31.Text) + Val(Text屋根積載3.Text)) * Val(Text屋根勾配係数3.Text)
        End If

        ' This rounds up to two decimals, but only when the part beyond the hundredths is at least
        ' 0.001. Worked example: (0.9 + 0.6) × 1.118 = 1.677 → 167.7 + 0.9 = 168.6 → Fix 168 →
        ' 1.68. A value of 1.2305 gives 123.95 → 123 → 1.23. Fix truncates toward zero, so
        ' negative results are not rounded down.
        A = Fix(A * 100 + 0.9) / 100
        ' Format always shows exactly two decimals, so a round-up result of 1.7 prints as 1.70.
        yukax = Format(A, "0.00")

        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 157.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' This step reaches the rule under the value row, which is also the bottom of the first
        ' roof sub-table.
        Sikiichi += 3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)
        ' The column lines run from p2, the rule under the label row, to the current rule. Moving
        ' p2 down afterwards makes the next sub-table start its own lines.
        g.DrawLine(pn, px + 45, p2, px + 45, Sikiichi)
        g.DrawLine(pn, px + 90, p2, px + 90, Sikiichi)
        g.DrawLine(pn, px + 135, p2, px + 135, Sikiichi)
        p2 = Sikiichi
        Sikiichi += 3

        ' This part has three 30 mm columns centred at 15, 45 and 75, followed by two 45 mm
        ' columns centred at 112.5 and 157.5. Its verticals are at 30, 60, 90 and 135.
        yukax = "小屋組 kN/㎡"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 15 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "天井仕上 kN/㎡"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 45 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "屋根小計 kN/㎡"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 75 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The eave caption and, on the next row, its coefficient share the 112.5 mm column, as the
        ' slope caption and its coefficient did above.
        yukax = "軒の出："

        ' Eave buttons are numbered 0 to 4 and every checked button, 0 included, appends its
        ' caption. If none of the storey's buttons is checked, the cell shows "軒の出：" alone.
        If INSATUNO = 3 Then
            If Radio軒の出10.Checked = True Then
                yukax = yukax & Radio軒の出10.Text
            ElseIf Radio軒の出11.Checked = True Then
                yukax = yukax & Radio軒の出11.Text
            ElseIf Radio軒の出12.Checked = True Then
                yukax = yukax & Radio軒の出12.Text
            ElseIf Radio軒の出13.Checked = True Then
                yukax = yukax & Radio軒の出13.Text
            ElseIf Radio軒の出14.Checked = True Then
                yukax = yukax & Radio軒の出14.Text
            End If
        ElseIf INSATUNO = 4 Then
            If Radio軒の出20.Checked = True Then
                yukax = yukax & Radio軒の出20.Text
            ElseIf Radio軒の出21.Checked = True Then
                yukax = yukax & Radio軒の出21.Text
            ElseIf Radio軒の出22.Checked = True Then
                yukax = yukax & Radio軒の出22.Text
            ElseIf Radio軒の出23.Checked = True Then
                yukax = yukax & Radio軒の出23.Text
            ElseIf Radio軒の出24.Checked = True Then
                yukax = yukax & Radio軒の出24.Text
            End If
        ElseIf INSATUNO = 5 Then
            If Radio軒の出30.Checked = True Then
                yukax = yukax & Radio軒の出30.Text
            ElseIf Radio軒の出31.Checked = True Then
                yukax = yukax & Radio軒の出31.Text
            ElseIf Radio軒の出32.Checked = True Then
                yukax = yukax & Radio軒の出32.Text
            ElseIf Radio軒の出33.Checked = True Then
                yukax = yukax & Radio軒の出33.Text
            ElseIf Radio軒の出34.Checked = True Then
                yukax = yukax & Radio軒の出34.Text
            End If
        End If

        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 112.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "屋根単位荷重合計 kN/㎡"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 157.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' Rule under the header row of the second roof sub-table.
        Sikiichi += 3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        Sikiichi += 3
        If INSATUNO = 3 Then
            ' Field 12 of each storey is printed under 小屋組 and field 13 under 天井仕上. The subtotal
            ' below adds the same two fields.
            yukax = Text屋根仕上重量12.Text
        ElseIf INSATUNO = 4 Then
            yukax = Text屋根仕上重量22.Text
        ElseIf INSATUNO = 5 Then
            yukax = Text屋根仕上重量32.Text
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 15 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        If INSATUNO = 3 Then
            yukax = Text屋根仕上重量13.Text
        ElseIf INSATUNO = 4 Then
            yukax = Text屋根仕上重量23.Text
        ElseIf INSATUNO = 5 Then
            yukax = Text屋根仕上重量33.Text
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 45 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The subtotal builds on A, which still holds the rounded corrected load from above.
        ' Framing and ceiling are then added, so this step must stay after the rounding.
        If INSATUNO = 3 Then
            ' Worked example: with the rounded corrected load 1.68, framing 0.5 and ceiling 0.2, A
            ' becomes 1.68 + 0.5 + 0.2 = 2.38.
            A = A + Val(Text屋根仕上重量12.Text) + Val(Text屋根仕上重量13.Text)
        ElseIf INSATUNO = 4 Then
            A = A + Val(Text屋根仕上重量22.Text) + Val(Text屋根仕上重量23.Text)
        ElseIf INSATUNO = 5 Then
            A = A + Val(Text屋根仕上重量32.Text) + Val(Text屋根仕上重量33.Text)
        End If
        ' The subtotal is formatted to two decimals without the Fix round-up used for the
        ' corrected load above.
        yukax = Format(A, "0.00")
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 75 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        If INSATUNO = 3 Then
            ' The eave coefficient is printed with the same "係数： " prefix as the slope
            ' coefficient, under the eave caption.
            yukax = "係数： " & Text軒の出係数1.Text
        ElseIf INSATUNO = 4 Then
            yukax = "係数： " & Text軒の出係数2.Text
        ElseIf INSATUNO = 5 Then
            yukax = "係数： " & Text軒の出係数3.Text
        End If

        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 112.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The unit-load total is read from the form, not computed here from the subtotal and the
        ' eave coefficient.
        If INSATUNO = 3 Then
            ' The unit-load total field of the storey is Text屋根単位重量1, 2 or 3. The same field is
            ' the multiplier in the roof-weight product two rows down, so the value printed here
            ' is the one used there.
            yukax = Text屋根単位重量1.Text
        ElseIf INSATUNO = 4 Then
            yukax = Text屋根単位重量2.Text
        ElseIf INSATUNO = 5 Then
            yukax = Text屋根単位重量3.Text
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 157.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' Rule that ends the value row and the second roof sub-table.
        Sikiichi += 3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        ' The verticals at 30, 60, 90 and 135 match the mixed 30/45 mm layout of this sub-table.
        g.DrawLine(pn, px + 30, p2, px + 30, Sikiichi)
        g.DrawLine(pn, px + 60, p2, px + 60, Sikiichi)
        g.DrawLine(pn, px + 90, p2, px + 90, Sikiichi)
        g.DrawLine(pn, px + 135, p2, px + 135, Sikiichi)
        ' p2 moves down to this rule so the six-column sub-table draws its own verticals from
        ' here.
        p2 = Sikiichi
        Sikiichi += 3

        ' From here the sub-table uses six equal 30 mm columns, centred at 15, 45, ..., 165.
        yukax = "屋根面積"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 15 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' This weight column shows the product of the unit-load total and the roof area, computed
        ' further down.
        yukax = "重量"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 45 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The attic-storage and solar-panel columns are extra roof loads printed as they were
        ' typed.
        yukax = "小屋裏物置"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 75 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "太陽光パネル"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 105 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' 重量計 shows the form's roof weight total. 採用重量 shows the adopted weight, the same field
        ' that decided at the top of the page whether this roof table is printed at all.
        yukax = "重量計"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 135 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "採用重量"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 165 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The unit line goes 4 mm below the caption, so the header row becomes 10 mm tall before
        ' the next 3 mm step to its rule.
        Sikiichi += 4
        ' Units go on the second header line, centred in the same columns as the captions above
        ' them.
        yukax = "(㎡)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 15 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "(kN)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 45 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "重量(kN)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 75 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "重量(kN)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 105 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "(kN)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 135 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "(kN)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 165 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' Rule under the two-line header, 10 mm after the header row began.
        Sikiichi += 3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        ' Centre line of the single value row of this sub-table.
        Sikiichi += 3
        If INSATUNO = 3 Then
            ' The roof area of the storey is printed as entered. Its Val is also used in the
            ' weight product in the next cell.
            yukax = Text屋根面積1.Text
        ElseIf INSATUNO = 4 Then
            yukax = Text屋根面積2.Text
        ElseIf INSATUNO = 5 Then
            yukax = Text屋根面積3.Text
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 15 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' Roof weight = unit load × roof area, rounded up the same way as the corrected load. For
        ' example, 2.35 × 48.6 = 114.21 → 11421.9 → 11421 → 114.21.
        If INSATUNO = 3 Then
            ' Both factors are read from form text, so a blank area or a blank unit load makes A
            ' zero, and the cell then prints "0".
            A = Val(Text屋根単位重量1.Text) * Val(Text屋根面積1.Text)
        ElseIf INSATUNO = 4 Then
            A = Val(Text屋根単位重量2.Text) * Val(Text屋根面積2.Text)
        ElseIf INSATUNO = 5 Then
            A = Val(Text屋根単位重量3.Text) * Val(Text屋根面積3.Text)
        End If
        A = Fix(A * 100 + 0.9) / 100
        ' A zero or negative product prints as a bare "0" instead of "0.00".
        If A > 0 Then
            yukax = Format(A, "0.00")
        Else
            yukax = "0"
        End If

        ' The rounded roof weight is centred in the second 30 mm column, at px + 45.
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 45 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        If INSATUNO = 3 Then
            ' The attic storage weight of the storey is printed as typed in Text小屋裏重量1, 2 or 3.
            yukax = Text小屋裏重量1.Text
        ElseIf INSATUNO = 4 Then
            yukax = Text小屋裏重量2.Text
        ElseIf INSATUNO = 5 Then
            yukax = Text小屋裏重量3.Text
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 75 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        If INSATUNO = 3 Then
            ' The solar panel weight of the storey is printed as typed in Text太陽Ｐ重量1, 2 or 3.
            yukax = Text太陽Ｐ重量1.Text
        ElseIf INSATUNO = 4 Then
            yukax = Text太陽Ｐ重量2.Text
        ElseIf INSATUNO = 5 Then
            yukax = Text太陽Ｐ重量3.Text
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 105 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        If INSATUNO = 3 Then
            ' The weight total is the form value Text屋根重量. It is not summed here from the cells to
            ' its left.
            yukax = Text屋根重量1.Text
        ElseIf INSATUNO = 4 Then
            yukax = Text屋根重量2.Text
        ElseIf INSATUNO = 5 Then
            yukax = Text屋根重量3.Text
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 135 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' Adopted weights are set in the Gothic face to stand out. The Mincho 9 pt font must be
        ' restored straight after, because the following MeasureString calls use MojiKomoku.
        MojiKomoku = New System.Drawing.Font("ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular)
        If INSATUNO = 3 Then
            yukax = Text屋根採用重量1.Text
        ElseIf INSATUNO = 4 Then
            yukax = Text屋根採用重量2.Text
        ElseIf INSATUNO = 5 Then
            yukax = Text屋根採用重量3.Text
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        ' The adopted weight is centred in the last 30 mm column, at px + 165.
        pointX = px + 165 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)
        MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 9, System.Drawing.FontStyle.Regular)

        Sikiichi += 3
        ' A 0.3 mm rule closes the roof part. The thin verticals at 30 mm spacing run only over
        ' the data rows below p2.
        pn.Width = 0.3
        ' The thick rule spans the full width and marks the end of the roof part of the storey
        ' frame.
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)
        pn.Width = 0.1
        ' Five thin verticals at 30 mm spacing divide the six roof-weight columns, from p2 down to
        ' the thick rule.
        g.DrawLine(pn, px + 30, p2, px + 30, Sikiichi)
        g.DrawLine(pn, px + 60, p2, px + 60, Sikiichi)
        g.DrawLine(pn, px + 90, p2, px + 90, Sikiichi)
        g.DrawLine(pn, px + 120, p2, px + 120, Sikiichi)
        g.DrawLine(pn, px + 150, p2, px + 150, Sikiichi)
        ' This moves past the closing rule, so the wall label row starts 3 mm lower, whether or
        ' not the roof table was printed.
        Sikiichi += 3

        '****2行目 開始*****
L10:
        ' The wall storey follows the same mapping as the roof: storey = Kaidate + 4 - INSATUNO.
        ' The roof skip jumps here, so this is the first row on a page without a roof.
        If Kaidate = 0 Then
            ' With Kaidate 0 every page is storey 1, so the outer-wall label is always １階外壁.
            yukax = "１階外壁"
        ElseIf Kaidate = 1 Then
            If INSATUNO = 3 Then
                ' For Kaidate 1, INSATUNO 3 is storey 2 and INSATUNO 4 is storey 1.
                yukax = "２階外壁"
            ElseIf INSATUNO = 4 Then
                yukax = "１階外壁"
            End If
        ElseIf Kaidate = 2 Then
            If INSATUNO = 3 Then
                yukax = "３階外壁"
            ElseIf INSATUNO = 4 Then
                yukax = "２階外壁"
            ElseIf INSATUNO = 5 Then
                yukax = "１階外壁"
            End If
        End If
        ' The outer-wall label is placed like the roof label, left edge at px + 5 and centred on
        ' the row line.
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 5
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' Outer-wall finishes have buttons 0 to 3. Button 0 gives no finish name.
        If INSATUNO = 3 Then
            If Radio外壁仕上11.Checked = True Then
                yukax = "：　" & Radio外壁仕上11.Text
            ElseIf Radio外壁仕上12.Checked = True Then
                yukax = "：　" & Radio外壁仕上12.Text
            ElseIf Radio外壁仕上13.Checked = True Then
                yukax = "：　" & Radio外壁仕上13.Text
            ElseIf Radio外壁仕上10.Checked = True Then
                yukax = ""
            End If
        ElseIf INSATUNO = 4 Then
            If Radio外壁仕上21.Checked = True Then
                yukax = "：　" & Radio外壁仕上21.Text
            ElseIf Radio外壁仕上22.Checked = True Then
                yukax = "：　" & Radio外壁仕上22.Text
            ElseIf Radio外壁仕上23.Checked = True Then
                yukax = "：　" & Radio外壁仕上23.Text
            ElseIf Radio外壁仕上20.Checked = True Then
                yukax = ""
            End If
        ElseIf INSATUNO = 5 Then
            If Radio外壁仕上31.Checked = True Then
                yukax = "：　" & Radio外壁仕上31.Text
            ElseIf Radio外壁仕上32.Checked = True Then
                yukax = "：　" & Radio外壁仕上32.Text
            ElseIf Radio外壁仕上33.Checked = True Then
                yukax = "：　" & Radio外壁仕上33.Text
            ElseIf Radio外壁仕上30.Checked = True Then
                yukax = ""
            End If
        End If

        ' The finish caption starts at px + 30, the same place as the roof finish, so the two
        ' storey blocks line up.
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 30
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        Sikiichi += 3
        ' p2 is taken before the rule is drawn, but both use the same Sikiichi, so the column
        ' lines still start exactly on this rule.
        p2 = Sikiichi
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        Sikiichi += 3
        ' The wall unit loads reuse the four 45 mm columns of the first roof sub-table, with the
        ' same centres.
        yukax = "外部仕上 kN/㎡"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 22.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "内部仕上 kN/㎡"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 67.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "軸組 kN/㎡"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 112.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "単位荷重計 kN/㎡"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 157.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' Rule under the header row of the wall unit-load sub-table.
        Sikiichi += 3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        ' A finish value of zero, negative or non-numeric prints as a blank cell instead of 0.
        Sikiichi += 3
        If INSATUNO = 3 Then
            ' Val is used only for the test. The cell shows the original text, so an entry typed
            ' as "0.30" prints as "0.30" rather than 0.3.
            If Val(Text外壁仕上重量11.Text) > 0 Then
                yukax = Text外壁仕上重量11.Text
            Else
                yukax = ""
            End If
        ElseIf INSATUNO = 4 Then
            If Val(Text外壁仕上重量21.Text) > 0 Then
                yukax = Text外壁仕上重量21.Text
            Else
                yukax = ""
            End If
        ElseIf INSATUNO = 5 Then
            If Val(Text外壁仕上重量31.Text) > 0 Then
                yukax = Text外壁仕上重量31.Text
            Else
                yukax = ""
            End If
        End If

        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 22.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        If INSATUNO = 3 Then
            If Val(Text外壁仕上重量12.Text) > 0 Then
                yukax = Text外壁仕上重量12.Text
            Else
                yukax = ""
            End If
        ElseIf INSATUNO = 4 Then
            If Val(Text外壁仕上重量22.Text) > 0 Then
                yukax = Text外壁仕上重量22.Text
            Else
                yukax = ""
            End If
        ElseIf INSATUNO = 5 Then
            If Val(Text外壁仕上重量32.Text) > 0 Then
                yukax = Text外壁仕上重量32.Text
            Else
                yukax = ""
            End If
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 67.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        If INSATUNO = 3 Then
            If Val(Text外壁仕上重量13.Text) > 0 Then
                yukax = Text外壁仕上重量13.Text
            Else
                yukax = ""
            End If
        ElseIf INSATUNO = 4 Then
            If Val(Text外壁仕上重量23.Text) > 0 Then
                yukax = Text外壁仕上重量23.Text
            Else
                yukax = ""
            End If
        ElseIf INSATUNO = 5 Then
            If Val(Text外壁仕上重量33.Text) > 0 Then
                yukax = Text外壁仕上重量33.Text
            Else
                yukax = ""
            End If
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 112.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The total always sums all three entries, counting blank ones as 0 through Val. It is
        ' therefore printed even when every part cell is blank.
        If INSATUNO = 3 Then
            ' Worked example: 0.6, 0.25 and a blank third entry give 0.6 + 0.25 + 0 = 0.85,
            ' printed as 0.85.
            A = Val(Text外壁仕上重量11.Text) + Val(Text外壁仕上重量12.Text) + Val(Text外壁仕上重量13.Text)
        ElseIf INSATUNO = 4 Then
            A = Val(Text外壁仕上重量21.Text) + Val(Text外壁仕上重量22.Text) + Val(Text外壁仕上重量23.Text)
        ElseIf INSATUNO = 5 Then
            A = Val(Text外壁仕上重量31.Text) + Val(Text外壁仕上重量32.Text) + Val(Text外壁仕上重量33.Text)
        End If
        ' The wall unit-load total is formatted to two decimals with no round-up step.
        yukax = Format(A, "0.00")
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 157.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        Sikiichi += 3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)
        ' Verticals at 45, 90 and 135 close the four-column unit-load sub-table, from p2 to this
        ' rule.
        g.DrawLine(pn, px + 45, p2, px + 45, Sikiichi)
        g.DrawLine(pn, px + 90, p2, px + 90, Sikiichi)
        g.DrawLine(pn, px + 135, p2, px + 135, Sikiichi)
        ' p2 moves to this rule so the six-column wall table draws its own verticals.
        p2 = Sikiichi
        Sikiichi += 3

        ' The wall table uses six 30 mm columns: length, height, opening, area, weight and adopted
        ' weight.
        yukax = "長さ"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 15 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "高さ"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 45 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The opening column shows either 1 − opening ratio or an opening area. The header and the
        ' unit below change together to match.
        If (INSATUNO = 3 And Check外壁開口面積率1.Checked) Or (INSATUNO = 4 And Check外壁開口面積率2.Checked) Or (INSATUNO = 5 And Check外壁開口面積率3.Checked) Then
            yukax = "１－開口率"
        Else
            yukax = "開口面積"
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 75 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "面積"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 105 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "重量"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 135 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "採用重量"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 165 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The unit line sits 4 mm below the captions, as in the roof table.
        Sikiichi += 4
        yukax = "(m)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 15 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "(m)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 45 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' In ratio mode the unit line reads 係数, because 1 − ratio has no unit. Otherwise it reads
        ' (㎡) for an opening area.
        If (INSATUNO = 3 And Check外壁開口面積率1.Checked) Or (INSATUNO = 4 And Check外壁開口面積率2.Checked) Or (INSATUNO = 5 And Check外壁開口面積率3.Checked) Then
            yukax = "係数"
        Else
            yukax = "(㎡)"
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 75 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "(㎡)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 105 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "(kN)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 135 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "(kN)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 165 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        Sikiichi += 3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        Sikiichi += 3
        If INSATUNO = 3 Then
            ' The outer-wall length of the storey is printed as typed in Text外壁長1, 2 or 3.
            yukax = Text外壁長1.Text
        ElseIf INSATUNO = 4 Then
            yukax = Text外壁長2.Text
        ElseIf INSATUNO = 5 Then
            yukax = Text外壁長3.Text
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 15 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The storey height comes from the 地耐力 height fields, chosen by the same storey mapping as
        ' the labels. It is not taken from a per-INSATUNO wall field.
        If Kaidate = 0 Then
            ' A one-storey house always reads the storey-1 height.
            A = Val(Text地耐力階高１階.Text)
        ElseIf Kaidate = 1 Then
            If INSATUNO = 3 Then
                ' For Kaidate 1, INSATUNO 3 is storey 2, so it reads the 2階 height field.
                A = Val(Text地耐力階高２階.Text)
            ElseIf INSATUNO = 4 Then
                A = Val(Text地耐力階高１階.Text)
            End If
        ElseIf Kaidate = 2 Then
            If INSATUNO = 3 Then
                ' For Kaidate 2, INSATUNO 3 is storey 3 and reads the 3階 height field.
                A = Val(Text地耐力階高３階.Text)
            ElseIf INSATUNO = 4 Then
                A = Val(Text地耐力階高２階.Text)
            ElseIf INSATUNO = 5 Then
                A = Val(Text地耐力階高１階.Text)
            End If
        End If
        ' Heights are shown to three decimals, and weights and loads to two.
        yukax = Format(A, "0.000")
        ' The height is centred in the second column, at px + 45.
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 45 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' In ratio mode the cell shows 1 − ratio. For example, a ratio of 0.2 prints 0.80. In area
        ' mode the opening area is shown as entered, with two decimals.
        If INSATUNO = 3 Then
            If Check外壁開口面積率1.Checked = True Then
                ' Val of an empty ratio is 0, so a blank ratio prints 1.00.
                A = 1 - Val(Text外壁開口率1.Text)
            Else
                ' In area mode, non-numeric or empty text prints as 0.00.
                A = Val(Text外壁開口面積1.Text)
            End If
        ElseIf INSATUNO = 4 Then
            If Check外壁開口面積率2.Checked = True Then
                A = 1 - Val(Text外壁開口率2.Text)
            Else
                A = Val(Text外壁開口面積2.Text)
            End If
        ElseIf INSATUNO = 5 Then
            If Check外壁開口面積率3.Checked = True Then
                A = 1 - Val(Text外壁開口率3.Text)
            Else
                A = Val(Text外壁開口面積3.Text)
            End If
        End If
        ' The opening value is formatted to two decimals with no round-up step.
        yukax = Format(A, "0.00")
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 75 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' Wall area, weight and adopted weight are read from the form, not computed here.
        If INSATUNO = 3 Then
            ' The outer-wall area is the form's own value, printed as typed.
            yukax = Text外壁面積1.Text
        ElseIf INSATUNO = 4 Then
            yukax = Text外壁面積2.Text
        ElseIf INSATUNO = 5 Then
            yukax = Text外壁面積3.Text
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 105 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        If INSATUNO = 3 Then
            ' The outer-wall weight of the storey is printed as typed in Text外壁重量1, 2 or 3.
            yukax = Text外壁重量1.Text
        ElseIf INSATUNO = 4 Then
            yukax = Text外壁重量2.Text
        ElseIf INSATUNO = 5 Then
            yukax = Text外壁重量3.Text
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 135 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The adopted outer-wall weight is set in Gothic, like every adopted weight on this sheet.
        MojiKomoku = New System.Drawing.Font("ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular)
        If INSATUNO = 3 Then
            yukax = Text外壁採用重量1.Text
        ElseIf INSATUNO = 4 Then
            yukax = Text外壁採用重量2.Text
        ElseIf INSATUNO = 5 Then
            yukax = Text外壁採用重量3.Text
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 165 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)
        ' The Mincho 9 pt body font is restored before the next MeasureString.
        MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 9, System.Drawing.FontStyle.Regular)

        ' This step reaches the rule under the wall value row.
        Sikiichi += 3
        ' This rule ends the outer-wall part. The inner-wall part reuses the same six-column
        ' layout.
        pn.Width = 0.3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)
        pn.Width = 0.1
        ' Five thin verticals at 30 mm spacing divide the six wall columns from p2 down.
        g.DrawLine(pn, px + 30, p2, px + 30, Sikiichi)
        g.DrawLine(pn, px + 60, p2, px + 60, Sikiichi)
        g.DrawLine(pn, px + 90, p2, px + 90, Sikiichi)
        g.DrawLine(pn, px + 120, p2, px + 120, Sikiichi)
        g.DrawLine(pn, px + 150, p2, px + 150, Sikiichi)
        ' This steps to the centre of the inner-wall label row. The label uses the same storey
        ' mapping as the outer wall.
        Sikiichi += 3
        '****2行目 終了*****

        '****3行目 開始*****
        If Kaidate = 0 Then
            ' The inner-wall label follows the same storey mapping as the outer-wall label.
            yukax = "１階内壁"
        ElseIf Kaidate = 1 Then
            If INSATUNO = 3 Then
                yukax = "２階内壁"
            ElseIf INSATUNO = 4 Then
                yukax = "１階内壁"
            End If
        ElseIf Kaidate = 2 Then
            If INSATUNO = 3 Then
                ' For Kaidate 2, INSATUNO 3 is storey 3.
                yukax = "３階内壁"
            ElseIf INSATUNO = 4 Then
                yukax = "２階内壁"
            ElseIf INSATUNO = 5 Then
                yukax = "１階内壁"
            End If
        End If
        ' The inner-wall label is placed like the outer-wall label, at px + 5.
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 5
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' Inner-wall finishes have buttons 0 to 2. Button 0 gives no finish name.
        If INSATUNO = 3 Then
            If Radio内壁仕上11.Checked = True Then
                yukax = "：　" & Radio内壁仕上11.Text
            ElseIf Radio内壁仕上12.Checked = True Then
                yukax = "：　" & Radio内壁仕上12.Text
            ElseIf Radio内壁仕上10.Checked = True Then
                yukax = ""
            End If
        ElseIf INSATUNO = 4 Then
            If Radio内壁仕上21.Checked = True Then
                yukax = "：　" & Radio内壁仕上21.Text
            ElseIf Radio内壁仕上22.Checked = True Then
                yukax = "：　" & Radio内壁仕上22.Text
            ElseIf Radio内壁仕上20.Checked = True Then
                yukax = ""
            End If
        ElseIf INSATUNO = 5 Then
            If Radio内壁仕上31.Checked = True Then
                yukax = "：　" & Radio内壁仕上31.Text
            ElseIf Radio内壁仕上32.Checked = True Then
                yukax = "：　" & Radio内壁仕上32.Text
            ElseIf Radio内壁仕上30.Checked = True Then
                yukax = ""
            End If
        End If
        ' The inner-wall finish caption starts at px + 30, like the other finish captions.
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 30
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        Sikiichi += 3
        ' As for the outer wall, p2 takes the rule's position before the rule itself is drawn.
        p2 = Sikiichi
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        Sikiichi += 3
        ' The inner-wall unit loads use the same four 45 mm column centres as the outer wall.
        yukax = "内部仕上 kN/㎡"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 22.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "内部仕上 kN/㎡"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 67.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "軸組 kN/㎡"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 112.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "単位荷重計 kN/㎡"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 157.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' Rule under the inner-wall unit-load header.
        Sikiichi += 3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        Sikiichi += 3
        If INSATUNO = 3 Then
            ' As with the outer wall, a zero or non-numeric part prints blank but still counts as
            ' 0 in the total below.
            If Val(Text内壁仕上重量11.Text) > 0 Then
                yukax = Text内壁仕上重量11.Text
            Else
                yukax = ""
            End If
        ElseIf INSATUNO = 4 Then
            If Val(Text内壁仕上重量21.Text) > 0 Then
                yukax = Text内壁仕上重量21.Text
            Else
                yukax = ""
            End If
        ElseIf INSATUNO = 5 Then
            If Val(Text内壁仕上重量31.Text) > 0 Then
                yukax = Text内壁仕上重量31.Text
            Else
                yukax = ""
            End If
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 22.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        If INSATUNO = 3 Then
            ' Field 12 is the second inner-wall part and is printed in the 67.5 mm column.
            If Val(Text内壁仕上重量12.Text) > 0 Then
                yukax = Text内壁仕上重量12.Text
            Else
                yukax = ""
            End If
        ElseIf INSATUNO = 4 Then
            If Val(Text内壁仕上重量22.Text) > 0 Then
                yukax = Text内壁仕上重量22.Text
            Else
                yukax = ""
            End If
        ElseIf INSATUNO = 5 Then
            If Val(Text内壁仕上重量32.Text) > 0 Then
                yukax = Text内壁仕上重量32.Text
            Else
                yukax = ""
            End If
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 67.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        If INSATUNO = 3 Then
            ' Field 13 is the third inner-wall part and is printed in the 112.5 mm column.
            If Val(Text内壁仕上重量13.Text) > 0 Then
                yukax = Text内壁仕上重量13.Text
            Else
                yukax = ""
            End If
        ElseIf INSATUNO = 4 Then
            If Val(Text内壁仕上重量23.Text) > 0 Then
                yukax = Text内壁仕上重量23.Text
            Else
                yukax = ""
            End If
        ElseIf INSATUNO = 5 Then
            If Val(Text内壁仕上重量33.Text) > 0 Then
                yukax = Text内壁仕上重量33.Text
            Else
                yukax = ""
            End If
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 112.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        If INSATUNO = 3 Then
            ' The inner-wall unit total is the sum of the three parts, unrounded, with two
            ' decimals.
            A = Val(Text内壁仕上重量11.Text) + Val(Text内壁仕上重量12.Text) + Val(Text内壁仕上重量13.Text)
        ElseIf INSATUNO = 4 Then
            ' For INSATUNO 4 the total sums fields 21, 22 and 23, with blanks counted as 0.
            A = Val(Text内壁仕上重量21.Text) + Val(Text内壁仕上重量22.Text) + Val(Text内壁仕上重量23.Text)
        ElseIf INSATUNO = 5 Then
            A = Val(Text内壁仕上重量31.Text) + Val(Text内壁仕上重量32.Text) + Val(Text内壁仕上重量33.Text)
        End If
        ' The inner-wall unit total is printed with two decimals in the last 45 mm column.
        yukax = Format(A, "0.00")
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 157.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' Rule that ends the inner-wall unit-load sub-table.
        Sikiichi += 3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)
        ' Verticals at 45, 90 and 135 close the four inner-wall unit-load columns.
        g.DrawLine(pn, px + 45, p2, px + 45, Sikiichi)
        g.DrawLine(pn, px + 90, p2, px + 90, Sikiichi)
        g.DrawLine(pn, px + 135, p2, px + 135, Sikiichi)
        ' p2 moves to this rule for the six-column inner-wall table.
        p2 = Sikiichi
        Sikiichi += 3

        yukax = "長さ"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 15 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "高さ"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 45 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The inner-wall opening header follows its own Check内壁開口面積率 boxes, independent of the
        ' outer-wall setting on the same page.
        If (INSATUNO = 3 And Check内壁開口面積率1.Checked) Or (INSATUNO = 4 And Check内壁開口面積率2.Checked) Or (INSATUNO = 5 And Check内壁開口面積率3.Checked) Then
            yukax = "１－開口率"
        Else
            yukax = "開口面積"
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 75 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "面積"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 105 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "重量"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 135 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "採用重量"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 165 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The unit line is 4 mm below the captions.
        Sikiichi += 4
        yukax = "(m)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 15 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "(m)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 45 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The unit under the opening column follows the same inner-wall checkbox as its header.
        If (INSATUNO = 3 And Check内壁開口面積率1.Checked) Or (INSATUNO = 4 And Check内壁開口面積率2.Checked) Or (INSATUNO = 5 And Check内壁開口面積率3.Checked) Then
            yukax = "係数"
        Else
            yukax = "(㎡)"
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 75 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "(㎡)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 105 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "(kN)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 135 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "(kN)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 165 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        Sikiichi += 3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        Sikiichi += 3
        ' The inner-wall length of the storey is printed as typed in Text内壁長1, 2 or 3.
        If INSATUNO = 3 Then
            yukax = Text内壁長1.Text
        ElseIf INSATUNO = 4 Then
            yukax = Text内壁長2.Text
        ElseIf INSATUNO = 5 Then
            yukax = Text内壁長3.Text
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 15 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The inner-wall height is read from the same 地耐力 height field as this storey's outer
        ' wall, so on any page both wall rows show the same height.
        If Kaidate = 0 Then
            A = Val(Text地耐力階高１階.Text)
        ElseIf Kaidate = 1 Then
            If INSATUNO = 3 Then
                A = Val(Text地耐力階高２階.Text)
            ElseIf INSATUNO = 4 Then
                A = Val(Text地耐力階高１階.Text)
            End If
        ElseIf Kaidate = 2 Then
            If INSATUNO = 3 Then
                A = Val(Text地耐力階高３階.Text)
            ElseIf INSATUNO = 4 Then
                A = Val(Text地耐力階高２階.Text)
            ElseIf INSATUNO = 5 Then
                A = Val(Text地耐力階高１階.Text)
            End If
        End If
        ' Heights keep three decimals here as well.
        yukax = Format(A, "0.000")
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 45 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' Each storey uses its own ratio checkbox and value fields here.
        If INSATUNO = 3 Then
            If Check内壁開口面積率1.Checked = True Then
                ' Worked example: a ratio of 0.35 gives 1 − 0.35 = 0.65.
                A = 1 - Val(Text内壁開口率1.Text)
            Else
                A = Val(Text内壁開口面積1.Text)
            End If
        ElseIf INSATUNO = 4 Then
            If Check内壁開口面積率2.Checked = True Then
                A = 1 - Val(Text内壁開口率2.Text)
            Else
                A = Val(Text内壁開口面積2.Text)
            End If
        ElseIf INSATUNO = 5 Then
            If Check内壁開口面積率3.Checked = True Then
                A = 1 - Val(Text内壁開口率3.Text)
            Else
                A = Val(Text内壁開口面積3.Text)
            End If
        End If
        ' The opening value is formatted to two decimals.
        yukax = Format(A, "0.00")
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 75 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        If INSATUNO = 3 Then
            ' The inner-wall area of the storey is printed as typed in Text内壁面積1, 2 or 3.
            yukax = Text内壁面積1.Text
        ElseIf INSATUNO = 4 Then
            yukax = Text内壁面積2.Text
        ElseIf INSATUNO = 5 Then
            yukax = Text内壁面積3.Text
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 105 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        If INSATUNO = 3 Then
            ' The inner-wall weight of the storey is printed as typed in Text内壁重量1, 2 or 3.
            yukax = Text内壁重量1.Text
        ElseIf INSATUNO = 4 Then
            yukax = Text内壁重量2.Text
        ElseIf INSATUNO = 5 Then
            yukax = Text内壁重量3.Text
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 135 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The adopted inner-wall weight is printed in Gothic.
        MojiKomoku = New System.Drawing.Font("ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular)
        If INSATUNO = 3 Then
            yukax = Text内壁採用重量1.Text
        ElseIf INSATUNO = 4 Then
            yukax = Text内壁採用重量2.Text
        ElseIf INSATUNO = 5 Then
            yukax = Text内壁採用重量3.Text
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 165 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)
        ' The Mincho 9 pt font is restored for the rows that follow.
        MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 9, System.Drawing.FontStyle.Regular)

        Sikiichi += 3
        ' The thick rule ends the inner-wall part of the storey frame.
        pn.Width = 0.3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)
        pn.Width = 0.1
        ' Thin verticals at 30 mm spacing divide the six inner-wall columns from p2 down.
        g.DrawLine(pn, px + 30, p2, px + 30, Sikiichi)
        g.DrawLine(pn, px + 60, p2, px + 60, Sikiichi)
        g.DrawLine(pn, px + 90, p2, px + 90, Sikiichi)
        g.DrawLine(pn, px + 120, p2, px + 120, Sikiichi)
        ' No 3 mm step follows this rule. The floor, balcony or foundation block that comes next
        ' adds its own step.
        g.DrawLine(pn, px + 150, p2, px + 150, Sikiichi)

        '****3行目 終了*****

        If Kaidate = 0 Then
            '****3.5行目 開始*****
            If Check布基礎概算.Checked = True Then
                ' On the ground storey of a strip-foundation sheet, the floor row is left out. The
                ' storey frame is closed at the current rule, and drawing continues with the strip
                ' foundation at L11. The strip summary formula for storey 1 also lists no floor
                ' weight.
                pn.Width = 0.3
                ' The storey frame is closed here: thick verticals run from p1, the frame's top
                ' rule, to the inner-wall closing rule, at both table edges.
                g.DrawLine(pn, px, p1, px, Sikiichi)
                g.DrawLine(pn, px + 180, p1, px + 180, Sikiichi)
                pn.Width = 0.1
                ' The strip path skips the floor and any balcony and continues with the
                ' strip-foundation block.
                GoTo L11
            End If
            ' On the mat layout, a one-storey house prints its floor block labelled １階床.
            yukax = "１階床"
            '****3.5行目 終了*****
        ElseIf Kaidate = 1 Then
            ' Upper storeys always print their floor row. The strip-foundation check applies only
            ' to the ground storey.
            If INSATUNO = 3 Then
                ' For Kaidate 1, INSATUNO 3 is storey 2 and prints its floor with no foundation
                ' check.
                yukax = "２階床"
            End If
            If INSATUNO = 4 Then
                ' For Kaidate 1, INSATUNO 4 is the ground storey, so the strip check applies as it
                ' does for Kaidate 0.
                If Check布基礎概算.Checked = True Then
                    pn.Width = 0.3
                    g.DrawLine(pn, px, p1, px, Sikiichi)
                    g.DrawLine(pn, px + 180, p1, px + 180, Sikiichi)
                    pn.Width = 0.1
                    GoTo L11
                End If
                ' On the mat layout the ground storey of a two-storey house prints its floor as
                ' １階床.
                yukax = "１階床"
            End If
        ElseIf Kaidate = 2 Then
            If INSATUNO = 3 Then
                ' For Kaidate 2, INSATUNO 3 is storey 3 and prints its floor.
                yukax = "３階床"
            End If
            If INSATUNO = 4 Then
                ' For Kaidate 2, INSATUNO 4 is storey 2 and prints its floor.
                yukax = "２階床"
            End If
            If INSATUNO = 5 Then
                ' For Kaidate 2, INSATUNO 5 is the ground storey, so the strip check applies
                ' there.
                If Check布基礎概算.Checked = True Then
                    pn.Width = 0.3
                    g.DrawLine(pn, px, p1, px, Sikiichi)
                    g.DrawLine(pn, px + 180, p1, px + 180, Sikiichi)
                    pn.Width = 0.1
                    GoTo L11
                End If
                yukax = "１階床"
            End If
        End If

        ' The step to the floor label row happens only when the floor block is actually printed.
        ' The jumps to L11 above skip it.
        Sikiichi += 3

        ' The floor label is placed like the other storey labels, at px + 5.
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 5
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' Floor finishes have buttons 0 to 2. Button 0 leaves nothing after the label.
        If INSATUNO = 3 Then
            If Radio床仕上11.Checked = True Then
                yukax = "：　" & Radio床仕上11.Text
            ElseIf Radio床仕上12.Checked = True Then
                yukax = "：　" & Radio床仕上12.Text
            ElseIf Radio床仕上10.Checked = True Then
                yukax = ""
            End If
        ElseIf INSATUNO = 4 Then
            If Radio床仕上21.Checked = True Then
                yukax = "：　" & Radio床仕上21.Text
            ElseIf Radio床仕上22.Checked = True Then
                yukax = "：　" & Radio床仕上22.Text
            ElseIf Radio床仕上20.Checked = True Then
                yukax = ""
            End If
        ElseIf INSATUNO = 5 Then
            If Radio床仕上31.Checked = True Then
                yukax = "：　" & Radio床仕上31.Text
            ElseIf Radio床仕上32.Checked = True Then
                yukax = "：　" & Radio床仕上32.Text
            ElseIf Radio床仕上30.Checked = True Then
                yukax = ""
            End If
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        ' The floor finish caption starts at px + 30, aligned with the other finish captions.
        pointX = px + 30
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        Sikiichi += 3
        ' p2 marks the top of the floor table, the start of its seven column lines.
        p2 = Sikiichi
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        ' Centre line of the floor header row.
        Sikiichi += 3
        ' The floor table uses eight 22.5 mm columns. The centres are 11, 33.5, 56, 78.5, 101,
        ' 123.5, 146 and 168.5, and the verticals are at multiples of 22.5.
        yukax = "床仕上"
        ' The first of eight captions: floor finish, joists, ceiling, live load, unit total, area,
        ' weight and adopted weight.
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 11 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "床ばり"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 33.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "天井"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 56 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "積載荷重"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 78.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "単位荷重計"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 101 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "面積"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 123.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "重量"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 146 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "採用重量"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 168.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The unit line is 4 mm lower. The first five columns are loads per square metre, then
        ' area, then two weights.
        Sikiichi += 4
        yukax = "(kN/㎡)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 11 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "(kN/㎡)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 33.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "(kN/㎡)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 56 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "(kN/㎡)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 78.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "(kN/㎡)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 101 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "(㎡)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 123.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "(kN)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 146 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "(kN)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 168.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' Rule under the two-line floor header.
        Sikiichi += 3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        ' Centre line of the floor value row.
        Sikiichi += 3
        If INSATUNO = 3 Then
            ' Zero or non-numeric floor parts print blank but still count as 0 in the unit total.
            If Val(Text床仕上重量11.Text) > 0 Then
                yukax = Text床仕上重量11.Text
            Else
                yukax = ""
            End If
        ElseIf INSATUNO = 4 Then
            If Val(Text床仕上重量21.Text) > 0 Then
                yukax = Text床仕上重量21.Text
            Else
                yukax = ""
            End If
        ElseIf INSATUNO = 5 Then
            If Val(Text床仕上重量31.Text) > 0 Then
                yukax = Text床仕上重量31.Text
            Else
                yukax = ""
            End If
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 11 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        If INSATUNO = 3 Then
            ' Field 12 of each storey is the joist weight, printed under 床ばり.
            If Val(Text床仕上重量12.Text) > 0 Then
                yukax = Text床仕上重量12.Text
            Else
                yukax = ""
            End If
        ElseIf INSATUNO = 4 Then
            If Val(Text床仕上重量22.Text) > 0 Then
                yukax = Text床仕上重量22.Text
            Else
                yukax = ""
            End If
        ElseIf INSATUNO = 5 Then
            If Val(Text床仕上重量32.Text) > 0 Then
                yukax = Text床仕上重量32.Text
            Else
                yukax = ""
            End If
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 33.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        If INSATUNO = 3 Then
            ' Field 13 of each storey is the ceiling weight, printed under 天井.
            If Val(Text床仕上重量13.Text) > 0 Then
                yukax = Text床仕上重量13.Text
            Else
                yukax = ""
            End If
        ElseIf INSATUNO = 4 Then
            If Val(Text床仕上重量23.Text) > 0 Then
                yukax = Text床仕上重量23.Text
            Else
                yukax = ""
            End If
        ElseIf INSATUNO = 5 Then
            If Val(Text床仕上重量33.Text) > 0 Then
                yukax = Text床仕上重量33.Text
            Else
                yukax = ""
            End If
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 56 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        If INSATUNO = 3 Then
            ' The floor live load of the storey follows the same rule: zero or non-numeric prints
            ' blank.
            If Val(Text床積載荷重1.Text) > 0 Then
                yukax = Text床積載荷重1.Text
            Else
                yukax = ""
            End If
        ElseIf INSATUNO = 4 Then
            If Val(Text床積載荷重2.Text) > 0 Then
                yukax = Text床積載荷重2.Text
            Else
                yukax = ""
            End If
        ElseIf INSATUNO = 5 Then
            If Val(Text床積載荷重3.Text) > 0 Then
                yukax = Text床積載荷重3.Text
            Else
                yukax = ""
            End If
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 78.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        If INSATUNO = 3 Then
            ' Floor unit total = finish + joists + ceiling + live load. For example, 0.3 + 0.2 +
            ' 0.2 + 1.8 = 2.50.
            A = Val(Text床仕上重量11.Text) + Val(Text床仕上重量12.Text) + Val(Text床仕上重量13.Text) + Val(Text床積載荷重1.Text)
        ElseIf INSATUNO = 4 Then
            ' For INSATUNO 4 the unit total uses fields 21, 22 and 23 and Text床積載荷重2.
            A = Val(Text床仕上重量21.Text) + Val(Text床仕上重量22.Text) + Val(Text床仕上重量23.Text) + Val(Text床積載荷重2.Text)
        ElseIf INSATUNO = 5 Then
            A = Val(Text床仕上重量31.Text) + Val(Text床仕上重量32.Text) + Val(Text床仕上重量33.Text) + Val(Text床積載荷重3.Text)
        End If
        ' The floor unit total is formatted to two decimals and printed before A is reused.
        yukax = Format(A, "0.00")
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 101 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        If INSATUNO = 3 Then
            ' The floor area of the storey is printed as typed in Text床面積1, 2 or 3.
            yukax = Text床面積1.Text
        ElseIf INSATUNO = 4 Then
            yukax = Text床面積2.Text
        ElseIf INSATUNO = 5 Then
            yukax = Text床面積3.Text
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 123.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        If INSATUNO = 3 Then
            ' A still holds the unrounded unit total here. The multiplication must come after that
            ' cell is printed and before the rounding.
            A = A * Val(Text床重量1.Text)
        ElseIf INSATUNO = 4 Then
            ' For INSATUNO 4 the multiplier is Text床重量2.
            A = A * Val(Text床重量2.Text)
        ElseIf INSATUNO = 5 Then
            A = A * Val(Text床重量3.Text)
        End If
        ' The same round-up as for the roof. For example, 2.5 × 40.83 = 102.075 → 10207.5 + 0.9 →
        ' 10208 → 102.08.
        A = Fix(A * 100 + 0.9) / 100
        ' The rounded floor weight is printed with two decimals at px + 146.
        yukax = Format(A, "0.00")
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 146 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The adopted floor weight is printed in Gothic in the last 22.5 mm column.
        MojiKomoku = New System.Drawing.Font("ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular)
        If INSATUNO = 3 Then
            yukax = Text床採用重量1.Text
        ElseIf INSATUNO = 4 Then
            yukax = Text床採用重量2.Text
        ElseIf INSATUNO = 5 Then
            yukax = Text床採用重量3.Text
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 168.5 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)
        ' The Mincho 9 pt font is restored.
        MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 9, System.Drawing.FontStyle.Regular)

        Sikiichi += 3
        ' The thick rule ends the floor table and, on some pages, the whole storey frame.
        pn.Width = 0.3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        pn.Width = 0.1
        ' The thin verticals every 22.5 mm run only over the floor sub-table, from p2 down.
        g.DrawLine(pn, px + 22.5, p2, px + 22.5, Sikiichi)
        ' Together with the verticals at 22.5 and 157.5, these seven lines divide the eight floor
        ' columns.
        g.DrawLine(pn, px + 45, p2, px + 45, Sikiichi)
        g.DrawLine(pn, px + 67.5, p2, px + 67.5, Sikiichi)
        g.DrawLine(pn, px + 90, p2, px + 90, Sikiichi)
        g.DrawLine(pn, px + 112.5, p2, px + 112.5, Sikiichi)
        g.DrawLine(pn, px + 135, p2, px + 135, Sikiichi)
        g.DrawLine(pn, px + 157.5, p2, px + 157.5, Sikiichi)

        '****4行目 開始*****
        If (INSATUNO = 3 And Kaidate = 0) Or (INSATUNO = 4 And Kaidate = 1) Or (INSATUNO = 5 And Kaidate = 2) Then
            ' The ground storey of each building type (INSATUNO − Kaidate = 3) has no balcony row.
            ' Its storey frame closes here, and only this page goes on to the foundation.
            pn.Width = 0.3
            ' Thick verticals from p1 to the floor's closing rule finish the ground-storey frame.
            g.DrawLine(pn, px, p1, px, Sikiichi)
            g.DrawLine(pn, px + 180, p1, px + 180, Sikiichi)
            pn.Width = 0.1
        Else
            ' bflag marks an upper storey whose adopted balcony weight is zero. That page then
            ' ends without a balcony table.
            Dim bflag As Integer = 0
            ' For Kaidate 1 only INSATUNO 3 can set bflag. For Kaidate 2, INSATUNO 3 or 4 can. A
            ' blank adopted balcony weight reads as 0 through Val and also sets it.
            If Kaidate = 1 Then
                If INSATUNO = 3 And Val(Textバル採用重量1.Text) = 0 Then
                    bflag = 1
                End If
            ElseIf Kaidate = 2 Then
                If INSATUNO = 3 And Val(Textバル採用重量1.Text) = 0 Then
                    bflag = 1
                End If
                If INSATUNO = 4 And Val(Textバル採用重量2.Text) = 0 Then
                    bflag = 1
                End If
            End If
            If bflag = 1 Then
                ' Without a balcony, the frame closes at the floor's thick rule.
                pn.Width = 0.3
                g.DrawLine(pn, px, p1, px, Sikiichi)
                g.DrawLine(pn, px + 180, p1, px + 180, Sikiichi)
                pn.Width = 0.1
                ' L99 ends the page by disposing g. Upper-storey pages never print the foundation
                ' or summary tables.
                GoTo L99
            End If

            ' Only INSATUNO 3 and 4 have balcony fields (suffixes 1 and 2). A balcony is labelled
            ' by the storey it belongs to: 2階 or 3階.
            Sikiichi += 3
            ' For Kaidate 1 the balcony on the INSATUNO 3 page is labelled 2階.
            If Kaidate = 1 Then
                If INSATUNO = 3 Then
                    yukax = "２階バルコニー"
                End If
            ElseIf Kaidate = 2 Then
                ' For Kaidate 2, INSATUNO 3 is labelled 3階 and INSATUNO 4 is labelled 2階.
                If INSATUNO = 3 Then
                    yukax = "３階バルコニー"
                End If
                If INSATUNO = 4 Then
                    yukax = "２階バルコニー"
                End If
            End If
            ' The balcony label sits at px + 5 like the other block labels.
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 5
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            Sikiichi += 3
            ' p2 marks the top of the balcony table, the start of its five column lines.
            p2 = Sikiichi
            g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

            Sikiichi += 3
            ' The balcony table uses six 30 mm columns: floor load, live load, unit total, area,
            ' weight and adopted weight.
            yukax = "床荷重"
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 15 - sizeKomokuMoji.Width / 2
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            yukax = "積載荷重"
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 45 - sizeKomokuMoji.Width / 2
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            yukax = "単位荷重計"
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 75 - sizeKomokuMoji.Width / 2
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            yukax = "面積"
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 105 - sizeKomokuMoji.Width / 2
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            yukax = "重量"
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 135 - sizeKomokuMoji.Width / 2
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            yukax = "採用重量"
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 165 - sizeKomokuMoji.Width / 2
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            ' The unit line is 4 mm below the captions.
            Sikiichi += 4
            yukax = "(kN/㎡)"
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 15 - sizeKomokuMoji.Width / 2
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            yukax = "(kN/㎡)"
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 45 - sizeKomokuMoji.Width / 2
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            yukax = "(kN/㎡)"
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 75 - sizeKomokuMoji.Width / 2
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            yukax = "(㎡)"
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 105 - sizeKomokuMoji.Width / 2
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            yukax = "(kN)"
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 135 - sizeKomokuMoji.Width / 2
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            yukax = "(kN)"
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 165 - sizeKomokuMoji.Width / 2
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            ' Rule under the two-line balcony header.
            Sikiichi += 3
            g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

            Sikiichi += 3
            If INSATUNO = 3 Then
                ' A zero or non-numeric balcony floor load prints blank, but Val still counts it
                ' as 0 in the unit total.
                If Val(Textバル荷重1.Text) > 0 Then
                    yukax = Textバル荷重1.Text
                Else
                    yukax = ""
                End If
            ElseIf INSATUNO = 4 Then
                If Val(Textバル荷重2.Text) > 0 Then
                    yukax = Textバル荷重2.Text
                Else
                    yukax = ""
                End If
            End If
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 15 - sizeKomokuMoji.Width / 2
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            If INSATUNO = 3 Then
                ' A zero or non-numeric balcony live load also prints blank.
                If Val(Textバル積載1.Text) > 0 Then
                    yukax = Textバル積載1.Text
                Else
                    yukax = ""
                End If
            ElseIf INSATUNO = 4 Then
                If Val(Textバル積載2.Text) > 0 Then
                    yukax = Textバル積載2.Text
                Else
                    yukax = ""
                End If
            End If
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 45 - sizeKomokuMoji.Width / 2
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            ' Balcony unit load = floor load + live load. It is printed unrounded with two
            ' decimals.
            If INSATUNO = 3 Then
                ' Worked example: floor load 0.6 and live load 1.8 give 2.4, printed as 2.40.
                A = Val(Textバル荷重1.Text) + Val(Textバル積載1.Text)
            ElseIf INSATUNO = 4 Then
                A = Val(Textバル荷重2.Text) + Val(Textバル積載2.Text)
            End If
            ' The unit total is formatted before A is multiplied in the weight step.
            yukax = Format(A, "0.00")
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 75 - sizeKomokuMoji.Width / 2
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            If INSATUNO = 3 Then
                ' The balcony area of the storey is printed as typed in Textバル面積1 or 2.
                yukax = Textバル面積1.Text
            ElseIf INSATUNO = 4 Then
                yukax = Textバル面積2.Text
            End If
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 105 - sizeKomokuMoji.Width / 2
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            If INSATUNO = 3 Then
                ' A still holds the unrounded unit total, which is multiplied by Val of Textバル重量1
                ' here. For example, 2.4 × 5.5 = 13.2 → 1320 + 0.9 → Fix 1320 → 13.20.
                A = A * Val(Textバル重量1.Text)
            ElseIf INSATUNO = 4 Then
                A = A * Val(Textバル重量2.Text)
            End If
            ' The balcony weight is rounded up in the same way as the roof and floor weights.
            A = Fix(A * 100 + 0.9) / 100
            ' The rounded balcony weight is printed with two decimals.
            yukax = Format(A, "0.00")
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 135 - sizeKomokuMoji.Width / 2
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            ' The adopted balcony weight is printed in Gothic in the last column.
            MojiKomoku = New System.Drawing.Font("ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular)
            If INSATUNO = 3 Then
                yukax = Textバル採用重量1.Text
            ElseIf INSATUNO = 4 Then
                yukax = Textバル採用重量2.Text
            End If
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 165 - sizeKomokuMoji.Width / 2
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)
            ' The Mincho 9 pt font is restored.
            MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 9, System.Drawing.FontStyle.Regular)

            Sikiichi += 3
            ' The thick rule under the balcony row ends both the balcony table and the storey
            ' frame.
            pn.Width = 0.3
            g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)
            ' The balcony row is the last row of an upper storey's frame, so the outer verticals
            ' close here from p1.
            g.DrawLine(pn, px, p1, px, Sikiichi)
            g.DrawLine(pn, px + 180, p1, px + 180, Sikiichi)
            pn.Width = 0.1
            ' Thin verticals at 30 mm spacing divide the six balcony columns from p2 down.
            g.DrawLine(pn, px + 30, p2, px + 30, Sikiichi)
            g.DrawLine(pn, px + 60, p2, px + 60, Sikiichi)
            g.DrawLine(pn, px + 90, p2, px + 90, Sikiichi)
            g.DrawLine(pn, px + 120, p2, px + 120, Sikiichi)
            g.DrawLine(pn, px + 150, p2, px + 150, Sikiichi)
            ' Upper-storey pages stop after the balcony. On a three-storey house, pages 3 and 4
            ' both end here.
            If (INSATUNO = 3 And Kaidate = 1) Or (INSATUNO <= 4 And Kaidate = 2) Then
                ' L99 disposes g and returns, so nothing more is drawn on an upper-storey page.
                GoTo L99
            End If
        End If
        '****4行目 終了*****

        If Check布基礎概算.Checked = True Then
            ' A strip sheet that reaches this point also continues at L11, instead of drawing the
            ' mat tables.
            GoTo L11
        End If

        '****5行目 開始*****
        Sikiichi += 3
        ' The foundation table starts a new frame, so p1 moves to this thick rule.
        p1 = Sikiichi
        ' A thick 0.3 mm rule opens the mat-foundation block.
        pn.Width = 0.3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)
        pn.Width = 0.1

        Sikiichi += 3
        ' Block label for the mat foundation, placed at px + 5.
        yukax = "ベタ基礎"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 5
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The concrete unit weight is written on the label row from the table's centre line, not
        ' in a column cell.
        yukax = "コンクリート単位荷重： " & Textベタ基礎コン重.Text & " kN/m3"
        ' Label, value and unit are joined into one string, so a long value pushes the unit to the
        ' right.
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 90
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        Sikiichi += 3
        ' p2 marks the top of the foundation columns.
        p2 = Sikiichi
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        Sikiichi += 3
        ' Six 30 mm columns: name, thickness, height, length, weight and adopted weight.
        yukax = "名称"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 15 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "厚さ"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 45 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "高さ"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 75 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "長さ"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 105 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "重量"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 135 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "採用重量"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 165 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The unit line is 4 mm lower. The name column has no unit.
        Sikiichi += 4
        yukax = "(m)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 45 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "(m)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 75 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "(m)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 105 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "(kN)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 135 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "(kN)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 165 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' Rule under the two-line foundation header.
        Sikiichi += 3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        ' Centre line of the outer-rise row.
        Sikiichi += 3
        ' The row name is centred in the first column at px + 15.
        yukax = "外周立上り"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 15 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = Textベタ基礎外立厚.Text
        ' Values are padded to 9 characters so that, in the fixed-pitch Mincho face, they line up
        ' on the right within their cell. A value longer than 9 characters gives Space a negative
        ' count, which raises an exception.
        yukax = Space(9 - Len(yukax)) & yukax
        ' The measured size gives only the vertical centring. The x position is a fixed left
        ' start, because the padding already does the alignment.
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        ' The padded thickness starts at px + 33, 3 mm inside the 30 to 60 mm column, so values of
        ' up to 9 characters end at the same x.
        pointX = px + 33
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = Textベタ基礎外立高.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        ' The height value starts at px + 63, 3 mm inside the 60 to 90 mm column.
        pointX = px + 63
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = Textベタ基礎外立長.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        ' The length value starts at px + 95, 5 mm inside the 90 to 120 mm column.
        pointX = px + 95
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = Textベタ基礎外立重.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        ' The weight value starts at px + 125, 5 mm inside the 120 to 150 mm column.
        pointX = px + 125
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        '***** 重量合計 *****
        MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 8, System.Drawing.FontStyle.Regular)
        ' The weight total sits in the last column across the outer-rise and inner-rise rows. It
        ' uses 8 pt so the caption and value fit one above the other, 3 mm apart.
        yukax = "重量計"
        ' The 重量計 caption is centred at px + 165 on the outer-rise row.
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 165 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The total value is drawn 3 mm lower, centred on the rule between the two rise rows. That
        ' rule stops at px + 150, so it does not run through the value.
        yukax = Textベタ基礎合計重量.Text
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 165 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi + 3 - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The 9 pt body font is restored for the inner-rise row.
        MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 9, System.Drawing.FontStyle.Regular)
        ' This step reaches the rule between the outer-rise and inner-rise rows.
        Sikiichi += 3
        ' This rule stops at px + 150, so the total cell on the right stays open across both rise
        ' rows.
        g.DrawLine(pn, px, Sikiichi, px + 150, Sikiichi)

        ' Centre line of the inner-rise row.
        Sikiichi += 3
        yukax = "内部立上り"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 15 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The inner-rise values use the same padding and x positions as the outer-rise row, so the
        ' two rows line up column by column.
        yukax = Textベタ基礎内立厚.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 33
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = Textベタ基礎内立高.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 63
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = Textベタ基礎内立長.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 95
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = Textベタ基礎内立重.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 125
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        Sikiichi += 3
        ' This rule also stops at px + 150. The total cell stays open across both rise rows and
        ' closes only at the thick rule below the mat row.
        g.DrawLine(pn, px, Sikiichi, px + 150, Sikiichi)

        ' The 90 mm vertical covers only the two rise rows, because the mat row below centres its
        ' area text on that line.
        g.DrawLine(pn, px + 90, p2, px + 90, Sikiichi)
        ' Centre line of the mat slab row.
        Sikiichi += 3

        yukax = "ベタ基礎"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 15 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The slab thickness starts at px + 35, 2 mm right of the rise thicknesses.
        yukax = Textベタ基礎厚.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 35
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The mat area is centred on px + 90, across the height and length columns.
        yukax = "面積(㎡)： " & Textベタ基礎面.Text
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 90 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The mat weight uses the same padding and the px + 125 start as the rise weights.
        yukax = Textベタ基礎重.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 125
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        MojiKomoku = New System.Drawing.Font("ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular)
        ' The adopted mat weight, in Gothic, is centred in the last column at px + 165.
        yukax = Textベタ基礎採用重量.Text
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 165 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)
        MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 9, System.Drawing.FontStyle.Regular)

        '****5行目 終了*****

        '****6行目 開始*****
        Sikiichi += 3
        ' The thick rule under the mat row closes the foundation block.
        pn.Width = 0.3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        ' The mat foundation frame is closed here, from p1 to this rule.
        g.DrawLine(pn, px, p1, px, Sikiichi)
        g.DrawLine(pn, px + 180, p1, px + 180, Sikiichi)
        pn.Width = 0.1

        ' The vertical at 90 is left out here, because it was drawn only over the rise rows.
        g.DrawLine(pn, px + 30, p2, px + 30, Sikiichi)
        ' Verticals at 30, 60, 120 and 150 run from p2 through all three foundation rows.
        g.DrawLine(pn, px + 60, p2, px + 60, Sikiichi)
        g.DrawLine(pn, px + 120, p2, px + 120, Sikiichi)
        g.DrawLine(pn, px + 150, p2, px + 150, Sikiichi)
        '****6行目 終了*****

        '****7行目 開始*****
        Sikiichi += 3
        ' The summary table gets its own frame, starting at this thick rule.
        p1 = Sikiichi
        ' A thick rule opens the weight summary. Its frame also encloses the required-bearing rows
        ' below, because p1 is not moved again before that frame closes.
        pn.Width = 0.3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)
        pn.Width = 0.1

        Sikiichi += 3
        ' The summary label is placed at px + 5.
        yukax = "ベタ基礎用概算必要地耐力"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 5
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        Sikiichi += 3
        ' p2 marks the top of the summary's column lines at 120 and 150.
        p2 = Sikiichi
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        Sikiichi += 3
        ' 部位 is centred at px + 60 over the label and formula area, which is not split by
        ' verticals.
        yukax = "部　　　位"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 60 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The weight header is centred at px + 135. The values below start at px + 125, so they
        ' sit inside the same column.
        yukax = "重量(kN)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 135 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "床面積(㎡)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 165 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        Sikiichi += 3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        ' Centre line of the first storey row.
        Sikiichi += 3
        ' Storeys are listed from the top down. Kaidate 0 prints only the 1階 row. Kaidate 1 adds
        ' 2階, and Kaidate 2 adds 3階 above it.
        If Kaidate = 0 Then

        Else
            ' For Kaidate 1 the empty branch skips the 3階 row. Only Kaidate 2 prints it.
            If Kaidate = 1 Then

            Else
                ' The 3階 row label is placed at px + 5.
                yukax = "３階"
                sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
                pointX = px + 5
                pointY = Sikiichi - sizeKomokuMoji.Height / 2
                g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

                ' The formula texts are 6 pt and start at px + 20, so they fit between the label
                ' and the weight column. The 9 pt font is restored before the numbers.
                MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 6, System.Drawing.FontStyle.Regular)
                ' The formula text names the parts that make up the storey-3 weight.
                yukax = "3階外壁重量+3階内壁重量+3階床重量"
                sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
                pointX = px + 20
                pointY = Sikiichi - sizeKomokuMoji.Height / 2
                g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

                MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 9, System.Drawing.FontStyle.Regular)
                ' Text地耐力重量3 is the storey-3 weight, padded to 9 characters and started at px +
                ' 125.
                yukax = Text地耐力重量3.Text
                yukax = Space(9 - Len(yukax)) & yukax
                sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
                pointX = px + 125
                pointY = Sikiichi - sizeKomokuMoji.Height / 2
                g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

                ' The storey-3 floor area is padded and started at px + 155, 5 mm inside the last
                ' column.
                yukax = Text地耐力床面3.Text
                yukax = Space(9 - Len(yukax)) & yukax
                sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
                pointX = px + 155
                pointY = Sikiichi - sizeKomokuMoji.Height / 2
                g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

                ' This step reaches the rule under the 3階 row.
                Sikiichi += 3
                g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

                ' Centre line of the 2階 row.
                Sikiichi += 3
            End If
            ' The 2階 row is printed for both two-storey and three-storey houses.
            yukax = "２階"
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 5
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 6, System.Drawing.FontStyle.Regular)
            If Kaidate = 0 Then

            ElseIf Kaidate = 1 Then
                ' The storey-2 formula for a two-storey house lists outer wall, inner wall and
                ' floor.
                yukax = "2階外壁重量+2階内壁重量+2階床重量"
            ElseIf Kaidate = 2 Then
                ' With three storeys, the storey-2 formula adds the 3階 balcony term.
                yukax = "2階外壁重量+2階内壁重量+2階床重量+3階ﾊﾞﾙｺﾆｰ重量"
            End If
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 20
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 9, System.Drawing.FontStyle.Regular)
            ' The storey-2 weight is padded and started at px + 125.
            yukax = Text地耐力重量2.Text
            yukax = Space(9 - Len(yukax)) & yukax
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 125
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            ' The storey-2 floor area is padded and started at px + 155.
            yukax = Text地耐力床面2.Text
            yukax = Space(9 - Len(yukax)) & yukax
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 155
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            Sikiichi += 3
            ' Rule under the 2階 row.
            g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)
            Sikiichi += 3
        End If
        ' The 1階 row is printed for every Kaidate.
        yukax = "１階"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 5
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' For the mat foundation, the storey-1 weight includes the storey-1 floor. Compare the
        ' strip version below, which omits it.
        MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 6, System.Drawing.FontStyle.Regular)
        If Kaidate = 0 Then
            ' For one storey, the formula lists the roof, both walls and the floor.
            yukax = "R階屋根重量+1階外壁重量+1階内壁重量+1階床重量"
        ElseIf Kaidate = 1 Then
            ' For two storeys, both roofs and the storey-2 balcony are added to the storey-1
            ' weight.
            yukax = "R階屋根重量+1階屋根重量+2階ﾊﾞﾙｺﾆｰ重量+1階外壁重量+1階内壁重量+1階床重量"
        ElseIf Kaidate = 2 Then
            ' For three storeys, the formula names every roof and every balcony in general terms.
            yukax = "各屋根重量+各階ﾊﾞﾙｺﾆｰ重量+1階外壁重量+1階内壁重量+1階床重量"
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 20
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 9, System.Drawing.FontStyle.Regular)
        ' The storey-1 weight is padded and started at px + 125.
        yukax = Text地耐力重量1.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 125
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The storey-1 floor area is padded and started at px + 155.
        yukax = Text地耐力床面1.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 155
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        Sikiichi += 3
        ' Rule under the 1階 row.
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        Sikiichi += 3
        ' The 基礎 row has a weight but no floor area.
        yukax = "基礎"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 5
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' Text地耐力重量0 holds the foundation weight.
        yukax = Text地耐力重量0.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 125
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' This step reaches the rule under the 基礎 row.
        Sikiichi += 3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)
        ' This diagonal crosses out the floor-area cell of the 基礎 row: it runs from the bottom
        ' left at 150 mm to 6 mm higher at 180 mm. The 合計 row gets the same mark below.
        g.DrawLine(pn, px + 150, Sikiichi, px + 180, Sikiichi - 6)

        Sikiichi += 3
        ' The 合計 row shows the grand total weight. Like 基礎, it has no floor area.
        yukax = "合計"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 5
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' Text地耐力重量計 holds the total weight, padded to 9 characters.
        yukax = Text地耐力重量計.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 125
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        Sikiichi += 3
        ' The thick rule under 合計 ends the weight summary.
        pn.Width = 0.3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)
        pn.Width = 0.1
        ' The diagonal is drawn with the thin pen, after the width goes back to 0.1.
        g.DrawLine(pn, px + 150, Sikiichi, px + 180, Sikiichi - 6)
        ' The verticals at 120 and 150 run from p2 to the bottom of the weight summary.
        g.DrawLine(pn, px + 120, p2, px + 120, Sikiichi)
        g.DrawLine(pn, px + 150, p2, px + 150, Sikiichi)
        '****7行目 終了*****

        '****8行目 開始*****
        Sikiichi += 3
        ' The required-bearing section label is placed at px + 5.
        yukax = "必要地耐力"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 5
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        Sikiichi += 3
        ' p2 moves here, so the single vertical at 150 in this section starts on this rule.
        p2 = Sikiichi
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        Sikiichi += 3
        ' The 平家 row label is always printed, even when its value is left out.
        yukax = "平家部分"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 5
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 6, System.Drawing.FontStyle.Regular)
        ' The formula text in 6 pt starts at px + 35.
        yukax = "（１階重量＋基礎重量）／１階床面積"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 35
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The bearing values are set in Gothic.
        MojiKomoku = New System.Drawing.Font("ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular)
        ' The 平家 value is shown only when the storey-1 and storey-2 areas differ. When they are
        ' equal, the cell stays empty and the footnote below the frame explains why.
        If Val(Text地耐力床面1.Text) <> Val(Text地耐力床面2.Text) Then
            ' Text地耐力平家 is the form's result. It is not computed on this page.
            yukax = Text地耐力平家.Text
            ' This pads to 8 characters instead of 9, because " kN/㎡" is appended in the same
            ' string.
            yukax = Space(8 - Len(yukax)) & yukax & " kN/㎡"
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            ' The padded value with its unit starts at px + 151, 1 mm inside the last column.
            pointX = px + 151
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)
        End If
        ' The Mincho 9 pt font is restored.
        MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 9, System.Drawing.FontStyle.Regular)

        ' A one-storey house has no その他 row, so the frame closes directly under the 平家 row.
        If Kaidate = 0 Then
        Else
            Sikiichi += 3
            ' Rule under the 平家 row. It is drawn only for multi-storey houses.
            g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

            Sikiichi += 3
            ' The その他 row label is placed at px + 5.
            yukax = "その他部分"
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 5
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 6, System.Drawing.FontStyle.Regular)
            If Kaidate = 1 Then
                ' The two-storey formula adds the storey-2 weight per storey-2 floor area to the
                ' 平家 value.
                yukax = "平家部地耐力＋2階重量／2階床面積"
            ElseIf Kaidate = 2 Then
                ' The three-storey formula also adds the storey-3 term.
                yukax = "平家部地耐力＋2階重量／2階床面積＋3階重量／3階床面積"
            End If
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 35
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            MojiKomoku = New System.Drawing.Font("ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular)
            ' For a multi-storey house the その他 value is always printed, whatever the floor areas.
            yukax = Text地耐力その他.Text
            yukax = Space(8 - Len(yukax)) & yukax & " kN/㎡"
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 151
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            ' The Mincho 9 pt font is restored.
            MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 9, System.Drawing.FontStyle.Regular)
        End If

        Sikiichi += 3
        ' The thick closing rule ends the summary frame that started at p1.
        pn.Width = 0.3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)
        ' The outer verticals run from p1, so the weight summary and the required-bearing rows
        ' share one frame.
        g.DrawLine(pn, px, p1, px, Sikiichi)
        g.DrawLine(pn, px + 180, p1, px + 180, Sikiichi)
        pn.Width = 0.1
        ' One thin vertical at 150 separates the formula area from the value column in the bearing
        ' rows.
        g.DrawLine(pn, px + 150, p2, px + 150, Sikiichi)

        ' The footnote is printed 3 mm below the closing frame at px + 112. It appears under the
        ' same equal-area condition that blanked the 平家 value.
        If Val(Text地耐力床面1.Text) = Val(Text地耐力床面2.Text) Then
            ' The footnote is set in 6 pt Mincho.
            MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 6, System.Drawing.FontStyle.Regular)
            yukax = "※１階と２階の床面積が同じなので、平家部分の数値は省略します。"
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 112
            ' The footnote's centre sits 3 mm below the closing rule.
            pointY = Sikiichi + 3 - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)
            ' The Mincho 9 pt font is restored after the footnote.
            MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 9, System.Drawing.FontStyle.Regular)
        End If

' Both the bearing-summary path and the upper-storey early exits meet here.
L99:
        ' g is disposed here and also at the end of the strip branch, so the caller must not draw
        ' on it after this method returns.
        g.Dispose()

        ' This exit keeps the mat-foundation page from falling through into the strip-foundation
        ' section below.
        Exit Sub

' L11 is reached only from the ground storey of a strip-foundation sheet. On arrival, Sikiichi is
' on the rule that closed the storey frame.
L11:
        '布基礎
        MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 9, System.Drawing.FontStyle.Regular)

        '9行目 開始*****
        Sikiichi += 3
        ' p1 marks the top of the strip-foundation frame.
        p1 = Sikiichi
        ' A thick rule opens the strip block.
        pn.Width = 0.3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)
        pn.Width = 0.1

        Sikiichi += 3
        ' The strip block label is placed at px + 5.
        yukax = "布基礎"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 5
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The caption starts at px + 90, and its value follows in a separate string at px + 135.
        yukax = "コンクリート単位荷重"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 90
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The values follow in their own column at px + 135, so the two concrete weights line up
        ' under each other.
        yukax = "： " & Text布基礎コン重.Text & " kN/m3"
        ' The concrete unit weight is wrapped as "： value kN/m3".
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 135
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        Sikiichi += 4
        ' The second line is 4 mm lower, making this label row 10 mm tall.
        yukax = "土＋コンクリート単位荷重 "
        ' The second caption also starts at px + 90, 4 mm below the first.
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 90
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The soil-plus-concrete unit weight uses the same "： value kN/m3" form, starting at px +
        ' 135.
        yukax = "： " & Text布基礎土コン重.Text & " kN/m3"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 135
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        Sikiichi += 3
        ' p2 marks the top of the strip table's column lines.
        p2 = Sikiichi
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        Sikiichi += 3
        ' Each left-half row has a caption at px + 5, a unit centred at px + 50 and a value
        ' starting at px + 63.
        yukax = "立上り壁厚"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 5
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)
        ' The unit is centred at px + 50, inside the 0 to 60 mm caption cell.
        yukax = "(m)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 50 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)
        ' The left half lists the section dimensions (label, unit at 50, value from 63). The right
        ' half lists foundation lengths and weights.
        yukax = Text布基礎立壁厚.Text
        ' The wall thickness is padded to 9 characters and started at px + 63.
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 63
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The right half has its own header row: name at 105, length at 135 and weight at 165.
        yukax = "名　称"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 105 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "長さ(m)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 135 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The weight header is centred at px + 165. The weight values start at px + 155.
        yukax = "重量(kN)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 165 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' Rule under the first strip row, which carries the right-half headers.
        Sikiichi += 3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        Sikiichi += 3
        ' The rise height above ground level is the second left-half row.
        yukax = "立上り壁高 GL上"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 5
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "(m)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 50 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The height above GL and the embedment below GL are given separately, in the same
        ' 9-character value column.
        yukax = Text布基礎立壁高1.Text
        ' The height above GL is padded and started at px + 63.
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 63
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The first named foundation length in the right half is 平家部基礎.
        yukax = "平家部基礎"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 105 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The length is padded and started at px + 125.
        yukax = Text布基礎平家長.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 125
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The weight is padded and started at px + 155.
        yukax = Text布基礎平家重.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 155
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        Sikiichi += 3
        ' Rule under the rise-height row.
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        Sikiichi += 3
        ' The embedment depth below GL is the third left-half row.
        yukax = "根入深さ GL下"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 5
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "(m)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 50 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The embedment depth is padded and started at px + 63.
        yukax = Text布基礎立壁高2.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 63
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The second named foundation length is ２階建部基礎.
        yukax = "２階建部基礎"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 105 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The length is padded and started at px + 125.
        yukax = Text布基礎２階長.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 125
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The weight is padded and started at px + 155.
        yukax = Text布基礎２階重.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 155
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        Sikiichi += 3
        ' Rule under the embedment row.
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        Sikiichi += 3
        ' The base width is the fourth left-half row.
        yukax = "ベース巾"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 5
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "(m)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 50 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The base width is padded and started at px + 63.
        yukax = Text布基礎ベース巾.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 63
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The third named foundation length is 指定なし基礎.
        yukax = "指定なし基礎"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 105 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The length is padded and started at px + 125.
        yukax = Text布基礎無し長.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 125
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The weight is padded and started at px + 155.
        yukax = Text布基礎無し重.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 155
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        Sikiichi += 3
        ' Rule under the base-width row.
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        ' The 120 mm line divides only the name/length/weight part. The line at 120 is not drawn
        ' over the 単位荷重 row.
        g.DrawLine(pn, px + 120, p2, px + 120, Sikiichi)
        ' Centre line of the last strip row.
        Sikiichi += 3

        ' The strip unit load is the last left-half row.
        yukax = "布基礎単位荷重"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 5
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The unit here is per metre of strip length.
        yukax = "(kN/m)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 50 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The strip unit load is padded and started at px + 63.
        yukax = Text布基礎単位重.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 63
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The 合計 caption is centred in the right half's name column, at px + 105.
        yukax = "合　　計"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 105 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' Only the total weight is shown on this row, in Gothic. The length cell is left empty.
        MojiKomoku = New System.Drawing.Font("ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular)
        yukax = Text布基礎合計重.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 155
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The Mincho 9 pt font is restored.
        MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 9, System.Drawing.FontStyle.Regular)
        Sikiichi += 3
        pn.Width = 0.3
        ' The thick rule under the total row closes the strip block.
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)
        ' The outer verticals run from p1, the strip block's top rule.
        g.DrawLine(pn, px, p1, px, Sikiichi)
        g.DrawLine(pn, px + 180, p1, px + 180, Sikiichi)
        pn.Width = 0.1
        ' The vertical at 60 separates captions from values in the left half.
        g.DrawLine(pn, px + 60, p2, px + 60, Sikiichi)
        ' Lines at 89.5 and 90 are drawn 0.5 mm apart, so the border between the two halves prints
        ' as a double line.
        g.DrawLine(pn, px + 89.5, p2, px + 89.5, Sikiichi)
        g.DrawLine(pn, px + 90, p2, px + 90, Sikiichi)
        ' The vertical at 150 separates length from weight in the right half.
        g.DrawLine(pn, px + 150, p2, px + 150, Sikiichi)
        '9行目 終了*****

        '10行目 開始*****
        Sikiichi += 3
        ' p1 marks the top of the strip summary frame. It is not moved again until that frame
        ' closes, so all rows below share it.
        p1 = Sikiichi
        ' A thick rule opens the strip summary.
        pn.Width = 0.3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)
        pn.Width = 0.1

        Sikiichi += 3
        ' The strip summary label is placed at px + 5.
        yukax = "布基礎用概算必要地耐力"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 5
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        Sikiichi += 3
        ' p2 marks the top of the weight summary's column lines at 120 and 150.
        p2 = Sikiichi
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        Sikiichi += 3
        ' The summary headers use the same positions as on the mat page: 60, 135 and 165.
        yukax = "部　　　位"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 60 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "重量(kN)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 135 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "床面積(㎡)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 165 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        Sikiichi += 3
        ' Rule under the summary header.
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        Sikiichi += 3
        ' Centre line of the first storey row. As on the mat page, Kaidate 0 skips straight to 1階.
        If Kaidate = 0 Then

        Else
            ' For Kaidate 1 the empty branch skips the 3階 row.
            If Kaidate = 1 Then

            Else
                ' The 3階 row appears only for Kaidate 2.
                yukax = "３階"
                sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
                pointX = px + 5
                pointY = Sikiichi - sizeKomokuMoji.Height / 2
                g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

                MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 6, System.Drawing.FontStyle.Regular)
                ' The storey-3 formula is the same as on the mat page.
                yukax = "3階外壁重量+3階内壁重量+3階床重量"
                sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
                pointX = px + 20
                pointY = Sikiichi - sizeKomokuMoji.Height / 2
                g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

                MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 9, System.Drawing.FontStyle.Regular)
                ' The storey-3 weight is padded and started at px + 125.
                yukax = Text地耐力重量3.Text
                yukax = Space(9 - Len(yukax)) & yukax
                sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
                pointX = px + 125
                pointY = Sikiichi - sizeKomokuMoji.Height / 2
                g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

                ' The storey-3 floor area is padded and started at px + 155.
                yukax = Text地耐力床面3.Text
                yukax = Space(9 - Len(yukax)) & yukax
                sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
                pointX = px + 155
                pointY = Sikiichi - sizeKomokuMoji.Height / 2
                g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

                Sikiichi += 3
                ' Rule under the 3階 row.
                g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

                Sikiichi += 3
            End If

            ' The 2階 row is printed for both two-storey and three-storey houses.
            yukax = "２階"
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 5
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 6, System.Drawing.FontStyle.Regular)
            If Kaidate = 0 Then

            ElseIf Kaidate = 1 Then
                ' The two-storey formula for storey 2 is the same as on the mat page.
                yukax = "2階外壁重量+2階内壁重量+2階床重量"
            ElseIf Kaidate = 2 Then
                ' The three-storey formula adds the 3階 balcony term, as on the mat page.
                yukax = "2階外壁重量+2階内壁重量+2階床重量+3階ﾊﾞﾙｺﾆｰ重量"
            End If
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 20
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 9, System.Drawing.FontStyle.Regular)
            ' The storey-2 weight is padded and started at px + 125.
            yukax = Text地耐力重量2.Text
            yukax = Space(9 - Len(yukax)) & yukax
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 125
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            ' The storey-2 floor area is padded and started at px + 155.
            yukax = Text地耐力床面2.Text
            yukax = Space(9 - Len(yukax)) & yukax
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 155
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            Sikiichi += 3
            ' Rule under the 2階 row.
            g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)
            Sikiichi += 3
        End If

        ' The 1階 row is printed for every Kaidate.
        yukax = "１階"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 5
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 6, System.Drawing.FontStyle.Regular)
        If Kaidate = 0 Then
            ' The strip-foundation storey-1 weight lists no floor weight, matching the skipped
            ' floor row on that page.
            yukax = "R階屋根重量+1階外壁重量+1階内壁重量"
        ElseIf Kaidate = 1 Then
            ' The two-storey strip formula lists roofs, the balcony and both walls, with no floor
            ' term.
            yukax = "R階屋根重量+1階屋根重量+2階ﾊﾞﾙｺﾆｰ重量+1階外壁重量+1階内壁重量"
        ElseIf Kaidate = 2 Then
            ' The three-storey strip formula also has no floor term.
            yukax = "各屋根重量+各階ﾊﾞﾙｺﾆｰ重量+1階外壁重量+1階内壁重量"
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 20
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 9, System.Drawing.FontStyle.Regular)
        ' The storey-1 weight is padded and started at px + 125.
        yukax = Text地耐力重量1.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 125
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The storey-1 floor area is padded and started at px + 155.
        yukax = Text地耐力床面1.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 155
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        Sikiichi += 3
        ' Rule under the 1階 row.
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        Sikiichi += 3
        ' The 基礎 row has a weight and no floor area.
        yukax = "基礎"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 5
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' Text地耐力重量0 holds the foundation weight, padded to 9 characters.
        yukax = Text地耐力重量0.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 125
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        Sikiichi += 3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)
        ' A thin diagonal crosses out the floor-area cell of the 基礎 row, from px + 150 at the rule
        ' to px + 180 6 mm higher.
        g.DrawLine(pn, px + 150, Sikiichi, px + 180, Sikiichi - 6)

        Sikiichi += 3
        ' The 合計 row shows the total weight, with no floor area.
        yukax = "合計"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 5
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' Text地耐力重量計 holds the total weight, padded to 9 characters.
        yukax = Text地耐力重量計.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 125
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        Sikiichi += 3
        ' The thick rule under 合計 ends the weight part of the strip summary.
        pn.Width = 0.3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)
        pn.Width = 0.1
        ' The same diagonal crosses out the 合計 floor-area cell.
        g.DrawLine(pn, px + 150, Sikiichi, px + 180, Sikiichi - 6)
        ' The verticals at 120 and 150 run from p2 to the bottom of the weight part.
        g.DrawLine(pn, px + 120, p2, px + 120, Sikiichi)
        g.DrawLine(pn, px + 150, p2, px + 150, Sikiichi)
        '10行目 終了*****

        '11行目 開始*****
        p2 = Sikiichi
        ' p2 is the thick rule that closed the weight summary, so this third sub-table shares its
        ' top edge with it.
        Sikiichi += 3

        ' The bearing table's row captions are placed at px + 5.
        yukax = "部　　位"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 5
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The five headers are centred at 75, 105, 135 and 165 after the row caption.
        yukax = "建物平均重量"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 75 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "建物重量"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 105 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "布基礎長"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 135 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "必要地耐力"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 165 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The unit line is 4 mm below the captions.
        Sikiichi += 4
        ' The average building weight excludes the foundation, and the building weight includes
        ' it.
        yukax = "基礎以外 (kN/㎡)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 75 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "基礎含む (kN)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 105 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "(m)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 135 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        yukax = "(kN/㎡)"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 165 - sizeKomokuMoji.Width / 2
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        Sikiichi += 3
        ' Rule under the two-line bearing header.
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)

        Sikiichi += 3
        ' A 平家 row is printed only when the ground storey carries roof weight of its own. INSATUNO
        ' 4 tests Text屋根採用重量2, INSATUNO 5 tests Text屋根採用重量3, and INSATUNO 3 always prints it.
        If INSATUNO = 4 Then
            ' For INSATUNO 4 the 平家 row follows a non-zero adopted roof weight in Text屋根採用重量2.
            ' Otherwise control goes straight to the multi-storey row.
            If Val(Text屋根採用重量2.Text) <> 0 Then
                GoTo L8
            Else
                GoTo L9
            End If
        ElseIf INSATUNO = 5 Then
            ' For INSATUNO 5 only a zero Text屋根採用重量3 skips the 平家 row. A non-zero value falls
            ' through to L8.
            If Val(Text屋根採用重量3.Text) = 0 Then
                GoTo L9
            End If
        End If
' L8 is reached by jump from INSATUNO 4, or by fall-through for INSATUNO 3 and 5.
L8:
        ' The 平家 label is printed whenever this row is reached, even when its values are left
        ' blank.
        yukax = "平家部分"
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 5
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' For a multi-storey house with equal storey-1 and storey-2 areas, the 平家 row keeps only
        ' its label. Its values are left blank, and the footnote explains why.
        If Kaidate > 0 And Val(Text地耐力床面1.Text) = Val(Text地耐力床面2.Text) Then
        Else
            ' The average weight excluding the foundation is padded and started at px + 63.
            yukax = Text布地耐力平家均.Text
            yukax = Space(9 - Len(yukax)) & yukax
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 63
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            ' The building weight including the foundation is padded and started at px + 95.
            yukax = Text布地耐力平家重.Text
            yukax = Space(9 - Len(yukax)) & yukax
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 95
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            ' The 平家 foundation length is padded and started at px + 125.
            yukax = Text布地耐力平家長.Text
            yukax = Space(9 - Len(yukax)) & yukax
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 125
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

            ' The required bearing value is printed in Gothic.
            MojiKomoku = New System.Drawing.Font("ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular)
            ' The 平家 required bearing is padded and started at px + 155.
            yukax = Text布必要地耐力平家.Text
            yukax = Space(9 - Len(yukax)) & yukax
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 155
            pointY = Sikiichi - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)
            ' The Mincho 9 pt font is restored.
            MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 9, System.Drawing.FontStyle.Regular)
        End If

        ' A one-storey house has only the 平家 row, so it goes straight to the closing frame.
        If Kaidate = 0 Then
            ' L98 draws the closing frame, so a one-storey strip sheet ends after its 平家 row.
            GoTo L98
        End If

        ' Rule between the 平家 row and the multi-storey row.
        Sikiichi += 3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)
        ' Centre line of the multi-storey row.
        Sikiichi += 3

' L9 is the multi-storey row, labelled by the number of storeys. It is reached either after the 平家
' row or directly when that row is skipped.
L9:
        ' The label is ２階建部分 for two storeys and ３階建部分 for three.
        If Kaidate = 1 Then
            yukax = "２階建部分"
        ElseIf Kaidate = 2 Then
            yukax = "３階建部分"
        End If
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 5
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The average weight for this part is padded and started at px + 63.
        yukax = Text布地耐力その他均.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 63
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The building weight for this part is padded and started at px + 95.
        yukax = Text布地耐力その他重.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 95
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The foundation length for this part is padded and started at px + 125.
        yukax = Text布地耐力その他長.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 125
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)

        ' The required bearing for this part is printed in Gothic.
        MojiKomoku = New System.Drawing.Font("ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular)
        ' The value is padded and started at px + 155.
        yukax = Text布必要地耐力その他.Text
        yukax = Space(9 - Len(yukax)) & yukax
        sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
        pointX = px + 155
        pointY = Sikiichi - sizeKomokuMoji.Height / 2
        g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)
        ' The Mincho 9 pt font is restored.
        MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 9, System.Drawing.FontStyle.Regular)

' Both row paths end here. The frame and column lines from p1 and p2 are drawn once the last row's
' bottom is known.
L98:
        ' This step reaches the bottom of the last bearing row.
        Sikiichi += 3
        ' The thick closing rule ends the strip summary frame.
        pn.Width = 0.3
        g.DrawLine(pn, px, Sikiichi, px + 180, Sikiichi)
        ' The outer verticals run from p1, so the weight summary and the bearing table form one
        ' frame.
        g.DrawLine(pn, px, p1, px, Sikiichi)
        g.DrawLine(pn, px + 180, p1, px + 180, Sikiichi)
        pn.Width = 0.1
        ' Thin verticals at 60, 90, 120 and 150 divide the bearing table's five columns from p2
        ' down.
        g.DrawLine(pn, px + 60, p2, px + 60, Sikiichi)
        g.DrawLine(pn, px + 90, p2, px + 90, Sikiichi)
        g.DrawLine(pn, px + 120, p2, px + 120, Sikiichi)
        g.DrawLine(pn, px + 150, p2, px + 150, Sikiichi)

        ' The same equal-area footnote as on the mat page, printed 3 mm below the frame.
        If Val(Text地耐力床面1.Text) = Val(Text地耐力床面2.Text) Then
            ' The footnote is set in 6 pt Mincho.
            MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 6, System.Drawing.FontStyle.Regular)
            yukax = "※１階と２階の床面積が同じなので、平家部分の数値は省略します。"
            sizeKomokuMoji = g.MeasureString(yukax, MojiKomoku, 1000, sf)
            pointX = px + 112
            ' The footnote's centre sits 3 mm below the closing rule.
            pointY = Sikiichi + 3 - sizeKomokuMoji.Height / 2
            g.DrawString(yukax, MojiKomoku, Brushes.Black, pointX, pointY)
            ' The Mincho 9 pt font is restored after the footnote.
            MojiKomoku = New System.Drawing.Font("ＭＳ 明朝", 9, System.Drawing.FontStyle.Regular)
        End If

        ' As on the mat page, g is disposed before returning.
        g.Dispose()

    End Sub
#End Region
End Class
