' Draws elements from the shared CadData table onto the shared Graphics object g, and only for
' rows whose column 8 equals Kaisu. Each row is read from index 1 through LineCount. HariHyoji
' draws a padded rectangle around each type-7 row, filled when column 7 is 5. HiutiHyoji draws
' each type-12 row as a thick line with a circle at each end, colored by columns 7 and 9, and
' writes a size label at its midpoint. It also counts the distinct column-9 values and shows the
' count in a label. HiutiHyoji2 draws the same lines and circles in grey, with no labels and no
' count.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each matching row spans (col1,col2) to (col3,col4), and the rectangle encloses that span
    ''' with 60 units of padding on every side. For example, endpoints (100,500) and (300,200) give
    ''' X=40, Y=140, Width=320 and Height=420.
    ''' </summary>
    Private Sub HariHyoji()
        Dim intNum As Integer
        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(&H33, 0, &HCC)))
        Dim Brush As New SolidBrush(ColorTranslator.FromOle(RGB(&HF5, &HFF, &HFF)))
        Dim rect As Rectangle
        If LineCount = 0 Then
        Else
            For intNum = 1 To LineCount
                'フレーム 
                If CadData(intNum, 8) = Kaisu And CadData(intNum, 0) = 7 Then
                    If CadData(intNum, 1) < CadData(intNum, 3) Then
                        rect.X = Int(Val(CadData(intNum, 1))) - 60
                    Else
                        rect.X = Int(Val(CadData(intNum, 3))) - 60
                    End If
                    If CadData(intNum, 2) < CadData(intNum, 4) Then
                        rect.Y = Int(Val(CadData(intNum, 2))) - 60
                    Else
                        rect.Y = Int(Val(CadData(intNum, 4))) - 60
                    End If
                    rect.Width = Int(Math.Abs(Val(CadData(intNum, 1)) - Val(CadData(intNum, 3)))) + 120
                    rect.Height = Int(Math.Abs(Val(CadData(intNum, 2)) - Val(CadData(intNum, 4)))) + 120
                    ' The pen color is set on every row, so no row keeps the previous row's color.
                    ' Column 7 equal to 5 gets a pink fill and a magenta border, and any other
                    ' value gets only a violet border.
                    If CadData(intNum, 7) = 5 Then
                        Brush.Color = ColorTranslator.FromOle(RGB(&HFF, &HCC, &HFF))
                        g.FillRectangle(Brush, rect)

                        myPen.Color = ColorTranslator.FromOle(RGB(&HFF, 0, &HFF))
                        g.DrawRectangle(myPen, rect)
                    Else
                        myPen.Color = ColorTranslator.FromOle(RGB(&HCC, 0, &HFF))
                        g.DrawRectangle(myPen, rect)

                    End If
                End If
            Next
        End If
        myPen.Dispose()
        Brush.Dispose()
    End Sub
    Private Sub HiutiHyoji()
        Dim pt1, pt2, pt3, pt4 As Integer
        Dim strSize As String = ""
        Dim intNum, intSum As Integer
        Dim point(4) As Integer
        Dim SashiNum() As Object
        Dim myFont As Font
        Dim sf As New StringFormat()
        '描画
        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(&H33, 0, &HCC)))
        Dim myBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim height As Single
        Dim width As Single
        ' Above a scaleFactor of 0.04 the font shrinks in inverse proportion to it, so a
        ' scaleFactor of 0.08 gives Fix(220*0.04/0.08)=110.
        Dim fontsize As Integer = 220
        If scaleFactor > 0.04 Then
            fontsize = Fix(fontsize * 0.04 / scaleFactor)
        End If
        myFont = New Font("ＭＳ Ｐゴシック", fontsize, FontStyle.Regular)

        ReDim SashiNum(10)
        ' Any statement that raises an error is skipped and the loop carries on, for example when
        ' column 9 holds an index outside 0..10 for SashiNum.
        On Error Resume Next

        For intNum = 1 To 5
            SashiNum(intNum) = 0
        Next intNum

        '直線表示
        If LineCount = 0 Then
        Else
            For intNum = 1 To LineCount
                If CadData(intNum, 8) = Kaisu And CadData(intNum, 0) = 12 Then
                    '筋種別によって色変更
                    If CadData(intNum, 7) = 25 Then
                        If Val(CadData(intNum, 9)) < 3 Then
                            myPen.Color = ColorTranslator.FromOle(RGB(0, 192, 0))
                        Else
                            myPen.Color = ColorTranslator.FromOle(RGB(&HFF, &H99, 0))
                        End If
                    Else
                        myPen.Color = ColorTranslator.FromOle(RGB(&HFF, 0, &HFF))
                    End If
                    myPen.Width = 50

                    ' Columns 1 to 4 are x1, y1, x2 and y2, truncated to integers for the line and
                    ' circle coordinates.
                    For intSum = 1 To 4
                        point(intSum) = Int(Val(CadData(intNum, intSum)))
                    Next
                    g.DrawLine(myPen, point(1), point(2), point(3), point(4))

                    ' Each end circle is shifted according to which way x and y run between the
                    ' endpoints. For example, (0,0)-(1000,1000) places the circles at (-128,-97)
                    ' and (978,947). When the endpoints share an x or a y value, no branch matches
                    ' and no circles are drawn.
                    If CadData(intNum, 1) < CadData(intNum, 3) And CadData(intNum, 2) < CadData(intNum, 4) Then
                        g.DrawEllipse(myPen, point(1) - 128, point(2) - 97, 150, 150)
                        g.DrawEllipse(myPen, point(3) - 22, point(4) - 53, 150, 150)
                    ElseIf CadData(intNum, 1) < CadData(intNum, 3) And CadData(intNum, 2) > CadData(intNum, 4) Then
                        g.DrawEllipse(myPen, point(1) - 128, point(2) - 53, 150, 150)
                        g.DrawEllipse(myPen, point(3) - 22, point(4) - 97, 150, 150)
                    ElseIf CadData(intNum, 1) > CadData(intNum, 3) And CadData(intNum, 2) < CadData(intNum, 4) Then
                        g.DrawEllipse(myPen, point(1) - 22, point(2) - 97, 150, 150)
                        g.DrawEllipse(myPen, point(3) - 128, point(4) - 53, 150, 150)
                    ElseIf CadData(intNum, 1) > CadData(intNum, 3) And CadData(intNum, 2) > CadData(intNum, 4) Then
                        g.DrawEllipse(myPen, point(1) - 22, point(2) - 53, 150, 150)
                        g.DrawEllipse(myPen, point(3) - 128, point(4) - 97, 150, 150)
                    Else

                    End If
                    ' The flag is set once per column-9 value, so SashiSum counts distinct values
                    ' rather than lines.
                    SashiNum(CadData(intNum, 9)) = 1
                    ' The y axis is flipped so the text is not drawn mirrored, and the text is
                    ' therefore positioned at the negated y. The matching ScaleTransform after
                    ' DrawString undoes the flip.
                    g.ScaleTransform(1, -1)
                    ' Column-9 values 0 and 3 give "240", 1 and 4 give "150", and 2 and 5 give
                    ' "105". Any other value keeps the previous row's label.
                    If CadData(intNum, 9) = 0 Or CadData(intNum, 9) = 3 Then
                        strSize = "240"
                    ElseIf CadData(intNum, 9) = 1 Or CadData(intNum, 9) = 4 Then
                        strSize = "150"
                    ElseIf CadData(intNum, 9) = 2 Or CadData(intNum, 9) = 5 Then
                        strSize = "105"
                    End If
                    Dim sz As SizeF = g.MeasureString(strSize, myFont, 1000, sf)
                    ' The label is centered on the segment midpoint, at half its measured width to
                    ' the left and half its height up in the flipped space.
                    width = (Val(CadData(intNum, 1)) + Val(CadData(intNum, 3))) / 2 - sz.Width / 2
                    height = -(Val(CadData(intNum, 2)) + Val(CadData(intNum, 4))) / 2 - sz.Height / 2
                    g.DrawString(strSize, myFont, myBrush, width, height)
                    g.ScaleTransform(1, -1)

                End If
            Next
        End If
        Dim SashiSum As Integer = 0
        For intNum = 0 To 10
            SashiSum += SashiNum(intNum)
        Next
        ' The count is only shown when WorkSentakuSyile is 11, and it is computed every time
        ' regardless.
        If WorkSentakuSyile = 11 Then
            Label壁量Ｘ.Text = SashiSum
        End If
        myPen.Dispose()

    End Sub


    ''' <summary>
    ''' Uses the same row filter and the same line and end-circle geometry as HiutiHyoji, but always
    ''' with one grey 50-wide pen and without text or flags.
    ''' </summary>
    Private Sub HiutiHyoji2()
        Dim intNum As Integer = 0
        Dim intSum As Integer = 0
        Dim point(4) As Integer
        Dim strSize As String = ""
        Dim SashiNum() As Object
        '描画
        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))

        ReDim SashiNum(10)
        On Error Resume Next

        '直線表示
        If LineCount = 0 Then
        Else
            For intNum = 1 To LineCount
                If CadData(intNum, 8) = Kaisu And CadData(intNum, 0) = 12 Then

                    myPen.Width = 50

                    For intSum = 1 To 4
                        point(intSum) = Int(Val(CadData(intNum, intSum)))
                    Next
                    g.DrawLine(myPen, point(1), point(2), point(3), point(4))

                    If CadData(intNum, 1) < CadData(intNum, 3) And CadData(intNum, 2) < CadData(intNum, 4) Then
                        g.DrawEllipse(myPen, point(1) - 128, point(2) - 97, 150, 150)
                        g.DrawEllipse(myPen, point(3) - 22, point(4) - 53, 150, 150)
                    ElseIf CadData(intNum, 1) < CadData(intNum, 3) And CadData(intNum, 2) > CadData(intNum, 4) Then
                        g.DrawEllipse(myPen, point(1) - 128, point(2) - 53, 150, 150)
                        g.DrawEllipse(myPen, point(3) - 22, point(4) - 97, 150, 150)
                    ElseIf CadData(intNum, 1) > CadData(intNum, 3) And CadData(intNum, 2) < CadData(intNum, 4) Then
                        g.DrawEllipse(myPen, point(1) - 22, point(2) - 97, 150, 150)
                        g.DrawEllipse(myPen, point(3) - 128, point(4) - 53, 150, 150)
                    ElseIf CadData(intNum, 1) > CadData(intNum, 3) And CadData(intNum, 2) > CadData(intNum, 4) Then
                        g.DrawEllipse(myPen, point(1) - 22, point(2) - 53, 150, 150)
                        g.DrawEllipse(myPen, point(3) - 128, point(4) - 97, 150, 150)
                    Else

                    End If

                End If
            Next
        End If

    End Sub
End Class
