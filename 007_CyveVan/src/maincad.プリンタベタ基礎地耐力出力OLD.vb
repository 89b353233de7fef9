Imports System.Drawing.Printing

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------
    '   （プリンタ）ベタ基礎地耐力表示
    '----------------------------------------------------------
    Private Sub プリンタベタ基礎地耐力出力OLD(ByVal g As Drawing.Graphics)

        ' Sum is scratch space reused for every computed cell. Val returns Double, which is
        ' narrowed into this Single.
        Dim Sum As Single
        ' 線y holds the Y where the current thick outer frame began, and 縦線y the Y where the
        ' current sub-table began. Neither is drawn when it is set. They are read later, when the
        ' thick side lines and the thin column separators are drawn down to the current Y. Each
        ' must therefore be reset before a new frame or sub-table starts, or those lines would
        ' reach up into the block above.
        Dim 線y, 縦線y As Object
        Dim 文字 As String = ""
        Dim 字体 As Font
        ' Y is the one vertical cursor for the whole page, in millimetres. Every block reads it
        ' and moves it on. Inserting, removing or reordering any Y step shifts every line and text
        ' drawn after it, including the closing side lines measured from 線y.
        Dim Y As Single
        ' X1 and Y1 are the top-left corner handed to DrawString. They are recomputed for every
        ' cell from DX, the current Y and the measured text size, so no position carries over from
        ' one cell to the next.
        Dim X1, Y1 As Single
        Dim pns As Pen
        ' A default StringFormat that is passed only to MeasureString. Every DrawString call here
        ' is made without a StringFormat.
        Dim StrFor As New StringFormat
        Dim sz As SizeF

        ' DX and DY are the page origin of the whole printout. Every X in the method is an offset
        ' from DX, and every table body spans DX to DX + 180, so moving the origin moves all
        ' tables together.
        Dim DX, DY As Object

        ' Sum must start at 0 in case the roof block is skipped.
        Sum = 0
        字体 = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)
        ' One pen draws every line on the page. Its width is raised to 0.3 only around thick rules
        ' and set straight back to 0.1. Any new DrawLine placed between those two assignments
        ' comes out thick, and one placed after a missed reset turns all later rules thick.
        pns = New Pen(Color.Black)

        ' Pen widths are in page units, which are millimetres from the next step on. 0.1 is used
        ' for inner rules and 0.3 for frame lines.
        pns.Width = 0.1

        'mm単位
        g.PageUnit = GraphicsUnit.Millimeter

        ' Komoku(0) is overwritten with the current project name as a side effect of printing.
        Komoku(0) = Text工事名称.Text

        ' Without printer offsets the table starts 15 mm from the left and 10 mm from the top.
        ' With offsets of 5 or less it shifts to compensate: PrOffsetX 3 gives DX 17. At exactly 5
        ' both branches give 15 and 10, so the switch is continuous.
        If PrSyuturyokuChk = False Then
            DX = 15
            DY = 10
        Else
            If PrOffsetX <= 5 Then
                ' With a zero offset DX is 20, five millimetres further right than the layout used
                ' when offsets are switched off.
                DX = 20 - PrOffsetX
            Else
                DX = 15
            End If
            If PrOffsetY <= 5 Then
                ' Example: PrOffsetY 2 gives DY 13, so the version line prints at 4 mm and the
                ' project-name line at 7 mm from the top.
                DY = 15 - PrOffsetY
            Else
                DY = 10
            End If
        End If

        '--------------------------------------------------------------------------
        '工事名称
        '--------------------------------------------------------------------------
        字体 = New Font("ＭＳ 明朝", 8, FontStyle.Regular)
        文字 = "/壁Check５ " & VERSION & "/"
        X1 = DX
        ' The version and project-name lines sit 9 mm and 6 mm above DY. DY is at least 10 in
        ' every branch, so they stay below the top edge.
        Y1 = DY - 9
        ' These two header lines use the 8-pt Mincho font set just above. The title below switches
        ' to 14-pt bold Gothic.
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)
        文字 = Komoku(0)
        X1 = DX
        Y1 = DY - 6
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)
        '--------------------------------------------------------------------------
        'タイトル
        '--------------------------------------------------------------------------
        字体 = New Font("ＭＳ ゴシック", 14, FontStyle.Bold)
        ' The strip-foundation checkbox chooses between the strip and mat titles, and INSATUNO
        ' picks the page suffix. For any other INSATUNO value 文字 keeps the project name assigned
        ' just above, and that is printed as the title.
        If Check布基礎概算.Checked = True Then
            If INSATUNO = 1 Then
                文字 = "布基礎用概算必要地耐力算定－１"
            ElseIf INSATUNO = 2 Then
                文字 = "布基礎用概算必要地耐力算定－２"
            ElseIf INSATUNO = 3 Then
                文字 = "布基礎用概算必要地耐力算定－３"
            End If
        Else
            If INSATUNO = 1 Then
                文字 = "ベタ基礎用概算必要地耐力算定－１"
            ElseIf INSATUNO = 2 Then
                文字 = "ベタ基礎用概算必要地耐力算定－２"
            ElseIf INSATUNO = 3 Then
                文字 = "ベタ基礎用概算必要地耐力算定－３"
            End If
        End If
        ' The layout width of 1000 is in millimetres here, so labels never wrap. Only the measured
        ' width and height are used.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        ' Centres the title on the 180 mm table, whose midline is DX + 90.
        X1 = DX + 90 - (sz.Width / 2)
        ' Y1 is the title's top edge. The table frame starts 8 mm below it.
        Y1 = DY
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ 明朝", 9, FontStyle.Regular)
        ' The table begins 8 mm below the title. 線y records the top of the outer frame, whose
        ' thick side lines are drawn when each block is closed.
        Y = DY + 8
        線y = Y
        pns.Width = 0.3
        ' The thick rule is the top edge of the outer frame, and the pen is set back to 0.1 at
        ' once.
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        pns.Width = 0.1
        ' The first text row is centred 3 mm below the frame's top edge, which is half of a 6 mm
        ' row.
        Y = Y + 3

        '--------------------------------------------------------------------------
        '屋根単位重量
        '--------------------------------------------------------------------------
        If INSATUNO = 1 Then
            ' A zero adopted roof weight, including blank text read by Val as 0, skips the whole
            ' roof block. The outer-wall block then starts at the current Y.
            If Val(Text屋根採用重量1.Text) = 0 Then GoTo 屋根なし
        ElseIf INSATUNO = 2 Then
            If Val(Text屋根採用重量2.Text) = 0 Then GoTo 屋根なし
        ElseIf INSATUNO = 3 Then
            If Val(Text屋根採用重量3.Text) = 0 Then GoTo 屋根なし
        End If
        ' Page numbering runs from the top down. Kaidate 1 means page 1 is the R roof and page 2
        ' is the 1st-floor roof, and Kaidate 2 adds the 2nd-floor roof on page 2.
        If Kaidate = 0 Then
            文字 = "Ｒ階屋根"
        ElseIf Kaidate = 1 Then
            ' For Kaidate 1 only pages 1 and 2 get a roof label, and for Kaidate 2 pages 1 to 3.
            ' On any page left unmapped, 文字 keeps the text it held before, which here is the
            ' title.
            If INSATUNO = 1 Then
                文字 = "Ｒ階屋根"
            ElseIf INSATUNO = 2 Then
                文字 = "１階屋根"
            End If
        ElseIf Kaidate = 2 Then
            If INSATUNO = 1 Then
                文字 = "Ｒ階屋根"
            ElseIf INSATUNO = 2 Then
                文字 = "２階屋根"
            ElseIf INSATUNO = 3 Then
                文字 = "１階屋根"
            End If
        End If

        ' Every text is centred vertically on Y by subtracting half its measured height. Each row
        ' is 6 mm: 3 mm up to the rule and 3 mm down to the next centre.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        ' Block labels are placed left-aligned 5 mm inside the frame, not centred. Only Y1 uses
        ' the measured size here.
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        '１行目屋根仕上
        If INSATUNO = 1 Then
            ' Option 0 prints an empty string, while options 1 to 4 print a full-width colon
            ' prefix and the checked button's caption. If no button on this page is checked, 文字
            ' keeps the roof label and it is printed a second time at DX + 30.
            If Radio屋根仕上11.Checked = True Then
                文字 = "：　" & Radio屋根仕上11.Text
            ElseIf Radio屋根仕上12.Checked = True Then
                文字 = "：　" & Radio屋根仕上12.Text
            ElseIf Radio屋根仕上13.Checked = True Then
                文字 = "：　" & Radio屋根仕上13.Text
            ElseIf Radio屋根仕上14.Checked = True Then
                文字 = "：　" & Radio屋根仕上14.Text
            ElseIf Radio屋根仕上10.Checked = True Then
                文字 = ""
            End If
        ElseIf INSATUNO = 2 Then
            If Radio屋根仕上21.Checked = True Then
                文字 = "：　" & Radio屋根仕上21.Text
            ElseIf Radio屋根仕上22.Checked = True Then
                文字 = "：　" & Radio屋根仕上22.Text
            ElseIf Radio屋根仕上23.Checked = True Then
                文字 = "：　" & Radio屋根仕上23.Text
            ElseIf Radio屋根仕上24.Checked = True Then
                文字 = "：　" & Radio屋根仕上24.Text
            ElseIf Radio屋根仕上20.Checked = True Then
                文字 = ""
            End If
        ElseIf INSATUNO = 3 Then
            If Radio屋根仕上31.Checked = True Then
                文字 = "：　" & Radio屋根仕上31.Text
            ElseIf Radio屋根仕上32.Checked = True Then
                文字 = "：　" & Radio屋根仕上32.Text
            ElseIf Radio屋根仕上33.Checked = True Then
                文字 = "：　" & Radio屋根仕上33.Text
            ElseIf Radio屋根仕上34.Checked = True Then
                文字 = "：　" & Radio屋根仕上34.Text
            ElseIf Radio屋根仕上30.Checked = True Then
                文字 = ""
            End If
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        ' The finish text starts at DX + 30, left-aligned, so it follows the block label on the
        ' same row instead of being centred in a cell.
        X1 = DX + 30
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        ' 縦線y marks the top of this sub-table. Its column separators are drawn only after the last
        ' row, from here down to the final Y.
        Y = Y + 3
        縦線y = Y
        ' This thin rule closes the label row and marks the top of the first column grid. Its
        ' separators are drawn only when the grid is finished.
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

        '２行目タイトル
        文字 = "屋根仕上 kN/㎡"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        ' Centres of four 45 mm columns are at 22.5, 67.5, 112.5 and 157.5.
        X1 = DX + 22.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "積載荷重 kN/㎡"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 67.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "勾配："
        ' Unlike the finish row, pitch option 0 appends its own caption instead of printing
        ' nothing. If no button is checked the cell shows only the "勾配：" prefix.
        If INSATUNO = 1 Then
            If Radio屋根勾配11.Checked = True Then
                文字 = 文字 & Radio屋根勾配11.Text
            ElseIf Radio屋根勾配12.Checked = True Then
                文字 = 文字 & Radio屋根勾配12.Text
            ElseIf Radio屋根勾配13.Checked = True Then
                文字 = 文字 & Radio屋根勾配13.Text
            ElseIf Radio屋根勾配14.Checked = True Then
                文字 = 文字 & Radio屋根勾配14.Text
            ElseIf Radio屋根勾配10.Checked = True Then
                文字 = 文字 & Radio屋根勾配10.Text
            End If
        ElseIf INSATUNO = 2 Then
            If Radio屋根勾配21.Checked = True Then
                文字 = 文字 & Radio屋根勾配21.Text
            ElseIf Radio屋根勾配22.Checked = True Then
                文字 = 文字 & Radio屋根勾配22.Text
            ElseIf Radio屋根勾配23.Checked = True Then
                文字 = 文字 & Radio屋根勾配23.Text
            ElseIf Radio屋根勾配24.Checked = True Then
                文字 = 文字 & Radio屋根勾配24.Text
            ElseIf Radio屋根勾配20.Checked = True Then
                文字 = 文字 & Radio屋根勾配20.Text
            End If
        ElseIf INSATUNO = 3 Then
            If Radio屋根勾配31.Checked = True Then
                文字 = 文字 & Radio屋根勾配31.Text
            ElseIf Radio屋根勾配32.Checked = True Then
                文字 = 文字 & Radio屋根勾配32.Text
            ElseIf Radio屋根勾配33.Checked = True Then
                文字 = 文字 & Radio屋根勾配33.Text
            ElseIf Radio屋根勾配34.Checked = True Then
                文字 = 文字 & Radio屋根勾配34.Text
            ElseIf Radio屋根勾配30.Checked = True Then
                文字 = 文字 & Radio屋根勾配30.Text
            End If
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 112.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "屋根面補正荷重 kN/㎡"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 157.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        ' The value row uses the same 3 mm step up to the rule and 3 mm down to the next text
        ' centre as the header row.
        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

        '２行目数値
        If INSATUNO = 1 Then
            文字 = Text屋根仕上重量11.Text
        ElseIf INSATUNO = 2 Then
            文字 = Text屋根仕上重量21.Text
        ElseIf INSATUNO = 3 Then
            文字 = Text屋根仕上重量31.Text
        End If
        ' Input values are printed exactly as the text box holds them, without reformatting, so
        ' "0.6" and "0.60" print differently. Only computed cells go through Format.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 22.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        If INSATUNO = 1 Then
            文字 = Text屋根積載1.Text
        ElseIf INSATUNO = 2 Then
            文字 = Text屋根積載2.Text
        ElseIf INSATUNO = 3 Then
            文字 = Text屋根積載3.Text
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 67.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        If INSATUNO = 1 Then
            文字 = "係数： " & Text屋根勾配係数1.Text
        ElseIf INSATUNO = 2 Then
            文字 = "係数： " & Text屋根勾配係数2.Text
        ElseIf INSATUNO = 3 Then
            文字 = "係数： " & Text屋根勾配係数3.Text
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 112.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        If INSATUNO = 1 Then
            ' Val reads each box on its own. A blank live load counts as 0, which leaves finish ×
            ' factor. A blank factor makes the roof-surface load 0, whatever the other two boxes
            ' hold.
            Sum = (Val(Text屋根仕上重量11.Text) + Val(Text屋根積載1.Text)) * Val(Text屋根勾配係数1.Text)
        ElseIf INSATUNO = 2 Then
            Sum = (Val(Text屋根仕上重量21.Text) + Val(Text屋根積載2.Text)) * Val(Text屋根勾配係数2.Text)
        ElseIf INSATUNO = 3 Then
            Sum = (Val(Text屋根仕上重量31.Text) + Val(Text屋根積載3.Text)) * Val(Text屋根勾配係数3.Text)
        End If
        ' Rounds up to the next hundredth, with a small tolerance. Example: (1.5 finish + live) ×
        ' 1.13 factor = 1.695 gives 169.5 + 0.9 = 170.4, Fix gives 170, so 1.70. Adding 0.9 rather
        ' than 0.99 keeps a value that is a whole number of hundredths at that hundredth, even
        ' when Single holds it slightly below.
        Sum = Fix(Sum * 100 + 0.9) / 100

        文字 = Format(Sum, "0.00")
        ' Format with "0.00" always shows two decimals, so 1.7 prints as "1.70".
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 157.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        ' The closing rule is drawn first, then the separators from 縦線y down to it. After that,
        ' 縦線y moves here, so the next row's different column grid starts at this rule.
        g.DrawLine(pns, DX, Y, DX + 180, Y)

        ' The separators are drawn after both rows so that each one spans the full height from
        ' 縦線y.
        g.DrawLine(pns, DX + 45, 縦線y, DX + 45, Y)
        g.DrawLine(pns, DX + 90, 縦線y, DX + 90, Y)
        g.DrawLine(pns, DX + 135, 縦線y, DX + 135, Y)
        縦線y = Y
        Y = Y + 3

        '３行目タイトル
        文字 = "小屋組 kN/㎡"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        ' This row is split into columns bounded at 30, 60, 90 and 135.
        X1 = DX + 15 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "天井仕上 kN/㎡"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        ' The text centres 15, 45, 75, 112.5 and 157.5 are the midpoints of the cells bounded at
        ' 30, 60, 90 and 135.
        X1 = DX + 45 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "屋根小計 kN/㎡"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 75 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "軒の出："
        ' Here option 0 is tested first and its caption is appended like any other option. If no
        ' button is checked, the cell shows only the "軒の出：" prefix.
        If INSATUNO = 1 Then
            If Radio軒の出10.Checked = True Then
                文字 = 文字 & Radio軒の出10.Text
            ElseIf Radio軒の出11.Checked = True Then
                文字 = 文字 & Radio軒の出11.Text
            ElseIf Radio軒の出12.Checked = True Then
                文字 = 文字 & Radio軒の出12.Text
            ElseIf Radio軒の出13.Checked = True Then
                文字 = 文字 & Radio軒の出13.Text
            ElseIf Radio軒の出14.Checked = True Then
                文字 = 文字 & Radio軒の出14.Text
            End If
        ElseIf INSATUNO = 2 Then
            If Radio軒の出20.Checked = True Then
                文字 = 文字 & Radio軒の出20.Text
            ElseIf Radio軒の出21.Checked = True Then
                文字 = 文字 & Radio軒の出21.Text
            ElseIf Radio軒の出22.Checked = True Then
                文字 = 文字 & Radio軒の出22.Text
            ElseIf Radio軒の出23.Checked = True Then
                文字 = 文字 & Radio軒の出23.Text
            ElseIf Radio軒の出24.Checked = True Then
                文字 = 文字 & Radio軒の出24.Text
            End If
        ElseIf INSATUNO = 3 Then
            If Radio軒の出30.Checked = True Then
                文字 = 文字 & Radio軒の出30.Text
            ElseIf Radio軒の出31.Checked = True Then
                文字 = 文字 & Radio軒の出31.Text
            ElseIf Radio軒の出32.Checked = True Then
                文字 = 文字 & Radio軒の出32.Text
            ElseIf Radio軒の出33.Checked = True Then
                文字 = 文字 & Radio軒の出33.Text
            ElseIf Radio軒の出34.Checked = True Then
                文字 = 文字 & Radio軒の出34.Text
            End If
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 112.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "屋根単位荷重合計 kN/㎡"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 157.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

        '３行目数値
        If INSATUNO = 1 Then
            文字 = Text屋根仕上重量12.Text
        ElseIf INSATUNO = 2 Then
            文字 = Text屋根仕上重量22.Text
        ElseIf INSATUNO = 3 Then
            文字 = Text屋根仕上重量32.Text
        End If
        ' The truss and ceiling loads come from the second and third roof-finish fields of this
        ' page. They are printed as typed.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 15 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        If INSATUNO = 1 Then
            文字 = Text屋根仕上重量13.Text
        ElseIf INSATUNO = 2 Then
            文字 = Text屋根仕上重量23.Text
        ElseIf INSATUNO = 3 Then
            文字 = Text屋根仕上重量33.Text
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 45 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        If INSATUNO = 1 Then
            ' Sum still holds the rounded roof-surface load from above, and the truss and ceiling
            ' loads are added to it. No other assignment to Sum may come between the two steps, or
            ' this subtotal is lost.
            Sum = Sum + Val(Text屋根仕上重量12.Text) + Val(Text屋根仕上重量13.Text)
        ElseIf INSATUNO = 2 Then
            Sum = Sum + Val(Text屋根仕上重量22.Text) + Val(Text屋根仕上重量23.Text)
        ElseIf INSATUNO = 3 Then
            Sum = Sum + Val(Text屋根仕上重量32.Text) + Val(Text屋根仕上重量33.Text)
        End If

        文字 = Format(Sum, "0.00")
        ' Example: a roof-surface load of 1.70 plus truss 0.15 plus ceiling 0.20 gives 2.05,
        ' printed "2.05". The subtotal is not rounded again after the additions, so a Single sum
        ' with more decimals is simply cut to two by Format.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 75 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        ' The eave factor is printed beside the subtotal. The total in the next column is not
        ' computed here from the subtotal and this factor. It is read from Text屋根単位重量 as it
        ' stands.
        If INSATUNO = 1 Then
            文字 = "係数： " & Text軒の出係数1.Text
        ElseIf INSATUNO = 2 Then
            文字 = "係数： " & Text軒の出係数2.Text
        ElseIf INSATUNO = 3 Then
            文字 = "係数： " & Text軒の出係数3.Text
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 112.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        ' The total unit load is printed as the field's raw text, unlike the computed subtotal to
        ' its left, which goes through Format.
        If INSATUNO = 1 Then
            文字 = Text屋根単位重量1.Text
        ElseIf INSATUNO = 2 Then
            文字 = Text屋根単位重量2.Text
        ElseIf INSATUNO = 3 Then
            文字 = Text屋根単位重量3.Text
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 157.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)

        ' Four separators make five cells in this row: three of 30 mm and two of 45 mm, bounded at
        ' 0, 30, 60, 90, 135 and 180.
        g.DrawLine(pns, DX + 30, 縦線y, DX + 30, Y)
        g.DrawLine(pns, DX + 60, 縦線y, DX + 60, Y)
        g.DrawLine(pns, DX + 90, 縦線y, DX + 90, Y)
        g.DrawLine(pns, DX + 135, 縦線y, DX + 135, Y)
        縦線y = Y
        Y = Y + 3

        '４行目タイトル
        文字 = "屋根面積"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 15 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "重量"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 45 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "小屋裏物置"
        ' The six headers in this row sit in 30 mm cells centred at 15, 45, 75, 105, 135 and 165.
        ' The closing separators for this row are drawn at every 30 mm.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 75 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "太陽光パネル"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 105 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "重量計"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 135 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "採用重量"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 165 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        ' The second header line moves down 4 mm inside the same cell, so a two-line header row is
        ' 10 mm high.
        Y = Y + 4

        文字 = "(㎡)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 15 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(kN)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 45 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "重量(kN)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 75 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "重量(kN)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 105 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(kN)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 135 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(kN)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 165 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

        '４行目数値
        If INSATUNO = 1 Then
            文字 = Text屋根面積1.Text
        ElseIf INSATUNO = 2 Then
            文字 = Text屋根面積2.Text
        ElseIf INSATUNO = 3 Then
            文字 = Text屋根面積3.Text
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 15 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        If INSATUNO = 1 Then
            ' Val returns 0 for blank or non-numeric text, so a missing area or unit weight gives
            ' a weight of 0, not an error.
            Sum = Val(Text屋根単位重量1.Text) * Val(Text屋根面積1.Text)
        ElseIf INSATUNO = 2 Then
            Sum = Val(Text屋根単位重量2.Text) * Val(Text屋根面積2.Text)
        ElseIf INSATUNO = 3 Then
            Sum = Val(Text屋根単位重量3.Text) * Val(Text屋根面積3.Text)
        End If
        ' Roof weight is the unit-weight field times the roof area. It uses the field's text, not
        ' the subtotal computed above, and is rounded up to hundredths.
        Sum = Fix(Sum * 100 + 0.9) / 100

        ' A non-positive weight is shown as a bare "0" instead of "0.00".
        If Sum > 0 Then
            文字 = Format(Sum, "0.00")
        Else
            文字 = "0"
        End If

        ' The computed roof weight is centred in the second 30 mm cell, under the "重量" heading.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 45 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        ' The attic-storage and solar-panel weights are printed as entered. They take no part in
        ' the weight computed just before them.
        If INSATUNO = 1 Then
            文字 = Text小屋裏重量1.Text
        ElseIf INSATUNO = 2 Then
            文字 = Text小屋裏重量2.Text
        ElseIf INSATUNO = 3 Then
            文字 = Text小屋裏重量3.Text
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 75 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        If INSATUNO = 1 Then
            文字 = Text太陽Ｐ重量1.Text
        ElseIf INSATUNO = 2 Then
            文字 = Text太陽Ｐ重量2.Text
        ElseIf INSATUNO = 3 Then
            文字 = Text太陽Ｐ重量3.Text
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 105 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        ' The weight total is read from Text屋根重量. It is not added up here from the roof, attic and
        ' panel weights printed beside it.
        If INSATUNO = 1 Then
            文字 = Text屋根重量1.Text
        ElseIf INSATUNO = 2 Then
            文字 = Text屋根重量2.Text
        ElseIf INSATUNO = 3 Then
            文字 = Text屋根重量3.Text
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 135 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        '採用重量
        字体 = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)
        ' Adopted weights are printed in the Gothic face to set them apart from the Mincho used
        ' elsewhere. The next step switches back.
        If INSATUNO = 1 Then
            文字 = Text屋根採用重量1.Text
        ElseIf INSATUNO = 2 Then
            文字 = Text屋根採用重量2.Text
        ElseIf INSATUNO = 3 Then
            文字 = Text屋根採用重量3.Text
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 165 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ 明朝", 9, FontStyle.Regular)
        ' The thick rule closes the roof block. The separators are at 30 mm spacing, giving six 30
        ' mm columns.
        Y = Y + 3
        pns.Width = 0.3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        pns.Width = 0.1
        g.DrawLine(pns, DX + 30, 縦線y, DX + 30, Y)
        g.DrawLine(pns, DX + 60, 縦線y, DX + 60, Y)
        g.DrawLine(pns, DX + 90, 縦線y, DX + 90, Y)
        g.DrawLine(pns, DX + 120, 縦線y, DX + 120, Y)
        g.DrawLine(pns, DX + 150, 縦線y, DX + 150, Y)
        ' Y advances 3 mm so that the next block's label is centred half a row below the thick
        ' rule.
        Y = Y + 3

