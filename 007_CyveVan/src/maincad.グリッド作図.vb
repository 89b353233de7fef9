' Draws a scaled grid frame with axis labels onto a Graphics, then later undoes the coordinate
' transform used for it. グリッド作図 sizes a square frame from the MaxWidthX/Y bounds, sets a
' page-centred, Y-up world transform, and draws the border, dash-dot centre lines, dotted grid
' lines and value labels, leaving that transform in place. グリッド作図取止 reverses the transform using
' the GridBairitu value left in the shared field, so it must be called after グリッド作図 on the same
' Graphics, with GridBairitu unchanged in between.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' How far the largest absolute bound reaches past 9000; only set when some bound falls outside
    ''' ±9000.
    ''' </summary>
    Private MaxLengs
    ''' <summary>
    ''' Final world scale factor; it is shared with グリッド作図取止, which divides by it to undo the
    ''' transform.
    ''' </summary>
    Private GridBairitu
    ''' <summary>
    ''' Half-width and half-height of the frame in drawing units; the frame spans -ww to +ww on each
    ''' axis.
    ''' </summary>
    Private ww_width, ww_height As Object
    '用紙系

    Private Sub グリッド作図(g As Graphics)
        Dim p As Pen
        Dim myFont As Font
        Dim gr As Single '点のｘ軸座標
        Dim grValue As Single '目盛りの値
        Dim KurikaeshiX1 As Integer
        Dim KurikaeshiSW1 As Integer
        Dim grF As Single '点のｙ軸座標
        Dim SB As SolidBrush
        Dim myStringSubuns As Single

        Dim myString As String

        Dim PLP() As Single

        p = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))
        SB = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))
        myStringSubuns = 9
        myFont = New System.Drawing.Font(InsatuFont, myStringSubuns, FontStyle.Regular)

        Dim rect As SizeF
        Dim hin As StringFormat
        hin = New StringFormat()

        ReDim PLP(4)

        ' Page units are millimetres, so the translation below is in millimetres and the scale
        ' maps drawing units to millimetres.
        g.PageUnit = GraphicsUnit.Millimeter

        GridBairitu = 1 'グリッド描画用の変数
        ' If every bound lies inside ±9000, a fixed half-extent of 10000 is used and the scale
        ' stays 1.
        If MaxWidthX1(1) > -9000 And MaxWidthX2(1) < 9000 And MaxWidthY1(1) > -9000 And MaxWidthY2(1) < 9000 Then
            ww_width = 10000
            ww_height = 10000

        Else

            '全ての図形がおさまる最大長さを求める
            MaxLengs = Math.Abs(MaxWidthX1(1)) - 9000

            If MaxLengs < Math.Abs(MaxWidthX2(1)) - 9000 Then
                MaxLengs = Math.Abs(MaxWidthX2(1)) - 9000
            End If
            If MaxLengs < Math.Abs(MaxWidthY1(1)) - 9000 Then
                MaxLengs = Math.Abs(MaxWidthY1(1)) - 9000
            End If
            If MaxLengs < Math.Abs(MaxWidthY2(1)) - 9000 Then
                MaxLengs = Math.Abs(MaxWidthY2(1)) - 9000
            End If


            ' Rounds the overshoot down to a whole 1000 and adds a 1000 margin, e.g.
            ' MaxWidthX2(1)=12500 gives MaxLengs 3500, ww 10000+3000+1000=14000 and a scale of
            ' 10000/14000 ≈ 0.714.
            ww_width = 10000 + (Fix(MaxLengs / 1000) * 1000) + 1000
            ww_height = 10000 + (Fix(MaxLengs / 1000) * 1000) + 1000
            GridBairitu = 10000 / ww_width
        End If


        GridBairitu = GridBairitu * 0.0085

        ' Origin goes to the page centre, raised by 33 mm; the negative Y scale makes positive Y
        ' point up the page.
        g.TranslateTransform((PrWidth / 2), (PrHeight / 2) - 33)
        g.ScaleTransform(GridBairitu, -GridBairitu)
        System.Threading.Thread.Sleep(100)
        Application.DoEvents()



        PLP(1) = Int(ww_width)
        PLP(2) = Int(ww_height)

        p.Dispose()
        p = New Pen(Brushes.Black)
        p.Width = 30

        p.DashStyle = Drawing2D.DashStyle.Solid

        ' Border rectangle at ±ww; the pen width is in drawing units, so it thins as the scale
        ' shrinks.
        g.DrawLine(p, -PLP(1), PLP(2), -PLP(1), -PLP(2))
        g.DrawLine(p, PLP(1), PLP(2), PLP(1), -PLP(2))
        g.DrawLine(p, -PLP(1), -PLP(2), PLP(1), -PLP(2))
        g.DrawLine(p, -PLP(1), PLP(2), PLP(1), PLP(2))
        'X中心線

        p.Width = 20
        p.DashStyle = Drawing2D.DashStyle.DashDot
        g.DrawLine(p, 0, PLP(2), 0, -PLP(2))
        g.DrawLine(p, -PLP(1), 0, PLP(1), 0)

        SB.Dispose()
        SB = New SolidBrush(Color.Black)


        ' Flips Y back so text is not drawn upside down; in this space a positive Y lies below the
        ' origin, so ww_height plus half the text height sits just below the bottom border.
        g.ScaleTransform(1, -1)

        myFont.Dispose()
        myStringSubuns = 900 / (1 + GridBairitu)
        If InsatuFont = "ＭＳ ゴシック" Then
            myFont = New System.Drawing.Font("ＭＳ Ｐゴシック", myStringSubuns, FontStyle.Regular)
        Else
            myFont = New System.Drawing.Font("ＭＳ Ｐ明朝", myStringSubuns, FontStyle.Regular)
        End If
        myString = "X0"
        rect = g.MeasureString(myString, myFont, 2000, hin)
        gr = PLeft - rect.Width / 2
        grF = ww_height + rect.Height / 2
        g.DrawString(myString, myFont, SB, gr, grF)


        myString = "Y0"
        rect = g.MeasureString(myString, myFont, 2000, hin)
        ' Y labels sit 100 units to the right of the right border, vertically centred on their
        ' line.
        gr = PLeft + ww_width + 100
        grF = -rect.Height / 2
        g.DrawString(myString, myFont, SB, gr, grF)

        ' Restores the Y-up orientation, since the two flips cancel.
        g.ScaleTransform(1, -1)
        '目盛り線

        SB.Dispose()
        SB = New SolidBrush(Color.Black)

        myFont.Dispose()
        myStringSubuns = 600 / (1 + GridBairitu)
        If InsatuFont = "ＭＳ ゴシック" Then
            myFont = New System.Drawing.Font("ＭＳ Ｐゴシック", myStringSubuns, FontStyle.Regular)
        Else
            myFont = New System.Drawing.Font("ＭＳ Ｐ明朝", myStringSubuns, FontStyle.Regular)
        End If
        ' The switch starts at 1, so multiple 1 is skipped and only even multiples of GRID get a
        ' label and lines, e.g. GRID=500 and ww 10000 draws ±1000, ±2000 … ±10000, and multiple 21
        ' (10500) ends the loop.
        KurikaeshiSW1 = 1
        KurikaeshiX1 = 1
        Do
            ' When Val(GRID) is 0 the value never exceeds the frame, so the 100-step cap alone
            ' ends the loop.
            grValue = Int(KurikaeshiX1 * Val(GRID))
            If grValue > ww_width Then Exit Do
            If KurikaeshiSW1 = 0 Then
                KurikaeshiSW1 = 1
                g.ScaleTransform(1, -1)
                ' The positive value is labelled on the +X side and its negative on the -X side,
                ' both below the frame.
                myString = grValue
                rect = g.MeasureString(myString, myFont, 2000, hin)
                gr = PLeft + grValue - rect.Width / 2
                grF = ww_height + rect.Height / 2
                g.DrawString(myString, myFont, SB, gr, grF)
                myString = -grValue
                rect = g.MeasureString(myString, myFont, 2000, hin)
                gr = PLeft - grValue - rect.Width / 2
                grF = ww_height + rect.Height / 2
                g.DrawString(myString, myFont, SB, gr, grF)
                g.ScaleTransform(1, -1)
            Else
                KurikaeshiSW1 = 0
                GoTo 条件分岐EXIT1
            End If


            p.Dispose()
            p = New Pen(Brushes.Black)
            p.DashStyle = Drawing2D.DashStyle.Dot
            p.Width = 10

            PLP(1) = ww_width
            PLP(2) = ww_height
            PLP(3) = grValue
            ' Dotted vertical lines at ±grValue span the full frame height.
            g.DrawLine(p, PLP(3), -PLP(2), PLP(3), PLP(2))
            g.DrawLine(p, -PLP(3), -PLP(2), -PLP(3), PLP(2))

