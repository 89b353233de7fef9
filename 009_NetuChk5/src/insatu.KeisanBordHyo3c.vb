' Draws one page of fixed text, rule lines and table boxes onto a Graphics surface in millimetres.
' KeisanBordHyo3c first prints a header (DATEprint, Komoku(0) and a page number taken from
' PrintMaisu, which it then increments), then a silver watermark when YukoKigenChk2 is False, and
' then three boxed sections stacked down the page. The vertical cursor InjiTop is not a local
' variable: it moves down after every printed line and is left at the bottom of the last box.
' InjiWW1 and InjiWW2 record where a box starts, so its vertical borders can be drawn once its
' bottom is known. The rows of the first table depend on Chiiki; any value other than 1, 2 or 3
' falls into the last branch.
Imports System.Drawing.Printing

Imports System.Drawing

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets g.PageUnit to Millimeter and does not restore it, so any later drawing on the same g
    ''' also works in millimetres. Besides drawing, the method changes PrintMaisu (plus one), W,
    ''' InjiTop, InjiWW1, InjiWW2 and InjiWW3.
    ''' </summary>
    Private Sub KeisanBordHyo3c(ByVal g As Graphics)

        ' The pen starts at the default width and is narrowed to 0.1 before the first rule is
        ' drawn. Because the page unit is millimetres by then, every line is a 0.1 mm rule.
        Dim pn3 As Pen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim f As Font
        Dim aa As Single = 20.0

        f = New Font(InsatuFont, aa, FontStyle.Regular)

        Dim Ax As Single
        Dim Ay As Single
        ' One default StringFormat serves every MeasureString call. The large layout widths passed
        ' with it (1000 or 5000 mm) keep any single line from wrapping, so the measured Width is
        ' the full line width used for centring and right alignment.
        Dim sf As StringFormat = New StringFormat()
        ' From here on, every coordinate and measured size is in millimetres, so PLeft, PTop and
        ' offsets such as +180 are millimetre values. Font sizes stay in points, because the Font
        ' constructors used here default to points.
        g.PageUnit = GraphicsUnit.Millimeter

        ' The cursor and the box-top markers are cleared on every call, so values from a previous
        ' page do not carry over. InjiTop is set from PTop further down.
        InjiTop = 0.0
        InjiWW1 = 0.0
        InjiWW2 = 0.0
        InjiWW3 = 0.0

        W = DATEprint

        aa = 8
        f.Dispose()
        f = New Font(InsatuFont, aa, FontStyle.Regular)

        Ax = PLeft
        Ay = PTop - 10

        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        W = Komoku(0)

        Ax = PLeft
        Ay = PTop - 7

        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        aa = 10.5
        f.Dispose()
        f = New Font(InsatuFont, aa, FontStyle.Regular)

        ' The number is formatted before the increment. If PrintMaisu is 3, the page shows "- 3"
        ' and 4 is left for the next call.
        W = "- " & PrintMaisu
        PrintMaisu += 1
        Dim s As SizeF = g.MeasureString(W, f, 1000, sf)

        ' Right-aligns the page number so it always ends at PLeft + 175, whatever its digit count.
        ' For example, a string 12 mm wide starts at PLeft + 163.
        Ax = PLeft + 175 - s.Width
        Ay = PTop - 10
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        ''<----- 仮体験版 20120808
        If YukoKigenChk2 = False Then
            ' The watermark is drawn before any table text, so the black text and rules painted
            ' later sit on top of it. It uses a fixed font name instead of InsatuFont, and s is
            ' measured once because the text and font are the same for all five copies.
            aa = 72
            f.Dispose()
            f = New Font("ＭＳ ゴシック", aa, FontStyle.Bold)
            W = "体験版"
            s = g.MeasureString(W, f, 5000, sf)
            ' Each copy is centred horizontally on x = 105 mm, regardless of PLeft. Vertically the
            ' copies are centred on PTop + 40, 90, 140, 190 and 240, so they are 50 mm apart.
            Ax = 105.0 - s.Width / 2
            Ay = PTop + 40 - s.Height / 2
            g.DrawString(W, f, Brushes.Silver, Ax, Ay)
            Ax = 105.0 - s.Width / 2
            Ay = PTop + 90 - s.Height / 2
            g.DrawString(W, f, Brushes.Silver, Ax, Ay)
            Ax = 105.0 - s.Width / 2
            Ay = PTop + 140 - s.Height / 2
            g.DrawString(W, f, Brushes.Silver, Ax, Ay)
            Ax = 105.0 - s.Width / 2
            Ay = PTop + 190 - s.Height / 2
            g.DrawString(W, f, Brushes.Silver, Ax, Ay)
            Ax = 105.0 - s.Width / 2
            Ay = PTop + 240 - s.Height / 2
            g.DrawString(W, f, Brushes.Silver, Ax, Ay)
        End If
        ''---->

        pn3.Width = 0.1

        ' Measuring "*" gives s.Height, the line height of the 9 pt font. Every later Ay = InjiTop
        ' - s.Height / 2 uses it to centre a line vertically on InjiTop. s is later reassigned by
        ' measuring other single-line strings in the same font, so its Height stays the same while
        ' its Width changes.
        aa = 9
        f.Dispose()
        f = New Font(InsatuFont, aa, FontStyle.Regular)
        W = "*"
        s = g.MeasureString(W, f, 5000, sf)

        ' Worked example: with PTop = 20, the first heading is centred at 35 and the second at
        ' 39.5. The table's top rule then falls at 43 (InjiWW1), and the rule under the glass
        ' heading falls at 53.5 (InjiWW2).
        InjiTop = PTop + 15
        W = "ハ．開口部の断熱性能等の基準"
        Ax = PLeft + 10
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 4.5
        W = "ハ－１．開口部の断熱性能等の基準"
        Ax = PLeft + 10
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 3.5
        ' InjiWW1 keeps the table top, so the vertical borders drawn after the Chiiki branch span
        ' the full height. InjiWW2, 10.5 mm lower, is where the divider at PLeft + 136 starts;
        ' that divider only splits the two cells under the spanning glass heading.
        InjiWW1 = InjiTop
        InjiWW2 = InjiTop + 10.5
        g.DrawLine(pn3, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' This rule runs only from PLeft + 112 to PLeft + 180, under the two-line heading that
        ' covers both glass columns.
        g.DrawLine(pn3, PLeft + 112, InjiWW2, PLeft + 180, InjiWW2)

        InjiTop = InjiTop + 3.5
        W = "形態区分"
        Ax = PLeft + 2
        ' The row label and the spec heading are centred 7 mm below the cursor, which is the
        ' middle of the header block. The spanning heading lines on the right stack downward from
        ' the cursor itself.
        Ay = InjiTop + 7 - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        W = "建具の仕様"
        s = g.MeasureString(W, f, 5000, sf)
        ' Heading texts are centred on column midpoints: 68 for the spec column (24 to 112), 146
        ' for the glass block (112 to 180), 124 for the value column (112 to 136) and 158 for the
        ' example column (136 to 180).
        Ax = PLeft + 68 - s.Width / 2
        Ay = InjiTop + 7 - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        W = "併用することができる"
        s = g.MeasureString(W, f, 5000, sf)
        Ax = PLeft + 146 - s.Width / 2
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 3.5
        W = "ガラスの熱貫流率又は仕様"
        s = g.MeasureString(W, f, 5000, sf)
        Ax = PLeft + 146 - s.Width / 2
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 7.0
        W = "ガラス中央部"
        s = g.MeasureString(W, f, 5000, sf)
        Ax = PLeft + 124 - s.Width / 2
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        W = "代表的な仕様例"
        s = g.MeasureString(W, f, 5000, sf)
        Ax = PLeft + 158 - s.Width / 2
        Ay = InjiTop + 3.5 - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 3.5
        W = "の熱貫流率"
        s = g.MeasureString(W, f, 5000, sf)
        Ax = PLeft + 124 - s.Width / 2
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 3.5
        W = "(W/m2K)"
        s = g.MeasureString(W, f, 5000, sf)
        Ax = PLeft + 124 - s.Width / 2
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        ' This rule closes the header. Every data row after it is drawn after a 3.5 mm advance of
        ' InjiTop, so rows are 3.5 mm apart and each is centred on the cursor.
        InjiTop = InjiTop + 3.5

        g.DrawLine(pn3, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Chiiki selects which rows are printed. The values 1, 2 and 3 each have their own rows,
        ' and any other value, including 0 or a negative one, uses the last branch. Each branch
        ' leaves InjiTop on its last row's centre, and the shared code after End If adds 3.5 for
        ' the bottom rule.
        If Chiiki = 1 Then
            InjiTop = InjiTop + 3.5
            W = "窓又は引戸"
            ' The columns are the same in every branch: group label at +2, spec text at +26, value
            ' centred at +124, and example text left-aligned at +137, just inside the divider at
            ' +136.
            Ax = PLeft + 2
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "イ　三重(材質は問わない)"
            Ax = PLeft + 26
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "1.91以下"
            s = g.MeasureString(W, f, 5000, sf)
            Ax = PLeft + 124 - s.Width / 2
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "・単板＋単板＋単板"
            Ax = PLeft + 137
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            InjiTop = InjiTop + 3.5

            ' A rule starting at PLeft + 24 separates sub-rows of the same group and leaves the
            ' group-label cell on the left open. A rule starting at PLeft closes the whole group.
            g.DrawLine(pn3, PLeft + 24, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5
            W = "ロ　二重(材質は問わない)"
            Ax = PLeft + 26
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "1.51以下"
            s = g.MeasureString(W, f, 5000, sf)
            Ax = PLeft + 124 - s.Width / 2
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "・単板＋低放射複層"
            Ax = PLeft + 137
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            InjiTop = InjiTop + 3.5
            W = "　(空気層12mm)"
            Ax = PLeft + 137
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            InjiTop = InjiTop + 3.5

            g.DrawLine(pn3, PLeft + 24, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5

            W = "ハ　二重(一方の建具が木製又はプラスチック製)"
            Ax = PLeft + 26
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "1.91以下"
            s = g.MeasureString(W, f, 5000, sf)
            Ax = PLeft + 124 - s.Width / 2
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "・単板＋複層"
            Ax = PLeft + 137
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            InjiTop = InjiTop + 3.5

            W = "　(空気層12mm)"
            Ax = PLeft + 137
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            InjiTop = InjiTop + 3.5

            g.DrawLine(pn3, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5

            W = "窓、引戸"
            Ax = PLeft + 2
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "イ　一重(木製又はプラスチック製)"
            Ax = PLeft + 26
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "2.08以下"
            s = g.MeasureString(W, f, 5000, sf)
            Ax = PLeft + 124 - s.Width / 2
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "・低放射複層"
            Ax = PLeft + 137
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "　(空気層12mm)"
            Ax = PLeft + 137
            ' This continuation line is drawn one row lower without moving the cursor. The next
            ' 3.5 mm advance brings InjiTop down to it, so the following label shares that row.
            Ay = InjiTop + 3.5 - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            InjiTop = InjiTop + 3.5

            ' Rules that end at PLeft + 112 leave the value and example columns open, so those
            ' cells merge across several spec rows.
            g.DrawLine(pn3, PLeft + 24, InjiTop, PLeft + 112, InjiTop)


            InjiTop = InjiTop + 3.5
            W = "又は框ドア"
            Ax = PLeft + 2
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "ロ　一重(木又はプラスチックと金属との複合材料製)"
            Ax = PLeft + 26
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            InjiTop = InjiTop + 3.5

            g.DrawLine(pn3, PLeft, InjiTop, PLeft + 112, InjiTop)

            InjiTop = InjiTop + 3.5

            W = "ドア"
            Ax = PLeft + 2
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "イ　木製(扉が断熱積層構造)※"
            Ax = PLeft + 26
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "・三層複層"
            Ax = PLeft + 137
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "　(空気層各12mm)"
            Ax = PLeft + 137
            Ay = InjiTop + 3.5 - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            InjiTop = InjiTop + 3.5

            g.DrawLine(pn3, PLeft + 24, InjiTop, PLeft + 112, InjiTop)

            InjiTop = InjiTop + 3.5

            W = "ロ　金属製熱遮断構造枠と断熱フラッシュ構造扉"
            Ax = PLeft + 26
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            InjiTop = InjiTop + 3.5

            W = "　　(断熱材充填フラッシュ構造で辺縁部を熱遮断"
            Ax = PLeft + 26
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            InjiTop = InjiTop + 3.5

            W = "　　構造としたもの)で構成されるもの※"
            Ax = PLeft + 26
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

        ElseIf Chiiki = 2 Then


            ' Same layout as the branch for 1; only the rows, values and examples differ.
            InjiTop = InjiTop + 3.5
            W = "窓又は引戸"
            Ax = PLeft + 2
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "イ　二重(一方の建具が木製又はプラスチック製)"
            Ax = PLeft + 26
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "2.91以下"
            s = g.MeasureString(W, f, 5000, sf)
            Ax = PLeft + 124 - s.Width / 2
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "・単板＋単板"
            Ax = PLeft + 137
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            InjiTop = InjiTop + 3.5

            g.DrawLine(pn3, PLeft + 24, InjiTop, PLeft + 112, InjiTop)


            InjiTop = InjiTop + 3.5

            W = "ロ　二重(枠が金属製熱遮断構造)"
            Ax = PLeft + 26
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            InjiTop = InjiTop + 3.5

            g.DrawLine(pn3, PLeft + 24, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5
            W = "ハ　二重(材質は問わない)"
            Ax = PLeft + 26
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "2.30以下"
            s = g.MeasureString(W, f, 5000, sf)
            Ax = PLeft + 124 - s.Width / 2
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "・単板＋複層(空気層6mm)"
            Ax = PLeft + 137
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            InjiTop = InjiTop + 3.5

            g.DrawLine(pn3, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5

            W = "窓、引戸"
            Ax = PLeft + 2
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "イ　一重(木製又はプラスチック製)"
            Ax = PLeft + 26
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "3.36以下"
            s = g.MeasureString(W, f, 5000, sf)
            Ax = PLeft + 124 - s.Width / 2
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "・複層(空気層6mm)"
            Ax = PLeft + 137
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            InjiTop = InjiTop + 3.5

            g.DrawLine(pn3, PLeft + 24, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5
            W = "又は框ドア"
            Ax = PLeft + 2
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "ロ　一重(木又はプラスチックと金属との複合材料製)"
            Ax = PLeft + 26
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "3.01以下"
            s = g.MeasureString(W, f, 5000, sf)
            Ax = PLeft + 124 - s.Width / 2
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "・単板２枚使用"
            Ax = PLeft + 137
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            ' No rule is drawn between this row and the previous one, so both specs share one
            ' bordered cell. The example continuation at +137 lines up with the second row.
            InjiTop = InjiTop + 3.5

            W = "ハ　一重(金属製熱遮断構造)"
            Ax = PLeft + 26
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "　(中間空気層12mm以上)"
            Ax = PLeft + 137
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            InjiTop = InjiTop + 3.5
            g.DrawLine(pn3, PLeft, InjiTop, PLeft + 112, InjiTop)

            InjiTop = InjiTop + 3.5
            W = "ドア"
            Ax = PLeft + 2
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "イ　木製(扉が断熱積層構造)※"
            Ax = PLeft + 26
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "・複層(空気層12mm)"
            Ax = PLeft + 137
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            InjiTop = InjiTop + 3.5
            g.DrawLine(pn3, PLeft + 24, InjiTop, PLeft + 112, InjiTop)

            InjiTop = InjiTop + 3.5
            W = "ロ　金属製熱遮断構造枠と断熱フラッシュ構造扉"
            Ax = PLeft + 26
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "・低放射複層(空気層6mm)"
            Ax = PLeft + 137
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            InjiTop = InjiTop + 3.5
            W = "　　(断熱材充填フラッシュ構造で辺縁部を熱遮断"
            Ax = PLeft + 26
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            InjiTop = InjiTop + 3.5
            W = "　　構造としたもの)で構成されるもの※"
            Ax = PLeft + 26
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

        ElseIf Chiiki = 3 Then

            ' Uses the same columns, but with fewer groups. Here the second group's two labels,
            ' spec and examples occupy two rows with no internal rule.
            InjiTop = InjiTop + 3.5
            W = "窓又は引戸"
            Ax = PLeft + 2
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "イ　二重(材質は問わない)"
            Ax = PLeft + 26
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "4.00以下"
            s = g.MeasureString(W, f, 5000, sf)
            Ax = PLeft + 124 - s.Width / 2
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "・単板＋単板"
            Ax = PLeft + 137
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            InjiTop = InjiTop + 3.5

            g.DrawLine(pn3, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5

            W = "窓、引戸"
            Ax = PLeft + 2
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "イ　一重(材質は問わない)"
            Ax = PLeft + 26
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "4.00以下"
            s = g.MeasureString(W, f, 5000, sf)
            Ax = PLeft + 124 - s.Width / 2
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "・単板２枚使用"
            Ax = PLeft + 137
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            ' The second half of the group label shares its row with the example continuation, so
            ' the cell closes one row later.
            InjiTop = InjiTop + 3.5
            W = "又は框ドア"
            Ax = PLeft + 2
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "　(中間空気層12mm以上)"
            Ax = PLeft + 137
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            InjiTop = InjiTop + 3.5
            g.DrawLine(pn3, PLeft, InjiTop, PLeft + 112, InjiTop)

            InjiTop = InjiTop + 3.5
            W = "ドア"
            Ax = PLeft + 2
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "イ　扉がフラッシュ構造※"
            Ax = PLeft + 26
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "・複層(空気層6mm)"
            Ax = PLeft + 137
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            InjiTop = InjiTop + 3.5
            g.DrawLine(pn3, PLeft + 24, InjiTop, PLeft + 112, InjiTop)

            InjiTop = InjiTop + 3.5

            W = "ロ　扉が木製※"
            Ax = PLeft + 26
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            InjiTop = InjiTop + 3.5
            g.DrawLine(pn3, PLeft + 24, InjiTop, PLeft + 112, InjiTop)

            InjiTop = InjiTop + 3.5

            W = "ハ　扉が金属製熱遮断構造パネル※"
            Ax = PLeft + 26
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

        Else

            ' Fallback for every other Chiiki value: a single group over two rows with no internal
            ' rules. The value column shows text rather than a number.
            InjiTop = InjiTop + 3.5
            W = "窓、引戸"
            Ax = PLeft + 2
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "イ　一重(材質は問わない)※"
            Ax = PLeft + 26
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "問わない"
            s = g.MeasureString(W, f, 5000, sf)
            Ax = PLeft + 124 - s.Width / 2
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            W = "・単板"
            Ax = PLeft + 137
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

            InjiTop = InjiTop + 3.5
            W = "又はドア"
            Ax = PLeft + 2
            Ay = InjiTop - s.Height / 2
            g.DrawString(W, f, Brushes.Black, Ax, Ay)

        End If

        ' The bottom rule sits one row below the last cursor position. The verticals can only be
        ' drawn now that the bottom is known: they run from InjiWW1 at 0, 24, 112 and 180, and
        ' from InjiWW2 at 136.
        InjiTop = InjiTop + 3.5
        g.DrawLine(pn3, PLeft, InjiTop, PLeft + 180, InjiTop)

        g.DrawLine(pn3, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(pn3, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
        g.DrawLine(pn3, PLeft + 24, InjiWW1, PLeft + 24, InjiTop)
        g.DrawLine(pn3, PLeft + 112, InjiWW1, PLeft + 112, InjiTop)
        g.DrawLine(pn3, PLeft + 136, InjiWW2, PLeft + 136, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "※印の建具には、ガラスを併用するものとしないものがある。ガラ"
        s = g.MeasureString(W, f, 5000, sf)
        ' The two footnote lines are right-aligned to the table's right edge, PLeft + 180, each
        ' using its own measured width.
        Ax = PLeft + 180 - s.Width
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 3.5
        W = "スの熱貫流率又は仕様欄は、ガラスを併用するものに適用する。"
        s = g.MeasureString(W, f, 5000, sf)
        Ax = PLeft + 180 - s.Width
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        ' Each new section heading follows a 5 mm gap, compared with 3.5 mm between table rows.
        ' The s.Height used here still comes from the footnote measurement, which is valid because
        ' the font has not changed.
        InjiTop = InjiTop + 5.0
        W = "ハ－２．開口部の日射遮蔽の基準"
        Ax = PLeft + 10
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 3.5
        ' Overwriting InjiWW1 is harmless here, because the first table's verticals were already
        ' drawn. From now on it marks the top of the solar-shading box.
        InjiWW1 = InjiTop
        g.DrawLine(pn3, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Paragraph lines in this box advance 4 mm each instead of 3.5, and all of them start at
        ' PLeft + 2. No wrapping is done, so each line is a separate string.
        InjiTop = InjiTop + 3.5
        W = "夏期の日射熱が建物内部へ侵入し、室温の上昇や冷房負荷増大の原因とならないよう、次の基準に従い、開口部に日射遮"
        Ax = PLeft + 2
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 4.0
        W = "蔽の措置を行うこと。"
        Ax = PLeft + 2
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 4.0
        W = "　①各地域共通の基準"
        Ax = PLeft + 2
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 4.0
        W = "　　　ａ．「付属部材」の基準"
        Ax = PLeft + 2
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 4.0
        W = "　　　　　「付属部材」とは、レースカーテン等、内付けブラインド等、紙障子、外付けブラインド等の４種類をいい、"
        Ax = PLeft + 2
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 4.0
        W = "　　　　　この順番に日射遮蔽の効果が高くなります。"
        Ax = PLeft + 2
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 4.0
        W = "　　　ｂ．「庇、軒等」の基準"
        Ax = PLeft + 2
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 4.0
        W = "　　　　　庇、軒又はその他オーバーハング型日除けで、東南から南を経て南西の方位に設置され、かつ外壁からの出寸"
        Ax = PLeft + 2
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 4.0
        W = "　　　　　法(Z)がその下端から窓下端までの高さ寸法(Y1+Y2)の 0.3倍以上のものを有効とします。"
        Ax = PLeft + 2
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 4.0
        W = "　　　　　　　　Ｚ≧０．３×（Ｙ１＋Ｙ２）"
        Ax = PLeft + 2
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 4.0
        W = "　②各地域の開口部の日射遮蔽の基準"
        Ax = PLeft + 2
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 4.0
        W = "　　次の各地域に掲げる事項に従って下さい"
        Ax = PLeft + 2
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 4.0
        W = "　　　ａ．Ⅰ・Ⅱ地域の開口部の日射遮蔽の基準"
        Ax = PLeft + 2
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 4.0
        W = "　　　　　日射遮蔽の基準はありません。"
        Ax = PLeft + 2
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 4.0
        W = "　　　ｂ．Ⅲ・Ⅳ・Ⅴ・Ⅵの開口部の日射遮蔽の基準"
        Ax = PLeft + 2
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 4.0
        W = "　　　　　真南±１１２．５度の方位に面する窓に、以下のいずれかの日射遮蔽の対策を行ってください。"
        Ax = PLeft + 2
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 4.0
        W = "　　　　　　１．日射侵入率0.66以下のガラスを用いる。"
        Ax = PLeft + 2
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 4.0
        W = "　　　　　　２．付属部材又は軒、庇等を設ける。"
        Ax = PLeft + 2
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 3.5
        ' Closes the solar-shading box with a bottom rule and only the left and right borders;
        ' this box has no inner columns.
        g.DrawLine(pn3, PLeft, InjiTop, PLeft + 180, InjiTop)

        g.DrawLine(pn3, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(pn3, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 5.0
        W = "ハ－３．開口部の気密性能の基準"
        Ax = PLeft + 10
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 3.5
        ' The airtightness box follows the same pattern: record the top in InjiWW1, draw a top
        ' rule, print two 4 mm-spaced lines, then draw the bottom rule and side borders.
        InjiWW1 = InjiTop
        g.DrawLine(pn3, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "気密住宅とする場合は、地域に関わらず、開口部にJISA4706に定める気密性等級がＡ－３以上のサッシを用い、開口部の"
        Ax = PLeft + 2
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 4.0
        W = "気密を高めること。"
        Ax = PLeft + 2
        Ay = InjiTop - s.Height / 2
        g.DrawString(W, f, Brushes.Black, Ax, Ay)

        InjiTop = InjiTop + 3.5
        g.DrawLine(pn3, PLeft, InjiTop, PLeft + 180, InjiTop)

        g.DrawLine(pn3, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(pn3, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' Only the last font is still live here, because each earlier one was disposed before f
        ' was reassigned. Brushes.Black and Brushes.Silver are shared system brushes, so they are
        ' not disposed.
        f.Dispose()
        sf.Dispose()
        pn3.Dispose()

    End Sub

End Class
