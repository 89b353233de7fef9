' Handles the view toolbar of the drawing board: one click handler reads the clicked item's Tag
' and either opens a file, steps back, repaints, resets the zoom, zooms one step, enters a mode,
' or pans by a tenth of the view. Zoom and pan change the shared view state scaleFactor, GentenX
' and GentenY, together with the fields w and h. While a shape is being entered (drawFlag), they
' also convert the in-progress points so those points stay on the same world positions. Afterwards
' ptEnd is parked off the board and the board is repainted through GamenSaihyoji plus the polygon
' or triangle guide lines, or through JikuGamenHyoji when JikuHyoji is non-zero. IdoHyojiChk is
' raised only for that repaint.
Imports Microsoft.Win32
Imports System.Math
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '------------------------------
    '      スクロールアイコン
    '------------------------------
    Private Sub ToolStripグループ２_Click(sender As Object, e As EventArgs) Handles ToolStrip上移動.Click, ToolStrip下移動.Click, ToolStrip拡大１.Click, ToolStrip縮小.Click, ToolStrip右移動.Click, ToolStrip左移動.Click, ToolStrip戻る.Click, ToolStrip標準.Click, ToolStrip開く.Click, ToolStrip再表示.Click, ToolStrip拡大２.Click
        ' tgx1 and tgy1 hold the world position of ptStart under the view as it stood before the
        ' click, so it can be mapped back to pixels after the scale or origin changes.
        Dim tgx1, tgy1 As Single
        Dim sgh1 As Integer
        ' GGSP keeps the scale from before this click: a zoom step that leaves the allowed range
        ' restores it, and WorkStyle 35 uses it as the old scale when rescaling ptSakuzu.
        Dim GGSP As Double

        GGSP = scaleFactor
        tgx1 = 0
        tgy1 = 0
        ' sxp1 is the world X at the board's left edge and sgh1 the world Y at its top edge, built
        ' from the view size w, h in world units and the origin offsets GentenX, GentenY taken as
        ' fractions of that size. Example: w = 40000 and GentenX = 0 give sxp1 = -20000; h = 30000
        ' and GentenY = 0.1 give sgh1 = 18000.
        Dim sxp1 As Integer = Int((0 - w) / 2 - w * GentenX) : sgh1 = Int(h / 2 + h * GentenY)
        ' Inverts the pixel mapping pixelX = (worldX - sxp1) * scale, pixelY = (sgh1 - worldY) *
        ' scale. Example: scale 0.02, sxp1 = -20000 and ptStart.X = 400 give tgx1 = 0; after
        ' zooming to 0.025 on an 800-pixel board, w = 32000, sxp1 = -16000, and ptStart.X = (0 +
        ' 16000) * 0.025 = 400 again.
        tgx1 = (ptStart.X / scaleFactor + sxp1) : tgy1 = ((0 - ptStart.Y) / scaleFactor + sgh1)

        ' The WorkStyle 35 branches rescale ptSakuzu from the scale saved in GGSP to the new
        ' scale. With SutiNyurokuDataCount = 2 only points 0 and 1 are used, with 3 points 0 to 2,
        ' otherwise points 0 to 3.

        Select Case sender.tag
            ' Tag 2 opens a file through the menu handler.
            Case 2
                ' Opening is refused while HojoHensyu is above zero.
                If HojoHensyu > 0 Then Return

                ' The menu's path: autosave stopped while loading, as 読込操作 pumps DoEvents.
                開くToolStripMenuItem_Click(sender, e)
                Return
            ' Tag 5 changes no view state; it only falls through to the common repaint below.
            Case 5
                Cursor.Current = Cursors.WaitCursor
                IdoHyojiChk = True
            ' Tag 6 hands off to 前に戻る and returns without the repaint done here.
            Case 6
                Call 前に戻る()
                Return
            ' Tag 7 resets to the standard zoom with the origin centred.
            Case 7
                Cursor.Current = Cursors.WaitCursor
                ' The standard scale grows linearly with HyojunBairitu: a value of 5 gives 5 *
                ' 0.005 + 0.023 = 0.048.
                scaleFactor = (HyojunBairitu * 0.005) + 0.023
                GentenX = 0 : GentenY = 0
                ' In-progress points exist only while a shape is being entered, and each WorkStyle
                ' keeps them in different fields, so each branch below rebuilds its own set.
                If drawFlag = True Then
                    w = main_bord.Width : h = main_bord.Height
                    ' w and h become the board size in world units at the new scale; the
                    ' conversions below and the later repaint read these shared fields.
                    w = Int(w / scaleFactor) : h = Int(h / scaleFactor)
                    ' Recomputes the edges for the new scale and origin, replacing the values that
                    ' were used above to find tgx1 and tgy1.
                    sxp1 = Int((0 - w) / 2 - w * GentenX) : sgh1 = Int(h / 2 + h * GentenY)
                    If WorkStyle = 7 Then
                        If Sankaku = 0 Then
                            ' With no triangle vertex fixed yet (Sankaku = 0), both the start
                            ' point and the intermediate point sit on vertex 0.
                            ptStart.X = (SankakuX(0) - sxp1) * scaleFactor : ptStart.Y = (sgh1 - SankakuY(0)) * scaleFactor
                            ptTotyu.X = (SankakuX(0) - sxp1) * scaleFactor : ptTotyu.Y = (sgh1 - SankakuY(0)) * scaleFactor
                            ' ptTotyu is converted to screen coordinates while ptStart stays in
                            ' board coordinates; the pan cases shift both by the same pixel
                            ' amount, which holds for either kind.
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ElseIf Sankaku = 1 Then
                            ptTotyu.X = (SankakuX(0) - sxp1) * scaleFactor : ptTotyu.Y = (sgh1 - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                            ' With one vertex fixed (Sankaku = 1), ptStart moves to vertex 1 while
                            ' ptTotyu stays on vertex 0.
                            ptStart.X = (SankakuX(1) - sxp1) * scaleFactor : ptStart.Y = (sgh1 - SankakuY(1)) * scaleFactor
                        End If
                    ElseIf WorkStyle = 5 Or WorkStyle = 6 Then
                        ' ptSakuzu is rebuilt from the ItijiData rows, each row giving two points
                        ' from columns 1–2 and 3–4, stored at indexes 2i-2 and 2i-1. Here pixels
                        ' are measured from PX1, PY1 rather than from the board edges, and Y is
                        ' negated.
                        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                            ' With WorkSentakuSyile 0 or 6 the row count is fixed: 4 rows (8
                            ' points) when SutiNyurokuData(16) is 0, otherwise 3 rows (6 points).
                            If SutiNyurokuData(16) = 0 Then
                                For i As Integer = 1 To 4
                                    ' Val reads the leading number of the stored text, so a cell
                                    ' holding no number counts as 0. Int floors the product, and
                                    ' the Y value is floored before it is negated.
                                    ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                                Next
                            Else
                                For j As Integer = 1 To 3
                                    ptSakuzu(j * 2 - 2).X = Int((Val(ItijiData(j, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(j * 2 - 2).Y = -Int((Val(ItijiData(j, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(j * 2 - 1).X = Int((Val(ItijiData(j, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(j * 2 - 1).Y = -Int((Val(ItijiData(j, 4)) - PY1) * scaleFactor)
                                Next
                            End If
                        Else
                            ' Other selection styles use ItijiDataCount rows; with zero rows the
                            ' loop does nothing and ptSakuzu keeps its old values.
                            For i As Integer = 1 To ItijiDataCount
                                ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                            Next
                        End If
                        ' ptStart is mapped back from the world position saved before the change.
                        ptStart.X = (tgx1 - sxp1) * scaleFactor : ptStart.Y = (sgh1 - tgy1) * scaleFactor
                    ElseIf WorkStyle = 18 Then
                        ' The two copy markers follow the endpoints of line WorkLine in CadData
                        ' (columns 1–2 and 3–4) and are kept as screen coordinates.
                        ptHukusya1.X = Int((Val(CadData(WorkLine, 1)) - sxp1) * scaleFactor) : ptHukusya1.Y = Int((sgh1 - Val(CadData(WorkLine, 2))) * scaleFactor)
                        ptHukusya1 = main_bord.PointToScreen(ptHukusya1)
                        ptHukusya2.X = Int((Val(CadData(WorkLine, 3)) - sxp1) * scaleFactor) : ptHukusya2.Y = Int((sgh1 - Val(CadData(WorkLine, 4))) * scaleFactor)
                        ptHukusya2 = main_bord.PointToScreen(ptHukusya2)
                    ElseIf WorkStyle = 21 Or WorkStyle = 22 Or WorkStyle = 31 Then
                        ' ptTotyu goes to polygon vertex 1 in screen coordinates, and ptStart goes
                        ' to the last vertex entered, index TakakuCount - 1.
                        ptTotyu.X = (TakakuX(1) - sxp1) * scaleFactor : ptTotyu.Y = (sgh1 - TakakuY(1)) * scaleFactor
                        ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ptStart.X = (TakakuX(TakakuCount - 1) - sxp1) * scaleFactor : ptStart.Y = (sgh1 - TakakuY(TakakuCount - 1)) * scaleFactor
                    ElseIf WorkStyle = 35 Then
                        ' Each point is multiplied by the ratio of new to old scale with no
                        ' board-edge offset. Example: X = 100 at 0.02 becomes 125 at 0.025.
                        ptSakuzu(0).X = ptSakuzu(0).X / GGSP * scaleFactor : ptSakuzu(0).Y = ptSakuzu(0).Y / GGSP * scaleFactor
                        ptSakuzu(1).X = ptSakuzu(1).X / GGSP * scaleFactor : ptSakuzu(1).Y = ptSakuzu(1).Y / GGSP * scaleFactor
                        If SutiNyurokuDataCount <> 2 Then
                            ptSakuzu(2).X = ptSakuzu(2).X / GGSP * scaleFactor : ptSakuzu(2).Y = ptSakuzu(2).Y / GGSP * scaleFactor
                            If SutiNyurokuDataCount <> 3 Then
                                ptSakuzu(3).X = ptSakuzu(3).X / GGSP * scaleFactor : ptSakuzu(3).Y = ptSakuzu(3).Y / GGSP * scaleFactor
                            End If
                        End If
                    Else
                        ' Any other WorkStyle carries only ptStart.
                        ptStart.X = (tgx1 - sxp1) * scaleFactor : ptStart.Y = (sgh1 - tgy1) * scaleFactor
                    End If
                End If
                ' The second zoom button is re-enabled only in the normal view (JikuHyoji = 0).
                If JikuHyoji = 0 Then
                    ToolStrip拡大２.Enabled = True
                End If
                IdoHyojiChk = True
            ' Tags 8 and 9 zoom by one 0.005 step in opposite directions; IdoKakuninCHK swaps
            ' which direction each tag takes.
            Case 8
                Cursor.Current = Cursors.WaitCursor
                If IdoKakuninCHK = True Then
                    scaleFactor += 0.005F
                    ' The scale is held between 0.01 and 0.08. A step past either bound restores
                    ' the previous scale and leaves without converting points or repainting.
                    ' Example: at 0.078, a step in gives 0.083, so the scale returns to 0.078.
                    If scaleFactor > 0.08 Then scaleFactor = GGSP : Exit Sub
                Else
                    scaleFactor -= 0.005F
                    If scaleFactor < 0.01 Then scaleFactor = GGSP : Exit Sub
                End If

                ' This is the same per-WorkStyle conversion as for tag 7, now at the stepped scale
                ' with the origin unchanged.
                If drawFlag Then
                    w = main_bord.Width : h = main_bord.Height
                    w = Int(w / scaleFactor) : h = Int(h / scaleFactor)
                    sxp1 = Int((0 - w) / 2 - w * GentenX) : sgh1 = Int(h / 2 + h * GentenY)
                    If WorkStyle = 7 Then
                        If Sankaku = 0 Then
                            ptStart.X = (SankakuX(0) - sxp1) * scaleFactor : ptStart.Y = (sgh1 - SankakuY(0)) * scaleFactor
                            ptTotyu.X = (SankakuX(0) - sxp1) * scaleFactor : ptTotyu.Y = (sgh1 - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ElseIf Sankaku = 1 Then
                            ptTotyu.X = (SankakuX(0) - sxp1) * scaleFactor : ptTotyu.Y = (sgh1 - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)

                            ptStart.X = (SankakuX(1) - sxp1) * scaleFactor : ptStart.Y = (sgh1 - SankakuY(1)) * scaleFactor
                        End If
                    ElseIf WorkStyle = 5 Or WorkStyle = 6 Then
                        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                            If SutiNyurokuData(16) = 0 Then
                                For i As Integer = 1 To 4
                                    ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                                Next
                            Else
                                For i As Integer = 1 To 3
                                    ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                                Next
                            End If
                        Else
                            For i As Integer = 1 To ItijiDataCount
                                ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                            Next
                        End If
                        ptStart.X = (tgx1 - sxp1) * scaleFactor : ptStart.Y = (sgh1 - tgy1) * scaleFactor
                    ElseIf WorkStyle = 18 Then
                        ptHukusya1.X = Int((Val(CadData(WorkLine, 1)) - sxp1) * scaleFactor) : ptHukusya1.Y = Int((sgh1 - Val(CadData(WorkLine, 2))) * scaleFactor)
                        ptHukusya1 = main_bord.PointToScreen(ptHukusya1)
                        ptHukusya2.X = Int((Val(CadData(WorkLine, 3)) - sxp1) * scaleFactor) : ptHukusya2.Y = Int((sgh1 - Val(CadData(WorkLine, 4))) * scaleFactor)
                        ptHukusya2 = main_bord.PointToScreen(ptHukusya2)
                    ElseIf WorkStyle = 21 Or WorkStyle = 22 Or WorkStyle = 31 Then
                        ptTotyu.X = (TakakuX(1) - sxp1) * scaleFactor : ptTotyu.Y = (sgh1 - TakakuY(1)) * scaleFactor
                        ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ptStart.X = (TakakuX(TakakuCount - 1) - sxp1) * scaleFactor : ptStart.Y = (sgh1 - TakakuY(TakakuCount - 1)) * scaleFactor
                    ElseIf WorkStyle = 35 Then
                        ptSakuzu(0).X = ptSakuzu(0).X / GGSP * scaleFactor : ptSakuzu(0).Y = ptSakuzu(0).Y / GGSP * scaleFactor
                        ptSakuzu(1).X = ptSakuzu(1).X / GGSP * scaleFactor : ptSakuzu(1).Y = ptSakuzu(1).Y / GGSP * scaleFactor
                        If SutiNyurokuDataCount <> 2 Then
                            ptSakuzu(2).X = ptSakuzu(2).X / GGSP * scaleFactor : ptSakuzu(2).Y = ptSakuzu(2).Y / GGSP * scaleFactor
                            If SutiNyurokuDataCount <> 3 Then
                                ptSakuzu(3).X = ptSakuzu(3).X / GGSP * scaleFactor : ptSakuzu(3).Y = ptSakuzu(3).Y / GGSP * scaleFactor
                            End If
                        End If
                    Else
                        ptStart.X = (tgx1 - sxp1) * scaleFactor : ptStart.Y = (sgh1 - tgy1) * scaleFactor
                    End If
                End If
                IdoHyojiChk = True
            Case 9
                Cursor.Current = Cursors.WaitCursor
                ' The test is inverted compared with tag 8, so the two tags always zoom opposite
                ' ways.
                If IdoKakuninCHK = False Then
                    scaleFactor += 0.005F
                    If scaleFactor > 0.08 Then scaleFactor = GGSP : Exit Sub
                Else
                    scaleFactor -= 0.005F
                    If scaleFactor < 0.01 Then scaleFactor = GGSP : Exit Sub
                End If

                If drawFlag Then
                    w = main_bord.Width : h = main_bord.Height
                    w = Int(w / scaleFactor) : h = Int(h / scaleFactor)
                    sxp1 = Int((0 - w) / 2 - w * GentenX) : sgh1 = Int(h / 2 + h * GentenY)
                    If WorkStyle = 7 Then
                        If Sankaku = 0 Then
                            ptStart.X = (SankakuX(0) - sxp1) * scaleFactor : ptStart.Y = (sgh1 - SankakuY(0)) * scaleFactor
                            ptTotyu.X = (SankakuX(0) - sxp1) * scaleFactor : ptTotyu.Y = (sgh1 - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ElseIf Sankaku = 1 Then
                            ptTotyu.X = (SankakuX(0) - sxp1) * scaleFactor : ptTotyu.Y = (sgh1 - SankakuY(0)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)
                            ptStart.X = (SankakuX(1) - sxp1) * scaleFactor : ptStart.Y = (sgh1 - SankakuY(1)) * scaleFactor
                        End If
                    ElseIf WorkStyle = 5 Or WorkStyle = 6 Then
                        If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                            If SutiNyurokuData(16) = 0 Then
                                For i As Integer = 1 To 4
                                    ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                                Next
                            Else
                                For i As Integer = 1 To 3
                                    ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                                Next
                            End If
                        Else
                            For i As Integer = 1 To ItijiDataCount
                                ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                            Next
                        End If
                        ptStart.X = (tgx1 - sxp1) * scaleFactor : ptStart.Y = (sgh1 - tgy1) * scaleFactor
                    ElseIf WorkStyle = 18 Then
                        ptHukusya1.X = Int((Val(CadData(WorkLine, 1)) - sxp1) * scaleFactor) : ptHukusya1.Y = Int((sgh1 - Val(CadData(WorkLine, 2))) * scaleFactor)
                        ptHukusya1 = main_bord.PointToScreen(ptHukusya1)
                        ptHukusya2.X = Int((Val(CadData(WorkLine, 3)) - sxp1) * scaleFactor) : ptHukusya2.Y = Int((sgh1 - Val(CadData(WorkLine, 4))) * scaleFactor)
                        ptHukusya2 = main_bord.PointToScreen(ptHukusya2)
                    ElseIf WorkStyle = 21 Or WorkStyle = 22 Or WorkStyle = 31 Then
                        ptTotyu.X = (TakakuX(1) - sxp1) * scaleFactor : ptTotyu.Y = (sgh1 - TakakuY(1)) * scaleFactor
                        ptTotyu = main_bord.PointToScreen(ptTotyu)
                        ptStart.X = (TakakuX(TakakuCount - 1) - sxp1) * scaleFactor : ptStart.Y = (sgh1 - TakakuY(TakakuCount - 1)) * scaleFactor
                    ElseIf WorkStyle = 35 Then
                        ptSakuzu(0).X = ptSakuzu(0).X / GGSP * scaleFactor : ptSakuzu(0).Y = ptSakuzu(0).Y / GGSP * scaleFactor
                        ptSakuzu(1).X = ptSakuzu(1).X / GGSP * scaleFactor : ptSakuzu(1).Y = ptSakuzu(1).Y / GGSP * scaleFactor
                        If SutiNyurokuDataCount <> 2 Then
                            ptSakuzu(2).X = ptSakuzu(2).X / GGSP * scaleFactor : ptSakuzu(2).Y = ptSakuzu(2).Y / GGSP * scaleFactor
                            If SutiNyurokuDataCount <> 3 Then
                                ptSakuzu(3).X = ptSakuzu(3).X / GGSP * scaleFactor : ptSakuzu(3).Y = ptSakuzu(3).Y / GGSP * scaleFactor
                            End If
                        End If
                    Else
                        ptStart.X = (tgx1 - sxp1) * scaleFactor : ptStart.Y = (sgh1 - tgy1) * scaleFactor
                    End If
                End If
                IdoHyojiChk = True
            ' Tag 10 checks ToolStrip拡大２ and disables the side panels, the room list and
            ' ToolStrip1, then returns before the repaint; nothing in this handler enables them
            ' again.
            Case 10
                ToolStrip拡大２.Checked = True

                GroupBox1.Enabled = False
                GroupBox2.Enabled = False
                List室名一覧.Enabled = False
                ToolStrip1.Enabled = False

                Return
            ' Tags 11–14 pan by a tenth of the view, and IdoKakuninCHK reverses the direction. Tag
            ' 11 with the flag set therefore equals tag 12 without it, and the same holds for tags
            ' 13 and 14.
            Case 11
                Cursor.Current = Cursors.WaitCursor
                If IdoKakuninCHK = True Then
                    ' Raising GentenY moves the top edge up by 0.1 * h world units. At any scale
                    ' that is a tenth of the board height in pixels, so the in-progress points
                    ' move down the screen by that many pixels.
                    GentenY += 0.1
                    ' h is refreshed before the limit test, storing the current world height in
                    ' the shared field.
                    h = Int(main_bord.Height / scaleFactor)
                    ' The top edge may not pass world Y 60000; otherwise the step is undone and
                    ' the handler leaves without repainting. Example: with h = 30000 the limit is
                    ' crossed once GentenY exceeds 1.5, since 15000 + 30000 * 1.6 = 63000.
                    If Int(h / 2 + h * GentenY) > 60000 Then
                        GentenY -= 0.1
                        Exit Sub
                    Else
                        If drawFlag Then
                            ' Only ptStart, ptTotyu and the two copy markers are shifted; ptSakuzu
                            ' is left as it is when panning.
                            ptStart.Y += main_bord.Height * 0.1 : ptTotyu.Y += main_bord.Height * 0.1
                            ptHukusya1.Y += main_bord.Height * 0.1 : ptHukusya2.Y += main_bord.Height * 0.1
                        End If
                    End If
                Else
                    GentenY -= 0.1
                    h = Int(main_bord.Height / scaleFactor)
                    ' When lowering GentenY, the limit is the bottom edge, -h/2 + h * GentenY
                    ' (sgh1 - h), which may not go below -60000.
                    If Int(-h / 2 + h * GentenY) < -60000 Then
                        GentenY += 0.1
                        Exit Sub
                    Else
                        If drawFlag Then
                            ptStart.Y -= main_bord.Height * 0.1 : ptTotyu.Y -= main_bord.Height * 0.1
                            ptHukusya1.Y -= main_bord.Height * 0.1 : ptHukusya2.Y -= main_bord.Height * 0.1
                        End If
                    End If
                End If
                IdoHyojiChk = True
            ' Tag 12 mirrors tag 11 with the flag test reversed.
            Case 12
                Cursor.Current = Cursors.WaitCursor
                If IdoKakuninCHK = True Then
                    GentenY -= 0.1
                    h = Int(main_bord.Height / scaleFactor)
                    If Int(-h / 2 + h * GentenY) < -60000 Then
                        GentenY += 0.1
                        Exit Sub
                    Else
                        If drawFlag Then
                            ptStart.Y -= main_bord.Height * 0.1 : ptTotyu.Y -= main_bord.Height * 0.1
                            ptHukusya1.Y -= main_bord.Height * 0.1 : ptHukusya2.Y -= main_bord.Height * 0.1
                        End If
                    End If
                Else
                    GentenY += 0.1
                    h = Int(main_bord.Height / scaleFactor)
                    If Int(h / 2 + h * GentenY) > 60000 Then
                        GentenY -= 0.1
                        Exit Sub
                    Else
                        If drawFlag Then
                            ptStart.Y += main_bord.Height * 0.1 : ptTotyu.Y += main_bord.Height * 0.1
                            ptHukusya1.Y += main_bord.Height * 0.1 : ptHukusya2.Y += main_bord.Height * 0.1
                        End If
                    End If
                End If
                IdoHyojiChk = True
            Case 13
                Cursor.Current = Cursors.WaitCursor
                If IdoKakuninCHK = True Then
                    ' Raising GentenX moves the left edge left by 0.1 * w world units, so the
                    ' points shift right by a tenth of the board width.
                    GentenX += 0.1
                    w = Int(main_bord.Width / scaleFactor)
                    ' The left edge may not go below world X -60000.
                    If Int(-w / 2 - w * GentenX) < -60000 Then
                        GentenX -= 0.1
                        Exit Sub
                    Else
                        If drawFlag Then
                            ptStart.X += main_bord.Width * 0.1 : ptTotyu.X += main_bord.Width * 0.1
                            ptHukusya1.X += main_bord.Width * 0.1 : ptHukusya2.X += main_bord.Width * 0.1
                        End If
                    End If
                Else
                    GentenX -= 0.1
                    w = Int(main_bord.Width / scaleFactor)
                    ' When lowering GentenX, the limit is the right edge, w/2 - w * GentenX (sxp1
                    ' + w), which may not pass 60000.
                    If Int(w / 2 - w * GentenX) > 60000 Then
                        GentenX += 0.1
                        Exit Sub
                    Else
                        If drawFlag Then
                            ptStart.X -= main_bord.Width * 0.1 : ptTotyu.X -= main_bord.Width * 0.1
                            ptHukusya1.X -= main_bord.Width * 0.1 : ptHukusya2.X -= main_bord.Width * 0.1
                        End If
                    End If
                End If
                IdoHyojiChk = True
            ' Tag 14 mirrors tag 13 with the flag test reversed.
            Case 14
                Cursor.Current = Cursors.WaitCursor
                If IdoKakuninCHK = True Then
                    GentenX -= 0.1
                    w = Int(main_bord.Width / scaleFactor)
                    If Int(w / 2 - w * GentenX) > 60000 Then
                        GentenX += 0.1
                        Exit Sub
                    Else
                        If drawFlag Then
                            ptStart.X -= main_bord.Width * 0.1 : ptTotyu.X -= main_bord.Width * 0.1
                            ptHukusya1.X -= main_bord.Width * 0.1 : ptHukusya2.X -= main_bord.Width * 0.1
                        End If
                    End If
                Else
                    GentenX += 0.1
                    w = Int(main_bord.Width / scaleFactor)
                    If Int(-w / 2 - w * GentenX) < -60000 Then
                        GentenX -= 0.1
                        Exit Sub
                    Else
                        If drawFlag Then
                            ptStart.X += main_bord.Width * 0.1 : ptTotyu.X += main_bord.Width * 0.1
                            ptHukusya1.X += main_bord.Width * 0.1 : ptHukusya2.X += main_bord.Width * 0.1
                        End If
                    End If
                End If
                IdoHyojiChk = True
            ' Any other tag does nothing, not even a repaint.
            Case Else
                Exit Sub
        End Select
        ' Every action that reaches this point parks ptEnd at -500000, -500000, far outside the
        ' board, so a segment ending there would not land inside the view.
        ptEnd.X = -500000 : ptEnd.Y = -500000

        ' This is the normal view: a full repaint comes first.
        If JikuHyoji = 0 Then
            Call GamenSaihyoji()
            ' The polygon guide lines, or the triangle guide lines once one vertex is fixed, are
            ' drawn after GamenSaihyoji so the full repaint does not cover them.
            If WorkStyle = 21 Or WorkStyle = 22 Or WorkStyle = 31 Then
                TakakuLine()
            ElseIf WorkStyle = 7 Then
                If Sankaku = 1 Then
                    SankakuLine()
                End If
            End If
        Else
            ' A non-zero JikuHyoji repaints through JikuGamenHyoji only, without the guide lines.
            JikuGamenHyoji()
        End If

        ' Each action that repaints raises IdoHyojiChk beforehand; it is cleared here once the
        ' repaint is done.
        IdoHyojiChk = False
        Cursor.Current = Cursors.Default
    End Sub
End Class
