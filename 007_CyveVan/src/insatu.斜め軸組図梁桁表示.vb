' Draws the beam and girder bands and the axis labels of one oblique frame elevation onto a print
' Graphics. It takes the X-direction path when NanameSinData(NTori, 0) is 3 and the Y-direction
' path when it is 4; any other value draws nothing but still changes the transform. Spans come
' from the shared XWidth1/XWidth2 (or YWidth1/YWidth2) pairs, and the second pair is only
' consulted when Kaidate is nonzero. Labels come from the SinData axis table, named by the menu
' choices on maincad or by JikumeiHenko through the shared JikumeiHoko, JikumeiSuji and
' JikuNameHen fields. The method leaves g scaled and translated, so anything drawn on g afterwards
' works in the changed coordinates.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub 斜め軸組図梁桁表示(ByVal g As System.Drawing.Graphics)

        ' Every drawing branch disposes this pen and makes a 20-wide one before drawing, blue for
        ' color printing and black otherwise, so this thin pen never draws.
        Dim p As Pen = New Pen(ColorTranslator.FromOle(RGB(0, 0, 0)))  '文字は細い黒
        Dim InsatuBrush As New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 0)))  '文字は黒
        Dim InsatuFontSize As Single = 9
        ' This font is never drawn with; it is disposed and replaced by a size-1000 font before
        ' any text is drawn.
        Dim InsFont As New Font(InsatuFont, InsatuFontSize, FontStyle.Regular)
        Dim x As Integer

        Dim ptsTriangle(2) As Point  '座標指定を行う変数
        Dim ptsitw1 As Point  '座標指定を行う変数
        Dim ptsitw2 As Point  '座標指定を行う変数
        Dim ptsitw3 As Point  '座標指定を行う変数
        ptsitw1 = New Point(-3000, -3000)
        ptsitw2 = New Point(-1000, -3000)
        ptsitw3 = New Point(-2500, -500)

        ptsTriangle(0) = ptsitw1
        ptsTriangle(1) = ptsitw2
        ptsTriangle(2) = ptsitw3

        Dim ptsitw() As Point = ptsTriangle

        Dim r As Rectangle

        Dim px(4) As Single

        Dim sf As New StringFormat
        Dim sj As String
        Dim strSize As SizeF
        Dim X1, Y1 As Single
        sj = ""

        'xy交点

        If NanameSinData(NTori, 0) = 3 Then
            p.Dispose()
            If Checkカラー印刷.Checked Then
                p = New Pen(Brushes.Blue)
            Else
                p = New Pen(Brushes.Black)
            End If
            p.Width = 20  '太い黒
            ' A pair with equal ends counts as no beam at this level. The band at Y 400, 100 high,
            ' runs from 50 before the first end to 50 past the second; for example, XWidth1 =
            ' (1000, 4000) gives X 950 and width |950 - 4050| = 3100.
            If XWidth1(0) <> XWidth1(1) Then 'XWidth1がXWidth2の寸法内にあるか判断する
                'ＸＷｉｄｔｈ１は上層なので上層左上に描く
                'で外寸と芯寸法前後取得する

                r.X = Int(XWidth1(0) - 50)
                r.Y = 400
                r.Width = Int(Math.Abs((XWidth1(0) - 50) - (XWidth1(1) + 50)))
                r.Height = 100

                g.DrawRectangle(p, r)

                ' With Kaidate 0 only the first pair is used, and the 300-high band at Y 3000
                ' repeats the XWidth1 span.
                If Kaidate = 0 Then
                    r.X = Int(XWidth1(0) - 50)
                    r.Y = 3000
                    r.Width = Int(Math.Abs((XWidth1(0) - 50) - (XWidth1(1) + 50)))
                    r.Height = 300
                    g.DrawRectangle(p, r)
                Else
                    If XWidth2(0) <> XWidth2(1) Then
                        ' The four tests compare starts and ends with SakuzuGosa as slack, and the
                        ' band takes the outer start and outer end of the two spans: XWidth1
                        ' alone, XWidth2 start to XWidth1 end, XWidth1 start to XWidth2 end, or
                        ' XWidth2 alone. The first test that holds wins, and if none holds no band
                        ' is drawn at Y 3000. With slack 5, XWidth1 (2000, 6000) and XWidth2
                        ' (1000, 5000) fail the first test and pass the second, giving X 950 and
                        ' width 5100.
                        If XWidth1(0) < XWidth2(0) + SakuzuGosa And XWidth1(1) > XWidth2(1) - SakuzuGosa Then
                            ' Rectangle をグリッドの座標より描画 
                            r.X = Int(XWidth1(0) - 50)
                            r.Y = 3000
                            r.Width = Int(Math.Abs((XWidth1(0) - 50) - (XWidth1(1) + 50)))
                            r.Height = 300
                            g.DrawRectangle(p, r)
                        ElseIf XWidth2(0) < XWidth1(0) + SakuzuGosa And XWidth1(1) > XWidth2(1) - SakuzuGosa Then
                            r.X = Int(XWidth2(0) - 50)
                            r.Y = 3000
                            r.Width = Int(Math.Abs((XWidth2(0) - 50) - (XWidth1(1) + 50)))
                            r.Height = 300
                            g.DrawRectangle(p, r)
                        ElseIf XWidth1(0) < XWidth2(0) + SakuzuGosa And XWidth2(1) > XWidth1(1) - SakuzuGosa Then
                            r.X = Int(XWidth1(0) - 50)
                            r.Y = 3000
                            r.Width = Int(Math.Abs((XWidth1(0) - 50) - (XWidth2(1) + 50)))
                            r.Height = 300
                            g.DrawRectangle(p, r)
                        ElseIf XWidth2(0) < XWidth1(0) + SakuzuGosa And XWidth2(1) > XWidth1(1) - SakuzuGosa Then
                            r.X = Int(XWidth2(0) - 50)
                            r.Y = 3000
                            r.Width = Int(Math.Abs((XWidth2(0) - 50) - (XWidth2(1) + 50)))
                            r.Height = 300
                            g.DrawRectangle(p, r)
                        End If
                    Else
                        ' When the lower pair has equal ends, the band falls back to the XWidth1
                        ' span.
                        r.X = Int(XWidth1(0) - 50)
                        r.Y = 3000
                        r.Width = Int(Math.Abs((XWidth1(0) - 50) - (XWidth1(1) + 50)))
                        r.Height = 300
                        g.DrawRectangle(p, r)
                    End If
                End If
            End If
        ElseIf NanameSinData(NTori, 0) = 4 Then
            p.Dispose()
            If Checkカラー印刷.Checked Then
                p = New Pen(Brushes.Blue)
            Else
                p = New Pen(Brushes.Black)
            End If
            p.Width = 20  '太い黒

            ' Same layout as the X branch, with YWidth1 and YWidth2 in place of the X pairs.
            If YWidth1(0) <> YWidth1(1) Then
                'で外寸と芯寸法前後取得する

                r.X = Int(YWidth1(0) - 50)
                r.Y = 400
                r.Width = Int(Math.Abs((YWidth1(0) - 50) - (YWidth1(1) + 50)))
                r.Height = 100

                g.DrawRectangle(p, r)
                If Kaidate = 0 Then
                    r.X = Int(YWidth1(0) - 50)
                    r.Y = 3000
                    r.Width = Int(Math.Abs((YWidth1(0) - 50) - (YWidth1(1) + 50)))
                    r.Height = 300
                    g.DrawRectangle(p, r)
                Else
                    If YWidth2(0) <> YWidth2(1) Then
                        If YWidth1(0) < YWidth2(0) + SakuzuGosa And YWidth1(1) > YWidth2(1) - SakuzuGosa Then
                            ' Rectangle をグリッドの座標より描画 
                            r.X = Int(YWidth1(0) - 50)
                            r.Y = 3000
                            r.Width = Int(Math.Abs((YWidth1(0) - 50) - (YWidth1(1) + 50)))
                            r.Height = 300
                            g.DrawRectangle(p, r)
                        ElseIf YWidth2(0) < YWidth1(0) + SakuzuGosa And YWidth1(1) > YWidth2(1) - SakuzuGosa Then
                            r.X = Int(YWidth2(0) - 50)
                            r.Y = 3000
                            r.Width = Int(Math.Abs((YWidth2(0) - 50) - (YWidth1(1) + 50)))
                            r.Height = 300
                            g.DrawRectangle(p, r)
                        ElseIf YWidth1(0) < YWidth2(0) + SakuzuGosa And YWidth2(1) > YWidth1(1) - SakuzuGosa Then
                            r.X = Int(YWidth1(0) - 50)
                            r.Y = 3000
                            r.Width = Int(Math.Abs((YWidth1(0) - 50) - (YWidth2(1) + 50)))
                            r.Height = 300
                            g.DrawRectangle(p, r)
                        ElseIf YWidth2(0) < YWidth1(0) + SakuzuGosa And YWidth2(1) > YWidth1(1) - SakuzuGosa Then
                            r.X = Int(YWidth2(0) - 50)
                            r.Y = 3000
                            r.Width = Int(Math.Abs((YWidth2(0) - 50) - (YWidth2(1) + 50)))
                            r.Height = 300
                            g.DrawRectangle(p, r)
                        End If
                    Else
                        r.X = Int(YWidth1(0) - 50)
                        r.Y = 3000
                        r.Width = Int(Math.Abs((YWidth1(0) - 50) - (YWidth1(1) + 50)))
                        r.Height = 300
                        g.DrawRectangle(p, r)
                    End If
                End If
            End If
        End If

        ' A third 300-high band at Y 6000 shows the second pair's own span, drawn only when
        ' Kaidate is nonzero and that pair's ends differ.
        If Kaidate = 0 Then

        Else
            If NanameSinData(NTori, 0) = 3 Then
                p.Dispose()
                If Checkカラー印刷.Checked Then
                    p = New Pen(Brushes.Blue)
                Else
                    p = New Pen(Brushes.Black)
                End If
                p.Width = 20  '太い黒
                If XWidth2(0) <> XWidth2(1) Then

                    r.X = Int(XWidth2(0) - 50)
                    r.Y = 6000
                    r.Width = Int(Math.Abs((XWidth2(0) - 50) - (XWidth2(1) + 50)))
                    r.Height = 300
                    g.DrawRectangle(p, r)
                End If
            ElseIf NanameSinData(NTori, 0) = 4 Then
                p.Dispose()
                If Checkカラー印刷.Checked Then
                    p = New Pen(Brushes.Blue)
                Else
                    p = New Pen(Brushes.Black)
                End If
                p.Width = 20  '太い黒
                If YWidth2(0) <> YWidth2(1) Then
                    r.X = Int(YWidth2(0) - 50)
                    r.Y = 6000
                    r.Width = Int(Math.Abs((YWidth2(0) - 50) - (YWidth2(1) + 50)))
                    r.Height = 300
                    g.DrawRectangle(p, r)
                End If
            End If
        End If

        'イチ(1)の場合

        InsatuFontSize = 1000

        'MS Pゴシックでは文字が右下にずれる印刷になる
        'MS ゴシックは下に一生懸命ずれる、特に２０００サイズゆえミリ単位小さくすると

        InsFont.Dispose()
        ' Labels use size 1000 in the current page units. The Gothic setting is swapped for its
        ' proportional Gothic face, and every other setting falls back to proportional Mincho, so
        ' InsatuFont only chooses between these two faces.
        If InsatuFont = "ＭＳ ゴシック" Then
            InsFont = New Font("ＭＳ Ｐゴシック", InsatuFontSize, FontStyle.Regular)
        Else
            InsFont = New Font("ＭＳ Ｐ明朝", InsatuFontSize, FontStyle.Regular)
        End If

        ' Mirrors Y for the label drawing; the matching call after the label loops cancels it,
        ' since two scalings by -1 give the identity.
        g.ScaleTransform(1, -1)


        If NanameSinData(NTori, 0) = 3 Then

            ' Only SinData rows whose column 0 is 1 (X axes) get labels here; rows run from 1 to
            ' SinCount.
            For x = 1 To SinCount
                If SinData(x, 0) = 1 Then
                    'x方向

                    If Checkカラー印刷.Checked Then
                        ' In color mode the brush is replaced only for status 9 (green) or 2
                        ' (red). Any other row keeps the color left by the previous labeled row,
                        ' or the starting black if no earlier row changed it.
                        If SinData(x, 7) = 9 Then
                            InsatuBrush.Dispose()
                            InsatuBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 125, 0)))  '文字は緑
                        End If
                        If SinData(x, 7) = 2 Then
                            InsatuBrush.Dispose()
                            InsatuBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))  '文字は赤
                        End If
                    Else
                        InsatuBrush.Dispose()
                        InsatuBrush = New SolidBrush(Color.Black) '文字は黒
                    End If


                    ' The arbitrary-name menu uses column 18, where the text "0" means an empty
                    ' label; the default menu prefixes X to column 9; otherwise XJikumei chooses a
                    ' prefixed, bare or converted name.
                    If maincad.任意軸名ToolStripMenuItem.Checked Then
                        If SinData(x, 18) = "0" Then
                            W = ""
                        Else
                            W = SinData(x, 18)
                        End If
                    ElseIf maincad.デフォルトToolStripMenuItem.Checked Then
                        W = "X" & SinData(x, 9)
                    Else

                        If XJikumei = 0 Then '日本語
                            W = "X" & SinData(x, 9)
                        ElseIf XJikumei = 3 Then '空白
                            W = SinData(x, 9)
                        Else
                            ' JikumeiHenko works through shared fields: direction and number must
                            ' be set before the call, and JikuNameHen is read right after it.
                            JikumeiHoko = 1
                            JikumeiSuji = SinData(x, 9)
                            JikumeiHenko()
                            W = JikuNameHen
                        End If
                    End If

                    ' Measuring with a 2000 layout width lets the label be centred on its axis: X1
                    ' is the column 1 position plus 30, less half the text width. For column 1 =
                    ' "1200" and a width of 600, X1 = 1230 - 300 = 930.
                    strSize = g.MeasureString(W, InsFont, 2000, sf)

                    X1 = Int(Val(SinData(x, 1)) + 30) - ((strSize.Width) / 2)
                    ' Y1 shrinks as GridBairitu grows; for example, GridBairitu 0.5 gives 4.
                    Y1 = 2 / GridBairitu

                    g.DrawString(W, InsFont, InsatuBrush, X1, Y1)
                End If
            Next

        ElseIf NanameSinData(NTori, 0) = 4 Then


            ' This loop mirrors the X loop, using rows whose column 0 is 2, the Y prefix,
            ' YJikumei, direction 2, and column 2 as the axis position.
            For x = 1 To SinCount
                If SinData(x, 0) = 2 Then
                    If Checkカラー印刷.Checked Then
                        If SinData(x, 7) = 9 Then
                            InsatuBrush.Dispose()
                            InsatuBrush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 125, 0)))  '文字は緑
                        End If
                        If SinData(x, 7) = 2 Then
                            InsatuBrush.Dispose()
                            InsatuBrush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))  '文字は赤
                        End If
                    Else
                        InsatuBrush.Dispose()
                        InsatuBrush = New SolidBrush(Color.Black) '文字は黒
                    End If

                    If maincad.任意軸名ToolStripMenuItem.Checked Then
                        If SinData(x, 18) = "0" Then
                            W = ""
                        Else
                            W = SinData(x, 18)
                        End If
                    ElseIf maincad.デフォルトToolStripMenuItem.Checked Then
                        W = "Y" & SinData(x, 9)
                    Else

                        If YJikumei = 0 Then '日本語
                            W = "Y" & SinData(x, 9)
                        ElseIf YJikumei = 3 Then '空白
                            W = SinData(x, 9)
                        Else
                            JikumeiHoko = 2
                            JikumeiSuji = SinData(x, 9)
                            JikumeiHenko()
                            W = JikuNameHen
                        End If
                    End If
                    strSize = g.MeasureString(W, InsFont, 2000, sf)

                    X1 = Int(Val(SinData(x, 2)) + 30) - ((strSize.Width) / 2)
                    Y1 = 2 / GridBairitu

                    g.DrawString(W, InsFont, InsatuBrush, X1, Y1)
                End If
            Next
        End If


        g.ScaleTransform(1, -1)

        ' Applies a scale of 1/GridBairitu with a Y flip on top of the current transform; with
        ' GridBairitu 10, one unit afterwards covers a tenth of a unit before.
        g.ScaleTransform(1 / GridBairitu, (-1) / GridBairitu)


        ' The origin then shifts left by half of PrWidth and vertically by a fixed offset plus
        ' PTop: 50 for small print with SyuturyokuHoko 1, 185 for small print otherwise, and 85
        ' for normal print. These offsets are in the newly scaled units, because
        ' TranslateTransform prepends by default.
        If SmollPrint = 1 Then
            If SyuturyokuHoko = 1 Then
                g.TranslateTransform((-PrWidth) / 2, -50 - PTop)
            Else
                g.TranslateTransform((-PrWidth) / 2, -185 - PTop)
            End If
        Else
            g.TranslateTransform((-PrWidth) / 2, -85 - PTop)
        End If

        ' Only the pen, brush and font made here are disposed; the transform changes stay on g.
        p.Dispose()
        InsatuBrush.Dispose()
        InsFont.Dispose()
        'ここまでは実寸で
        System.Threading.Thread.Sleep(100)
        ' Sleep blocks the calling thread for 100 ms, and DoEvents then processes pending window
        ' messages before the method returns.
        System.Windows.Forms.Application.DoEvents()

    End Sub
End Class
