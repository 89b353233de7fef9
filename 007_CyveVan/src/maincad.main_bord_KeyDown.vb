' Handles keyboard input on the drawing board: the arrow keys pan the view, PageDown, PageUp and
' Home change the zoom, Escape steps back, and F1 to F7 pick a point-snap mode. Panning and
' zooming go through the shared view state GentenX, GentenY and scaleFactor. After the view
' changes, the handler moves the in-progress figure points (ptStart, ptTotyu, ptHukusya1/2 and
' ptSakuzu) so they stay on the same drawing location, then redraws. ZentaiGamenModosu is the
' second half of a pair: for WorkStyle 35, the points are divided by the old scale on entry and
' multiplied by the current scale on every path that follows.
Imports Microsoft.Win32

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Drawing units map to pixels as pixel = (drawing − leftEdge) × scaleFactor for X, and pixel =
    ''' (topEdge − drawing) × scaleFactor for Y, so Y grows downward on screen. The left and top
    ''' edges follow from the board size, the scale and the pan offsets GentenX and GentenY, which
    ''' are fractions of the visible span. Keys that change the view redraw at the end; keys that
    ''' only toggle a control, and the early exits, return without redrawing.
    ''' </summary>
    Private Sub main_bord_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles main_bord.KeyDown
        '画面移動
        Dim GyakuX, GyakuY As Single
        Dim WidthTMP, HeightTMP As Integer
        Dim WidthPx1Int As Integer
        Dim WidthPy1Int As Integer

        'scaleFactorの初期変数保持
        Dim scaleFactorDefault As Double
        ' The scale is saved so a zoom step that would leave the 0.01 to 0.08 range can be undone
        ' exactly.
        scaleFactorDefault = scaleFactor

        GyakuX = 0
        GyakuY = 0

        ' The visible span in drawing units. Example: an 800 px wide board at scale 0.04 spans
        ' 20000 units.
        WidthTMP = Int(main_bord.Width / scaleFactor)
        HeightTMP = Int(main_bord.Height / scaleFactor)
        ' The left and top edges use the old scale and offsets. VB Int floors toward negative
        ' infinity, so Int(−8888.5) is −8889. With 800 px, scale 0.04 and GentenX = 0, the left
        ' edge is −10000.
        WidthPx1Int = Int((-WidthTMP) / 2 - WidthTMP * GentenX)
        WidthPy1Int = Int(HeightTMP / 2 + HeightTMP * GentenY)

        ' ptStart is turned back into drawing units before any key changes the view, so the zoom
        ' and Home cases can place it again. Example: ptStart.X = 400 with left edge −10000 at
        ' scale 0.04 gives GyakuX = 0.
        GyakuX = (ptStart.X / scaleFactor) + WidthPx1Int
        GyakuY = -ptStart.Y / scaleFactor + WidthPy1Int

        ' For the zoom and Home keys the 全体画面 points are divided by the old factor here, before
        ' the key changes scaleFactor.
        ' The zoom and Home cases then multiply them by the new factor. Example: 400 px at 0.04 is
        ' 10000 drawing units, which shows as 450 px at 0.045.
        If WorkStyle = 35 And drawFlag = True And (e.KeyCode = Keys.PageDown Or e.KeyCode = Keys.PageUp Or e.KeyCode = Keys.Home) Then '全体画面
            ptSakuzu(0).X = ptSakuzu(0).X / scaleFactor
            ptSakuzu(0).Y = ptSakuzu(0).Y / scaleFactor
            ptSakuzu(1).X = ptSakuzu(1).X / scaleFactor
            ptSakuzu(1).Y = ptSakuzu(1).Y / scaleFactor
            If SutiNyurokuDataCount = 2 Then '鉄線
            Else
                ptSakuzu(2).X = ptSakuzu(2).X / scaleFactor
                ptSakuzu(2).Y = ptSakuzu(2).Y / scaleFactor
                If SutiNyurokuDataCount = 3 Then '筋交い
                Else
                    ptSakuzu(3).X = ptSakuzu(3).X / scaleFactor
                    ptSakuzu(3).Y = ptSakuzu(3).Y / scaleFactor
                End If
            End If
        End If

        ' Each pan step moves the view by 0.1 of its span, and the on-screen points move by 10% of
        ' the board size in pixels. That is the same distance, so they stay on their drawing
        ' locations. IdoKakuninCHK flips the direction of every arrow and zoom key.
        Select Case e.KeyCode
            Case Keys.Up
                ' Vertical panning is refused while JikuHyoji is nonzero; horizontal panning has
                ' no such check.
                If JikuHyoji <> 0 Then Exit Sub
                If IdoKakuninCHK = True Then
                    GentenY = GentenY + 0.1

                    HeightTMP = Int(main_bord.Height / scaleFactor)

                    ' The top edge may not go past 60000 drawing units. The step is undone and the
                    ' handler returns without redrawing. At scale 0.04 with a 600 px board, the
                    ' span is 15000, so GentenY can grow until 7500 + 15000 × GentenY exceeds
                    ' 60000.
                    If Int(HeightTMP / 2 + HeightTMP * GentenY) > 60000 Then
                        GentenY = GentenY - 0.1
                        Exit Sub
                    End If

                    If drawFlag = True Then
                        ' The view moved up in drawing space, so the stored screen points move
                        ' down (+Y) by the same 10% of the board height.
                        ptStart.Y = ptStart.Y + (main_bord.Height * 0.1)
                        ptTotyu.Y = ptTotyu.Y + (main_bord.Height * 0.1)
                        ptHukusya1.Y = ptHukusya1.Y + (main_bord.Height * 0.1)
                        ptHukusya2.Y = ptHukusya2.Y + (main_bord.Height * 0.1)
                    End If

                Else
                    GentenY = GentenY - 0.1

                    HeightTMP = Int(main_bord.Height / scaleFactor)

                    ' The bottom edge (−span/2 + span × GentenY) may not go below −60000. This
                    ' uses the same undo-and-return rule as the top edge.
                    If Int((-HeightTMP) / 2 + HeightTMP * GentenY) < -60000 Then
                        GentenY = GentenY + 0.1
                        Exit Sub
                    End If
                    If drawFlag = True Then
                        ptStart.Y = ptStart.Y - (main_bord.Height * 0.1)
                        ptTotyu.Y = ptTotyu.Y - (main_bord.Height * 0.1)
                        ptHukusya1.Y = ptHukusya1.Y - (main_bord.Height * 0.1)
                        ptHukusya2.Y = ptHukusya2.Y - (main_bord.Height * 0.1)
                    End If

                End If

            Case Keys.Down
                If JikuHyoji <> 0 Then Exit Sub
                If IdoKakuninCHK = True Then
                    GentenY = GentenY - 0.1

                    HeightTMP = Int(main_bord.Height / scaleFactor)
                    If Int((-HeightTMP) / 2 + HeightTMP * GentenY) < -60000 Then
                        GentenY = GentenY + 0.1
                        Exit Sub
                    End If
                    If drawFlag = True Then
                        ptStart.Y = ptStart.Y - (main_bord.Height * 0.1)
                        ptTotyu.Y = ptTotyu.Y - (main_bord.Height * 0.1)
                        ptHukusya1.Y = ptHukusya1.Y - (main_bord.Height * 0.1)
                        ptHukusya2.Y = ptHukusya2.Y - (main_bord.Height * 0.1)
                    End If


                Else
                    GentenY = GentenY + 0.1

                    HeightTMP = Int(main_bord.Height / scaleFactor)
                    If Int(HeightTMP / 2 + HeightTMP * GentenY) > 60000 Then
                        GentenY = GentenY - 0.1
                        Exit Sub
                    End If
                    If drawFlag = True Then
                        ptStart.Y = ptStart.Y + (main_bord.Height * 0.1)
                        ptTotyu.Y = ptTotyu.Y + (main_bord.Height * 0.1)
                        ptHukusya1.Y = ptHukusya1.Y + (main_bord.Height * 0.1)
                        ptHukusya2.Y = ptHukusya2.Y + (main_bord.Height * 0.1)
                    End If
                End If

            ' Horizontal panning mirrors the vertical case. Raising GentenX moves the left edge
            ' toward negative drawing X, so the points shift right on screen.
            Case Keys.Left
                If IdoKakuninCHK = True Then '現在>>
                    GentenX = GentenX + 0.1

                    WidthTMP = Int(main_bord.Width / scaleFactor)

                    ' The left edge may not go below −60000. On overflow, GentenX is restored and
                    ' nothing is redrawn.
                    If Int(-WidthTMP / 2 - WidthTMP * GentenX) < -60000 Then
                        GentenX = GentenX - 0.1
                        Exit Sub
                    End If
                    If drawFlag = True Then
                        ptStart.X = ptStart.X + (main_bord.Width * 0.1)
                        ptTotyu.X = ptTotyu.X + (main_bord.Width * 0.1)
                        ptHukusya1.X = ptHukusya1.X + (main_bord.Width * 0.1)
                        ptHukusya2.X = ptHukusya2.X + (main_bord.Width * 0.1)
                    End If

                Else
                    GentenX = GentenX - 0.1

                    WidthTMP = Int(main_bord.Width / scaleFactor)

                    ' The right edge (span/2 − span × GentenX) may not go past 60000.
                    If Int(WidthTMP / 2 - WidthTMP * GentenX) > 60000 Then
                        GentenX = GentenX + 0.1
                        Exit Sub

                    End If
                    If drawFlag = True Then
                        ptStart.X = ptStart.X - (main_bord.Width * 0.1)
                        ptTotyu.X = ptTotyu.X - (main_bord.Width * 0.1)
                        ptHukusya1.X = ptHukusya1.X - (main_bord.Width * 0.1)
                        ptHukusya2.X = ptHukusya2.X - (main_bord.Width * 0.1)
                    End If
                End If

            Case Keys.Right
                If IdoKakuninCHK = True Then
                    GentenX = GentenX - 0.1

                    WidthTMP = Int(main_bord.Width / scaleFactor)

                    If Int(WidthTMP / 2 - WidthTMP * GentenX) > 60000 Then
                        GentenX = GentenX + 0.1
                        Exit Sub
                    End If
                    If drawFlag = True Then
                        ptStart.X = ptStart.X - (main_bord.Width * 0.1)
                        ptTotyu.X = ptTotyu.X - (main_bord.Width * 0.1)
                        ptHukusya1.X = ptHukusya1.X - (main_bord.Width * 0.1)
                        ptHukusya2.X = ptHukusya2.X - (main_bord.Width * 0.1)
                    End If

                Else
                    GentenX = GentenX + 0.1

                    WidthTMP = Int(main_bord.Width / scaleFactor)

                    If Int(-WidthTMP / 2 - WidthTMP * GentenX) < -60000 Then
                        GentenX = GentenX - 0.1
                        Exit Sub
                    End If
                    If drawFlag = True Then
                        ptStart.X = ptStart.X + (main_bord.Width * 0.1)
                        ptTotyu.X = ptTotyu.X + (main_bord.Width * 0.1)
                        ptHukusya1.X = ptHukusya1.X + (main_bord.Width * 0.1)
                        ptHukusya2.X = ptHukusya2.X + (main_bord.Width * 0.1)
                    End If
                End If


            Case Keys.PageDown   'ズームイン
                If IdoKakuninCHK = True Then  '現在<<
                    ' A step of 0.005 changes the scale. With IdoKakuninCHK set, PageDown lowers
                    ' it (more drawing units per pixel), and otherwise raises it.
                    scaleFactor = scaleFactor - 0.005!
                    If scaleFactor < 0.01 Then    '1cmで全体
                        ' Outside 0.01 to 0.08, the old scale comes back first. ZentaiGamenModosu
                        ' then multiplies the WorkStyle 35 points by that same scale, which undoes
                        ' the division made on entry. Returning without that call would leave
                        ' those points in drawing units.
                        scaleFactor = scaleFactorDefault
                        ZentaiGamenModosu()
                        Exit Sub
                    End If
                Else
                    scaleFactor = scaleFactor + 0.005!
                    If scaleFactor > 0.08 Then    '480cmで全体
                        scaleFactor = scaleFactorDefault
                        ZentaiGamenModosu()
                        Exit Sub
                    End If
                End If
                ' With no drawing, there is nothing to move. The Select is left, but the redraw at
                ' the end still runs at the new scale.
                If drawFlag = False Then Exit Select  '図面が無ければ脱出
                WidthTMP = main_bord.Width
                HeightTMP = main_bord.Height

                ' The edges are recomputed with the new scale and the unchanged offsets. Example:
                ' 800 px at 0.045 spans Int(17777.7) = 17777 units, so the left edge is
                ' Int(−8888.5) = −8889.
                WidthTMP = Int(WidthTMP / scaleFactor)
                HeightTMP = Int(HeightTMP / scaleFactor)

                WidthPx1Int = Int((-WidthTMP) / 2 - WidthTMP * GentenX)
                WidthPy1Int = Int(HeightTMP / 2 + HeightTMP * GentenY)

                ' Each work style moves its own in-progress points again from stored drawing
                ' coordinates. Points used as ptTotyu or ptHukusya are turned into screen
                ' coordinates with PointToScreen, while ptStart stays in board coordinates.
                If WorkStyle = 7 Then   '三角
                    ' Sankaku 0 puts both the start and the rubber-band point on the first
                    ' triangle vertex. Sankaku 1 uses vertex 0 for ptTotyu and vertex 1 for
                    ' ptStart. Any other value leaves the points unchanged.
                    If Sankaku = 0 Then
                        ptStart.X = (SankakuX(0) - WidthPx1Int) * scaleFactor
                        ptStart.Y = (WidthPy1Int - SankakuY(0)) * scaleFactor

                        ptTotyu.X = (SankakuX(0) - WidthPx1Int) * scaleFactor
                        ptTotyu.Y = (WidthPy1Int - SankakuY(0)) * scaleFactor
                        ptTotyu = main_bord.PointToScreen(ptTotyu)
                    ElseIf Sankaku = 1 Then
                        ptTotyu.X = (SankakuX(0) - WidthPx1Int) * scaleFactor
                        ptTotyu.Y = (WidthPy1Int - SankakuY(0)) * scaleFactor
                        ptTotyu = main_bord.PointToScreen(ptTotyu)

                        ptStart.X = (SankakuX(1) - WidthPx1Int) * scaleFactor
                        ptStart.Y = (WidthPy1Int - SankakuY(1)) * scaleFactor
                    Else

                    End If
                ElseIf WorkStyle = 5 Or WorkStyle = 6 Then   '筋交い
                    ' ptSakuzu is rebuilt from the text columns of ItijiData (x1, y1, x2, y2 read
                    ' with Val), measured from PX1 and PY1 rather than from the view edges. The Y
                    ' value is negated after flooring. Row n fills ptSakuzu(2n−2) and
                    ' ptSakuzu(2n−1), so 4 rows use indices 0–7.
                    If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                        If SutiNyurokuData(16) = 0 Then '半間角

                            For j = 1 To 4 '20160823 五角形始まり
                                ptSakuzu(j * 2 - 2).X = Int(((Val(ItijiData(j, 1))) - PX1) * scaleFactor)
                                ptSakuzu(j * 2 - 2).Y = -Int(((Val(ItijiData(j, 2))) - PY1) * scaleFactor)
                                ptSakuzu(j * 2 - 1).X = Int(((Val(ItijiData(j, 3))) - PX1) * scaleFactor) '20160823 五角形終わり
                                ptSakuzu(j * 2 - 1).Y = -Int(((Val(ItijiData(j, 4))) - PY1) * scaleFactor)
                            Next

                        Else '半間筋交い

                            ' With SutiNyurokuData(16) nonzero, only three rows are read, so
                            ' ptSakuzu 0–5 are rebuilt.
                            For k = 1 To 3 '三角形始まり
                                ptSakuzu(k * 2 - 2).X = Int(((Val(ItijiData(k, 1))) - PX1) * scaleFactor)
                                ptSakuzu(k * 2 - 2).Y = -Int(((Val(ItijiData(k, 2))) - PY1) * scaleFactor)
                                ptSakuzu(k * 2 - 1).X = Int(((Val(ItijiData(k, 3))) - PX1) * scaleFactor) '三角形終わり
                                ptSakuzu(k * 2 - 1).Y = -Int(((Val(ItijiData(k, 4))) - PY1) * scaleFactor)
                            Next

                        End If

                    Else  '片間筋交い

                        ' Other WorkSentakuSyile values read ItijiDataCount rows, which fills
                        ' ptSakuzu up to index 2 × ItijiDataCount − 1.
                        For i = 1 To ItijiDataCount '8
                            ptSakuzu(i * 2 - 2).X = Int(((Val(ItijiData(i, 1))) - PX1) * scaleFactor)
                            ptSakuzu(i * 2 - 2).Y = -Int(((Val(ItijiData(i, 2))) - PY1) * scaleFactor)
                            ptSakuzu(i * 2 - 1).X = Int(((Val(ItijiData(i, 3))) - PX1) * scaleFactor)
                            ptSakuzu(i * 2 - 1).Y = -Int(((Val(ItijiData(i, 4))) - PY1) * scaleFactor)
                        Next
                    End If
                    ' The saved drawing position of ptStart is placed again at the new scale.
                    ' Example: GyakuX = 0 with left edge −8889 at 0.045 gives 400.005, so the
                    ' start point stays near 400 px.
                    ptStart.X = (GyakuX - WidthPx1Int) * scaleFactor
                    ptStart.Y = (WidthPy1Int - GyakuY) * scaleFactor
                ElseIf WorkStyle = 18 Then '複写

                    ' For copying, both ends of the CadData row WorkLine (columns 1–4 as x1, y1,
                    ' x2, y2) are placed again and turned into screen coordinates.
                    ptHukusya1.X = Int((Val(CadData(WorkLine, 1)) - WidthPx1Int) * scaleFactor)
                    ptHukusya1.Y = Int((WidthPy1Int - Val(CadData(WorkLine, 2))) * scaleFactor)
                    ptHukusya1 = main_bord.PointToScreen(ptHukusya1)

                    ptHukusya2.X = Int((Val(CadData(WorkLine, 3)) - WidthPx1Int) * scaleFactor)
                    ptHukusya2.Y = Int((WidthPy1Int - Val(CadData(WorkLine, 4))) * scaleFactor)
                    ptHukusya2 = main_bord.PointToScreen(ptHukusya2)
                ElseIf WorkStyle = 21 Or WorkStyle = 22 Or WorkStyle = 31 Then

                    ' For these styles, vertex 1 of TakakuX/TakakuY becomes ptTotyu and the vertex
                    ' at TakakuCount − 1 becomes ptStart.
                    ptTotyu.X = (TakakuX(1) - WidthPx1Int) * scaleFactor
                    ptTotyu.Y = (WidthPy1Int - TakakuY(1)) * scaleFactor
                    ptTotyu = main_bord.PointToScreen(ptTotyu)

                    ptStart.X = (TakakuX(TakakuCount - 1) - WidthPx1Int) * scaleFactor
                    ptStart.Y = (WidthPy1Int - TakakuY(TakakuCount - 1)) * scaleFactor
                ElseIf WorkStyle = 35 Then '全画面
                    ' This completes the pair begun on entry: the points divided by the old scale
                    ' are multiplied by the new one. Example: 400 px at 0.04 becomes 10000, which
                    ' is then 450 px at 0.045.
                    ZentaiGamenModosu()
                Else
                    ptStart.X = (GyakuX - WidthPx1Int) * scaleFactor
                    ptStart.Y = (WidthPy1Int - GyakuY) * scaleFactor
                End If

            Case Keys.PageUp   'ズームアウト
                ' PageUp is the mirror of PageDown: with IdoKakuninCHK set it raises the scale,
                ' and otherwise lowers it. The same range check and the same restore through
                ' ZentaiGamenModosu apply.
                If IdoKakuninCHK = True Then '現在<<
                    scaleFactor = scaleFactor + 0.005!
                    If scaleFactor > 0.08 Then    '480cmで全体
                        scaleFactor = scaleFactorDefault
                        ZentaiGamenModosu()
                        Exit Sub
                    End If
                Else
                    scaleFactor = scaleFactor - 0.005!
                    If scaleFactor < 0.01 Then    '1cmで全体
                        scaleFactor = scaleFactorDefault
                        ZentaiGamenModosu()
                        Exit Sub
                    End If
                End If
                ' The rest of this case repeats the PageDown placement step by step at the new
                ' scale.
                If drawFlag = False Then Exit Select  '図面が無ければ脱出
                WidthTMP = main_bord.Width
                HeightTMP = main_bord.Height
                WidthTMP = Int(WidthTMP / scaleFactor)
                HeightTMP = Int(HeightTMP / scaleFactor)

                WidthPx1Int = Int((-WidthTMP) / 2 - WidthTMP * GentenX)
                WidthPy1Int = Int(HeightTMP / 2 + HeightTMP * GentenY)

                If WorkStyle = 7 Then   '三角
                    If Sankaku = 0 Then
                        ptStart.X = (SankakuX(0) - WidthPx1Int) * scaleFactor
                        ptStart.Y = (WidthPy1Int - SankakuY(0)) * scaleFactor

                        ptTotyu.X = (SankakuX(0) - WidthPx1Int) * scaleFactor
                        ptTotyu.Y = (WidthPy1Int - SankakuY(0)) * scaleFactor
                        ptTotyu = main_bord.PointToScreen(ptTotyu)
                    ElseIf Sankaku = 1 Then
                        ptTotyu.X = (SankakuX(0) - WidthPx1Int) * scaleFactor
                        ptTotyu.Y = (WidthPy1Int - SankakuY(0)) * scaleFactor
                        ptTotyu = main_bord.PointToScreen(ptTotyu)

                        ptStart.X = (SankakuX(1) - WidthPx1Int) * scaleFactor
                        ptStart.Y = (WidthPy1Int - SankakuY(1)) * scaleFactor
                    Else

                    End If
                ElseIf WorkStyle = 5 Or WorkStyle = 6 Then   '筋交い
                    If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                        If SutiNyurokuData(16) = 0 Then '半間角

                            For j = 1 To 4 '20160823 五角形始まり
                                ptSakuzu(j * 2 - 2).X = Int(((Val(ItijiData(j, 1))) - PX1) * scaleFactor)
                                ptSakuzu(j * 2 - 2).Y = -Int(((Val(ItijiData(j, 2))) - PY1) * scaleFactor)
                                ptSakuzu(j * 2 - 1).X = Int(((Val(ItijiData(j, 3))) - PX1) * scaleFactor) '20160823 五角形終わり
                                ptSakuzu(j * 2 - 1).Y = -Int(((Val(ItijiData(j, 4))) - PY1) * scaleFactor)
                            Next

                        Else '半間筋交い

                            For k = 1 To 3 '三角形始まり
                                ptSakuzu(k * 2 - 2).X = Int(((Val(ItijiData(k, 1))) - PX1) * scaleFactor)
                                ptSakuzu(k * 2 - 2).Y = -Int(((Val(ItijiData(k, 2))) - PY1) * scaleFactor)
                                ptSakuzu(k * 2 - 1).X = Int(((Val(ItijiData(k, 3))) - PX1) * scaleFactor) '三角形終わり
                                ptSakuzu(k * 2 - 1).Y = -Int(((Val(ItijiData(k, 4))) - PY1) * scaleFactor)
                            Next

                        End If

                    Else  '片間筋交い

                        For i = 1 To ItijiDataCount '8
                            ptSakuzu(i * 2 - 2).X = Int(((Val(ItijiData(i, 1))) - PX1) * scaleFactor)
                            ptSakuzu(i * 2 - 2).Y = -Int(((Val(ItijiData(i, 2))) - PY1) * scaleFactor)
                            ptSakuzu(i * 2 - 1).X = Int(((Val(ItijiData(i, 3))) - PX1) * scaleFactor)
                            ptSakuzu(i * 2 - 1).Y = -Int(((Val(ItijiData(i, 4))) - PY1) * scaleFactor)
                        Next
                    End If
                    ptStart.X = (GyakuX - WidthPx1Int) * scaleFactor
                    ptStart.Y = (WidthPy1Int - GyakuY) * scaleFactor
                ElseIf WorkStyle = 18 Then '複写

                    ptHukusya1.X = Int((Val(CadData(WorkLine, 1)) - WidthPx1Int) * scaleFactor)
                    ptHukusya1.Y = Int((WidthPy1Int - Val(CadData(WorkLine, 2))) * scaleFactor)
                    ptHukusya1 = main_bord.PointToScreen(ptHukusya1)

                    ptHukusya2.X = Int((Val(CadData(WorkLine, 3)) - WidthPx1Int) * scaleFactor)
                    ptHukusya2.Y = Int((WidthPy1Int - Val(CadData(WorkLine, 4))) * scaleFactor)
                    ptHukusya2 = main_bord.PointToScreen(ptHukusya2)
                ElseIf WorkStyle = 21 Or WorkStyle = 22 Or WorkStyle = 31 Then

                    ptTotyu.X = (TakakuX(1) - WidthPx1Int) * scaleFactor
                    ptTotyu.Y = (WidthPy1Int - TakakuY(1)) * scaleFactor
                    ptTotyu = main_bord.PointToScreen(ptTotyu)

                    ptStart.X = (TakakuX(TakakuCount - 1) - WidthPx1Int) * scaleFactor
                    ptStart.Y = (WidthPy1Int - TakakuY(TakakuCount - 1)) * scaleFactor

                ElseIf WorkStyle = 35 Then '全画面
                    ZentaiGamenModosu()
                Else
                    ptStart.X = (GyakuX - WidthPx1Int) * scaleFactor
                    ptStart.Y = (WidthPy1Int - GyakuY) * scaleFactor
                End If

            Case Keys.Home '全画面
                ' Home resets the scale to a value derived from HyojunBairitu (HyojunBairitu = 3
                ' gives 0.038) and centres the view by clearing both offsets. This scale is not
                ' checked against the 0.01 to 0.08 range.
                scaleFactor = (HyojunBairitu * 0.005) + 0.023
                GentenX = 0#
                GentenY = 0#
                ' The offsets and scale are already reset, so with no drawing the view still
                ' recentres at the redraw below.
                If drawFlag = False Then Exit Select  '図面が無ければ脱出

                WidthTMP = main_bord.Width
                HeightTMP = main_bord.Height
                WidthTMP = Int(WidthTMP / scaleFactor)
                HeightTMP = Int(HeightTMP / scaleFactor)

                ' With zero offsets, the edges are just half the span: 800 px at 0.038 gives
                ' Int(−10526.3) = −10527.
                WidthPx1Int = Int((-WidthTMP) / 2 - WidthTMP * GentenX)
                WidthPy1Int = Int(HeightTMP / 2 + HeightTMP * GentenY)

                If WorkStyle = 7 Then   '三角
                    If Sankaku = 0 Then
                        ptStart.X = (SankakuX(0) - WidthPx1Int) * scaleFactor
                        ptStart.Y = (WidthPy1Int - SankakuY(0)) * scaleFactor

                        ptTotyu.X = (SankakuX(0) - WidthPx1Int) * scaleFactor
                        ptTotyu.Y = (WidthPy1Int - SankakuY(0)) * scaleFactor
                        ptTotyu = main_bord.PointToScreen(ptTotyu)
                    ElseIf Sankaku = 1 Then
                        ptTotyu.X = (SankakuX(0) - WidthPx1Int) * scaleFactor
                        ptTotyu.Y = (WidthPy1Int - SankakuY(0)) * scaleFactor
                        ptTotyu = main_bord.PointToScreen(ptTotyu)

                        ptStart.X = (SankakuX(1) - WidthPx1Int) * scaleFactor
                        ptStart.Y = (WidthPy1Int - SankakuY(1)) * scaleFactor
                    Else

                    End If
                ElseIf WorkStyle = 5 Or WorkStyle = 6 Then   '筋交い
                    If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                        If SutiNyurokuData(16) = 0 Then '半間角

                            For j = 1 To 4 '20160823 五角形始まり
                                ptSakuzu(j * 2 - 2).X = Int(((Val(ItijiData(j, 1))) - PX1) * scaleFactor)
                                ptSakuzu(j * 2 - 2).Y = -Int(((Val(ItijiData(j, 2))) - PY1) * scaleFactor)
                                ptSakuzu(j * 2 - 1).X = Int(((Val(ItijiData(j, 3))) - PX1) * scaleFactor) '20160823 五角形終わり
                                ptSakuzu(j * 2 - 1).Y = -Int(((Val(ItijiData(j, 4))) - PY1) * scaleFactor)
                            Next

                        Else '半間筋交い

                            For k = 1 To 3 '三角形始まり
                                ptSakuzu(k * 2 - 2).X = Int(((Val(ItijiData(k, 1))) - PX1) * scaleFactor)
                                ptSakuzu(k * 2 - 2).Y = -Int(((Val(ItijiData(k, 2))) - PY1) * scaleFactor)
                                ptSakuzu(k * 2 - 1).X = Int(((Val(ItijiData(k, 3))) - PX1) * scaleFactor) '三角形終わり
                                ptSakuzu(k * 2 - 1).Y = -Int(((Val(ItijiData(k, 4))) - PY1) * scaleFactor)
                            Next

                        End If

                    Else  '片間筋交い

                        For i = 1 To ItijiDataCount '8
                            ptSakuzu(i * 2 - 2).X = Int(((Val(ItijiData(i, 1))) - PX1) * scaleFactor)
                            ptSakuzu(i * 2 - 2).Y = -Int(((Val(ItijiData(i, 2))) - PY1) * scaleFactor)
                            ptSakuzu(i * 2 - 1).X = Int(((Val(ItijiData(i, 3))) - PX1) * scaleFactor)
                            ptSakuzu(i * 2 - 1).Y = -Int(((Val(ItijiData(i, 4))) - PY1) * scaleFactor)
                        Next
                    End If
                    ' GyakuX still holds the position taken under the old offsets and scale. The
                    ' start point keeps its drawing location but may move on screen after
                    ' recentring.
                    ptStart.X = (GyakuX - WidthPx1Int) * scaleFactor
                    ptStart.Y = (WidthPy1Int - GyakuY) * scaleFactor
                ElseIf WorkStyle = 18 Then '複写

                    ptHukusya1.X = Int((Val(CadData(WorkLine, 1)) - WidthPx1Int) * scaleFactor)
                    ptHukusya1.Y = Int((WidthPy1Int - Val(CadData(WorkLine, 2))) * scaleFactor)
                    ptHukusya1 = main_bord.PointToScreen(ptHukusya1)

                    ptHukusya2.X = Int((Val(CadData(WorkLine, 3)) - WidthPx1Int) * scaleFactor)
                    ptHukusya2.Y = Int((WidthPy1Int - Val(CadData(WorkLine, 4))) * scaleFactor)
                    ptHukusya2 = main_bord.PointToScreen(ptHukusya2)
                ElseIf WorkStyle = 21 Or WorkStyle = 22 Or WorkStyle = 31 Then

                    ptTotyu.X = (TakakuX(1) - WidthPx1Int) * scaleFactor
                    ptTotyu.Y = (WidthPy1Int - TakakuY(1)) * scaleFactor
                    ptTotyu = main_bord.PointToScreen(ptTotyu)


                    ptStart.X = (TakakuX(TakakuCount - 1) - WidthPx1Int) * scaleFactor
                    ptStart.Y = (WidthPy1Int - TakakuY(TakakuCount - 1)) * scaleFactor
                ElseIf WorkStyle = 35 Then '全画面
                    ZentaiGamenModosu()
                Else
                    ptStart.X = (GyakuX - WidthPx1Int) * scaleFactor
                    ptStart.Y = (WidthPy1Int - GyakuY) * scaleFactor
                End If

            Case Keys.Enter
                ' Enter, Escape and the F keys return before the redraw, and none of them is in
                ' the WorkStyle 35 division on entry, so ptSakuzu is left untouched.
                Exit Sub

            Case Keys.Escape
                ' Escape calls 前に戻る only while the ToolStrip戻る button is enabled.
                If ToolStrip戻る.Enabled = False Then Exit Sub
                前に戻る()
                Exit Sub

            Case Keys.F1
                ' F1 to F7 each check one snap-mode radio button, and only while Panel入力状態 is
                ' enabled.
                If Panel入力状態.Enabled = False Then Exit Sub
                RadioButtonグリッド.Checked = True
                Exit Sub

            Case Keys.F2
                If Panel入力状態.Enabled = False Then Exit Sub
                RadioButtonフリー.Checked = True
                Exit Sub

            Case Keys.F3
                If Panel入力状態.Enabled = False Then Exit Sub
                RadioButton端点.Checked = True
                Exit Sub

            Case Keys.F4
                If Panel入力状態.Enabled = False Then Exit Sub
                RadioButton交点.Checked = True
                Exit Sub

            Case Keys.F5
                If Panel入力状態.Enabled = False Then Exit Sub
                RadioButton線上点.Checked = True
                Exit Sub

            Case Keys.F6
                If Panel入力状態.Enabled = False Then Exit Sub
                RadioButton直角点.Checked = True
                Exit Sub

            Case Keys.F7
                If Panel入力状態.Enabled = False Then Exit Sub
                RadioButton中点.Checked = True
                Exit Sub

            Case Else
                ' Unhandled keys return without redrawing.
                Exit Sub

        End Select

        ' ptEnd is set far outside the ±60000 pan range and any board, so it falls off-screen
        ' during the redraw.
        ptEnd.X = -500000
        ptEnd.Y = -500000
        ' IdoHyojiChk is true only while GamenSaihyoji runs, which marks this redraw as coming
        ' from a view change.
        IdoHyojiChk = True
        Call GamenSaihyoji()
        IdoHyojiChk = False
        ' After the full redraw, the open polygon and the triangle in state 1 get their
        ' rubber-band lines drawn again with the moved ptStart and ptTotyu.
        If WorkStyle = 21 Or WorkStyle = 22 Or WorkStyle = 31 Then
            Call TakakuLine()
        ElseIf WorkStyle = 7 Then
            If Sankaku = 1 Then
                SankakuLine()
            Else

            End If
        Else

        End If
        ' The cursor goes back to the default only on paths that reach the redraw.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default


    End Sub

    ''' <summary>
    ''' The inverse of the division made on entry to the key handler, using whatever scaleFactor
    ''' holds now. It must only run after that division, or the points would be scaled twice. When
    ''' SutiNyurokuDataCount is 2, ptSakuzu 0–1 are scaled; when it is 3, ptSakuzu 0–2; for any
    ''' other count, 0–3, the same set the entry step divided.
    ''' </summary>
    Private Sub ZentaiGamenModosu()
        If WorkStyle = 35 And drawFlag = True Then '全体画面
            ptSakuzu(0).X = ptSakuzu(0).X * scaleFactor
            ptSakuzu(0).Y = ptSakuzu(0).Y * scaleFactor
            ptSakuzu(1).X = ptSakuzu(1).X * scaleFactor
            ptSakuzu(1).Y = ptSakuzu(1).Y * scaleFactor
            If SutiNyurokuDataCount = 2 Then '鉄線
            Else
                ptSakuzu(2).X = ptSakuzu(2).X * scaleFactor
                ptSakuzu(2).Y = ptSakuzu(2).Y * scaleFactor
                If SutiNyurokuDataCount = 3 Then '筋交い
                Else
                    ptSakuzu(3).X = ptSakuzu(3).X * scaleFactor
                    ptSakuzu(3).Y = ptSakuzu(3).Y * scaleFactor
                End If
            End If
        End If
    End Sub


End Class
