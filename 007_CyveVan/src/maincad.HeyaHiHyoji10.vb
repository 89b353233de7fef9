' Draws the floor-plan overlay for the floor shown by Kaisu onto the shared Graphics g: wall
' lines, plus a name label centred inside each enclosed floor area. Each CadData row is one line:
' column 0 is its kind, 1–4 its end points, 5 its name, 8 its floor, 9 its group number, 11 a flag
' for flat or boxed areas, 12–13 a label point, 14 a hide flag and 15 a colour choice. When Kaisu
' is not 1, the floor below is drawn first in grey and purple, followed by kind-10 lines and their
' labels. The current floor is then drawn on top in teal. Labels are found by scanning CadData
' once per group number and stopping at the group's third or fourth matching line.
Option Strict Off
Option Explicit On
Imports System.Drawing.Drawing2D
Partial Public Class maincad
    Inherits System.Windows.Forms.Form
#Region "床を塗りつぶす"
    ''' <summary>
    ''' Option Strict Off allows CadData cells to be compared with numbers and assigned to Single
    ''' fields without explicit conversion. wxx1, wyy1, Heyamei, SitumeiHyoji, YukaZahyo, aaaX and
    ''' aaaY are not local to this method, so whatever it leaves in them stays after it returns.
    ''' </summary>
    Private Sub HeyaHiHyoji10()

        Dim ibuf() As Integer
        Dim strs As String = ""
        ' A single pen is reused: its colour and dash style are changed for each wall, and it is
        ' replaced (after disposal) when the width or colour has to change.
        Dim pencil As Pen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        ' This green brush is disposed and replaced before any text is drawn, so it is never used
        ' for drawing.
        Dim soridb2 As System.Drawing.SolidBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 102, 50)))
        Dim ksuu As Integer
        Dim p As System.Drawing.Font
        Dim i, j, k, lf, TenCou As Integer

        ' Only indexes 1 to 4 are used, holding x1, y1, x2, y2 of one line or x, y of a label
        ' centre.
        ReDim ibuf(4)
        '文字のフォント
        lf = 250
        ' Text stays at 250 units until scaleFactor passes 0.04, then shrinks in proportion; for
        ' example, scaleFactor 0.08 gives Fix(250 * 0.04 / 0.08) = 125.
        If scaleFactor > 0.04 Then
            lf = Fix(lf * 0.04 / scaleFactor)
        End If
        p = New System.Drawing.Font("ＭＳ ゴシック", lf, FontStyle.Regular)

        Dim Fmt As New StringFormat
        Dim Msize As SizeF

        ' With no lines there is nothing to draw; the three GDI objects are still disposed before
        ' leaving.
        If LineCount = 0 Then
            p.Dispose() : soridb2.Dispose() : pencil.Dispose()
            Exit Sub
        End If
        '通り芯以外
        If Kaisu <> 1 Then

            '階指定
            If Kaisu = 4 Then
                '屋根小屋裏の時
                If Kaidate = 0 Then i = 1
                ' On the roof view (Kaisu 4), Kaidate 0, 1 or 2 selects floor 1, 2 or 3. Any other
                ' Kaidate leaves i at 0, its value from the declaration.
                If Kaidate = 1 Then i = 2
                If Kaidate = 2 Then i = 3
            Else
                ' Other views draw the floor directly below as background, so Kaisu 3 reads floor
                ' 2 rows.
                i = Kaisu - 1
            End If

            '下の階の壁があるとき

            For j = 1 To LineCount
                ' Only rows whose floor column equals the background floor take part.
                If CadData(j, 8) = i Then
                    ' Kinds 2, 5 and 500 are the wall lines of four-sided, three-sided and
                    ' many-sided areas. Kind 10 is drawn separately further down.
                    If CadData(j, 0) = 2 Or CadData(j, 0) = 5 Or CadData(j, 0) = 500 Then
                        ' strs takes the name only when Val reads it as zero (text such as "Bal",
                        ' or "0"). A numeric name like "12" gives Val 12, so strs stays "".
                        strs = "" : If Val(CadData(j, 5)) = 0 Then strs = CadData(j, 5)
                        If strs <> "Bal" Then
                            pencil.Color = ColorTranslator.FromOle(RGB(100, 100, 100))
                            pencil.DashStyle = Drawing2D.DashStyle.Solid
                            '壁を描く
                            For k = 1 To 4
                                ' Int rounds down, so a stored -2.5 becomes -3 and 2.5 becomes 2.
                                ibuf(k) = Int(Val(CadData(j, k)))
                            Next
                            ' The pen is still at its default width here, so background walls are
                            ' drawn thinner than the teal walls of the current floor.
                            g.DrawLine(pencil, ibuf(1), ibuf(2), ibuf(3), ibuf(4))
                        Else
                            ' Lines named "Bal" get a purple pen, which sets them apart from the
                            ' grey ones.
                            pencil.Color = ColorTranslator.FromOle(RGB(153, 0, 204))
                            pencil.DashStyle = Drawing2D.DashStyle.Solid
                            '壁を描く
                            For k = 1 To 4
                                ibuf(k) = Int(Val(CadData(j, k)))
                            Next
                            g.DrawLine(pencil, ibuf(1), ibuf(2), ibuf(3), ibuf(4))
                        End If
                    End If
                End If
            Next

            '  '囲み部屋
            soridb2.Dispose() : soridb2 = New SolidBrush(ColorTranslator.FromOle(RGB(153, 0, 204)))
            ' Labels "Bal" areas of the floor below, using the purple brush created just above.
            If Kaku4Count > 0 Then
                '平以外
                For ksuu = 1 To Kaku4Count
                    ' TenCou counts the matching lines of the current group and starts at zero for
                    ' every group number.
                    TenCou = 0
                    For j = 1 To LineCount
                        ' A row matches when it belongs to group ksuu on floor i, is a four-sided
                        ' wall (kind 2) and has column 11 at zero. Rows with column 11 non-zero
                        ' are handled by the flat loop below.
                        If CadData(j, 9) = ksuu And CadData(j, 8) = i And CadData(j, 0) = 2 And CadData(j, 11) = 0 Then
                            strs = "" : If Val(CadData(j, 5)) = 0 Then strs = CadData(j, 5)
                            ' The first matching line whose name is not "Bal" ends the scan for
                            ' this group, so that group gets no label.
                            If strs <> "Bal" Then Exit For
                            TenCou = TenCou + 1
                            If TenCou = 1 Then
                                ' The first line sets the bounding box, with its ends sorted so
                                ' that wxx1 ≤ wxx2 and wyy1 ≤ wyy2.
                                If Val(CadData(j, 1)) <= Val(CadData(j, 3)) Then
                                    wxx1 = Val(CadData(j, 1))
                                    wxx2 = Val(CadData(j, 3))
                                Else
                                    wxx2 = Val(CadData(j, 1))
                                    wxx1 = Val(CadData(j, 3))
                                End If
                                If Val(CadData(j, 2)) <= Val(CadData(j, 4)) Then
                                    wyy1 = Val(CadData(j, 2))
                                    wyy2 = Val(CadData(j, 4))
                                Else
                                    wyy2 = Val(CadData(j, 2))
                                    wyy1 = Val(CadData(j, 4))
                                End If
                            ElseIf TenCou = 2 Or TenCou = 3 Or TenCou = 4 Then
                                ' Lines two to four can only widen the box. For example, a first
                                ' line from (0,0) to (3000,0) and a second from (3000,0) to
                                ' (3000,2000) give x 0–3000 and y 0–2000.
                                If Val(CadData(j, 1)) <= Val(CadData(j, 3)) Then
                                    If wxx1 > Val(CadData(j, 1)) Then wxx1 = Val(CadData(j, 1))
                                    If wxx2 < Val(CadData(j, 3)) Then wxx2 = Val(CadData(j, 3))
                                Else
                                    If wxx1 > Val(CadData(j, 3)) Then wxx1 = Val(CadData(j, 3))
                                    If wxx2 < Val(CadData(j, 1)) Then wxx2 = Val(CadData(j, 1))
                                End If

                                If Val(CadData(j, 2)) <= Val(CadData(j, 4)) Then
                                    If wyy1 > Val(CadData(j, 2)) Then wyy1 = Val(CadData(j, 2))
                                    If wyy2 < Val(CadData(j, 4)) Then wyy2 = Val(CadData(j, 4))
                                Else
                                    If wyy1 > Val(CadData(j, 4)) Then wyy1 = Val(CadData(j, 4))
                                    If wyy2 < Val(CadData(j, 2)) Then wyy2 = Val(CadData(j, 2))
                                End If
                            End If

                            ' After the fourth line the box is complete. Heyamei is set even when
                            ' names are hidden, so it keeps "Bal" after the method returns.
                            If TenCou = 4 Then
                                Heyamei = "Bal"
                                ' With room names switched off, the group is finished without
                                ' drawing, but the box fields keep its extent.
                                If 部屋名表示ToolStripMenuItem.Checked = False Then Exit For
                                ' Flipping y lets text come out upright on a surface whose y axis
                                ' is inverted. Flipping again after drawing restores it, because
                                ' -1 × -1 = 1.
                                g.ScaleTransform(1, -1)
                                ' The centre of the box from the example above is (1500, 1000).
                                ibuf(1) = Int((Val(wxx1) + Val(wxx2)) / 2)
                                ibuf(2) = Int((Val(wyy1) + Val(wyy2)) / 2)

                                Msize = g.MeasureString(Heyamei, p, 3000, Fmt)
                                ' The text is centred on that point by taking off half its
                                ' measured size. A 400-wide text at x 1500 starts at 1100.
                                Dim Xtmp As Single = ibuf(1) - Math.Round(Msize.Width / 2, 0)
                                ' y is negated because it is used in the flipped space, where a
                                ' world y of 1000 sits at -1000.
                                Dim Ytmp As Single = -ibuf(2) - Math.Round(Msize.Height / 2, 0)

                                g.DrawString(Heyamei, p, soridb2, Xtmp, Ytmp)

                                g.ScaleTransform(1, -1)
                                ' One label per group; the scan moves on to the next group number.
                                Exit For
                            End If
                        End If
                    Next
                Next ksuu
                '平
                For ksuu = 1 To Kaku4Count
                    TenCou = 0
                    For j = 1 To LineCount
                        ' Flat areas (column 11 non-zero) keep the start point of each of their
                        ' first four lines as a corner.
                        If CadData(j, 9) = ksuu And CadData(j, 8) = i And CadData(j, 0) = 2 And CadData(j, 11) <> 0 Then
                            strs = "" : If Val(CadData(j, 5)) = 0 Then strs = CadData(j, 5)
                            If strs <> "Bal" Then Exit For
                            TenCou = TenCou + 1
                            If TenCou = 1 Then
                                ' Only the start points (columns 1–2) are kept, which assumes the
                                ' four lines run around the area in order.
                                YukaZahyo(0, 0) = CadData(j, 1)
                                YukaZahyo(0, 1) = CadData(j, 2)
                            ElseIf TenCou = 2 Then
                                YukaZahyo(1, 0) = CadData(j, 1)
                                YukaZahyo(1, 1) = CadData(j, 2)
                            ElseIf TenCou = 3 Then
                                YukaZahyo(2, 0) = CadData(j, 1)
                                YukaZahyo(2, 1) = CadData(j, 2)
                            ElseIf TenCou = 4 Then
                                YukaZahyo(3, 0) = CadData(j, 1)
                                YukaZahyo(3, 1) = CadData(j, 2)
                                Heyamei = "Bal"
                                If 部屋名表示ToolStripMenuItem.Checked = False Then Exit For
                                g.ScaleTransform(1, -1)
                                ' The centre is the midpoint of corners 0 and 2, which are
                                ' opposite each other. Corners (0,0) and (2000,1000) give
                                ' (1000,500).
                                ibuf(1) = Int((Val(YukaZahyo(0, 0)) + Val(YukaZahyo(2, 0))) / 2)
                                ibuf(2) = Int((Val(YukaZahyo(0, 1)) + Val(YukaZahyo(2, 1))) / 2)
                                Msize = g.MeasureString(Heyamei, p, 3000, Fmt)
                                Dim Xtmp As Single = ibuf(1) - Math.Round(Msize.Width / 2, 0)
                                Dim Ytmp As Single = -ibuf(2) - Math.Round(Msize.Height / 2, 0)
                                g.DrawString(Heyamei, p, soridb2, Xtmp, Ytmp)
                                g.ScaleTransform(1, -1)
                                Exit For
                            End If
                        End If
                    Next
                Next ksuu
            End If

            ' Labels three-sided areas (kind 5) of the floor below.
            If Kaku3Count > 0 Then
                For ksuu = 1 To Kaku3Count
                    TenCou = 0
                    For j = 1 To LineCount
                        If CadData(j, 9) = ksuu And CadData(j, 8) = i And CadData(j, 0) = 5 Then
                            strs = "" : If Val(CadData(j, 5)) = 0 Then strs = CadData(j, 5)
                            If strs <> "Bal" Then Exit For
                            TenCou = TenCou + 1
                            If TenCou = 1 Then
                                ' The first point is also copied into slot 3, so the triangle's
                                ' slots end where they began.
                                aaaX(0) = CadData(j, 1)
                                aaaY(0) = CadData(j, 2)
                                aaaX(3) = CadData(j, 1)
                                aaaY(3) = CadData(j, 2)
                            ElseIf TenCou = 2 Then
                                aaaX(1) = CadData(j, 1)
                                aaaY(1) = CadData(j, 2)
                            Else
                                If TenCou = 3 Then
                                    aaaX(2) = CadData(j, 1)
                                    aaaY(2) = CadData(j, 2)
                                End If
                                Heyamei = "Bal"
                                If 部屋名表示ToolStripMenuItem.Checked = False Then Exit For
                                g.ScaleTransform(1, -1)
                                ' The label goes at the average of the three start points: (0,0),
                                ' (3000,0) and (0,1500) give (1000,500).
                                ibuf(1) = Int((Val(aaaX(0)) + Val(aaaX(1)) + Val(aaaX(2))) / 3)
                                ibuf(2) = Int((Val(aaaY(0)) + Val(aaaY(1)) + Val(aaaY(2))) / 3)
                                Msize = g.MeasureString(Heyamei, p, 3000, Fmt)
                                Dim Xtmp As Single = ibuf(1) - Math.Round(Msize.Width / 2, 0)
                                Dim Ytmp As Single = -ibuf(2) - Math.Round(Msize.Height / 2, 0)
                                g.DrawString(Heyamei, p, soridb2, Xtmp, Ytmp)
                                g.ScaleTransform(1, -1)
                                Exit For
                            End If
                        End If
                    Next
                Next ksuu
            End If

            ' Many-sided areas (kind 500) use a stored label point in place of a computed centre.
            If TakakuYukaCount > 0 Then
                Dim sx, sy As Single

                For ksuu = 1 To TakakuYukaCount
                    For j = 1 To LineCount
                        If CadData(j, 9) = ksuu And CadData(j, 8) = i And CadData(j, 0) = 500 Then
                            strs = "" : If Val(CadData(j, 5)) = 0 Then strs = CadData(j, 5)
                            If strs <> "Bal" Then Exit For
                            ' Only the first matching line of each group is read. A "Bal" name
                            ' draws at columns 12–13; any other name skips the group.
                            sx = CadData(j, 12)
                            sy = CadData(j, 13)

                            Heyamei = "Bal"
                            If 部屋名表示ToolStripMenuItem.Checked = False Then Exit For
                            g.ScaleTransform(1, -1)

                            Msize = g.MeasureString(Heyamei, p, 3000, Fmt)
                            Dim Xtmp As Single = sx - Math.Round(Msize.Width / 2, 0)
                            Dim Ytmp As Single = -sy - Math.Round(Msize.Height / 2, 0)
                            g.DrawString(Heyamei, p, soridb2, Xtmp, Ytmp)
                            g.ScaleTransform(1, -1)
                            Exit For
                        End If
                    Next
                Next ksuu

            End If

            '吹き抜け
            For j = 1 To LineCount
                ' Kind-10 lines of the floor below are drawn wide. Column 15 = 1 selects green and
                ' any other value selects red.
                If CadData(j, 8) = i Then
                    If CadData(j, 0) = 10 Then
                        If CadData(j, 15) = 1 Then
                            ' The pen is replaced rather than recoloured, and the old one is
                            ' disposed first.
                            pencil.Dispose() : pencil = New Pen(ColorTranslator.FromOle(RGB(4, 124, 32)))
                            pencil.DashStyle = Drawing2D.DashStyle.Solid
                            pencil.Width = 40
                        Else
                            pencil.Dispose() : pencil = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                            pencil.DashStyle = Drawing2D.DashStyle.Solid
                            pencil.Width = 40
                        End If

                        '壁を描く
                        For k = 1 To 4
                            ibuf(k) = Int(Val(CadData(j, k)))
                        Next
                        g.DrawLine(pencil, ibuf(1), ibuf(2), ibuf(3), ibuf(4))
                    End If
                End If
            Next

            '　囲み部屋
            If Kaku4Count > 0 Then
                '平以外
                For ksuu = 1 To Kaku4Count
                    TenCou = 0
                    For j = 1 To LineCount
                        ' These groups are not filtered by name, so every four-line kind-10 group
                        ' is labelled, unless room names are hidden.
                        If CadData(j, 9) = ksuu And CadData(j, 8) = i And CadData(j, 0) = 10 And CadData(j, 11) = 0 Then
                            TenCou = TenCou + 1
                            If TenCou = 1 Then
                                If Val(CadData(j, 1)) <= Val(CadData(j, 3)) Then
                                    wxx1 = Val(CadData(j, 1))
                                    wxx2 = Val(CadData(j, 3))
                                Else
                                    wxx2 = Val(CadData(j, 1))
                                    wxx1 = Val(CadData(j, 3))
                                End If
                                If Val(CadData(j, 2)) <= Val(CadData(j, 4)) Then
                                    wyy1 = Val(CadData(j, 2))
                                    wyy2 = Val(CadData(j, 4))
                                Else
                                    wyy2 = Val(CadData(j, 2))
                                    wyy1 = Val(CadData(j, 4))
                                End If
                            ElseIf TenCou = 2 Or TenCou = 3 Or TenCou = 4 Then
                                If Val(CadData(j, 1)) <= Val(CadData(j, 3)) Then
                                    If wxx1 > Val(CadData(j, 1)) Then wxx1 = Val(CadData(j, 1))
                                    If wxx2 < Val(CadData(j, 3)) Then wxx2 = Val(CadData(j, 3))
                                Else
                                    If wxx1 > Val(CadData(j, 3)) Then wxx1 = Val(CadData(j, 3))
                                    If wxx2 < Val(CadData(j, 1)) Then wxx2 = Val(CadData(j, 1))
                                End If

                                If Val(CadData(j, 2)) <= Val(CadData(j, 4)) Then
                                    If wyy1 > Val(CadData(j, 2)) Then wyy1 = Val(CadData(j, 2))
                                    If wyy2 < Val(CadData(j, 4)) Then wyy2 = Val(CadData(j, 4))
                                Else
                                    If wyy1 > Val(CadData(j, 4)) Then wyy1 = Val(CadData(j, 4))
                                    If wyy2 < Val(CadData(j, 2)) Then wyy2 = Val(CadData(j, 2))
                                End If
                            End If

                            If TenCou = 4 Then
                                ' Column 15 of the fourth line picks both the text and a matching
                                ' brush. Green goes with "太陽光Ｐ" and red with "小屋裏", the same
                                ' colours as the lines.
                                If CadData(j, 15) = 1 Then
                                    soridb2.Dispose() : soridb2 = New SolidBrush(ColorTranslator.FromOle(RGB(4, 124, 32)))
                                    Heyamei = "太陽光Ｐ"
                                Else
                                    soridb2.Dispose() : soridb2 = New SolidBrush(ColorTranslator.FromOle(RGB(200, 0, 0)))
                                    Heyamei = "小屋裏"
                                End If
                                ' The brush has already been swapped, so it stays on this colour
                                ' even when nothing is drawn.
                                If 部屋名表示ToolStripMenuItem.Checked = False Then Exit For
                                g.ScaleTransform(1, -1)
                                ibuf(1) = Int((Val(wxx1) + Val(wxx2)) / 2)
                                ibuf(2) = Int((Val(wyy1) + Val(wyy2)) / 2)

                                Msize = g.MeasureString(Heyamei, p, 3000, Fmt)
                                Dim Xtmp As Single = ibuf(1) - Math.Round(Msize.Width / 2, 0)
                                Dim Ytmp As Single = -ibuf(2) - Math.Round(Msize.Height / 2, 0)

                                g.DrawString(Heyamei, p, soridb2, Xtmp, Ytmp)

                                g.ScaleTransform(1, -1)
                                Exit For
                            End If
                        End If
                    Next
                Next ksuu
                '平
                For ksuu = 1 To Kaku4Count
                    TenCou = 0
                    For j = 1 To LineCount
                        If CadData(j, 9) = ksuu And CadData(j, 8) = i And CadData(j, 0) = 10 And CadData(j, 11) <> 0 Then
                            TenCou = TenCou + 1
                            If TenCou = 1 Then
                                YukaZahyo(0, 0) = CadData(j, 1)
                                YukaZahyo(0, 1) = CadData(j, 2)
                            ElseIf TenCou = 2 Then
                                YukaZahyo(1, 0) = CadData(j, 1)
                                YukaZahyo(1, 1) = CadData(j, 2)
                            ElseIf TenCou = 3 Then
                                YukaZahyo(2, 0) = CadData(j, 1)
                                YukaZahyo(2, 1) = CadData(j, 2)
                            ElseIf TenCou = 4 Then
                                YukaZahyo(3, 0) = CadData(j, 1)
                                YukaZahyo(3, 1) = CadData(j, 2)
                                If CadData(j, 15) = 1 Then
                                    soridb2.Dispose() : soridb2 = New SolidBrush(ColorTranslator.FromOle(RGB(4, 124, 32)))
                                    Heyamei = "太陽光Ｐ"
                                Else
                                    soridb2.Dispose() : soridb2 = New SolidBrush(ColorTranslator.FromOle(RGB(200, 0, 0)))
                                    Heyamei = "小屋裏"
                                End If
                                If 部屋名表示ToolStripMenuItem.Checked = False Then Exit For
                                g.ScaleTransform(1, -1)
                                ' The diagonal midpoint rule from the earlier flat loop, applied
                                ' to kind-10 corners.
                                ibuf(1) = Int((Val(YukaZahyo(0, 0)) + Val(YukaZahyo(2, 0))) / 2)
                                ibuf(2) = Int((Val(YukaZahyo(0, 1)) + Val(YukaZahyo(2, 1))) / 2)
                                Msize = g.MeasureString(Heyamei, p, 3000, Fmt)
                                Dim Xtmp As Single = ibuf(1) - Math.Round(Msize.Width / 2, 0)
                                Dim Ytmp As Single = -ibuf(2) - Math.Round(Msize.Height / 2, 0)
                                g.DrawString(Heyamei, p, soridb2, Xtmp, Ytmp)
                                g.ScaleTransform(1, -1)
                                Exit For
                            End If
                        End If
                    Next
                Next ksuu
            End If

            ' The roof view stops after the floor below; no current-floor layer is drawn for Kaisu
            ' 4.
            If Kaisu = 4 Then
                p.Dispose() : soridb2.Dispose() : pencil.Dispose()
                Exit Sub
            End If
        End If

        '通り芯
        '壁の色指定
        pencil.Dispose() : pencil = New Pen(ColorTranslator.FromOle(RGB(0, 128, 128)))
        pencil.Width = 50
        pencil.DashStyle = Drawing2D.DashStyle.Solid

        '壁を描く
        For j = 1 To LineCount
            ' Here the floor filter is Kaisu itself, not the background floor i.
            If CadData(j, 8) = Kaisu Then
                If CadData(j, 0) = 2 Or CadData(j, 0) = 5 Or CadData(j, 0) = 500 Then
                    '表示の時
                    strs = "" : If Val(CadData(j, 5)) = 0 Then strs = CadData(j, 5)
                    ' Lines named "Bal" are left out; on this floor only other walls are drawn.
                    If strs <> "Bal" Then
                        '壁を描く
                        For k = 1 To 4
                            ibuf(k) = Int(Val(CadData(j, k)))
                        Next
                        g.DrawLine(pencil, ibuf(1), ibuf(2), ibuf(3), ibuf(4))
                    End If
                End If
            End If
        Next

        '囲み部屋
        soridb2.Dispose() : soridb2 = New SolidBrush(ColorTranslator.FromOle(RGB(0, 128, 128)))
        ' The teal brush is used for every current-floor label that follows.
        If Kaku4Count > 0 Then
            '平以外
            For ksuu = 1 To Kaku4Count
                TenCou = 0
                For j = 1 To LineCount
                    ' This uses the same group rule as the background pass, now applied to floor
                    ' Kaisu.
                    If CadData(j, 9) = ksuu And CadData(j, 8) = Kaisu And CadData(j, 0) = 2 And CadData(j, 11) = 0 Then
                        strs = "" : If Val(CadData(j, 5)) = 0 Then strs = CadData(j, 5)
                        ' The test is reversed from the background pass: a "Bal" line ends the
                        ' group, and all other names go on.
                        If strs = "Bal" Then Exit For
                        TenCou = TenCou + 1
                        If TenCou = 1 Then
                            If Val(CadData(j, 1)) <= Val(CadData(j, 3)) Then
                                wxx1 = Val(CadData(j, 1))
                                wxx2 = Val(CadData(j, 3))
                            Else
                                wxx2 = Val(CadData(j, 1))
                                wxx1 = Val(CadData(j, 3))
                            End If
                            If Val(CadData(j, 2)) <= Val(CadData(j, 4)) Then
                                wyy1 = Val(CadData(j, 2))
                                wyy2 = Val(CadData(j, 4))
                            Else
                                wyy2 = Val(CadData(j, 2))
                                wyy1 = Val(CadData(j, 4))
                            End If
                        ElseIf TenCou = 2 Or TenCou = 3 Or TenCou = 4 Then
                            If Val(CadData(j, 1)) <= Val(CadData(j, 3)) Then
                                If wxx1 > Val(CadData(j, 1)) Then wxx1 = Val(CadData(j, 1))
                                If wxx2 < Val(CadData(j, 3)) Then wxx2 = Val(CadData(j, 3))
                            Else
                                If wxx1 > Val(CadData(j, 3)) Then wxx1 = Val(CadData(j, 3))
                                If wxx2 < Val(CadData(j, 1)) Then wxx2 = Val(CadData(j, 1))
                            End If

                            If Val(CadData(j, 2)) <= Val(CadData(j, 4)) Then
                                If wyy1 > Val(CadData(j, 2)) Then wyy1 = Val(CadData(j, 2))
                                If wyy2 < Val(CadData(j, 4)) Then wyy2 = Val(CadData(j, 4))
                            Else
                                If wyy1 > Val(CadData(j, 4)) Then wyy1 = Val(CadData(j, 4))
                                If wyy2 < Val(CadData(j, 2)) Then wyy2 = Val(CadData(j, 2))
                            End If
                        End If

                        If TenCou = 4 Then
                            '床名を取得
                            Heyamei = CadData(j, 5)
                            SitumeiHyoji = CadData(j, 14)
                            If 部屋名表示ToolStripMenuItem.Checked = False Then Exit For
                            ' A hide flag of 1 skips this group's label.
                            If SitumeiHyoji = 1 Then Exit For
                            g.ScaleTransform(1, -1)
                            ibuf(1) = Int((Val(wxx1) + Val(wxx2)) / 2)
                            ibuf(2) = Int((Val(wyy1) + Val(wyy2)) / 2)

                            Msize = g.MeasureString(Heyamei, p, 3000, Fmt)
                            Dim Xtmp As Single = ibuf(1) - Math.Round(Msize.Width / 2, 0)
                            Dim Ytmp As Single = -ibuf(2) - Math.Round(Msize.Height / 2, 0)

                            g.DrawString(Heyamei, p, soridb2, Xtmp, Ytmp)

                            g.ScaleTransform(1, -1)
                            Exit For
                        End If
                    End If
                Next
            Next ksuu

            '平
            For ksuu = 1 To Kaku4Count
                TenCou = 0
                For j = 1 To LineCount
                    ' Flat groups of the current floor, collected into YukaZahyo corners as in the
                    ' background pass.
                    If CadData(j, 9) = ksuu And CadData(j, 8) = Kaisu And CadData(j, 0) = 2 And CadData(j, 11) <> 0 Then
                        strs = "" : If Val(CadData(j, 5)) = 0 Then strs = CadData(j, 5)
                        If strs = "Bal" Then Exit For
                        TenCou = TenCou + 1
                        If TenCou = 1 Then
                            YukaZahyo(0, 0) = CadData(j, 1)
                            YukaZahyo(0, 1) = CadData(j, 2)
                        ElseIf TenCou = 2 Then
                            YukaZahyo(1, 0) = CadData(j, 1)
                            YukaZahyo(1, 1) = CadData(j, 2)
                        ElseIf TenCou = 3 Then
                            YukaZahyo(2, 0) = CadData(j, 1)
                            YukaZahyo(2, 1) = CadData(j, 2)
                        ElseIf TenCou = 4 Then
                            YukaZahyo(3, 0) = CadData(j, 1)
                            YukaZahyo(3, 1) = CadData(j, 2)
                            Heyamei = CadData(j, 5)
                            SitumeiHyoji = CadData(j, 14)
                            '部屋名を表示する場合
                            If 部屋名表示ToolStripMenuItem.Checked = False Then Exit For
                            If SitumeiHyoji = 1 Then Exit For
                            ' A name of "0" means no label. The boxed loop above has no such
                            ' check.
                            If Heyamei = "0" Then Exit For
                            g.ScaleTransform(1, -1)
                            ibuf(1) = Int((Val(YukaZahyo(0, 0)) + Val(YukaZahyo(2, 0))) / 2)
                            ibuf(2) = Int((Val(YukaZahyo(0, 1)) + Val(YukaZahyo(2, 1))) / 2)

                            Msize = g.MeasureString(Heyamei, p, 3000, Fmt)
                            Dim Xtmp As Single = ibuf(1) - Math.Round(Msize.Width / 2, 0)
                            Dim Ytmp As Single = -ibuf(2) - Math.Round(Msize.Height / 2, 0)

                            g.DrawString(Heyamei, p, soridb2, Xtmp, Ytmp)

                            g.ScaleTransform(1, -1)
                            Exit For
                        End If
                    End If
                Next
            Next ksuu

        End If

        ' Three-sided areas of the current floor, skipping "Bal" groups.
        If Kaku3Count > 0 Then
            For ksuu = 1 To Kaku3Count
                TenCou = 0
                For j = 1 To LineCount
                    If CadData(j, 9) = ksuu And CadData(j, 8) = Kaisu And CadData(j, 0) = 5 Then
                        strs = "" : If Val(CadData(j, 5)) = 0 Then strs = CadData(j, 5)
                        If strs = "Bal" Then Exit For
                        TenCou = TenCou + 1
                        If TenCou = 1 Then
                            aaaX(0) = CadData(j, 1)
                            aaaY(0) = CadData(j, 2)
                            aaaX(3) = CadData(j, 1)
                            aaaY(3) = CadData(j, 2)
                        ElseIf TenCou = 2 Then
                            aaaX(1) = CadData(j, 1)
                            aaaY(1) = CadData(j, 2)
                        Else
                            ' As in the background pass, the first count of 3 or more draws and
                            ' leaves, so only three points are read.
                            If TenCou = 3 Then
                                aaaX(2) = CadData(j, 1)
                                aaaY(2) = CadData(j, 2)
                            End If
                            Heyamei = CadData(j, 5)
                            SitumeiHyoji = CadData(j, 14)
                            '部屋名を表示する場合
                            If 部屋名表示ToolStripMenuItem.Checked = False Then Exit For
                            '部屋名を表示しない　0のデータの情報
                            If SitumeiHyoji = 1 Then Exit For
                            ' A name of "0" or a hide flag of 1 leaves the triangle without a
                            ' label.
                            If Heyamei = "0" Then Exit For

                            g.ScaleTransform(1, -1)
                            ibuf(1) = Int((Val(aaaX(0)) + Val(aaaX(1)) + Val(aaaX(2))) / 3)
                            ibuf(2) = Int((Val(aaaY(0)) + Val(aaaY(1)) + Val(aaaY(2))) / 3)
                            Msize = g.MeasureString(Heyamei, p, 3000, Fmt)
                            Dim Xtmp As Single = ibuf(1) - Math.Round(Msize.Width / 2, 0)
                            Dim Ytmp As Single = -ibuf(2) - Math.Round(Msize.Height / 2, 0)
                            g.DrawString(Heyamei, p, soridb2, Xtmp, Ytmp)
                            g.ScaleTransform(1, -1)
                            Exit For
                        End If
                    End If
                Next
            Next ksuu
        End If

        ' Many-sided areas of the current floor are labelled at their stored point, taken from the
        ' first matching line of each group.
        If TakakuYukaCount > 0 Then
            Dim sx, sy As Single
            For ksuu = 1 To TakakuYukaCount
                ' TenCou is reset here but never counted, because only one line per group is read.
                TenCou = 0
                For j = 1 To LineCount
                    If CadData(j, 9) = ksuu And CadData(j, 8) = Kaisu And CadData(j, 0) = 500 Then
                        strs = "" : If Val(CadData(j, 5)) = 0 Then strs = CadData(j, 5)
                        If strs = "Bal" Then Exit For
                        Heyamei = CadData(j, 5)
                        SitumeiHyoji = CadData(j, 14)
                        ' Columns 12–13 give the label centre directly, in world units.
                        sx = CadData(j, 12)
                        sy = CadData(j, 13)
                        '部屋名を表示する場合
                        If 部屋名表示ToolStripMenuItem.Checked = False Then Exit For
                        '部屋名を表示しない　0のデータの情報
                        If SitumeiHyoji = 1 Then Exit For
                        ' The same no-label rules apply: a "0" name, a hide flag of 1, or room
                        ' names switched off.
                        If Heyamei = "0" Then Exit For

                        g.ScaleTransform(1, -1)
                        Msize = g.MeasureString(Heyamei, p, 3000, Fmt)
                        Dim Xtmp As Single = sx - Math.Round(Msize.Width / 2, 0)
                        Dim Ytmp As Single = -sy - Math.Round(Msize.Height / 2, 0)
                        g.DrawString(Heyamei, p, soridb2, Xtmp, Ytmp)
                        g.ScaleTransform(1, -1)
                        Exit For

                    End If
                Next
            Next ksuu

        End If


        ' The font, brush and pen made or replaced in this method are all released here. The early
        ' exits release the same three objects.
        p.Dispose() : soridb2.Dispose() : pencil.Dispose()
    End Sub
#End Region

End Class
