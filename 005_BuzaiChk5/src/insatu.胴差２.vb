' Prints one page of a beam-section table for the 胴差 member. All drawing is in millimetres onto
' the supplied Graphics. The page is built from top to bottom: printer-offset margins, header
' texts, an optional trial watermark, a title, and design-condition lines chosen from
' ChiikiMokuzai, KihonSunpo and DosasiKikaku. Next comes a grid whose cells come from DosasiHyo31
' and/or DosasiHyo32, depending on two checkboxes on BuzaiMain. The vertical cursor InjiTop and
' the string W are form-level state shared across steps, so each block depends on the cursor value
' the block before it left.
Option Strict Off
Option Explicit On
Partial Public Class insatu
	Inherits System.Windows.Forms.Form
#Region "Windowsフォーム デザイナで生成されたコード "
	''' <summary>
	''' InjiTop is treated as the vertical midline of the current text line, since each string is
	''' drawn at InjiTop minus half its height. Table column edges sit at PLeft plus 0, 20, 40, 60,
	''' 84, 116, 152 and 180.
	''' </summary>
	Private Sub 胴差２(ByVal g As Graphics)
		Dim objPen As New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
		Dim Fnt As Font
		Dim fStr As Single
		Dim i As Integer
		Dim j As Integer
		Dim strFormat As New StringFormat
		Dim fLen(4) As Single
		Dim fSize As SizeF
		Dim x As Single
		Dim h As Single

		fStr = 20
		Fnt = New Font(InsatuFont, fStr, FontStyle.Regular)

		'単位設定（単位は mm）
		g.PageUnit = GraphicsUnit.Millimeter

		' An offset of up to 5 mm is subtracted from a 20 mm margin; a larger offset uses a fixed
		' 15 mm. For example, PrOffsetX = 3 gives PLeft = 17, and at exactly 5 both branches agree
		' on 15.
		If PrOffsetX <= 5 Then
			PLeft = 20 - PrOffsetX
		Else
			PLeft = 15
		End If

		' The top margin follows the same rule with 15 mm and 10 mm: PrOffsetY = 2 gives PTop =
		' 13.
		If PrOffsetY <= 5 Then
			PTop = 15 - PrOffsetY
		Else
			PTop = 10
		End If


		'材料表以外の表示は、すべてページ設定に合わせる。
		W = DATEprint
		fStr = 8
		' The font is disposed before each size change so that only one Font instance is alive at
		' a time; the final one is disposed at the end.
		Fnt.Dispose()
		Fnt = New Font(InsatuFont, fStr, FontStyle.Regular)
		x = PLeft 'プリンタオフセット補正
		' Header lines are placed above PTop, at 10 mm and 7 mm above it.
		h = PTop - 10 'プリンタオフセット補正

		g.DrawString(W, Fnt, Brushes.Black, x, h)

		W = Komoku(0)
		x = PLeft 'プリンタオフセット補正
		h = PTop - 7 'プリンタオフセット補正
		g.DrawString(W, Fnt, Brushes.Black, x, h)

		fStr = 10.5
		Fnt.Dispose()
		Fnt = New Font(InsatuFont, fStr, FontStyle.Regular)
		W = "- 9"
		fSize = g.MeasureString(W, Fnt, 1000, strFormat)
		' The page label is right-aligned so that its right edge ends at PLeft + 175, whatever its
		' measured width.
		x = PLeft + 175 - fSize.Width 'プリンタオフセット補正
		h = PTop - 10 'プリンタオフセット補正
		g.DrawString(W, Fnt, Brushes.Black, x, h)

		If YukoKigenChk2 = False Then
			fStr = 72
			Fnt.Dispose()
			Fnt = New Font("ＭＳ ゴシック", fStr, FontStyle.Bold)
			W = "体験版"
			fSize = g.MeasureString(W, Fnt, 5000, strFormat)
			' When YukoKigenChk2 is False, the word is centred horizontally on x = 105 mm and
			' drawn five times. The copies are spaced 50 mm apart, from PTop + 40 to PTop + 240,
			' each vertically centred on that point.
			x = 105 - fSize.Width / 2
			h = PTop + 40 - fSize.Height / 2
			g.DrawString(W, Fnt, Brushes.Silver, x, h)
			x = 105 - fSize.Width / 2
			h = PTop + 90 - fSize.Height / 2
			g.DrawString(W, Fnt, Brushes.Silver, x, h)
			x = 105 - fSize.Width / 2
			h = PTop + 140 - fSize.Height / 2
			g.DrawString(W, Fnt, Brushes.Silver, x, h)
			x = 105 - fSize.Width / 2
			h = PTop + 190 - fSize.Height / 2
			g.DrawString(W, Fnt, Brushes.Silver, x, h)
			x = 105 - fSize.Width / 2
			h = PTop + 240 - fSize.Height / 2
			g.DrawString(W, Fnt, Brushes.Silver, x, h)
		End If

		'フォント設定
		fStr = 12
		Fnt.Dispose()
		Fnt = New Font(InsatuFont, fStr, FontStyle.Regular)

		W = "§１０　胴差（１・２階開口部位置不一致）"
		fSize = g.MeasureString(W, Fnt, 5000, strFormat)
		' The title is centred over the 180 mm table width. A measured width of 80 mm, for
		' example, puts it at PLeft + 50.
		x = PLeft + (180 - fSize.Width) / 2
		h = PTop + 5
		g.DrawString(W, Fnt, Brushes.Black, x, h)

		'線の幅の設定
		objPen.Width = 0.1

		InjiTop = PTop + 20

		fStr = 9
		Fnt.Dispose()
		Fnt = New Font(InsatuFont, fStr, FontStyle.Regular)
		W = "*"
		' The size of "*" is measured once and its height is reused as the standard line height
		' for the left-aligned condition lines that follow.
		fSize = g.MeasureString(W, Fnt, 1000, strFormat)

		W = "１０－１．床の小梁が胴差に平行する場合"
		x = PLeft + 5
		h = InjiTop - fSize.Height / 2
		g.DrawString(W, Fnt, Brushes.Black, x, h)

		InjiTop = InjiTop + 5

		W = "設計条件"
		x = PLeft + 5
		h = InjiTop - fSize.Height / 2
		g.DrawString(W, Fnt, Brushes.Black, x, h)
		InjiTop = InjiTop + 3.5

		' Any value other than "一般地" takes the heavy-snow text set, whose second deflection line
		' multiplies the snow load by 0.7.
		If ChiikiMokuzai = "一般地" Then
			W = "適用範囲　：一般地(屋根勾配による積雪荷重の低減あり)"
			x = PLeft + 5
			h = InjiTop - fSize.Height / 2
			g.DrawString(W, Fnt, Brushes.Black, x, h)
			InjiTop = InjiTop + 3.5

			' KihonSunpo = 91 selects the 0.910/1.820 m module text; every other value selects the
			' 1.000/2.000 m text.
			If KihonSunpo = 91 Then
				W = "　　　　　　垂木スパン 0.910以下、小屋梁間隔 1.820m、根太スパン 1.820m以下、外壁モルタル仕上げ"
			Else
				W = "　　　　　　垂木スパン 1.000以下、小屋梁間隔 2.000m、根太スパン 2.000m以下、外壁モルタル仕上げ"
			End If
			x = PLeft + 5
			h = InjiTop - fSize.Height / 2
			g.DrawString(W, Fnt, Brushes.Black, x, h)
			InjiTop = InjiTop + 3.5

			W = "たわみ制限：固定＋積載荷重(600N/m2)に対してスパンの1/250以下"
			x = PLeft + 5
			h = InjiTop - fSize.Height / 2
			g.DrawString(W, Fnt, Brushes.Black, x, h)
			InjiTop = InjiTop + 3.5
			W = "　　　　　　固定＋積載荷重(600N/m2)＋積雪荷重に対してスパンの1/250以下"
			x = PLeft + 5
			h = InjiTop - fSize.Height / 2
			g.DrawString(W, Fnt, Brushes.Black, x, h)
			InjiTop = InjiTop + 3.5
		Else
			W = "適用範囲　：多雪区域(屋根勾配による積雪荷重の低減あり)"
			x = PLeft + 5
			h = InjiTop - fSize.Height / 2
			g.DrawString(W, Fnt, Brushes.Black, x, h)
			InjiTop = InjiTop + 3.5

			If KihonSunpo = 91 Then
				W = "　　　　　　垂木スパン 0.910以下、小屋梁間隔 1.820m、根太スパン 1.820m以下、外壁モルタル仕上げ"
			Else
				W = "　　　　　　垂木スパン 1.000以下、小屋梁間隔 2.000m、根太スパン 2.000m以下、外壁モルタル仕上げ"
			End If
			x = PLeft + 5
			h = InjiTop - fSize.Height / 2
			g.DrawString(W, Fnt, Brushes.Black, x, h)
			InjiTop = InjiTop + 3.5

			W = "たわみ制限：固定＋積載荷重(600N/m2)に対してスパンの1/250以下"
			x = PLeft + 5
			h = InjiTop - fSize.Height / 2
			g.DrawString(W, Fnt, Brushes.Black, x, h)
			InjiTop = InjiTop + 3.5
			W = "　　　　　　固定＋積載荷重(600N/m2)＋積雪荷重×０．７に対してスパンの1/250以下"
			x = PLeft + 5
			h = InjiTop - fSize.Height / 2
			g.DrawString(W, Fnt, Brushes.Black, x, h)
			InjiTop = InjiTop + 3.5
		End If

		'樹種
		If DosasiKikaku = "JAS規格材" Then
			W = "樹　　　種：目視等級区分（べいまつ・甲種１級）"
		Else
			W = "樹　　　種：針葉樹（べいまつ）"
		End If
		x = PLeft + 5
		h = InjiTop - fSize.Height / 2
		g.DrawString(W, Fnt, Brushes.Black, x, h)
		InjiTop = InjiTop + 5

		'罫線描画
		InjiWW1 = InjiTop
		' InjiWW1 to InjiWW3 record the tops of the three header rows, 7 mm apart, for the grid
		' lines drawn after the body. The 116 mm divider starts at InjiWW3 so that the "胴差断面"
		' heading spans both section columns.
		InjiWW2 = InjiTop + 7
		InjiWW3 = InjiTop + 14
		g.DrawLine(objPen, PLeft, InjiTop, PLeft + 180, InjiTop)
		InjiTop = InjiTop + 3.5

		'第１行
		W = "建設地"
		fSize = g.MeasureString(W, Fnt, 5000, strFormat)
		x = PLeft + 10 - fSize.Width / 2
		h = InjiTop - fSize.Height / 2
		g.DrawString(W, Fnt, Brushes.Black, x, h)

		W = "屋根葺の"
		fSize = g.MeasureString(W, Fnt, 5000, strFormat)
		x = PLeft + 30 - fSize.Width / 2
		h = InjiTop - fSize.Height / 2
		g.DrawString(W, Fnt, Brushes.Black, x, h)

		W = "小屋梁"
		fSize = g.MeasureString(W, Fnt, 5000, strFormat)
		x = PLeft + 50 - fSize.Width / 2
		h = InjiTop - fSize.Height / 2
		g.DrawString(W, Fnt, Brushes.Black, x, h)

		W = "胴差"
		fSize = g.MeasureString(W, Fnt, 5000, strFormat)
		x = PLeft + 72 - fSize.Width / 2
		h = InjiTop - fSize.Height / 2
		g.DrawString(W, Fnt, Brushes.Black, x, h)

		W = "胴差断面 b X h (mm)"
		fSize = g.MeasureString(W, Fnt, 5000, strFormat)
		x = PLeft + 118 - fSize.Width / 2
		h = InjiTop - fSize.Height / 2
		g.DrawString(W, Fnt, Brushes.Black, x, h)

		W = "(参考値)"
		fSize = g.MeasureString(W, Fnt, 5000, strFormat)
		x = PLeft + 166 - fSize.Width / 2
		h = InjiTop - fSize.Height / 2
		g.DrawString(W, Fnt, Brushes.Black, x, h)
		InjiTop = InjiTop + 7


		'第２行
		W = "(積雪量)"
		fSize = g.MeasureString(W, Fnt, 5000, strFormat)
		x = PLeft + 10 - fSize.Width / 2
		h = InjiTop - fSize.Height / 2
		g.DrawString(W, Fnt, Brushes.Black, x, h)

		W = "種別・勾配"
		fSize = g.MeasureString(W, Fnt, 5000, strFormat)
		x = PLeft + 30 - fSize.Width / 2
		h = InjiTop - fSize.Height / 2
		g.DrawString(W, Fnt, Brushes.Black, x, h)

		W = "スパン(m)"
		fSize = g.MeasureString(W, Fnt, 5000, strFormat)
		x = PLeft + 50 - fSize.Width / 2
		h = InjiTop - fSize.Height / 2
		g.DrawString(W, Fnt, Brushes.Black, x, h)

		' W still holds "スパン(m)" and fSize still holds its measured size, so the same caption is
		' repeated centred under the 胴差 column.
		x = PLeft + 72 - fSize.Width / 2
		h = InjiTop - fSize.Height / 2
		g.DrawString(W, Fnt, Brushes.Black, x, h)

		W = DosasiKikaku
		fSize = g.MeasureString(W, Fnt, 5000, strFormat)
		x = PLeft + 118 - fSize.Width / 2
		h = InjiTop - fSize.Height / 2
		g.DrawString(W, Fnt, Brushes.Black, x, h)

		W = "長期反力※"
		fSize = g.MeasureString(W, Fnt, 5000, strFormat)
		x = PLeft + 166 - fSize.Width / 2
		h = InjiTop - fSize.Height / 2
		g.DrawString(W, Fnt, Brushes.Black, x, h)
		InjiTop = InjiTop + 7

		'第３行
		W = "強度による断面"
		fSize = g.MeasureString(W, Fnt, 5000, strFormat)
		' x = 100 and x = 134 are the centres of the 84–116 and 116–152 columns, which split the
		' section heading into strength and deflection parts.
		x = PLeft + 100 - fSize.Width / 2
		h = InjiTop - fSize.Height / 2
		g.DrawString(W, Fnt, Brushes.Black, x, h)

		W = "たわみ制限による断面"
		fSize = g.MeasureString(W, Fnt, 5000, strFormat)
		x = PLeft + 134 - fSize.Width / 2
		h = InjiTop - fSize.Height / 2
		g.DrawString(W, Fnt, Brushes.Black, x, h)

		W = "R (N)"
		fSize = g.MeasureString(W, Fnt, 5000, strFormat)
		x = PLeft + 166 - fSize.Width / 2
		h = InjiTop - fSize.Height / 2
		g.DrawString(W, Fnt, Brushes.Black, x, h)
		InjiTop = InjiTop + 3.5

		g.DrawLine(objPen, PLeft, InjiTop, PLeft + 180, InjiTop)

		InjiTop = InjiTop + 3.5
		W = ChiikiMokuzai
		fSize = g.MeasureString(W, Fnt, 5000, strFormat)
		x = PLeft + 10 - fSize.Width / 2
		h = InjiTop - fSize.Height / 2
		g.DrawString(W, Fnt, Brushes.Black, x, h)

		W = "(" & SekisetuMokuzai & ")"
		fSize = g.MeasureString(W, Fnt, 5000, strFormat)
		x = PLeft + 10 - fSize.Width / 2
		h = InjiTop + 4 - fSize.Height / 2
		g.DrawString(W, Fnt, Brushes.Black, x, h)

		W = TokyuMokuzai
		fSize = g.MeasureString(W, Fnt, 5000, strFormat)
		x = PLeft + 10 - fSize.Width / 2
		h = InjiTop + 8 - fSize.Height / 2
		g.DrawString(W, Fnt, Brushes.Black, x, h)

		W = "軒の出"
		fSize = g.MeasureString(W, Fnt, 5000, strFormat)
		x = PLeft + 10 - fSize.Width / 2
		h = InjiTop + 12 - fSize.Height / 2
		g.DrawString(W, Fnt, Brushes.Black, x, h)

		' If none of the branches match, W still holds "軒の出" from the step before, and that text
		' is drawn again.
		If ChiikiMokuzai = "一般地" Then
			W = "90cm以下"
		ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" Then
			W = "60cm以下"
		ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" Then
			W = "45cm以下"
		ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" Then
			W = "30cm以下"
		End If
		fSize = g.MeasureString(W, Fnt, 5000, strFormat)
		x = PLeft + 10 - fSize.Width / 2
		h = InjiTop + 16 - fSize.Height / 2
		g.DrawString(W, Fnt, Brushes.Black, x, h)

		W = YaneSiage
		fSize = g.MeasureString(W, Fnt, 5000, strFormat)
		x = PLeft + 30 - fSize.Width / 2
		h = InjiTop - fSize.Height / 2
		g.DrawString(W, Fnt, Brushes.Black, x, h)

		If YaneSiage = "瓦葺" Then
			W = "4/10-5/10"
		Else
			W = "4/10-6/10"
		End If
		fSize = g.MeasureString(W, Fnt, 5000, strFormat)
		x = PLeft + 30 - fSize.Width / 2
		h = InjiTop + 4 - fSize.Height / 2
		g.DrawString(W, Fnt, Brushes.Black, x, h)

		' Pass i is one span group: i = 0 is 3.640 or 4.000, and i = 1 is 4.550 or 5.000. Each
		' group holds three rows j, read from table column 3*i+j, so i = 1, j = 0 reads column 3.
		For i = 0 To 1
			If KihonSunpo = 91 Then
				If i = 0 Then W = "3.640"
				If i = 1 Then W = "4.550"
			Else
				If i = 0 Then W = "4.000"
				If i = 1 Then W = "5.000"
			End If
			fSize = g.MeasureString(W, Fnt, 5000, strFormat)
			x = PLeft + 50 - fSize.Width / 2
			h = InjiTop - fSize.Height / 2
			g.DrawString(W, Fnt, Brushes.Black, x, h)

			For j = 0 To 2
				'材料の表示
				If BuzaiMain.Check胴差断１０５.Checked = True Then
					W = DosasiHyo31(0, 3 * i + j)
					fSize = g.MeasureString(W, Fnt, 5000, strFormat)
					x = PLeft + 62
					h = InjiTop - fSize.Height / 2
					g.DrawString(W, Fnt, Brushes.Black, x, h)

					W = DosasiHyo31(1, 3 * i + j)
					fSize = g.MeasureString(W, Fnt, 5000, strFormat)
					x = PLeft + 100 - fSize.Width / 2
					h = InjiTop - fSize.Height / 2
					g.DrawString(W, Fnt, Brushes.Black, x, h)

					W = DosasiHyo31(2, 3 * i + j)
					fSize = g.MeasureString(W, Fnt, 5000, strFormat)
					x = PLeft + 134 - fSize.Width / 2
					h = InjiTop - fSize.Height / 2
					g.DrawString(W, Fnt, Brushes.Black, x, h)

					W = DosasiHyo31(3, 3 * i + j)
					fSize = g.MeasureString(W, Fnt, 5000, strFormat)
					x = PLeft + 170 - fSize.Width
					h = InjiTop - fSize.Height / 2
					g.DrawString(W, Fnt, Brushes.Black, x, h)

					' When both sizes are checked, the cursor moves down 4 mm so that the 120
					' values print beneath the 105 values in the same cell. Only the two section
					' columns get a second line, because the 105 row already filled the first and
					' last columns.
					If BuzaiMain.Check胴差断１２０.Checked = True Then
						InjiTop = InjiTop + 4
					End If
				End If

				If BuzaiMain.Check胴差断１２０.Checked = True Then
					' The first and last columns from DosasiHyo32 are drawn only when it is the
					' sole table shown, so they never overlap the 105 values.
					If BuzaiMain.Check胴差断１０５.Checked = False Then
						W = DosasiHyo32(0, 3 * i + j)
						fSize = g.MeasureString(W, Fnt, 5000, strFormat)
						x = PLeft + 62
						h = InjiTop - fSize.Height / 2
						g.DrawString(W, Fnt, Brushes.Black, x, h)
					End If

					W = DosasiHyo32(1, 3 * i + j)
					fSize = g.MeasureString(W, Fnt, 5000, strFormat)
					x = PLeft + 100 - fSize.Width / 2
					h = InjiTop - fSize.Height / 2
					g.DrawString(W, Fnt, Brushes.Black, x, h)

					W = DosasiHyo32(2, 3 * i + j)
					fSize = g.MeasureString(W, Fnt, 5000, strFormat)
					x = PLeft + 134 - fSize.Width / 2
					h = InjiTop - fSize.Height / 2
					g.DrawString(W, Fnt, Brushes.Black, x, h)

					If BuzaiMain.Check胴差断１０５.Checked = False Then
						W = DosasiHyo32(3, 3 * i + j)
						fSize = g.MeasureString(W, Fnt, 5000, strFormat)
						x = PLeft + 170 - fSize.Width
						h = InjiTop - fSize.Height / 2
						g.DrawString(W, Fnt, Brushes.Black, x, h)
					End If
				End If

				' Rows inside a group are separated by a 7 mm step with a rule starting at 60 mm.
				' The site and roof columns are left open because their texts span the whole
				' group.
				If j < 2 Then
					InjiTop = InjiTop + 3.5
					g.DrawLine(objPen, PLeft + 60, InjiTop, PLeft + 180, InjiTop)
					InjiTop = InjiTop + 3.5
				End If
			Next

			' After the first group, a rule from 40 mm separates the two span groups. With one
			' checkbox, row midlines fall at T, T+7 and T+14, and the next group starts at T+21.
			If i = 0 Then
				InjiTop = InjiTop + 3.5
				g.DrawLine(objPen, PLeft + 40, InjiTop, PLeft + 180, InjiTop)
				InjiTop = InjiTop + 3.5
			End If
		Next

		' The bottom border sits 3.5 mm below the last row midline. Vertical lines run from
		' InjiWW1 down to it, so the grid stretches to fit however many lines the loop used.
		InjiTop = InjiTop + 3.5
		g.DrawLine(objPen, PLeft, InjiTop, PLeft + 180, InjiTop)
		g.DrawLine(objPen, PLeft, InjiWW1, PLeft, InjiTop)
		g.DrawLine(objPen, PLeft + 180, InjiWW1, PLeft + 180, InjiTop)
		g.DrawLine(objPen, PLeft + 20, InjiWW1, PLeft + 20, InjiTop)
		g.DrawLine(objPen, PLeft + 40, InjiWW1, PLeft + 40, InjiTop)
		g.DrawLine(objPen, PLeft + 60, InjiWW1, PLeft + 60, InjiTop)
		g.DrawLine(objPen, PLeft + 84, InjiWW1, PLeft + 84, InjiTop)
		g.DrawLine(objPen, PLeft + 116, InjiWW3, PLeft + 116, InjiTop)
		g.DrawLine(objPen, PLeft + 152, InjiWW1, PLeft + 152, InjiTop)
		g.DrawLine(objPen, PLeft + 84, InjiWW2, PLeft + 152, InjiWW2)
		g.DrawLine(objPen, PLeft + 84, InjiWW3, PLeft + 152, InjiWW3)
		InjiTop = InjiTop + 3.5

		' The footnote matches the ※ mark in the reaction column header. It is right-aligned to
		' the table's right edge, 180 mm from PLeft.
		If ChiikiMokuzai = "一般地" Then
			W = "※固定荷重＋積載荷重(1300N/m2)に対する反力を示す。"
		Else
			W = "※固定荷重＋積載荷重(1300N/m2)＋積雪荷重×０．７に対する反力を示す。"
		End If
		fSize = g.MeasureString(W, Fnt, 5000, strFormat)
		x = PLeft + 180 - fSize.Width
		h = InjiTop - fSize.Height / 2
		g.DrawString(W, Fnt, Brushes.Black, x, h)

		Fnt.Dispose()
		objPen.Dispose()
		strFormat.Dispose()
	End Sub
#End Region
End Class
