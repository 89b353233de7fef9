' Stand-in for the Microsoft.VisualBasic.PowerPacks library (not to be had here): the container of the shapes.
' It draws its shapes in its parent's Paint, offset by its Location, so the sibling controls stay in view.
Public Class ShapeContainer
    Inherits Control

    Private ReadOnly _shapes As New ShapeCollection(Me)
    Private _scale As New SizeF(1, 1)
    Private _host As Control

    Public Sub New()
        Visible = False
    End Sub

    Public ReadOnly Property Shapes As ShapeCollection
        Get
            Return _shapes
        End Get
    End Property

    Friend Sub Redraw()
        If _host IsNot Nothing Then _host.Invalidate()
    End Sub

    Protected Overrides Sub OnParentChanged(e As EventArgs)
        If _host IsNot Nothing Then RemoveHandler _host.Paint, AddressOf HostPaint
        _host = Parent
        If _host IsNot Nothing Then AddHandler _host.Paint, AddressOf HostPaint
        MyBase.OnParentChanged(e)
    End Sub

    ' The shapes keep the form's own coordinates; the scale of the form (AutoScale) is applied when they are drawn.
    Protected Overrides Sub ScaleControl(factor As SizeF, specified As BoundsSpecified)
        If (specified And BoundsSpecified.Size) <> 0 Then _scale = New SizeF(_scale.Width * factor.Width, _scale.Height * factor.Height)
        MyBase.ScaleControl(factor, specified)
    End Sub

    Private Sub HostPaint(sender As Object, e As PaintEventArgs)
        Dim state As GraphicsState = e.Graphics.Save()
        e.Graphics.TranslateTransform(Left, Top)
        For i As Integer = _shapes.Count - 1 To 0 Step -1
            If _shapes(i).Visible Then _shapes(i).Draw(e.Graphics, _scale)
        Next
        e.Graphics.Restore(state)
    End Sub
End Class

' Stand-in for the Microsoft.VisualBasic.PowerPacks library: the shapes of a container, the first one on top.
Public Class ShapeCollection
    Inherits System.Collections.ObjectModel.Collection(Of Shape)

    Private ReadOnly _owner As ShapeContainer

    Friend Sub New(owner As ShapeContainer)
        _owner = owner
    End Sub

    Public Sub AddRange(shapes As Shape())
        For Each s As Shape In shapes
            s.Container = _owner
            Add(s)
        Next
        _owner.Redraw()
    End Sub
End Class
