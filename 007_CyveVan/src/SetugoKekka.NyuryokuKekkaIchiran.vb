' Draws an input-summary sheet onto a bitmap shown in PictureBox1. It is a fixed-layout table of
' drawing element kinds, and each row is marked when the current CAD data holds at least one
' element of that kind. The routine first scans CadData rows 1 to LineCount and turns the kind
' codes and the column-5 text into flags in the Kaby array. It then draws a wall-quantity table
' whose rows read those flags and the XSinCount, YSinCount, NanameSinCount and JusokuCount
' counters. A second, performance-display table is drawn below only when TaiSinTokyu and
' TaiHuTokyu are not both 1, and the control is finally trimmed to the height actually used.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Math

Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing. All input comes from class-level state (CadData,
    ''' LineCount, the counters and the grade values), and all output goes into PictureBox1.Image,
    ''' which is replaced on every call.
    ''' </summary>
    Private Sub NyuryokuKekkaIchiran()
        Dim bmp As Bitmap
        Dim g As Graphics
        Dim F As Font
        Dim i As Integer
        ' p1 is the running vertical centre of the current row, p2 the top of the outer frame and
        ' p3 the top of the column dividers for the table being drawn. Being Object, they hold
        ' boxed Integers, so the arithmetic and the DrawLine calls that use them are bound at run
        ' time.
        Dim p1, p2, p3 As Object
        Dim str1, str2, str3 As String     '表示文字列
        ' Slot meanings are fixed by the scan below. Slots 0 to 14 feed the first table, slots 20
        ' to 25, 31 and 32 feed the second table, and no other slot is ever set.
        Dim Kaby() As Boolean    '壁量に表示項目有り
        Dim StartX, StartY As Single '描画位置
        Dim sf As StringFormat
        Dim strSize As SizeF

        str1 = ""
        str2 = ""
        str3 = ""

        ' An upper bound of 40 gives 41 slots, 0 to 40.
        Kaby = New Boolean(40) {}
        ' From here on, any runtime error (for instance a failing CadData lookup or draw call)
        ' continues at the next statement instead of raising, so a partly drawn table can result
        ' rather than an exception.
        On Error Resume Next

        F = New Font("ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular)

        ' Default format, used only for measuring text; together with the 1000-pixel layout width
        ' passed to each MeasureString, every label is measured as a single line.
        sf = New StringFormat

        '壁量計算に存在する記号の存在チェック
        For i = 0 To 40
            ' New Boolean arrays already start False, so this loop only makes the reset explicit.
            Kaby(i) = False
        Next i

        ' Rows are scanned from 1, so row 0 of CadData is never read. With LineCount at 0 or
        ' below, no flag is raised and the mark column stays blank. Column 0 holds the kind code;
        ' a repeated code just sets the same flag again, and Select Case stops at the first
        ' matching case.
        For i = 1 To LineCount
            Select Case CadData(i, 0)
                Case 1
                    Kaby(0) = True
                Case 2
                    Kaby(1) = True
                    ' For codes 2 and 5 alike, the column-5 text may raise one extra ◆ flag. An
                    ' exact "Bal" raises slot 11, one of six OH spellings raises slot 12, either
                    ' porch spelling raises slot 13 and 吹抜 raises slot 14; any other text, empty
                    ' included, raises none.
                    If CadData(i, 5) = "Bal" Then
                        Kaby(11) = True '◆
                    ElseIf CadData(i, 5) = "OH" Or CadData(i, 5) = "oh" Or CadData(i, 5) = "Oh" Or CadData(i, 5) = "ＯＨ" Or CadData(i, 5) = "ｏｈ" Or CadData(i, 5) = "Ｏｈ" Then
                        ' Only the listed half-width and full-width spellings match, so a mix such
                        ' as lowercase o with capital H raises nothing.
                        Kaby(12) = True '◆
                    ElseIf CadData(i, 5) = "ポーチ" Or CadData(i, 5) = "ﾎﾟｰﾁ" Then
                        Kaby(13) = True '◆
                    ElseIf CadData(i, 5) = "吹抜" Then
                        Kaby(14) = True '◆
                    End If
                Case 5
                    Kaby(2) = True
                    ' These are the same text checks as for code 2, so a ◆ slot is set when either
                    ' kind carries the text.
                    If CadData(i, 5) = "Bal" Then
                        Kaby(11) = True '◆
                    ElseIf CadData(i, 5) = "OH" Or CadData(i, 5) = "oh" Or CadData(i, 5) = "Oh" Or CadData(i, 5) = "ＯＨ" Or CadData(i, 5) = "ｏｈ" Or CadData(i, 5) = "Ｏｈ" Then
                        Kaby(12) = True '◆
                    ElseIf CadData(i, 5) = "ポーチ" Or CadData(i, 5) = "ﾎﾟｰﾁ" Then
                        Kaby(13) = True '◆
                    ElseIf CadData(i, 5) = "吹抜" Then
                        Kaby(14) = True '◆
                    End If
                Case 10
                    Kaby(3) = True
                Case 11
                    Kaby(10) = True
                Case 4
                    Kaby(4) = True
                ' Code 200 raises slot 5, which the 制震金具 row reads.
                Case 200
                    Kaby(5) = True
                Case 6
                    Kaby(6) = True
                Case 8
                    Kaby(7) = True
                Case 9
                    Kaby(8) = True
                Case 7
                    Kaby(9) = True
                ' Codes 21 and 51 split on column 5 into just two outcomes: exactly "Bal" raises
                ' slot 31 and anything else raises slot 32. Every such row therefore lights one of
                ' the two ◆ marks in the second table.
                Case 21
                    Kaby(20) = True
                    If CadData(i, 5) = "Bal" Then
                        Kaby(31) = True
                    Else
                        Kaby(32) = True
                    End If
                Case 51
                    Kaby(21) = True
                    If CadData(i, 5) = "Bal" Then
                        Kaby(31) = True
                    Else
                        Kaby(32) = True
                    End If
                Case 41
                    Kaby(22) = True
                Case 12
                    Kaby(23) = True
                Case 13
                    Kaby(24) = True
                Case 14
                    Kaby(25) = True
            End Select
        Next i

        '---------------------------------------------------------
        PictureBox1.Width = 554
        ' The bitmap is created this tall before the content height is known. The control is
        ' shrunk to fit at the end, while the bitmap keeps this size.
        PictureBox1.Height = 2660
        ' These guards trip only if the control does not accept the sizes just set; they return
        ' before a bitmap of too small a size would be created.
        If PictureBox1.Width < 10 Then Exit Sub
        If PictureBox1.Height < 10 Then Exit Sub
        bmp = New Bitmap(PictureBox1.Width, PictureBox1.Height)

        ' The new bitmap is installed before the old image is disposed, so the control never
        ' refers to a disposed image. On the first call oldImg is Nothing.
        Dim oldImg As Image = PictureBox1.Image
        PictureBox1.Image = bmp
        If oldImg IsNot Nothing Then oldImg.Dispose()

        ' Drawing goes straight into the bitmap the control already holds, so nothing has to be
        ' assigned back afterwards.
        g = Graphics.FromImage(PictureBox1.Image)
        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit '滑らかな描画

        ' p1 is the vertical centre of a text row, and each label is placed half its measured
        ' height above it.
        p1 = 20


        str1 = "入 力 内 容 一 覧"
        ' A Font's size and style cannot change after construction, so the old font is disposed
        ' and a new one is built.
        F.Dispose()
        F = New Font("ＭＳ ゴシック", 12, System.Drawing.FontStyle.Bold)
        ' This is the centring pattern used for every label: measure the text, then subtract half
        ' the width from the column centre and half the height from p1, each truncated by Int. For
        ' example, a title 101 pixels wide starts at 277 - 50 = 227, where 277 is half the
        ' 554-pixel width.
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 277 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Blue, StartX, StartY)
        ' The title sits at y 20 and the rule below it at y 40; p2 keeps 40 as the top of the
        ' outer vertical lines.
        p1 = p1 + 20
        p2 = p1
        g.DrawLine(Pens.Black, 10, p1, 544, p1)
        p1 = p1 + 14
        '-------------------------------------------------------------
        str1 = "一　般　壁　量　計　算"
        ' The 12-point bold title font is released, and this 9-point regular font then serves
        ' every remaining label.
        F.Dispose()
        F = New Font("ＭＳ ゴシック", 9, System.Drawing.FontStyle.Regular)
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 277 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        ' The heading is centred at 54, and p3 becomes 68, where the inner dividers start, so the
        ' heading row spans the full width without dividers.
        p1 = p1 + 14
        p3 = p1
        g.DrawLine(Pens.Black, 10, p1, 544, p1)
        p1 = p1 + 14
        ' The header labels are centred at 110, 310 and 477, the middles of the cells bounded by
        ' the vertical lines at 10, 210, 410 and 544.
        str1 = "名　　称"
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 110 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        str1 = "部　　位"
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 310 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        str1 = "有"
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 477 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        ' A separator sits 14 below a row's centre and the next row's centre 14 below that, so a
        ' boundary costs 28, against 20 between rows of one group.
        p1 = p1 + 14
        g.DrawLine(Pens.Black, 10, p1, 544, p1)
        p1 = p1 + 14
        str1 = "補助線"
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 110 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        str1 = "補助線"
        strSize = g.MeasureString(str1, F, 1000, sf)
        ' Part labels are left-aligned at x 244 rather than centred, so labels of different
        ' lengths line up in the middle column.
        StartX = 244
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        ' The mark is ★ when the flag is set. Otherwise an empty string goes through the same
        ' measure and draw steps, which leaves the cell blank.
        If Kaby(0) = True Then str1 = "★" Else str1 = ""
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 477 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        p1 = p1 + 14
        g.DrawLine(Pens.Black, 10, p1, 544, p1)
        p1 = p1 + 14

        ' A group name appears only on its group's first row; later rows of the group leave the
        ' left cell empty.
        str1 = "一般床関連"
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 110 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        str1 = "四角床"
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 244
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        If Kaby(1) = True Then str1 = "★" Else str1 = ""
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 477 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        p1 = p1 + 20
        str1 = "三角床"
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 244
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        If Kaby(2) = True Then str1 = "★" Else str1 = ""
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 477 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        p1 = p1 + 20
        str1 = "Bal"
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 244
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        ' The ◆ rows read slots 11 to 14, which only codes 2 and 5 with matching column-5 text
        ' raise.
        If Kaby(11) = True Then str1 = "◆" Else str1 = ""
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 477 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        p1 = p1 + 20
        str1 = "OH"
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 244
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        If Kaby(12) = True Then str1 = "◆" Else str1 = ""
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 477 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        p1 = p1 + 20
        str1 = "ポーチ"
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 244
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        If Kaby(13) = True Then str1 = "◆" Else str1 = ""
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 477 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        p1 = p1 + 20
        str1 = "吹抜"
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 244
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        If Kaby(14) = True Then str1 = "◆" Else str1 = ""
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 477 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        p1 = p1 + 20
        str1 = "小屋裏物置"
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 244
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        ' 小屋裏物置 reads slot 3 (code 10) and 部屋線消去 below reads slot 10 (code 11), so the row order
        ' here differs from the slot order.
        If Kaby(3) = True Then str1 = "★" Else str1 = ""
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 477 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        p1 = p1 + 20

        str1 = "部屋線消去"
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 244
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        If Kaby(10) = True Then str1 = "★" Else str1 = ""
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 477 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        p1 = p1 + 14
        g.DrawLine(Pens.Black, 10, p1, 544, p1)
        p1 = p1 + 14

        str1 = "壁関連"
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 110 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        str1 = "耐力壁"
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 244
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        ' 耐力壁 reads slot 4 (code 4), and 制震金具 below reads slot 5 (code 200).
        If Kaby(4) = True Then str1 = "★" Else str1 = ""
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 477 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        p1 = p1 + 20
        str1 = "制震金具"
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 244
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        If Kaby(5) = True Then str1 = "★" Else str1 = ""
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 477 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        p1 = p1 + 14
        g.DrawLine(Pens.Black, 10, p1, 544, p1)
        p1 = p1 + 14

        str1 = "柱関連"
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 110 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        str1 = "単柱"
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 244
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        ' The three column rows read slots 6, 7 and 8, raised by codes 6, 8 and 9.
        If Kaby(6) = True Then str1 = "★" Else str1 = ""
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 477 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        p1 = p1 + 20
        str1 = "通し柱"
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 244
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        If Kaby(7) = True Then str1 = "★" Else str1 = ""
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 477 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        p1 = p1 + 20
        str1 = "出隅柱"
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 244
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        If Kaby(8) = True Then str1 = "★" Else str1 = ""
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 477 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        p1 = p1 + 14
        g.DrawLine(Pens.Black, 10, p1, 544, p1)
        p1 = p1 + 14

        str1 = "梁関連"
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 110 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        str1 = "梁"
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 244
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        ' 梁 reads slot 9, raised by code 7.
        If Kaby(9) = True Then str1 = "★" Else str1 = ""
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 477 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        p1 = p1 + 14
        g.DrawLine(Pens.Black, 10, p1, 544, p1)
        p1 = p1 + 14

        str1 = "通り芯"
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 110 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        str1 = "Ｘ方向"
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 244
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        ' The three 通り芯 rows use counters instead of Kaby flags: any count above zero shows ★, and
        ' zero or below leaves the cell blank.
        If YSinCount > 0 Then str1 = "★" Else str1 = ""
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 477 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        p1 = p1 + 20
        str1 = "Ｙ方向"
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 244
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        If XSinCount > 0 Then str1 = "★" Else str1 = ""
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 477 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        p1 = p1 + 20
        str1 = "斜め方向"
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 244
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        If NanameSinCount > 0 Then str1 = "★" Else str1 = ""
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 477 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        p1 = p1 + 14
        g.DrawLine(Pens.Black, 10, p1, 544, p1)
        p1 = p1 + 14

        str1 = "壁率比関連"
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 110 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        str1 = "区画"
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 244
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        ' 区画 is also driven by a counter, JusokuCount, rather than a flag.
        If JusokuCount > 0 Then str1 = "★" Else str1 = ""
        strSize = g.MeasureString(str1, F, 1000, sf)
        StartX = 477 - Int(strSize.Width / 2)
        StartY = p1 - Int(strSize.Height / 2)
        g.DrawString(str1, F, Brushes.Black, StartX, StartY)
        p1 = p1 + 14
        ' No 14 is added after this rule, so p1 is now the table's bottom edge and the vertical
        ' lines below end exactly there.
        g.DrawLine(Pens.Black, 10, p1, 544, p1)


        ' The outer verticals run from p2, under the title, and the two dividers run from p3,
        ' under the section heading, which leaves the heading row undivided.
        g.DrawLine(Pens.Black, 10, p2, 10, p1)
        g.DrawLine(Pens.Black, 210, p3, 210, p1)
        g.DrawLine(Pens.Black, 410, p3, 410, p1)
        g.DrawLine(Pens.Black, 544, p2, 544, p1)
        '----------------------------------------------------------------
        If TaiSinTokyu = 1 And TaiHuTokyu = 1 Then

        Else
            ' This branch runs unless both grade values are 1. It leaves a 34-pixel gap and resets
            ' p2 and p3, so this table's frame is drawn on its own, apart from the first.
            p1 = p1 + 34
            p2 = p1
            g.DrawLine(Pens.Black, 10, p1, 544, p1)
            p1 = p1 + 14

            str1 = "性　能　表　示　計　算"
            strSize = g.MeasureString(str1, F, 1000, sf)
            StartX = 277 - Int(strSize.Width / 2)
            StartY = p1 - Int(strSize.Height / 2)
            g.DrawString(str1, F, Brushes.Black, StartX, StartY)
            p1 = p1 + 14
            p3 = p1
            g.DrawLine(Pens.Black, 10, p1, 544, p1)
            p1 = p1 + 14

            str1 = "名　　称"
            strSize = g.MeasureString(str1, F, 1000, sf)
            StartX = 110 - Int(strSize.Width / 2)
            StartY = p1 - Int(strSize.Height / 2)
            g.DrawString(str1, F, Brushes.Black, StartX, StartY)

            str1 = "部　　位"
            strSize = g.MeasureString(str1, F, 1000, sf)
            StartX = 310 - Int(strSize.Width / 2)
            StartY = p1 - Int(strSize.Height / 2)
            g.DrawString(str1, F, Brushes.Black, StartX, StartY)

            str1 = "有"
            strSize = g.MeasureString(str1, F, 1000, sf)
            StartX = 477 - Int(strSize.Width / 2)
            StartY = p1 - Int(strSize.Height / 2)
            g.DrawString(str1, F, Brushes.Black, StartX, StartY)
            p1 = p1 + 14
            g.DrawLine(Pens.Black, 10, p1, 544, p1)
            p1 = p1 + 14

            str1 = "床関連"
            strSize = g.MeasureString(str1, F, 1000, sf)
            StartX = 110 - Int(strSize.Width / 2)
            StartY = p1 - Int(strSize.Height / 2)
            g.DrawString(str1, F, Brushes.Black, StartX, StartY)

            str1 = "四角床"
            strSize = g.MeasureString(str1, F, 1000, sf)
            StartX = 244
            StartY = p1 - Int(strSize.Height / 2)
            g.DrawString(str1, F, Brushes.Black, StartX, StartY)
            ' This table reads only slots 20 to 25, 31 and 32, raised by codes 21, 51, 41, 12, 13
            ' and 14.
            If Kaby(20) = True Then str1 = "★" Else str1 = ""
            strSize = g.MeasureString(str1, F, 1000, sf)
            StartX = 477 - Int(strSize.Width / 2)
            StartY = p1 - Int(strSize.Height / 2)
            g.DrawString(str1, F, Brushes.Black, StartX, StartY)
            p1 = p1 + 20
            str1 = "三角床"
            strSize = g.MeasureString(str1, F, 1000, sf)
            StartX = 244
            StartY = p1 - Int(strSize.Height / 2)
            g.DrawString(str1, F, Brushes.Black, StartX, StartY)
            If Kaby(21) = True Then str1 = "★" Else str1 = ""
            strSize = g.MeasureString(str1, F, 1000, sf)
            StartX = 477 - Int(strSize.Width / 2)
            StartY = p1 - Int(strSize.Height / 2)
            g.DrawString(str1, F, Brushes.Black, StartX, StartY)
            p1 = p1 + 20
            str1 = "Bal"
            strSize = g.MeasureString(str1, F, 1000, sf)
            StartX = 244
            StartY = p1 - Int(strSize.Height / 2)
            g.DrawString(str1, F, Brushes.Black, StartX, StartY)
            ' Slots 31 and 32 both come from codes 21 and 51, split on whether column 5 is exactly
            ' "Bal".
            If Kaby(31) = True Then str1 = "◆" Else str1 = ""
            strSize = g.MeasureString(str1, F, 1000, sf)
            StartX = 477 - Int(strSize.Width / 2)
            StartY = p1 - Int(strSize.Height / 2)
            g.DrawString(str1, F, Brushes.Black, StartX, StartY)
            p1 = p1 + 20
            str1 = "その他"
            strSize = g.MeasureString(str1, F, 1000, sf)
            StartX = 244
            StartY = p1 - Int(strSize.Height / 2)
            g.DrawString(str1, F, Brushes.Black, StartX, StartY)
            If Kaby(32) = True Then str1 = "◆" Else str1 = ""
            strSize = g.MeasureString(str1, F, 1000, sf)
            StartX = 477 - Int(strSize.Width / 2)
            StartY = p1 - Int(strSize.Height / 2)
            g.DrawString(str1, F, Brushes.Black, StartX, StartY)
            p1 = p1 + 14
            g.DrawLine(Pens.Black, 10, p1, 544, p1)
            p1 = p1 + 14

            str1 = "壁関連"
            strSize = g.MeasureString(str1, F, 1000, sf)
            StartX = 110 - Int(strSize.Width / 2)
            StartY = p1 - Int(strSize.Height / 2)
            g.DrawString(str1, F, Brushes.Black, StartX, StartY)
            str1 = "準耐力壁"
            strSize = g.MeasureString(str1, F, 1000, sf)
            StartX = 244
            StartY = p1 - Int(strSize.Height / 2)
            g.DrawString(str1, F, Brushes.Black, StartX, StartY)
            If Kaby(22) = True Then str1 = "★" Else str1 = ""
            strSize = g.MeasureString(str1, F, 1000, sf)
            StartX = 477 - Int(strSize.Width / 2)
            StartY = p1 - Int(strSize.Height / 2)
            g.DrawString(str1, F, Brushes.Black, StartX, StartY)
            p1 = p1 + 14
            g.DrawLine(Pens.Black, 10, p1, 544, p1)
            p1 = p1 + 14

            str1 = "床剛性関連"
            strSize = g.MeasureString(str1, F, 1000, sf)
            StartX = 110 - Int(strSize.Width / 2)
            StartY = p1 - Int(strSize.Height / 2)
            g.DrawString(str1, F, Brushes.Black, StartX, StartY)
            str1 = "床剛性"
            strSize = g.MeasureString(str1, F, 1000, sf)
            StartX = 244
            StartY = p1 - Int(strSize.Height / 2)
            g.DrawString(str1, F, Brushes.Black, StartX, StartY)
            ' 床剛性 is listed first but reads slot 24 (code 13), while 火打 below reads slot 23 (code
            ' 12).
            If Kaby(24) = True Then str1 = "★" Else str1 = ""
            strSize = g.MeasureString(str1, F, 1000, sf)
            StartX = 477 - Int(strSize.Width / 2)
            StartY = p1 - Int(strSize.Height / 2)
            g.DrawString(str1, F, Brushes.Black, StartX, StartY)
            p1 = p1 + 20
            str1 = "火　打"
            strSize = g.MeasureString(str1, F, 1000, sf)
            StartX = 244
            StartY = p1 - Int(strSize.Height / 2)
            g.DrawString(str1, F, Brushes.Black, StartX, StartY)
            If Kaby(23) = True Then str1 = "★" Else str1 = ""
            strSize = g.MeasureString(str1, F, 1000, sf)
            StartX = 477 - Int(strSize.Width / 2)
            StartY = p1 - Int(strSize.Height / 2)
            g.DrawString(str1, F, Brushes.Black, StartX, StartY)
            p1 = p1 + 14
            g.DrawLine(Pens.Black, 10, p1, 544, p1)
            p1 = p1 + 14


            str1 = "床区画関連"
            strSize = g.MeasureString(str1, F, 1000, sf)
            StartX = 110 - Int(strSize.Width / 2)
            StartY = p1 - Int(strSize.Height / 2)
            g.DrawString(str1, F, Brushes.Black, StartX, StartY)
            str1 = "床区画"
            strSize = g.MeasureString(str1, F, 1000, sf)
            StartX = 244
            StartY = p1 - Int(strSize.Height / 2)
            g.DrawString(str1, F, Brushes.Black, StartX, StartY)

            ' 床区画 reads slot 25, raised by code 14.
            If Kaby(25) = True Then str1 = "★" Else str1 = ""
            strSize = g.MeasureString(str1, F, 1000, sf)
            StartX = 477 - Int(strSize.Width / 2)
            StartY = p1 - Int(strSize.Height / 2)
            g.DrawString(str1, F, Brushes.Black, StartX, StartY)
            p1 = p1 + 14
            g.DrawLine(Pens.Black, 10, p1, 544, p1)
            ' The frame closes as in the first table, using the p2 and p3 set for this table.
            g.DrawLine(Pens.Black, 10, p2, 10, p1)
            g.DrawLine(Pens.Black, 210, p3, 210, p1)
            g.DrawLine(Pens.Black, 410, p3, 410, p1)
            g.DrawLine(Pens.Black, 544, p2, 544, p1)
        End If
        ' Shrinks the control to the used height plus a 20-pixel margin. The bitmap stays 2660
        ' tall, and the rest of it is simply not shown. When the second table is skipped, p1 is
        ' still the bottom of the first table.
        PictureBox1.Height = p1 + 20
        ' The Graphics and the last font are released here, while the bitmap stays alive as the
        ' control's image.
        g.Dispose()
        F.Dispose()
    End Sub

End Class
