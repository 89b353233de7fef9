' Stand-in for the Microsoft.VisualBasic.PowerPacks library (not to be had here): the shapes the programs draw.
Public Enum BackStyle
    Transparent
    Opaque
End Enum

Public MustInherit Class Shape
    Friend Container As ShapeContainer
    Private _visible As Boolean = True
    Private _borderColor As Color = Color.Black

    Public Property Name As String

    Public Property Visible As Boolean
        Get
            Return _visible
        End Get
        Set(value As Boolean)
            Change(_visible, value)
        End Set
    End Property

    Public Property BorderColor As Color
        Get
            Return _borderColor
        End Get
        Set(value As Color)
            Change(_borderColor, value)
        End Set
    End Property

    ' Sets a value and has the container draw again.
    Protected Sub Change(Of T)(ByRef field As T, value As T)
        field = value
        If Container IsNot Nothing Then Container.Redraw()
    End Sub

    Friend MustOverride Sub Draw(g As Graphics, scale As SizeF)
End Class

Public Class LineShape
    Inherits Shape
    Private _x1, _y1, _x2, _y2 As Integer
    Private _borderStyle As DashStyle = DashStyle.Solid
    Private _borderWidth As Integer = 1

    Public Property X1 As Integer
        Get
            Return _x1
        End Get
        Set(value As Integer)
            Change(_x1, value)
        End Set
    End Property

    Public Property Y1 As Integer
        Get
            Return _y1
        End Get
        Set(value As Integer)
            Change(_y1, value)
        End Set
    End Property

    Public Property X2 As Integer
        Get
            Return _x2
        End Get
        Set(value As Integer)
            Change(_x2, value)
        End Set
    End Property

    Public Property Y2 As Integer
        Get
            Return _y2
        End Get
        Set(value As Integer)
            Change(_y2, value)
        End Set
    End Property

    Public Property BorderStyle As DashStyle
        Get
            Return _borderStyle
        End Get
        Set(value As DashStyle)
            Change(_borderStyle, value)
        End Set
    End Property

    Public Property BorderWidth As Integer
        Get
            Return _borderWidth
        End Get
        Set(value As Integer)
            Change(_borderWidth, value)
        End Set
    End Property

    Friend Overrides Sub Draw(g As Graphics, scale As SizeF)
        Using pen As New Pen(BorderColor, _borderWidth)
            pen.DashStyle = _borderStyle
            g.DrawLine(pen, CInt(_x1 * scale.Width), CInt(_y1 * scale.Height), CInt(_x2 * scale.Width), CInt(_y2 * scale.Height))
        End Using
    End Sub
End Class

Public Class RectangleShape
    Inherits Shape
    Private _location As Point
    Private _size As Size
    Private _backColor As Color = SystemColors.Control
    Private _backStyle As BackStyle = BackStyle.Transparent

    Public Property Location As Point
        Get
            Return _location
        End Get
        Set(value As Point)
            Change(_location, value)
        End Set
    End Property

    Public Property Size As Size
        Get
            Return _size
        End Get
        Set(value As Size)
            Change(_size, value)
        End Set
    End Property

    Public Property BackColor As Color
        Get
            Return _backColor
        End Get
        Set(value As Color)
            Change(_backColor, value)
        End Set
    End Property

    Public Property BackStyle As BackStyle
        Get
            Return _backStyle
        End Get
        Set(value As BackStyle)
            Change(_backStyle, value)
        End Set
    End Property

    Protected Function Area(scale As SizeF) As Rectangle
        Return Rectangle.FromLTRB(CInt(_location.X * scale.Width), CInt(_location.Y * scale.Height),
                                  CInt((_location.X + _size.Width) * scale.Width), CInt((_location.Y + _size.Height) * scale.Height))
    End Function

    Friend Overrides Sub Draw(g As Graphics, scale As SizeF)
        Dim r As Rectangle = Area(scale)
        If _backStyle = BackStyle.Opaque Then
            Using b As New SolidBrush(_backColor)
                g.FillRectangle(b, r)
            End Using
        End If
        ' Always a solid pen of width 1, because this stub gives BorderStyle and BorderWidth only
        ' to LineShape. In PowerPacks those properties belong to every shape and are used for
        ' rectangles and ovals too.
        Using pen As New Pen(BorderColor)
            g.DrawRectangle(pen, r)
        End Using
    End Sub
End Class

Public Class OvalShape
    Inherits RectangleShape

    ' Drawn only with a fill style, which the programs leave at none.
    Public Property FillColor As Color
    Public Property FillGradientColor As Color

    Friend Overrides Sub Draw(g As Graphics, scale As SizeF)
        Dim r As Rectangle = Area(scale)
        If BackStyle = BackStyle.Opaque Then
            Using b As New SolidBrush(BackColor)
                g.FillEllipse(b, r)
            End Using
        End If
        Using pen As New Pen(BorderColor)
            g.DrawEllipse(pen, r)
        End Using
    End Sub
End Class
