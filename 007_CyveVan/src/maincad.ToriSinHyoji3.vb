' Draws the 通り芯 grid lines for the current floor onto the shared Graphics g, labels each one, and
' records some of the drawn lines in ItijiData. ToriSinHyoji3 first calls ToriSinHyojiChk, which
' may switch the menu from 任意軸名 to 環境設定内容 and so change which label rule applies. It then works
' out the visible world range from main_bord, scaleFactor and GentenX/GentenY. It walks SinData
' row by row, choosing pen and brush colours, drawing dash-dot lines and writing one or two labels
' with the y axis temporarily flipped. Labels may come from the JikumeiHenko call, which passes
' its result through JikumeiHoko, JikumeiSuji and JikuNameHen; KohTenSerch runs last when
' PointStyle is 2.
Imports System.Math

Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    Private Sub ToriSinHyoji3()      '（通り心だけ）の描画

        ' This must run before any label is chosen, because it can uncheck 任意軸名ToolStripMenuItem
        ' and send every label below down the 環境設定内容 branch.
        ToriSinHyojiChk()       'デフォルト、任意軸　チェック


        Dim d As Integer
        Dim c As Integer
        Dim e As Integer

        Dim X(4) As Integer

        ' The font size is in world units and is shrunk once the zoom passes 0.04, so on-screen
        ' text stays near 300*0.04. For example, scaleFactor 0.08 gives Fix(300*0.04/0.08) = 150.
        Dim fontSize3 As Integer = 300

        If scaleFactor > 0.04 Then

            fontSize3 = Fix(fontSize3 * 0.04 / scaleFactor)
        End If

        Dim font3 As New Font("ＭＳ Ｐゴシック", fontSize3, FontStyle.Bold)
        Dim brush3 As System.Drawing.SolidBrush
        Dim pen3 As System.Drawing.Pen
        Dim px As Single, py As Single  '描画開始座標
        Dim format As New StringFormat
        ' These first objects are used only when no row has SinData(e, 0) equal to 1 or 2. Each
        ' such row disposes them and creates new ones, and whichever are current are disposed
        ' after the loop.
        pen3 = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        'まず塗りつぶし色のブラシを作成
        brush3 = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))

        If SinCount <> 0 Then   '通り芯がある時
            Dim strsize As SizeF
            Dim Text3 As String
            ' Text3 briefly holds the visible width in world units as a string, and L and R coerce
            ' it back to a number. With a width of 800 px and scaleFactor 0.04 this is 20000, so L
            ' = -10000 - 20000*GentenX and R = 10000 - 20000*GentenX.
            Text3 = Int(main_bord.Width / scaleFactor)
            ' h is not declared here, so this overwrites shared state. d is the top edge and c the
            ' bottom edge of the visible range; with h 15000 and GentenY 0, d = 7500 and c =
            ' -7500.
            h = Int(main_bord.Height / scaleFactor)
            Dim L As Integer = Int(-Text3 / 2 - Text3 * GentenX)
            Dim R As Integer = Int(Text3 / 2 - Text3 * GentenX)
            d = Int(h / 2 + h * GentenY)
            c = Int((0 - h) / 2 + h * GentenY)

            '２０１１年０７月２９日　スケールを０に戻した時

            If ((ScaleHyoji = 0) And (scaleFactor > 0.04)) Then
            ElseIf ((ScaleHyoji = 1) And (scaleFactor > 0.045)) Then
            ElseIf ((ScaleHyoji = 2) And (scaleFactor > 0.05)) Then
            ElseIf ((ScaleHyoji = 3) And (scaleFactor > 0.055)) Then
            ElseIf ((ScaleHyoji = 4) And (scaleFactor > 0.06)) Then
            Else
                ' The left and bottom edges move inward by 45/scaleFactor unless scaleFactor
                ' exceeds 0.04 + 0.005*ScaleHyoji, and a ScaleHyoji outside 0..4 always moves
                ' them. At ScaleHyoji 0 and scaleFactor 0.04 the shift is 1125.
                L = Int(L + 45 / scaleFactor)
                c = Int(c + 45 / scaleFactor)
            End If

            ' ItijiData is rebuilt on every draw. Only flagged rows drawn under YukaKukakuHoko 2
            ' (vertical) or 1 (horizontal) are added.
            ItijiDataCount = 0

            For e = 1 To SinCount

                ' Type 1 rows are vertical lines at x = SinData(e, 1), and type 2 rows are
                ' horizontal lines at y = SinData(e, 2). Rows of any other type are neither drawn
                ' nor labelled.
                If SinData(e, 0) = 1 Then   'Y方向の通り心
                    pen3.Dispose()
                    brush3.Dispose()
                    ' Colour rule: red when the row matches the floor and its flag column for the
                    ' current floor is 1 (column 10 for Kaisu 1, column 11 for Kaisu 2), blue for
                    ' other matching rows, and green when column 8 is neither Kaisu nor 5.
                    If SinData(e, 8) = Kaisu Or SinData(e, 8) = 5 Then  '階指定の一致or階指定項目に"*"

                        If Kaisu = 1 And SinData(e, 10) = 1 Then
                            pen3 = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                            brush3 = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                        ElseIf Kaisu = 2 And SinData(e, 11) = 1 Then
                            pen3 = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                            brush3 = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                        Else

                            pen3 = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                            brush3 = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 255)))
                        End If

                    Else
                        pen3 = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 125, 0)))
                        brush3 = New SolidBrush(ColorTranslator.FromOle(RGB(0, 125, 0)))
                    End If
                    pen3.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
                    ' Lines appear only when WorkSentakuSyile is 8. YukaKukakuHoko 2 draws and
                    ' records just the rows flagged for the current floor, without checking column
                    ' 8. YukaKukakuHoko 0 draws every vertical row but records nothing.
                    If WorkSentakuSyile = 8 And YukaKukakuHoko = 2 Then  '通り芯
                        If Kaisu = 1 And SinData(e, 10) = 1 Then
                            X(1) = Int(Val(SinData(e, 1)))
                            ' The line starts 910 units above the bottom edge c, which keeps it
                            ' clear of the labels placed between c+200 and c+500 plus the text
                            ' height.
                            g.DrawLine(pen3, X(1), c + 910, X(1), d)
                            '位置表示移動用にデータをセットする
                            ItijiDataCount = ItijiDataCount + 1
                            ' Columns 1 to 4 hold the endpoints x1, y1, x2, y2, and column 8 holds
                            ' the floor. The stored y1 is c itself, not the drawn start c+910.
                            ItijiData(ItijiDataCount, 1) = Val(SinData(e, 1))
                            ItijiData(ItijiDataCount, 2) = c
                            ItijiData(ItijiDataCount, 3) = Val(SinData(e, 1))
                            ItijiData(ItijiDataCount, 4) = d
                            ItijiData(ItijiDataCount, 8) = Kaisu


                        ElseIf Kaisu = 2 And SinData(e, 11) = 1 Then
                            X(1) = Int(Val(SinData(e, 1)))
                            g.DrawLine(pen3, X(1), c + 910, X(1), d)
                            '位置表示移動用にデータをセットする
                            ItijiDataCount = ItijiDataCount + 1
                            ItijiData(ItijiDataCount, 1) = Val(SinData(e, 1))
                            ItijiData(ItijiDataCount, 2) = c
                            ItijiData(ItijiDataCount, 3) = Val(SinData(e, 1))
                            ItijiData(ItijiDataCount, 4) = d
                            ItijiData(ItijiDataCount, 8) = Kaisu
                        End If

                    ElseIf WorkSentakuSyile = 8 And YukaKukakuHoko = 0 Then
                        X(1) = Int(Val(SinData(e, 1)))
                        g.DrawLine(pen3, X(1), c + 910, X(1), d)
                    End If

                    ' Label rule: 任意軸名 uses column 18, with "0" giving a blank label. デフォルト uses
                    ' "X" plus column 9, as does XJikumei 0, while XJikumei 3 uses column 9 bare.
                    ' Any other XJikumei sets JikumeiHoko and JikumeiSuji before calling
                    ' JikumeiHenko and then reads JikuNameHen.
                    If 任意軸名ToolStripMenuItem.Checked = True Then
                        If SinData(e, 18) = "0" Then
                            Text3 = ""
                        Else
                            Text3 = SinData(e, 18)
                        End If
                    ElseIf デフォルトToolStripMenuItem.Checked = True Then  '  デフォルトにする
                        Text3 = "X" & SinData(e, 9)
                    Else
                        If XJikumei = 0 Then        'コンボボックス項目に実軸名も表示
                            Text3 = "X" & SinData(e, 9)
                        ElseIf XJikumei = 3 Then        'コンボボックス項目に任意軸名も表示
                            Text3 = SinData(e, 9)
                        Else
                            JikumeiHoko = 1
                            JikumeiSuji = SinData(e, 9)
                            Call JikumeiHenko()
                            Text3 = JikuNameHen
                        End If
                    End If


                    ' Flipping y before drawing text and flipping it back afterwards leaves g's
                    ' transform as it was for the next line drawing.
                    g.ScaleTransform(1, -1)
                    strsize = g.MeasureString(Text3, font3, 4000, format)
                    ' The label is centred on the line. A line at x 3600 with text 800 wide gives
                    ' px 3200.
                    px = Int(Val(SinData(e, 1))) - Math.Round(strsize.Width / 2, 0)
                    ' In flipped space, py = -c - H - 200 puts the text between world y c+200 and
                    ' c+200+H, just above the bottom edge.
                    py = 0 - c - Math.Round(strsize.Height, 0) - 200
                    g.DrawString(Text3, font3, brush3, px, py)
                    g.ScaleTransform(1, -1)

                    '通り芯二段目表示
                    If SinData(e, 8) = Kaisu Or SinData(e, 8) = 5 Then  '階指定の一致or階指定項目に"*"
                        ' A second label is drawn only for rows on the current floor whose column
                        ' 5 (Kaisu 1) or column 6 (Kaisu 2) is nonzero. Under 任意軸名 it repeats
                        ' column 18, and every other branch shows the column value without an "X"
                        ' prefix.
                        If Kaisu = 1 And SinData(e, 5) <> 0 Then    '２０１５年８月２４日追加
                            If 任意軸名ToolStripMenuItem.Checked = True Then
                                If SinData(e, 18) = "0" Then
                                    Text3 = ""
                                Else
                                    Text3 = SinData(e, 18)
                                End If
                            ElseIf デフォルトToolStripMenuItem.Checked = True Then  '  デフォルトにする
                                Text3 = SinData(e, 5)
                            Else
                                If XJikumei = 0 Or XJikumei = 3 Then        'コンボボックス項目に実軸名、任意軸名も表示
                                    Text3 = SinData(e, 5)
                                Else
                                    JikumeiHoko = 1
                                    JikumeiSuji = SinData(e, 5)
                                    Call JikumeiHenko()
                                    Text3 = JikuNameHen
                                End If
                            End If
                        ElseIf Kaisu = 2 And SinData(e, 6) <> 0 Then    '２０１５年８月２４日追加
                            If 任意軸名ToolStripMenuItem.Checked = True Then
                                If SinData(e, 18) = "0" Then
                                    Text3 = ""
                                Else
                                    Text3 = SinData(e, 18)
                                End If
                            ElseIf デフォルトToolStripMenuItem.Checked = True Then  '  デフォルトにする
                                Text3 = SinData(e, 6)
                            Else
                                If XJikumei = 0 Or XJikumei = 3 Then        'コンボボックス項目に実軸名、任意軸名も表示
                                    Text3 = SinData(e, 6)
                                Else
                                    JikumeiHoko = 1
                                    JikumeiSuji = SinData(e, 6)
                                    Call JikumeiHenko()
                                    Text3 = JikuNameHen
                                End If
                            End If
                        Else
                            ' Skipping is harmless here because the second label is the last step
                            ' for a row.
                            Continue For
                        End If
                        g.ScaleTransform(1, -1)
                        ' Second-row labels are always red, whatever colour the line and first
                        ' label used. This brush is disposed by the next row or after the loop.
                        brush3.Dispose()
                        brush3 = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))

                        strsize = g.MeasureString(Text3, font3, 4000, format)
                        px = Int(Val(SinData(e, 1))) - Math.Round(strsize.Width / 2, 0)
                        ' This second label sits 300 units above the first, between c+500 and
                        ' c+500+H in world y.
                        py = 0 - c - Math.Round(strsize.Height, 0) - 500
                        g.DrawString(Text3, font3, brush3, px, py)
                        g.ScaleTransform(1, -1)
                    End If

                ElseIf SinData(e, 0) = 2 Then   'x方向の通り心
                    pen3.Dispose()
                    brush3.Dispose()
                    If SinData(e, 8) = Kaisu Or SinData(e, 8) = 5 Then  '階指定の一致or階指定項目に"*"

                        If Kaisu = 1 And SinData(e, 10) = 1 Then
                            pen3 = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                            brush3 = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                        ElseIf Kaisu = 2 And SinData(e, 11) = 1 Then
                            pen3 = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
                            brush3 = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                        Else

                            pen3 = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 0, 255)))
                            brush3 = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 255)))
                        End If

                    Else
                        pen3 = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(0, 125, 0)))
                        brush3 = New SolidBrush(ColorTranslator.FromOle(RGB(0, 125, 0)))
                    End If
                    pen3.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot

                    ' Horizontal rows mirror the vertical rule, except that flagged rows are drawn
                    ' under YukaKukakuHoko 1 instead of 2.
                    If WorkSentakuSyile = 8 And YukaKukakuHoko = 1 Then  '通り芯
                        If Kaisu = 1 And SinData(e, 10) = 1 Then
                            X(2) = Int(Val(SinData(e, 2)))
                            ' The line runs from L+910 to the right edge R, which leaves a left
                            ' margin for the labels placed at L+100 and L+900.
                            g.DrawLine(pen3, L + 910, X(2), R, X(2))
                            '位置表示移動用にデータをセットする
                            ItijiDataCount = ItijiDataCount + 1
                            ' For horizontal rows the recorded x endpoints are the visible edges L
                            ' and R, not the drawn start L+910.
                            ItijiData(ItijiDataCount, 1) = L
                            ItijiData(ItijiDataCount, 2) = Val(SinData(e, 2))
                            ItijiData(ItijiDataCount, 3) = R
                            ItijiData(ItijiDataCount, 4) = Val(SinData(e, 2))
                            ItijiData(ItijiDataCount, 8) = Kaisu

                        ElseIf Kaisu = 2 And SinData(e, 11) = 1 Then
                            X(2) = Int(Val(SinData(e, 2)))
                            g.DrawLine(pen3, L + 910, X(2), R, X(2))
                            '位置表示移動用にデータをセットする
                            ItijiDataCount = ItijiDataCount + 1
                            ItijiData(ItijiDataCount, 1) = L
                            ItijiData(ItijiDataCount, 2) = Val(SinData(e, 2))
                            ItijiData(ItijiDataCount, 3) = R
                            ItijiData(ItijiDataCount, 4) = Val(SinData(e, 2))
                            ItijiData(ItijiDataCount, 8) = Kaisu
                        End If

                    ElseIf WorkSentakuSyile = 8 And YukaKukakuHoko = 0 Then
                        X(2) = Int(Val(SinData(e, 2)))
                        g.DrawLine(pen3, L + 910, X(2), R, X(2))
                    End If

                    ' Labels follow the same rule as vertical rows but use "Y", YJikumei and
                    ' JikumeiHoko 2.
                    If 任意軸名ToolStripMenuItem.Checked = True Then
                        If SinData(e, 18) = "0" Then
                            Text3 = ""
                        Else
                            Text3 = SinData(e, 18)
                        End If
                    ElseIf デフォルトToolStripMenuItem.Checked = True Then  '  デフォルトにする
                        Text3 = "Y" & SinData(e, 9)
                    Else
                        If YJikumei = 0 Then        'コンボボックス項目に実軸名も表示
                            Text3 = "Y" & SinData(e, 9)
                        ElseIf YJikumei = 3 Then        'コンボボックス項目に任意軸名も表示
                            Text3 = SinData(e, 9)
                        Else
                            JikumeiHoko = 2
                            JikumeiSuji = SinData(e, 9)
                            Call JikumeiHenko()
                            Text3 = JikuNameHen
                        End If
                    End If
                    g.ScaleTransform(1, -1)
                    strsize = g.MeasureString(Text3, font3, 4000, format)
                    px = L + 100
                    ' The label is centred vertically on the line. A line at y 5000 with text 400
                    ' high gives py -5200, so the text spans world y 5200 down to 4800.
                    py = -Int(Val(SinData(e, 2))) - Math.Round(strsize.Height / 2, 0)

                    g.DrawString(Text3, font3, brush3, px, py)
                    g.ScaleTransform(1, -1)

                    '通り芯二段目
                    If SinData(e, 8) = Kaisu Or SinData(e, 8) = 5 Then  '階指定の一致or階指定項目に"*"
                        If Kaisu = 1 And SinData(e, 5) <> 0 Then    '２０１５年８月２４日追加
                            If 任意軸名ToolStripMenuItem.Checked = True Then
                                If SinData(e, 18) = "0" Then
                                    Text3 = ""
                                Else
                                    Text3 = SinData(e, 18)
                                End If
                            ElseIf デフォルトToolStripMenuItem.Checked = True Then  '  デフォルトにする
                                Text3 = SinData(e, 5)
                            Else
                                If YJikumei = 0 Or YJikumei = 3 Then        'コンボボックス項目に実軸名、任意軸名も表示
                                    Text3 = SinData(e, 5)
                                Else
                                    JikumeiHoko = 2
                                    JikumeiSuji = SinData(e, 5)
                                    Call JikumeiHenko()
                                    Text3 = JikuNameHen
                                End If
                            End If
                        ElseIf Kaisu = 2 And SinData(e, 6) <> 0 Then    '２０１５年８月２４日追加
                            If 任意軸名ToolStripMenuItem.Checked = True Then
                                If SinData(e, 18) = "0" Then
                                    Text3 = ""
                                Else
                                    Text3 = SinData(e, 18)
                                End If
                            ElseIf デフォルトToolStripMenuItem.Checked = True Then  '  デフォルトにする
                                Text3 = SinData(e, 6)
                            Else
                                If YJikumei = 0 Or YJikumei = 3 Then        'コンボボックス項目に実軸名、任意軸名も表示
                                    Text3 = SinData(e, 6)
                                Else
                                    JikumeiHoko = 2
                                    JikumeiSuji = SinData(e, 6)
                                    Call JikumeiHenko()
                                    Text3 = JikuNameHen
                                End If
                            End If
                        Else
                            Continue For
                        End If

                        g.ScaleTransform(1, -1)
                        brush3.Dispose()
                        brush3 = New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))

                        strsize = g.MeasureString(Text3, font3, 4000, format)
                        ' The second label sits 800 units to the right of the first, at the same
                        ' height.
                        px = L + 900
                        py = -Int(Val(SinData(e, 2))) - Math.Round(strsize.Height / 2, 0)

                        g.DrawString(Text3, font3, brush3, px, py)
                        g.ScaleTransform(1, -1)

                    End If
                End If

            Next e

        End If

        ' Whichever pen and brush are current are disposed here along with the font and format, so
        ' nothing created in this method outlives it.
        pen3.Dispose()
        brush3.Dispose()
        font3.Dispose()
        format.Dispose()

        ' KohTenSerch runs only after all grid lines and ItijiData are in place, and only when
        ' PointStyle is 2.
        If PointStyle = 2 Then
            KohTenSerch()
        End If

    End Sub
    ''' <summary>
    ''' If 任意軸名 is checked but no SinData row has a column 18 name other than "0" or blank, this
    ''' switches the menu to 環境設定内容 and tells the user so. It changes nothing when SinCount is 0, or
    ''' when WorkSentakuSyile is 2 and WorkStyle is 6.
    ''' </summary>
    Private Sub ToriSinHyojiChk()
        'デフォルト、任意軸　チェック
        Dim Moji2 As String
        Moji2 = ""
        If 任意軸名ToolStripMenuItem.Checked = False Then Exit Sub

        If WorkSentakuSyile = 2 And WorkStyle = 6 Then Exit Sub

        If SinCount <> 0 Then   '通り芯がある時
            Dim e As Integer
            For e = 1 To SinCount

                Moji2 = ""
                Moji2 = SinData(e, 18)
                ' Blank and "0" both count as no name, and the scan continues. The first row with
                ' a real name exits at once and keeps 任意軸名.
                If Moji2 = "0" Or Trim(Moji2) = "" Then
                Else
                    Exit Sub
                End If

            Next e
            環境設定内容ToolStripMenuItem.Checked = True
            任意軸名ToolStripMenuItem.Checked = False
            デフォルトToolStripMenuItem.Checked = False
            ' The message explains that 任意軸名 was chosen but no names are registered, so the 環境設定
            ' grid display is used instead. Each Chr(13) pair adds a blank line between phrases.
            MessageBox.Show("通り芯で、任意軸名表示を選択されましたが、" & Chr(13) & Chr(13) _
                        & "任意軸名が登録されていませんので、" & Chr(13) & Chr(13) _
                         & "環境設定の通芯表示とします。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If

    End Sub

End Class