屋根なし:
        '--------------------------------------------------------------------------
        '外壁単位重量
        '--------------------------------------------------------------------------
        If Kaidate = 0 Then
            文字 = "１階外壁"
        ElseIf Kaidate = 1 Then
            ' The outer-wall label follows the same page-to-floor mapping as the roof. Kaidate 0
            ' names the 1st floor here, where the roof block named the R roof.
            If INSATUNO = 1 Then
                文字 = "２階外壁"
            ElseIf INSATUNO = 2 Then
                文字 = "１階外壁"
            End If
        ElseIf Kaidate = 2 Then
            If INSATUNO = 1 Then
                文字 = "３階外壁"
            ElseIf INSATUNO = 2 Then
                文字 = "２階外壁"
            ElseIf INSATUNO = 3 Then
                文字 = "１階外壁"
            End If
        End If
        ' The outer-wall label is placed at the left margin, like the roof label.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        '１行目外壁仕上
        If INSATUNO = 1 Then
            ' The outer-wall finish offers options 0 to 3, and option 0 again prints an empty
            ' string. If no button is checked, 文字 keeps the floor label and it is printed a second
            ' time.
            If Radio外壁仕上11.Checked = True Then
                文字 = "：　" & Radio外壁仕上11.Text
            ElseIf Radio外壁仕上12.Checked = True Then
                文字 = "：　" & Radio外壁仕上12.Text
            ElseIf Radio外壁仕上13.Checked = True Then
                文字 = "：　" & Radio外壁仕上13.Text
            ElseIf Radio外壁仕上10.Checked = True Then
                文字 = ""
            End If
        ElseIf INSATUNO = 2 Then
            If Radio外壁仕上21.Checked = True Then
                文字 = "：　" & Radio外壁仕上21.Text
            ElseIf Radio外壁仕上22.Checked = True Then
                文字 = "：　" & Radio外壁仕上22.Text
            ElseIf Radio外壁仕上23.Checked = True Then
                文字 = "：　" & Radio外壁仕上23.Text
            ElseIf Radio外壁仕上20.Checked = True Then
                文字 = ""
            End If
        ElseIf INSATUNO = 3 Then
            If Radio外壁仕上31.Checked = True Then
                文字 = "：　" & Radio外壁仕上31.Text
            ElseIf Radio外壁仕上32.Checked = True Then
                文字 = "：　" & Radio外壁仕上32.Text
            ElseIf Radio外壁仕上33.Checked = True Then
                文字 = "：　" & Radio外壁仕上33.Text
            ElseIf Radio外壁仕上30.Checked = True Then
                文字 = ""
            End If
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 30
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        縦線y = Y
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

        '２行目タイトル
        文字 = "外部仕上 kN/㎡"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        ' The four 45 mm columns of the roof's second row are reused here for the three wall
        ' finish loads and their total.
        X1 = DX + 22.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "内部仕上 kN/㎡"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 67.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "軸組 kN/㎡"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 112.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "単位荷重計 kN/㎡"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 157.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

        '２行目数値
        If INSATUNO = 1 Then
            ' Zero, negative or non-numeric entries print as an empty cell, but they still take
            ' part in the total below as 0.
            If Val(Text外壁仕上重量11.Text) > 0 Then
                文字 = Text外壁仕上重量11.Text
            Else
                文字 = ""
            End If
        ElseIf INSATUNO = 2 Then
            If Val(Text外壁仕上重量21.Text) > 0 Then
                文字 = Text外壁仕上重量21.Text
            Else
                文字 = ""
            End If
        ElseIf INSATUNO = 3 Then
            If Val(Text外壁仕上重量31.Text) > 0 Then
                文字 = Text外壁仕上重量31.Text
            Else
                文字 = ""
            End If
        End If
        ' An empty 文字 still goes through MeasureString and DrawString, which leaves the cell blank
        ' while the layout steps stay the same.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 22.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        If INSATUNO = 1 Then
            If Val(Text外壁仕上重量12.Text) > 0 Then
                文字 = Text外壁仕上重量12.Text
            Else
                文字 = ""
            End If
        ElseIf INSATUNO = 2 Then
            If Val(Text外壁仕上重量22.Text) > 0 Then
                文字 = Text外壁仕上重量22.Text
            Else
                文字 = ""
            End If
        ElseIf INSATUNO = 3 Then
            If Val(Text外壁仕上重量32.Text) > 0 Then
                文字 = Text外壁仕上重量32.Text
            Else
                文字 = ""
            End If
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 67.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        If INSATUNO = 1 Then
            If Val(Text外壁仕上重量13.Text) > 0 Then
                文字 = Text外壁仕上重量13.Text
            Else
                文字 = ""
            End If
        ElseIf INSATUNO = 2 Then
            If Val(Text外壁仕上重量23.Text) > 0 Then
                文字 = Text外壁仕上重量23.Text
            Else
                文字 = ""
            End If
        ElseIf INSATUNO = 3 Then
            If Val(Text外壁仕上重量33.Text) > 0 Then
                文字 = Text外壁仕上重量33.Text
            Else
                文字 = ""
            End If
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 112.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        If INSATUNO = 1 Then
            ' The unit total is the plain sum of the three finish loads and is not rounded. Format
            ' shows it to two decimals.
            Sum = Val(Text外壁仕上重量11.Text) + Val(Text外壁仕上重量12.Text) + Val(Text外壁仕上重量13.Text)
        ElseIf INSATUNO = 2 Then
            ' Example: 0.50 + 0.30 + 0.25 gives 1.05, printed "1.05". A blank third field gives
            ' 0.80.
            Sum = Val(Text外壁仕上重量21.Text) + Val(Text外壁仕上重量22.Text) + Val(Text外壁仕上重量23.Text)
        ElseIf INSATUNO = 3 Then
            Sum = Val(Text外壁仕上重量31.Text) + Val(Text外壁仕上重量32.Text) + Val(Text外壁仕上重量33.Text)
        End If
        文字 = Format(Sum, "0.00")
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 157.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)

        ' The three 45 mm separators close the unit-load grid before 縦線y moves down for the
        ' six-column size grid below.
        g.DrawLine(pns, DX + 45, 縦線y, DX + 45, Y)
        g.DrawLine(pns, DX + 90, 縦線y, DX + 90, Y)
        g.DrawLine(pns, DX + 135, 縦線y, DX + 135, Y)
        縦線y = Y
        Y = Y + 3

        '３行目タイトル
        文字 = "長さ"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 15 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "高さ"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 45 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        ' The heading of the opening column depends on this page's checkbox: ratio mode shows
        ' "１－開口率" and area mode shows "開口面積". The unit line below repeats the same test, so the
        ' heading and its unit always agree.
        If (INSATUNO = 1 AndAlso Check外壁開口面積率1.Checked) OrElse (INSATUNO = 2 AndAlso Check外壁開口面積率2.Checked) OrElse (INSATUNO = 3 AndAlso Check外壁開口面積率3.Checked) Then
            文字 = "１－開口率"
        Else
            文字 = "開口面積"
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 75 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "面積"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 105 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "重量"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 135 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "採用重量"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 165 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 4

        文字 = "(m)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 15 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(m)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 45 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        If (INSATUNO = 1 AndAlso Check外壁開口面積率1.Checked) OrElse (INSATUNO = 2 AndAlso Check外壁開口面積率2.Checked) OrElse (INSATUNO = 3 AndAlso Check外壁開口面積率3.Checked) Then
            文字 = "係数"
        Else
            文字 = "(㎡)"
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 75 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(㎡)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 105 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(kN)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 135 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(kN)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 165 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

        '４行目数値
        If INSATUNO = 1 Then
            文字 = Text外壁長1.Text
        ElseIf INSATUNO = 2 Then
            文字 = Text外壁長2.Text
        ElseIf INSATUNO = 3 Then
            文字 = Text外壁長3.Text
        End If
        ' The wall length is printed from the field, unformatted, while the height beside it is
        ' formatted.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 15 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        If Kaidate = 0 Then
            ' Storey height is picked by floor. Page 1 is the top floor, so with Kaidate 2 page 1
            ' uses the 3rd-floor height and page 3 uses the 1st.
            Sum = Val(Text地耐力階高１階.Text)
        ElseIf Kaidate = 1 Then
            ' With Kaidate 1, page 1 is the 2nd floor and uses the 2nd-floor height, and page 2
            ' uses the 1st-floor height.
            If INSATUNO = 1 Then
                Sum = Val(Text地耐力階高２階.Text)
            ElseIf INSATUNO = 2 Then
                Sum = Val(Text地耐力階高１階.Text)
            End If
        ElseIf Kaidate = 2 Then
            If INSATUNO = 1 Then
                Sum = Val(Text地耐力階高３階.Text)
            ElseIf INSATUNO = 2 Then
                Sum = Val(Text地耐力階高２階.Text)
            ElseIf INSATUNO = 3 Then
                Sum = Val(Text地耐力階高１階.Text)
            End If
        End If

        文字 = Format(Sum, "0.000")
        ' Heights get three decimals, unlike the two used for loads and weights, so 2.9 prints as
        ' "2.900".
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 45 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        If INSATUNO = 1 Then
            If Check外壁開口面積率1.Checked = True Then
                ' Ratio mode prints the solid fraction of the wall. Example: an opening ratio of
                ' 0.25 prints 0.75.
                Sum = 1 - Val(Text外壁開口率1.Text)
            Else
                ' In area mode the opening area itself is printed with two decimals, so 12.5
                ' becomes "12.50".
                Sum = Val(Text外壁開口面積1.Text)
            End If
        ElseIf INSATUNO = 2 Then
            If Check外壁開口面積率2.Checked = True Then
                Sum = 1 - Val(Text外壁開口率2.Text)
            Else
                Sum = Val(Text外壁開口面積2.Text)
            End If
        ElseIf INSATUNO = 3 Then
            If Check外壁開口面積率3.Checked = True Then
                Sum = 1 - Val(Text外壁開口率3.Text)
            Else
                Sum = Val(Text外壁開口面積3.Text)
            End If
        End If
        文字 = Format(Sum, "0.00")
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 75 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        ' Wall area and wall weight are taken from their own fields. They are not worked out here
        ' from length, height and openings.
        If INSATUNO = 1 Then
            文字 = Text外壁面積1.Text
        ElseIf INSATUNO = 2 Then
            文字 = Text外壁面積2.Text
        ElseIf INSATUNO = 3 Then
            文字 = Text外壁面積3.Text
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 105 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        If INSATUNO = 1 Then
            文字 = Text外壁重量1.Text
        ElseIf INSATUNO = 2 Then
            文字 = Text外壁重量2.Text
        ElseIf INSATUNO = 3 Then
            文字 = Text外壁重量3.Text
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 135 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        '採用重量
        字体 = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)
        If INSATUNO = 1 Then
            文字 = Text外壁採用重量1.Text
        ElseIf INSATUNO = 2 Then
            文字 = Text外壁採用重量2.Text
        ElseIf INSATUNO = 3 Then
            文字 = Text外壁採用重量3.Text
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 165 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ 明朝", 9, FontStyle.Regular)
        ' Thick rule closing the outer-wall block, with separators for six 30 mm columns.
        Y = Y + 3
        pns.Width = 0.3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        pns.Width = 0.1
        g.DrawLine(pns, DX + 30, 縦線y, DX + 30, Y)
        g.DrawLine(pns, DX + 60, 縦線y, DX + 60, Y)
        g.DrawLine(pns, DX + 90, 縦線y, DX + 90, Y)
        g.DrawLine(pns, DX + 120, 縦線y, DX + 120, Y)
        g.DrawLine(pns, DX + 150, 縦線y, DX + 150, Y)
        Y = Y + 3

        '--------------------------------------------------------------------------
        '内壁単位重量
        '--------------------------------------------------------------------------
        If Kaidate = 0 Then
            文字 = "１階内壁"
        ElseIf Kaidate = 1 Then
            ' Inner-wall labels use the same page-to-floor mapping as the outer walls, so each
            ' page's three wall and floor blocks name one floor.
            If INSATUNO = 1 Then
                文字 = "２階内壁"
            ElseIf INSATUNO = 2 Then
                文字 = "１階内壁"
            End If
        ElseIf Kaidate = 2 Then
            If INSATUNO = 1 Then
                文字 = "３階内壁"
            ElseIf INSATUNO = 2 Then
                文字 = "２階内壁"
            ElseIf INSATUNO = 3 Then
                文字 = "１階内壁"
            End If
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        '１行目内壁仕上
        If INSATUNO = 1 Then
            ' Inner-wall finishes offer options 0 to 2 only, with option 0 printing nothing.
            If Radio内壁仕上11.Checked = True Then
                文字 = "：　" & Radio内壁仕上11.Text
            ElseIf Radio内壁仕上12.Checked = True Then
                文字 = "：　" & Radio内壁仕上12.Text
            ElseIf Radio内壁仕上10.Checked = True Then
                文字 = ""
            End If
        ElseIf INSATUNO = 2 Then
            If Radio内壁仕上21.Checked = True Then
                文字 = "：　" & Radio内壁仕上21.Text
            ElseIf Radio内壁仕上22.Checked = True Then
                文字 = "：　" & Radio内壁仕上22.Text
            ElseIf Radio内壁仕上20.Checked = True Then
                文字 = ""
            End If
        ElseIf INSATUNO = 3 Then
            If Radio内壁仕上31.Checked = True Then
                文字 = "：　" & Radio内壁仕上31.Text
            ElseIf Radio内壁仕上32.Checked = True Then
                文字 = "：　" & Radio内壁仕上32.Text
            ElseIf Radio内壁仕上30.Checked = True Then
                文字 = ""
            End If
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 30
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        縦線y = Y
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

        '２行目タイトル
        文字 = "内部仕上 kN/㎡"
        ' Both of the first two columns carry the heading "内部仕上 kN/㎡". Their values come from the
        ' first and second inner-wall finish fields.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 22.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "内部仕上 kN/㎡"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 67.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "軸組 kN/㎡"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 112.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "単位荷重計 kN/㎡"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 157.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

        '２行目数値
        If INSATUNO = 1 Then
            ' As for the outer walls, a zero, negative or non-numeric entry leaves its cell blank
            ' but still counts as 0 in the total.
            If Val(Text内壁仕上重量11.Text) > 0 Then
                文字 = Text内壁仕上重量11.Text
            Else
                文字 = ""
            End If
        ElseIf INSATUNO = 2 Then
            If Val(Text内壁仕上重量21.Text) > 0 Then
                文字 = Text内壁仕上重量21.Text
            Else
                文字 = ""
            End If
        ElseIf INSATUNO = 3 Then
            If Val(Text内壁仕上重量31.Text) > 0 Then
                文字 = Text内壁仕上重量31.Text
            Else
                文字 = ""
            End If
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 22.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        If INSATUNO = 1 Then
            If Val(Text内壁仕上重量12.Text) > 0 Then
                文字 = Text内壁仕上重量12.Text
            Else
                文字 = ""
            End If
        ElseIf INSATUNO = 2 Then
            If Val(Text内壁仕上重量22.Text) > 0 Then
                文字 = Text内壁仕上重量22.Text
            Else
                文字 = ""
            End If
        ElseIf INSATUNO = 3 Then
            If Val(Text内壁仕上重量32.Text) > 0 Then
                文字 = Text内壁仕上重量32.Text
            Else
                文字 = ""
            End If
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 67.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        If INSATUNO = 1 Then
            If Val(Text内壁仕上重量13.Text) > 0 Then
                文字 = Text内壁仕上重量13.Text
            Else
                文字 = ""
            End If
        ElseIf INSATUNO = 2 Then
            If Val(Text内壁仕上重量23.Text) > 0 Then
                文字 = Text内壁仕上重量23.Text
            Else
                文字 = ""
            End If
        ElseIf INSATUNO = 3 Then
            If Val(Text内壁仕上重量33.Text) > 0 Then
                文字 = Text内壁仕上重量33.Text
            Else
                文字 = ""
            End If
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 112.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        If INSATUNO = 1 Then
            ' Inner-wall unit total, summed the same way as the outer wall's and not rounded.
            Sum = Val(Text内壁仕上重量11.Text) + Val(Text内壁仕上重量12.Text) + Val(Text内壁仕上重量13.Text)
        ElseIf INSATUNO = 2 Then
            Sum = Val(Text内壁仕上重量21.Text) + Val(Text内壁仕上重量22.Text) + Val(Text内壁仕上重量23.Text)
        ElseIf INSATUNO = 3 Then
            Sum = Val(Text内壁仕上重量31.Text) + Val(Text内壁仕上重量32.Text) + Val(Text内壁仕上重量33.Text)
        End If
        文字 = Format(Sum, "0.00")
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 157.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)

        ' These are the same three 45 mm separators as in the outer-wall unit-load row, ending
        ' this grid before the size grid starts.
        g.DrawLine(pns, DX + 45, 縦線y, DX + 45, Y)
        g.DrawLine(pns, DX + 90, 縦線y, DX + 90, Y)
        g.DrawLine(pns, DX + 135, 縦線y, DX + 135, Y)
        縦線y = Y
        Y = Y + 3

        '３行目タイトル
        文字 = "長さ"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 15 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "高さ"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 45 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        ' The heading and unit of the opening column follow this page's inner-wall checkbox. It is
        ' separate from the outer-wall checkbox, so the two blocks on one page can use different
        ' modes.
        If (INSATUNO = 1 AndAlso Check内壁開口面積率1.Checked) OrElse (INSATUNO = 2 AndAlso Check内壁開口面積率2.Checked) OrElse (INSATUNO = 3 AndAlso Check内壁開口面積率3.Checked) Then
            文字 = "１－開口率"
        Else
            文字 = "開口面積"
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 75 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "面積"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 105 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "重量"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 135 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "採用重量"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 165 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 4

        文字 = "(m)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 15 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(m)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 45 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        If (INSATUNO = 1 AndAlso Check内壁開口面積率1.Checked) OrElse (INSATUNO = 2 AndAlso Check内壁開口面積率2.Checked) OrElse (INSATUNO = 3 AndAlso Check内壁開口面積率3.Checked) Then
            文字 = "係数"
        Else
            文字 = "(㎡)"
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 75 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(㎡)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 105 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(kN)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 135 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(kN)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 165 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

        '４行目数値
        If INSATUNO = 1 Then
            文字 = Text内壁長1.Text
        ElseIf INSATUNO = 2 Then
            文字 = Text内壁長2.Text
        ElseIf INSATUNO = 3 Then
            文字 = Text内壁長3.Text
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 15 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        ' Inner walls use the same storey height as the outer walls on the same floor.
        If Kaidate = 0 Then
            Sum = Val(Text地耐力階高１階.Text)
        ElseIf Kaidate = 1 Then
            If INSATUNO = 1 Then
                Sum = Val(Text地耐力階高２階.Text)
            ElseIf INSATUNO = 2 Then
                Sum = Val(Text地耐力階高１階.Text)
            End If
        ElseIf Kaidate = 2 Then
            If INSATUNO = 1 Then
                Sum = Val(Text地耐力階高３階.Text)
            ElseIf INSATUNO = 2 Then
                Sum = Val(Text地耐力階高２階.Text)
            ElseIf INSATUNO = 3 Then
                Sum = Val(Text地耐力階高１階.Text)
            End If
        End If

        文字 = Format(Sum, "0.000")
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 45 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        If INSATUNO = 1 Then
            ' Same ratio/area choice as for the outer walls, read from this page's own checkbox.
            If Check内壁開口面積率1.Checked = True Then
                ' Example: an opening ratio of 0.1 prints 0.90, and a blank ratio prints 1.00.
                Sum = 1 - Val(Text内壁開口率1.Text)
            Else
                Sum = Val(Text内壁開口面積1.Text)
            End If
        ElseIf INSATUNO = 2 Then
            If Check内壁開口面積率2.Checked = True Then
                Sum = 1 - Val(Text内壁開口率2.Text)
            Else
                Sum = Val(Text内壁開口面積2.Text)
            End If
        ElseIf INSATUNO = 3 Then
            If Check内壁開口面積率3.Checked = True Then
                Sum = 1 - Val(Text内壁開口率3.Text)
            Else
                Sum = Val(Text内壁開口面積3.Text)
            End If
        End If
        文字 = Format(Sum, "0.00")
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 75 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        If INSATUNO = 1 Then
            文字 = Text内壁面積1.Text
        ElseIf INSATUNO = 2 Then
            文字 = Text内壁面積2.Text
        ElseIf INSATUNO = 3 Then
            文字 = Text内壁面積3.Text
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 105 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        If INSATUNO = 1 Then
            文字 = Text内壁重量1.Text
        ElseIf INSATUNO = 2 Then
            文字 = Text内壁重量2.Text
        ElseIf INSATUNO = 3 Then
            文字 = Text内壁重量3.Text
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 135 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        '採用重量
        字体 = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)
        If INSATUNO = 1 Then
            文字 = Text内壁採用重量1.Text
        ElseIf INSATUNO = 2 Then
            文字 = Text内壁採用重量2.Text
        ElseIf INSATUNO = 3 Then
            文字 = Text内壁採用重量3.Text
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 165 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ 明朝", 9, FontStyle.Regular)
        ' The inner-wall block closes here without advancing Y. The floor block adds the gap once
        ' it knows a floor is being printed.
        Y = Y + 3
        pns.Width = 0.3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        pns.Width = 0.1
        g.DrawLine(pns, DX + 30, 縦線y, DX + 30, Y)
        g.DrawLine(pns, DX + 60, 縦線y, DX + 60, Y)
        g.DrawLine(pns, DX + 90, 縦線y, DX + 90, Y)
        g.DrawLine(pns, DX + 120, 縦線y, DX + 120, Y)
        g.DrawLine(pns, DX + 150, 縦線y, DX + 150, Y)

        '--------------------------------------------------------------------------
        '床
        '--------------------------------------------------------------------------
        If Kaidate = 0 Then
            ' With a strip foundation, the ground-floor page prints no floor block. The outer
            ' frame is closed down to the current Y and the strip section follows. This matches
            ' the strip formula for the 1st floor at 2903, which leaves out floor weight.
            If Check布基礎概算.Checked = True Then
                ' On the strip path the thick side lines close at the bottom of the inner-wall
                ' block, so the building frame ends there. The strip section then opens its own
                ' frame 3 mm lower.
                pns.Width = 0.3
                g.DrawLine(pns, DX, 線y, DX, Y)
                g.DrawLine(pns, DX + 180, 線y, DX + 180, Y)
                pns.Width = 0.1
                GoTo 布基礎
            Else
                文字 = "１階床"
            End If
        ElseIf Kaidate = 1 Then
            ' Page 1 of a two-storey job is the 2nd floor and always gets a floor block. Only page
            ' 2 can take the strip jump.
            If INSATUNO = 1 Then
                文字 = "２階床"
            End If
            If INSATUNO = 2 Then
                If Check布基礎概算.Checked = True Then
                    pns.Width = 0.3
                    g.DrawLine(pns, DX, 線y, DX, Y)
                    g.DrawLine(pns, DX + 180, 線y, DX + 180, Y)
                    pns.Width = 0.1
                    GoTo 布基礎
                Else
                    文字 = "１階床"
                End If
            End If
        ElseIf Kaidate = 2 Then
            If INSATUNO = 1 Then
                文字 = "３階床"
            End If
            ' With Kaidate 2, pages 1 and 2 are the 3rd and 2nd floors and always print a floor
            ' block. Only page 3 can take the strip jump.
            If INSATUNO = 2 Then
                文字 = "２階床"
            End If
            If INSATUNO = 3 Then
                If Check布基礎概算.Checked = True Then
                    pns.Width = 0.3
                    g.DrawLine(pns, DX, 線y, DX, Y)
                    g.DrawLine(pns, DX + 180, 線y, DX + 180, Y)
                    pns.Width = 0.1
                    GoTo 布基礎
                Else
                    文字 = "１階床"
                End If
            End If
        End If

        ' The inner-wall block closes its frame without advancing Y. The floor block adds that gap
        ' here, after the strip-foundation jumps, because 布基礎 adds its own gap at its start.
        Y = Y + 3
        ' The floor label uses the same left-aligned placement at DX + 5 as the other block
        ' labels.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        If INSATUNO = 1 Then
            ' Floor finish offers options 0 to 2, and option 0 prints nothing.
            If Radio床仕上11.Checked = True Then
                文字 = "：　" & Radio床仕上11.Text
            ElseIf Radio床仕上12.Checked = True Then
                文字 = "：　" & Radio床仕上12.Text
            ElseIf Radio床仕上10.Checked = True Then
                文字 = ""
            End If
        ElseIf INSATUNO = 2 Then
            If Radio床仕上21.Checked = True Then
                文字 = "：　" & Radio床仕上21.Text
            ElseIf Radio床仕上22.Checked = True Then
                文字 = "：　" & Radio床仕上22.Text
            ElseIf Radio床仕上20.Checked = True Then
                文字 = ""
            End If
        ElseIf INSATUNO = 3 Then
            If Radio床仕上31.Checked = True Then
                文字 = "：　" & Radio床仕上31.Text
            ElseIf Radio床仕上32.Checked = True Then
                文字 = "：　" & Radio床仕上32.Text
            ElseIf Radio床仕上30.Checked = True Then
                文字 = ""
            End If
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 30
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        縦線y = Y
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

        '２行目タイトル
        文字 = "床仕上"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        ' The floor table has eight 22.5 mm columns. The text centres 11, 33.5, 56 and so on sit
        ' about a quarter millimetre left of the exact centres.
        X1 = DX + 11 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "床ばり"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        ' The header centres run in 22.5 mm steps, each about a quarter millimetre left of centre:
        ' 11, 33.5, 56, 78.5, 101, 123.5, 146 and 168.5.
        X1 = DX + 33.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "天井"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 56 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "積載荷重"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 78.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "単位荷重計"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 101 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "面積"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 123.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "重量"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 146 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "採用重量"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 168.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 4

        文字 = "(kN/㎡)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 11 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(kN/㎡)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 33.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(kN/㎡)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 56 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(kN/㎡)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 78.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(kN/㎡)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 101 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(㎡)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 123.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(kN)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 146 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(kN)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 168.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

        '４行目数値
        If INSATUNO = 1 Then
            ' Blank or non-positive floor inputs leave their cells empty, as in the wall tables,
            ' but they still enter the unit total as 0.
            If Val(Text床仕上重量11.Text) > 0 Then
                文字 = Text床仕上重量11.Text
            Else
                文字 = ""
            End If
        ElseIf INSATUNO = 2 Then
            If Val(Text床仕上重量21.Text) > 0 Then
                文字 = Text床仕上重量21.Text
            Else
                文字 = ""
            End If
        ElseIf INSATUNO = 3 Then
            If Val(Text床仕上重量31.Text) > 0 Then
                文字 = Text床仕上重量31.Text
            Else
                文字 = ""
            End If
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 11 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        If INSATUNO = 1 Then
            If Val(Text床仕上重量12.Text) > 0 Then
                文字 = Text床仕上重量12.Text
            Else
                文字 = ""
            End If
        ElseIf INSATUNO = 2 Then
            If Val(Text床仕上重量22.Text) > 0 Then
                文字 = Text床仕上重量22.Text
            Else
                文字 = ""
            End If
        ElseIf INSATUNO = 3 Then
            If Val(Text床仕上重量32.Text) > 0 Then
                文字 = Text床仕上重量32.Text
            Else
                文字 = ""
            End If
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 33.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        If INSATUNO = 1 Then
            If Val(Text床仕上重量13.Text) > 0 Then
                文字 = Text床仕上重量13.Text
            Else
                文字 = ""
            End If
        ElseIf INSATUNO = 2 Then
            If Val(Text床仕上重量23.Text) > 0 Then
                文字 = Text床仕上重量23.Text
            Else
                文字 = ""
            End If
        ElseIf INSATUNO = 3 Then
            If Val(Text床仕上重量33.Text) > 0 Then
                文字 = Text床仕上重量33.Text
            Else
                文字 = ""
            End If
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 56 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        If INSATUNO = 1 Then
            ' The live-load cell follows the same rule and is shown only when Val reads it as
            ' positive.
            If Val(Text床積載荷重1.Text) > 0 Then
                文字 = Text床積載荷重1.Text
            Else
                文字 = ""
            End If
        ElseIf INSATUNO = 2 Then
            If Val(Text床積載荷重2.Text) > 0 Then
                文字 = Text床積載荷重2.Text
            Else
                文字 = ""
            End If
        ElseIf INSATUNO = 3 Then
            If Val(Text床積載荷重3.Text) > 0 Then
                文字 = Text床積載荷重3.Text
            Else
                文字 = ""
            End If
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 78.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        If INSATUNO = 1 Then
            ' The floor unit total includes the live load, and this unrounded Sum is reused for
            ' the weight below.
            Sum = Val(Text床仕上重量11.Text) + Val(Text床仕上重量12.Text) + Val(Text床仕上重量13.Text) + Val(Text床積載荷重1.Text)
        ElseIf INSATUNO = 2 Then
            ' Example: 0.40 + 0.15 + 0.20 + 1.80 gives 2.55, printed "2.55". This same Sum is then
            ' multiplied by the area.
            Sum = Val(Text床仕上重量21.Text) + Val(Text床仕上重量22.Text) + Val(Text床仕上重量23.Text) + Val(Text床積載荷重2.Text)
        ElseIf INSATUNO = 3 Then
            Sum = Val(Text床仕上重量31.Text) + Val(Text床仕上重量32.Text) + Val(Text床仕上重量33.Text) + Val(Text床積載荷重3.Text)
        End If
        文字 = Format(Sum, "0.00")
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 101 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        If INSATUNO = 1 Then
            文字 = Text床面積1.Text
        ElseIf INSATUNO = 2 Then
            文字 = Text床面積2.Text
        ElseIf INSATUNO = 3 Then
            文字 = Text床面積3.Text
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 123.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        If INSATUNO = 1 Then
            ' Multiplies the unrounded unit total by the area and then rounds up. Example: 2.35 ×
            ' 40.5 = 95.175 gives 9517.5 + 0.9 = 9518.4, so 95.18.
            Sum = Sum * Val(Text床面積1.Text)
        ElseIf INSATUNO = 2 Then
            Sum = Sum * Val(Text床面積2.Text)
        ElseIf INSATUNO = 3 Then
            Sum = Sum * Val(Text床面積3.Text)
        End If
        ' The threshold is a tenth of a hundredth. 95.171 gives 9517.1 + 0.9 = 9518.0, so 95.18,
        ' while 95.1709 gives 9517.99, Fix 9517, so 95.17. Fix truncates toward zero, so a
        ' negative product is pulled toward zero: −0.505 gives −49.6, then −49, printed −0.49.
        Sum = Fix(Sum * 100 + 0.9) / 100
        文字 = Format(Sum, "0.00")
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 146 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        '採用重量
        字体 = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)
        If INSATUNO = 1 Then
            文字 = Text床採用重量1.Text
        ElseIf INSATUNO = 2 Then
            文字 = Text床採用重量2.Text
        ElseIf INSATUNO = 3 Then
            文字 = Text床採用重量3.Text
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 168.5 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ 明朝", 9, FontStyle.Regular)
        Y = Y + 3
        ' The thick rule ends the floor block. The separators drawn next are thin and start from
        ' the floor grid's 縦線y.
        pns.Width = 0.3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        pns.Width = 0.1
        ' Seven separators divide the eight 22.5 mm floor columns.
        g.DrawLine(pns, DX + 22.5, 縦線y, DX + 22.5, Y)
        g.DrawLine(pns, DX + 45, 縦線y, DX + 45, Y)
        g.DrawLine(pns, DX + 67.5, 縦線y, DX + 67.5, Y)
        g.DrawLine(pns, DX + 90, 縦線y, DX + 90, Y)
        g.DrawLine(pns, DX + 112.5, 縦線y, DX + 112.5, Y)
        g.DrawLine(pns, DX + 135, 縦線y, DX + 135, Y)
        g.DrawLine(pns, DX + 157.5, 縦線y, DX + 157.5, Y)

        ' The ground-floor page is the one where INSATUNO = Kaidate + 1, since page 1 is always
        ' the top floor. It has no balcony, so the frame is closed here and the foundation tables
        ' follow.
        If (INSATUNO = 1 And Kaidate = 0) Or (INSATUNO = 2 And Kaidate = 1) Or (INSATUNO = 3 And Kaidate = 2) Then
            ' The ground-floor page closes its frame sides here, from 線y set under the title down
            ' to the bottom of the floor block.
            pns.Width = 0.3
            g.DrawLine(pns, DX, 線y, DX, Y)
            g.DrawLine(pns, DX + 180, 線y, DX + 180, Y)
            pns.Width = 0.1
        Else
            ' Only upper-floor pages get here. A balcony whose adopted weight is zero, or blank
            ' text read by Val as zero, is not printed. The page then ends with its frame closed.
            Dim flag As Integer
            ' flag = 1 means the balcony is left out and this page ends after its floor block.
            flag = 0
            If Kaidate = 1 Then
                ' With Kaidate 1 only page 1 has a balcony field to test. With Kaidate 2, pages 1
                ' and 2 each test their own field.
                If INSATUNO = 1 And Val(Textバル採用重量1.Text) = 0 Then flag = 1
            ElseIf Kaidate = 2 Then
                If INSATUNO = 1 And Val(Textバル採用重量1.Text) = 0 Then flag = 1
                If INSATUNO = 2 And Val(Textバル採用重量2.Text) = 0 Then flag = 1
            End If
            If flag = 1 Then
                pns.Width = 0.3
                g.DrawLine(pns, DX, 線y, DX, Y)
                g.DrawLine(pns, DX + 180, 線y, DX + 180, Y)
                pns.Width = 0.1
                ' The GoTo goes straight to the Dispose under 終了, skipping the balcony, foundation
                ' and bearing tables.
                GoTo 終了
            End If
            ' The floor block also closed without advancing Y, so the gap is added here before the
            ' balcony label.
            Y = Y + 3
            'バルコニー
            If Kaidate = 1 Then
                ' Kaidate 1 page 1 prints the 2nd-floor balcony. Kaidate 2 page 1 prints the
                ' 3rd-floor balcony and page 2 the 2nd-floor balcony.
                If INSATUNO = 1 Then 文字 = "２階バルコニー"
            ElseIf Kaidate = 2 Then
                If INSATUNO = 1 Then 文字 = "３階バルコニー"
                If INSATUNO = 2 Then 文字 = "２階バルコニー"
            End If

            sz = g.MeasureString(文字, 字体, 1000, StrFor)
            X1 = DX + 5
            Y1 = Y - (sz.Height / 2)
            g.DrawString(文字, 字体, Brushes.Black, X1, Y1)
            Y = Y + 3
            縦線y = Y
            g.DrawLine(pns, DX, Y, DX + 180, Y)
            Y = Y + 3

            '２行目タイトル
            文字 = "床荷重"
            ' The balcony grid reuses the six 30 mm cells centred at 15, 45, 75, 105, 135 and 165.
            sz = g.MeasureString(文字, 字体, 1000, StrFor)
            X1 = DX + 15 - (sz.Width / 2)
            Y1 = Y - (sz.Height / 2)
            g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

            文字 = "積載荷重"
            sz = g.MeasureString(文字, 字体, 1000, StrFor)
            X1 = DX + 45 - (sz.Width / 2)
            Y1 = Y - (sz.Height / 2)
            g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

            文字 = "単位荷重計"
            sz = g.MeasureString(文字, 字体, 1000, StrFor)
            X1 = DX + 75 - (sz.Width / 2)
            Y1 = Y - (sz.Height / 2)
            g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

            文字 = "面積"
            sz = g.MeasureString(文字, 字体, 1000, StrFor)
            X1 = DX + 105 - (sz.Width / 2)
            Y1 = Y - (sz.Height / 2)
            g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

            文字 = "重量"
            sz = g.MeasureString(文字, 字体, 1000, StrFor)
            X1 = DX + 135 - (sz.Width / 2)
            Y1 = Y - (sz.Height / 2)
            g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

            文字 = "採用重量"
            sz = g.MeasureString(文字, 字体, 1000, StrFor)
            X1 = DX + 165 - (sz.Width / 2)
            Y1 = Y - (sz.Height / 2)
            g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

            Y = Y + 4

            文字 = "(kN/㎡)"
            sz = g.MeasureString(文字, 字体, 1000, StrFor)
            X1 = DX + 15 - (sz.Width / 2)
            Y1 = Y - (sz.Height / 2)
            g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

            文字 = "(kN/㎡)"
            sz = g.MeasureString(文字, 字体, 1000, StrFor)
            X1 = DX + 45 - (sz.Width / 2)
            Y1 = Y - (sz.Height / 2)
            g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

            文字 = "(kN/㎡)"
            sz = g.MeasureString(文字, 字体, 1000, StrFor)
            X1 = DX + 75 - (sz.Width / 2)
            Y1 = Y - (sz.Height / 2)
            g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

            文字 = "(㎡)"
            sz = g.MeasureString(文字, 字体, 1000, StrFor)
            X1 = DX + 105 - (sz.Width / 2)
            Y1 = Y - (sz.Height / 2)
            g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

            文字 = "(kN)"
            sz = g.MeasureString(文字, 字体, 1000, StrFor)
            X1 = DX + 135 - (sz.Width / 2)
            Y1 = Y - (sz.Height / 2)
            g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

            文字 = "(kN)"
            sz = g.MeasureString(文字, 字体, 1000, StrFor)
            X1 = DX + 165 - (sz.Width / 2)
            Y1 = Y - (sz.Height / 2)
            g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

            Y = Y + 3
            g.DrawLine(pns, DX, Y, DX + 180, Y)
            Y = Y + 3

            '５行目数値
            If INSATUNO = 1 Then
                ' Only pages 1 and 2 are handled here, which matches the flag test above: no
                ' balcony field is checked for page 3.
                If Val(Textバル荷重1.Text) > 0 Then
                    文字 = Textバル荷重1.Text
                Else
                    文字 = ""
                End If
            ElseIf INSATUNO = 2 Then
                If Val(Textバル荷重2.Text) > 0 Then
                    文字 = Textバル荷重2.Text
                Else
                    文字 = ""
                End If
            End If
            sz = g.MeasureString(文字, 字体, 1000, StrFor)
            X1 = DX + 15 - (sz.Width / 2)
            Y1 = Y - (sz.Height / 2)
            g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

            If INSATUNO = 1 Then
                If Val(Textバル積載1.Text) > 0 Then
                    文字 = Textバル積載1.Text
                Else
                    文字 = ""
                End If
            ElseIf INSATUNO = 2 Then
                If Val(Textバル積載2.Text) > 0 Then
                    文字 = Textバル積載2.Text
                Else
                    文字 = ""
                End If
            End If
            sz = g.MeasureString(文字, 字体, 1000, StrFor)
            X1 = DX + 45 - (sz.Width / 2)
            Y1 = Y - (sz.Height / 2)
            g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

            If INSATUNO = 1 Then
                ' The balcony unit total is kept in Sum for the weight step below.
                Sum = Val(Textバル荷重1.Text) + Val(Textバル積載1.Text)
            ElseIf INSATUNO = 2 Then
                ' Example: a floor load of 1.8 plus a live load of 1.8 gives 3.60. With an area of
                ' 4.2 that becomes the 15.12 in the rounding example below.
                Sum = Val(Textバル荷重2.Text) + Val(Textバル積載2.Text)
            End If
            文字 = Format(Sum, "0.00")
            sz = g.MeasureString(文字, 字体, 1000, StrFor)
            X1 = DX + 75 - (sz.Width / 2)
            Y1 = Y - (sz.Height / 2)
            g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

            If INSATUNO = 1 Then
                文字 = Textバル面積1.Text
            ElseIf INSATUNO = 2 Then
                文字 = Textバル面積2.Text
            End If
            sz = g.MeasureString(文字, 字体, 1000, StrFor)
            X1 = DX + 105 - (sz.Width / 2)
            Y1 = Y - (sz.Height / 2)
            g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

            If INSATUNO = 1 Then
                Sum = Sum * Val(Textバル面積1.Text)
            ElseIf INSATUNO = 2 Then
                Sum = Sum * Val(Textバル面積2.Text)
            End If
            ' Balcony weight = (floor load + live load) × area, rounded up the same way. Example:
            ' 3.6 × 4.2 = 15.12 stays 15.12, because the 0.9 tolerance keeps it from becoming
            ' 15.13.
            Sum = Fix(Sum * 100 + 0.9) / 100
            文字 = Format(Sum, "0.00")
            sz = g.MeasureString(文字, 字体, 1000, StrFor)
            X1 = DX + 135 - (sz.Width / 2)
            Y1 = Y - (sz.Height / 2)
            g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

            '採用重量
            字体 = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)
            If INSATUNO = 1 Then
                文字 = Textバル採用重量1.Text
            ElseIf INSATUNO = 2 Then
                文字 = Textバル採用重量2.Text
            End If
            sz = g.MeasureString(文字, 字体, 1000, StrFor)
            X1 = DX + 165 - (sz.Width / 2)
            Y1 = Y - (sz.Height / 2)
            g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

            字体 = New Font("ＭＳ 明朝", 9, FontStyle.Regular)
            Y = Y + 3
            ' This thick rule is both the balcony's bottom and, with the thick sides drawn next,
            ' the bottom of the page's building frame.
            pns.Width = 0.3
            g.DrawLine(pns, DX, Y, DX + 180, Y)
            ' Balcony pages always end after this block, so the outer frame's thick side lines are
            ' closed here.
            g.DrawLine(pns, DX, 線y, DX, Y)
            g.DrawLine(pns, DX + 180, 線y, DX + 180, Y)
            pns.Width = 0.1
            g.DrawLine(pns, DX + 30, 縦線y, DX + 30, Y)
            g.DrawLine(pns, DX + 60, 縦線y, DX + 60, Y)
            g.DrawLine(pns, DX + 90, 縦線y, DX + 90, Y)
            g.DrawLine(pns, DX + 120, 縦線y, DX + 120, Y)
            g.DrawLine(pns, DX + 150, 縦線y, DX + 150, Y)

            ' For the valid page numbers this is true on every upper-floor page. Upper pages
            ' therefore stop after the balcony, and the foundation and bearing tables appear only
            ' on the ground-floor page.
            If (INSATUNO = 1 And Kaidate = 1) Or (INSATUNO <= 2 And Kaidate = 2) Then
                GoTo 終了
            End If
        End If

        ' Ground-floor page with a strip foundation: the mat section is skipped.
        If Check布基礎概算.Checked = True Then
            GoTo 布基礎
        End If
        ' 線y starts a new outer frame for the mat-foundation table.
        Y = Y + 3
        線y = Y
        ' A 3 mm gap separates the closed building frame from this new thick frame for the mat
        ' foundation.
        pns.Width = 0.3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        pns.Width = 0.1
        Y = Y + 3

        '５行目ベタ基礎
        文字 = "ベタ基礎"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "コンクリート単位荷重： " & Textベタ基礎コン重.Text & " kN/m3"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        ' The concrete unit load starts at DX + 90, in the right half, on the same row as the
        ' "ベタ基礎" label.
        X1 = DX + 90
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        縦線y = Y
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

        '３行目タイトル
        文字 = "名称"
        ' The name column has no unit. The units on the second header line sit under thickness,
        ' height, length, weight and adopted weight.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 15 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "厚さ"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 45 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "高さ"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 75 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "長さ"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 105 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "重量"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 135 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "採用重量"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 165 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 4

        文字 = "(m)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 45 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(m)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 75 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(m)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 105 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(kN)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 135 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(kN)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 165 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

        '外周立上り
        文字 = "外周立上り"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        ' Each rise row lists its thickness, height, length and weight at fixed X positions in the
        ' 30 mm cells.
        X1 = DX + 15 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Textベタ基礎外立厚.Text
        文字 = Space(9 - Len(文字)) & 文字
        ' Space(9 - Len) pads on the left to nine characters, so "0.15" gets five spaces in front.
        ' Text longer than nine characters makes the count negative, and Space then raises an
        ' ArgumentException that ends the print.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        ' Values in this table are left-placed, padded strings at fixed X positions, not centred
        ' like the upper tables.
        X1 = DX + 33
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Textベタ基礎外立高.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        ' The height sits at DX + 63, the length at DX + 95 and the weight at DX + 125. Each is 3
        ' to 5 mm right of its cell's left edge.
        X1 = DX + 63
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Textベタ基礎外立長.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 95
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Textベタ基礎外立重.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 125
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ 明朝", 8, FontStyle.Regular)
        文字 = "重量計"
        ' The 8-pt font lets the label and the total share one merged cell. The label sits at Y
        ' and the value at Y + 3, on the hidden border between the two rows.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        ' The total of both rise weights is read from Textベタ基礎合計重量. It is not added up here from
        ' the two rise rows.
        X1 = DX + 165 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Textベタ基礎合計重量.Text
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 165 - (sz.Width / 2)
        Y1 = Y + 3 - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ 明朝", 9, FontStyle.Regular)
        Y = Y + 3
        ' This line stops at DX + 150. The adopted-weight column therefore stays one cell across
        ' both rise rows and holds the label and total drawn above.
        g.DrawLine(pns, DX, Y, DX + 150, Y)
        Y = Y + 3

        '内部立上り
        文字 = "内部立上り"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 15 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Textベタ基礎内立厚.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 33
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Textベタ基礎内立高.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 63
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Textベタ基礎内立長.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 95
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Textベタ基礎内立重.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 125
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        ' Like the outer-rise rule, this one stops at DX + 150. The adopted-weight cell therefore
        ' stays open down through the mat row.
        g.DrawLine(pns, DX, Y, DX + 150, Y)

        ' The DX + 90 separator runs only down to the rise rows. The mat row below centres its
        ' area text on X = 90, so its later separators leave 90 out.
        g.DrawLine(pns, DX + 90, 縦線y, DX + 90, Y)

        '６行目ベタ基礎
        Y = Y + 3

        文字 = "ベタ基礎"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 15 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Textベタ基礎厚.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        ' The mat thickness is placed at DX + 35, 2 mm right of the rise thicknesses. The mat row
        ' has no height or length.
        X1 = DX + 35
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "面積(㎡)： " & Textベタ基礎面.Text
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        ' The area text is centred on DX + 90, across the cell that has no separator in this row.
        X1 = DX + 90 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Textベタ基礎重.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        ' The mat weight goes in the same weight column as the rise weights, padded the same way.
        X1 = DX + 125
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)

        文字 = Textベタ基礎採用重量.Text
        ' The adopted mat weight is printed in Gothic in the merged right-hand cell on the mat
        ' row, below the rise total.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 165 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ 明朝", 9, FontStyle.Regular)
        Y = Y + 3
        ' The thick bottom and both thick sides close the mat frame from its own 線y.
        pns.Width = 0.3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        g.DrawLine(pns, DX, 線y, DX, Y)
        g.DrawLine(pns, DX + 180, 線y, DX + 180, Y)
        pns.Width = 0.1
        ' These four separators run from the header row down through the mat row. The separator at
        ' 90 was drawn on its own, only as far as the rise rows.
        g.DrawLine(pns, DX + 30, 縦線y, DX + 30, Y)
        g.DrawLine(pns, DX + 60, 縦線y, DX + 60, Y)
        g.DrawLine(pns, DX + 120, 縦線y, DX + 120, Y)
        g.DrawLine(pns, DX + 150, 縦線y, DX + 150, Y)

        ' A new outer frame starts for the bearing-capacity table, so 線y is reset.
        Y = Y + 3
        線y = Y
        ' A 3 mm gap separates the mat frame from the bearing-capacity frame.
        pns.Width = 0.3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        pns.Width = 0.1
        Y = Y + 3

        '--------------------------------------------------------------------------
        'ベタ基礎必要地耐力
        '--------------------------------------------------------------------------
        文字 = "ベタ基礎用概算必要地耐力"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        縦線y = Y
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

        文字 = "部　　　位"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 60 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "重量(kN)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 135 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "床面積(㎡)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 165 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

        ' The floor rows fall through from the top down: Kaidate 2 prints the 3rd, 2nd and 1st
        ' rows, Kaidate 1 starts at the 2nd, and Kaidate 0 prints only the 1st.
        If Kaidate = 0 Then GoTo 地耐力１階
        If Kaidate = 1 Then GoTo 地耐力２階
        文字 = "３階"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ 明朝", 6, FontStyle.Regular)
        文字 = "3階外壁重量+3階内壁重量+3階床重量"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        ' The formula text is printed at 6 pt so it fits between the floor label and the weight
        ' column.
        X1 = DX + 20
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ 明朝", 9, FontStyle.Regular)
        文字 = Text地耐力重量3.Text
        文字 = Space(9 - Len(文字)) & 文字
        ' Weight and floor area are padded like the foundation values and placed at DX + 125 and
        ' DX + 155.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 125
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Text地耐力床面3.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 155
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

