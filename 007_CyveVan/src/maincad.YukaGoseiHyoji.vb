' Draws line segments from CadData on the shared Graphics g and puts one text label at the centre
' of each group of segments. Rows whose column 0 is 13 and column 8 equals Kaisu are grouped by
' column 9; for each group number from 1 to YukaGoseiCount the segments are drawn, their bounding
' box is grown in wxx1, wxx2, wyy1 and wyy2, and the label is drawn at the box centre. A second
' pass repeats this for only the rows whose column 7 is 5, so those are painted over the first
' pass. Text is drawn under a temporary y-flip, and every ScaleTransform(1, -1) is paired with
' another so g ends in its original orientation.
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DrawArea uses indexes 1 to 4 only. wxx1, wxx2, wyy1 and wyy2 are not local, and they carry a
    ''' group's bounding box from the row loop to the label step.
    ''' </summary>
    Private Sub YukaGoseiHyoji()

        Dim DrawArea(4) As Integer
        Dim RecWidth As Integer
        Dim RecHeight As Integer

        Dim mojiF As Font
        Dim Lx As Integer
        Dim Ly As Integer
        Dim xx As Integer
        Dim yy As Integer


        Dim mojisize As Integer
        Dim myBrush As SolidBrush
        Dim myPen As Pen

        Dim mx, my As Single
        Dim Moji As String = ""

        Dim Sf As StringFormat
        Dim Sz As SizeF

        Dim YukaGoseiChk As Integer

        ' Text size shrinks once scaleFactor passes 0.04. For example, scaleFactor 0.08 gives
        ' Fix(500 * 0.04 / 0.08) = 250, while any scaleFactor at or below 0.04 keeps 500.
        mojisize = 500
        If scaleFactor > 0.04 Then
            mojisize = Fix(mojisize * 0.04 / scaleFactor)
        End If
        mojiF = New Font("ＭＳ ゴシック", mojisize, FontStyle.Bold)
        Sf = New StringFormat

        ' Each matching row disposes this pen and brush and replaces them. The Dispose calls at
        ' the end rely on both always holding a live object, even when no row matches.
        myPen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))


        '文字色
        If LineCount > 0 And YukaGoseiCount > 0 Then

            ' First pass: the whole table is scanned once per group number, and a label is drawn
            ' only for groups that have at least one matching row.
            For DanChk = 1 To YukaGoseiCount

                ' Reset for each group, so the group's first matching row starts a fresh box
                ' instead of extending the previous group's box.
                YukaGoseiChk = 0

                For i = 1 To LineCount

                    ' A row is in the current group when column 9 equals the group number, column
                    ' 8 equals Kaisu and column 0 is 13.
                    If CadData(i, 9) = DanChk And CadData(i, 8) = Kaisu And CadData(i, 0) = 13 Then
                        ' The previous pen and brush are released before new ones replace them, so
                        ' no GDI+ object is left undisposed from row to row.
                        myPen.Dispose()
                        myBrush.Dispose()
                        ' Column 7 equal to 5 takes priority over the WorkSentakuSyile and
                        ' YukaGoseiHyojiChk test, which would otherwise pick the wider 120 pen.
                        ' The brush gets the same colour and is later used for the label, so the
                        ' label takes the colour of the group's last matching row.
                        If CadData(i, 7) = 5 Then
                            myPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                            myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                            myPen.Width = 80
                        ElseIf WorkSentakuSyile = 8 And YukaGoseiHyojiChk > 0 Then
                            myPen = New Pen(ColorTranslator.FromOle(RGB(204, 153, 102)))
                            myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(204, 153, 102)))
                            myPen.Width = 120
                        Else
                            myPen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                            myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 255)))
                            myPen.Width = 80
                        End If


                        ' Columns 1 to 4 are the x1, y1, x2, y2 passed to DrawLine. Val parses
                        ' each one and Int floors it, so 12.7 becomes 12 and -12.3 becomes -13.
                        For kensuu = 1 To 4

                            DrawArea(kensuu) = Int(Val(CadData(i, kensuu)))

                        Next
                        g.DrawLine(myPen, DrawArea(1), DrawArea(2), DrawArea(3), DrawArea(4))

                        '••••••文字put開始 
                        '複線の場合大きい方を採用
                        If YukaGoseiChk = 0 Then

                            ' The group's first row seeds the box with its own endpoints, sorted
                            ' so that wxx1 <= wxx2 and wyy1 <= wyy2. For example, a segment from
                            ' (3000, 500) to (1000, 800) gives x from 1000 to 3000 and y from 500
                            ' to 800.
                            If Val(CadData(i, 1)) <= Val(CadData(i, 3)) Then
                                wxx1 = Val(CadData(i, 1)) '四角の場所
                                wxx2 = Val(CadData(i, 3))
                            Else
                                wxx2 = Val(CadData(i, 1)) '四角の場所
                                wxx1 = Val(CadData(i, 3))
                            End If

                            If Val(CadData(i, 2)) <= Val(CadData(i, 4)) Then
                                wyy1 = Val(CadData(i, 2))
                                wyy2 = Val(CadData(i, 4))
                            Else
                                wyy2 = Val(CadData(i, 2)) '四角の場所
                                wyy1 = Val(CadData(i, 4))
                            End If

                            YukaGoseiChk = 1 '文字は一度だけ。 

                        Else

                            ' Later rows can only widen the box: the smaller endpoint may lower
                            ' the minimum and the larger may raise the maximum. Continuing the
                            ' example, a segment from (500, 200) to (2000, 600) widens x to
                            ' 500..3000 and y to 200..800.
                            If Val(CadData(i, 1)) <= Val(CadData(i, 3)) Then

                                If wxx1 > Val(CadData(i, 1)) Then

                                    wxx1 = Val(CadData(i, 1))

                                End If

                                If wxx2 < Val(CadData(i, 3)) Then

                                    wxx2 = Val(CadData(i, 3))

                                End If

                            Else

                                If wxx1 > Val(CadData(i, 3)) Then

                                    wxx1 = Val(CadData(i, 3))

                                End If

                                If wxx2 < Val(CadData(i, 1)) Then

                                    wxx2 = Val(CadData(i, 1))

                                End If

                            End If

                            If Val(CadData(i, 2)) <= Val(CadData(i, 4)) Then

                                If wyy1 > Val(CadData(i, 2)) Then

                                    wyy1 = Val(CadData(i, 2))

                                End If

                                If wyy2 < Val(CadData(i, 4)) Then

                                    wyy2 = Val(CadData(i, 4))

                                End If

                            Else

                                If wyy1 > Val(CadData(i, 4)) Then

                                    wyy1 = Val(CadData(i, 4))

                                End If

                                If wyy2 < Val(CadData(i, 2)) Then

                                    wyy2 = Val(CadData(i, 2))

                                End If

                            End If

                        End If
                        '間取り

                        If CadData(i, 10) = 1 Then : Moji = "①" : End If
                        ' Column 10 picks the label text: 1 to 20 give circled digits, 21 clears
                        ' the text, and 22 to 26 give "41" to "45". Any other value leaves Moji
                        ' unchanged. Moji is never reset between groups, so such a row keeps the
                        ' text from an earlier row or group, including a group number written
                        ' below.
                        If CadData(i, 10) = 2 Then : Moji = "②" : End If
                        If CadData(i, 10) = 3 Then : Moji = "③" : End If
                        If CadData(i, 10) = 4 Then : Moji = "④" : End If
                        If CadData(i, 10) = 5 Then : Moji = "⑤" : End If
                        If CadData(i, 10) = 6 Then : Moji = "⑥" : End If
                        If CadData(i, 10) = 7 Then : Moji = "⑦" : End If
                        If CadData(i, 10) = 8 Then : Moji = "⑧" : End If
                        If CadData(i, 10) = 9 Then : Moji = "⑨" : End If
                        If CadData(i, 10) = 10 Then : Moji = "⑩" : End If
                        If CadData(i, 10) = 11 Then : Moji = "⑪" : End If
                        If CadData(i, 10) = 12 Then : Moji = "⑫" : End If
                        If CadData(i, 10) = 13 Then : Moji = "⑬" : End If
                        If CadData(i, 10) = 14 Then : Moji = "⑭" : End If
                        If CadData(i, 10) = 15 Then : Moji = "⑮" : End If
                        If CadData(i, 10) = 16 Then : Moji = "⑯" : End If
                        If CadData(i, 10) = 17 Then : Moji = "⑰" : End If
                        If CadData(i, 10) = 18 Then : Moji = "⑱" : End If
                        If CadData(i, 10) = 19 Then : Moji = "⑲" : End If
                        If CadData(i, 10) = 20 Then : Moji = "⑳" : End If

                        If CadData(i, 10) = 21 Then : Moji = "" : End If
                        If CadData(i, 10) = 22 Then : Moji = "41" : End If
                        If CadData(i, 10) = 23 Then : Moji = "42" : End If
                        If CadData(i, 10) = 24 Then : Moji = "43" : End If
                        If CadData(i, 10) = 25 Then : Moji = "44" : End If
                        If CadData(i, 10) = 26 Then : Moji = "45" : End If


                    End If
                Next i

                ' The box now spans every segment of the group, and Moji holds the text from the
                ' group's last mapped row.
                If YukaGoseiChk <> 0 Then
                    ' The font is rebuilt at the same scaled size, and the y axis is flipped on g
                    ' just before drawing. Text positions are therefore given with y negated.
                    mojiF.Dispose()

                    'センタリング

                    g.ScaleTransform(1.0F, -1.0F)

                    mojisize = 500
                    If scaleFactor > 0.04 Then
                        mojisize = Fix(mojisize * 0.04 / scaleFactor)
                    End If
                    mojiF = New Font("ＭＳ ゴシック", mojisize, FontStyle.Bold)

                    ' The centre is the floored mean of the box: x 500..3000 gives Int(1750) =
                    ' 1750, and y 200..800 gives 500.
                    DrawArea(1) = Int((Val(wxx1) + Val(wxx2)) / 2)
                    DrawArea(2) = Int((Val(wyy1) + Val(wyy2)) / 2)

                    ' MeasureString wraps at a width of 3000. Half the measured width and height
                    ' are subtracted so that the middle of the text, not its top-left corner,
                    ' lands on the centre.
                    Sz = g.MeasureString(Moji, mojiF, 3000, Sf)
                    mx = DrawArea(1) - Math.Round(Sz.Width / 2, 0)    '文字の場所
                    ' Under the flipped axis, a centre at y 500 is reached at -500, so the centre
                    ' y is negated before the half height is subtracted.
                    my = -DrawArea(2) - Math.Round(Sz.Height / 2, 0)
                    g.DrawString(Moji, mojiF, myBrush, mx, my) '平面表示
                    '●生成 終わり


                    g.ScaleTransform(1.0F, -1.0F)
                    ' g has just been flipped back, so it is in its normal orientation when the
                    ' optional group number is handled.
                    If 床剛性認識番号表示ToolStripMenuItem.Checked Then

                        ' The group number itself becomes the text and overwrites Moji, which a
                        ' later group may then reuse.
                        Moji = CStr(DanChk)

                        ' Flipped again for this second text and restored below, so the flips on g
                        ' stay paired.
                        g.ScaleTransform(1.0F, -1.0F)

                        mojiF.Dispose()
                        ' The number uses a smaller base size of 400, scaled the same way:
                        ' scaleFactor 0.08 gives 200.
                        mojisize = 400
                        If scaleFactor > 0.04 Then
                            mojisize = Fix(mojisize * 0.04 / scaleFactor)
                        End If
                        mojiF = New Font("ＭＳ ゴシック", mojisize, FontStyle.Bold)

                        DrawArea(1) = Int((Val(wxx1) + Val(wxx2)) / 2)
                        DrawArea(2) = Int((Val(wyy1) + Val(wyy2)) / 2)

                        Sz = g.MeasureString(Moji, mojiF, 3000, Sf)
                        ' The number starts 500 units to the right of the box centre so it sits
                        ' beside the centred label rather than on top of it; only its height is
                        ' used to centre it vertically.
                        mx = DrawArea(1) + 500    '文字の場所 + 500
                        my = -DrawArea(2) - Math.Round(Sz.Height / 2, 0)
                        g.DrawString(Moji, mojiF, Brushes.Red, mx, my) '平面表示

                        g.ScaleTransform(1.0F, -1.0F)
                    End If

                End If



            Next DanChk
            '間取り線


            For DanChk = 1 To YukaGoseiCount

                YukaGoseiChk = 0

                ' Second pass: only rows whose column 7 is 5 are drawn, in magenta. Because this
                ' runs after the first pass, these segments and labels are painted over it, and
                ' each label is centred on the box of these rows alone.
                For i = 1 To LineCount

                    If CadData(i, 9) = DanChk And CadData(i, 8) = Kaisu And CadData(i, 0) = 13 And CadData(i, 7) = 5 Then

                        myPen.Dispose()
                        myBrush.Dispose()
                        myPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))

                        ' The 140 width needs WorkSentakuSyile to be 8 and the 床区画床剛性表示 menu item
                        ' to be checked. The first pass tests YukaGoseiHyojiChk instead.
                        If WorkSentakuSyile = 8 And 床区画床剛性表示ToolStripMenuItem.Checked Then
                            myPen.Width = 140
                        Else
                            myPen.Width = 80
                        End If


                        For kensuu = 1 To 4

                            DrawArea(kensuu) = Int(Val(CadData(i, kensuu)))

                        Next
                        g.DrawLine(myPen, DrawArea(1), DrawArea(2), DrawArea(3), DrawArea(4))

                        '••••••文字put開始 
                        '複線の場合大きい方を採用
                        If YukaGoseiChk = 0 Then

                            ' Box seeding and widening follow the first pass, limited to the
                            ' column 7 = 5 rows of the group.
                            If Val(CadData(i, 1)) <= Val(CadData(i, 3)) Then
                                wxx1 = Val(CadData(i, 1)) '四角の場所
                                wxx2 = Val(CadData(i, 3))
                            Else
                                wxx2 = Val(CadData(i, 1)) '四角の場所
                                wxx1 = Val(CadData(i, 3))
                            End If

                            If Val(CadData(i, 2)) <= Val(CadData(i, 4)) Then
                                wyy1 = Val(CadData(i, 2))
                                wyy2 = Val(CadData(i, 4))
                            Else
                                wyy2 = Val(CadData(i, 2)) '四角の場所
                                wyy1 = Val(CadData(i, 4))
                            End If

                            YukaGoseiChk = 1 '文字は一度だけ。 

                        Else

                            If Val(CadData(i, 1)) <= Val(CadData(i, 3)) Then

                                If wxx1 > Val(CadData(i, 1)) Then

                                    wxx1 = Val(CadData(i, 1))

                                End If

                                If wxx2 < Val(CadData(i, 3)) Then

                                    wxx2 = Val(CadData(i, 3))

                                End If

                            Else

                                If wxx1 > Val(CadData(i, 3)) Then

                                    wxx1 = Val(CadData(i, 3))

                                End If

                                If wxx2 < Val(CadData(i, 1)) Then

                                    wxx2 = Val(CadData(i, 1))

                                End If

                            End If

                            If Val(CadData(i, 2)) <= Val(CadData(i, 4)) Then

                                If wyy1 > Val(CadData(i, 2)) Then

                                    wyy1 = Val(CadData(i, 2))

                                End If

                                If wyy2 < Val(CadData(i, 4)) Then

                                    wyy2 = Val(CadData(i, 4))

                                End If

                            Else

                                If wyy1 > Val(CadData(i, 4)) Then

                                    wyy1 = Val(CadData(i, 4))

                                End If

                                If wyy2 < Val(CadData(i, 2)) Then

                                    wyy2 = Val(CadData(i, 2))

                                End If

                            End If


                        End If
                        '間取り


                        If CadData(i, 10) = 1 Then : Moji = "①" : End If
                        ' Same mapping from column 10 as in the first pass; the group's last
                        ' mapped row decides the text.
                        If CadData(i, 10) = 2 Then : Moji = "②" : End If
                        If CadData(i, 10) = 3 Then : Moji = "③" : End If
                        If CadData(i, 10) = 4 Then : Moji = "④" : End If
                        If CadData(i, 10) = 5 Then : Moji = "⑤" : End If
                        If CadData(i, 10) = 6 Then : Moji = "⑥" : End If
                        If CadData(i, 10) = 7 Then : Moji = "⑦" : End If
                        If CadData(i, 10) = 8 Then : Moji = "⑧" : End If
                        If CadData(i, 10) = 9 Then : Moji = "⑨" : End If
                        If CadData(i, 10) = 10 Then : Moji = "⑩" : End If
                        If CadData(i, 10) = 11 Then : Moji = "⑪" : End If
                        If CadData(i, 10) = 12 Then : Moji = "⑫" : End If
                        If CadData(i, 10) = 13 Then : Moji = "⑬" : End If
                        If CadData(i, 10) = 14 Then : Moji = "⑭" : End If
                        If CadData(i, 10) = 15 Then : Moji = "⑮" : End If
                        If CadData(i, 10) = 16 Then : Moji = "⑯" : End If
                        If CadData(i, 10) = 17 Then : Moji = "⑰" : End If
                        If CadData(i, 10) = 18 Then : Moji = "⑱" : End If
                        If CadData(i, 10) = 19 Then : Moji = "⑲" : End If
                        If CadData(i, 10) = 20 Then : Moji = "⑳" : End If

                        If CadData(i, 10) = 21 Then : Moji = "" : End If
                        If CadData(i, 10) = 22 Then : Moji = "41" : End If
                        If CadData(i, 10) = 23 Then : Moji = "42" : End If
                        If CadData(i, 10) = 24 Then : Moji = "43" : End If
                        If CadData(i, 10) = 25 Then : Moji = "44" : End If
                        If CadData(i, 10) = 26 Then : Moji = "45" : End If

                    End If

                Next i


                ' The label steps mirror the first pass. Every selected row here sets a magenta
                ' brush, so the label is always magenta.
                If YukaGoseiChk <> 0 Then
                    mojiF.Dispose()


                    'センタリング

                    g.ScaleTransform(1.0F, -1.0F)

                    mojisize = 500
                    If scaleFactor > 0.04 Then
                        mojisize = Fix(mojisize * 0.04 / scaleFactor)
                    End If
                    mojiF = New Font("ＭＳ ゴシック", mojisize, FontStyle.Bold)

                    ' The centre again comes from the box, which here covers only the column 7 = 5
                    ' segments and can differ from the first pass's centre for the same group.
                    DrawArea(1) = Int((Val(wxx1) + Val(wxx2)) / 2)
                    DrawArea(2) = Int((Val(wyy1) + Val(wyy2)) / 2)

                    Sz = g.MeasureString(Moji, mojiF, 3000, Sf)
                    mx = DrawArea(1) - Math.Round(Sz.Width / 2, 0)    '文字の場所
                    my = -DrawArea(2) - Math.Round(Sz.Height / 2, 0)
                    g.DrawString(Moji, mojiF, myBrush, mx, my) '平面表示
                    '●生成 終わり


                    g.ScaleTransform(1.0F, -1.0F)
                    ' Same optional red group number as in the first pass, placed 500 units right
                    ' of this pass's centre.
                    If 床剛性認識番号表示ToolStripMenuItem.Checked Then

                        Moji = CStr(DanChk)

                        g.ScaleTransform(1.0F, -1.0F)

                        mojiF.Dispose()
                        mojisize = 400
                        If scaleFactor > 0.04 Then
                            mojisize = Fix(mojisize * 0.04 / scaleFactor)
                        End If
                        mojiF = New Font("ＭＳ ゴシック", mojisize, FontStyle.Bold)

                        DrawArea(1) = Int((Val(wxx1) + Val(wxx2)) / 2)
                        DrawArea(2) = Int((Val(wyy1) + Val(wyy2)) / 2)

                        Sz = g.MeasureString(Moji, mojiF, 3000, Sf)
                        mx = DrawArea(1) + 500    '文字の場所 + 500
                        my = -DrawArea(2) - Math.Round(Sz.Height / 2, 0)
                        g.DrawString(Moji, mojiF, Brushes.Red, mx, my) '平面表示

                        g.ScaleTransform(1.0F, -1.0F)
                    End If

                End If


            Next DanChk

        End If

        ' Releases the last pen, brush, font and string format. Each earlier instance was disposed
        ' before it was replaced, so these are the only ones still live.
        myPen.Dispose()
        myBrush.Dispose()
        mojiF.Dispose()
        Sf.Dispose()

    End Sub

End Class
