' Draws a red brace symbol on the drawing surface g from the values in SujikaiZusi, where indices
' 1 to 4 give two end points and index 6 picks the kind. Each kind draws two mirrored triangles
' whose tips meet at a centre point, each 200 units long and 200 wide. Kinds 1 and 2 keep the
' shape axis-aligned, while kinds 3 and 4 turn it to follow the line between the two points.
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports System.String

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub SujikaiView3()  'ブレース　X

        Dim X(0 To 4) As Object
        Dim Y(0 To 4) As Object
        Dim tanθ, sinθ, cosθ As Object
        Dim m As Integer
        Dim BracePen As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(&HFF, &H0, &H0)))
        Dim t(0 To 4) As Integer
        Dim tx(0 To 4) As Integer
        Dim ty(0 To 4) As Integer


        If SujikaiZusi(6) = 2 Then   '種類2は手前方向 Z軸下向きXZ

            ' Int rounds down, so Y values 100 and 301 give the midpoint 200.5, which becomes 200.
            ' Only SujikaiZusi(1) sets X, so the symbol stands on the first point's X.
            m = Int((Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2)     'Y座標
            t(1) = Int(Val(SujikaiZusi(1)))    'X座標
            g.DrawLine(BracePen, t(1), m, t(1) - 100, m - 200)
            g.DrawLine(BracePen, t(1), m, t(1) + 100, m - 200)
            g.DrawLine(BracePen, t(1) - 100, m - 200, t(1) + 100, m - 200)
            g.DrawLine(BracePen, t(1), m, t(1) - 100, m + 200)
            g.DrawLine(BracePen, t(1), m, t(1) + 100, m + 200)
            g.DrawLine(BracePen, t(1) - 100, m + 200, t(1) + 100, m + 200)

        ElseIf SujikaiZusi(6) = 1 Then '種類1は左方向　Z軸下向きYZ

            ' This is the horizontal counterpart of kind 2: X is the midpoint and Y comes from the
            ' first point alone.
            m = Int((Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2)     'X座標
            t(2) = Int(Val(SujikaiZusi(2)))          'Y座標
            g.DrawLine(BracePen, m, t(2), m - 200, t(2) + 100)
            g.DrawLine(BracePen, m, t(2), m - 200, t(2) - 100)
            g.DrawLine(BracePen, m - 200, t(2) - 100, m - 200, t(2) + 100)
            g.DrawLine(BracePen, m, t(2), m + 200, t(2) + 100)
            g.DrawLine(BracePen, m, t(2), m + 200, t(2) - 100)
            g.DrawLine(BracePen, m + 200, t(2) - 100, m + 200, t(2) + 100)

        ElseIf SujikaiZusi(6) = 4 Then   '種類4は節点1から2へ向いた方向　Z軸下向きXZ

            X(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
            Y(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2

            ' The angle is measured from the Y axis, with tanθ = dx/dy, so (sinθ, cosθ) points
            ' along the line between the points. When dy is 0, the Double division gives infinity
            ' and Atan returns 90 degrees, which lays the shape along X.
            tanθ = (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1))) / (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2)))
            cosθ = Math.Cos(Math.Atan(tanθ))
            sinθ = Math.Sin(Math.Atan(tanθ))

            ' These are the corners of a rectangle 200 across and 400 along, centred on the
            ' midpoint. For example, points (0,0) and (0,400) give θ = 0 and corners (100,0),
            ' (-100,0), (100,400) and (-100,400), the same shape as kind 2.
            X(1) = (100 * cosθ) - (200 * sinθ) + X(0)
            Y(1) = (-100 * sinθ) - (200 * cosθ) + Y(0)

            X(2) = (-100 * cosθ) - (200 * sinθ) + X(0)
            Y(2) = (100 * sinθ) - (200 * cosθ) + Y(0)

            X(3) = (100 * cosθ) + (200 * sinθ) + X(0)
            Y(3) = (-100 * sinθ) + (200 * cosθ) + Y(0)

            X(4) = (-100 * cosθ) + (200 * sinθ) + X(0)
            Y(4) = (100 * sinθ) + (200 * cosθ) + Y(0)

            tx(0) = Int(X(0))  'X座標
            ty(0) = Int(Y(0))  'Y座標

            tx(1) = Int(X(1))  'X座標
            ty(1) = Int(Y(1))  'Y座標

            tx(2) = Int(X(2))  'X座標
            ty(2) = Int(Y(2))  'Y座標

            tx(3) = Int(X(3))  'X座標
            ty(3) = Int(Y(3))  'Y座標

            tx(4) = Int(X(4))  'X座標
            ty(4) = Int(Y(4))  'Y座標

            ' The two diagonals cross at the centre and the two short sides close the ends, which
            ' forms the two triangles.
            g.DrawLine(BracePen, tx(2), ty(2), tx(3), ty(3))
            g.DrawLine(BracePen, tx(1), ty(1), tx(4), ty(4))
            g.DrawLine(BracePen, tx(1), ty(1), tx(2), ty(2))
            g.DrawLine(BracePen, tx(3), ty(3), tx(4), ty(4))

        ElseIf SujikaiZusi(6) = 3 Then  '種類3は節点1から3へ向いた方向  Z軸下向きYZ

            X(0) = (Val(SujikaiZusi(1)) + Val(SujikaiZusi(3))) / 2
            Y(0) = (Val(SujikaiZusi(2)) + Val(SujikaiZusi(4))) / 2

            ' Here the angle is measured from the X axis, with tanθ = dy/dx, so the 200 offsets
            ' run along (cosθ, sinθ) and the 100 offsets run across it.
            tanθ = (Val(SujikaiZusi(4)) - Val(SujikaiZusi(2))) / (Val(SujikaiZusi(3)) - Val(SujikaiZusi(1)))
            cosθ = Math.Cos(Math.Atan(tanθ))
            sinθ = Math.Sin(Math.Atan(tanθ))

            X(1) = (-200 * cosθ) - (100 * sinθ) + X(0)
            Y(1) = (-200 * sinθ) + (100 * cosθ) + Y(0)

            X(2) = (-200 * cosθ) + (100 * sinθ) + X(0)
            Y(2) = (-200 * sinθ) - (100 * cosθ) + Y(0)

            X(3) = (200 * cosθ) - (100 * sinθ) + X(0)
            Y(3) = (200 * sinθ) + (100 * cosθ) + Y(0)

            X(4) = (200 * cosθ) + (100 * sinθ) + X(0)
            Y(4) = (200 * sinθ) - (100 * cosθ) + Y(0)

            tx(0) = Int(X(0))  'X座標
            ty(0) = Int(Y(0))  'Y座標

            tx(1) = Int(X(1))  'X座標
            ty(1) = Int(Y(1))  'Y座標

            tx(2) = Int(X(2))  'X座標
            ty(2) = Int(Y(2))  'Y座標

            tx(3) = Int(X(3))  'X座標
            ty(3) = Int(Y(3))  'Y座標

            tx(4) = Int(X(4))  'X座標
            ty(4) = Int(Y(4))  'Y座標

            ' This uses the same drawing order as kind 4, so corners 1 and 2, and corners 3 and 4,
            ' must stay at opposite ends.
            g.DrawLine(BracePen, tx(2), ty(2), tx(3), ty(3))
            g.DrawLine(BracePen, tx(1), ty(1), tx(4), ty(4))
            g.DrawLine(BracePen, tx(1), ty(1), tx(2), ty(2))
            g.DrawLine(BracePen, tx(3), ty(3), tx(4), ty(4))

        End If

        ' The pen is created on each call and released here, including when SujikaiZusi(6) matches
        ' no kind and nothing is drawn.
        BracePen.Dispose()

    End Sub

End Class