地耐力２階:
        文字 = "２階"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ 明朝", 6, FontStyle.Regular)
        ' With Kaidate 2 the 2nd-floor formula adds the 3rd-floor balcony weight, the balcony
        ' printed on page 1 of a three-storey job.
        If Kaidate = 0 Then
        ElseIf Kaidate = 1 Then
            文字 = "2階外壁重量+2階内壁重量+2階床重量"
        ElseIf Kaidate = 2 Then
            文字 = "2階外壁重量+2階内壁重量+2階床重量+3階ﾊﾞﾙｺﾆｰ重量"
        End If

        ' The formula text is printed in 6 pt at DX + 20. The font goes back to 9 pt before the
        ' values.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 20
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ 明朝", 9, FontStyle.Regular)
        文字 = Text地耐力重量2.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 125
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Text地耐力床面2.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 155
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

地耐力１階:
        文字 = "１階"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ 明朝", 6, FontStyle.Regular)
        ' On the mat path each 1st-floor formula ends with the 1st-floor floor weight. Kaidate 1
        ' and 2 also name the roof and balcony weights from the floors above.
        If Kaidate = 0 Then
            文字 = "R階屋根重量+1階外壁重量+1階内壁重量+1階床重量"
        ElseIf Kaidate = 1 Then
            文字 = "R階屋根重量+1階屋根重量+2階ﾊﾞﾙｺﾆｰ重量+1階外壁重量+1階内壁重量+1階床重量"
        ElseIf Kaidate = 2 Then
            文字 = "各屋根重量+各階ﾊﾞﾙｺﾆｰ重量+1階外壁重量+1階内壁重量+1階床重量"
        End If

        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 20
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ 明朝", 9, FontStyle.Regular)
        文字 = Text地耐力重量1.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 125
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Text地耐力床面1.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 155
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

        '基礎
        文字 = "基礎"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Text地耐力重量0.Text
        文字 = Space(9 - Len(文字)) & 文字
        ' The foundation row has only a weight, read from Text地耐力重量0, and its floor-area cell is
        ' struck out.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 125
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        ' A diagonal line strikes out the floor-area cell of the foundation row, because no area
        ' goes with the foundation weight.
        g.DrawLine(pns, DX + 150, Y, DX + 180, Y - 6)
        Y = Y + 3

        '合計
        文字 = "合計"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Text地耐力重量計.Text
        文字 = Space(9 - Len(文字)) & 文字
        ' The total weight is the field Text地耐力重量計. It is not a sum formed here from the rows
        ' above.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 125
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        pns.Width = 0.3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        pns.Width = 0.1
        ' Same strike-out for the floor-area cell of the total row. It is drawn after the thick
        ' bottom line so that it ends on that line.
        g.DrawLine(pns, DX + 150, Y, DX + 180, Y - 6)

        ' The separators at 120 and 150 run from just under the table title down to the thick
        ' bottom, through the header, floor, foundation and total rows.
        g.DrawLine(pns, DX + 120, 縦線y, DX + 120, Y)
        g.DrawLine(pns, DX + 150, 縦線y, DX + 150, Y)

        Y = Y + 3

        文字 = "必要地耐力"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        ' 縦線y now marks the top of the result rows, whose only separator is at 150.
        Y = Y + 3
        縦線y = Y
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

        文字 = "平家部分"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ 明朝", 6, FontStyle.Regular)

        文字 = "（１階重量＋基礎重量）／１階床面積"
        ' The formula text starts at DX + 35 in 6-pt type, between the row label and the result
        ' column.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 35
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)
        ' The single-storey value is printed only when the 1st-floor and 2nd-floor areas differ.
        ' The compare is numeric through Val, so "50" and "50.0" count as equal. When they are
        ' equal, the footnote at 2495 is printed instead.
        If Val(Text地耐力床面1.Text) <> Val(Text地耐力床面2.Text) Then
            文字 = Text地耐力平家.Text
            文字 = Space(8 - Len(文字)) & 文字 & " kN/㎡"
            ' Example: "12.34" is padded with three spaces to eight characters and followed by "
            ' kN/㎡".
            sz = g.MeasureString(文字, 字体, 1000, StrFor)
            ' The result is placed at DX + 151 with its unit attached, so it runs across the
            ' floor-area column.
            X1 = DX + 151
            Y1 = Y - (sz.Height / 2)
            g.DrawString(文字, 字体, Brushes.Black, X1, Y1)
        End If

        字体 = New Font("ＭＳ 明朝", 9, FontStyle.Regular)
        ' A single-storey building has only the single-storey result, so the "other part" row and
        ' its separator are skipped.
        If Kaidate = 0 Then GoTo 合計1
        ' A thin rule separates the single-storey row from the "その他部分" row.
        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

        文字 = "その他部分"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ 明朝", 6, FontStyle.Regular)
        ' The formula names a 3rd-floor term only when Kaidate is 2.
        If Kaidate = 1 Then
            文字 = "平家部地耐力＋2階重量／2階床面積"
        ElseIf Kaidate = 2 Then
            文字 = "平家部地耐力＋2階重量／2階床面積＋3階重量／3階床面積"
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 35
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)
        文字 = Text地耐力その他.Text
        文字 = Space(8 - Len(文字)) & 文字 & " kN/㎡"
        ' The same padding to eight characters plus the unit as for the single-storey value, in
        ' Gothic.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 151
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ 明朝", 9, FontStyle.Regular)

