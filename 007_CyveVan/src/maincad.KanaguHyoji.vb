' Draws two overlays onto the form's shared Graphics g from the CadData table, whose rows run 1 to
' LineCount with column 0 holding a kind code and columns 1 to 4 holding coordinates that Val
' turns into numbers. KanaguHyoji paints a filled, black-outlined triangle for each kind-200 row
' on the current Kaisu, aimed by column 10. KabeHiHyoji draws kind-4 walls either as outlined
' 150-wide bands or as thick lines with end squares, chosen by Check枠組壁工法, and marks kinds 6, 41,
' 8 and 9 in the second mode. g and CadData must be ready before either is called, and neither
' clears the surface.
Imports System.Data.OleDb
Imports System.Math
Imports System.Drawing.Drawing2D

Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Columns 1 and 2 give the triangle's point. Yhaba is its half-width, Ykiten is the gap from
    ''' the point to the apex, and Ytaka is the apex-to-base depth, so the base lies Ykiten+Ytaka
    ''' away from the point.
    ''' </summary>
    Private Sub KanaguHyoji()

        Dim mx(3) As Integer
        Dim my(3) As Integer
        Dim myPoints() As Point = {New Point(-3000, -3000), New Point(-1000, -3000), New Point(-2500, -500)}  '配列の宣言
        Dim d As Integer
        Dim mb As System.Drawing.SolidBrush
        Dim mp As System.Drawing.Pen
        Dim p() As System.Drawing.Point

        p = myPoints

        mp = New Pen(ColorTranslator.FromOle(RGB(&H33, &H0, &HCC)))
        mb = New SolidBrush(ColorTranslator.FromOle(RGB(&HF5, &HFF, &HFF)))
        Try

        ' Both exits sit inside the Try, so the Finally still releases the pen and brush.
        If DanperUMUchk = False Then Exit Sub

        If LineCount = 0 Then Exit Sub

        For d = 1 To LineCount
            ' Only kind-200 rows whose column 8 equals Kaisu are drawn; every other row is
            ' skipped.
            If CadData(d, 8) = Kaisu And CadData(d, 0) = 200 Then
                ' Column 10 values 0–3 and 4–7 give the same four directions, with the low set
                ' filled green and the high set yellow. A value outside 0–7 draws nothing for that
                ' row.
                If CadData(d, 10) = 0 Or CadData(d, 10) = 4 Then
                    ' The previous brush is released before a new one replaces it, so only the
                    ' current brush is left for the Finally to dispose.
                    mb.Dispose()
                    If CadData(d, 10) = 0 Then
                        mb = New SolidBrush(ColorTranslator.FromOle(RGB(&H0, &HFF, &H0)))
                    Else
                        mb = New SolidBrush(ColorTranslator.FromOle(RGB(&HFF, &HFF, &H0)))
                    End If
                    ' Direction 0 opens toward +y. Example: point (1000,2000), Yhaba 100, Ykiten
                    ' 50 and Ytaka 200 give base corners (900,2250) and (1100,2250) and apex
                    ' (1000,2050). Int floors, so negative fractions round down.
                    mx(0) = Int(Val(CadData(d, 1)) - Yhaba)
                    my(0) = Int(Val(CadData(d, 2)) + Ykiten + Ytaka)
                    mx(1) = Int(Val(CadData(d, 1)) + Yhaba)
                    my(1) = Int(Val(CadData(d, 2)) + Ykiten + Ytaka)
                    mx(2) = Int(Val(CadData(d, 1)))
                    my(2) = Int(Val(CadData(d, 2)) + Ykiten)
                    myPoints = New Point() {New System.Drawing.Point(mx(0), my(0)), New System.Drawing.Point(mx(1), my(1)), New System.Drawing.Point(mx(2), my(2))}
                    p = myPoints
                    ' The fill comes first so the black outline stays visible on top of it.
                    g.FillPolygon(mb, p, FillMode.Winding)
                    g.DrawPolygon(Pens.Black, p)
                ElseIf CadData(d, 10) = 1 Or CadData(d, 10) = 5 Then
                    mb.Dispose()
                    If CadData(d, 10) = 1 Then
                        mb = New SolidBrush(ColorTranslator.FromOle(RGB(&H0, &HFF, &H0)))
                    Else
                        mb = New SolidBrush(ColorTranslator.FromOle(RGB(&HFF, &HFF, &H0)))
                    End If
                    ' Direction 1 opens toward +x, with the base at x+Ykiten+Ytaka spanning
                    ' y±Yhaba and the apex at x+Ykiten.
                    mx(0) = Int(Val(CadData(d, 1)) + Ykiten + Ytaka)
                    my(0) = Int(Val(CadData(d, 2)) - Yhaba)
                    mx(1) = Int(Val(CadData(d, 1)) + Ykiten + Ytaka)
                    my(1) = Int(Val(CadData(d, 2)) + Yhaba)
                    mx(2) = Int(Val(CadData(d, 1)) + Ykiten)
                    my(2) = Int(Val(CadData(d, 2)))
                    myPoints = New Point() {New System.Drawing.Point(mx(0), my(0)), New System.Drawing.Point(mx(1), my(1)), New System.Drawing.Point(mx(2), my(2))}
                    p = myPoints
                    g.FillPolygon(mb, p, FillMode.Winding)
                    g.DrawPolygon(Pens.Black, p)
                ElseIf CadData(d, 10) = 2 Or CadData(d, 10) = 6 Then
                    mb.Dispose()
                    If CadData(d, 10) = 2 Then
                        mb = New SolidBrush(ColorTranslator.FromOle(RGB(&H0, &HFF, &H0)))
                    Else
                        mb = New SolidBrush(ColorTranslator.FromOle(RGB(&HFF, &HFF, &H0)))
                    End If
                    ' Direction 2 mirrors direction 0, opening toward −y.
                    mx(0) = Int(Val(CadData(d, 1)) - Yhaba)
                    my(0) = Int(Val(CadData(d, 2)) - Ykiten - Ytaka)
                    mx(1) = Int(Val(CadData(d, 1)) + Yhaba)
                    my(1) = Int(Val(CadData(d, 2)) - Ykiten - Ytaka)
                    mx(2) = Int(Val(CadData(d, 1)))
                    my(2) = Int(Val(CadData(d, 2)) - Ykiten)
                    myPoints = New Point() {New System.Drawing.Point(mx(0), my(0)), New System.Drawing.Point(mx(1), my(1)), New System.Drawing.Point(mx(2), my(2))}
                    p = myPoints
                    g.FillPolygon(mb, p, FillMode.Winding)
                    g.DrawPolygon(Pens.Black, p)
                ElseIf CadData(d, 10) = 3 Or CadData(d, 10) = 7 Then
                    mb.Dispose()
                    If CadData(d, 10) = 3 Then
                        mb = New SolidBrush(ColorTranslator.FromOle(RGB(&H0, &HFF, &H0)))
                    Else
                        mb = New SolidBrush(ColorTranslator.FromOle(RGB(&HFF, &HFF, &H0)))
                    End If
                    ' Direction 3 mirrors direction 1, opening toward −x.
                    mx(0) = Int(Val(CadData(d, 1)) - Ykiten - Ytaka)
                    my(0) = Int(Val(CadData(d, 2)) - Yhaba)
                    mx(1) = Int(Val(CadData(d, 1)) - Ykiten - Ytaka)
                    my(1) = Int(Val(CadData(d, 2)) + Yhaba)
                    mx(2) = Int(Val(CadData(d, 1)) - Ykiten)
                    my(2) = Int(Val(CadData(d, 2)))
                    myPoints = New Point() {New System.Drawing.Point(mx(0), my(0)), New System.Drawing.Point(mx(1), my(1)), New System.Drawing.Point(mx(2), my(2))}
                    p = myPoints
                    g.FillPolygon(mb, p, FillMode.Winding)
                    g.DrawPolygon(Pens.Black, p)
                End If
            End If
        Next d
        Finally
            ' Runs on early exit and on exceptions alike, releasing whichever brush is current and
            ' the pen.
            mb.Dispose()
            mp.Dispose()
        End Try
    End Sub

    Private Sub KabeHiHyoji()

        Dim mp As System.Drawing.Pen
        Dim mb As System.Drawing.SolidBrush
        Dim d As Integer
        Dim d2 As Integer

        ' Pen and brush share one grey. The pen width is set per kind inside the loop because it
        ' carries over from row to row.
        mp = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
        mb = New SolidBrush(ColorTranslator.FromOle(RGB(100, 100, 100)))

        Dim mx(6) As Integer
        Dim mat, tx2, ty2 As Object

        If LineCount = 0 Then Exit Sub

        For d = 1 To LineCount
            ' The checkbox is read on every row. When it is checked, only kind 4 is drawn, as an
            ' outlined band; when it is unchecked, kinds 4, 6, 41, 8 and 9 are drawn.
            If Check枠組壁工法.Checked Then
                If CadData(d, 0) = 4 Then
                    mp.Width = 40

                    ' Equal x at both ends, compared as stored before Val, gives a vertical band
                    ' 150 wide centred on x, running from the smaller y over the y distance. The
                    ' equal-y branch below is its horizontal counterpart.
                    If CadData(d, 1) = CadData(d, 3) Then
                        Dim R As New Rectangle

                        R.X = Int(Val(CadData(d, 1))) - 75
                        R.Y = Int(Math.Min(Val(CadData(d, 2)), Val(CadData(d, 4))))
                        R.Width = 150
                        R.Height = Int(Abs(Val(CadData(d, 2)) - Val(CadData(d, 4))))
                        g.DrawRectangle(mp, R)

                    ElseIf CadData(d, 2) = CadData(d, 4) Then
                        Dim R As New Rectangle

                        R.X = Int(Math.Min(Val(CadData(d, 1)), Val(CadData(d, 3))))
                        R.Y = Int(Val(CadData(d, 2))) - 75
                        R.Width = Int(Abs(Val(CadData(d, 1)) - Val(CadData(d, 3))))
                        R.Height = 150
                        g.DrawRectangle(mp, R)
                    Else
                        ' For any other slant, the band's sides are offset 75 units perpendicular
                        ' to the wall. tx2 and ty2 are the start minus the end, and mat scales
                        ' that vector to length 75.
                        tx2 = Val(CadData(d, 1)) - Val(CadData(d, 3))
                        ty2 = Val(CadData(d, 2)) - Val(CadData(d, 4))
                        mat = 75.0# / Sqrt(tx2 ^ 2 + ty2 ^ 2)
                        For d2 = 1 To 4
                            mx(d2) = Int(Val(CadData(d, d2)))
                        Next
                        ' (mx(6), −mx(5)) is the scaled wall direction turned a quarter. Example:
                        ' (0,0) to (300,400) gives tx2 −300, ty2 −400, mat 0.15, mx(5) −45 and
                        ' mx(6) −60, so the corners shift by (−60,45) and (60,−45), each 75 long.
                        mx(5) = Int(tx2 * mat) '中央図形横幅
                        mx(6) = Int(ty2 * mat) '中央図形縦幅
                        ' The two long sides, one on each side of the wall line.
                        g.DrawLine(mp, mx(1) + mx(6), mx(2) - mx(5), mx(3) + mx(6), mx(4) - mx(5))
                        g.DrawLine(mp, mx(1) - mx(6), mx(2) + mx(5), mx(3) - mx(6), mx(4) + mx(5))
                        ' The two end caps, joining the sides at the start point and at the end
                        ' point.
                        g.DrawLine(mp, mx(1) + mx(6), mx(2) - mx(5), mx(1) - mx(6), mx(2) + mx(5))
                        g.DrawLine(mp, mx(3) + mx(6), mx(4) - mx(5), mx(3) - mx(6), mx(4) + mx(5))
                    End If
                End If
            Else
                If CadData(d, 0) = 4 Then
                    ' An unframed kind-4 wall is an 80-wide line plus a filled 160 square centred
                    ' on each end.
                    mp.Width = 80
                    For d2 = 1 To 4
                        mx(d2) = Int(Val(CadData(d, d2)))
                    Next
                    g.DrawLine(mp, mx(1), mx(2), mx(3), mx(4))
                    g.FillRectangle(mb, mx(1) - 80, mx(2) - 80, 160, 160)
                    g.FillRectangle(mb, mx(3) - 80, mx(4) - 80, 160, 160)

                ElseIf CadData(d, 0) = 6 Then
                    ' Kind 6 is a single point marked with a filled 160 square.
                    For d2 = 1 To 2
                        mx(d2) = Int(Val(CadData(d, d2)))
                    Next
                    g.FillRectangle(mb, mx(1) - 80, mx(2) - 80, 160, 160)

                ElseIf CadData(d, 0) = 41 Then
                    ' Kind 41 marks both ends with squares and draws no line between them.
                    For d2 = 1 To 4
                        mx(d2) = Int(Val(CadData(d, d2)))
                    Next
                    g.FillRectangle(mb, mx(1) - 80, mx(2) - 80, 160, 160)
                    g.FillRectangle(mb, mx(3) - 80, mx(4) - 80, 160, 160)

                ElseIf CadData(d, 0) = 8 Then
                    ' Kinds 8 and 9 are outlines, so the width is set back to 1 after any earlier
                    ' 80 from kind 4.
                    mp.Width = 1
                    For d2 = 1 To 2
                        mx(d2) = Int(Val(CadData(d, d2)))
                    Next
                    ' A circle of radius 250 centred on the point.
                    g.DrawEllipse(mp, mx(1) - 250, mx(2) - 250, 500, 500)

                ElseIf CadData(d, 0) = 9 Then
                    mp.Width = 1
                    For d2 = 1 To 2
                        mx(d2) = Int(Val(CadData(d, d2)))
                    Next
                    ' An outlined 560 square centred on the point.
                    g.DrawRectangle(mp, mx(1) - 280, mx(2) - 280, 560, 560)
                End If
            End If
        Next d

    End Sub

End Class
