' Writes six DXF LINE entities to the already open file fileNO, forming two triangles that share
' an apex and point in opposite directions along X. The apex is offset from the wall data of entry
' KabeNumber by DxfWidthX(0) and DxfWidthY(0). Each entity begins with its type name and ends with
' a "  0" group code, so the caller must have written a "  0" just before this runs and must write
' the next entity or section name after it.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks
Imports VB = Microsoft.VisualBasic
Partial Public Class maincad
	Inherits System.Windows.Forms.Form
	Private Sub SujikaiViewDXF6()
		Dim X0 As Object
		' X0 is the midpoint of columns 1 and 3. For example, 0 and 200 give 100, and with
		' DxfWidthX(0) = 10 the shared apex sits at x = 90.
		X0 = (CadData(KabeNumber, 1) + CadData(KabeNumber, 3)) / 2
		' Group codes 8, 6 and 62 give layer "3", linetype CONTINUOUS and color number 1. Codes
		' 10/20 give the start point and 11/21 the end point. This first leg runs from the apex to
		' the upper corner of the left triangle.
		PrintLine(fileNO, "LINE")
		PrintLine(fileNO, "  8")
		PrintLine(fileNO, "3")
		PrintLine(fileNO, "  6")
		PrintLine(fileNO, "CONTINUOUS")
		PrintLine(fileNO, " 62")
		PrintLine(fileNO, "     1")
		PrintLine(fileNO, " 10")
		PrintLine(fileNO, X0 - DxfWidthX(0))
		PrintLine(fileNO, " 20")
		PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0))
		PrintLine(fileNO, " 11")
		PrintLine(fileNO, X0 - DxfWidthX(0) - DxfSankakuTakasa)
		PrintLine(fileNO, " 21")
		PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) + DxfSankakuTeihen / 2)
		PrintLine(fileNO, "  0")

		' Lower leg of the left triangle. With DxfSankakuTakasa = 20, DxfSankakuTeihen = 30 and an
		' apex y of 50, its corners are at (70, 65) and (70, 35).
		PrintLine(fileNO, "LINE")
		PrintLine(fileNO, "  8")
		PrintLine(fileNO, "3")
		PrintLine(fileNO, "  6")
		PrintLine(fileNO, "CONTINUOUS")
		PrintLine(fileNO, " 62")
		PrintLine(fileNO, "     1")
		PrintLine(fileNO, " 10")
		PrintLine(fileNO, X0 - DxfWidthX(0))
		PrintLine(fileNO, " 20")
		PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0))
		PrintLine(fileNO, " 11")
		PrintLine(fileNO, X0 - DxfWidthX(0) - DxfSankakuTakasa)
		PrintLine(fileNO, " 21")
		PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) - DxfSankakuTeihen / 2)
		PrintLine(fileNO, "  0")

		' Vertical base that joins the two left corners and closes the left triangle.
		PrintLine(fileNO, "LINE")
		PrintLine(fileNO, "  8")
		PrintLine(fileNO, "3")
		PrintLine(fileNO, "  6")
		PrintLine(fileNO, "CONTINUOUS")
		PrintLine(fileNO, " 62")
		PrintLine(fileNO, "     1")
		PrintLine(fileNO, " 10")
		PrintLine(fileNO, X0 - DxfWidthX(0) - DxfSankakuTakasa)
		PrintLine(fileNO, " 20")
		PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) - DxfSankakuTeihen / 2)
		PrintLine(fileNO, " 11")
		PrintLine(fileNO, X0 - DxfWidthX(0) - DxfSankakuTakasa)
		PrintLine(fileNO, " 21")
		PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) + DxfSankakuTeihen / 2)
		PrintLine(fileNO, "  0")

		' Mirrors the left triangle by adding DxfSankakuTakasa instead of subtracting it, so with
		' the example values the corners land at x = 110.
		PrintLine(fileNO, "LINE")
		PrintLine(fileNO, "  8")
		PrintLine(fileNO, "3")
		PrintLine(fileNO, "  6")
		PrintLine(fileNO, "CONTINUOUS")
		PrintLine(fileNO, " 62")
		PrintLine(fileNO, "     1")
		PrintLine(fileNO, " 10")
		PrintLine(fileNO, X0 - DxfWidthX(0))
		PrintLine(fileNO, " 20")
		PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0))
		PrintLine(fileNO, " 11")
		PrintLine(fileNO, X0 - DxfWidthX(0) + DxfSankakuTakasa)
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
		PrintLine(fileNO, X0 - DxfWidthX(0))
		PrintLine(fileNO, " 20")
		PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0))
		PrintLine(fileNO, " 11")
		PrintLine(fileNO, X0 - DxfWidthX(0) + DxfSankakuTakasa)
		PrintLine(fileNO, " 21")
		PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) - DxfSankakuTeihen / 2)
		PrintLine(fileNO, "  0")

		' Base of the right triangle. Its trailing "  0" leaves the file ready for whatever entity
		' the caller writes next.
		PrintLine(fileNO, "LINE")
		PrintLine(fileNO, "  8")
		PrintLine(fileNO, "3")
		PrintLine(fileNO, "  6")
		PrintLine(fileNO, "CONTINUOUS")
		PrintLine(fileNO, " 62")
		PrintLine(fileNO, "     1")
		PrintLine(fileNO, " 10")
		PrintLine(fileNO, X0 - DxfWidthX(0) + DxfSankakuTakasa)
		PrintLine(fileNO, " 20")
		PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) - DxfSankakuTeihen / 2)
		PrintLine(fileNO, " 11")
		PrintLine(fileNO, X0 - DxfWidthX(0) + DxfSankakuTakasa)
		PrintLine(fileNO, " 21")
		PrintLine(fileNO, CadData(KabeNumber, 2) - DxfWidthY(0) + DxfSankakuTeihen / 2)
		PrintLine(fileNO, "  0")

	End Sub
End Class
