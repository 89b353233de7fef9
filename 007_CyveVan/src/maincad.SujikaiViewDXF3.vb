' Writes two small triangle markers into an already open DXF text stream, one routine for each
' orientation. Each routine places its triangle on the wall row `KabeNumber` of `CadData` and
' emits three LINE entities. Coordinates are shifted by `DxfWidthX(0)` and `DxfWidthY(0)`. Every
' entity ends with a "  0" group code, so the caller must already have written "  0" before the
' first LINE and must follow with another entity name or section marker.
Option Strict Off
Option Explicit On

Partial Public Class maincad
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws a triangle whose apex sits at x = column 1 and at the midpoint of columns 2 and 4,
    ''' with its base `DxfSankakuTakasa` higher in y. For example, x = 100, y-values 0 and 200, zero
    ''' offsets, `DxfSankakuTeihen` = 10 and height 8 give the segments (100,100)-(95,108),
    ''' (100,100)-(105,108) and (95,108)-(105,108).
    ''' </summary>
    Private Sub SujikaiViewDXF3()

        Dim arrayYpoint As Object
        ' Typed as Object, so the arithmetic below is late bound, which `Option Strict Off`
        ' permits.
        arrayYpoint = (CadData(KabeNumber, 2) + CadData(KabeNumber, 4)) / 2

        ' Each LINE uses these DXF group codes: 8 for layer "3", 6 for linetype, 62 for colour
        ' index 1, 10/20 for the start x/y and 11/21 for the end x/y.
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0))
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, arrayYpoint - DxfWidthY(0))
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0) - DxfSankakuTeihen / 2)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, arrayYpoint - DxfWidthY(0) + DxfSankakuTakasa)
        ' This "  0" begins the next entity, so it must stay paired with the following "LINE".
        PrintLine(fileNO, "  0")

        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0))
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, arrayYpoint - DxfWidthY(0))
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0) + DxfSankakuTeihen / 2)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, arrayYpoint - DxfWidthY(0) + DxfSankakuTakasa)
        PrintLine(fileNO, "  0")

        ' This is the closing base edge, joining the far ends of the two sides at the same height.
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0) - DxfSankakuTeihen / 2)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, arrayYpoint - DxfWidthY(0) + DxfSankakuTakasa)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0) + DxfSankakuTeihen / 2)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, arrayYpoint - DxfWidthY(0) + DxfSankakuTakasa)
        PrintLine(fileNO, "  0")

    End Sub

    ''' <summary>
    ''' Draws the same triangle turned on its side: the apex is at the x-midpoint of columns 1 and 3
    ''' and at y = column 2. The base lies `DxfSankakuTakasa` further in +x and spans
    ''' ±`DxfSankakuTeihen`/2 in y.
    ''' </summary>
    Private Sub SujikaiViewDXF4()

        Dim arrayXpoint As Object
        arrayXpoint = (CadData(KabeNumber, 1) + CadData(KabeNumber, 3)) / 2

        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, arrayXpoint - DxfWidthX(0))
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0))
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, arrayXpoint - DxfWidthX(0) + DxfSankakuTakasa)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) + DxfSankakuTeihen / 2)
        PrintLine(fileNO, "  0")

        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, arrayXpoint - DxfWidthX(0))
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0))
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, arrayXpoint - DxfWidthX(0) + DxfSankakuTakasa)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) - DxfSankakuTeihen / 2)
        PrintLine(fileNO, "  0")

        ' This base edge is vertical, running between the y-ends of the two sides at the shared x.
        PrintLine(fileNO, "LINE")
        PrintLine(fileNO, "  8")
        PrintLine(fileNO, "3")
        PrintLine(fileNO, "  6")
        PrintLine(fileNO, "CONTINUOUS")
        PrintLine(fileNO, " 62")
        PrintLine(fileNO, "     1")
        PrintLine(fileNO, " 10")
        PrintLine(fileNO, arrayXpoint - DxfWidthX(0) + DxfSankakuTakasa)
        PrintLine(fileNO, " 20")
        PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) - DxfSankakuTeihen / 2)
        PrintLine(fileNO, " 11")
        PrintLine(fileNO, arrayXpoint - DxfWidthX(0) + DxfSankakuTakasa)
        PrintLine(fileNO, " 21")
        PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) + DxfSankakuTeihen / 2)
        PrintLine(fileNO, "  0")

    End Sub
End Class
