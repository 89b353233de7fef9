Imports Microsoft.VisualBasic.PowerPacks

Public Class ShapeContainerTests

    ' A line is drawn on the parent where its coordinates say, offset by the container, and follows a change.
    <Fact>
    Public Sub LineShape_IsDrawnOnTheParentAtItsCoordinates()
        Dim panel As New Panel With {.Size = New Size(100, 100), .BackColor = Color.White}
        Dim line As New LineShape With {.X1 = 10, .Y1 = 20, .X2 = 60, .Y2 = 20}
        Dim container As New ShapeContainer With {.Location = New Point(5, 5), .Size = New Size(90, 90)}
        container.Shapes.AddRange(New Shape() {line})
        panel.Controls.Add(container)
        Dim bmp As New Bitmap(100, 100)
        panel.DrawToBitmap(bmp, New Rectangle(0, 0, 100, 100))
        Assert.Equal(Color.Black.ToArgb(), bmp.GetPixel(40, 25).ToArgb())
        Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(40, 35).ToArgb())
        line.Y1 = 30 : line.Y2 = 30
        panel.DrawToBitmap(bmp, New Rectangle(0, 0, 100, 100))
        Assert.Equal(Color.Black.ToArgb(), bmp.GetPixel(40, 35).ToArgb())
        Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(40, 25).ToArgb())
    End Sub

End Class