合計1:
        ' 合計1 is reached by falling through or by the jump for single-storey buildings. In both
        ' cases Y is the centre of the last result row printed.
        Y = Y + 3
        pns.Width = 0.3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        g.DrawLine(pns, DX, 線y, DX, Y)
        g.DrawLine(pns, DX + 180, 線y, DX + 180, Y)
        pns.Width = 0.1
        ' The one separator at 150 splits formula from result across the result rows, starting at
        ' 縦線y.
        g.DrawLine(pns, DX + 150, 縦線y, DX + 150, Y)

        ' This test is the exact opposite of the one guarding the single-storey value, so that row
        ' shows either the value or this note. With Kaidate 0 and a blank 2nd-floor box, Val reads
        ' 0 and the note appears only when the 1st-floor area also reads 0.
        If Val(Text地耐力床面1.Text) = Val(Text地耐力床面2.Text) Then
            字体 = New Font("ＭＳ 明朝", 6, FontStyle.Regular)
            文字 = "※１階と２階の床面積が同じなので、平家部分の数値は省略します。"
            sz = g.MeasureString(文字, 字体, 1000, StrFor)
            X1 = DX + 112
            ' The footnote is printed 3 mm below the closed frame, outside it.
            Y1 = Y + 3 - (sz.Height / 2)
            g.DrawString(文字, 字体, Brushes.Black, X1, Y1)
            字体 = New Font("ＭＳ 明朝", 9, FontStyle.Regular)
        End If