条件分岐EXIT1:
            KurikaeshiX1 = KurikaeshiX1 + 1
        Loop While KurikaeshiX1 <= 100
        KurikaeshiSW1 = 1
        KurikaeshiX1 = 1
        Do
            grValue = Int(KurikaeshiX1 * Val(GRID))
            If grValue > ww_height Then Exit Do
            If KurikaeshiSW1 = 0 Then
                KurikaeshiSW1 = 1
                g.ScaleTransform(1, -1)
                myString = grValue
                rect = g.MeasureString(myString, myFont, 2000, hin)
                gr = PLeft + ww_width + 100
                ' In the flipped text space, -grValue puts the positive label level with the upper
                ' line at +grValue.
                grF = -grValue - rect.Height / 2
                g.DrawString(myString, myFont, SB, gr, grF)
                myString = -grValue
                rect = g.MeasureString(myString, myFont, 2000, hin)
                gr = PLeft + ww_width + 100
                grF = grValue - rect.Height / 2
                g.DrawString(myString, myFont, SB, gr, grF)
                g.ScaleTransform(1, -1)
            Else
                KurikaeshiSW1 = 0
                GoTo 条件分岐EXIT2
            End If


            p.Dispose()
            p = New Pen(Brushes.Black)
            p.DashStyle = Drawing2D.DashStyle.Dot
            p.Width = 10

            PLP(1) = ww_width
            PLP(2) = ww_height
            PLP(3) = grValue
            ' Dotted horizontal lines at ±grValue span the full frame width.
            g.DrawLine(p, -PLP(1), PLP(3), PLP(1), PLP(3))
            g.DrawLine(p, -PLP(1), -PLP(3), PLP(1), -PLP(3))

条件分岐EXIT2:
            KurikaeshiX1 = KurikaeshiX1 + 1
        Loop While KurikaeshiX1 <= 100
        p.Dispose()
        SB.Dispose()
        myFont.Dispose()
        hin.Dispose()
    End Sub

    Private Sub グリッド作図取止(g As Graphics)

        ' Undoes the scale first, then the translation, reversing the order in which グリッド作図
        ' applied them, so the Graphics returns to its earlier transform.
        g.ScaleTransform(1 / GridBairitu, -1 / GridBairitu)
        g.TranslateTransform(-PrWidth / 2, -PrHeight / 2 + 33)
        System.Threading.Thread.Sleep(100)
        Application.DoEvents()
    End Sub

End Class
