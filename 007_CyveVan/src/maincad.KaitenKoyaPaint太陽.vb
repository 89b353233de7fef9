' Draws four-corner regions stored in CadData onto the shared Graphics g, computes an offset copy
' of a CadData segment, and appends new grid lines to SinData. The two paint routines share a
' pattern. For each group number in column 9, they collect qualifying rows of the current Kaisu
' into aaaX/aaaY and YukaZahyo, then draw the outline and a centred label. HeikoHukusya reads the
' segment at WorkLine and the point (WX, WY), and returns its result only through wxx1, wyy1, wxx2
' and wyy2. ToriSinSakusei fills a row at SinCount, then calls Ippan_TorisinChk, ToriSinSeiri and
' GamenSaihyoji in that order.
Option Strict Off
Option Explicit On
Imports System.Math
Imports System.Drawing.Printing

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For each group 1 to Kaku4Count, takes the first four qualifying CadData rows in row order.
    ''' It draws their quadrilateral in green, either filled or crossed by dashed diagonals, and
    ''' writes "太陽光P" at its centre. A group with fewer than four qualifying rows draws nothing.
    ''' </summary>
    Private Sub KaitenKoyaPaint太陽()

        Dim i As Integer
        Dim j As Integer
        Dim K As Integer
        Dim Kk4 As Integer
        Dim oldChoice As Object
        Dim aa() As Integer
        Dim bb() As Integer
        Dim shitati As Integer
        Dim d_mojiX As Single
        Dim d_mojiY As Single
        Dim str0 As String
        Const RAD = 0.01745329
        Dim JjFont As System.Drawing.Font
        Dim katen_pai As Object
        Dim blackpen As Pen
        Dim myBrush2 As SolidBrush
        Dim myBrush3 As SolidBrush
        Dim myPoint As SolidBrush
        Dim Kukan() As Integer
        Dim Kukan2() As Integer
        Dim SizeOfString As SizeF
        Dim labelpoint1 As PointF

        Dim mysizeF As SizeF
        Dim hoxanP2 As Point
        Dim hoxanP1 As Point
        Dim hoxanP61 As Point
        Dim hoxanP62 As Point

        Dim ps1() As Point = New Point(2) {}
        ps1(0) = (New Point(-3000, -3000))
        ps1(1) = (New Point(-1000, -3000))
        ps1(2) = (New Point(-2500, -500))
        Dim curvePoints1 As Point() = ps1

        Dim p1 As System.Drawing.Point
        Dim p2 As System.Drawing.Point

        Dim sFomat As New System.Drawing.StringFormat

        Dim mysize1 As SizeF

        Dim ha4 As Integer
        Dim ei4 As Integer

        Dim fontsize As Integer
        ' The font is 250 when scaleFactor is 0.04 or less, and otherwise shrinks in inverse
        ' proportion. For example, scaleFactor 0.1 gives Fix(250*0.04/0.1) = 100.
        fontsize = 250
        If scaleFactor > 0.04 Then
            fontsize = Fix(fontsize * 0.04 / scaleFactor)
        End If

        JjFont = New System.Drawing.Font("ＭＳ ゴシック", fontsize, System.Drawing.FontStyle.Regular)

        blackpen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        myBrush2 = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))


        ReDim aa(4)
        ReDim bb(4)

        ' Every exit disposes the font, pen, brush and format, because they are created before
        ' these checks.
        If Radio小屋裏.Checked = True Then
            JjFont.Dispose() : blackpen.Dispose() : myBrush2.Dispose() : sFomat.Dispose()
            Exit Sub
        End If

        If LineCount = 0 Or Kaku4Count = 0 Then
            JjFont.Dispose() : blackpen.Dispose() : myBrush2.Dispose() : sFomat.Dispose()
            Exit Sub
        End If

        ' K is reset for each group, so corners 0 to 3 are simply the qualifying rows in CadData
        ' order.
        For Kk4 = 1 To Kaku4Count
            K = 0
            For i = 1 To LineCount
                ' A row qualifies when column 9 is the group, column 8 equals Kaisu, column 0 is
                ' 10 and column 11 is nonzero. Column 15 must also be 1 before the row counts as a
                ' corner.
                If CadData(i, 9) = Kk4 And CadData(i, 8) = Kaisu _
                         And CadData(i, 0) = 10 _
                         And CadData(i, 11) <> 0 Then

                    If CadData(i, 15) = 1 Then
                        K = K + 1
                        '4点の座標データーを座標データー配列にセット
                        If K = 1 Then
                            aaaX(0) = CadData(i, 1)
                            aaaY(0) = CadData(i, 2)
                            ' Slot 4 repeats corner 0, closing the ring in aaaX/aaaY. Only slots 0
                            ' to 3 go into the polygon.
                            aaaX(4) = CadData(i, 1)
                            aaaY(4) = CadData(i, 2)
                            YukaZahyo(0, 0) = CadData(i, 1)
                            YukaZahyo(0, 1) = CadData(i, 2)
                        ElseIf K = 2 Then
                            aaaX(1) = CadData(i, 1)
                            aaaY(1) = CadData(i, 2)
                            YukaZahyo(1, 0) = CadData(i, 1)
                            YukaZahyo(1, 1) = CadData(i, 2)
                        ElseIf K = 3 Then
                            aaaX(2) = CadData(i, 1)
                            aaaY(2) = CadData(i, 2)
                            YukaZahyo(2, 0) = CadData(i, 1)
                            YukaZahyo(2, 1) = CadData(i, 2)
                        Else
                            ' This branch runs on the fourth corner. The Exit For at its end stops
                            ' the row scan, so later rows in the same group are ignored.
                            If K = 4 Then
                                aaaX(3) = CadData(i, 1)
                                aaaY(3) = CadData(i, 2)
                                YukaZahyo(3, 0) = CadData(i, 1)
                                YukaZahyo(3, 1) = CadData(i, 2)
                                '室名の表示
                                Situmei = Format(CadData(i, 5), "0.000")
                            End If

                            For j = 0 To 4
                                ' Int rounds toward negative infinity, so Int(-2.5) gives -3, not
                                ' -2.
                                aa(j) = Int(Val(aaaX(j)))
                                bb(j) = Int(Val(aaaY(j)))
                            Next j

                            ps1 = New Point(3) {}

                            ps1(0) = New Point(aa(0), bb(0))
                            ps1(1) = New Point(aa(1), bb(1))
                            ps1(2) = New Point(aa(2), bb(2))
                            ps1(3) = New Point(aa(3), bb(3))

                            curvePoints1 = ps1

                            ' When the menu item is checked, the quadrilateral is filled.
                            ' Otherwise dashed lines join corners 0-2 and 1-3, which form
                            ' diagonals only if the corners are stored in order around the shape.
                            If Me.床入力時塗床表示ToolStripMenuItem.Checked = True Then
                                myBrush2.Dispose()
                                myBrush2 = New SolidBrush(ColorTranslator.FromOle(RGB(235, 255, 220)))
                                g.FillPolygon(myBrush2, curvePoints1, System.Drawing.Drawing2D.FillMode.Winding)

                            Else
                                blackpen.Dispose()
                                blackpen = New Pen(ColorTranslator.FromOle(RGB(4, 124, 32)))
                                blackpen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
                                '太さ調整
                                blackpen.Width = (30.0!)

                                g.DrawLine(blackpen, aa(0), bb(0), aa(2), bb(2))
                                g.DrawLine(blackpen, aa(1), bb(1), aa(3), bb(3))

                            End If
                            ' The pen is rebuilt on both branches, so the outline is always solid
                            ' green and 30 units wide.
                            blackpen.Dispose()
                            blackpen = New Pen(ColorTranslator.FromOle(RGB(4, 124, 32)))
                            blackpen.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
                            '太さ調整
                            blackpen.Width = (30.0!)

                            g.DrawPolygon(blackpen, curvePoints1)

                            ' 文字を描画する。
                            g.ScaleTransform(1.0!, -1.0!)
                            ' The ScaleTransform(1, -1) just above inverts the Y axis for the
                            ' text. The identical call after DrawString inverts it back, so the
                            ' two calls must stay paired.
                            myBrush2.Dispose()
                            myBrush2 = New SolidBrush(ColorTranslator.FromOle(RGB(4, 124, 32)))

                            '文字の表示場所の計算　文字枠の中心にもってくる
                            aa(0) = Int((Val(YukaZahyo(0, 0)) + Val(YukaZahyo(2, 0))) / 2)
                            ' The centre is the midpoint of corners 0 and 2. For example, (0,0)
                            ' and (4000,3000) give (2000,1500).
                            bb(0) = Int((Val(YukaZahyo(0, 1)) + Val(YukaZahyo(2, 1))) / 2)

                            ' This overwrites the value formatted from column 5, so the label is
                            ' always the fixed text.
                            Situmei = "太陽光P"

                            SizeOfString = _
                              g.MeasureString(Situmei, _
                                JjFont, 3000, sFomat)

                            ' Half the measured size is subtracted to centre the text. Y is
                            ' negated because a drawing Y of bb(0) lies at -bb(0) in the flipped
                            ' space. For example, centre (2000,1500) with text measuring 800 by
                            ' 250 gives (1600, -1625).
                            labelpoint1.X = CSng(aa(0) - _
                               Math.Round(SizeOfString.Width / 2.0!, 0))
                            labelpoint1.Y = CSng(-bb(0) - _
                               Math.Round(SizeOfString.Height / 2.0!, 0))
                            g.DrawString(Situmei, JjFont, myBrush2, _
                             labelpoint1)
                            g.ScaleTransform(1.0!, -1.0!)
                            ' Leaves only the row loop; the outer loop moves on to the next group.
                            Exit For
                        End If
                    End If

                End If

            Next i


        Next Kk4

        JjFont.Dispose() : blackpen.Dispose() : myBrush2.Dispose() : sFomat.Dispose()

    End Sub

    ''' <summary>
    ''' Uses the same grouping as the routine above, for rows with column 0 = 21. There is no column
    ''' 15 test and no Radio小屋裏 check. The fill colour and whether a "Bal" label appears both depend
    ''' on column 5 of the fourth row.
    ''' </summary>
    Private Sub KaitenBalPaint2()
        Dim i As Integer
        Dim j As Integer
        Dim K As Integer
        Dim Kk4 As Integer
        Dim oldChoice As Object
        Dim aa() As Integer
        Dim bb() As Integer
        Dim shitati As Integer
        Dim d_mojiX As Single
        Dim d_mojiY As Single
        Dim str0 As String
        Const RAD = 0.01745329
        Dim JjFont As System.Drawing.Font
        Dim katen_pai As Object
        Dim blackpen As Pen
        Dim myBrush2 As SolidBrush
        Dim myBrush3 As SolidBrush
        Dim myPoint As SolidBrush
        Dim Kukan() As Integer
        Dim Kukan2() As Integer
        Dim SizeOfString As SizeF
        Dim labelpoint1 As PointF

        Dim mysizeF As SizeF
        Dim hoxanP2 As Point
        Dim hoxanP1 As Point
        Dim hoxanP61 As Point
        Dim hoxanP62 As Point

        Dim ps1() As Point = New Point(2) {}
        ps1(0) = (New Point(-3000, -3000))
        ps1(1) = (New Point(-1000, -3000))
        ps1(2) = (New Point(-2500, -500))
        Dim curvePoints1 As Point() = ps1

        Dim p1 As System.Drawing.Point
        Dim p2 As System.Drawing.Point

        Dim sFomat As New System.Drawing.StringFormat

        Dim mysize1 As SizeF

        Dim ha4 As Integer
        Dim ei4 As Integer

        Dim fontsize As Integer
        fontsize = 250
        If scaleFactor > 0.04 Then
            fontsize = Fix(fontsize * 0.04 / scaleFactor)
        End If

        JjFont = New System.Drawing.Font("ＭＳ ゴシック", fontsize, System.Drawing.FontStyle.Regular)

        blackpen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        myBrush2 = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))


        ReDim aa(4)
        ReDim bb(4)

        If LineCount = 0 Or Kaku4Count = 0 Then
            JjFont.Dispose() : blackpen.Dispose() : myBrush2.Dispose() : sFomat.Dispose()
            Exit Sub
        End If

        For Kk4 = 1 To Kaku4Count
            K = 0
            For i = 1 To LineCount
                If CadData(i, 9) = Kk4 And CadData(i, 8) = Kaisu _
                       And CadData(i, 0) = 21 _
                       And CadData(i, 11) <> 0 Then

                    ' Every qualifying row counts as a corner here, with no extra column test.
                    K = K + 1
                    '4点の座標データーを座標データー配列にセット
                    If K = 1 Then
                        aaaX(0) = CadData(i, 1)
                        aaaY(0) = CadData(i, 2)
                        aaaX(4) = CadData(i, 1)
                        aaaY(4) = CadData(i, 2)
                        YukaZahyo(0, 0) = CadData(i, 1)
                        YukaZahyo(0, 1) = CadData(i, 2)
                    ElseIf K = 2 Then
                        aaaX(1) = CadData(i, 1)
                        aaaY(1) = CadData(i, 2)
                        YukaZahyo(1, 0) = CadData(i, 1)
                        YukaZahyo(1, 1) = CadData(i, 2)
                    ElseIf K = 3 Then
                        aaaX(2) = CadData(i, 1)
                        aaaY(2) = CadData(i, 2)
                        YukaZahyo(2, 0) = CadData(i, 1)
                        YukaZahyo(2, 1) = CadData(i, 2)
                    Else


                        If K = 4 Then
                            aaaX(3) = CadData(i, 1)
                            aaaY(3) = CadData(i, 2)
                            YukaZahyo(3, 0) = CadData(i, 1)
                            YukaZahyo(3, 1) = CadData(i, 2)
                        End If


                        For j = 0 To 4
                            aa(j) = Int(Val(aaaX(j)))
                            bb(j) = Int(Val(aaaY(j)))
                        Next j

                        ps1 = New Point(3) {}

                        ps1(0) = New Point(aa(0), bb(0))
                        ps1(1) = New Point(aa(1), bb(1))
                        ps1(2) = New Point(aa(2), bb(2))
                        ps1(3) = New Point(aa(3), bb(3))

                        curvePoints1 = ps1

                        If Me.床入力時塗床表示ToolStripMenuItem.Checked = True Then

                            myBrush2.Dispose()
                            ' Column 5 = 1 gives a pale yellow fill; any other value gives pale
                            ' green.
                            If CadData(i, 5) = 1 Then
                                myBrush2 = New SolidBrush(ColorTranslator.FromOle(RGB(255, 255, 235)))
                            Else
                                myBrush2 = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 245)))
                            End If

                            g.FillPolygon(myBrush2, curvePoints1, System.Drawing.Drawing2D.FillMode.Winding)

                        End If

                        ' Nothing in this method replaces blackpen, so the outline uses the blue
                        ' pen at its default width.
                        g.DrawPolygon(blackpen, curvePoints1)

                        ' Only a group whose fourth row has column 5 = 1 gets the label. Any other
                        ' group ends here with just its outline.
                        If CadData(i, 5) = 1 Then
                        Else
                            Exit For
                        End If

                        ' 文字を描画する。
                        g.ScaleTransform(1.0!, -1.0!)
                        myBrush2.Dispose()
                        myBrush2 = New SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))

                        '文字の表示場所の計算　文字枠の中心にもってくる
                        aa(0) = Int((Val(aaaX(0)) + Val(aaaX(2))) / 2)
                        ' The centre is taken from aaaX/aaaY, which hold the same corner values as
                        ' YukaZahyo.
                        bb(0) = Int((Val(aaaY(0)) + Val(aaaY(2))) / 2)

                        Situmei = "Bal"

                        SizeOfString = _
                            g.MeasureString(Situmei, _
                            JjFont, 3000, sFomat)

                        ' Placement matches the first routine: the text is centred, with Y negated
                        ' for the flipped axis.
                        labelpoint1.X = CSng(aa(0) - _
                           Math.Round(SizeOfString.Width / 2.0!, 0))
                        labelpoint1.Y = CSng(-bb(0) - _
                           Math.Round(SizeOfString.Height / 2.0!, 0))
                        g.DrawString(Situmei, JjFont, myBrush2, _
                         labelpoint1)
                        g.ScaleTransform(1.0!, -1.0!)
                        ' Ends the row scan for this group after its first quadrilateral.
                        Exit For
                    End If

                End If

            Next i


        Next Kk4

        JjFont.Dispose() : blackpen.Dispose() : myBrush2.Dispose() : sFomat.Dispose()

    End Sub

    ''' <summary>
    ''' Computes the segment parallel to CadData row WorkLine, shifted by distance Oset toward the
    ''' side where (WX, WY) lies. The endpoints are left in wxx1, wyy1, wxx2 and wyy2.
    ''' </summary>
    Private Sub HeikoHukusya()

        Dim v As Integer
        Dim d As Double, t As Double, p As Double, wx1 As Double, y1 As Double, wx2 As Double, wy2 As Double
        Dim XX As Double, yy As Double, xsen As Double, Ysen As Double
        Dim A As Double, b As Double, C As Double, k As Double, i As Double, ii As Double, kx As Double, ky As Double, kk As Double, jj As Double
        Dim jx As Double, jy As Double, jjx As Double, jjy As Double

        Dim xwk As Double
        Dim Xsenwk As Double, Ysenwk As Double

        Dim Seisu As Double

        xx = 0
        Xsenwk = 0
        xsen = 0
        Ysen = 0
        D = 0.000001

        xwk = WX
        yy = WY

        ' Columns 1 to 4 hold the start (xx, Xsenwk) and the end (xsen, Ysen).
        xx = CadData(WorkLine, 1)
        Xsenwk = CadData(WorkLine, 2)
        xsen = CadData(WorkLine, 3)
        Ysen = CadData(WorkLine, 4)

        i = xsen - xx
        ii = Ysen - Xsenwk

        'a = クリック位置の係数
        'b = 直線データーの係数
        A = -ii
        b = i
        C = xx * ii - Xsenwk * i

        jx = yy - Xsenwk
        jy = xwk - xx

        ' k is the cross product of the segment direction (i, ii) and the vector from the start to
        ' (WX, WY); its sign gives the side. A point exactly on the line (k = 0) gets kk = -1.
        k = i * jx - ii * jy

        If k > 0 Then
            kk = 1
        Else
            kk = -1
        End If

        ' Both ends move by the same normal (-ii, i)*kk, so t is the segment length. The endpoints
        ' must differ for p to be finite.
        jjx = xx - kk * ii * 1
        jjy = Xsenwk + kk * i * 1
        kx = xsen - kk * ii * 1
        ky = Ysen + kk * i * 1

        t = (jjx - kx) ^ 2 + (ky - jjy) ^ 2
        t = Sqrt(t)
        ' p scales the normal (-ii, i) so that its length equals Oset.
        p = Oset / t

        ' For example, segment (0,0)-(1000,0) with point (500,200) gives k = 200000, so kk = 1 and
        ' t = 1000. With Oset = 100, p = 0.1, so the result is (0,100)-(1000,100).
        wxx1 = xx - kk * ii * p
        wyy1 = Xsenwk + kk * i * p
        wxx2 = xsen - kk * ii * p
        wyy2 = Ysen + kk * i * p

    End Sub

    ''' <summary>
    ''' Adds one grid line at the current point, then runs the check, tidy and redraw routines in
    ''' that order.
    ''' </summary>
    Private Sub ToriSinSakusei()
        Dim X1 As Double
        Dim Y1 As Double
        Dim SINo As Integer

        PointStyleSelect()

        ' The new row goes at the incremented SinCount. WorkStyle 22 gives column 0 = 1 and a line
        ' at X = WX spanning Y from -100000 to 100000. WorkStyle 21 gives column 0 = 2 and a line
        ' at Y = WY spanning X across the same range. Column 9 takes the per-direction count.
        SinCount = SinCount + 1

        ' Any other WorkStyle still uses up a row, but columns 0 to 4 and 9 are left unwritten.
        If WorkStyle = 22 Then
            XSinCount = XSinCount + 1
            SinData(SinCount, 0) = 1
            SinData(SinCount, 1) = WX
            SinData(SinCount, 3) = WX
            SinData(SinCount, 2) = -100000
            SinData(SinCount, 4) = 100000
            SinData(SinCount, 9) = XSinCount
        ElseIf WorkStyle = 21 Then
            YSinCount = YSinCount + 1
            SinData(SinCount, 0) = 2
            SinData(SinCount, 1) = -100000
            SinData(SinCount, 3) = 100000
            SinData(SinCount, 2) = WY
            SinData(SinCount, 4) = WY
            SinData(SinCount, 9) = YSinCount
        End If

        ' Zeroing these columns stops the row from keeping whatever SinData held at that index
        ' before.
        SinData(SinCount, 5) = 0
        SinData(SinCount, 6) = 0
        SinData(SinCount, 8) = 0
        SinData(SinCount, 10) = 0
        SinData(SinCount, 11) = 0
        SinData(SinCount, 12) = 0  '柱:束  0:假柱　0以外：束　
        SinData(SinCount, 13) = 0  '架構に入っているかどうかの判断用
        SinData(SinCount, 14) = 0  '壁かぶり

        SinData(SinCount, 15) = 0
        SinData(SinCount, 16) = 0  'Ｂ縁            0:無効　1：有効
        SinData(SinCount, 17) = 0  'Ｂ縁レベル
        SinData(SinCount, 18) = 0  'Ｂ縁接合部の印
        SinData(SinCount, 19) = 0  'Ｂ縁交点位置
        SinData(SinCount, 20) = 0  '計算上のＢ縁上端座標（人通貫線）
        SinData(SinCount, 21) = 0  '計算上のＢ縁上端座標（鳥通貫線）
        SinData(SinCount, 22) = 0  'Ｂ縁座標
        SinData(SinCount, 23) = 0  'Ｂ縁座標
        SinData(SinCount, 24) = 0  'Ｂ縁座標
        SinData(SinCount, 25) = 0  '区間の長さ0の時の処理（胴差）
        SinData(SinCount, 26) = 0  '上記の対象壁の開始位置
        SinData(SinCount, 27) = 0  '上記の対象壁の終了位置
        SinData(SinCount, 28) = 0
        SinData(SinCount, 29) = 0

        ' Ippan_TorisinChk runs with TorisinHenNO holding the new row's index. Afterwards, column
        ' 7 becomes 2 if TorisinHenNO equals 1000, and 9 otherwise.
        TorisinHenNO = SinCount

        Ippan_TorisinChk()

        If TorisinHenNO = 1000 Then
            SinData(SinCount, 7) = 2
        Else
            SinData(SinCount, 7) = 9
        End If
        ' Both ToolStrip戻る and 戻るToolStripMenuItem are enabled once a row has been added.
        ToolStrip戻る.Enabled = True
        戻るToolStripMenuItem.Enabled = True
        ' ToriSinSeiri runs before GamenSaihyoji, so the redraw sees SinData after ToriSinSeiri
        ' has processed it.
        ToriSinSeiri()
        GamenSaihyoji()

    End Sub


End Class
