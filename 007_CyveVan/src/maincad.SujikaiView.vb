' Draws a red triangular marker against a segment whose endpoints come from SujikaiZusi(1) to
' SujikaiZusi(4), with the apex on the segment's midpoint and the base 200 units away and 200
' units wide. SujikaiView reads the code in SujikaiZusi(0), or SujikaiZusi(5) when that code is
' 30, and passes control to SujikaiView1, SujikaiView2 or SujikaiView3. SujikaiView1 puts the base
' on the negative side of the apex, and SujikaiView2 puts it on the positive side. In both,
' SujikaiZusi(6) picks the layout: 2 and 1 handle vertical and horizontal segments directly, and 4
' and 3 are their rotated forms for slanted segments.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Runtime.InteropServices
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub SujikaiView()
        ' When Kaidate is 2, nothing is drawn at all.
        If Kaidate = 2 Then Exit Sub

        ' Codes outside every listed group fall through without drawing, as does 30 with a
        ' SujikaiZusi(5) outside 1 to 9.
        If SujikaiZusi(0) = 1 Or SujikaiZusi(0) = 5 Or SujikaiZusi(0) = 9 Or _
            SujikaiZusi(0) = 12 Or SujikaiZusi(0) = 14 Or SujikaiZusi(0) = 16 Then
            SujikaiView1()

        ElseIf SujikaiZusi(0) = 2 Or SujikaiZusi(0) = 6 Or SujikaiZusi(0) = 10 Or _
            SujikaiZusi(0) = 13 Or SujikaiZusi(0) = 15 Or SujikaiZusi(0) = 17 Then
            SujikaiView2()

        ElseIf SujikaiZusi(0) = 3 Or SujikaiZusi(0) = 7 Or SujikaiZusi(0) = 11 Or SujikaiZusi(0) = 18 Then
            SujikaiView3()

        ElseIf SujikaiZusi(0) = 30 Then
            ' For code 30, the sub-code in SujikaiZusi(5) cycles in threes, so 1, 4 and 7 share
            ' one view.
            If SujikaiZusi(5) = 1 Or SujikaiZusi(5) = 4 Or SujikaiZusi(5) = 7 Then
                SujikaiView1()

            ElseIf SujikaiZusi(5) = 2 Or SujikaiZusi(5) = 5 Or SujikaiZusi(5) = 8 Then
                SujikaiView2()

            ElseIf SujikaiZusi(5) = 3 Or SujikaiZusi(5) = 6 Or SujikaiZusi(5) = 9 Then
                SujikaiView3()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Each branch draws three lines: apex to the first corner, apex to the second, then the base
    ''' between them. The pen is created and disposed within each call.
    ''' </summary>
    Private Sub SujikaiView1()
        Dim x(4), y(4) As Object

        Dim ue1 As New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))

        Dim xs(4), xss(3), yss(3) As Integer

        Dim s1 As Integer

        ' Layout 2 treats the segment as vertical: x comes from SujikaiZusi(1) alone, the apex
        ' sits at the midpoint of the two y values, and the base is at y minus 200, spanning
        ' x±100.
        If SujikaiZusi(6) = 2 Then
            ' Int floors, so a midpoint of 3.5 becomes 3 and -3.5 becomes -4.
            s1 = Int((Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2)
            xs(1) = Int(Val(SujikaiZusi(1)))
            g.DrawLine(ue1, xs(1), s1, xs(1) - 100, s1 - 200)
            g.DrawLine(ue1, xs(1), s1, xs(1) + 100, s1 - 200)
            g.DrawLine(ue1, xs(1) - 100, s1 - 200, xs(1) + 100, s1 - 200)

        ElseIf SujikaiZusi(6) = 1 Then
            s1 = Int((Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2)
            xs(2) = Int(Val(SujikaiZusi(2)))
            g.DrawLine(ue1, s1, xs(2), s1 - 200, xs(2) + 100)
            g.DrawLine(ue1, s1, xs(2), s1 - 200, xs(2) - 100)
            g.DrawLine(ue1, s1 - 200, xs(2) - 100, s1 - 200, xs(2) + 100)

        ElseIf SujikaiZusi(6) = 4 Then
            x(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
            y(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
            Dim senkei, zankei, zankei2 As Object
            ' The ratio is dx/dy, so the angle from Atan lies strictly between -90 and 90 degrees
            ' and its cosine is never negative. Swapping the endpoints keeps the same ratio and
            ' midpoint, and therefore the same triangle.
            senkei = (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1))) / (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2)))
            zankei = Math.Cos(Math.Atan(senkei))
            zankei2 = Math.Sin(Math.Atan(senkei))
            ' Each corner is ±100 along the perpendicular (cos, -sin) plus -200 along (sin, cos).
            ' For a segment from (0,0) to (0,100), the ratio is 0, giving cos 1, sin 0 and corners
            ' (100,-150) and (-100,-150), the same as layout 2.
            x(1) = 100 * zankei - 200 * zankei2 + x(0)
            y(1) = -100 * zankei2 - 200 * zankei + y(0)
            x(2) = -100 * zankei - 200 * zankei2 + x(0)
            y(2) = 100 * zankei2 - 200 * zankei + y(0)
            xss(0) = Int(x(0)) : yss(0) = Int(y(0))
            xss(1) = Int(x(1)) : yss(1) = Int(y(1))
            xss(2) = Int(x(2)) : yss(2) = Int(y(2))
            g.DrawLine(ue1, xss(0), yss(0), xss(1), yss(1))
            g.DrawLine(ue1, xss(0), yss(0), xss(2), yss(2))
            g.DrawLine(ue1, xss(1), yss(1), xss(2), yss(2))

        ElseIf SujikaiZusi(6) = 3 Then
            x(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
            y(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
            Dim senkei, zankei, zankei2 As Object
            ' Here the ratio is dy/dx. When dx is 0 and dy is not, the double division gives
            ' infinity and Atan returns plus or minus 90 degrees.
            senkei = (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2))) / (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1)))
            zankei = Math.Cos(Math.Atan(senkei))
            zankei2 = Math.Sin(Math.Atan(senkei))
            ' A horizontal segment gives cos 1 and sin 0, so the corners land at x0-200 with
            ' y0+100 and y0-100, matching layout 1.
            x(1) = -200 * zankei - 100 * zankei2 + x(0)
            y(1) = -200 * zankei2 + 100 * zankei + y(0)
            x(2) = -200 * zankei + 100 * zankei2 + x(0)
            y(2) = -200 * zankei2 - 100 * zankei + y(0)
            xss(0) = Int(x(0)) : yss(0) = Int(y(0))
            xss(1) = Int(x(1)) : yss(1) = Int(y(1))
            xss(2) = Int(x(2)) : yss(2) = Int(y(2))
            g.DrawLine(ue1, xss(0), yss(0), xss(1), yss(1))
            g.DrawLine(ue1, xss(0), yss(0), xss(2), yss(2))
            g.DrawLine(ue1, xss(1), yss(1), xss(2), yss(2))
        End If
        ue1.Dispose()
    End Sub


    ''' <summary>
    ''' Every 200 offset of SujikaiView1 flips sign here, so the base lies on the opposite side of
    ''' the apex; the corners are kept in slots 3 and 4 of the arrays.
    ''' </summary>
    Private Sub SujikaiView2()
        Dim x(4), y(4) As Object

        Dim ue1 As New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))

        Dim xs(4), xss(4), yss(4) As Integer

        Dim s1 As Integer

        If SujikaiZusi(6) = 2 Then
            s1 = Int((Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2)
            xs(1) = Int(Val(SujikaiZusi(1)))
            ' In layout 2 the base now sits at y plus 200.
            g.DrawLine(ue1, xs(1), s1, xs(1) - 100, s1 + 200)
            g.DrawLine(ue1, xs(1), s1, xs(1) + 100, s1 + 200)
            g.DrawLine(ue1, xs(1) - 100, s1 + 200, xs(1) + 100, s1 + 200)

        ElseIf SujikaiZusi(6) = 1 Then
            s1 = Int((Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2)
            xs(2) = Int(Val(SujikaiZusi(2)))
            g.DrawLine(ue1, s1, xs(2), s1 + 200, xs(2) + 100)
            g.DrawLine(ue1, s1, xs(2), s1 + 200, xs(2) - 100)
            g.DrawLine(ue1, s1 + 200, xs(2) - 100, s1 + 200, xs(2) + 100)

        ElseIf SujikaiZusi(6) = 4 Then
            x(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
            y(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
            Dim senkei, zankei, zankei2 As Object
            senkei = (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1))) / (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2)))
            zankei = Math.Cos(Math.Atan(senkei))
            zankei2 = Math.Sin(Math.Atan(senkei))
            ' Uses the same perpendicular as layout 4 in SujikaiView1, but moves +200 along (sin,
            ' cos).
            x(3) = 100 * zankei + 200 * zankei2 + x(0)
            y(3) = -100 * zankei2 + 200 * zankei + y(0)
            x(4) = -100 * zankei + 200 * zankei2 + x(0)
            y(4) = 100 * zankei2 + 200 * zankei + y(0)
            xss(0) = Int(x(0)) : yss(0) = Int(y(0))
            xss(3) = Int(x(3)) : yss(3) = Int(y(3))
            xss(4) = Int(x(4)) : yss(4) = Int(y(4))
            g.DrawLine(ue1, xss(0), yss(0), xss(3), yss(3))
            g.DrawLine(ue1, xss(0), yss(0), xss(4), yss(4))
            g.DrawLine(ue1, xss(3), yss(3), xss(4), yss(4))

        ElseIf SujikaiZusi(6) = 3 Then
            x(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
            y(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2
            Dim senkei, zankei, zankei2 As Object
            senkei = (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2))) / (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1)))
            zankei = Math.Cos(Math.Atan(senkei))
            zankei2 = Math.Sin(Math.Atan(senkei))
            ' The base centre is 200 along (cos, sin), the reverse of layout 3 in SujikaiView1.
            x(3) = 200 * zankei - 100 * zankei2 + x(0)
            y(3) = 200 * zankei2 + 100 * zankei + y(0)
            x(4) = 200 * zankei + 100 * zankei2 + x(0)
            y(4) = 200 * zankei2 - 100 * zankei + y(0)
            xss(0) = Int(x(0)) : yss(0) = Int(y(0))
            xss(3) = Int(x(3)) : yss(3) = Int(y(3))
            xss(4) = Int(x(4)) : yss(4) = Int(y(4))
            g.DrawLine(ue1, xss(0), yss(0), xss(3), yss(3))
            g.DrawLine(ue1, xss(0), yss(0), xss(4), yss(4))
            g.DrawLine(ue1, xss(3), yss(3), xss(4), yss(4))
        End If
        ' Reached on every path, so the pen is released even when SujikaiZusi(6) matched no
        ' layout.
        ue1.Dispose()
    End Sub


End Class
