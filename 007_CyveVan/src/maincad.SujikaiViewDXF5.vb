' Writes six DXF LINE entities that together draw two isosceles triangles joined at a shared apex,
' one opening toward smaller Y and one toward larger Y, forming an hourglass mark for the wall
' selected by KabeNumber. The apex X is CadData(KabeNumber, 1) less DxfWidthX(0), and the apex Y
' is the midpoint of CadData columns 2 and 4 less DxfWidthY(0). DxfSankakuTeihen sets each
' triangle's base width and DxfSankakuTakasa its height. Output goes to the already open file
' fileNO, so the caller must open it and position it inside an entity section first.
Option Strict Off
Option Explicit On
Partial Public Class maincad
    Inherits System.Windows.Forms.Form
	
	Private Sub SujikaiViewDXF5() 'DXF筋交設定【火打土台】ｵｸﾞﾈﾒｰｼｮﾝ
        Dim temp As Object
		
		
		' Midpoint of CadData columns 2 and 4: with 200 and 400, temp is 300, so the apex Y is 300
		' minus DxfWidthY(0).
		temp = (CadData(KabeNumber, 2) + CadData(KabeNumber, 4)) / 2
		'直線①手前側上面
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
		PrintLine(fileNO, temp - DxfWidthY(0))
		PrintLine(fileNO, " 11")
		PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0) - DxfSankakuTeihen / 2)
		PrintLine(fileNO, " 21")
		PrintLine(fileNO, temp - DxfWidthY(0) - DxfSankakuTakasa)
		' Every entity ends with a "0" group code, which starts whatever the caller writes next,
		' so the caller must follow this method with another entity or a section end.
		PrintLine(fileNO, "  0")
		'直線②手前側上面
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
		PrintLine(fileNO, temp - DxfWidthY(0))
		PrintLine(fileNO, " 11")
		PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0) + DxfSankakuTeihen / 2)
		PrintLine(fileNO, " 21")
		PrintLine(fileNO, temp - DxfWidthY(0) - DxfSankakuTakasa)
		PrintLine(fileNO, "  0")
		'直線③奥側上面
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
		PrintLine(fileNO, temp - DxfWidthY(0) - DxfSankakuTakasa)
		PrintLine(fileNO, " 11")
		PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0) + DxfSankakuTeihen / 2)
		PrintLine(fileNO, " 21")
		PrintLine(fileNO, temp - DxfWidthY(0) - DxfSankakuTakasa)
		PrintLine(fileNO, "  0")
		'直線④奥側上面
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
		PrintLine(fileNO, temp - DxfWidthY(0))
		PrintLine(fileNO, " 11")
		PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0) - DxfSankakuTeihen / 2)
		PrintLine(fileNO, " 21")
		PrintLine(fileNO, temp - DxfWidthY(0) + DxfSankakuTakasa)
		PrintLine(fileNO, "  0")
		'直線⑤側面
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
		PrintLine(fileNO, temp - DxfWidthY(0))
		PrintLine(fileNO, " 11")
		PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0) + DxfSankakuTeihen / 2)
		PrintLine(fileNO, " 21")
		PrintLine(fileNO, temp - DxfWidthY(0) + DxfSankakuTakasa)
		PrintLine(fileNO, "  0")
		'直線⑥側面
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
		PrintLine(fileNO, temp - DxfWidthY(0) + DxfSankakuTakasa)
		PrintLine(fileNO, " 11")
		PrintLine(fileNO, CadData(KabeNumber, 1) - DxfWidthX(0) + DxfSankakuTeihen / 2)
		PrintLine(fileNO, " 21")
		PrintLine(fileNO, temp - DxfWidthY(0) + DxfSankakuTakasa)
		PrintLine(fileNO, "  0")
	End Sub
End Class