終了:
        ' This method disposes the Graphics it was given, on both the mat and the strip path. The
        ' caller must not draw on g after the call. The code below this point is reached only
        ' through GoTo 布基礎.
        g.Dispose()
        ' Exit Sub stops the mat path so that it does not run on into the strip section below.
        Exit Sub
        '----------------------------------------------------------------------
        '   布基礎
        '----------------------------------------------------------------------
布基礎:
        字体 = New Font("ＭＳ 明朝", 9, FontStyle.Regular)

        ' The strip section starts its own outer frame, so 線y is reset.
        Y = Y + 3
        線y = Y
        ' The strip frame starts 3 mm below wherever the jump came from, with a thick top rule.
        pns.Width = 0.3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        pns.Width = 0.1
        Y = Y + 3

        文字 = "布基礎"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "コンクリート単位荷重"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        ' The unit-load labels start at DX + 90 and their values at DX + 135, one pair on each
        ' line of this two-line cell.
        X1 = DX + 90
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "： " & Text布基礎コン重.Text & " kN/m3"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 135
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        ' The second unit-load line shares the cell above, which makes this header row 10 mm high.
        Y = Y + 4

        文字 = "土＋コンクリート単位荷重 "
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 90
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "： " & Text布基礎土コン重.Text & " kN/m3"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 135
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        ' 縦線y is set under the two-line header. The separators drawn after the last strip row
        ' start here.
        Y = Y + 3
        縦線y = Y
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

        '３行目立上り壁厚
        文字 = "立上り壁厚"
        ' Left half of each strip row: a caption at DX + 5, its unit centred at DX + 50 and the
        ' padded value at DX + 63.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(m)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 50 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Text布基礎立壁厚.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 63
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "名　称"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        ' Right half: a name centred at DX + 105, a padded length at DX + 125 and a padded weight
        ' at DX + 155.
        X1 = DX + 105 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "長さ(m)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 135 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "重量(kN)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 165 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

        '５行目立上り壁高 GL上
        文字 = "立上り壁高 GL上"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(m)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 50 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Text布基礎立壁高1.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 63
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "平家部基礎"
        ' The three named rows list the single-storey, two-storey and unspecified foundation
        ' lengths and weights, each read from its own field.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 105 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Text布基礎平家長.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 125
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Text布基礎平家重.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 155
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

        '６行目根入深さ GL下
        文字 = "根入深さ GL下"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(m)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 50 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Text布基礎立壁高2.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 63
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "２階建部基礎"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 105 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Text布基礎２階長.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 125
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Text布基礎２階重.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 155
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

        '７行目ベース巾
        文字 = "ベース巾"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(m)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 50 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Text布基礎ベース巾.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 63
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "指定なし基礎"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 105 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Text布基礎無し長.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 125
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Text布基礎無し重.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 155
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        ' The DX + 120 separator is drawn only over the rows that have a length column. The
        ' unit-load row below has no separator at 120.
        g.DrawLine(pns, DX + 120, 縦線y, DX + 120, Y)
        Y = Y + 3

        '８行目基礎単位荷重
        文字 = "布基礎単位荷重"
        ' The last row shows the unit load per metre on the left and the total weight on the
        ' right, with no length.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(kN/m)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 50 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Text布基礎単位重.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 63
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "合　　計"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 105 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)
        文字 = Text布基礎合計重.Text
        文字 = Space(9 - Len(文字)) & 文字
        ' The total strip weight is read from Text布基礎合計重 and printed in Gothic.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 155
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ 明朝", 9, FontStyle.Regular)
        Y = Y + 3
        pns.Width = 0.3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        g.DrawLine(pns, DX, 線y, DX, Y)
        g.DrawLine(pns, DX + 180, 線y, DX + 180, Y)
        pns.Width = 0.1
        ' The separators at 60, 89.5, 90 and 150 run through every strip row. The one at 120 was
        ' drawn only down to the row above.
        g.DrawLine(pns, DX + 60, 縦線y, DX + 60, Y)
        ' Two lines half a millimetre apart form a double rule between the input block on the left
        ' and the name/length/weight block on the right.
        g.DrawLine(pns, DX + 89.5, 縦線y, DX + 89.5, Y)
        g.DrawLine(pns, DX + 90, 縦線y, DX + 90, Y)
        g.DrawLine(pns, DX + 150, 縦線y, DX + 150, Y)

        ' The strip bearing table gets its own frame, 3 mm below the strip frame.
        Y = Y + 3
        線y = Y
        pns.Width = 0.3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        pns.Width = 0.1
        Y = Y + 3

        '--------------------------------------------------------------------------
        '布基礎用概算必要地耐力
        '--------------------------------------------------------------------------
        文字 = "布基礎用概算必要地耐力"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        縦線y = Y
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

        文字 = "部　　　位"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 60 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "重量(kN)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 135 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "床面積(㎡)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 165 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

        ' Same top-down fall-through of floor rows as in the mat-foundation table.
        If Kaidate = 0 Then GoTo 地耐力１階布
        If Kaidate = 1 Then GoTo 地耐力２階布
        文字 = "３階"
        ' The 3rd-floor row matches the mat table's, with the same weight and area fields.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ 明朝", 6, FontStyle.Regular)
        文字 = "3階外壁重量+3階内壁重量+3階床重量"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 20
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ 明朝", 9, FontStyle.Regular)
        文字 = Text地耐力重量3.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 125
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Text地耐力床面3.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 155
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

