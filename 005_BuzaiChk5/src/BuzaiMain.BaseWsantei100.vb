' Works out, from the current class-level selections, a TatemonoJuryo2 kN/㎡ figure and a
' NunokisoHaba width string, then a width band in Hokyokin(0) and three bar entries in Hokyokin(1)
' to Hokyokin(3). The width lookup branches on Chiiki, then on either TatemonoJuryo1 or Sekisetu
' and Tokyu, then on Kaisu, Chitairyoku and KisoKankaku. The bar lookup branches on Neire,
' KisoHeight, Chitairyoku and the band. The steps must run in this order, because the banding
' parses NunokisoHaba and the bar tables read the band. Outside the deeper-snow branch, a
' combination with no width entry leaves NunokisoHaba as it was, and a band with no bar row leaves
' Hokyokin(1) to Hokyokin(3) as they were.
Option Explicit On

Partial Public Class BuzaiMain
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Returns nothing and writes only shared fields; Hokyokin is indexed 0 to 3, so it must
	''' already hold at least four elements.
	''' </summary>
	Private Sub BaseWsantei100()
		' Chiiki "一般地" splits on TatemonoJuryo1 and never reads Sekisetu or Tokyu. Any other
		' Chiiki ignores TatemonoJuryo1 and splits on Sekisetu: "1m" takes the middle tables, and
		' every other value takes the last ones.
		If Chiiki = "一般地" Then
			If TatemonoJuryo1 = "重い建物" Then
				' Each Kaisu case sets its kN/㎡ figure before any width test, so TatemonoJuryo2 is
				' set on every path, even when no width matches.
				If Kaisu = "平家建" Then
					'建物重量3.63kN/㎡
					TatemonoJuryo2 = "3.63"
					' Only Chitairyoku 30 and 50 have entries here; 70 leaves NunokisoHaba
					' unchanged. With 30, "5.00m" gives "35", and any other KisoKankaku, even an
					' unrecognised one, gives "30 *".
					If Chitairyoku = 30 Then
						If KisoKankaku = "5.00m" Then
							NunokisoHaba = "35"
						Else
							' The " *" suffix appears only on widths shared by more than one
							' KisoKankaku value. It stays in the string and is dropped later, when
							' only the first two characters are parsed.
							NunokisoHaba = 30 & " *"
						End If
					ElseIf Chitairyoku = 50 Then
						NunokisoHaba = 24 & " *"
					End If
				Else
					'建物重量6.87kN/㎡
					TatemonoJuryo2 = "6.87"
					' Example: KisoKankaku "4.00m" with Chitairyoku 30 gives "55", which the
					' banding step turns into "45を越え60以下".
					If Chitairyoku = 30 Then
						If KisoKankaku = "3.00m" Then
							NunokisoHaba = "50"
						ElseIf KisoKankaku = "4.00m" Then
							NunokisoHaba = "55"
						ElseIf KisoKankaku = "5.00m" Then
							NunokisoHaba = "60"
						End If
					ElseIf Chitairyoku = 50 Then
						NunokisoHaba = 36 & " *"
					ElseIf Chitairyoku = 70 Then
						NunokisoHaba = 24 & " *"
					End If
				End If
			Else
				' The lighter single-storey case gives "30 *" at Chitairyoku 30 whatever
				' KisoKankaku is, and has no Chitairyoku 70 entry.
				If Kaisu = "平家建" Then
					'建物重量2.85kN/㎡
					TatemonoJuryo2 = "2.85"
					If Chitairyoku = 30 Then
						NunokisoHaba = 30 & " *"
					ElseIf Chitairyoku = 50 Then
						NunokisoHaba = 24 & " *"
					End If
				Else
					'建物重量5.60kN/㎡
					TatemonoJuryo2 = "5.60"
					If Chitairyoku = 30 Then
						If KisoKankaku = "5.00m" Then
							NunokisoHaba = "50"
						Else
							NunokisoHaba = 45 & " *"
						End If
					ElseIf Chitairyoku = 50 Then
						NunokisoHaba = 36 & " *"
					ElseIf Chitairyoku = 70 Then
						NunokisoHaba = 24 & " *"
					End If
				End If
			End If
		ElseIf Sekisetu = "1m" Then
			' Tokyu "等級１" picks the first pair of tables, and any other value falls to the second
			' pair. Its kN/㎡ figures are 0.50 higher, and each width is equal or wider.
			If Tokyu = "等級１" Then
				If Kaisu = "平家建" Then
					'建物重量7.03kN/㎡
					TatemonoJuryo2 = "7.03"
					If Chitairyoku = 30 Then
						If KisoKankaku = "3.00m" Then
							NunokisoHaba = "50"
						ElseIf KisoKankaku = "4.00m" Then
							NunokisoHaba = "55"
						ElseIf KisoKankaku = "5.00m" Then
							NunokisoHaba = "60"
						End If
					ElseIf Chitairyoku = 50 Then
						If KisoKankaku = "3.00m" Then
							NunokisoHaba = "30"
						ElseIf KisoKankaku = "4.00m" Then
							NunokisoHaba = "30"
						ElseIf KisoKankaku = "5.00m" Then
							NunokisoHaba = "35"
						End If
					ElseIf Chitairyoku = 70 Then
						If KisoKankaku = "3.00m" Then
							NunokisoHaba = "20"
						ElseIf KisoKankaku = "4.00m" Then
							NunokisoHaba = "25"
						ElseIf KisoKankaku = "5.00m" Then
							NunokisoHaba = "25"
						End If
					End If
				Else
					'建物重量10.36kN/㎡
					TatemonoJuryo2 = "10.36"
					' No width is tabulated for this weight at Chitairyoku 30. Each recognised
					' KisoKankaku gives "-", which the banding step files under "30以下".
					If Chitairyoku = 30 Then
						If KisoKankaku = "3.00m" Then
							NunokisoHaba = "-"
						ElseIf KisoKankaku = "4.00m" Then
							NunokisoHaba = "-"
						ElseIf KisoKankaku = "5.00m" Then
							NunokisoHaba = "-"
						End If
					ElseIf Chitairyoku = 50 Then
						If KisoKankaku = "3.00m" Then
							NunokisoHaba = "45"
						ElseIf KisoKankaku = "4.00m" Then
							NunokisoHaba = "50"
						ElseIf KisoKankaku = "5.00m" Then
							NunokisoHaba = "55"
						End If
					ElseIf Chitairyoku = 70 Then
						If KisoKankaku = "3.00m" Then
							NunokisoHaba = "30"
						ElseIf KisoKankaku = "4.00m" Then
							NunokisoHaba = "35"
						ElseIf KisoKankaku = "5.00m" Then
							NunokisoHaba = "40"
						End If
					End If
				End If
			Else
				If Kaisu = "平家建" Then
					'建物重量7.53kN/㎡
					TatemonoJuryo2 = "7.53"
					If Chitairyoku = 30 Then
						If KisoKankaku = "3.00m" Then
							NunokisoHaba = "55"
						ElseIf KisoKankaku = "4.00m" Then
							NunokisoHaba = "60"
						ElseIf KisoKankaku = "5.00m" Then
							NunokisoHaba = "65"
						End If
					ElseIf Chitairyoku = 50 Then
						If KisoKankaku = "3.00m" Then
							NunokisoHaba = "30"
						ElseIf KisoKankaku = "4.00m" Then
							NunokisoHaba = "35"
						ElseIf KisoKankaku = "5.00m" Then
							NunokisoHaba = "40"
						End If
					ElseIf Chitairyoku = 70 Then
						If KisoKankaku = "3.00m" Then
							NunokisoHaba = "20"
						ElseIf KisoKankaku = "4.00m" Then
							NunokisoHaba = "25"
						ElseIf KisoKankaku = "5.00m" Then
							NunokisoHaba = "25"
						End If
					End If
				Else
					'建物重量10.86kN/㎡
					TatemonoJuryo2 = "10.86"
					If Chitairyoku = 30 Then
						If KisoKankaku = "3.00m" Then
							NunokisoHaba = "-"
						ElseIf KisoKankaku = "4.00m" Then
							NunokisoHaba = "-"
						ElseIf KisoKankaku = "5.00m" Then
							NunokisoHaba = "-"
						End If
					ElseIf Chitairyoku = 50 Then
						If KisoKankaku = "3.00m" Then
							NunokisoHaba = "45"
						ElseIf KisoKankaku = "4.00m" Then
							NunokisoHaba = "50"
						ElseIf KisoKankaku = "5.00m" Then
							NunokisoHaba = "60"
						End If
					ElseIf Chitairyoku = 70 Then
						If KisoKankaku = "3.00m" Then
							NunokisoHaba = "30"
						ElseIf KisoKankaku = "4.00m" Then
							NunokisoHaba = "35"
						ElseIf KisoKankaku = "5.00m" Then
							NunokisoHaba = "40"
						End If
					End If
				End If
			End If
		Else
			' These deeper-snow tables have no soil 30 case, so a soil value of 30 keeps this "-"
			' width.
			NunokisoHaba = "-"
			If Tokyu = "等級１" Then
				If Kaisu = "平家建" Then
					'建物重量9.15kN/㎡
					TatemonoJuryo2 = "9.15"
					If Chitairyoku = 50 Then
						If KisoKankaku = "3.00m" Then
							NunokisoHaba = "35"
						ElseIf KisoKankaku = "4.00m" Then
							NunokisoHaba = "40"
						ElseIf KisoKankaku = "5.00m" Then
							NunokisoHaba = "45"
						End If
					ElseIf Chitairyoku = 70 Then
						If KisoKankaku = "3.00m" Then
							NunokisoHaba = "25"
						ElseIf KisoKankaku = "4.00m" Then
							NunokisoHaba = "30"
						ElseIf KisoKankaku = "5.00m" Then
							NunokisoHaba = "30"
						End If
					End If
				Else
					'建物重量12.48kN/㎡
					TatemonoJuryo2 = "12.48"
					If Chitairyoku = 50 Then
						If KisoKankaku = "3.00m" Then
							NunokisoHaba = "50"
						ElseIf KisoKankaku = "4.00m" Then
							NunokisoHaba = "55"
						ElseIf KisoKankaku = "5.00m" Then
							NunokisoHaba = "65"
						End If
					ElseIf Chitairyoku = 70 Then
						If KisoKankaku = "3.00m" Then
							NunokisoHaba = "35"
						ElseIf KisoKankaku = "4.00m" Then
							NunokisoHaba = "40"
						ElseIf KisoKankaku = "5.00m" Then
							NunokisoHaba = "45"
						End If
					End If
				End If
			Else
				If Kaisu = "平家建" Then
					'建物重量10.07kN/㎡
					TatemonoJuryo2 = "10.07"
					If Chitairyoku = 50 Then
						If KisoKankaku = "3.00m" Then
							NunokisoHaba = "40"
						ElseIf KisoKankaku = "4.00m" Then
							NunokisoHaba = "45"
						ElseIf KisoKankaku = "5.00m" Then
							NunokisoHaba = "50"
						End If
					ElseIf Chitairyoku = 70 Then
						If KisoKankaku = "3.00m" Then
							NunokisoHaba = "30"
						ElseIf KisoKankaku = "4.00m" Then
							NunokisoHaba = "30"
						ElseIf KisoKankaku = "5.00m" Then
							NunokisoHaba = "35"
						End If
					End If
				Else
					'建物重量13.40kN/㎡
					TatemonoJuryo2 = "13.40"
					' This case reaches "70", the widest width set anywhere in the method, which
					' lands in "60を越え80以下".
					If Chitairyoku = 50 Then
						If KisoKankaku = "3.00m" Then
							NunokisoHaba = "55"
						ElseIf KisoKankaku = "4.00m" Then
							NunokisoHaba = "60"
						ElseIf KisoKankaku = "5.00m" Then
							NunokisoHaba = "70"
						End If
					ElseIf Chitairyoku = 70 Then
						If KisoKankaku = "3.00m" Then
							NunokisoHaba = "40"
						ElseIf KisoKankaku = "4.00m" Then
							NunokisoHaba = "40"
						ElseIf KisoKankaku = "5.00m" Then
							NunokisoHaba = "50"
						End If
					End If
				End If
			End If
		End If

		' "-" goes straight to the lowest band instead of being parsed, so an untabulated width
		' still finds a "30以下" row, which every bar table has.
		If NunokisoHaba = "-" Then
			Hokyokin(0) = "30以下"
		Else
			' Only the first two characters are read, so "30 *" parses as 30 and "55" as 55; every
			' width set above has two digits. The bands are up to 30, over 30 to 45, over 45 to 60
			' and over 60 to 80. A value above 80 would leave Hokyokin(0) unchanged.
			If Val(Strings.Left(NunokisoHaba, 2)) <= 30 Then
				Hokyokin(0) = "30以下"
			ElseIf Val(Strings.Left(NunokisoHaba, 2)) > 30 And Val(Strings.Left(NunokisoHaba, 2)) <= 45 Then
				Hokyokin(0) = "30を越え45以下"
			ElseIf Val(Strings.Left(NunokisoHaba, 2)) > 45 And Val(Strings.Left(NunokisoHaba, 2)) <= 60 Then
				Hokyokin(0) = "45を越え60以下"
			ElseIf Val(Strings.Left(NunokisoHaba, 2)) > 60 And Val(Strings.Left(NunokisoHaba, 2)) <= 80 Then
				Hokyokin(0) = "60を越え80以下"
			End If
		End If
		' The bar lookup keys on Neire "24" versus any other value, then on KisoHeight "30" versus
		' any other value, then on Chitairyoku, then on the band. Every row writes all three of
		' Hokyokin(1) to Hokyokin(3).
		If Neire = "24" Then
			If KisoHeight = "30" Then
				If Chitairyoku = 30 Then
					If Hokyokin(0) = "30以下" Then
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "補強筋なし"
						Hokyokin(3) = "1-D13"
					ElseIf Hokyokin(0) = "30を越え45以下" Then
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "1-D13"
						Hokyokin(3) = "1-D13"
					ElseIf Hokyokin(0) = "45を越え60以下" Then
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "1-D13"
						Hokyokin(3) = "1-D13"
					ElseIf Hokyokin(0) = "60を越え80以下" Then
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "1-D13"
						Hokyokin(3) = "1-D16"
					End If
				ElseIf Chitairyoku = 50 Then
					' Chitairyoku 50 has no "60を越え80以下" row here, and Chitairyoku 70 has only the
					' two lowest bands. A width of "70" at Chitairyoku 50, or "50" at 70,
					' therefore leaves Hokyokin(1) to Hokyokin(3) from the previous call.
					If Hokyokin(0) = "30以下" Then
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "1-D13"
						Hokyokin(3) = "1-D13"
					ElseIf Hokyokin(0) = "30を越え45以下" Then
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "1-D13"
						Hokyokin(3) = "1-D16"
					ElseIf Hokyokin(0) = "45を越え60以下" Then
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "1-D13"
						' "※" is stored as-is in place of a bar size. In this table it occurs only
						' in the widest band listed for Chitairyoku 50 and for 70.
						Hokyokin(3) = "※"
					End If
				ElseIf Chitairyoku = 70 Then
					If Hokyokin(0) = "30以下" Then
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "1-D13"
						Hokyokin(3) = "1-D16"
					ElseIf Hokyokin(0) = "30を越え45以下" Then
						Hokyokin(1) = "1-D13"
						Hokyokin(2) = "1-D16"
						Hokyokin(3) = "※"
					End If
				End If
			Else
				' For any KisoHeight other than "30", each "※" of the table above becomes a bar
				' size such as "1-D19". The same band rows are missing.
				If Chitairyoku = 30 Then
					If Hokyokin(0) = "30以下" Then
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "補強筋なし"
						Hokyokin(3) = "補強筋なし"
					ElseIf Hokyokin(0) = "30を越え45以下" Then
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "補強筋なし"
						Hokyokin(3) = "1-D13"
					ElseIf Hokyokin(0) = "45を越え60以下" Then
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "1-D13"
						Hokyokin(3) = "1-D13"
					ElseIf Hokyokin(0) = "60を越え80以下" Then
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "1-D13"
						Hokyokin(3) = "1-D16"
					End If
				ElseIf Chitairyoku = 50 Then
					If Hokyokin(0) = "30以下" Then
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "補強筋なし"
						Hokyokin(3) = "1-D13"
					ElseIf Hokyokin(0) = "30を越え45以下" Then
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "1-D13"
						Hokyokin(3) = "1-D16"
					ElseIf Hokyokin(0) = "45を越え60以下" Then
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "1-D16"
						Hokyokin(3) = "1-D19"
					End If
				ElseIf Chitairyoku = 70 Then
					If Hokyokin(0) = "30以下" Then
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "1-D13"
						Hokyokin(3) = "1-D16"
					ElseIf Hokyokin(0) = "30を越え45以下" Then
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "1-D16"
						Hokyokin(3) = "1-D19"
					End If
				End If
			End If
		Else
			' For Neire other than "24", some rows also rewrite Hokyokin(0), so the band left in
			' it can differ from the one computed above.
			If KisoHeight = "30" Then
				If Chitairyoku = 30 Then
					' At Chitairyoku 30 the band is not consulted. Every width gets the same bars,
					' and Hokyokin(0) becomes "80以下".
					Hokyokin(0) = "80以下"
					Hokyokin(1) = "補強筋なし"
					Hokyokin(2) = "1-D13"
					Hokyokin(3) = "1-D13"
				ElseIf Chitairyoku = 50 Then
					' Chitairyoku 50 merges the two lowest bands into "45以下" with identical bars.
					' Example: "36 *" parses to 36, bands as "30を越え45以下", then is relabelled
					' "45以下".
					If Hokyokin(0) = "30以下" Then
						Hokyokin(0) = "45以下"
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "1-D13"
						Hokyokin(3) = "1-D16"
					ElseIf Hokyokin(0) = "30を越え45以下" Then
						Hokyokin(0) = "45以下"
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "1-D13"
						Hokyokin(3) = "1-D16"
					ElseIf Hokyokin(0) = "45を越え60以下" Then
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "1-D13"
						Hokyokin(3) = "1-D19"
					ElseIf Hokyokin(0) = "60を越え80以下" Then
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "1-D16"
						Hokyokin(3) = "1-D19"
					End If
				ElseIf Chitairyoku = 70 Then
					' Chitairyoku 70 keeps the computed band. It has no "60を越え80以下" row, but no
					' width tabulated for Chitairyoku 70 exceeds 50.
					If Hokyokin(0) = "30以下" Then
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "1-D13"
						Hokyokin(3) = "1-D16"
					ElseIf Hokyokin(0) = "30を越え45以下" Then
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "1-D13"
						Hokyokin(3) = "1-D19"
					ElseIf Hokyokin(0) = "45を越え60以下" Then
						Hokyokin(1) = "1-D13"
						Hokyokin(2) = "1-D16"
						Hokyokin(3) = "1-D19"
					End If
				End If
			Else
				' The layout matches the KisoHeight "30" case above. Each entry here is either the
				' same or drops to a smaller D size or to "補強筋なし".
				If Chitairyoku = 30 Then
					Hokyokin(0) = "80以下"
					Hokyokin(1) = "補強筋なし"
					Hokyokin(2) = "補強筋なし"
					Hokyokin(3) = "1-D13"
				ElseIf Chitairyoku = 50 Then
					If Hokyokin(0) = "30以下" Then
						Hokyokin(0) = "45以下"
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "1-D13"
						Hokyokin(3) = "1-D13"
					ElseIf Hokyokin(0) = "30を越え45以下" Then
						Hokyokin(0) = "45以下"
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "1-D13"
						Hokyokin(3) = "1-D13"
					ElseIf Hokyokin(0) = "45を越え60以下" Then
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "1-D13"
						Hokyokin(3) = "1-D16"
					ElseIf Hokyokin(0) = "60を越え80以下" Then
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "1-D13"
						Hokyokin(3) = "1-D19"
					End If
				ElseIf Chitairyoku = 70 Then
					' Unlike Chitairyoku 30 and 50, this case never relabels Hokyokin(0), so the
					' band from the parsing step is what remains.
					If Hokyokin(0) = "30以下" Then
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "補強筋なし"
						Hokyokin(3) = "1-D13"
					ElseIf Hokyokin(0) = "30を越え45以下" Then
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "1-D13"
						Hokyokin(3) = "1-D19"
					ElseIf Hokyokin(0) = "45を越え60以下" Then
						Hokyokin(1) = "補強筋なし"
						Hokyokin(2) = "1-D16"
						Hokyokin(3) = "1-D19"
					End If
				End If
			End If
		End If
	End Sub

End Class
