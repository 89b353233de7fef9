' Draws the CadData row at index KabeNumber onto the shared Graphics g in magenta, choosing shape
' and label from the row's type code in column 0. Columns 1–4 hold the segment's start and end
' X/Y, and columns 9, 10, 12 and 15 decide the label text and where it goes. For types 41 and 4, a
' length test and the helpers RenkabeChk2, RenkabeChk and KaikokabeTairyokuChk can end the routine
' after the shape is drawn but before its label. These helpers are fed through shared arrays and
' report back through shared flags. For types 13 and 14, every row with the same type and column-9
' value is drawn and labelled once at the centre of their joint bounding box. Labels are drawn
' inside a temporary Y flip that every path undoes, and the Finally block releases all GDI
' objects.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs g to be a live Graphics and KabeNumber to be a valid CadData row. Besides drawing, it
    ''' writes the shared fields SumSyahen, wxx1, wxx2, wyy1 and wyy2, the arrays RenkabeDATAChk and
    ''' JunkabeDATAChk, and column 7 of grouped rows.
    ''' </summary>
    Private Sub TansenSentakuHyoji()
        Dim kjFont As Font
        Dim SPen As Pen
        Dim gBrush As SolidBrush
        Dim kr As Rectangle
        Dim fmt As StringFormat
        Dim kSize As SizeF
        ' Slots 1–4 hold integer endpoint coordinates and slots 5–6 the perpendicular offset for
        ' diagonal segments; slot 0 is never read.
        Dim SENTEN(6) As Integer
        ' These are declared As Object, so the arithmetic on them below is resolved at run time on
        ' the boxed Double values.
        Dim SENTENwk As Object
        Dim SENTENwkX As Object
        Dim SENTENwkY As Object
        Dim mojiB As String
        Dim FmojiX As Single
        Dim FmojiY As Single
        Dim kakudo As Double

        Dim i, fontSize As Integer


        ' Starts empty so that any path below that never assigns a label measures and draws an
        ' empty string instead of failing.
        mojiB = ""

        ' RGB gives an OLE colour value that ColorTranslator.FromOle turns into a Color; the pen
        ' and brush use the same magenta so lines, squares and text match.
        SPen = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
        gBrush = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))

        ' The base size is 220 while scaleFactor is 0.04 or less; above that it shrinks in inverse
        ' proportion, e.g. scaleFactor 0.08 gives Fix(220*0.04/0.08) = 110 and 0.1 gives 88.
        fontSize = 220
        If scaleFactor > 0.04 Then
            fontSize = Fix(fontSize * 0.04 / scaleFactor)
        End If
        ' The font is created before the Try, so the Finally block can dispose it on every exit,
        ' including the early Exit Sub returns.
        kjFont = New Font("ＭＳ Ｐゴシック", fontSize, FontStyle.Regular)
        fmt = New StringFormat
        Try
        SPen.DashStyle = Drawing2D.DashStyle.Solid

        ' Type 41 draws a dashed line offset 80 units from the segment and a filled 160×160 square
        ' on each endpoint. It then applies the length and helper gates, and only rows that pass
        ' get a one-character label.
        If CadData(KabeNumber, 0) = 41 Then
            SPen.DashStyle = Drawing2D.DashStyle.Dash

            For i = 1 To 4
                SENTEN(i) = Int(Val(CadData(KabeNumber, i)))
            Next


            ' Axis-aligned segments get a fixed shift: +80 in X when both X values match, −80 in Y
            ' when both Y values match. A zero-length segment takes the first branch, so the
            ' division below never sees a zero length.
            If CadData(KabeNumber, 1) = CadData(KabeNumber, 3) Then
                g.DrawLine(SPen, SENTEN(1) + 80, SENTEN(2), SENTEN(3) + 80, SENTEN(4))
            ElseIf CadData(KabeNumber, 2) = CadData(KabeNumber, 4) Then
                g.DrawLine(SPen, SENTEN(1), SENTEN(2) - 80, SENTEN(3), SENTEN(4) - 80)
            Else
                ' Diagonal case: (dX, dY) is scaled to length 80 and turned 90 degrees as (−dY,
                ' +dX). For (0,0)→(300,400), dX=−300, dY=−400, the factor is 80/500 = 0.16,
                ' SENTEN(5)=−48 and SENTEN(6)=−64. The line is therefore shifted by (+64, −48).
                SENTENwkX = Val(CadData(KabeNumber, 1)) - Val(CadData(KabeNumber, 3))
                SENTENwkY = Val(CadData(KabeNumber, 2)) - Val(CadData(KabeNumber, 4))
                SENTENwk = (80 / Math.Sqrt(SENTENwkX ^ 2 + SENTENwkY ^ 2))
                SENTEN(5) = CInt(SENTENwkX * SENTENwk)
                SENTEN(6) = CInt(SENTENwkY * SENTENwk)
                g.DrawLine(SPen, SENTEN(1) - SENTEN(6), SENTEN(2) + SENTEN(5), SENTEN(3) - SENTEN(6), SENTEN(4) + SENTEN(5))
            End If


            ' Each square spans ±80 around its endpoint, so it is centred on that point.
            g.FillRectangle(gBrush, SENTEN(1) - 80, SENTEN(2) - 80, 160, 160)
            g.FillRectangle(gBrush, SENTEN(3) - 80, SENTEN(4) - 80, 160, 160)


            SPen.DashStyle = Drawing2D.DashStyle.Solid
            ' CheckSyahen
            SumSyahen = Fix(Math.Sqrt((CadData(KabeNumber, 3) - CadData(KabeNumber, 1)) ^ 2 + (CadData(KabeNumber, 4) - CadData(KabeNumber, 2)) ^ 2))
            ' SumSyahen is the segment length, truncated, from the line above. Rows with column 9
            ' above 1 keep a label only when it lies between 899 and 2001. For example,
            ' (0,0)→(600,800) has length 1000 and continues, while (0,0)→(300,400) has length 500
            ' and returns with only the shape drawn.
            If CadData(KabeNumber, 9) > 1 Then
                If SumSyahen < 899 Then
                    Exit Sub
                ElseIf SumSyahen > 2001 Then
                    Exit Sub
                End If
            Else
                ' Other rows are length-checked only while Miman900Chk is False. A row shorter
                ' than 899 then stops here unless DFRenkabe is set and RenkabeChk2 leaves Renkabe
                ' True.
                If Miman900Chk = False Then
                    If SumSyahen < 899 Then
                        If DFRenkabe Then
                            ' The shared array is filled from columns 0–4, 8 and 12 right before
                            ' the parameterless RenkabeChk2 call, which reads no arguments.
                            RenkabeDATAChk(0) = CadData(KabeNumber, 0)
                            RenkabeDATAChk(1) = CadData(KabeNumber, 1)
                            RenkabeDATAChk(2) = CadData(KabeNumber, 2)
                            RenkabeDATAChk(3) = CadData(KabeNumber, 3)
                            RenkabeDATAChk(4) = CadData(KabeNumber, 4)
                            RenkabeDATAChk(5) = CadData(KabeNumber, 8)
                            RenkabeDATAChk(6) = CadData(KabeNumber, 12)
                            RenkabeChk2()

                            If Renkabe = False Then Exit Sub
                        Else
                            Exit Sub
                        End If
                    End If
                End If
            End If

            'CheckKaiko
            If CadData(KabeNumber, 9) > 1 Then
                ' Rows with column 9 above 1 also go through KaikokabeTairyokuChk. The array is
                ' loaded as for the check above, plus column 9 in slot 7, and the label is drawn
                ' only if KaikokabeKeisanChk comes back True.
                JunkabeDATAChk(0) = CadData(KabeNumber, 0)
                JunkabeDATAChk(1) = CadData(KabeNumber, 1)
                JunkabeDATAChk(2) = CadData(KabeNumber, 2)
                JunkabeDATAChk(3) = CadData(KabeNumber, 3)
                JunkabeDATAChk(4) = CadData(KabeNumber, 4)
                JunkabeDATAChk(5) = CadData(KabeNumber, 8)
                JunkabeDATAChk(6) = CadData(KabeNumber, 12)
                JunkabeDATAChk(7) = CadData(KabeNumber, 9)
                KaikokabeTairyokuChk()
                If KaikokabeKeisanChk = False Then Exit Sub
            End If

            ' Every early return comes before this flip, so the Y axis is always restored by the
            ' matching flip at the end of the branch. While flipped, each Y passed to the drawing
            ' calls is negated so text comes out upright.
            g.ScaleTransform(1, -1) 'Y軸を反転（スクリーン座標に合わせる）

            ' Only column-9 values 1–5 pick a character; any other value leaves mojiB empty, so
            ' nothing is shown.
            If CadData(KabeNumber, 9) = 1 Then
                mojiB = "準"
            ElseIf CadData(KabeNumber, 9) = 2 Then
                mojiB = "戸"
            ElseIf CadData(KabeNumber, 9) = 3 Then
                mojiB = "大"
            ElseIf CadData(KabeNumber, 9) = 4 Then
                mojiB = "中"
            ElseIf CadData(KabeNumber, 9) = 5 Then
                mojiB = "小"
            End If
            ' The measured size, with width capped at 3000, is used below to centre or offset the
            ' text against the segment.
            kSize = g.MeasureString(mojiB, kjFont, 3000, fmt)

            If CadData(KabeNumber, 2) = CadData(KabeNumber, 4) Then   'YのStart座標,End座標が同じだったら水平線

                ' Horizontal segment: the text is centred on the midpoint X. Because of the flip,
                ' Y = −y2 + 100 puts the text's top edge 100 units toward smaller Y in the
                ' unflipped coordinates, so the text hangs on that side.
                FmojiX = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2 - (kSize.Width / 2)
                FmojiY = -(Val(CadData(KabeNumber, 4))) + 100

                g.DrawString(mojiB, kjFont, gBrush, FmojiX, FmojiY)
            ElseIf CadData(KabeNumber, 1) = CadData(KabeNumber, 3) Then '垂直線
                ' Vertical segment with YkabeMojiHyojiChk set: the origin moves to the midpoint on
                ' the line and the text is rotated −90 degrees. It is centred along the line and
                ' pushed 100 units off it.
                If YkabeMojiHyojiChk = True Then
                    FmojiX = Val(CadData(KabeNumber, 3))
                    FmojiY = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2

                    g.TranslateTransform(FmojiX, FmojiY)
                    g.RotateTransform(-90)
                    g.DrawString(mojiB, kjFont, gBrush, -kSize.Width / 2, 100)
                    ' The rotation and translation are undone in reverse order, so later drawing
                    ' and the final flip see the same transform as before.
                    g.RotateTransform(90)                       '文字の回転処理
                    g.TranslateTransform(-FmojiX, -FmojiY)
                Else
                    ' Unrotated vertical label: the text's left edge sits 100 units right of the
                    ' line and the text is centred on the segment's Y midpoint.
                    FmojiX = Int(Val(CadData(KabeNumber, 3)) + 100)
                    FmojiY = -Int((Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2) - Math.Round(kSize.Height / 2, 0)

                    g.DrawString(mojiB, kjFont, gBrush, FmojiX, FmojiY)
                End If
            Else
                If NanameMojiHyojiChk = True Then
                    ' Segments reaching here are neither vertical nor horizontal, so the slope's
                    ' denominator is never zero.
                    kakudo = (Val(CadData(KabeNumber, 4)) - Val(CadData(KabeNumber, 2))) / (Val(CadData(KabeNumber, 3)) - Val(CadData(KabeNumber, 1)))
                    kakudo = Math.Atan(kakudo)
                    ' Radians are turned into degrees truncated to tenths, e.g. slope 0.5 gives
                    ' atan = 0.46365 rad, so 0.46365*1800/π = 265.65, Fix gives 265 and the result
                    ' is 26.5 degrees.
                    kakudo = Fix(kakudo * 1800 / Math.PI) / 10

                    ' Math.Atan returns only values between −90 and 90 degrees; steep falling
                    ' lines such as −60 become 120, so their text reads along the line from the
                    ' other end.
                    If kakudo < -45 And kakudo > -90 Then
                        kakudo = 180 + kakudo
                    End If

                    FmojiX = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2
                    FmojiY = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2

                    g.TranslateTransform(FmojiX, FmojiY)
                    ' The angle is negated because the Y axis is flipped, so the text still
                    ' follows the segment's slope in the original coordinates.
                    g.RotateTransform(-kakudo)
                    g.DrawString(mojiB, kjFont, gBrush, -kSize.Width / 2, 100)
                    g.RotateTransform(kakudo)                       '文字の回転処理
                    g.TranslateTransform(-FmojiX, -FmojiY)
                Else
                    ' With column 12 equal to 3, both branches put the text centred on the
                    ' midpoint X and shift it half the text height from the midpoint Y.
                    If CadData(KabeNumber, 12) = 3 Then '上辺
                        If CadData(KabeNumber, 2) < CadData(KabeNumber, 4) Then
                            FmojiX = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2 - (kSize.Width / 2)
                            FmojiY = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2 + (kSize.Height / 2)

                            g.DrawString(mojiB, kjFont, gBrush, FmojiX, FmojiY)
                        Else
                            FmojiX = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2 - (kSize.Width / 2)
                            FmojiY = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2 + (kSize.Height / 2)

                            g.DrawString(mojiB, kjFont, gBrush, FmojiX, FmojiY)
                        End If
                    ElseIf CadData(KabeNumber, 12) = 4 Then '下辺
                        ' With column 12 equal to 4, the text's left edge sits 100 units right of
                        ' the midpoint and the text is centred vertically on it. Other column-12
                        ' values draw no label for diagonal segments.
                        FmojiX = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2 + 100
                        FmojiY = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2 - (kSize.Height / 2)

                        g.DrawString(mojiB, kjFont, gBrush, FmojiX, FmojiY)
                    End If

                End If
            End If

            ' This second flip cancels the one above, since flipping Y twice gives the identity.
            g.ScaleTransform(1, -1) 'Y軸を反転（スクリーン座標に合わせる）
        ElseIf CadData(KabeNumber, 0) = 12 Then

            ' Type 12 draws a 50-wide line plus a 150×150 circle beyond each endpoint.
            For i = 1 To 4
                SENTEN(i) = Int(Val(CadData(KabeNumber, i)))
            Next
            SPen.Width = 50
            g.DrawLine(SPen, SENTEN(1), SENTEN(2), SENTEN(3), SENTEN(4))
            ' Each ellipse's top-left is offset so its centre sits 53 units in X and 22 units in Y
            ' outward past its endpoint. For x1<x3 and y1<y2, the centres are (x1−53, y1−22) and
            ' (x3+53, y4+22). Segments with equal X or equal Y values match no case and get no
            ' circles.
            If CadData(KabeNumber, 1) < CadData(KabeNumber, 3) And CadData(KabeNumber, 2) < CadData(KabeNumber, 4) Then
                g.DrawEllipse(SPen, SENTEN(1) - 128, SENTEN(2) - 97, 150, 150)
                g.DrawEllipse(SPen, SENTEN(3) - 22, SENTEN(4) - 53, 150, 150)
            ElseIf CadData(KabeNumber, 1) < CadData(KabeNumber, 3) And CadData(KabeNumber, 2) > CadData(KabeNumber, 4) Then
                g.DrawEllipse(SPen, SENTEN(1) - 128, SENTEN(2) - 53, 150, 150)
                g.DrawEllipse(SPen, SENTEN(3) - 22, SENTEN(4) - 97, 150, 150)
            ElseIf CadData(KabeNumber, 1) > CadData(KabeNumber, 3) And CadData(KabeNumber, 2) < CadData(KabeNumber, 4) Then
                g.DrawEllipse(SPen, SENTEN(1) - 22, SENTEN(2) - 97, 150, 150)
                g.DrawEllipse(SPen, SENTEN(3) - 128, SENTEN(4) - 53, 150, 150)
            ElseIf CadData(KabeNumber, 1) > CadData(KabeNumber, 3) And CadData(KabeNumber, 2) > CadData(KabeNumber, 4) Then
                g.DrawEllipse(SPen, SENTEN(1) - 22, SENTEN(2) - 53, 150, 150)
                g.DrawEllipse(SPen, SENTEN(3) - 128, SENTEN(4) - 97, 150, 150)
            End If


        ElseIf CadData(KabeNumber, 0) = 13 Then '軸線
            SPen.Width = 80
            Dim DATAkai As Integer
            Dim dCnt As Integer
            dCnt = 0
            ' This scans every row from 1 to LineCount. Rows of type 13 with the same column 9 as
            ' the current row are drawn together, and the bounding box of all of them is gathered.
            For DATAkai = 1 To LineCount
                If CadData(DATAkai, 0) = 13 And CadData(DATAkai, 9) = CadData(KabeNumber, 9) Then
                    ' Column 7 of each drawn row is overwritten with 5 in the shared data, not
                    ' just in a local copy.
                    CadData(DATAkai, 7) = 5  '図面有無チェック用

                    For i = 1 To 4
                        SENTEN(i) = Int(Val(CadData(DATAkai, i)))
                    Next
                    g.DrawLine(SPen, SENTEN(1), SENTEN(2), SENTEN(3), SENTEN(4))

                    ' dCnt marks the first match, which seeds wxx1/wxx2 and wyy1/wyy2 with that
                    ' row's sorted X and Y. Later matches only widen the box.
                    If dCnt = 0 Then
                        If Val(CadData(DATAkai, 1)) <= Val(CadData(DATAkai, 3)) Then
                            wxx1 = Val(CadData(DATAkai, 1))
                            wxx2 = Val(CadData(DATAkai, 3))
                        Else
                            wxx2 = Val(CadData(DATAkai, 1))
                            wxx1 = Val(CadData(DATAkai, 3))
                        End If
                        If Val(CadData(DATAkai, 2)) <= Val(CadData(DATAkai, 4)) Then
                            wyy1 = Val(CadData(DATAkai, 2))
                            wyy2 = Val(CadData(DATAkai, 4))
                        Else
                            wyy2 = Val(CadData(DATAkai, 2))
                            wyy1 = Val(CadData(DATAkai, 4))
                        End If
                        dCnt = 1
                    Else
                        ' Each later row's endpoints are ordered first, so its smaller value can
                        ' lower the minimum and its larger value can raise the maximum.
                        If Val(CadData(DATAkai, 1)) <= Val(CadData(DATAkai, 3)) Then
                            If wxx1 > Val(CadData(DATAkai, 1)) Then wxx1 = Val(CadData(DATAkai, 1))
                            If wxx2 < Val(CadData(DATAkai, 3)) Then wxx2 = Val(CadData(DATAkai, 3))
                        Else
                            If wxx1 > Val(CadData(DATAkai, 3)) Then wxx1 = Val(CadData(DATAkai, 3))
                            If wxx2 < Val(CadData(DATAkai, 1)) Then wxx2 = Val(CadData(DATAkai, 1))
                        End If
                        If Val(CadData(DATAkai, 2)) <= Val(CadData(DATAkai, 4)) Then
                            If wyy1 > Val(CadData(DATAkai, 2)) Then wyy1 = Val(CadData(DATAkai, 2))
                            If wyy2 < Val(CadData(DATAkai, 4)) Then wyy2 = Val(CadData(DATAkai, 4))
                        Else
                            If wyy1 > Val(CadData(DATAkai, 4)) Then wyy1 = Val(CadData(DATAkai, 4))
                            If wyy2 < Val(CadData(DATAkai, 2)) Then wyy2 = Val(CadData(DATAkai, 2))
                        End If
                    End If
                    ' The label comes from column 10 of the last matching row with a value from 1
                    ' to 26, since each assignment overwrites the previous one. The value 21
                    ' clears the label, and other values keep whatever an earlier row set.
                    If CadData(DATAkai, 10) = 1 Then mojiB = "①"
                    If CadData(DATAkai, 10) = 2 Then mojiB = "②"
                    If CadData(DATAkai, 10) = 3 Then mojiB = "③"
                    If CadData(DATAkai, 10) = 4 Then mojiB = "④"
                    If CadData(DATAkai, 10) = 5 Then mojiB = "⑤"
                    If CadData(DATAkai, 10) = 6 Then mojiB = "⑥"
                    If CadData(DATAkai, 10) = 7 Then mojiB = "⑦"
                    If CadData(DATAkai, 10) = 8 Then mojiB = "⑧"
                    If CadData(DATAkai, 10) = 9 Then mojiB = "⑨"
                    If CadData(DATAkai, 10) = 10 Then mojiB = "⑩"
                    If CadData(DATAkai, 10) = 11 Then mojiB = "⑪"
                    If CadData(DATAkai, 10) = 12 Then mojiB = "⑫"
                    If CadData(DATAkai, 10) = 13 Then mojiB = "⑬"
                    If CadData(DATAkai, 10) = 14 Then mojiB = "⑭"
                    If CadData(DATAkai, 10) = 15 Then mojiB = "⑮"
                    If CadData(DATAkai, 10) = 16 Then mojiB = "⑯"
                    If CadData(DATAkai, 10) = 17 Then mojiB = "⑰"
                    If CadData(DATAkai, 10) = 18 Then mojiB = "⑱"
                    If CadData(DATAkai, 10) = 19 Then mojiB = "⑲"
                    If CadData(DATAkai, 10) = 20 Then mojiB = "⑳"
                    If CadData(DATAkai, 10) = 21 Then mojiB = ""
                    If CadData(DATAkai, 10) = 22 Then mojiB = "41"
                    If CadData(DATAkai, 10) = 23 Then mojiB = "42"
                    If CadData(DATAkai, 10) = 24 Then mojiB = "43"
                    If CadData(DATAkai, 10) = 25 Then mojiB = "44"
                    If CadData(DATAkai, 10) = 26 Then mojiB = "45"

                End If
            Next
            ' The group label uses a base of 500, scaled like the other labels, e.g. scaleFactor
            ' 0.1 gives Fix(500*0.04/0.1) = 200.
            fontSize = 500
            If scaleFactor > 0.04 Then
                fontSize = Fix(fontSize * 0.04 / scaleFactor)
            End If
            ' The old font is disposed before the variable is overwritten; otherwise that GDI
            ' object would be left for the finalizer.
            kjFont.Dispose() : kjFont = New Font("ＭＳ ゴシック", fontSize, FontStyle.Bold)
            g.ScaleTransform(1, -1) 'Y軸を反転（スクリーン座標に合わせる）
            kSize = g.MeasureString(mojiB, kjFont, 5000, fmt)
            ' The text is centred on the bounding-box centre in both axes, with Y negated for the
            ' flipped axis.
            FmojiX = Int((Val(wxx1) + Val(wxx2)) / 2 - Math.Round(kSize.Width / 2, 0))
            FmojiY = -Int((Val(wyy1) + Val(wyy2)) / 2) - Math.Round(kSize.Height / 2, 0)
            g.DrawString(mojiB, kjFont, gBrush, FmojiX, FmojiY)
            g.ScaleTransform(1, -1) 'Y軸を反転（スクリーン座標に合わせる）
            ' This is replaced once more so that the Finally block disposes the font that is
            ' current at exit.
            kjFont.Dispose() : kjFont = New Font("ＭＳ ゴシック", fontSize, FontStyle.Regular)

        ElseIf CadData(KabeNumber, 0) = 14 Then '基準線
            SPen.Width = 80
            Dim DATAkai As Integer
            Dim dCnt As Integer
            dCnt = 0
            ' Type 14 repeats the group drawing and bounding box of type 13, but the label is the
            ' raw text from column 5.
            For DATAkai = 1 To LineCount
                If CadData(DATAkai, 0) = 14 And CadData(DATAkai, 9) = CadData(KabeNumber, 9) Then
                    CadData(DATAkai, 7) = 5  '図面有無チェック用

                    For i = 1 To 4
                        SENTEN(i) = Int(Val(CadData(DATAkai, i)))
                    Next
                    g.DrawLine(SPen, SENTEN(1), SENTEN(2), SENTEN(3), SENTEN(4))

                    If dCnt = 0 Then
                        If Val(CadData(DATAkai, 1)) <= Val(CadData(DATAkai, 3)) Then
                            wxx1 = Val(CadData(DATAkai, 1))
                            wxx2 = Val(CadData(DATAkai, 3))
                        Else
                            wxx2 = Val(CadData(DATAkai, 1))
                            wxx1 = Val(CadData(DATAkai, 3))
                        End If
                        If Val(CadData(DATAkai, 2)) <= Val(CadData(DATAkai, 4)) Then
                            wyy1 = Val(CadData(DATAkai, 2))
                            wyy2 = Val(CadData(DATAkai, 4))
                        Else
                            wyy2 = Val(CadData(DATAkai, 2))
                            wyy1 = Val(CadData(DATAkai, 4))
                        End If
                        dCnt = 1
                    Else
                        If Val(CadData(DATAkai, 1)) <= Val(CadData(DATAkai, 3)) Then
                            If wxx1 > Val(CadData(DATAkai, 1)) Then wxx1 = Val(CadData(DATAkai, 1))
                            If wxx2 < Val(CadData(DATAkai, 3)) Then wxx2 = Val(CadData(DATAkai, 3))
                        Else
                            If wxx1 > Val(CadData(DATAkai, 3)) Then wxx1 = Val(CadData(DATAkai, 3))
                            If wxx2 < Val(CadData(DATAkai, 1)) Then wxx2 = Val(CadData(DATAkai, 1))
                        End If
                        If Val(CadData(DATAkai, 2)) <= Val(CadData(DATAkai, 4)) Then
                            If wyy1 > Val(CadData(DATAkai, 2)) Then wyy1 = Val(CadData(DATAkai, 2))
                            If wyy2 < Val(CadData(DATAkai, 4)) Then wyy2 = Val(CadData(DATAkai, 4))
                        Else
                            If wyy1 > Val(CadData(DATAkai, 4)) Then wyy1 = Val(CadData(DATAkai, 4))
                            If wyy2 < Val(CadData(DATAkai, 2)) Then wyy2 = Val(CadData(DATAkai, 2))
                        End If
                    End If
                    ' The last matching row's column 5 becomes the label, even if it is empty.
                    mojiB = CadData(DATAkai, 5)
                End If
            Next
            fontSize = 500
            If scaleFactor > 0.04 Then
                fontSize = Fix(fontSize * 0.04 / scaleFactor)
            End If
            kjFont.Dispose() : kjFont = New Font("ＭＳ ゴシック", fontSize, FontStyle.Bold)
            g.ScaleTransform(1, -1) 'Y軸を反転（スクリーン座標に合わせる）
            kSize = g.MeasureString(mojiB, kjFont, 5000, fmt)
            FmojiX = Int((Val(wxx1) + Val(wxx2)) / 2 - Math.Round(kSize.Width / 2, 0))
            FmojiY = -Int((Val(wyy1) + Val(wyy2)) / 2) - Math.Round(kSize.Height / 2, 0)
            g.DrawString(mojiB, kjFont, gBrush, FmojiX, FmojiY)
            g.ScaleTransform(1, -1) 'Y軸を反転（スクリーン座標に合わせる）
            kjFont.Dispose() : kjFont = New Font("ＭＳ ゴシック", fontSize, FontStyle.Regular)
        ElseIf CadData(KabeNumber, 0) = 1 Then
            ' Type 1 is a plain 80-wide solid line with no label.
            SPen.Width = 80
            For i = 1 To 4
                SENTEN(i) = Int(Val(CadData(KabeNumber, i)))
            Next
            g.DrawLine(SPen, SENTEN(1), SENTEN(2), SENTEN(3), SENTEN(4))

        ElseIf CadData(KabeNumber, 0) = 4 Then

            ' With the check box ticked, the segment is drawn as the outline of a band 150 units
            ' wide instead of a thick line.
            If Check枠組壁工法.Checked = True Then
                SPen.Width = 40

                If CadData(KabeNumber, 1) = CadData(KabeNumber, 3) Then
                    ' For a vertical segment, the rectangle is centred on the line's X, spanning
                    ' ±75.
                    kr.X = Int(Val(CadData(KabeNumber, 1)) - 75)
                    kr.Y = Int(Math.Min(Val(CadData(KabeNumber, 2)), Val(CadData(KabeNumber, 4))))
                    kr.Width = 150
                    ' The height is the absolute length, and the top edge is the
                    ' smaller of the two Y values.
                    kr.Height = Int(Math.Abs(Val(CadData(KabeNumber, 2)) - Val(CadData(KabeNumber, 4))))
                    g.DrawRectangle(SPen, kr)
                ElseIf CadData(KabeNumber, 2) = CadData(KabeNumber, 4) Then
                    ' For a horizontal segment, the rectangle spans ±75 around the line's Y; the
                    ' left edge and width come from the smaller X and the absolute X difference.
                    kr.X = Int(Math.Min(Val(CadData(KabeNumber, 1)), Val(CadData(KabeNumber, 3))))
                    kr.Y = Int(Val(CadData(KabeNumber, 2)) - 75)
                    kr.Width = Int(Math.Abs(Val(CadData(KabeNumber, 1)) - Val(CadData(KabeNumber, 3))))
                    kr.Height = 150
                    g.DrawRectangle(SPen, kr)
                Else
                    SENTENwkX = Val(CadData(KabeNumber, 1)) - Val(CadData(KabeNumber, 3))
                    SENTENwkY = Val(CadData(KabeNumber, 2)) - Val(CadData(KabeNumber, 4))
                    ' As in the type 41 case, but the perpendicular has length 75, half the band
                    ' width.
                    SENTENwk = (75 / Math.Sqrt(SENTENwkX ^ 2 + SENTENwkY ^ 2))
                    For i = 1 To 4
                        SENTEN(i) = Int(Val(CadData(KabeNumber, i)))
                    Next

                    ' Int rounds down, not toward zero. For (0,0)→(300,400) the factor is 0.15,
                    ' SENTEN(5)=−45 and SENTEN(6)=−60, so the two side lines are shifted by (−60,
                    ' +45) and (+60, −45).
                    SENTEN(5) = Int(SENTENwkX * SENTENwk)
                    SENTEN(6) = Int(SENTENwkY * SENTENwk)
                    g.DrawLine(SPen, SENTEN(1) + SENTEN(6), SENTEN(2) - SENTEN(5), SENTEN(3) + SENTEN(6), SENTEN(4) - SENTEN(5))
                    g.DrawLine(SPen, SENTEN(1) - SENTEN(6), SENTEN(2) + SENTEN(5), SENTEN(3) - SENTEN(6), SENTEN(4) + SENTEN(5))

                    ' These two lines close the band across each endpoint, joining the ends of the
                    ' side lines.
                    g.DrawLine(SPen, SENTEN(1) + SENTEN(6), SENTEN(2) - SENTEN(5), SENTEN(1) - SENTEN(6), SENTEN(2) + SENTEN(5))
                    g.DrawLine(SPen, SENTEN(3) + SENTEN(6), SENTEN(4) - SENTEN(5), SENTEN(3) - SENTEN(6), SENTEN(4) + SENTEN(5))

                End If
            Else
                ' Without the check box, the shape matches type 41 but uses a solid 80-wide line
                ' on the segment itself with the same endpoint squares.
                For i = 1 To 4
                    SENTEN(i) = Int(Val(CadData(KabeNumber, i)))
                Next
                SPen.Width = 80

                g.DrawLine(SPen, SENTEN(1), SENTEN(2), SENTEN(3), SENTEN(4))
                g.FillRectangle(gBrush, SENTEN(1) - 80, SENTEN(2) - 80, 160, 160)
                g.FillRectangle(gBrush, SENTEN(3) - 80, SENTEN(4) - 80, 160, 160)
            End If

            ' Unlike type 41, this length check ignores column 9 and calls RenkabeChk instead of
            ' RenkabeChk2; short rows return unless that call leaves Renkabe True.
            If Miman900Chk = False Then
                SumSyahen = Fix(Math.Sqrt((CadData(KabeNumber, 3) - CadData(KabeNumber, 1)) ^ 2 + (CadData(KabeNumber, 4) - CadData(KabeNumber, 2)) ^ 2))
                If SumSyahen < 899 Then
                    If DFRenkabe Then
                        RenkabeDATAChk(0) = CadData(KabeNumber, 0)
                        RenkabeDATAChk(1) = CadData(KabeNumber, 1)
                        RenkabeDATAChk(2) = CadData(KabeNumber, 2)
                        RenkabeDATAChk(3) = CadData(KabeNumber, 3)
                        RenkabeDATAChk(4) = CadData(KabeNumber, 4)
                        RenkabeDATAChk(5) = CadData(KabeNumber, 8)
                        RenkabeDATAChk(6) = CadData(KabeNumber, 12)
                        RenkabeChk()
                        If Renkabe = False Then Exit Sub
                    Else
                        Exit Sub
                    End If
                End If
            End If

            'Mojihyoji
            If InStr(Str(CadData(KabeNumber, 9)), ".") = 0 Then
                ' Str always writes a '.' for decimals. Whole values get one decimal place here,
                ' so 2 becomes "2.0", while values such as 2.5 are used as they are.
                mojiB = Format(CadData(KabeNumber, 9), "0.0")
            Else
                mojiB = CadData(KabeNumber, 9)
            End If

            ' Column 10 equal to 30 puts a prefix before the value: column 15 = 0 gives "特", and
            ' 1–20 give the letters A–T. For example, column 15 = 3 with column 9 = 2 gives
            ' "C2.0". Other column-15 values add no prefix.
            If CadData(KabeNumber, 10) = 30 Then
                If CadData(KabeNumber, 15) = 0 Then
                    mojiB = "特" & mojiB
                Else
                    If CadData(KabeNumber, 15) = 1 Then
                        mojiB = "A" & mojiB
                    End If
                    If CadData(KabeNumber, 15) = 2 Then
                        mojiB = "B" & mojiB
                    End If
                    If CadData(KabeNumber, 15) = 3 Then
                        mojiB = "C" & mojiB
                    End If
                    If CadData(KabeNumber, 15) = 4 Then
                        mojiB = "D" & mojiB
                    End If
                    If CadData(KabeNumber, 15) = 5 Then
                        mojiB = "E" & mojiB
                    End If
                    If CadData(KabeNumber, 15) = 6 Then
                        mojiB = "F" & mojiB
                    End If
                    If CadData(KabeNumber, 15) = 7 Then
                        mojiB = "G" & mojiB
                    End If
                    If CadData(KabeNumber, 15) = 8 Then
                        mojiB = "H" & mojiB
                    End If
                    If CadData(KabeNumber, 15) = 9 Then
                        mojiB = "I" & mojiB
                    End If
                    If CadData(KabeNumber, 15) = 10 Then
                        mojiB = "J" & mojiB
                    End If
                    If CadData(KabeNumber, 15) = 11 Then
                        mojiB = "K" & mojiB
                    End If
                    If CadData(KabeNumber, 15) = 12 Then
                        mojiB = "L" & mojiB
                    End If
                    If CadData(KabeNumber, 15) = 13 Then
                        mojiB = "M" & mojiB
                    End If
                    If CadData(KabeNumber, 15) = 14 Then
                        mojiB = "N" & mojiB
                    End If
                    If CadData(KabeNumber, 15) = 15 Then
                        mojiB = "O" & mojiB
                    End If
                    If CadData(KabeNumber, 15) = 16 Then
                        mojiB = "P" & mojiB
                    End If
                    If CadData(KabeNumber, 15) = 17 Then
                        mojiB = "Q" & mojiB
                    End If
                    If CadData(KabeNumber, 15) = 18 Then
                        mojiB = "R" & mojiB
                    End If
                    If CadData(KabeNumber, 15) = 19 Then
                        mojiB = "S" & mojiB
                    End If
                    If CadData(KabeNumber, 15) = 20 Then
                        mojiB = "T" & mojiB
                    End If
                End If


            ElseIf 仕様番号表示ToolStripMenuItem.Checked Then
                ' When the menu item is checked, and column 10 is not 30, a circled number is
                ' added after the value, taken from the table for the exact column-9 value. For
                ' example, column 9 = 2.5 with column 10 = 7 gives "2.5③". Pairs not listed add
                ' nothing.
                If Val(CadData(KabeNumber, 9)) = 1.0# Then

                    If CadData(KabeNumber, 10) = 1 Or CadData(KabeNumber, 10) = 2 Then
                        mojiB = mojiB & "①"
                    ElseIf CadData(KabeNumber, 10) = 4 Then
                        mojiB = mojiB & "②"
                    End If

                ElseIf Val(CadData(KabeNumber, 9)) = 1.5 Then

                    If CadData(KabeNumber, 10) = 1 Or CadData(KabeNumber, 10) = 2 Then
                        mojiB = mojiB & "①"
                    ElseIf CadData(KabeNumber, 10) = 4 Then
                        mojiB = mojiB & "②"
                    ElseIf CadData(KabeNumber, 10) = 5 Or CadData(KabeNumber, 10) = 6 Then
                        mojiB = mojiB & "③"
                    ElseIf CadData(KabeNumber, 10) = 8 Then
                        mojiB = mojiB & "④"
                    End If

                ElseIf Val(CadData(KabeNumber, 9)) = 2 Then

                    If CadData(KabeNumber, 10) = 1 Or CadData(KabeNumber, 10) = 2 Then
                        mojiB = mojiB & "①"
                    ElseIf CadData(KabeNumber, 10) = 3 Then
                        mojiB = mojiB & "②"
                    ElseIf CadData(KabeNumber, 10) = 4 Then
                        mojiB = mojiB & "③"
                    ElseIf CadData(KabeNumber, 10) = 5 Or CadData(KabeNumber, 10) = 6 Then
                        mojiB = mojiB & "④"
                    ElseIf CadData(KabeNumber, 10) = 8 Then
                        mojiB = mojiB & "⑤"
                    End If

                ElseIf Val(CadData(KabeNumber, 9)) = 2.5 Then

                    If CadData(KabeNumber, 10) = 4 Then
                        mojiB = mojiB & "①"
                    ElseIf CadData(KabeNumber, 10) = 5 Or CadData(KabeNumber, 10) = 6 Then
                        mojiB = mojiB & "②"
                    ElseIf CadData(KabeNumber, 10) = 7 Then
                        mojiB = mojiB & "③"
                    ElseIf CadData(KabeNumber, 10) = 8 Then
                        mojiB = mojiB & "④"
                    ElseIf CadData(KabeNumber, 10) = 9 Or CadData(KabeNumber, 10) = 10 Then
                        mojiB = mojiB & "⑤"
                    End If

                ElseIf Val(CadData(KabeNumber, 9)) = 3 Then

                    If CadData(KabeNumber, 10) = 1 Or CadData(KabeNumber, 10) = 2 Then
                        mojiB = mojiB & "①"
                    ElseIf CadData(KabeNumber, 10) = 3 Then
                        mojiB = mojiB & "②"
                    ElseIf CadData(KabeNumber, 10) = 4 Then
                        mojiB = mojiB & "③"
                    ElseIf CadData(KabeNumber, 10) = 8 Then
                        mojiB = mojiB & "④"
                    ElseIf CadData(KabeNumber, 10) = 9 Or CadData(KabeNumber, 10) = 10 Then
                        mojiB = mojiB & "⑤"
                    ElseIf CadData(KabeNumber, 10) = 12 Or CadData(KabeNumber, 10) = 13 Then
                        mojiB = mojiB & "⑥"
                    ElseIf CadData(KabeNumber, 10) = 14 Or CadData(KabeNumber, 10) = 15 Then
                        mojiB = mojiB & "⑦"
                    End If

                ElseIf Val(CadData(KabeNumber, 9)) = 3.5 Then

                    If CadData(KabeNumber, 10) = 5 Or CadData(KabeNumber, 10) = 6 Then
                        mojiB = mojiB & "①"
                    ElseIf CadData(KabeNumber, 10) = 7 Then
                        mojiB = mojiB & "②"
                    ElseIf CadData(KabeNumber, 10) = 8 Then
                        mojiB = mojiB & "③"
                    ElseIf CadData(KabeNumber, 10) = 9 Or CadData(KabeNumber, 10) = 10 Then
                        mojiB = mojiB & "④"
                    ElseIf CadData(KabeNumber, 10) = 12 Or CadData(KabeNumber, 10) = 13 Then
                        mojiB = mojiB & "⑤"
                    ElseIf CadData(KabeNumber, 10) = 14 Or CadData(KabeNumber, 10) = 15 Then
                        mojiB = mojiB & "⑥"
                    ElseIf CadData(KabeNumber, 10) = 16 Or CadData(KabeNumber, 10) = 17 Then
                        mojiB = mojiB & "⑦"
                    ElseIf CadData(KabeNumber, 10) = 4 Then
                        mojiB = mojiB & "⑧"
                    End If

                ElseIf Val(CadData(KabeNumber, 9)) = 4 Then

                    If CadData(KabeNumber, 10) = 3 Then
                        mojiB = mojiB & "①"
                    ElseIf CadData(KabeNumber, 10) = 4 Then
                        mojiB = mojiB & "②"
                    ElseIf CadData(KabeNumber, 10) = 8 Then
                        mojiB = mojiB & "③"
                    ElseIf CadData(KabeNumber, 10) = 9 Or CadData(KabeNumber, 10) = 10 Then
                        mojiB = mojiB & "④"
                    ElseIf CadData(KabeNumber, 10) = 11 Then
                        mojiB = mojiB & "⑤"
                    ElseIf CadData(KabeNumber, 10) = 12 Or CadData(KabeNumber, 10) = 13 Then
                        mojiB = mojiB & "⑥"
                    ElseIf CadData(KabeNumber, 10) = 14 Or CadData(KabeNumber, 10) = 15 Then
                        mojiB = mojiB & "⑦"
                    ElseIf CadData(KabeNumber, 10) = 16 Or CadData(KabeNumber, 10) = 17 Then
                        mojiB = mojiB & "⑧"
                    End If

                ElseIf Val(CadData(KabeNumber, 9)) = 4.5 Then

                    If CadData(KabeNumber, 10) = 7 Then
                        mojiB = mojiB & "①"
                    ElseIf CadData(KabeNumber, 10) = 8 Then
                        mojiB = mojiB & "②"
                    ElseIf CadData(KabeNumber, 10) = 9 Or CadData(KabeNumber, 10) = 10 Then
                        mojiB = mojiB & "③"
                    ElseIf CadData(KabeNumber, 10) = 11 Then
                        mojiB = mojiB & "④"
                    ElseIf CadData(KabeNumber, 10) = 12 Or CadData(KabeNumber, 10) = 13 Then
                        mojiB = mojiB & "⑤"
                    End If

                ElseIf Val(CadData(KabeNumber, 9)) = 5 Then

                    If CadData(KabeNumber, 10) = 3 Then
                        mojiB = mojiB & "①"
                    ElseIf CadData(KabeNumber, 10) = 4 Then
                        mojiB = mojiB & "②"
                    ElseIf CadData(KabeNumber, 10) = 8 Then
                        mojiB = mojiB & "③"
                    ElseIf CadData(KabeNumber, 10) = 9 Or CadData(KabeNumber, 10) = 10 Then
                        mojiB = mojiB & "④"
                    ElseIf CadData(KabeNumber, 10) = 11 Then
                        mojiB = mojiB & "⑤"
                    ElseIf CadData(KabeNumber, 10) = 12 Or CadData(KabeNumber, 10) = 13 Then
                        mojiB = mojiB & "⑥"
                    ElseIf CadData(KabeNumber, 10) = 14 Or CadData(KabeNumber, 10) = 15 Then
                        mojiB = mojiB & "⑦"
                    ElseIf CadData(KabeNumber, 10) = 18 Then
                        mojiB = mojiB & "⑧"
                    End If

                End If
            End If


            ' The font is rebuilt at the same scaled 220 size; the earlier instance is disposed
            ' first.
            fontSize = 220
            If scaleFactor > 0.04 Then
                fontSize = Fix(fontSize * 0.04 / scaleFactor)
            End If
            kjFont.Dispose() : kjFont = New Font("ＭＳ Ｐゴシック", fontSize, FontStyle.Regular)

            ' As in the type 41 branch, no early return follows this flip, so the closing flip
            ' always runs.
            g.ScaleTransform(1, -1) 'Y軸を反転（スクリーン座標に合わせる）
            kSize = g.MeasureString(mojiB, kjFont, 3000, fmt)
            ' Column 12 = 1: the text is centred on the midpoint X. In unflipped coordinates its
            ' near edge lies 50 units beyond y4 toward larger Y, the opposite side from the type
            ' 41 horizontal label.
            If CadData(KabeNumber, 12) = 1 Then
                FmojiX = (Val(CadData(KabeNumber, 1)) + (Val(CadData(KabeNumber, 3)))) / 2 - (kSize.Width / 2)
                FmojiY = -(Val(CadData(KabeNumber, 4))) - 50 - kSize.Height
                g.DrawString(mojiB, kjFont, gBrush, FmojiX, FmojiY)
            ElseIf CadData(KabeNumber, 12) = 2 Then
                ' Column 12 = 2 with YkabeMojiHyojiChk: the text is rotated −90 degrees about the
                ' midpoint on the line.
                If YkabeMojiHyojiChk Then
                    FmojiX = Val(CadData(KabeNumber, 3))
                    FmojiY = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2

                    g.TranslateTransform(FmojiX, FmojiY)
                    g.RotateTransform(-90)                       '文字の回転処理
                    ' In the rotated frame, the text is centred along the line, with its far edge
                    ' 50 units off the line; this is the opposite side from the +100 offset used
                    ' for type 41.
                    g.DrawString(mojiB, kjFont, gBrush, -kSize.Width / 2, -kSize.Height - 50)
                    g.RotateTransform(90)
                    g.TranslateTransform(-FmojiX, -FmojiY)

                Else
                    ' Unrotated: the text's right edge sits 50 units left of the line. It is
                    ' centred on the Y midpoint, with an extra 30-unit shift.
                    FmojiX = Int(Val(CadData(KabeNumber, 3)) - 50 - Math.Round(kSize.Width, 0))
                    FmojiY = -Int((Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2) - 30 - Math.Round(kSize.Height / 2, 0)
                    g.DrawString(mojiB, kjFont, gBrush, FmojiX, FmojiY)
                End If
            ElseIf NanameMojiHyojiChk = True Then
                ' The angle is computed the same way as for type 41. This test comes after columns
                ' 12 = 1 and 2 and before 3 and 4, so when the option is on, rows with 3 or 4 get
                ' a rotated label instead.
                kakudo = (Val(CadData(KabeNumber, 4)) - Val(CadData(KabeNumber, 2))) / (Val(CadData(KabeNumber, 3)) - Val(CadData(KabeNumber, 1)))
                kakudo = Math.Atan(kakudo)
                kakudo = Fix(kakudo * 1800 / Math.PI) / 10

                If kakudo < -45 And kakudo > -90 Then
                    kakudo = 180 + kakudo
                End If

                FmojiX = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2
                FmojiY = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2

                g.TranslateTransform(FmojiX, FmojiY)
                g.RotateTransform(-kakudo)
                ' The text sits a full height plus 50 units above the line in the rotated frame,
                ' unlike type 41, which uses +100 below.
                g.DrawString(mojiB, kjFont, gBrush, -kSize.Width / 2, -kSize.Height - 50)
                g.RotateTransform(kakudo)                       '文字の回転処理
                g.TranslateTransform(-FmojiX, -FmojiY)
            ElseIf CadData(KabeNumber, 12) = 3 Then
                If CadData(KabeNumber, 2) < CadData(KabeNumber, 4) Then
                    FmojiX = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2 - kSize.Width
                    FmojiY = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2 - 30 - kSize.Height
                    g.DrawString(mojiB, kjFont, gBrush, FmojiX, FmojiY)
                Else

                    FmojiX = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2
                    FmojiY = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2 - 30 - kSize.Height
                    g.DrawString(mojiB, kjFont, gBrush, FmojiX, FmojiY)
                End If
            ElseIf CadData(KabeNumber, 12) = 4 Then
                ' Column 12 = 4: the text's right edge is 50 units left of the midpoint, and the
                ' text is centred 30 units toward larger Y. Any other column-12 value draws no
                ' label.
                FmojiX = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2 - 50 - kSize.Width
                FmojiY = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2 - 30 - kSize.Height / 2
                g.DrawString(mojiB, kjFont, gBrush, FmojiX, FmojiY)
            End If
            ' This undoes the flip from the start of the label step.
            g.ScaleTransform(1, -1) 'Y軸を反転（スクリーン座標に合わせる）

        Else
            ' Any other type code is drawn as a plain line with the pen's default width and no
            ' label.
            For i = 1 To 4
                SENTEN(i) = Int(Val(CadData(KabeNumber, i)))
            Next

            g.DrawLine(SPen, SENTEN(1), SENTEN(2), SENTEN(3), SENTEN(4))
        End If
        Finally
            ' Finally runs on normal completion and on every Exit Sub. kjFont holds whichever font
            ' was created last, so each replaced instance has already been disposed where it was
            ' swapped out.
            SPen.Dispose()
            gBrush.Dispose()
            kjFont.Dispose()
            fmt.Dispose()
        End Try
    End Sub


End Class