地耐力２階布:
        文字 = "２階"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ 明朝", 6, FontStyle.Regular)
        If Kaidate = 0 Then
        ElseIf Kaidate = 1 Then
            文字 = "2階外壁重量+2階内壁重量+2階床重量"
        ElseIf Kaidate = 2 Then
            文字 = "2階外壁重量+2階内壁重量+2階床重量+3階ﾊﾞﾙｺﾆｰ重量"
        End If

        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 20
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ 明朝", 9, FontStyle.Regular)
        文字 = Text地耐力重量2.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 125
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Text地耐力床面2.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 155
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

地耐力１階布:
        文字 = "１階"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ 明朝", 6, FontStyle.Regular)
        ' The strip-foundation formula for the 1st floor has no floor weight term, which matches
        ' the floor block that is skipped at 1406.
        If Kaidate = 0 Then
            文字 = "R階屋根重量+1階外壁重量+1階内壁重量"
        ElseIf Kaidate = 1 Then
            文字 = "R階屋根重量+1階屋根重量+2階ﾊﾞﾙｺﾆｰ重量+1階外壁重量+1階内壁重量"
        ElseIf Kaidate = 2 Then
            文字 = "各屋根重量+各階ﾊﾞﾙｺﾆｰ重量+1階外壁重量+1階内壁重量"
        End If

        ' The formula text is again placed at DX + 20 in 6 pt.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 20
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ 明朝", 9, FontStyle.Regular)
        文字 = Text地耐力重量1.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 125
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Text地耐力床面1.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 155
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

        '基礎
        文字 = "基礎"
        ' The foundation weight comes from Text地耐力重量0, the same field the mat table prints.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Text地耐力重量0.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 125
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        ' Strikes out the floor-area cell of the foundation row, as in the mat table.
        g.DrawLine(pns, DX + 150, Y, DX + 180, Y - 6)
        Y = Y + 3

        '合計
        文字 = "合計"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Text地耐力重量計.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 125
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        pns.Width = 0.3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        pns.Width = 0.1
        ' Strikes out the floor-area cell of the total row after the thick bottom rule.
        g.DrawLine(pns, DX + 150, Y, DX + 180, Y - 6)
        ' These separators close the upper grid before 縦線y moves down to start the strip-result
        ' grid.
        g.DrawLine(pns, DX + 120, 縦線y, DX + 120, Y)
        g.DrawLine(pns, DX + 150, 縦線y, DX + 150, Y)

        縦線y = Y
        ' The result header begins straight under the thick rule, with no new thick top. The
        ' result grid shares the frame from 線y.
        Y = Y + 3

        文字 = "部　　位"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "建物平均重量"
        ' Result columns: average building weight at 75, building weight at 105, strip length at
        ' 135 and required bearing at 165.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 75 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "建物重量"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 105 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "布基礎長"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 135 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "必要地耐力"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 165 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        ' Second line of the two-line header: the units under each heading.
        Y = Y + 4

        文字 = "基礎以外 (kN/㎡)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 75 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "基礎含む (kN)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 105 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(m)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 135 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = "(kN/㎡)"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 165 - (sz.Width / 2)
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

        ' On pages 2 and 3 a zero adopted roof weight skips the single-storey row entirely, with
        ' no separator line, and goes straight to the multi-storey row. Page 1 is not tested here.
        If INSATUNO = 2 Then
            If Val(Text屋根採用重量2.Text) = 0 Then
                ' When this jump is taken, Y stays at this row's centre. The multi-storey row is
                ' then drawn where the single-storey row would have been.
                GoTo 屋根採用なし
            End If
        ElseIf INSATUNO = 3 Then
            If Val(Text屋根採用重量3.Text) = 0 Then
                GoTo 屋根採用なし
            End If
        End If

        '屋根を採用する場合は以下を表示する
        文字 = "平家部分"
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        ' When the 1st-floor and 2nd-floor areas are equal on a multi-storey building, the
        ' single-storey row keeps its label but its values stay empty. The footnote at 3152
        ' explains this.
        If Kaidate > 0 And Val(Text地耐力床面1.Text) = Val(Text地耐力床面2.Text) Then
            ' The jump also skips the switch to Gothic, so the font stays 9-pt Mincho for the next
            ' row.
            GoTo 平家採用なし
        End If

        文字 = Text布地耐力平家均.Text
        文字 = Space(9 - Len(文字)) & 文字
        ' The values at DX + 63, 95, 125 and 155 fall in the cells between the separators at 60,
        ' 90, 120 and 150.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 63
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Text布地耐力平家重.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 95
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Text布地耐力平家長.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 125
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)

        文字 = Text布必要地耐力平家.Text
        文字 = Space(9 - Len(文字)) & 文字
        ' The required bearing is printed in Gothic, like the other adopted results, and the font
        ' then goes back to Mincho.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 155
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ 明朝", 9, FontStyle.Regular)

