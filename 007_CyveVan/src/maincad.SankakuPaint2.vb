' Draws the floor shapes of the current floor (Kaisu) from the shared CadData table onto the
' shared Graphics g, each with a text label near its middle. Each routine scans CadData once per
' group number, from 1 to Kaku3Count or Kaku4Count, and keeps rows whose column 9 matches that
' group, whose column 8 matches Kaisu, and whose column 0 holds its own row type (5, 2 or 10). The
' X and Y from columns 1 and 2 of those rows are collected in order into the shared arrays
' aaaX/aaaY, and also into YukaZahyo for four-point shapes. Once three or four rows are found, the
' polygon and its label are drawn. SankakuPaint2 and Kaiten4Paint2 also write 7 and 8 into columns
' 7 and 10 of the rows they use, so calling them changes CadData as well as the picture.
Imports System.Math 'system追加
Imports System.Drawing.Drawing2D

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '床表示で室名表示
    'ふくりん無し
    Private Sub SankakuPaint2()

        ' For each group this takes the first three matching rows of type 5 as a triangle, in
        ' table order. Once the third row is found, Exit For leaves the row loop, so any further
        ' rows of the same group are never read or marked.
        Dim kRe As Integer
        Dim Re As Integer
        Dim Gyosuu As Integer
        Dim name As Integer
        Dim fSizeMax As Integer

        '文字サイズ設定
        fSizeMax = 250

        ' The font size is 250 while scaleFactor is at most 0.04, and shrinks in inverse
        ' proportion above that, truncated by Fix. For example, scaleFactor 0.08 gives
        ' 250*0.04/0.08 = 125, and 0.5 gives 20.
        If scaleFactor > 0.04 Then
            fSizeMax = Fix(fSizeMax * 0.04 / scaleFactor)
        End If

        Dim myFont As New Font("ＭＳ ゴシック", fSizeMax, FontStyle.Regular)

        Dim xq() As Point
        Dim myPoints() As Point

        Dim myPen As Pen
        Dim myBrush As SolidBrush
        Dim X As Single    '文字位置 holeX
        Dim Y As Single    '文字位置　holeY
        Dim stringFormat As New StringFormat()

        Dim W_X(0 To 3) As Integer
        Dim W_Y(0 To 3) As Integer
        Dim SizeSt As SizeF
        ReDim xq(2)
        ' These three points are always replaced before myPoints reaches a draw call, because
        ' every draw comes after xq is rebuilt from the collected vertices.
        xq(0) = New System.Drawing.Point(-3000, -3000)
        xq(1) = New System.Drawing.Point(-1000, -3000)
        xq(2) = New System.Drawing.Point(-2500, -500)
        myPoints = xq

        myPen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))   '色=青
        ' Pen and brush are created before Try, and Finally disposes whatever myBrush and myPen
        ' refer to at the end. Each time the brush is swapped, the old one must be disposed first,
        ' as the code below does.
        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255))) '色=うす水色

        ' The early Exit Sub lines sit inside Try, so Finally still disposes the font, format, pen
        ' and brush when there is nothing to draw.
        Try
        If LineCount = 0 Then Exit Sub
        If Kaku3Count = 0 Then Exit Sub

        For kRe = 1 To Kaku3Count ' 角度単位で繰り返し

            Gyosuu = 0             '行数

            For Re = 1 To LineCount

                ' VB And does not short-circuit, so all three comparisons are evaluated for every
                ' row.
                If (CadData(Re, 9) = kRe) And _
                    (CadData(Re, 8) = Kaisu) And _
                    (CadData(Re, 0) = 5) Then

                    Gyosuu = Gyosuu + 1  '表示行数計算

                    If Gyosuu = 1 Then

                        ' The first vertex is also copied into index 3. The conversion loop below
                        ' reads index 3, but only indices 0 to 2 go into the triangle.
                        aaaX(0) = CadData(Re, 1)
                        aaaY(0) = CadData(Re, 2)
                        aaaX(3) = CadData(Re, 1)
                        aaaY(3) = CadData(Re, 2)

                        ' The Then branch is empty on purpose: with WorkStyle 6 and SankakuChk
                        ' nonzero the rows keep their flags, and in every other case columns 7 and
                        ' 10 are set to 7 and 8.
                        If WorkStyle = 6 And SankakuChk <> 0 Then
                        Else
                            CadData(Re, 7) = 7
                            CadData(Re, 10) = 8 '0= shijikaku 2021/2/18
                        End If
                    ElseIf Gyosuu = 2 Then

                        aaaX(1) = CadData(Re, 1)
                        aaaY(1) = CadData(Re, 2)
                        If WorkStyle = 6 And SankakuChk <> 0 Then
                        Else
                            CadData(Re, 7) = 7
                            CadData(Re, 10) = 8 '0= shijikaku 2021/2/18
                        End If
                    ElseIf Gyosuu = 3 Then

                        aaaX(2) = CadData(Re, 1)
                        aaaY(2) = CadData(Re, 2)
                        If WorkStyle = 6 And SankakuChk <> 0 Then
                        Else
                            CadData(Re, 7) = 7
                            CadData(Re, 10) = 8 '0= shijikaku 2021/2/18
                        End If
                    End If
                    '合計行数
                    If Gyosuu = 3 Then

                        For name = 0 To 3
                            ' Val then Int floors each coordinate toward minus infinity. For
                            ' example, 12.7 gives 12 and -12.3 gives -13, so the drawn vertices
                            ' can sit up to one unit off the stored values.
                            W_X(name) = Int(Val(aaaX(name)))
                            W_Y(name) = Int(Val(aaaY(name)))
                        Next name

                        ReDim xq(2)
                        xq(0) = New System.Drawing.Point(W_X(0), W_Y(0))
                        xq(1) = New System.Drawing.Point(W_X(1), W_Y(1))
                        xq(2) = New System.Drawing.Point(W_X(2), W_Y(2))

                        myPoints = xq

                        '塗床色指定
                        If 床入力時塗床表示ToolStripMenuItem.Checked = False Then
                        Else
                            ' The brush is replaced only when fill display is on. Column 15
                            ' selects the fill: 1 gives RGB 215,215,255, 2 gives 235,235,235, and
                            ' anything else gives the default 245,255,255.
                            myBrush.Dispose()
                            If CadData(Re, 15) = 1 Then
                                'L1青
                                myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(215, 215, 255)))
                            ElseIf CadData(Re, 15) = 2 Then
                                'L2ねずみ
                                myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(235, 235, 235)))
                            Else
                                myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
                            End If

                            Call g.FillPolygon(myBrush, myPoints, System.Drawing.Drawing2D.FillMode.Winding) '塗
                        End If
                        ' The blue outline is drawn whether or not the fill menu is checked.
                        Call g.DrawPolygon(myPen, myPoints) '枠

                        '室名取得
                        Heyamei = CadData(Re, 5)
                        ' A label is drawn only when the room-name menu is checked, column 14 is
                        ' not 1, and the name is not the string "0".
                        SitumeiHyoji = CadData(Re, 14)

                        If 部屋名表示ToolStripMenuItem.Checked = False Then
                        ElseIf SitumeiHyoji = 1 Then
                        ElseIf Heyamei = "0" Then
                        Else

                            ' Scaling Y by -1 mirrors the vertical axis for the text only. Because
                            ' of that, the text Y below is computed from the negated centroid Y,
                            ' and the second ScaleTransform(1, -1) undoes the mirror, since -1
                            ' times -1 is 1.
                            g.ScaleTransform(1, -1) 'Y軸反転

                            '文字色
                            myBrush.Dispose()
                            myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
                            ' The label anchor is the triangle centroid, the mean of the three
                            ' vertices. For example, (0,0), (300,0), (0,600) gives X = 100 and Y =
                            ' 200.
                            W_X(0) = Int((Val(aaaX(0)) + Val(aaaX(1)) + Val(aaaX(2))) / 3)
                            W_Y(0) = Int((Val(aaaY(0)) + Val(aaaY(1)) + Val(aaaY(2))) / 3)

                            '文字サイズと文字位置付
                            SizeSt = g.MeasureString(Heyamei, myFont, 3000, stringFormat)
                            ' The text is centred by subtracting half its measured size, with a
                            ' layout width of 3000 passed to MeasureString. A text 400 wide at
                            ' centroid X 100 starts at X = -100.
                            X = W_X(0) - Math.Round(SizeSt.Width / 2, 0)
                            Y = (-W_Y(0)) - Math.Round(SizeSt.Height / 2, 0)
                            g.DrawString(Heyamei, myFont, myBrush, X, Y) '文字色

                            g.ScaleTransform(1, -1) 'Y軸をもとにもどす

                        End If


                        ' Leaving the row loop here sends control to the next group, where Gyosuu
                        ' restarts at 0.
                        Exit For
                    End If
                End If
            Next Re       '角度のくり返しの組ごと

        Next kRe       '階数単位で繰り返しの次の組へ
        Finally
            ' These run on every exit path, including the early Exit Sub lines and any exception
            ' thrown while drawing.
            myFont.Dispose()
            stringFormat.Dispose()
            myPen.Dispose()
            myBrush.Dispose()
        End Try
    End Sub


    '床表示整理　床ふくりん付　191016
    Private Sub Kaiten4Paint2()

        ' Same flow as SankakuPaint2, but for four-point shapes from rows of type 2 with a nonzero
        ' column 11. Every row it uses is marked in columns 7 and 10, with no WorkStyle exception.
        Dim kRe As Integer
        Dim Re As Integer
        Dim Gyosuu As Integer
        Dim name As Integer
        Dim fSizeMax As Integer

        '文字サイズ設定
        fSizeMax = 250

        If scaleFactor > 0.04 Then
            fSizeMax = Fix(fSizeMax * 0.04 / scaleFactor)
        End If

        Dim myFont As New Font("ＭＳ ゴシック", fSizeMax, FontStyle.Regular)

        Dim xq() As Point
        Dim myPoints() As Point

        Dim myPen As Pen
        Dim myBrush As SolidBrush
        Dim X As Single    '文字位置 holeX
        Dim Y As Single    '文字位置　holeY
        Dim stringFormat As New StringFormat()

        Dim SizeSt As SizeF
        ReDim xq(2)
        xq(0) = New System.Drawing.Point(-3000, -3000)
        xq(1) = New System.Drawing.Point(-1000, -3000)
        xq(2) = New System.Drawing.Point(-2500, -500)
        myPoints = xq

        myPen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))   '色=青
        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255))) '色=うす水色

        Dim W_X(0 To 3) As Integer

        Dim W_Y(0 To 3) As Integer

        Try
        If LineCount = 0 Then Exit Sub
        If Kaku4Count = 0 Then Exit Sub

        For kRe = 1 To Kaku4Count ' 角度単位で繰り返し

            Gyosuu = 0             '行数

            For Re = 1 To LineCount

                If (CadData(Re, 9) = kRe) And _
                    (CadData(Re, 8) = Kaisu) And _
                    (CadData(Re, 0) = 2) And CadData(Re, 11) <> 0 Then

                    Gyosuu = Gyosuu + 1  '表示行数計算

                    If Gyosuu = 1 Then

                        aaaX(0) = CadData(Re, 1)
                        aaaY(0) = CadData(Re, 2)
                        ' The first vertex is also copied into index 4, but the conversion loop
                        ' stops at index 3, so index 4 is not used for drawing here.
                        aaaX(4) = CadData(Re, 1)
                        aaaY(4) = CadData(Re, 2)
                        ' YukaZahyo keeps the four corners separately from aaaX/aaaY, and the
                        ' label position is taken from it.
                        YukaZahyo(0, 0) = CadData(Re, 1)
                        YukaZahyo(0, 1) = CadData(Re, 2)
                        CadData(Re, 7) = 7
                        CadData(Re, 10) = 8 '0= shijikaku 2021/2/18
                    ElseIf Gyosuu = 2 Then

                        aaaX(1) = CadData(Re, 1)
                        aaaY(1) = CadData(Re, 2)
                        YukaZahyo(1, 0) = CadData(Re, 1)
                        YukaZahyo(1, 1) = CadData(Re, 2)
                        CadData(Re, 7) = 7
                        CadData(Re, 10) = 8 '0= shijikaku 2021/2/18
                    ElseIf Gyosuu = 3 Then

                        aaaX(2) = CadData(Re, 1)
                        aaaY(2) = CadData(Re, 2)
                        YukaZahyo(2, 0) = CadData(Re, 1)
                        YukaZahyo(2, 1) = CadData(Re, 2)
                        CadData(Re, 7) = 7
                        CadData(Re, 10) = 8 '0= shijikaku 2021/2/18
                    ElseIf Gyosuu = 4 Then

                        aaaX(3) = CadData(Re, 1)
                        aaaY(3) = CadData(Re, 2)
                        YukaZahyo(3, 0) = CadData(Re, 1)
                        YukaZahyo(3, 1) = CadData(Re, 2)
                        CadData(Re, 7) = 7
                        CadData(Re, 10) = 8 '0= shijikaku 2021/2/18
                    End If

                    '合計行数
                    If Gyosuu = 4 Then
                        For name = 0 To 3
                            W_X(name) = Int(Val(aaaX(name)))
                            W_Y(name) = Int(Val(aaaY(name)))
                        Next name


                        ReDim xq(3)
                        xq(0) = New System.Drawing.Point(W_X(0), W_Y(0))
                        xq(1) = New System.Drawing.Point(W_X(1), W_Y(1))
                        xq(2) = New System.Drawing.Point(W_X(2), W_Y(2))
                        xq(3) = New System.Drawing.Point(W_X(3), W_Y(3))

                        myPoints = xq
                        '塗床色指定
                        If 床入力時塗床表示ToolStripMenuItem.Checked = False Then
                        Else
                            myBrush.Dispose()
                            If CadData(Re, 15) = 1 Then
                                'L1青
                                myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(215, 215, 255)))
                            ElseIf CadData(Re, 15) = 2 Then
                                'L2ねずみ
                                myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(235, 235, 235)))
                            Else
                                myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
                            End If

                            ' The fill colour follows the same column 15 rule as the triangle
                            ' routine.
                            Call g.FillPolygon(myBrush, myPoints, System.Drawing.Drawing2D.FillMode.Winding) '塗
                        End If
                        Call g.DrawPolygon(myPen, myPoints) '枠

                        '室名取得
                        Heyamei = CadData(Re, 5)
                        SitumeiHyoji = CadData(Re, 14)

                        If 部屋名表示ToolStripMenuItem.Checked = False Then
                        ElseIf SitumeiHyoji = 1 Then
                        ElseIf Heyamei = "0" Then

                        Else
                            g.ScaleTransform(1, -1) 'Y軸反転

                            '文字色
                            myBrush.Dispose()
                            myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))

                            ' The label goes at the midpoint of the diagonal from the first to the
                            ' third corner. For example, (0,0) and (1000,500) give (500,250). This
                            ' is the centre for parallelograms, but not for other quadrilaterals.
                            W_X(0) = Int((Val(YukaZahyo(0, 0)) + Val(YukaZahyo(2, 0))) / 2)
                            W_Y(0) = Int((Val(YukaZahyo(0, 1)) + Val(YukaZahyo(2, 1))) / 2)


                            '文字サイズと文字位置付
                            SizeSt = g.MeasureString(Heyamei, myFont, 3000, stringFormat)
                            X = W_X(0) - Math.Round(SizeSt.Width / 2, 0)
                            Y = (-W_Y(0)) - Math.Round(SizeSt.Height / 2, 0)
                            g.DrawString(Heyamei, myFont, myBrush, X, Y) '文字色

                            g.ScaleTransform(1, -1) 'Y軸をもとにもどす

                        End If


                        Exit For
                    End If
                End If
            Next Re       '角度のくり返しの組ごと

        Next kRe       '階数単位で繰り返しの次の組へ
        Finally
            myFont.Dispose()
            stringFormat.Dispose()
            myPen.Dispose()
            myBrush.Dispose()
        End Try
    End Sub

    Private Sub KaitenKoyaPaint2()

        ' Draws four-point shapes from rows of type 10 with a nonzero column 11, in red, labelled
        ' "h=" followed by column 5 of the fourth row. Nothing is drawn when Radio太陽Ｐ is checked,
        ' and unlike the other two routines this one does not write back to CadData.
        Dim kRe As Integer
        Dim Re As Integer
        Dim Gyosuu As Integer
        Dim name As Integer
        Dim fSizeMax As Integer

        '文字サイズ設定
        fSizeMax = 250

        If scaleFactor > 0.04 Then
            fSizeMax = Fix(fSizeMax * 0.04 / scaleFactor)
        End If

        Dim myFont As New Font("ＭＳ ゴシック", fSizeMax, FontStyle.Regular)

        Dim xq() As Point
        Dim myPoints() As Point

        Dim myPen As Pen
        Dim myBrush As SolidBrush
        Dim X As Single    '文字位置 holeX
        Dim Y As Single    '文字位置　holeY
        Dim stringFormat As New StringFormat()

        Dim SizeSt As SizeF
        ReDim xq(2)
        xq(0) = New System.Drawing.Point(-3000, -3000)
        xq(1) = New System.Drawing.Point(-1000, -3000)
        xq(2) = New System.Drawing.Point(-2500, -500)
        myPoints = xq

        myPen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))   '色=青
        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255))) '色=うす水色

        Dim W_X(0 To 4) As Integer

        Dim W_Y(0 To 4) As Integer

        Try
        ' This check is inside Try, so leaving early still runs Finally.
        If Radio太陽Ｐ.Checked = True Then Exit Sub

        If LineCount = 0 Then Exit Sub
        If Kaku4Count = 0 Then Exit Sub

        For kRe = 1 To Kaku4Count ' 角度単位で繰り返し

            Gyosuu = 0             '行数

            For Re = 1 To LineCount

                If (CadData(Re, 9) = kRe) And _
                    (CadData(Re, 8) = Kaisu) And _
                    (CadData(Re, 0) = 10) And CadData(Re, 11) <> 0 Then

                    ' A row with column 15 equal to 1 jumps to the label just before Next Re. It
                    ' is neither counted nor stored, so the shape is built from the remaining rows
                    ' of the group.
                    If CadData(Re, 15) = 1 Then
                        GoTo sutesitu2
                    End If
                    Gyosuu = Gyosuu + 1  '表示行数計算

                    If Gyosuu = 1 Then

                        aaaX(0) = CadData(Re, 1)
                        aaaY(0) = CadData(Re, 2)
                        aaaX(4) = CadData(Re, 1)
                        aaaY(4) = CadData(Re, 2)
                        YukaZahyo(0, 0) = CadData(Re, 1)
                        YukaZahyo(0, 1) = CadData(Re, 2)

                    ElseIf Gyosuu = 2 Then

                        aaaX(1) = CadData(Re, 1)
                        aaaY(1) = CadData(Re, 2)
                        YukaZahyo(1, 0) = CadData(Re, 1)
                        YukaZahyo(1, 1) = CadData(Re, 2)
                    ElseIf Gyosuu = 3 Then

                        aaaX(2) = CadData(Re, 1)
                        aaaY(2) = CadData(Re, 2)
                        YukaZahyo(2, 0) = CadData(Re, 1)
                        YukaZahyo(2, 1) = CadData(Re, 2)
                    ElseIf Gyosuu = 4 Then

                        aaaX(3) = CadData(Re, 1)
                        aaaY(3) = CadData(Re, 2)
                        YukaZahyo(3, 0) = CadData(Re, 1)
                        YukaZahyo(3, 1) = CadData(Re, 2)
                        ' The label value comes from the fourth row only, formatted with the
                        ' pattern "0.000", which gives three decimal places.
                        Situmei = Format(CadData(Re, 5), "0.000")

                    End If

                    '合計行数
                    If Gyosuu = 4 Then

                        ' Indices 0 to 4 are converted here, which is why W_X and W_Y are declared
                        ' 0 To 4 in this routine. Index 4 holds the copy of the first vertex, and
                        ' only 0 to 3 go into the polygon.
                        For name = 0 To 4
                            W_X(name) = Int(Val(aaaX(name)))
                            W_Y(name) = Int(Val(aaaY(name)))
                        Next name

                        ReDim xq(3)
                        xq(0) = New System.Drawing.Point(W_X(0), W_Y(0))
                        xq(1) = New System.Drawing.Point(W_X(1), W_Y(1))
                        xq(2) = New System.Drawing.Point(W_X(2), W_Y(2))
                        xq(3) = New System.Drawing.Point(W_X(3), W_Y(3))

                        myPoints = xq
                        ' With fill display on, the shape is filled in the pale default colour.
                        ' With it off, two dashed red diagonals 30 units wide are drawn instead,
                        ' from corner 1 to corner 3 and from corner 2 to corner 4.
                        If 床入力時塗床表示ToolStripMenuItem.Checked = True Then
                            myBrush.Dispose()
                            myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
                            Call g.FillPolygon(myBrush, myPoints, System.Drawing.Drawing2D.FillMode.Winding) '塗
                        Else
                            myPen.Dispose()
                            myPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                            MyPen.DashStyle = DashStyle.Dash '破線 2017.1.30'
                            MyPen.Width = 30 '2017.1.30'
                            Call g.DrawLine(myPen, W_X(0), W_Y(0), W_X(2), W_Y(2))
                            Call g.DrawLine(myPen, W_X(1), W_Y(1), W_X(3), W_Y(3))

                        End If

                        ' Whichever branch ran, the pen is replaced with a solid red pen 30 wide
                        ' for the outline, and the previous pen is disposed first.
                        myPen.Dispose()
                        myPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                        MyPen.DashStyle = DashStyle.Solid '実線 2017.1.30'
                        MyPen.Width = 30 '2017.1.30'
                        Call g.DrawPolygon(myPen, myPoints) '枠

                        '文字描画'
                        g.ScaleTransform(1, -1) 'Y軸反転

                        '文字色  
                        myBrush.Dispose()
                        myBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))

                        ' The label anchor is the midpoint of the first-to-third diagonal, the
                        ' same rule as in Kaiten4Paint2.
                        W_X(0) = Int((Val(YukaZahyo(0, 0)) + Val(YukaZahyo(2, 0))) / 2)
                        W_Y(0) = Int((Val(YukaZahyo(0, 1)) + Val(YukaZahyo(2, 1))) / 2)

                        ' Situmei is reassigned from the fourth row of each shape before this
                        ' prefix is added, so "h=" appears once per label and does not pile up
                        ' across shapes.
                        Situmei = "h=" + Situmei

                        '文字サイズと文字位置付
                        SizeSt = g.MeasureString(Situmei, myFont, 3000, stringFormat)
                        X = W_X(0) - Math.Round(SizeSt.Width / 2, 0)
                        Y = (-W_Y(0)) - Math.Round(SizeSt.Height / 2, 0)
                        g.DrawString(Situmei, myFont, myBrush, X, Y)

                        g.ScaleTransform(1, -1) 'Y軸をもとにもどす


                        Exit For
                    End If
                End If
' The GoTo from the column 15 check lands here, so a skipped row just moves on to the next row of
' the same group.
sutesitu2:
            Next Re       '角度のくり返しの組ごと

        Next kRe       '階数単位で繰り返しの次の組へ
        Finally
            myFont.Dispose()
            stringFormat.Dispose()
            myPen.Dispose()
            myBrush.Dispose()
        End Try
    End Sub

End Class
