' Draws the lines held in SinData onto the shared Graphics g, either as dashed lines with text
' labels (ToriSinHyoji1) or as labels alone (ToriSinHyoji2). Both routines first call
' ToriSinHyojiChk. They then derive a font size and the visible bounds in drawing units from
' main_bord's pixel size, scaleFactor and the offsets GentenX/GentenY, and walk rows 1 to
' SinCount. In each row, column 0 picks a vertical (1) or horizontal (2) line, column 7 picks the
' colour, and the label comes from column 18, from column 9, or from JikumeiHenko, depending on
' the menu checks and XJikumei/YJikumei. They share form state: the field h is overwritten, and
' JikumeiHoko/JikumeiSuji are set before JikumeiHenko is called, with JikuNameHen read afterwards.
Option Strict Off
Option Explicit On

Imports Microsoft
Imports System.Drawing.Drawing2D
Imports System.Math
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Disable Warning BC42105 ' 関数はすべてのコード パスで値を返すわけではありません
#Disable Warning BC42105 ' 関数はすべてのコード パスで値を返すわけではありません
#Disable Warning BC42105 ' 関数はすべてのコード パスで値を返すわけではありません
#Disable Warning BC42105 ' 関数はすべてのコード パスで値を返すわけではありません
#Disable Warning BC42105 ' 関数はすべてのコード パスで値を返すわけではありません
#Disable Warning BC42105 ' 関数はすべてのコード パスで値を返すわけではありません

    '通り心名表示(変形完成用)
    Private Sub ToriSinHyoji1()
        ' Draws every SinData line as a dashed line with its label, then redraws the selected line
        ' in magenta on top of its normal colour. The pen, brush, font and StringFormat made here
        ' are disposed at the end, and any pen or brush replaced during the loop is disposed
        ' before its replacement.
        Dim i As Integer

        Call ToriSinHyojiChk()

        Dim stry As String = ""
        ' str first holds the visible width in drawing units (Option Strict Off converts it to and
        ' from text) and is then reused for each label.
        Dim str As String

        ' Only elements 1 and 2 are used: the x of a vertical line and the y of a horizontal line.
        Dim ToriNameX(4) As Integer

        Dim FontSize As Font

        Dim DrawLineXB As Integer
        Dim DrawLineXT As Integer
        Dim DrawLineYL As Integer
        Dim DrawLineYR As Integer
        Dim FontSizeZ As Integer

        ' Label size is 300 at scaleFactor 0.04 or below and shrinks in inverse proportion above
        ' it, truncated by Fix; e.g. scaleFactor 0.08 gives Fix(300*0.04/0.08) = 150, and 0.07
        ' gives Fix(171.43) = 171.
        FontSizeZ = 300
        If scaleFactor > 0.04 Then
            FontSizeZ = Fix(FontSizeZ * 0.04 / scaleFactor)
        End If


        FontSize = New Font("ＭＳ Ｐゴシック", FontSizeZ, FontStyle.Bold)


        Dim sf As New StringFormat
        ' Starting colours are used until a row's column 7 selects green (9) or red (2); after a
        ' change, that colour stays for later rows until another row changes it.
        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim myBrush As New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))

        ' With no rows nothing is drawn, but the disposals at the end still run.
        If SinCount = 0 Then

        Else

            ' Visible width and height in drawing units are the pixel size divided by scaleFactor,
            ' e.g. 800 px at 0.08 gives 10000. h is a form field, so its value changes for other
            ' code too.
            str = Int(main_bord.Width / scaleFactor)
            h = Int(main_bord.Height / scaleFactor)

            ' XB and XT are the left and right bounds, centred on zero and shifted by GentenX
            ' times the width; e.g. width 10000 and GentenX 0.1 give -6000 and 4000. YL and YR are
            ' the upper and lower y bounds, shifted by plus GentenY times the height.
            DrawLineXB = Int(-CDbl(str) / 2 - CDbl(str) * GentenX)
            DrawLineXT = Int(CDbl(str) / 2 - CDbl(str) * GentenX)
            DrawLineYL = Int(h / 2 + h * GentenY)
            DrawLineYR = Int((-h) / 2 + h * GentenY)

            ' Each ScaleHyoji value 0 to 4 has its own scaleFactor threshold. When that threshold
            ' is not exceeded, or for any other ScaleHyoji value, the left and lower bounds move
            ' inward by 45 / scaleFactor units; e.g. ScaleHyoji 2 at scaleFactor 0.05 fails 0.05 >
            ' 0.05, so both bounds move by 900.
            If ScaleHyoji = 0 And scaleFactor > 0.04 Then
                '50
            ElseIf ScaleHyoji = 1 And scaleFactor > 0.045 Then
                '40
            ElseIf ScaleHyoji = 2 And scaleFactor > 0.05 Then
                '30
            ElseIf ScaleHyoji = 3 And scaleFactor > 0.055 Then
                '20
            ElseIf ScaleHyoji = 4 And scaleFactor > 0.06 Then
                '10
            Else
                DrawLineXB = Int(DrawLineXB + 45 / scaleFactor)
                DrawLineYR = Int(DrawLineYR + 45 / scaleFactor)
            End If


            ' Rows are 1-based; row 0 of SinData is not read here.
            For i = 1 To SinCount
                If SinData(i, 7) = 9 Then
                    myPen.Dispose()
                    myPen = New Pen(ColorTranslator.FromOle(RGB(0, 125, 0)))
                End If
                If SinData(i, 7) = 9 Then
                    myBrush.Dispose()
                    myBrush = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 125, 0)))
                End If

                If SinData(i, 7) = 2 Then        '赤
                    myPen.Dispose()
                    myPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                End If
                If SinData(i, 7) = 2 Then        '赤
                    myBrush.Dispose()
                    myBrush = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                End If


                ' Dash style and width are set on every pass because a pen recreated for a colour
                ' change starts solid.
                myPen.DashStyle = Drawing2D.DashStyle.Dash 'DrawLine(ダッシュ)
                myPen.Width = 1.0F

                ' Column 0 = 1 is a vertical line at x = column 1, running from 910 units above
                ' the lower bound up to the upper bound, which leaves the strip below it for the
                ' label. Rows whose column 0 is neither 1 nor 2 draw nothing.
                If SinData(i, 0) = 1 Then
                    ' Assigning Val's Double to an Integer rounds to nearest, while the label
                    ' below uses Int, which floors; e.g. 1234.6 puts the line at 1235 but centres
                    ' the label on 1234.
                    ToriNameX(1) = Val(SinData(i, 1))
                    g.DrawLine(myPen, ToriNameX(1), DrawLineYR + 910, ToriNameX(1), DrawLineYL) ''DrawLine(ダッシュ)


                    ' The label is the custom name in column 18 when that menu item is checked
                    ' (text "0" means no label). Otherwise it is "X" plus column 9 by default, or
                    ' it is chosen by XJikumei: 0 gives the default, 3 gives column 9 alone, and
                    ' any other value has JikumeiHenko convert it using direction 1 and the number
                    ' in column 9, which CInt requires to be numeric.
                    If 任意軸名ToolStripMenuItem.Checked Then
                        stry = ""
                        stry = SinData(i, 18)
                        If stry = "0" Then
                            str = ""
                        Else
                            str = SinData(i, 18)
                        End If
                    ElseIf デフォルトToolStripMenuItem.Checked Then

                        str = "X" & SinData(i, 9)
                    Else
                        If XJikumei = 0 Then
                            str = "X" & SinData(i, 9)
                        ElseIf XJikumei = 3 Then
                            str = SinData(i, 9)
                        Else
                            JikumeiHoko = 1
                            JikumeiSuji = CInt(SinData(i, 9))
                            Call JikumeiHenko()
                            str = JikuNameHen
                        End If
                    End If

                    ' The text is drawn with y mirrored, and the mirror is undone right
                    ' afterwards. Inside the mirror a world y becomes -y, which is why the y
                    ' coordinates below are negated.
                    g.ScaleTransform(1, -1)
                    Dim size As SizeF = g.MeasureString(str, FontSize, 4000, sf)
                    ' The label is centred on the line's x and spans from 200 to 200 plus its
                    ' height above the lower bound, so it stays under the line's start at 910.
                    Dim x As Single = Int(Val(SinData(i, 1))) - Math.Round(size.Width / 2, 0)
                    Dim y As Single = -DrawLineYR - Math.Round(size.Height, 0) - 200
                    g.DrawString(str, FontSize, myBrush, x, y)
                    g.ScaleTransform(1, -1)

                ElseIf SinData(i, 0) = 2 Then
                    ' Column 0 = 2 is a horizontal line at y = column 2, from 910 units right of
                    ' the left bound to the right bound. Its label sits 100 units right of the
                    ' left bound, vertically centred on the line.
                    ToriNameX(2) = Val(SinData(i, 2))
                    g.DrawLine(myPen, DrawLineXB + 910, ToriNameX(2), DrawLineXT, ToriNameX(2)) ''DrawLine(ダッシュ)


                    ' These are the same label rules as the vertical case, but with "Y", YJikumei
                    ' and direction 2.
                    If 任意軸名ToolStripMenuItem.Checked Then
                        stry = ""
                        stry = SinData(i, 18)
                        If stry = "0" Then
                            str = ""
                        Else
                            str = SinData(i, 18)
                        End If
                    ElseIf デフォルトToolStripMenuItem.Checked Then

                        str = "Y" & SinData(i, 9)
                    Else
                        If YJikumei = 0 Then
                            str = "Y" & SinData(i, 9)
                        ElseIf YJikumei = 3 Then
                            str = SinData(i, 9)
                        Else
                            JikumeiHoko = 2
                            JikumeiSuji = CInt(SinData(i, 9))
                            Call JikumeiHenko()
                            str = JikuNameHen
                        End If
                    End If

                    g.ScaleTransform(1, -1)
                    Dim size As SizeF = g.MeasureString(str, FontSize, 4000, sf)

                    Dim x As Single = DrawLineXB + 100
                    Dim y As Single = -Int(Val(SinData(i, 2))) - Math.Round(size.Height / 2, 0)

                    g.DrawString(str, FontSize, myBrush, x, y)

                    g.ScaleTransform(1, -1)

                End If
            Next

            '選択のある通り心を表示
            If WorkSentakuSyile = 2 And WorkStyle = 6 And SinWorkLine > 0 Then
                ' This highlight runs only when WorkSentakuSyile is 2, WorkStyle is 6 and
                ' SinWorkLine names a row. The previous pen and brush are disposed before being
                ' replaced.
                myPen.Dispose()
                myBrush.Dispose()
                myPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                myBrush = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
                myPen.DashStyle = Drawing2D.DashStyle.Dash 'DrawLine(ダッシュ)
                myPen.Width = 1.0F

                ' The same geometry and label rules as the loop are applied to row SinWorkLine
                ' alone, so its magenta drawing covers the one made earlier.
                If SinData(SinWorkLine, 0) = 1 Then
                    ToriNameX(1) = Val(SinData(SinWorkLine, 1))
                    g.DrawLine(myPen, ToriNameX(1), DrawLineYR + 910, ToriNameX(1), DrawLineYL) ''DrawLine(ダッシュ)


                    If 任意軸名ToolStripMenuItem.Checked Then
                        stry = ""
                        stry = SinData(SinWorkLine, 18)
                        If stry = "0" Then
                            str = ""
                        Else
                            str = SinData(SinWorkLine, 18)
                        End If
                    ElseIf デフォルトToolStripMenuItem.Checked Then

                        str = "X" & SinData(SinWorkLine, 9)
                    Else
                        If XJikumei = 0 Then
                            str = "X" & SinData(SinWorkLine, 9)
                        ElseIf XJikumei = 3 Then
                            str = SinData(SinWorkLine, 9)
                        Else
                            JikumeiHoko = 1
                            JikumeiSuji = CInt(SinData(SinWorkLine, 9))
                            Call JikumeiHenko()
                            str = JikuNameHen
                        End If
                    End If

                    g.ScaleTransform(1, -1)
                    Dim size As SizeF = g.MeasureString(str, FontSize, 4000, sf)
                    Dim x As Single = Int(Val(SinData(SinWorkLine, 1))) - Math.Round(size.Width / 2, 0)
                    Dim y As Single = -DrawLineYR - Math.Round(size.Height, 0) - 200
                    g.DrawString(str, FontSize, myBrush, x, y)
                    g.ScaleTransform(1, -1)

                ElseIf SinData(SinWorkLine, 0) = 2 Then
                    ToriNameX(2) = Val(SinData(SinWorkLine, 2))
                    g.DrawLine(myPen, DrawLineXB + 910, ToriNameX(2), DrawLineXT, ToriNameX(2)) ''DrawLine(ダッシュ)


                    If 任意軸名ToolStripMenuItem.Checked Then
                        stry = ""
                        stry = SinData(SinWorkLine, 18)
                        If stry = "0" Then
                            str = ""
                        Else
                            str = SinData(SinWorkLine, 18)
                        End If
                    ElseIf デフォルトToolStripMenuItem.Checked Then

                        str = "Y" & SinData(SinWorkLine, 9)
                    Else
                        If YJikumei = 0 Then
                            str = "Y" & SinData(SinWorkLine, 9)
                        ElseIf YJikumei = 3 Then
                            str = SinData(SinWorkLine, 9)
                        Else
                            JikumeiHoko = 2
                            JikumeiSuji = CInt(SinData(SinWorkLine, 9))
                            Call JikumeiHenko()
                            str = JikuNameHen
                        End If
                    End If

                    g.ScaleTransform(1, -1)
                    Dim size As SizeF = g.MeasureString(str, FontSize, 4000, sf)

                    Dim x As Single = DrawLineXB + 100
                    Dim y As Single = -Int(Val(SinData(SinWorkLine, 2))) - Math.Round(size.Height / 2, 0)

                    g.DrawString(str, FontSize, myBrush, x, y)

                    g.ScaleTransform(1, -1)

                End If
            End If


        End If

        ' Whichever pen and brush are current at this point are disposed, along with the font and
        ' format, on every path including SinCount = 0.
        myPen.Dispose()
        myBrush.Dispose()
        sf.Dispose()
        FontSize.Dispose()

    End Sub

    '通り心名表示
    Private Sub ToriSinHyoji2()
        ' Labels-only counterpart of ToriSinHyoji1: it uses the same font size, bounds, edge
        ' shift, colour codes and label rules, but draws no lines, creates no pen and highlights
        ' no selected line.
        Dim i As Integer

        Call ToriSinHyojiChk()

        Dim str As String

        Dim FontSize As Font

        Dim DrawLineXB As Integer
        Dim DrawLineXT As Integer
        Dim DrawLineYL As Integer
        Dim DrawLineYR As Integer
        Dim FontSizeZ As Integer

        FontSizeZ = 300
        If scaleFactor > 0.04 Then
            FontSizeZ = Fix(FontSizeZ * 0.04 / scaleFactor)
        End If


        FontSize = New Font("ＭＳ Ｐゴシック", FontSizeZ, FontStyle.Bold)


        Dim sf As New StringFormat
        Dim myBrush As New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))

        If SinCount = 0 Then

        Else

            ' These are the same bounds as in ToriSinHyoji1, and h is overwritten again.
            str = Int(main_bord.Width / scaleFactor)
            h = Int(main_bord.Height / scaleFactor)

            DrawLineXB = Int(-CDbl(str) / 2 - CDbl(str) * GentenX)
            DrawLineXT = Int(CDbl(str) / 2 - CDbl(str) * GentenX)
            DrawLineYL = Int(h / 2 + h * GentenY)
            DrawLineYR = Int((-h) / 2 + h * GentenY)

            If ScaleHyoji = 0 And scaleFactor > 0.04 Then
                '50
            ElseIf ScaleHyoji = 1 And scaleFactor > 0.045 Then
                '40
            ElseIf ScaleHyoji = 2 And scaleFactor > 0.05 Then
                '30
            ElseIf ScaleHyoji = 3 And scaleFactor > 0.055 Then
                '20
            ElseIf ScaleHyoji = 4 And scaleFactor > 0.06 Then
                '10
            Else
                DrawLineXB = Int(DrawLineXB + 45 / scaleFactor)
                DrawLineYR = Int(DrawLineYR + 45 / scaleFactor)
            End If


            ' Only the brush changes colour here; as before, a colour set from column 7 carries
            ' over to later rows.
            For i = 1 To SinCount
                If SinData(i, 7) = 9 Then
                    myBrush.Dispose()
                    myBrush = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 125, 0)))
                End If

                If SinData(i, 7) = 2 Then        '赤
                    myBrush.Dispose()
                    myBrush = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 0)))
                End If

                If SinData(i, 0) = 1 Then


                    If 任意軸名ToolStripMenuItem.Checked Then
                        If SinData(i, 18) = "0" Then
                            str = ""
                        Else
                            str = SinData(i, 18)
                        End If
                    ElseIf デフォルトToolStripMenuItem.Checked Then

                        str = "X" & SinData(i, 9)
                    Else
                        If XJikumei = 0 Then
                            str = "X" & SinData(i, 9)
                        ElseIf XJikumei = 3 Then
                            str = SinData(i, 9)
                        Else
                            JikumeiHoko = 1
                            JikumeiSuji = CInt(SinData(i, 9))
                            Call JikumeiHenko()
                            str = JikuNameHen
                        End If
                    End If

                    g.ScaleTransform(1, -1)
                    Dim size As SizeF = g.MeasureString(str, FontSize, 4000, sf)
                    ' Label positions match ToriSinHyoji1 exactly, so both routines place text at
                    ' the same points.
                    Dim x As Single = Int(Val(SinData(i, 1))) - Math.Round(size.Width / 2, 0)
                    Dim y As Single = -DrawLineYR - Math.Round(size.Height, 0) - 200
                    g.DrawString(str, FontSize, myBrush, x, y)
                    g.ScaleTransform(1, -1)

                ElseIf SinData(i, 0) = 2 Then

                    If 任意軸名ToolStripMenuItem.Checked Then
                        If SinData(i, 18) = "0" Then
                            str = ""
                        Else
                            str = SinData(i, 18)
                        End If
                    ElseIf デフォルトToolStripMenuItem.Checked Then

                        str = "Y" & SinData(i, 9)
                    Else
                        If YJikumei = 0 Then
                            str = "Y" & SinData(i, 9)
                        ElseIf YJikumei = 3 Then
                            str = SinData(i, 9)
                        Else
                            JikumeiHoko = 2
                            JikumeiSuji = CInt(SinData(i, 9))
                            Call JikumeiHenko()
                            str = JikuNameHen
                        End If
                    End If

                    g.ScaleTransform(1, -1)
                    Dim size As SizeF = g.MeasureString(str, FontSize, 4000, sf)

                    Dim x As Single = DrawLineXB + 100
                    Dim y As Single = -Int(Val(SinData(i, 2))) - Math.Round(size.Height / 2, 0)

                    g.DrawString(str, FontSize, myBrush, x, y)

                    g.ScaleTransform(1, -1)

                End If
            Next

        End If

        myBrush.Dispose()
        sf.Dispose()
        FontSize.Dispose()

    End Sub

End Class