平家採用なし:
        ' A single-storey building has no multi-storey row, so the jump goes straight to closing
        ' the frame.
        If Kaidate = 0 Then GoTo その他採用なし
        ' A thin rule and another 3 mm step put the next row's centre 6 mm lower.
        Y = Y + 3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        Y = Y + 3

屋根採用なし:
        ' The multi-storey label names two storeys for Kaidate 1 and three for Kaidate 2.
        If Kaidate = 1 Then
            文字 = "２階建部分"
        ElseIf Kaidate = 2 Then
            文字 = "３階建部分"
        End If
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 5
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Text布地耐力その他均.Text
        文字 = Space(9 - Len(文字)) & 文字
        ' The same four columns as the single-storey row, read from the その他 fields.
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 63
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Text布地耐力その他重.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 95
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        文字 = Text布地耐力その他長.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 125
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ ゴシック", 9, FontStyle.Regular)

        文字 = Text布必要地耐力その他.Text
        文字 = Space(9 - Len(文字)) & 文字
        sz = g.MeasureString(文字, 字体, 1000, StrFor)
        X1 = DX + 155
        Y1 = Y - (sz.Height / 2)
        g.DrawString(文字, 字体, Brushes.Black, X1, Y1)

        字体 = New Font("ＭＳ 明朝", 9, FontStyle.Regular)

