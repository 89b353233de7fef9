' Draws an insulation-material classification table: for each class, from A-1 through E, it prints
' the thermal-conductivity range and a list of materials, and puts a ● in each building-part
' column whose selected class matches that row. Drawing goes onto the supplied Graphics in
' millimetres. It starts from the shared vertical cursor InjiTop and the left origin PLeft, and
' leaves InjiTop on the bottom rule so later drawing can continue below the table. The columns
' that get headings and marks depend on the visibility of panels on NetuMain and on Tokyu. The
' marked row in each column comes from the integer fields Yane, Tenjo, Kabe, YukaGaiki,
' YukaSonota, DomaGaiki and DomaSonota. Horizontal rules are drawn row by row, and the vertical
' rules are drawn last, from the top saved in InjiWW1 down to the final InjiTop.
Imports System.Drawing.Printing
Imports System.Drawing

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads and advances the class fields InjiTop and InjiWW1 and overwrites strWork, so it must
    ''' run inside a print pass after PLeft, InjiTop and InsatuFont are set. Every text placement
    ''' follows one pattern: measure the string, then subtract half its width and height from a
    ''' column centre and a line centre, so the text is centred on that point.
    ''' </summary>
    Private Sub KeisanBordHyoKubun(ByVal g As Graphics)

        ' RGB gives an OLE colour value, which ColorTranslator.FromOle turns into a Color; with
        ' 0,0,0 the rules are black.
        Dim myPen As System.Drawing.Pen = New System.Drawing.Pen(Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim fnt As Font
        Dim FntSize As Single
        Dim ii As Integer
        Dim SF1 As SizeF
        Dim PointX As Single
        Dim PointY As Single

        FntSize = 20
        fnt = New Font(InsatuFont, FntSize, FontStyle.Regular)

        Dim strFmt As New StringFormat()

        ' Every coordinate and the 0.1 pen width below are in millimetres from here on, and the
        ' Graphics object keeps this page unit after the method returns. PLeft + 180 is therefore
        ' the right edge of a table 180 mm wide.
        g.PageUnit = GraphicsUnit.Millimeter
        myPen.Width = 0.1

        ' Leaves a 5 mm gap above the table title; the title is then centred vertically on the new
        ' InjiTop.
        InjiTop += 5
        FntSize = 9

        fnt.Dispose()
        fnt = New Font(InsatuFont, FntSize, FontStyle.Regular)
        ' The single-character "*" is measured only to get the line height of the 9-point font,
        ' which is used to centre the title on InjiTop.
        strWork = "*"
        SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
        strWork = "ロ－１．断熱材の種類"
        PointX = PLeft + 10
        PointY = InjiTop - SF1.Height / 2
        g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        ' Half a text line (3.5 mm) below the title centre is the top rule of the table, and every
        ' later line of text is spaced 3.5 mm apart.
        InjiTop = InjiTop + 3.5
        ' InjiWW1 keeps the table's top edge so the vertical rules drawn at the end can start here
        ' once the bottom is known.
        InjiWW1 = InjiTop
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' This short rule, 7 mm below the top and spanning only x 148–180, splits the header into
        ' two tiers under the 床 and 土間 group headings; the sub-column labels 外気 and その他 sit below
        ' it.
        g.DrawLine(myPen, PLeft + 148, InjiTop + 7, PLeft + 180, InjiTop + 7)

        ' Moves to the centre of the first header line; the header labels use offsets of 0, 3.5,
        ' 7, 10.5 and 14 mm from here.
        InjiTop = InjiTop + 3.5
        strWork = "区"
        SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
        ' x = 4 is the centre of the first column, which runs from 0 to 8; 区 and 分 are stacked one
        ' 3.5 mm line apart to fit the narrow cell.
        PointX = PLeft + 4 - SF1.Width / 2
        PointY = InjiTop - SF1.Height / 2
        g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        strWork = "分"
        SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
        PointX = PLeft + 4 - SF1.Width / 2
        PointY = InjiTop + 3.5 - SF1.Height / 2
        g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        strWork = "熱伝導率λ"
        SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
        ' The conductivity column runs from x 8 to 32, so its centre is at x 20.
        PointX = PLeft + 20 - SF1.Width / 2
        PointY = InjiTop - SF1.Height / 2
        g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        strWork = "(W/m･K)"
        SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
        PointX = PLeft + 20 - SF1.Width / 2
        PointY = InjiTop + 3.5 - SF1.Height / 2
        g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        strWork = "断熱材の種類"
        SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
        ' x 78 is the centre of the material-name column between the rules at x 32 and x 124.
        PointX = PLeft + 78 - SF1.Width / 2
        PointY = InjiTop - SF1.Height / 2
        g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        strWork = "屋"
        SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
        ' The narrow part columns are 8 mm wide and centred at 128, 136 and 144 (cells 124–132,
        ' 132–140, 140–148). Their headings are written one character per line so they fit.
        PointX = PLeft + 128 - SF1.Width / 2
        PointY = InjiTop - SF1.Height / 2
        g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        strWork = "根"
        SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
        PointX = PLeft + 128 - SF1.Width / 2
        PointY = InjiTop + 3.5 - SF1.Height / 2
        g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        ' The 天井 heading is printed only when the NetuMain panel Panel天井 is visible; the ● marks
        ' in this column test the same visibility.
        If NetuMain.Panel天井.Visible = True Then

            strWork = "天"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 136 - SF1.Width / 2
            PointY = InjiTop - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
            strWork = "井"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 136 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        strWork = "壁"
        SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
        PointX = PLeft + 144 - SF1.Width / 2
        PointY = InjiTop - SF1.Height / 2
        g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        ' 床 is centred at x 156 over the merged cell from 148 to 164, which the lower tier splits
        ' into 外気 (centre 152) and その他 (centre 160).
        strWork = "床"
        SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
        PointX = PLeft + 156 - SF1.Width / 2
        PointY = InjiTop - SF1.Height / 2
        g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        ' Sub-column labels start 7 mm below the first header line, which puts them under the
        ' split rule drawn 7 mm below the top. The characters are stacked at +7 and +10.5, and a
        ' third character goes at +14.
        strWork = "外"
        SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
        PointX = PLeft + 152 - SF1.Width / 2
        PointY = InjiTop + 7 - SF1.Height / 2
        g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        strWork = "気"
        SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
        PointX = PLeft + 152 - SF1.Width / 2
        PointY = InjiTop + 3.5 * 3 - SF1.Height / 2
        g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        ' The その他 sub-column under 床 gets its heading only when Panel床他 is visible; its marks also
        ' depend on that panel.
        If NetuMain.Panel床他.Visible = True Then

            strWork = "そ"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 160 - SF1.Width / 2
            PointY = InjiTop + 7 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
            strWork = "の"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 160 - SF1.Width / 2
            PointY = InjiTop + 3.5 * 3 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
            strWork = "他"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 160 - SF1.Width / 2
            PointY = InjiTop + 3.5 * 4 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        ' The 土間 group heading and its 外気/その他 sub-headings depend only on Tokyu being greater than
        ' 2. The ● marks in those columns, however, test Panel土間外気 and Panel土間他 visibility
        ' instead.
        If Tokyu > 2 Then
            strWork = "土間"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 172 - SF1.Width / 2
            PointY = InjiTop - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
            strWork = "外"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 168 - SF1.Width / 2
            PointY = InjiTop + 7 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
            strWork = "気"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 168 - SF1.Width / 2
            PointY = InjiTop + 3.5 * 3 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
            strWork = "そ"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 176 - SF1.Width / 2
            PointY = InjiTop + 7 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
            strWork = "の"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 176 - SF1.Width / 2
            PointY = InjiTop + 3.5 * 3 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
            strWork = "他"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 176 - SF1.Width / 2
            PointY = InjiTop + 3.5 * 4 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)

        End If

        ' The header block is five text lines tall below its first line centre, so the header band
        ' spans 3.5 + 17.5 = 21 mm from the top rule to this rule.
        InjiTop = InjiTop + 3.5 * 5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        ' Each class row follows the same layout: a rule, then text lines starting 3.5 mm below
        ' it. The row then takes 3.5 × (item count + 1) mm in total, e.g. 14 mm for the three
        ' items of A-1.
        InjiTop = InjiTop + 3.5
        strWork = "A-1"
        SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
        PointX = PLeft + 4 - SF1.Width / 2
        PointY = InjiTop - SF1.Height / 2
        g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)

        ' The λ range is printed on the row's first line, level with the class label and the first
        ' material name.
        strWork = "0.052～0.051"
        SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
        PointX = PLeft + 20 - SF1.Width / 2
        PointY = InjiTop - SF1.Height / 2
        g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        For ii = 2 To 4
            If ii = 2 Then
                strWork = "・吹込み用グラスウール　GW-1、GW-2"
            End If
            If ii = 3 Then
                strWork = "・吹込み用ロックウール　35K"
            End If
            If ii = 4 Then
                strWork = "・シージングボード"
            End If
            PointX = PLeft + 33
            ' SF1 here still holds the size of the last measured string, the λ range, in the same
            ' font. Its height therefore still centres the single-line names vertically; the names
            ' are left-aligned at x 33, just right of the rule at x 32.
            PointY = InjiTop + (3.5 * (ii - 2)) - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        Next
        ' Value 1 of each part field selects row A-1. A value outside 1–6 puts no mark in that
        ' column, because each row tests one distinct value. The mark goes on the middle of the
        ' three lines: InjiTop + 3.5.
        If Yane = 1 Then
            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 128 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        ' The ceiling mark needs both the visible Panel天井 and Tenjo = 1. VB's And evaluates both
        ' operands, which is harmless here because both are plain reads.
        If NetuMain.Panel天井.Visible = True And Tenjo = 1 Then

            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 136 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        ' Kabe and YukaGaiki marks carry no panel condition, so the 壁 and 床/外気 columns are marked
        ' whenever the value matches.
        If Kabe = 1 Then
            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 144 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If YukaGaiki = 1 Then
            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 152 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If NetuMain.Panel床他.Visible = True And YukaSonota = 1 Then

            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 160 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        ' The 土間 marks at x 168 and x 176 are gated by the two NetuMain panels, independently of
        ' the Tokyu test that controls their headings.
        If NetuMain.Panel土間外気.Visible = True And DomaGaiki = 1 Then

            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 168 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If NetuMain.Panel土間他.Visible = True And DomaSonota = 1 Then

            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 176 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If

        ' Closes A-1 after its three lines: 3.5 × 3 past the first line centre, a 14 mm row in
        ' total. The rule then starts row A-2.
        InjiTop = InjiTop + 3.5 * 3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        strWork = "A-2"
        SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
        PointX = PLeft + 4 - SF1.Width / 2
        PointY = InjiTop - SF1.Height / 2
        g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        ' A-2 repeats the A-1 layout with value 2 and three material lines, so its marks are also
        ' at InjiTop + 3.5.
        strWork = "0.050～0.046"
        SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
        PointX = PLeft + 20 - SF1.Width / 2
        PointY = InjiTop - SF1.Height / 2
        g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        For ii = 2 To 4
            If ii = 2 Then
                strWork = "・住宅用グラスウール　10K相当"
            End If
            If ii = 3 Then
                strWork = "・吹込み用ロックウール　25K"
            End If
            If ii = 4 Then
                strWork = "・Ａ級インシュレーションボード"
            End If
            PointX = PLeft + 33
            PointY = InjiTop + (3.5 * (ii - 2)) - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        Next
        If Yane = 2 Then
            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 128 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If NetuMain.Panel天井.Visible = True And Tenjo = 2 Then

            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 136 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If Kabe = 2 Then
            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 144 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If YukaGaiki = 2 Then
            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 152 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If NetuMain.Panel床他.Visible = True And YukaSonota = 2 Then

            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 160 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If NetuMain.Panel土間外気.Visible = True And DomaGaiki = 2 Then

            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 168 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If NetuMain.Panel土間他.Visible = True And DomaSonota = 2 Then

            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 176 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If

        ' Row B starts here. It has four material lines (loop ii = 2 to 5), so it is taller than
        ' the A rows.
        InjiTop = InjiTop + 3.5 * 3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        strWork = "B"
        SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
        PointX = PLeft + 4 - SF1.Width / 2
        PointY = InjiTop - SF1.Height / 2
        g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        strWork = "0.045～0.041"
        SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
        PointX = PLeft + 20 - SF1.Width / 2
        PointY = InjiTop - SF1.Height / 2
        g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        For ii = 2 To 5
            If ii = 2 Then
                strWork = "・住宅用グラスウール　16K相当"
            End If
            If ii = 3 Then
                strWork = "・ビーズ法ポリスチレンフォーム　４号"
            End If
            If ii = 4 Then
                strWork = "・ポリエチレンフォーム　Ｂ号"
            End If
            If ii = 5 Then
                strWork = "・タタミボード"
            End If
            PointX = PLeft + 33
            PointY = InjiTop + (3.5 * (ii - 2)) - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        Next
        ' For B, value 3 puts the mark at InjiTop + 7, the third of the four lines at offsets 0,
        ' 3.5, 7 and 10.5.
        If Yane = 3 Then
            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 128 - SF1.Width / 2
            PointY = InjiTop + 7 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If

        If NetuMain.Panel天井.Visible = True And Tenjo = 3 Then

            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 136 - SF1.Width / 2
            PointY = InjiTop + 7 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If Kabe = 3 Then
            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 144 - SF1.Width / 2
            PointY = InjiTop + 7 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If YukaGaiki = 3 Then
            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 152 - SF1.Width / 2
            PointY = InjiTop + 7 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If NetuMain.Panel床他.Visible = True And YukaSonota = 3 Then

            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 160 - SF1.Width / 2
            PointY = InjiTop + 7 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If NetuMain.Panel土間外気.Visible = True And DomaGaiki = 3 Then

            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 168 - SF1.Width / 2
            PointY = InjiTop + 7 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If NetuMain.Panel土間他.Visible = True And DomaSonota = 3 Then

            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 176 - SF1.Width / 2
            PointY = InjiTop + 7 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If

        ' B ends after four lines (3.5 × 4), a row of 3.5 + 14 = 17.5 mm, and row C starts.
        InjiTop = InjiTop + 3.5 * 4
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        strWork = "C"
        SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
        PointX = PLeft + 4 - SF1.Width / 2
        PointY = InjiTop - SF1.Height / 2
        g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        strWork = "0.040～0.035"
        SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
        PointX = PLeft + 20 - SF1.Width / 2
        PointY = InjiTop - SF1.Height / 2
        g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        ' C lists nine materials, at offsets 0 through 28 mm in 3.5 mm steps, which makes it the
        ' tallest row.
        For ii = 2 To 10
            If ii = 2 Then
                strWork = "・住宅用グラスウール　24K 32K相当"
            End If
            If ii = 3 Then
                strWork = "・高性能グラスウール　16K 24K相当"
            End If
            If ii = 4 Then
                strWork = "・住宅用ロックウール（マット、フェルト、ボード）"
            End If
            If ii = 5 Then
                strWork = "・ビーズ法ポリスチレンフォーム　１号・２号・３号"
            End If
            If ii = 6 Then
                strWork = "・押出法ポリスチレンフォーム　１種"
            End If
            If ii = 7 Then
                strWork = "・ポリエチレンフォーム　Ａ号"
            End If
            If ii = 8 Then
                strWork = "・吹込み用セルロースファイバー　25K"
            End If
            If ii = 9 Then
                strWork = "・吹込み用セルロースファイバー　45K 55K(接着剤併用)"
            End If
            If ii = 10 Then
                strWork = "・フェノールフォーム保温板　２種１号"
            End If


            PointX = PLeft + 33
            PointY = InjiTop + (3.5 * (ii - 2)) - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        Next
        ' For C, value 4 puts the mark at InjiTop + 14. That is the fifth of the nine lines
        ' (offset index 4), so it sits at the vertical middle of the row.
        If Yane = 4 Then
            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 128 - SF1.Width / 2
            PointY = InjiTop + 7 * 2 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If NetuMain.Panel天井.Visible = True And Tenjo = 4 Then

            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 136 - SF1.Width / 2
            PointY = InjiTop + 7 * 2 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If Kabe = 4 Then
            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 144 - SF1.Width / 2
            PointY = InjiTop + 7 * 2 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If YukaGaiki = 4 Then
            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 152 - SF1.Width / 2
            PointY = InjiTop + 7 * 2 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If NetuMain.Panel床他.Visible = True And YukaSonota = 4 Then

            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 160 - SF1.Width / 2
            PointY = InjiTop + 7 * 2 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If NetuMain.Panel土間外気.Visible = True And DomaGaiki = 4 Then

            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 168 - SF1.Width / 2
            PointY = InjiTop + 7 * 2 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If NetuMain.Panel土間他.Visible = True And DomaSonota = 4 Then

            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 176 - SF1.Width / 2
            PointY = InjiTop + 7 * 2 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If

        ' Skips the nine lines of C (3.5 × 9), giving a 35 mm row, before the rule that opens D.
        InjiTop = InjiTop + 3.5 * 9
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        strWork = "D"
        SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
        PointX = PLeft + 4 - SF1.Width / 2
        PointY = InjiTop - SF1.Height / 2
        g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        strWork = "0.034～0.029"
        SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
        PointX = PLeft + 20 - SF1.Width / 2
        PointY = InjiTop - SF1.Height / 2
        g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        ' D has three material lines, so its layout and mark offset (InjiTop + 3.5) match the A
        ' rows.
        For ii = 2 To 4
            If ii = 2 Then
                strWork = "・ビーズ法ポリスチレンフォーム　特号"
            End If
            If ii = 3 Then
                strWork = "・押出法ポリスチレンフォーム　２種"
            End If
            If ii = 4 Then
                strWork = "・フェノールフォーム保温板　1種1号・2号"
            End If

            PointX = PLeft + 33
            PointY = InjiTop + (3.5 * (ii - 2)) - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        Next
        ' For D, value 5 puts the mark on the middle line.
        If Yane = 5 Then
            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 128 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If NetuMain.Panel天井.Visible = True And Tenjo = 5 Then

            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 136 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If Kabe = 5 Then
            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 144 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If YukaGaiki = 5 Then
            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 152 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If NetuMain.Panel床他.Visible = True And YukaSonota = 5 Then

            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 160 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If NetuMain.Panel土間外気.Visible = True And DomaGaiki = 5 Then

            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 168 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If NetuMain.Panel土間他.Visible = True And DomaSonota = 5 Then

            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 176 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If

        ' D closes as a 14 mm row and E begins. E's λ entry is an upper bound rather than a range.
        InjiTop = InjiTop + 3.5 * 3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        InjiTop = InjiTop + 3.5
        strWork = "E"
        SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
        PointX = PLeft + 4 - SF1.Width / 2
        PointY = InjiTop - SF1.Height / 2
        g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        strWork = "0.028以下"
        SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
        PointX = PLeft + 20 - SF1.Width / 2
        PointY = InjiTop - SF1.Height / 2
        g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        For ii = 2 To 4
            If ii = 2 Then
                strWork = "・押出法ポリスチレンフォーム　３種"
            End If
            If ii = 3 Then
                strWork = "・硬質ウレタンフォーム"
            End If
            If ii = 4 Then
                strWork = "・吹付硬質ウレタンフォーム(現場発泡品)"
            End If
            PointX = PLeft + 33
            PointY = InjiTop + (3.5 * (ii - 2)) - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        Next
        ' For E, value 6 puts the mark on the middle of its three lines.
        If Yane = 6 Then
            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 128 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If NetuMain.Panel天井.Visible = True And Tenjo = 6 Then

            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 136 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If Kabe = 6 Then
            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 144 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If YukaGaiki = 6 Then
            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 152 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If NetuMain.Panel床他.Visible = True And YukaSonota = 6 Then

            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 160 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If NetuMain.Panel土間外気.Visible = True And DomaGaiki = 6 Then

            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 168 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If
        If NetuMain.Panel土間他.Visible = True And DomaSonota = 6 Then

            strWork = "●"
            SF1 = g.MeasureString(strWork, fnt, 5000, strFmt)
            PointX = PLeft + 176 - SF1.Width / 2
            PointY = InjiTop + 3.5 - SF1.Height / 2
            g.DrawString(strWork, fnt, Brushes.Black, PointX, PointY)
        End If

        ' Bottom rule of the table. InjiTop stays here on return, so the next drawing step
        ' measures down from the table's bottom edge.
        InjiTop = InjiTop + 3.5 * 3
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)

        ' The outer left and right borders run the full height from InjiWW1, which is why they are
        ' drawn only after the last row fixes InjiTop.
        g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' The rules at x 8, 32 and 124 separate the class, λ, material-name and first part columns
        ' over the full height, header included.
        g.DrawLine(myPen, PLeft + 8, InjiWW1, PLeft + 8, InjiTop)

        g.DrawLine(myPen, PLeft + 32, InjiWW1, PLeft + 32, InjiTop)
        g.DrawLine(myPen, PLeft + 124, InjiWW1, PLeft + 124, InjiTop)

        ' The rule at x 132, between the 屋根 and 天井 cells, is drawn only when Tokyu is 4 and
        ' DannetuKoho is 1. Otherwise those two cells share one undivided area.
        If Tokyu = 4 And DannetuKoho = 1 Then
            g.DrawLine(myPen, PLeft + 132, InjiWW1, PLeft + 132, InjiTop)
        End If

        ' The rules at 140, 148 and 164 run from the very top. Those at 156 and 172 start 7 mm
        ' lower, at InjiWW1 + 7, so the 床 and 土間 headings stay in one merged cell above their
        ' sub-columns.
        g.DrawLine(myPen, PLeft + 140, InjiWW1, PLeft + 140, InjiTop)
        g.DrawLine(myPen, PLeft + 148, InjiWW1, PLeft + 148, InjiTop)
        g.DrawLine(myPen, PLeft + 156, InjiWW1 + 7, PLeft + 156, InjiTop)
        g.DrawLine(myPen, PLeft + 164, InjiWW1, PLeft + 164, InjiTop)
        g.DrawLine(myPen, PLeft + 172, InjiWW1 + 7, PLeft + 172, InjiTop)

        ' Releases the GDI+ font, string format and pen created in this method; the Graphics
        ' object belongs to the caller and is left open.
        fnt.Dispose()
        strFmt.Dispose()
        myPen.Dispose()


    End Sub


End Class
