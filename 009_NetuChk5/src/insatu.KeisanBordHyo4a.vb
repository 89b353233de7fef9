' Draws one printed page of the envelope calculation sheet onto a Graphics in millimetre units: a
' header with the date, a caption and a running page number, an optional silver watermark, a table
' of insulation resistance, grade and thickness for each building part, and a box of fixed
' construction rules. Table values come from the class-level string table DannetuT, read by grade
' number (row) and part column, and DannetuKoho decides which columns belong to which part. Layout
' moves down the page through the shared cursor InjiTop, while InjiWW1 and InjiWW2 remember y
' positions so the vertical frame lines can be drawn after the rows. Each call advances
' PrintMaisu, so pages must be drawn in the order they are numbered.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '
    '　　外皮計算書　基準を満たしている表１
    '
    Private Sub KeisanBordHyo4a(ByVal g As Graphics)
        ' Pen オブジェクトの新しいインスタンスを作成します。
        Dim p_Brack As New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))

        ' Font sizes are in points, because the Font constructor defaults to that unit, while
        ' PageUnit below makes every coordinate and the pen width millimetres. Tsize is reset
        ' before each new font is built.
        Dim Tsize As Single = 20

        Dim MyFont As New Font(InsatuFont, Tsize, FontStyle.Regular)
        ' The default StringFormat is passed to every MeasureString call. The widths 1000 and 5000
        ' are only layout limits, wide enough that the one-line strings measured here are not
        ' wrapped.
        Dim MyStringFormat As New StringFormat()

        '単位設定
        g.PageUnit = GraphicsUnit.Millimeter

        '線の太さ設定
        p_Brack.Width = 0.1

        ' L1 and T1 are the left and top of each string in millimetres. Every text position is
        ' computed from PLeft or PTop plus a fixed offset, so moving PLeft or PTop shifts the
        ' whole page.
        Dim L1 As Single
        Dim T1 As Single

        ' W is a class-level scratch string reused for every piece of text. The header sits above
        ' PTop: the date is 10 mm above it and the Komoku(0) caption 7 mm above it.
        W = DATEprint
        Tsize = 8
        MyFont = New Font(InsatuFont, Tsize, FontStyle.Regular)
        L1 = PLeft
        T1 = PTop - 10
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        W = Komoku(0)
        L1 = PLeft
        T1 = PTop - 7
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        Tsize = 10.5
        MyFont = New Font(InsatuFont, Tsize, FontStyle.Regular)

        ' The page number is built before the counter is incremented. For example, PrintMaisu = 3
        ' prints "- 3" and leaves 4 for the next page drawn.
        W = "- " & PrintMaisu
        PrintMaisu = PrintMaisu + 1     '印刷枚数カウントＵＰ
        Dim size1 As SizeF = g.MeasureString(W, MyFont, 1000, MyStringFormat)


        ' This right-aligns the page number so its right edge falls at PLeft + 175 mm whatever its
        ' digit count. For example, a 6 mm wide string starts at PLeft + 169.
        L1 = PLeft + 175 - size1.Width
        T1 = PTop - 10
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        ' When YukoKigenChk2 is False, a 72-point bold watermark is drawn five times, 50 mm apart,
        ' from PTop + 40 to PTop + 240. It is drawn before the table so the later black text lies
        ' on top of it.
        If YukoKigenChk2 = False Then
            Tsize = 72
            ' The watermark uses a fixed font face instead of InsatuFont, so its measured size
            ' does not depend on the user's print font.
            MyFont = New Font("ＭＳ ゴシック", Tsize, FontStyle.Bold)

            W = "体験版"

            Dim size2 As SizeF = g.MeasureString(W, MyFont, 5000, MyStringFormat)


            ' Each copy is centred horizontally on the absolute x = 105 mm, not offset by PLeft.
            ' Subtracting half the measured height centres it vertically on its target y.
            L1 = 105 - size2.Width / 2
            T1 = PTop + 40 - size2.Height / 2
            g.DrawString(W, MyFont, Brushes.Silver, L1, T1)

            L1 = 105 - size2.Width / 2
            T1 = PTop + 90 - size2.Height / 2
            g.DrawString(W, MyFont, Brushes.Silver, L1, T1)

            L1 = 105 - size2.Width / 2
            T1 = PTop + 140 - size2.Height / 2
            g.DrawString(W, MyFont, Brushes.Silver, L1, T1)

            L1 = 105 - size2.Width / 2
            T1 = PTop + 190 - size2.Height / 2
            g.DrawString(W, MyFont, Brushes.Silver, L1, T1)

            L1 = 105 - size2.Width / 2
            T1 = PTop + 240 - size2.Height / 2
            g.DrawString(W, MyFont, Brushes.Silver, L1, T1)
        End If

        ' Everything below the header is drawn at 9 pt. The font is not changed again, so every
        ' measurement from here on shares one line height.
        Tsize = 9
        MyFont = New Font(InsatuFont, Tsize, FontStyle.Regular)
        W = "*"

        ' Measuring "*" only supplies a 9 pt line height for centring the heading. Every text line
        ' is placed with its vertical centre on InjiTop by subtracting half of a measured height.
        Dim size6 As SizeF = g.MeasureString(W, MyFont, 5000, MyStringFormat)

        ' InjiTop is the class-level vertical cursor, and every later step advances it. The
        ' section heading sits 15 mm below PTop.
        InjiTop = PTop + 15
        W = "ロ－２．断熱材の厚さの基準"
        L1 = PLeft + 10
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 3.5
        ' InjiWW1 keeps the table's top y, so the outer and column verticals, drawn only after all
        ' rows, can start there.
        InjiWW1 = InjiTop
        '　上の線
        g.DrawLine(p_Brack, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        ' Header captions are centred on PLeft + 30, 80, 120 and 160 mm. The verticals drawn later
        ' at +60, +100 and +140 separate them.
        W = "部　　位"
        size6 = g.MeasureString(W, MyFont, 5000, MyStringFormat)

        L1 = PLeft + 30 - (size6.Width / 2)
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        W = "断熱材の熱抵抗値"
        size6 = g.MeasureString(W, MyFont, 5000, MyStringFormat)
        L1 = PLeft + 80 - (size6.Width / 2)
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        W = "断熱材区分"
        size6 = g.MeasureString(W, MyFont, 5000, MyStringFormat)
        L1 = PLeft + 120 - (size6.Width / 2)
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        W = "断熱材厚さ"
        size6 = g.MeasureString(W, MyFont, 5000, MyStringFormat)
        L1 = PLeft + 160 - (size6.Width / 2)
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 7
        W = "(m2･K/W)"
        size6 = g.MeasureString(W, MyFont, 5000, MyStringFormat)
        L1 = PLeft + 80 - (size6.Width / 2)
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        W = "(mm)"
        size6 = g.MeasureString(W, MyFont, 5000, MyStringFormat)
        L1 = PLeft + 160 - (size6.Width / 2)
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 3.5
        '　区切り線
        g.DrawLine(p_Brack, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' Every body row follows the same rhythm: advance 3.5 mm to the text centre, draw, then
        ' advance 3.5 mm to the separator. Each row is therefore 7 mm tall.
        InjiTop = InjiTop + 3.5

        ' DannetuKoho selects the layout. With 1, the roof and ceiling get separate rows; with 2,
        ' one combined row is labelled 屋根又は天井. The same value decides which DannetuT column each
        ' later row reads.
        If DannetuKoho = 1 Then
            W = "屋根"
        End If
        If DannetuKoho = 2 Then
            W = "屋根又は天井"
        End If

        L1 = PLeft + 5
        ' This label reuses size6 from the last string measured. Only its Height is used, and
        ' every one-line string shares MyFont, so the centring stays consistent.
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        ' Row 0 of DannetuT is printed in the resistance column. Rows 1 to 6 are printed in the
        ' thickness column, chosen by the part's grade number.
        W = DannetuT(0, 0)
        size6 = g.MeasureString(W, MyFont, 5000, MyStringFormat)
        L1 = PLeft + 80 - (size6.Width / 2)
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        ' Grade numbers 1 to 6 map to the labels Ａ－１, Ａ－２, Ｂ, Ｃ, Ｄ and Ｅ. The same ladder repeats
        ' for every part below.
        If Yane = 1 Then
            W = "Ａ－１"
        End If
        If Yane = 2 Then
            W = "Ａ－２"
        End If
        If Yane = 3 Then
            W = "Ｂ"
        End If
        If Yane = 4 Then
            W = "Ｃ"
        End If
        If Yane = 5 Then
            W = "Ｄ"
        End If
        If Yane = 6 Then
            W = "Ｅ"
        End If
        size6 = g.MeasureString(W, MyFont, 5000, MyStringFormat)
        L1 = PLeft + 120 - (size6.Width / 2)
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        ' The thickness is right-aligned at PLeft + 163 mm so its digits line up between rows. For
        ' example, a 9 mm wide string starts at PLeft + 154.
        W = DannetuT(Yane, 0)
        size6 = g.MeasureString(W, MyFont, 5000, MyStringFormat)
        L1 = PLeft + 163 - (size6.Width)
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        '
        '----　天井　-----
        '
        If DannetuKoho = 1 Then
            ' The ceiling row is drawn only under layout 1. It reads column 1 of DannetuT with the
            ' Tenjo grade, and it adds 7 mm to the table.
            InjiTop = InjiTop + 3.5
            '　区切り線
            g.DrawLine(p_Brack, PLeft, InjiTop, PLeft + 180, InjiTop)

            InjiTop = InjiTop + 3.5

            W = "天井"
            L1 = PLeft + 5
            T1 = InjiTop - size6.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, L1, T1)

            ' The ceiling's resistance comes from row 0 of column 1, and its thickness comes from
            ' row Tenjo of the same column.
            W = DannetuT(0, 1)
            size6 = g.MeasureString(W, MyFont, 5000, MyStringFormat)
            L1 = PLeft + 80 - (size6.Width / 2)
            T1 = InjiTop - size6.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, L1, T1)


            If Tenjo = 1 Then
                W = "Ａ－１"
            End If
            If Tenjo = 2 Then
                W = "Ａ－２"
            End If
            If Tenjo = 3 Then
                W = "Ｂ"
            End If
            If Tenjo = 4 Then
                W = "Ｃ"
            End If
            If Tenjo = 5 Then
                W = "Ｄ"
            End If
            If Tenjo = 6 Then
                W = "Ｅ"
            End If
            size6 = g.MeasureString(W, MyFont, 5000, MyStringFormat)
            L1 = PLeft + 120 - (size6.Width / 2)
            T1 = InjiTop - size6.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, L1, T1)

            W = DannetuT(Tenjo, 1)
            size6 = g.MeasureString(W, MyFont, 5000, MyStringFormat)
            L1 = PLeft + 163 - (size6.Width)
            T1 = InjiTop - size6.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, L1, T1)
        End If

        '
        '----　壁　-----
        '
        InjiTop = InjiTop + 3.5
        '　区切り線
        g.DrawLine(p_Brack, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        W = "壁"
        L1 = PLeft + 5
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        ' Under method 1 column 1 is the ceiling and the wall is column 2; under method 2 the wall
        ' is column 1.
        Dim 壁列 As Integer = If(DannetuKoho = 1, 2, 1)
        W = DannetuT(0, 壁列)
        size6 = g.MeasureString(W, MyFont, 5000, MyStringFormat)
        L1 = PLeft + 80 - (size6.Width / 2)
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)


        If Kabe = 1 Then
            W = "Ａ－１"
        End If
        If Kabe = 2 Then
            W = "Ａ－２"
        End If
        If Kabe = 3 Then
            W = "Ｂ"
        End If
        If Kabe = 4 Then
            W = "Ｃ"
        End If
        If Kabe = 5 Then
            W = "Ｄ"
        End If
        If Kabe = 6 Then
            W = "Ｅ"
        End If
        ' When the part's resistance cell is "-", the grade label is replaced by "-" as well, so
        ' the part shows a dash in both columns. The thickness is still read from DannetuT(Kabe,
        ' column).
        If DannetuT(0, 壁列) = "-" Then
            W = "-"
        End If
        size6 = g.MeasureString(W, MyFont, 5000, MyStringFormat)
        L1 = PLeft + 120 - (size6.Width / 2)
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        W = DannetuT(Kabe, 壁列)
        size6 = g.MeasureString(W, MyFont, 5000, MyStringFormat)
        L1 = PLeft + 163 - (size6.Width)
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 3.5

        ' InjiWW2 marks the bottom of the wall row. The vertical at PLeft + 20, which splits the
        ' floor and earth-floor rows into sub-parts, starts here.
        InjiWW2 = InjiTop
        '　区切り線
        g.DrawLine(p_Brack, PLeft, InjiTop, PLeft + 180, InjiTop)

        '
        '----　床　-----
        '
        InjiTop = InjiTop + 3.5
        ' The part name is drawn at PLeft + 5 and the sub-part name at PLeft + 23, just right of
        ' the +20 divider.
        W = "床"
        L1 = PLeft + 5
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        W = "外気に接する部分"
        L1 = PLeft + 23
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        ' The floor's exterior part reads column 3 under layout 1 and column 2 under layout 2.
        ' Every column after the wall is one lower under layout 2, because the ceiling has no
        ' column of its own there.
        If DannetuKoho = 1 Then
            W = DannetuT(0, 3)
        End If
        If DannetuKoho = 2 Then
            W = DannetuT(0, 2)
        End If

        size6 = g.MeasureString(W, MyFont, 5000, MyStringFormat)
        L1 = PLeft + 80 - (size6.Width / 2)
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)


        If YukaGaiki = 1 Then
            W = "Ａ－１"
        End If
        If YukaGaiki = 2 Then
            W = "Ａ－２"
        End If
        If YukaGaiki = 3 Then
            W = "Ｂ"
        End If
        If YukaGaiki = 4 Then
            W = "Ｃ"
        End If
        If YukaGaiki = 5 Then
            W = "Ｄ"
        End If
        If YukaGaiki = 6 Then
            W = "Ｅ"
        End If
        ' The dash override checks the same layout-dependent column that supplied the resistance
        ' cell above.
        If (DannetuKoho = 1) And (DannetuT(0, 3) = "-") Then
            W = "-"
        End If
        If (DannetuKoho = 2) And (DannetuT(0, 2) = "-") Then
            W = "-"
        End If

        size6 = g.MeasureString(W, MyFont, 5000, MyStringFormat)
        L1 = PLeft + 120 - (size6.Width / 2)
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        If DannetuKoho = 1 Then
            ' The thickness comes from row YukaGaiki of the same column, for example DannetuT(4,
            ' 3) for grade Ｃ under layout 1.
            W = DannetuT(YukaGaiki, 3)
        End If
        If DannetuKoho = 2 Then
            W = DannetuT(YukaGaiki, 2)
        End If

        size6 = g.MeasureString(W, MyFont, 5000, MyStringFormat)
        L1 = PLeft + 163 - (size6.Width)
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 3.5
        '　区切り線
        g.DrawLine(p_Brack, PLeft + 20, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        W = "その他の部分"
        L1 = PLeft + 23
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        ' The floor's other part reads column 4 under layout 1 and column 3 under layout 2.
        If DannetuKoho = 1 Then
            W = DannetuT(0, 4)
        End If
        If DannetuKoho = 2 Then
            W = DannetuT(0, 3)
        End If

        size6 = g.MeasureString(W, MyFont, 5000, MyStringFormat)
        L1 = PLeft + 80 - (size6.Width / 2)
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        If YukaSonota = 1 Then
            W = "Ａ－１"
        End If
        If YukaSonota = 2 Then
            W = "Ａ－２"
        End If
        If YukaSonota = 3 Then
            W = "Ｂ"
        End If
        If YukaSonota = 4 Then
            W = "Ｃ"
        End If
        If YukaSonota = 5 Then
            W = "Ｄ"
        End If
        If YukaSonota = 6 Then
            W = "Ｅ"
        End If
        If (DannetuKoho = 1) And (DannetuT(0, 4) = "-") Then
            W = "-"
        End If
        If (DannetuKoho = 2) And (DannetuT(0, 3) = "-") Then
            W = "-"
        End If

        size6 = g.MeasureString(W, MyFont, 5000, MyStringFormat)
        L1 = PLeft + 120 - (size6.Width / 2)
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        If DannetuKoho = 1 Then
            W = DannetuT(YukaSonota, 4)
        End If
        If DannetuKoho = 2 Then
            W = DannetuT(YukaSonota, 3)
        End If

        size6 = g.MeasureString(W, MyFont, 5000, MyStringFormat)
        L1 = PLeft + 163 - (size6.Width)
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 3.5
        '　区切り線
        g.DrawLine(p_Brack, PLeft, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        ' The earth-floor name is split over two sub-rows: 土間床等 here and の外周部 on the next line,
        ' both at PLeft + 6.
        W = "土間床等"
        L1 = PLeft + 6
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        W = "外気に接する部分"
        L1 = PLeft + 23
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        ' The earth floor's exterior part reads column 5 under layout 1 and column 4 under layout
        ' 2.
        If DannetuKoho = 1 Then
            W = DannetuT(0, 5)
        End If
        If DannetuKoho = 2 Then
            W = DannetuT(0, 4)
        End If

        size6 = g.MeasureString(W, MyFont, 5000, MyStringFormat)
        L1 = PLeft + 80 - (size6.Width / 2)
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        If DomaGaiki = 1 Then
            W = "Ａ－１"
        End If
        If DomaGaiki = 2 Then
            W = "Ａ－２"
        End If
        If DomaGaiki = 3 Then
            W = "Ｂ"
        End If
        If DomaGaiki = 4 Then
            W = "Ｃ"
        End If
        If DomaGaiki = 5 Then
            W = "Ｄ"
        End If
        If DomaGaiki = 6 Then
            W = "Ｅ"
        End If
        If (DannetuKoho = 1) And (DannetuT(0, 5) = "-") Then
            W = "-"
        End If
        If (DannetuKoho = 2) And (DannetuT(0, 4) = "-") Then
            W = "-"
        End If

        size6 = g.MeasureString(W, MyFont, 5000, MyStringFormat)
        L1 = PLeft + 120 - (size6.Width / 2)
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        If DannetuKoho = 1 Then
            W = DannetuT(DomaGaiki, 5)
        End If
        If DannetuKoho = 2 Then
            W = DannetuT(DomaGaiki, 4)
        End If

        size6 = g.MeasureString(W, MyFont, 5000, MyStringFormat)
        L1 = PLeft + 163 - (size6.Width)
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 3.5
        '　区切り線
        g.DrawLine(p_Brack, PLeft + 20, InjiTop, PLeft + 180, InjiTop)

        InjiTop = InjiTop + 3.5

        W = "の外周部"
        L1 = PLeft + 6
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        W = "その他の部分"
        L1 = PLeft + 23
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        ' The earth floor's other part reads the last column: 6 under layout 1 and 5 under layout
        ' 2.
        If DannetuKoho = 1 Then
            W = DannetuT(0, 6)
        End If
        If DannetuKoho = 2 Then
            W = DannetuT(0, 5)
        End If

        size6 = g.MeasureString(W, MyFont, 5000, MyStringFormat)
        L1 = PLeft + 80 - (size6.Width / 2)
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        If DomaSonota = 1 Then
            W = "Ａ－１"
        End If
        If DomaSonota = 2 Then
            W = "Ａ－２"
        End If
        If DomaSonota = 3 Then
            W = "Ｂ"
        End If
        If DomaSonota = 4 Then
            W = "Ｃ"
        End If
        If DomaSonota = 5 Then
            W = "Ｄ"
        End If
        If DomaSonota = 6 Then
            W = "Ｅ"
        End If
        If (DannetuKoho = 1) And (DannetuT(0, 6) = "-") Then
            W = "-"
        End If
        If (DannetuKoho = 2) And (DannetuT(0, 5) = "-") Then
            W = "-"
        End If

        size6 = g.MeasureString(W, MyFont, 5000, MyStringFormat)
        L1 = PLeft + 120 - (size6.Width / 2)
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        If DannetuKoho = 1 Then
            W = DannetuT(DomaSonota, 6)
        End If
        If DannetuKoho = 2 Then
            W = DannetuT(DomaSonota, 5)
        End If

        size6 = g.MeasureString(W, MyFont, 5000, MyStringFormat)
        L1 = PLeft + 163 - (size6.Width)
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 3.5
        '　区切り線
        g.DrawLine(p_Brack, PLeft, InjiTop, PLeft + 180, InjiTop)

        '　枠囲い残り２線
        g.DrawLine(p_Brack, PLeft, InjiWW1, PLeft, InjiTop)
        ' The frame verticals are drawn last because only now is the final InjiTop known. They run
        ' from InjiWW1 through the header, except the +20 divider, which starts at InjiWW2 so the
        ' rows above keep one part-name cell spanning 0 to 60 mm.
        g.DrawLine(p_Brack, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        '　枠囲い残り２線
        g.DrawLine(p_Brack, PLeft + 20, InjiWW2, PLeft + 20, InjiTop)

        '　枠囲い残り２線
        g.DrawLine(p_Brack, PLeft + 60, InjiWW1, PLeft + 60, InjiTop)

        g.DrawLine(p_Brack, PLeft + 100, InjiWW1, PLeft + 100, InjiTop)

        g.DrawLine(p_Brack, PLeft + 140, InjiWW1, PLeft + 140, InjiTop)

        '----------　枠線の区分分け　--------------

        '
        '----　ロ－３．断熱材の施工の基準　-----
        '
        InjiTop = InjiTop + 5
        ' The second box starts 5 mm below the first table. InjiWW1 is overwritten with its top y,
        ' which is safe because the first table's verticals are already drawn.
        W = "ロ－３．断熱材の施工の基準"
        L1 = PLeft + 10
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)
        InjiTop = InjiTop + 3.5
        InjiWW1 = InjiTop
        '　上の線
        g.DrawLine(p_Brack, PLeft, InjiTop, PLeft + 180, InjiTop)

        '
        '----　ロ－３．断熱材の施工の基準　-----
        '
        InjiTop = InjiTop + 3.5
        ' The fixed rule text is drawn one line per DrawString call, 4 mm apart. DrawString at a
        ' point never wraps, so long sentences are pre-split, and continuation lines begin with
        ' full-width spaces to form the hanging indent. Changing the font size would require
        ' re-splitting these lines.
        W = "断熱材の施工に当たっては、次の基準に従い、又はこれらの基準によるものと同等以上の性能を確保すること。"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 4
        '
        '----　ロ－３－i．断熱材の施工の基準　-----
        '
        W = "　①躯体の断熱性能の確保"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 4
        W = "　　躯体の断熱性能を確保するため、次の事項に従って下さい。"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 4
        W = "　　　ａ．断熱材は、必要な部位に隙間なく、かつ、気密材（気密性の高い材をいう。以下同じ。）に密着して施工する"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 4
        W = "　　　　　こと。"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 4
        W = "　　　ｂ．外壁の内部の空間が天井裏又は床裏に対し開放されている住宅の当該外壁に充填断熱工法により断熱施工する"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 4
        W = "　　　　　場合にあっては、当該外壁の上下端部と床、天井又は屋根との取合部に通気止めを設けること。"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 4
        W = "　　　ｃ．間仕切壁と天井又は床との取合部において、間仕切壁の内部空間が天井裏又は床裏に対し開放されている場合"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 4
        W = "　　　　　にあっては、当該取合部に通気止めを設けること。"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 4
        W = "　　　ｄ．断熱構造とする天井又は屋根に埋込み形照明器具（JISZ8113-1998(照明用語)に定める埋込み照明器具をいう。"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 4
        W = "　　　　　）を取り付ける場合にあっては、断熱材で覆うことができるものを使用すること。"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        '
        '----　ロ－３－ii．断熱材の施工の基準　-----
        '
        InjiTop = InjiTop + 4
        ' Item ② always prints and its thirteen lines add 52 mm. Its sub-items refer to separate
        ' ventilation and moisture criteria, which are printed as text only.
        W = "　②躯体の断熱性能及び耐久性能を損なうおそれのある結露の防止"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 4
        W = "　　躯体の断熱性能及び耐久性能を損なうおそれのある結露の発生を防止するため、次の事項に従って下さい。"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 4
        W = "　　　ａ．グラスウール、ロックウール、セルローズファイバー等の繊維系断熱材その他これらに類する透湿抵抗の小さ"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 4
        W = "　　　　　い断熱材（以下「繊維系断熱材等」という。）を使用する場合にあっては、防湿層（断熱層の室内側に設けら"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 4
        W = "　　　　　れ、防湿性が高い材料で構成される層であって、断熱層への漏気や水蒸気の侵入を防止するものをいう。）を"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 4
        W = "　　　　　設けること。"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 4
        W = "　　　ｂ．天井を断熱構造とする場合にあっては、小屋裏における換気孔の設置その他の換気上有効な措置を講じること。"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 4
        W = "　　　　　（ただし、劣化の軽減の「ト．小屋裏換気の基準」に適合している場合は、この基準に適合していると見なし"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 4
        W = "　　　　　ます。）"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 4
        W = "　　　ｃ．屋根又は外壁を断熱構造とする場合にあっては、断熱層の外気側へ通気層（断熱層の外側に設ける空気の層で"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 4
        W = "　　　　　、両端が外気に開放されたものをいう。以下同じ。）の設置（断熱層に繊維系断熱材等を使用する場合にあっ"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 4
        W = "　　　　　ては、当該断熱層と通気層との間に防風層（通気層を通る外気の断熱層への侵入を防止するため防風性の高い"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 4
        W = "　　　　　材料で構成される層をいう。）を併せて設置するものとする。）その他の換気上有効な措置を講じること。"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 4
        W = "　　　ｄ．床を断熱構造とする場合にあっては、床下に換気上有効な措置を講じること。"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 4
        W = "　　　　　（ただし、劣化の軽減の「ヘ、床下の防湿・換気基準」に適合している場合は、この基準に適合していると見"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 4
        W = "　　　　　なします。）"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 4
        W = "　　　ｅ．床下の地盤面には、防湿上有効な措置を講じること。"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 4
        W = "　　　　　（ただし、劣化の軽減の「ヘ、床下の防湿・換気基準」に適合している場合は、この基準に適合していると見"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        InjiTop = InjiTop + 4
        W = "　　　　　なします。）"
        L1 = PLeft + 2
        T1 = InjiTop - size6.Height / 2
        g.DrawString(W, MyFont, Brushes.Black, L1, T1)

        '
        '----　ロ－３－iii．断熱材の施工の基準　-----
        '
        If Chiiki = 1 Then
            ' Item ③ prints only when Chiiki is 1, adding six lines (24 mm), so the height of this
            ' box depends on Chiiki.
            InjiTop = InjiTop + 4
            W = "　③熱橋となる部分の断熱補強"
            L1 = PLeft + 2
            T1 = InjiTop - size6.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, L1, T1)

            InjiTop = InjiTop + 4
            W = "　　・Ⅰ地域において、熱橋となる部分については、熱損失の低減及び結露を防止するため、住宅の中間階における"
            L1 = PLeft + 2
            T1 = InjiTop - size6.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, L1, T1)

            InjiTop = InjiTop + 4
            W = "　　　床を構成する横架材に、熱抵抗の値が 1.2(m2･K/W)以上となるよう断熱補強（熱橋に断熱材を補うことにより"
            L1 = PLeft + 2
            T1 = InjiTop - size6.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, L1, T1)

            InjiTop = InjiTop + 4
            W = "　　　断熱性能を強化すること）を行って下さい。"
            L1 = PLeft + 2
            T1 = InjiTop - size6.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, L1, T1)

            InjiTop = InjiTop + 4
            W = "　　・具体的な方法等については、「住宅の次世代省エネルギー基準と指針／財団法人　住宅・建築省エネルギー機構"
            L1 = PLeft + 2
            T1 = InjiTop - size6.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, L1, T1)

            InjiTop = InjiTop + 4
            W = "　　　」の P.256～P.257を参照して下さい。"
            L1 = PLeft + 2
            T1 = InjiTop - size6.Height / 2
            g.DrawString(W, MyFont, Brushes.Black, L1, T1)
        End If


        '　区切り線
        InjiTop = InjiTop + 3.5

        ' The bottom line sits 3.5 mm below the centre of the last text line.
        g.DrawLine(p_Brack, PLeft, InjiTop, PLeft + 180, InjiTop)

        '　下までの枠線
        g.DrawLine(p_Brack, PLeft, InjiWW1, PLeft, InjiTop)
        ' After return, InjiTop holds this box's bottom y and PrintMaisu has advanced by one.
        g.DrawLine(p_Brack, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

    End Sub

End Class
