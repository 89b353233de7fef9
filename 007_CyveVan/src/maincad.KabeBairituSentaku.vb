' Draws wall annotations: for the ItijiData wall record selected by KabeNumber, magenta 160-unit
' squares at both endpoints on gM and a text label built from columns 9, 10 and 15, placed by the
' orientation code in column 12; and, for each CadData row of type 41 on floor Kaisu, orange
' endpoint squares on g. Both routines skip the squares when Check枠組壁工法 is checked. The label
' routine flips gM's Y axis to measure and draw the text, then flips it back, so on normal
' completion gM keeps its earlier transform.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Windows.Forms.Form
Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '確認用


    Private Sub KabeBairituSentaku()

        Dim NanameDo As Double
        Dim S As Integer
		Dim Sa As String
		Dim DATAX(4) As Integer
        Dim wx, wy As Single
        Dim mojiOOS As Font
        Dim sngSizeX As Single
        Dim sngSizeA As Single
        Dim OOMojiSize As Integer

        ' The font size is 220 up to a scaleFactor of 0.04 and shrinks in inverse proportion above
        ' it, truncated: scaleFactor 0.08 gives Fix(220*0.04/0.08)=110.
        OOMojiSize = 220
		If scaleFactor > 0.04 Then
			OOMojiSize = Fix(OOMojiSize * 0.04 / scaleFactor)
		End If
        mojiOOS = New Font("ＭＳ Ｐゴシック", OOMojiSize, FontStyle.Regular)

        Dim sf As New StringFormat()
        Dim sofuto As Pen
        sofuto = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
        Dim blueBrush As New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
        ' The Finally block disposes the font, pen, brush and format, including when an Exit Sub
        ' below leaves early.
        Try

		If Check枠組壁工法.Checked = False Then
			For S = 1 To 4
				DATAX(S) = Int(Val(ItijiData(KabeNumber, S)))
			Next S
			' The squares are drawn before the Y flip, each 160 units wide and centred on an
			' endpoint, (x1,y1) from columns 1–2 and (x2,y2) from columns 3–4.
			gM.FillRectangle(blueBrush, DATAX(1) - 80, DATAX(2) - 80, 160, 160)
			gM.FillRectangle(blueBrush, DATAX(3) - 80, DATAX(4) - 80, 160, 160)
		End If

        ' When Miman900Chk is False, a wall whose truncated length is under 899 gets no label
        ' unless DFRenkabe is set and RenkabeChk, given columns 0–4, 8 and 12, sets Renkabe; e.g.
        ' (0,0)-(600,600) has length 848.5, truncated to 848, so it is filtered. These exits come
        ' before the Y flip, so gM's transform is untouched.
        If Miman900Chk = False Then
            SumSyahen = Fix(Sqrt((ItijiData(KabeNumber, 3) - ItijiData(KabeNumber, 1)) ^ 2 + (ItijiData(KabeNumber, 4) - ItijiData(KabeNumber, 2)) ^ 2))
            If SumSyahen < 899 Then
                If DFRenkabe = True Then
                    RenkabeDATAChk(0) = ItijiData(KabeNumber, 0)
                    RenkabeDATAChk(1) = ItijiData(KabeNumber, 1)
                    RenkabeDATAChk(2) = ItijiData(KabeNumber, 2)
                    RenkabeDATAChk(3) = ItijiData(KabeNumber, 3)
                    RenkabeDATAChk(4) = ItijiData(KabeNumber, 4)
                    RenkabeDATAChk(5) = ItijiData(KabeNumber, 8)
                    RenkabeDATAChk(6) = ItijiData(KabeNumber, 12)
                    Call RenkabeChk()
                    If Renkabe = False Then Exit Sub
                Else
                    Exit Sub
                End If
            End If
        End If
        ' Str gives no decimal point for a whole number, so 3 becomes "3.0" while 2.5 keeps its
        ' own text.
        If InStr(Str(ItijiData(KabeNumber, 9)), ".") = 0 Then
            Sa = Format(ItijiData(KabeNumber, 9), "0.0")
        Else
            Sa = ItijiData(KabeNumber, 9)
        End If
		' For type 30 the label gets the prefix "特" when column 15 is 0, or a letter from A for 1
		' to T for 20; any other value leaves it with no prefix.
		If ItijiData(KabeNumber, 10) = 30 Then
			If ItijiData(KabeNumber, 15) = 0 Then
				Sa = "特" & Sa
			Else
				If ItijiData(KabeNumber, 15) = 1 Then
					Sa = "A" & Sa
				End If
				If ItijiData(KabeNumber, 15) = 2 Then
					Sa = "B" & Sa
				End If
				If ItijiData(KabeNumber, 15) = 3 Then
					Sa = "C" & Sa
				End If
				If ItijiData(KabeNumber, 15) = 4 Then
					Sa = "D" & Sa
				End If
				If ItijiData(KabeNumber, 15) = 5 Then
					Sa = "E" & Sa
				End If
				If ItijiData(KabeNumber, 15) = 6 Then
					Sa = "F" & Sa
				End If
				If ItijiData(KabeNumber, 15) = 7 Then
					Sa = "G" & Sa
				End If
				If ItijiData(KabeNumber, 15) = 8 Then
					Sa = "H" & Sa
				End If
				If ItijiData(KabeNumber, 15) = 9 Then
					Sa = "I" & Sa
				End If
				If ItijiData(KabeNumber, 15) = 10 Then
					Sa = "J" & Sa
				End If
				If ItijiData(KabeNumber, 15) = 11 Then
					Sa = "K" & Sa
				End If
				If ItijiData(KabeNumber, 15) = 12 Then
					Sa = "L" & Sa
				End If
				If ItijiData(KabeNumber, 15) = 13 Then
					Sa = "M" & Sa
				End If
				If ItijiData(KabeNumber, 15) = 14 Then
					Sa = "N" & Sa
				End If
				If ItijiData(KabeNumber, 15) = 15 Then
					Sa = "O" & Sa
				End If
				If ItijiData(KabeNumber, 15) = 16 Then
					Sa = "P" & Sa
				End If
				If ItijiData(KabeNumber, 15) = 17 Then
					Sa = "Q" & Sa
				End If
				If ItijiData(KabeNumber, 15) = 18 Then
					Sa = "R" & Sa
				End If
				If ItijiData(KabeNumber, 15) = 19 Then
					Sa = "S" & Sa
				End If
				If ItijiData(KabeNumber, 15) = 20 Then
					Sa = "T" & Sa
				End If
			End If
		End If
        ' The Y flip makes text render upright, so every y below is negated; the matching call at
        ' the end restores gM.
        gM.ScaleTransform(1, -1)
        Dim extentOOS As SizeF = gM.MeasureString(Sa, mojiOOS, 3000, sf)

        ' Orientation 1: the text is centred on the midpoint x, and its box ends 50 units before
        ' -y4 in flipped space.
        If ItijiData(KabeNumber, 12) = 1 Then

            sngSizeX = (Val(ItijiData(KabeNumber, 1)) + Val(ItijiData(KabeNumber, 3))) / 2 - extentOOS.Width / 2
            wx = sngSizeX
            wy = -Val(ItijiData(KabeNumber, 4)) - 50 - extentOOS.Height
            gM.DrawString(Sa, mojiOOS, blueBrush, wx, wy)

        ElseIf ItijiData(KabeNumber, 12) = 2 Then

            ' With YkabeMojiHyojiChk, the text is rotated 90° about (x2, mid y) and centred along
            ' the wall, and the rotate and translate are undone in reverse order. Otherwise its
            ' right edge sits 50 units left of x2, about half a height from the mid y plus a
            ' 30-unit shift.
            If YkabeMojiHyojiChk = True Then
                sngSizeX = Val(ItijiData(KabeNumber, 3))
                wx = sngSizeX
                wy = -(Val(ItijiData(KabeNumber, 2)) + Val(ItijiData(KabeNumber, 4))) / 2
                gM.TranslateTransform(wx, wy)
                gM.RotateTransform(-90)
                gM.DrawString(Sa, mojiOOS, blueBrush, -extentOOS.Width / 2, -extentOOS.Height - 50)
                gM.RotateTransform(90)
                gM.TranslateTransform(-wx, -wy)

            Else
                sngSizeX = Int(Val(ItijiData(KabeNumber, 3)) - 50) - Math.Round(extentOOS.Width, 0)
                sngSizeA = -Int((Val(ItijiData(KabeNumber, 2)) + Val(ItijiData(KabeNumber, 4))) / 2) - 30 - Math.Round(extentOOS.Height / 2, 0)
                gM.DrawString(Sa, mojiOOS, blueBrush, sngSizeX, sngSizeA)
            End If
        ElseIf NanameMojiHyojiChk = True Then
            ' The slope angle is truncated to tenths of a degree, and angles between -45 and -90
            ' get 180 added: dx 1000 and dy -2000 give -63.4, which is drawn at 116.6.
            NanameDo = (Val(ItijiData(KabeNumber, 4)) - Val(ItijiData(KabeNumber, 2))) / (Val(ItijiData(KabeNumber, 3)) - Val(ItijiData(KabeNumber, 1)))
            NanameDo = Atan(NanameDo)
            NanameDo = Fix(NanameDo * 1800 / PI) / 10
            If NanameDo < -45 And NanameDo > -90 Then NanameDo = 180 + NanameDo
            wx = (Val(ItijiData(KabeNumber, 1)) + Val(ItijiData(KabeNumber, 3))) / 2
            wy = -(Val(ItijiData(KabeNumber, 2)) + Val(ItijiData(KabeNumber, 4))) / 2
            ' The rotation is about the wall midpoint, with the label centred and 50 units off the
            ' wall line; it is undone in reverse order.
            gM.TranslateTransform(wx, wy)
            gM.RotateTransform(-NanameDo)
            gM.DrawString(Sa, mojiOOS, blueBrush, -extentOOS.Width / 2, -extentOOS.Height - 50)
            gM.RotateTransform(NanameDo)
            gM.TranslateTransform(-wx, -wy)

        ElseIf ItijiData(KabeNumber, 12) = 3 Then
            ' Orientation 3: the right edge sits at mid x when y1<y2, otherwise the left edge
            ' does; both cases are 30 units plus a text height off the mid y.
            If ItijiData(KabeNumber, 2) < ItijiData(KabeNumber, 4) Then
                sngSizeX = (Val(ItijiData(KabeNumber, 1)) + Val(ItijiData(KabeNumber, 3))) / 2 - extentOOS.Width
                sngSizeA = -(Val(ItijiData(KabeNumber, 2)) + Val(ItijiData(KabeNumber, 4))) / 2 - 30 - extentOOS.Height
                gM.DrawString(Sa, mojiOOS, blueBrush, sngSizeX, sngSizeA)
            Else
                sngSizeX = (Val(ItijiData(KabeNumber, 1)) + Val(ItijiData(KabeNumber, 3))) / 2
                sngSizeA = -(Val(ItijiData(KabeNumber, 2)) + Val(ItijiData(KabeNumber, 4))) / 2 - 30 - extentOOS.Height
                gM.DrawString(Sa, mojiOOS, blueBrush, sngSizeX, sngSizeA)
            End If
        ElseIf ItijiData(KabeNumber, 12) = 4 Then
            ' Orientation 4: the right edge sits 50 units left of the midpoint, vertically
            ' near-centred with a 30-unit shift.
            sngSizeX = (Val(ItijiData(KabeNumber, 1)) + Val(ItijiData(KabeNumber, 3))) / 2 - 50 - extentOOS.Width
            sngSizeA = -(Val(ItijiData(KabeNumber, 2)) + Val(ItijiData(KabeNumber, 4))) / 2 - 30 - extentOOS.Height / 2
            gM.DrawString(Sa, mojiOOS, blueBrush, sngSizeX, sngSizeA)
        End If

        gM.ScaleTransform(1, -1)

        Finally
            blueBrush.Dispose()
            sofuto.Dispose()
            sf.Dispose()
            mojiOOS.Dispose()
        End Try
    End Sub
    Private Sub JUNKabeHasiraHyoji()

		Dim CNT, S As Integer
		Dim DATAX(4) As Integer

		If Check枠組壁工法.Checked = True Then
			Exit Sub
		End If

		' Rows 1 through LineCount are scanned, so zero returns before the brush is created.
		If LineCount = 0 Then
			Exit Sub
		End If

		Dim blueBrush As New SolidBrush(ColorTranslator.FromOle(RGB(255, 102, 0)))

        For CNT = 1 To LineCount
            ' Only rows on the current floor (column 8 equal to Kaisu) with type code 41 in column
            ' 0 are marked. Their endpoint columns 1–4 are truncated with Int and drawn as
            ' 160-unit orange squares on g rather than gM.
            If CadData(CNT, 8) = Kaisu And CadData(CNT, 0) = 41 Then
                For S = 1 To 4
                    DATAX(S) = Int(Val(CadData(CNT, S)))
                Next S
                g.FillRectangle(blueBrush, DATAX(1) - 80, DATAX(2) - 80, 160, 160)
                g.FillRectangle(blueBrush, DATAX(3) - 80, DATAX(4) - 80, 160, 160)
            End If
        Next CNT


    End Sub
End Class