その他採用なし:
        Y = Y + 3
        ' The thick bottom and both thick sides close the strip bearing frame from its own 線y.
        pns.Width = 0.3
        g.DrawLine(pns, DX, Y, DX + 180, Y)
        g.DrawLine(pns, DX, 線y, DX, Y)
        g.DrawLine(pns, DX + 180, 線y, DX + 180, Y)
        pns.Width = 0.1
        ' The separators at 60, 90, 120 and 150 span all the result rows that were printed,
        ' however many rows the jumps skipped.
        g.DrawLine(pns, DX + 60, 縦線y, DX + 60, Y)
        g.DrawLine(pns, DX + 90, 縦線y, DX + 90, Y)
        g.DrawLine(pns, DX + 120, 縦線y, DX + 120, Y)
        g.DrawLine(pns, DX + 150, 縦線y, DX + 150, Y)
        ' Same footnote as on the mat path, under the same numeric area comparison.
        If Val(Text地耐力床面1.Text) = Val(Text地耐力床面2.Text) Then
            字体 = New Font("ＭＳ 明朝", 6, FontStyle.Regular)
            文字 = "※１階と２階の床面積が同じなので、平家部分の数値は省略します。"
            ' The note is placed at DX + 112 in 6 pt, centred 3 mm below the thick bottom.
            sz = g.MeasureString(文字, 字体, 1000, StrFor)
            X1 = DX + 112
            Y1 = Y + 3 - (sz.Height / 2)
            g.DrawString(文字, 字体, Brushes.Black, X1, Y1)
            字体 = New Font("ＭＳ 明朝", 9, FontStyle.Regular)
        End If

        ' End of the strip-foundation path. g is disposed here as well, so the caller always gets
        ' back a disposed Graphics, whichever foundation type was printed.
        g.Dispose()

    End Sub

End Class
