' Draws two fixed Japanese text sections onto a supplied Graphics in millimetres, each framed by
' 0.1 mm rules, the first holding a two-column table of building parts and treatments. Both
' methods work from form-level fields: PLeft is the left edge, W holds each string before it is
' drawn, and InjiTop is a vertical cursor that each step advances and that ends on the closing
' rule, so a caller can place the next section below. InjiWW1 and InjiWW2 remember where a box
' starts, because its side lines can only be drawn once its bottom is known.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing

Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Outer box runs PLeft to PLeft+180; the inner table runs PLeft+2 to PLeft+178 with a column
    ''' divider at PLeft+62.
    ''' </summary>
    Private Sub KeisanBordHyoRekkaTokyu31(ByVal g As Graphics)

        Dim myPen As Pen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim InjiFontSize As Single = 20
        Dim InjiFont As Font = New Font(InsatuFont, InjiFontSize, FontStyle.Regular)

        Dim InjFont1 As Font
        Dim InsatuFontSize1 As Single

        Dim Pleft1, PTopM As Single

        Dim sf As New StringFormat()

        ' Page unit is set before anything is measured or drawn, so pen width, MeasureString
        ' results and every coordinate below are in millimetres.
        g.PageUnit = GraphicsUnit.Millimeter
        myPen.Width = 0.1

        InsatuFontSize1 = 9
        InjFont1 = New Font(InsatuFont, InsatuFontSize1, FontStyle.Regular)
        ' Leaves a 5 mm gap below whatever the cursor last marked before the heading.
        InjiTop += 5
        W = "*"

        ' The height of one 9 pt line is taken once and used to centre every line vertically on
        ' InjiTop; the 5000 layout width keeps a single line from wrapping.
        Dim strSize As SizeF = g.MeasureString(W, InjFont1, 5000, sf)

        W = "イ．外壁の軸組等の防腐防蟻の基準"

        Pleft1 = PLeft + 10

        ' InjiTop marks the text's vertical centre, not its top: with InjiTop 50 and a height of
        ' 4, the text is drawn from 48.
        PTopM = InjiTop - strSize.Height / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)

        InjiTop += 4

        InjiWW1 = InjiTop
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)


        ' Spacing pattern: 3.5 mm from a rule to the text centre, 4 mm between lines in one cell,
        ' 3.5 mm from the last text centre to the next rule, so a one-line row is 7 mm tall.
        InjiTop = InjiTop + 3.5
        W = "・外壁の軸組等のうち地面から高さ１ｍ以内の部分に、次のａ～ｃのいずれかの防腐・防蟻措置を行うこと。"
        Pleft1 = PLeft + 2
        PTopM = InjiTop - strSize.Height / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)
        InjiTop += 4

        W = "・ただし、北海道及び青森では、防蟻処理は要さない。"
        Pleft1 = PLeft + 2
        PTopM = InjiTop - strSize.Height / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)
        InjiTop += 4


        W = "　　ａ．外壁を通気構造等（注１）とし、かつ、外壁の軸組等の各部位ごとに、次のいずれかの措置又はこれらと同等以"
        Pleft1 = PLeft + 2
        PTopM = InjiTop - strSize.Height / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)
        InjiTop += 4

        W = "　　　　上と確かめられた措置を行う。"
        Pleft1 = PLeft + 2
        PTopM = InjiTop - strSize.Height / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)

        InjiTop = InjiTop + 3.5

        ' Top of the inner table, used by the three vertical lines at 220-222.
        InjiWW2 = InjiTop
        g.DrawLine(myPen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "部　位"

        strSize = g.MeasureString(W, InjFont1, 5000, sf)

        ' PLeft+32 is the midpoint of the first column (2 to 62); subtracting half the measured
        ' width centres the label, so a 10 mm wide label starts at PLeft+27.
        Pleft1 = PLeft + 32 - (strSize.Width() / 2)
        PTopM = InjiTop - strSize.Height() / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)

        W = "措　置"

        strSize = g.MeasureString(W, InjFont1, 5000, sf)

        ' PLeft+120 is the midpoint of the second column (62 to 178).
        Pleft1 = PLeft + 120 - (strSize.Width() / 2)
        PTopM = InjiTop - strSize.Height() / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)

        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "・製材、集成材等（注２）を使用し、薬剤処理（注３）"
        Pleft1 = PLeft + 64
        ' strSize now holds the header's measurement, but with the same font and one line its
        ' height matches, so vertical centring is unchanged.
        PTopM = InjiTop - strSize.Height / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)

        InjiTop = InjiTop + 3.5
        ' Rules starting at PLeft+62 split measure rows inside one part without crossing the part
        ' column; rules from PLeft+2 close a whole part group.
        g.DrawLine(myPen, PLeft + 62, InjiTop, PLeft + 178, InjiTop)

        InjiTop = InjiTop + 3.5
        ' The part label is drawn beside the second measure row, not centred across the group's
        ' four rows.
        W = "柱"

        strSize = g.MeasureString(W, InjFont1, 5000, sf)

        Pleft1 = PLeft + 32 - (strSize.Width() / 2)
        PTopM = InjiTop - strSize.Height() / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)

        W = "・耐久性区分Ｄ１（注４）の樹種の製材、集成材等で小径が 12.0cm"
        Pleft1 = PLeft + 64
        PTopM = InjiTop - strSize.Height() / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)

        ' This cell holds two lines, so the cursor moves 4 mm between them before the 3.5 mm step
        ' to the rule.
        InjiTop += 4
        W = "　以上の材を使用"
        Pleft1 = PLeft + 64
        PTopM = InjiTop - strSize.Height() / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)
        InjiTop += 3.5

        g.DrawLine(myPen, PLeft + 62, InjiTop, PLeft + 178, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "・小径が 13.5cm以上の製材、集成材等を使用"
        Pleft1 = PLeft + 64
        PTopM = InjiTop - strSize.Height / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)
        InjiTop += 3.5

        g.DrawLine(myPen, PLeft + 62, InjiTop, PLeft + 178, InjiTop)
        InjiTop = InjiTop + 3.5
        W = "・ロ．土台の基準のａの樹種（Ｄ１の特定の樹種）を使用"
        Pleft1 = PLeft + 64
        PTopM = InjiTop - strSize.Height / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)
        InjiTop += 3.5

        ' Full-width rule ends the column-pillar group.
        g.DrawLine(myPen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "柱以外の軸組・下地材"

        strSize = g.MeasureString(W, InjFont1, 5000, sf)

        Pleft1 = PLeft + 32 - (strSize.Width() / 2)
        PTopM = InjiTop - strSize.Height() / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)

        W = "(間柱・筋かい・胴縁等)"

        strSize = g.MeasureString(W, InjFont1, 5000, sf)

        Pleft1 = PLeft + 32 - (strSize.Width() / 2)
        ' The second label line is placed 4 mm below the first without moving InjiTop; the rule at
        ' 193 starts at PLeft+62, so it does not cross this line.
        PTopM = InjiTop + 4 - strSize.Height() / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)

        W = "・製材、集成材等を使用し、薬剤処理"
        Pleft1 = PLeft + 64
        PTopM = InjiTop - strSize.Height() / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)
        InjiTop += 3.5

        g.DrawLine(myPen, PLeft + 62, InjiTop, PLeft + 178, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "・ロ．土台の基準のａの樹種（Ｄ１の特定の樹種）を使用"
        Pleft1 = PLeft + 64
        PTopM = InjiTop - strSize.Height() / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)
        InjiTop += 3.5

        g.DrawLine(myPen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)

        InjiTop = InjiTop + 3.5
        W = "合板"

        strSize = g.MeasureString(W, InjFont1, 5000, sf)

        Pleft1 = PLeft + 32 - (strSize.Width() / 2)
        PTopM = InjiTop - strSize.Height() / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)

        W = "・構造用合板等（注５）を使用し、薬剤処理"
        Pleft1 = PLeft + 64
        PTopM = InjiTop - strSize.Height() / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)
        InjiTop += 3.5

        g.DrawLine(myPen, PLeft + 2, InjiTop, PLeft + 178, InjiTop)
        ' Vertical lines go from InjiWW2 to the current cursor, so they match however many rows
        ' were drawn above.
        g.DrawLine(myPen, PLeft + 2, InjiWW2, PLeft + 2, InjiTop)
        g.DrawLine(myPen, PLeft + 62, InjiWW2, PLeft + 62, InjiTop)
        g.DrawLine(myPen, PLeft + 178, InjiWW2, PLeft + 178, InjiTop)


        InjiTop = InjiTop + 3.5
        W = "　　　　（薬剤処理を行う場合は柱・間柱の木口、ほぞまで行い、柱の室内側の見えがかりは行わない）"
        Pleft1 = PLeft + 2
        PTopM = InjiTop - strSize.Height() / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)
        InjiTop += 4

        W = "　　ｂ．外壁を通気構造等としない場合は、外壁の軸組等にＫ３相当の防腐・防蟻処理（注６）を行う。"
        Pleft1 = PLeft + 2
        PTopM = InjiTop - strSize.Height() / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)
        InjiTop += 4

        W = "　　ｃ．その他ａ、ｂの措置と同等以上と確かめられた措置を行う。"
        Pleft1 = PLeft + 2
        PTopM = InjiTop - strSize.Height() / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)

        ' The closing rule sits 3.5 mm below the last text centre, giving the same margin as at
        ' the top.
        InjiTop = InjiTop + 3.5
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        ' Only objects created here are disposed; Brushes.Black is a shared stock brush and is
        ' left alone.
        myPen.Dispose()
        InjiFont.Dispose()
        InjFont1.Dispose()
        sf.Dispose()
    End Sub


    ''' <summary>
    ''' Uses the same heading, spacing and outer-box pattern as the method above, but with a single
    ''' list of lines and no inner table; it reuses InjiWW1, overwriting the value the other method
    ''' stored.
    ''' </summary>
    Private Sub KeisanBordHyoRekkaTokyu32(ByVal g As Graphics)

        Dim myPen As Pen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim InjiFontSize As Single = 20
        Dim InjiFont As Font = New Font(InsatuFont, InjiFontSize, FontStyle.Regular)

        Dim InjFont1 As Font
        Dim InsatuFontSize1 As Single

        Dim Pleft1, PTopM As Single

        Dim sf As New StringFormat()

        g.PageUnit = GraphicsUnit.Millimeter
        myPen.Width = 0.1

        InsatuFontSize1 = 9
        InjFont1 = New Font(InsatuFont, InsatuFontSize1, FontStyle.Regular)
        ' As above, a 5 mm gap precedes the heading and "*" supplies the line height used for
        ' centring.
        InjiTop += 5
        W = "*"

        Dim strSize As SizeF = g.MeasureString(W, InjFont1, 5000, sf)

        W = "ハ．浴室・脱衣室の防水の基準"

        Pleft1 = PLeft + 10

        PTopM = InjiTop - strSize.Height / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)

        InjiTop += 4

        ' Box top, held until the side lines at 377-378.
        InjiWW1 = InjiTop
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)


        InjiTop = InjiTop + 3.5
        ' Long items are split by hand into separate strings, each drawn at PLeft+2 on its own 4
        ' mm step, because the drawing itself never wraps.
        W = "・浴室の軸組等・床組・天井、脱衣室の軸組等・床組は、次のいずれかの防水措置を行うか、又は、イ．外壁の軸組等の"
        Pleft1 = PLeft + 2
        PTopM = InjiTop - strSize.Height / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)
        InjiTop += 4

        W = "　防腐の基準（等級３）の措置を行うこと。"
        Pleft1 = PLeft + 2
        PTopM = InjiTop - strSize.Height / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)
        InjiTop += 4

        W = "　　ａ．防水上有効な仕上げを施したもの"
        Pleft1 = PLeft + 2
        PTopM = InjiTop - strSize.Height / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)
        InjiTop += 4

        W = "　　ｂ．浴室は、JISA4416に規定する浴室ユニットとするもの"
        Pleft1 = PLeft + 2
        PTopM = InjiTop - strSize.Height / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)
        InjiTop += 4

        W = "　　ｃ．その他ａ、ｂと同等の防水上の効果があると確かめられた措置"
        Pleft1 = PLeft + 2
        PTopM = InjiTop - strSize.Height / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)
        InjiTop += 4

        W = "・ただし、１階の浴室廻りで「布基礎の上にコンクリートブロックを積み上げて腰壁とした部分」又は「コンクリート造"
        Pleft1 = PLeft + 2
        PTopM = InjiTop - strSize.Height / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)
        InjiTop += 4

        W = "　の腰高布基礎とした部分」を除く。"
        Pleft1 = PLeft + 2
        PTopM = InjiTop - strSize.Height / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)
        InjiTop += 4

        W = "・防水措置及び防腐措置の留意点は、次の①、②によること。"
        Pleft1 = PLeft + 2
        PTopM = InjiTop - strSize.Height / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)
        InjiTop += 4

        W = "　①防水措置の場合の留意点"
        Pleft1 = PLeft + 2
        PTopM = InjiTop - strSize.Height / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)
        InjiTop += 4

        W = "　　・防水上有効な仕上げとは、ビニールクロス、ビニール床シート等が挙げられます。また、下地にも、耐水性のある"
        Pleft1 = PLeft + 2
        PTopM = InjiTop - strSize.Height / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)
        InjiTop += 4

        W = "　　　下地材（耐水石膏ボード、耐水合板等）を用いることが有効です。"
        Pleft1 = PLeft + 2
        PTopM = InjiTop - strSize.Height / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)
        InjiTop += 4

        W = "　②防腐措置の場合の留意点"
        Pleft1 = PLeft + 2
        PTopM = InjiTop - strSize.Height / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)
        InjiTop += 4

        W = "　　・防腐措置を行う場合は、浴室の軸組等・床組・天井、脱衣室の軸組等・床組に行います。"
        Pleft1 = PLeft + 2
        PTopM = InjiTop - strSize.Height / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)
        InjiTop += 4

        W = "　　・浴室又は脱衣室が２階以上にある場合、床組の下地板まで防腐措置を行って下さい。"
        Pleft1 = PLeft + 2
        PTopM = InjiTop - strSize.Height / 2
        g.DrawString(W, InjFont1, Brushes.Black, Pleft1, PTopM)
        ' The last line steps 3.5 mm instead of 4 so the closing rule keeps the 3.5 mm margin used
        ' throughout.
        InjiTop = InjiTop + 3.5

        ' The box is closed only after the last line, with sides running from InjiWW1 to the final
        ' cursor position.
        g.DrawLine(myPen, PLeft, InjiTop, PLeft + 180, InjiTop)
        g.DrawLine(myPen, PLeft, InjiWW1, PLeft, InjiTop)
        g.DrawLine(myPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)

        myPen.Dispose()
        InjiFont.Dispose()
        InjFont1.Dispose()
        sf.Dispose()

    End Sub

End Class
