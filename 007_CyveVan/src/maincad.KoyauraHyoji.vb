' Draws, on the shared Graphics g, a labelled rectangle for each numbered group of four CadData
' line rows, reading each row's endpoints from columns 1 to 4. KoyauraHyoji handles rows whose
' column 15 is not 1 and draws them in red, labelled "h=" with the value from column 5.
' KoyauraHyoji太陽 handles rows whose column 15 is 1 and draws them in green with a fixed label.
' Both build the group's bounding box in the shared fields wxx1, wxx2, wyy1 and wyy2, and both
' overwrite Heyamei on each call. Each method returns at once when the other kind's radio button
' is checked, so with neither checked both draw.
Option Explicit On
Imports Microsoft
Imports System.Drawing.Drawing2D
Imports System.Data.OleDb
Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For each group from 1 to Kaku4Count it finds the first four matching rows and grows their
    ''' bounding box. On the fourth row it draws the box, either filled or crossed, with a solid
    ''' outline and a centred "h=" label. A group with fewer than four matching rows draws nothing.
    ''' </summary>
    Private Sub KoyauraHyoji()

        Dim MyPen As New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
        Dim MyKabe4PointF() As Integer
        Dim MyBrush As New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
        Dim DispCount4 As Integer
        Dim DispCount As Integer
        Dim Lcount As Integer
        Dim myFont As Font
        Dim FontSize As Integer
        Dim myRespect As Rectangle
        Dim x, y As Single
        Dim sf As New System.Drawing.StringFormat()
        Dim sto1 As System.Drawing.SizeF


        ' The font shrinks in inverse proportion to scaleFactor above 0.04: at 0.08 the size is
        ' Fix(250*0.04/0.08)=125, and at 0.5 it is 20. At or below 0.04 it stays 250.
        FontSize = 250    '文字大きさデフォルト設定
        If scaleFactor > 0.04 Then
            FontSize = Fix(FontSize * 0.04 / scaleFactor)
        End If
        myFont = New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Regular)

        ' Indexes 1 to 4 hold x1, y1, x2, y2; index 0 is not used.
        ReDim MyKabe4PointF(4)

        ' When Radio太陽Ｐ is checked, only KoyauraHyoji太陽 draws, so the objects made above are
        ' released before leaving.
        If Radio太陽Ｐ.Checked = True Then
            MyPen.Dispose()
            MyBrush.Dispose()
            myFont.Dispose()
            Exit Sub
        End If

        ' With no lines or no groups nothing is drawn, and only the pen, brush and font are
        ' released.
        If LineCount > 0 And Kaku4Count > 0 Then

            For DispCount4 = 1 To Kaku4Count

                ' Lcount counts the matching rows found so far in this group and restarts at zero
                ' for each group.
                Lcount = 0

                For DispCount = 1 To LineCount

                    ' A row belongs to the group when column 9 equals the group number, column 8
                    ' equals Kaisu, column 0 is 10 and column 11 is 0.
                    If CadData(DispCount, 9) = DispCount4 And CadData(DispCount, 8) = Kaisu And CadData(DispCount, 0) = 10 And CadData(DispCount, 11) = 0 Then

                        ' Rows flagged 1 in column 15 are left to KoyauraHyoji太陽, which takes
                        ' exactly those rows, so no matching row is drawn by both methods.
                        If CadData(DispCount, 15) = 1 Then Continue For

                        Lcount = Lcount + 1

                        If Lcount = 1 Then

                            ' The first row seeds the box, ordering each coordinate pair so that
                            ' wxx1<=wxx2 and wyy1<=wyy2. For example, endpoints (500,800) and
                            ' (100,200) give wxx1=100, wxx2=500, wyy1=200 and wyy2=800.
                            If Val(CadData(DispCount, 1)) <= Val(CadData(DispCount, 3)) Then
                                wxx1 = Val(CadData(DispCount, 1))
                                wxx2 = Val(CadData(DispCount, 3))
                            Else
                                wxx2 = Val(CadData(DispCount, 1))
                                wxx1 = Val(CadData(DispCount, 3))
                            End If

                            If Val(CadData(DispCount, 2)) <= Val(CadData(DispCount, 4)) Then
                                wyy1 = Val(CadData(DispCount, 2))
                                wyy2 = Val(CadData(DispCount, 4))
                            Else
                                wyy2 = Val(CadData(DispCount, 2))
                                wyy1 = Val(CadData(DispCount, 4))
                            End If

                        ElseIf Lcount = 2 Or Lcount = 3 Or Lcount = 4 Then

                            ' Rows two to four only widen the box. The smaller end of each pair is
                            ' compared with the minimum and the larger end with the maximum, so
                            ' the box ends up enclosing all four segments.
                            If Val(CadData(DispCount, 1)) <= Val(CadData(DispCount, 3)) Then
                                If wxx1 > Val(CadData(DispCount, 1)) Then wxx1 = Val(CadData(DispCount, 1))
                                If wxx2 < Val(CadData(DispCount, 3)) Then wxx2 = Val(CadData(DispCount, 3))
                            Else
                                If wxx1 > Val(CadData(DispCount, 3)) Then wxx1 = Val(CadData(DispCount, 3))
                                If wxx2 < Val(CadData(DispCount, 1)) Then wxx2 = Val(CadData(DispCount, 1))
                            End If

                            If Val(CadData(DispCount, 2)) <= Val(CadData(DispCount, 4)) Then
                                If wyy1 > Val(CadData(DispCount, 2)) Then wyy1 = Val(CadData(DispCount, 2))
                                If wyy2 < Val(CadData(DispCount, 4)) Then wyy2 = Val(CadData(DispCount, 4))
                            Else
                                If wyy1 > Val(CadData(DispCount, 4)) Then wyy1 = Val(CadData(DispCount, 4))
                                If wyy2 < Val(CadData(DispCount, 2)) Then wyy2 = Val(CadData(DispCount, 2))
                            End If

                            If Lcount = 4 Then   '4点が揃ったら

                                ' Width and height are never negative because the minimum is kept
                                ' in wxx1 and wyy1; x from 100 to 4100 gives X=100 and Width=4000.
                                myRespect.X = Int(Val(wxx1))
                                myRespect.Y = Int(Val(wyy1))
                                myRespect.Width = Int(Abs(CDbl(Val(wxx1)) - Val(wxx2)))
                                myRespect.Height = Int(Abs(CDbl(Val(wyy1) - Val(wyy2))))

                                MyKabe4PointF(1) = Int(Val(wxx1))
                                MyKabe4PointF(2) = Int(Val(wyy1))
                                MyKabe4PointF(3) = Int(Val(wxx2))
                                MyKabe4PointF(4) = Int(Val(wyy2))

                                ' The label value comes from column 5 of the fourth matching row,
                                ' formatted with three decimals, so 2.5 becomes 2.500.
                                Heyamei = Format(CadData(DispCount, 5), "0.000")

                                ' With the menu item checked, the box is filled with a pale
                                ' colour. Otherwise two dashed diagonals of width 30 join
                                ' (x1,y1)-(x2,y2) and (x1,y2)-(x2,y1), crossing the box.
                                If 床入力時塗床表示ToolStripMenuItem.Checked = True Then
                                    MyBrush.Dispose()
                                    MyBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
                                    g.FillRectangle(MyBrush, myRespect)
                                Else
                                    MyPen.Dispose()
                                    MyPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                    MyPen.DashStyle = Drawing2D.DashStyle.Dash
                                    MyPen.Width = 30
                                    g.DrawLine(MyPen, MyKabe4PointF(1), MyKabe4PointF(2), MyKabe4PointF(3), MyKabe4PointF(4))
                                    g.DrawLine(MyPen, MyKabe4PointF(1), MyKabe4PointF(4), MyKabe4PointF(3), MyKabe4PointF(2))
                                End If

                                ' The outline is drawn in either case, after the fill or cross, so
                                ' it stays on top. The previous pen is disposed before being
                                ' replaced.
                                MyPen.Dispose()
                                MyPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                MyPen.DashStyle = Drawing2D.DashStyle.Solid
                                MyPen.Width = 30
                                g.DrawRectangle(MyPen, myRespect)

                                ' ScaleTransform(1,-1) mirrors Y for the text only. Applying it
                                ' twice restores the earlier transform, so this pair must stay
                                ' together or later drawing on g is mirrored.
                                g.ScaleTransform(1, -1)
                                MyBrush.Dispose()
                                MyBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                                Heyamei = "h=" & Heyamei
                                ' The 3000 layout width caps the measured text width, so longer
                                ' text is measured as wrapped.
                                sto1 = g.MeasureString(Heyamei, myFont, 3000, sf)
                                ' Centres the text horizontally: x is the box's mid x minus half
                                ' the text width.
                                x = Int((Val(wxx1) + Val(wxx2)) / 2) - Math.Round(sto1.Width / 2, 0)
                                ' In the flipped space y is negated. With the box's y from 1000 to
                                ' 3000 and a text height of 100, y=-2000-50=-2050, so the text
                                ' spans -2050 to -1950, which maps back to 2050 to 1950 around the
                                ' midpoint 2000.
                                y = -Int((Val(wyy1) + Val(wyy2)) / 2) - Math.Round(sto1.Height / 2, 0)
                                g.DrawString(Heyamei, myFont, MyBrush, x, y)
                                g.ScaleTransform(1, -1)

                                ' Leaves the row scan once a group's box is drawn, so any rows
                                ' after a group's fourth matching row are ignored.
                                Exit For

                            End If


                        End If

                    End If

                Next

            Next


        End If

        ' Releases the pen, brush and font created last, whether the initial ones or those
        ' replaced in the loop.
        MyPen.Dispose()
        MyBrush.Dispose()
        myFont.Dispose()

    End Sub
    ''' <summary>
    ''' Uses the same scan and box as KoyauraHyoji, but only for rows flagged 1 in column 15. It
    ''' draws in green RGB(4,124,32) with the fixed label "太陽光P" instead of a column value.
    ''' </summary>
    Private Sub KoyauraHyoji太陽()

        Dim MyPen As New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
        Dim MyKabe4PointF() As Integer
        Dim MyBrush As New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
        Dim DispCount4 As Integer
        Dim DispCount As Integer
        Dim Lcount As Integer
        Dim myFont As Font
        Dim FontSize As Integer
        Dim myRespect As Rectangle
        Dim x, y As Single
        Dim sf As New System.Drawing.StringFormat()
        Dim sto1 As System.Drawing.SizeF


        FontSize = 250    '文字大きさデフォルト設定
        If scaleFactor > 0.04 Then
            FontSize = Fix(FontSize * 0.04 / scaleFactor)
        End If
        myFont = New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Regular)

        ReDim MyKabe4PointF(4)

        ' When Radio小屋裏 is checked, only KoyauraHyoji draws, so this method returns before
        ' scanning.
        If Radio小屋裏.Checked = True Then
            MyPen.Dispose()
            MyBrush.Dispose()
            Exit Sub
        End If

        If LineCount > 0 And Kaku4Count > 0 Then

            For DispCount4 = 1 To Kaku4Count

                Lcount = 0

                For DispCount = 1 To LineCount

                    If CadData(DispCount, 9) = DispCount4 And CadData(DispCount, 8) = Kaisu And CadData(DispCount, 0) = 10 And CadData(DispCount, 11) = 0 Then
                        ' Only rows whose column 15 is 1 are counted here, the complement of the
                        ' rows KoyauraHyoji uses.
                        If CadData(DispCount, 15) = 1 Then

                            Lcount = Lcount + 1

                            If Lcount = 1 Then
                                If Val(CadData(DispCount, 1)) <= Val(CadData(DispCount, 3)) Then
                                    wxx1 = Val(CadData(DispCount, 1))
                                    wxx2 = Val(CadData(DispCount, 3))
                                Else
                                    wxx2 = Val(CadData(DispCount, 1))
                                    wxx1 = Val(CadData(DispCount, 3))
                                End If
                                If Val(CadData(DispCount, 2)) <= Val(CadData(DispCount, 4)) Then
                                    wyy1 = Val(CadData(DispCount, 2))
                                    wyy2 = Val(CadData(DispCount, 4))
                                Else
                                    wyy2 = Val(CadData(DispCount, 2))
                                    wyy1 = Val(CadData(DispCount, 4))
                                End If
                            ElseIf Lcount = 2 Or Lcount = 3 Or Lcount = 4 Then

                                If Val(CadData(DispCount, 1)) <= Val(CadData(DispCount, 3)) Then
                                    If wxx1 > Val(CadData(DispCount, 1)) Then wxx1 = Val(CadData(DispCount, 1))
                                    If wxx2 < Val(CadData(DispCount, 3)) Then wxx2 = Val(CadData(DispCount, 3))
                                Else
                                    If wxx1 > Val(CadData(DispCount, 3)) Then wxx1 = Val(CadData(DispCount, 3))
                                    If wxx2 < Val(CadData(DispCount, 1)) Then wxx2 = Val(CadData(DispCount, 1))
                                End If

                                If Val(CadData(DispCount, 2)) <= Val(CadData(DispCount, 4)) Then
                                    If wyy1 > Val(CadData(DispCount, 2)) Then wyy1 = Val(CadData(DispCount, 2))
                                    If wyy2 < Val(CadData(DispCount, 4)) Then wyy2 = Val(CadData(DispCount, 4))
                                Else
                                    If wyy1 > Val(CadData(DispCount, 4)) Then wyy1 = Val(CadData(DispCount, 4))
                                    If wyy2 < Val(CadData(DispCount, 2)) Then wyy2 = Val(CadData(DispCount, 2))
                                End If

                                ' As in KoyauraHyoji, the fourth matching row completes the box
                                ' and triggers the drawing.
                                If Lcount = 4 Then   '4点が揃ったら

                                    myRespect.X = Int(Val(wxx1))
                                    myRespect.Y = Int(Val(wyy1))
                                    myRespect.Width = Int(Abs(CDbl(Val(wxx1)) - Val(wxx2)))
                                    myRespect.Height = Int(Abs(CDbl(Val(wyy1) - Val(wyy2))))

                                    MyKabe4PointF(1) = Int(Val(wxx1))
                                    MyKabe4PointF(2) = Int(Val(wyy1))
                                    MyKabe4PointF(3) = Int(Val(wxx2))
                                    MyKabe4PointF(4) = Int(Val(wyy2))

                                    ' The fill uses pale green RGB(235,255,220); otherwise the box
                                    ' is crossed with dashed green diagonals.
                                    If 床入力時塗床表示ToolStripMenuItem.Checked = True Then
                                        MyBrush.Dispose()
                                        MyBrush = New SolidBrush(ColorTranslator.FromOle(RGB(235, 255, 220)))
                                        g.FillRectangle(MyBrush, myRespect)
                                    Else

                                        MyPen.Dispose()
                                        MyPen = New Pen(ColorTranslator.FromOle(RGB(4, 124, 32)))
                                        MyPen.DashStyle = Drawing2D.DashStyle.Dash
                                        MyPen.Width = 30
                                        g.DrawLine(MyPen, MyKabe4PointF(1), MyKabe4PointF(2), MyKabe4PointF(3), MyKabe4PointF(4))
                                        g.DrawLine(MyPen, MyKabe4PointF(1), MyKabe4PointF(4), MyKabe4PointF(3), MyKabe4PointF(2))

                                    End If

                                    MyPen.Dispose()
                                    MyPen = New Pen(ColorTranslator.FromOle(RGB(4, 124, 32)))
                                    MyPen.DashStyle = Drawing2D.DashStyle.Solid
                                    MyPen.Width = 30
                                    g.DrawRectangle(MyPen, myRespect)

                                    g.ScaleTransform(1, -1)
                                    MyBrush.Dispose()
                                    MyBrush = New SolidBrush(ColorTranslator.FromOle(RGB(4, 124, 32)))
                                    ' Heyamei is overwritten with a fixed label, so after this
                                    ' method draws it no longer holds any row's value.
                                    Heyamei = "太陽光P"
                                    sto1 = g.MeasureString(Heyamei, myFont, 3000, sf)
                                    x = Int((Val(wxx1) + Val(wxx2)) / 2) - Math.Round(sto1.Width / 2, 0)
                                    y = -Int((Val(wyy1) + Val(wyy2)) / 2) - Math.Round(sto1.Height / 2, 0)
                                    g.DrawString(Heyamei, myFont, MyBrush, x, y)
                                    g.ScaleTransform(1, -1)
                                    ' Stops scanning rows for this group once its box is drawn.
                                    Exit For

                                End If

                            End If

                        End If

                    End If

                Next

            Next


        End If

        ' Releases the pen and brush that were assigned last.
        MyPen.Dispose()
        MyBrush.Dispose()

    End Sub

End Class
