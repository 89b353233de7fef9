' Both methods take the wall segment picked by KabeNumber from CadData and place a triangle with
' its apex at the segment's midpoint, turned to the segment's slope. Each writes the triangle's
' three edges to file fileNO as DXF LINE entities on layer 3. Field 12 picks how the slope is
' measured: 4 uses dx/dy and 3 uses dy/dx. SujikaiViewDXF10 puts the base on one side of the
' midpoint and SujikaiViewDXF11 on the opposite side, so the two triangles mirror each other.
' Every written coordinate is shifted by DxfWidthX(0) and DxfWidthY(0).
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class maincad
	Inherits System.Windows.Forms.Form
	
	' 筋交い端部金物凡例図4-1
	Private Sub SujikaiViewDXF10()
		
		Dim KAKUCHO, COS, SIN
		
		Dim P_OX(4), P_OY(4)
		
		' Field 12 chooses the slope formula. Any other value skips both branches, and the point
		' arrays keep their initial contents.
		If CadData(KabeNumber, 12) = 4 Then
			P_OX(0) = (CadData(KabeNumber, 1) + CadData(KabeNumber, 3)) / 2
			P_OY(0) = (CadData(KabeNumber, 2) + CadData(KabeNumber, 4)) / 2
			
			' With field 12 = 4 the slope is dx/dy, so a vertical segment gives 0. For
			' (0,0)-(0,10): P0 = (0,5), COS = 1, SIN = 0, P1 = (Teihen/2, 5 − Takasa) and P2 =
			' (−Teihen/2, 5 − Takasa), a base below the apex.
			KAKUCHO = (CadData(KabeNumber, 3) - CadData(KabeNumber, 1)) / (CadData(KabeNumber, 4) - CadData(KabeNumber, 2))
			
			' Atan returns an angle between -90 and 90 degrees, so COS is never negative. Swapping
			' the segment's endpoints leaves the midpoint and slope unchanged and yields the same
			' triangle.
			COS = System.Math.Cos(System.Math.Atan(KAKUCHO))
			SIN = System.Math.Sin(System.Math.Atan(KAKUCHO))
			
			P_OX(1) = (DxfSankakuTeihen / 2) * COS - (DxfSankakuTakasa) * SIN + P_OX(0)
			P_OY(1) = (-DxfSankakuTeihen / 2) * SIN - (DxfSankakuTakasa) * COS + P_OY(0)
			
			P_OX(2) = (-DxfSankakuTeihen / 2) * COS - (DxfSankakuTakasa) * SIN + P_OX(0)
			P_OY(2) = (DxfSankakuTeihen / 2) * SIN - (DxfSankakuTakasa) * COS + P_OY(0)
			
		ElseIf CadData(KabeNumber, 12) = 3 Then 
			P_OX(0) = (CadData(KabeNumber, 1) + CadData(KabeNumber, 3)) / 2
			P_OY(0) = (CadData(KabeNumber, 2) + CadData(KabeNumber, 4)) / 2
			
			' Here the slope is dy/dx. For (0,0)-(10,0): P0 = (5,0), P1 = (5 − Takasa, Teihen/2)
			' and P2 = (5 − Takasa, −Teihen/2).
			KAKUCHO = (CadData(KabeNumber, 4) - CadData(KabeNumber, 2)) / (CadData(KabeNumber, 3) - CadData(KabeNumber, 1))
			
			COS = System.Math.Cos(System.Math.Atan(KAKUCHO))
			SIN = System.Math.Sin(System.Math.Atan(KAKUCHO))
			
			P_OX(1) = -DxfSankakuTakasa * COS - (DxfSankakuTeihen / 2) * SIN + P_OX(0)
			P_OY(1) = -DxfSankakuTakasa * SIN + (DxfSankakuTeihen / 2) * COS + P_OY(0)
			
			P_OX(2) = -DxfSankakuTakasa * COS + (DxfSankakuTeihen / 2) * SIN + P_OX(0)
			P_OY(2) = -DxfSankakuTakasa * SIN - (DxfSankakuTeihen / 2) * COS + P_OY(0)
			
		End If
		
		' Each LINE uses DXF group codes 8 for layer, 6 for linetype, 62 for colour number, 10/20
		' for the start point and 11/21 for the end point. The first entity name is written
		' without a preceding 0 code, so the caller must already have written one. The trailing 0
		' leaves the stream ready for the next entity.
		PrintLine(fileNO, "LINE")
		PrintLine(fileNO, "  8")
		PrintLine(fileNO, "3") '''''' ハッチングレイヤー
		PrintLine(fileNO, "  6")
		PrintLine(fileNO, "CONTINUOUS")
		PrintLine(fileNO, " 62")
		PrintLine(fileNO, "     1")
		PrintLine(fileNO, " 10")
		' Every point is shifted by the same DxfWidthX(0)/DxfWidthY(0) offset, so the triangle's
		' shape is kept.
		PrintLine(fileNO, P_OX(0) - DxfWidthX(0))
		PrintLine(fileNO, " 20")
		PrintLine(fileNO, P_OY(0) - DxfWidthY(0))
		PrintLine(fileNO, " 11")
		PrintLine(fileNO, P_OX(1) - DxfWidthX(0))
		PrintLine(fileNO, " 21")
		PrintLine(fileNO, P_OY(1) - DxfWidthY(0))
		PrintLine(fileNO, "  0")
		
		PrintLine(fileNO, "LINE")
		PrintLine(fileNO, "  8")
		PrintLine(fileNO, "3") ''''''　ハッチングレイヤー
		PrintLine(fileNO, "  6")
		PrintLine(fileNO, "CONTINUOUS")
		PrintLine(fileNO, " 62")
		PrintLine(fileNO, "     1")
		PrintLine(fileNO, " 10")
		PrintLine(fileNO, P_OX(0) - DxfWidthX(0))
		PrintLine(fileNO, " 20")
		PrintLine(fileNO, P_OY(0) - DxfWidthY(0))
		PrintLine(fileNO, " 11")
		PrintLine(fileNO, P_OX(2) - DxfWidthX(0))
		PrintLine(fileNO, " 21")
		PrintLine(fileNO, P_OY(2) - DxfWidthY(0))
		PrintLine(fileNO, "  0")
		
		' This closing edge joins the two base corners.
		PrintLine(fileNO, "LINE")
		PrintLine(fileNO, "  8")
		PrintLine(fileNO, "3") '''''' ハッチングレイヤー
		PrintLine(fileNO, "  6")
		PrintLine(fileNO, "CONTINUOUS")
		PrintLine(fileNO, " 62")
		PrintLine(fileNO, "     1")
		PrintLine(fileNO, " 10")
		PrintLine(fileNO, P_OX(1) - DxfWidthX(0))
		PrintLine(fileNO, " 20")
		PrintLine(fileNO, P_OY(1) - DxfWidthY(0))
		PrintLine(fileNO, " 11")
		PrintLine(fileNO, P_OX(2) - DxfWidthX(0))
		PrintLine(fileNO, " 21")
		PrintLine(fileNO, P_OY(2) - DxfWidthY(0))
		PrintLine(fileNO, "  0")
		
	End Sub
	
	' 筋交い端部金物凡例図4-2
	
	Private Sub SujikaiViewDXF11()
		
		Dim KAKUCHO, COS, SIN
		
		Dim P_OX(4), P_OY(4)
		
		If CadData(KabeNumber, 12) = 4 Then
			P_OX(0) = (CadData(KabeNumber, 1) + CadData(KabeNumber, 3)) / 2
			P_OY(0) = (CadData(KabeNumber, 2) + CadData(KabeNumber, 4)) / 2
			
			KAKUCHO = (CadData(KabeNumber, 3) - CadData(KabeNumber, 1)) / (CadData(KabeNumber, 4) - CadData(KabeNumber, 2))
			
			COS = System.Math.Cos(System.Math.Atan(KAKUCHO))
			SIN = System.Math.Sin(System.Math.Atan(KAKUCHO))
			
			' Takasa's sign is flipped relative to SujikaiViewDXF10, which puts the base on the
			' other side. For (0,0)-(0,10): P3 = (Teihen/2, 5 + Takasa).
			P_OX(3) = (DxfSankakuTeihen / 2) * COS + (DxfSankakuTakasa) * SIN + P_OX(0)
			P_OY(3) = (-DxfSankakuTeihen / 2) * SIN + (DxfSankakuTakasa) * COS + P_OY(0)
			
			P_OX(4) = (-DxfSankakuTeihen / 2) * COS + (DxfSankakuTakasa) * SIN + P_OX(0)
			P_OY(4) = (DxfSankakuTeihen / 2) * SIN + (DxfSankakuTakasa) * COS + P_OY(0)
			
			
		ElseIf CadData(KabeNumber, 12) = 3 Then 
			P_OX(0) = (CadData(KabeNumber, 1) + CadData(KabeNumber, 3)) / 2
			P_OY(0) = (CadData(KabeNumber, 2) + CadData(KabeNumber, 4)) / 2
			
			KAKUCHO = (CadData(KabeNumber, 4) - CadData(KabeNumber, 2)) / (CadData(KabeNumber, 3) - CadData(KabeNumber, 1))
			
			COS = System.Math.Cos(System.Math.Atan(KAKUCHO))
			SIN = System.Math.Sin(System.Math.Atan(KAKUCHO))
			
			' For (0,0)-(10,0): P3 = (5 + Takasa, Teihen/2) and P4 = (5 + Takasa, −Teihen/2).
			P_OX(3) = DxfSankakuTakasa * COS - (DxfSankakuTeihen / 2) * SIN + P_OX(0)
			P_OY(3) = DxfSankakuTakasa * SIN + (DxfSankakuTeihen / 2) * COS + P_OY(0)
			
			P_OX(4) = DxfSankakuTakasa * COS + (DxfSankakuTeihen / 2) * SIN + P_OX(0)
			P_OY(4) = DxfSankakuTakasa * SIN - (DxfSankakuTeihen / 2) * COS + P_OY(0)
			
		End If
		
		' This is the same three-entity sequence as SujikaiViewDXF10, with P3 and P4 as the base
		' corners.
		PrintLine(fileNO, "LINE")
		PrintLine(fileNO, "  8")
		PrintLine(fileNO, "3") ''''''　ハッチングレイヤー
		PrintLine(fileNO, "  6")
		PrintLine(fileNO, "CONTINUOUS")
		PrintLine(fileNO, " 62")
		PrintLine(fileNO, "     1")
		PrintLine(fileNO, " 10")
		PrintLine(fileNO, P_OX(0) - DxfWidthX(0))
		PrintLine(fileNO, " 20")
		PrintLine(fileNO, P_OY(0) - DxfWidthY(0))
		PrintLine(fileNO, " 11")
		PrintLine(fileNO, P_OX(3) - DxfWidthX(0))
		PrintLine(fileNO, " 21")
		PrintLine(fileNO, P_OY(3) - DxfWidthY(0))
		PrintLine(fileNO, "  0")
		PrintLine(fileNO, "LINE")
		PrintLine(fileNO, "  8")
		PrintLine(fileNO, "3") ''''''　ハッチングレイヤー
		PrintLine(fileNO, "  6")
		PrintLine(fileNO, "CONTINUOUS")
		PrintLine(fileNO, " 62")
		PrintLine(fileNO, "     1")
		PrintLine(fileNO, " 10")
		PrintLine(fileNO, P_OX(0) - DxfWidthX(0))
		PrintLine(fileNO, " 20")
		PrintLine(fileNO, P_OY(0) - DxfWidthY(0))
		PrintLine(fileNO, " 11")
		PrintLine(fileNO, P_OX(4) - DxfWidthX(0))
		PrintLine(fileNO, " 21")
		PrintLine(fileNO, P_OY(4) - DxfWidthY(0))
		PrintLine(fileNO, "  0")
		' The base edge from P3 to P4 closes the triangle and ends with the 0 code for the next
		' entity.
		PrintLine(fileNO, "LINE")
		PrintLine(fileNO, "  8")
		PrintLine(fileNO, "3") ''''''　ハッチングレイヤー
		PrintLine(fileNO, "  6")
		PrintLine(fileNO, "CONTINUOUS")
		PrintLine(fileNO, " 62")
		PrintLine(fileNO, "     1")
		PrintLine(fileNO, " 10")
		PrintLine(fileNO, P_OX(3) - DxfWidthX(0))
		PrintLine(fileNO, " 20")
		PrintLine(fileNO, P_OY(3) - DxfWidthY(0))
		PrintLine(fileNO, " 11")
		PrintLine(fileNO, P_OX(4) - DxfWidthX(0))
		PrintLine(fileNO, " 21")
		PrintLine(fileNO, P_OY(4) - DxfWidthY(0))
		PrintLine(fileNO, "  0")
		
	End Sub
	
End Class
