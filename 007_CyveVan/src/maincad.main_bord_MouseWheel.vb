' Handles the mouse wheel over main_bord, either panning the view or zooming it, and then redraws.
' With Shift the wheel moves the view vertically, and with Control horizontally, by a tenth of the
' visible area; a move is refused if an edge would pass ±60000 world units. With neither key the
' wheel changes scaleFactor in fixed 0.005 steps within 0.01 to 0.08: down shrinks, up enlarges.
' While drawFlag is set, the pending points (ptStart, ptTotyu, ptHukusya1/2, ptSakuzu) are shifted
' or rebuilt from world coordinates according to WorkStyle. GamenSaihyoji, TakakuLine and
' SankakuLine then redraw from that shared class state.
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub main_bord_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles main_bord.MouseWheel

        ' CenterX/CenterY are local, but wid and hgt are class fields and are overwritten here
        ' with the visible world extent.
        Dim CenterX, CenterY As Integer
        Dim PtOrgX, PtOrgY As Single
        Dim Keep_scaleFactor As Double

        ' The scale before the step is kept so that an out-of-range step can be undone exactly
        ' before leaving.
        Keep_scaleFactor = scaleFactor
        PtOrgX = 0
        PtOrgY = 0
        '原点位置取得
        wid = Int(main_bord.Width / scaleFactor)
        hgt = Int(main_bord.Height / scaleFactor)
        ' CenterX is the world X at the panel's left edge and CenterY the world Y at its top edge,
        ' so worldX = clientX / scale + CenterX and worldY = CenterY - clientY / scale. Example:
        ' width 800 and scale 0.02 give wid 40000; with GentenX 0, CenterX is -20000, so client x
        ' 400 is world 0, the view centre. GentenX/GentenY offset the view in whole view
        ' widths/heights.
        CenterX = Int(0 - wid / 2 - wid * GentenX)          'GentenX=Gamen Genten
        CenterY = Int(hgt / 2 + hgt * GentenY)              'GentenY=Gamen Genten
        '原点から見たマウス指示点座標
        PtOrgX = ptStart.X / scaleFactor + CenterX       'CenterX=画面中心から見た実寸法
        PtOrgY = -ptStart.Y / scaleFactor + CenterY      'CenterY=画面中心から見た実寸法
        '画面サイズ変更の準備
        '－－－－－－－－－－－－－
        If WorkStyle = 35 AndAlso drawFlag = True AndAlso Control.ModifierKeys <> Keys.Shift AndAlso Control.ModifierKeys <> Keys.Control AndAlso ((e.Delta < 0 AndAlso Not (scaleFactor - 0.005F < 0.01)) OrElse (e.Delta >= 0 AndAlso Not (scaleFactor + 0.005F > 0.08))) Then    '２次元単位(-1,1)->(x1,y1)に変換
            ' For WorkStyle 35 the ptSakuzu offsets are divided by the old scale here and
            ' multiplied by the new scale in the WorkStyle 35 branch after the zoom. The guard
            ' repeats the zoom conditions (no Shift or Control alone, drawFlag set, step stays
            ' within 0.01–0.08), so the division is not left without its matching multiplication.
            ' Points 0 and 1 are always converted, 2 unless SutiNyurokuDataCount is 2, and 3
            ' unless it is 2 or 3.
            ptSakuzu(0).X = (ptSakuzu(0).X / scaleFactor)
            ptSakuzu(0).Y = (ptSakuzu(0).Y / scaleFactor)
            ptSakuzu(1).X = (ptSakuzu(1).X / scaleFactor)
            ptSakuzu(1).Y = (ptSakuzu(1).Y / scaleFactor)
            If SutiNyurokuDataCount <> 2 Then
                ptSakuzu(2).X = (ptSakuzu(2).X / scaleFactor)
                ptSakuzu(2).Y = (ptSakuzu(2).Y / scaleFactor)
                If SutiNyurokuDataCount <> 3 Then
                    ptSakuzu(3).X = (ptSakuzu(3).X / scaleFactor)
                    ptSakuzu(3).Y = (ptSakuzu(3).Y / scaleFactor)
                End If
            End If
        End If
        '画面Zoom
        '－－－－－－－－'
        'zoom out
        If e.Delta < 0 Then
            ' Wheel down. ModifierKeys is compared for equality, so Shift or Control combined with
            ' another key falls through to the zoom branch.
            If Control.ModifierKeys = Keys.Shift Then
                GentenY = GentenY - 0.1
                hgt = Int(main_bord.Height / scaleFactor)
                ' This is the world Y of the bottom edge after the move. Example: height 600 at
                ' scale 0.01 gives hgt 60000; GentenY -0.6 gives -30000 - 36000 = -66000 < -60000,
                ' so the move is undone and no redraw happens.
                If Int(-hgt / 2 + hgt * GentenY) < -60000 Then
                    GentenY = GentenY + 0.1
                    Exit Sub
                Else
                    If drawFlag = True Then
                        ' Lowering the view by 0.1·hgt world units lifts every drawn point by
                        ' 0.1·Height pixels, so the pending points are shifted by that pixel
                        ' amount instead of being recomputed.
                        ptStart.Y = ptStart.Y - main_bord.Height * 0.1
                        ptTotyu.Y = ptTotyu.Y - main_bord.Height * 0.1
                        ptHukusya1.Y = ptHukusya1.Y - main_bord.Height * 0.1
                        ptHukusya2.Y = ptHukusya2.Y - main_bord.Height * 0.1
                    End If
                End If
            ElseIf Control.ModifierKeys = Keys.Control Then
                ' Lowering GentenX raises CenterX, moving the view right; the test uses the right
                ' edge's world X, CenterX + wid = wid/2 - wid·GentenX.
                GentenX = GentenX - 0.1
                wid = Int(main_bord.Width / scaleFactor)
                If Int(wid / 2 - wid * GentenX) > 60000 Then
                    GentenX = GentenX + 0.1
                    Exit Sub
                Else
                    If drawFlag = True Then
                        ' The view moved right, so each pending point moves left by a tenth of the
                        ' panel width.
                        ptStart.X = ptStart.X - main_bord.Width * 0.1
                        ptTotyu.X = ptTotyu.X - main_bord.Width * 0.1
                        ptHukusya1.X = ptHukusya1.X - main_bord.Width * 0.1
                        ptHukusya2.X = ptHukusya2.X - main_bord.Width * 0.1
                    End If
                End If
            Else
                ' Zoom steps are additive, not proportional: going from 0.02 to 0.015 is a larger
                ' relative change than going from 0.08 to 0.075.
                scaleFactor = scaleFactor - 0.005F
                ' 0.01 is the lower limit; the kept scale is restored and the handler leaves
                ' without redrawing.
                If scaleFactor < 0.01 Then
                    scaleFactor = Keep_scaleFactor
                    Exit Sub
                Else
                    If drawFlag = True Then
                        wid = main_bord.Width
                        hgt = main_bord.Height
                        'Genten adjust
                        wid = Int(wid / scaleFactor)  'WID=Gamen kyori
                        hgt = Int(hgt / scaleFactor)  'WID=Gamen kyori
                        'Gazou Saihyoji
                        'GentenX,Y=Gazou Hyouji Center
                        CenterX = Int(0 - wid / 2 - wid * GentenX)          'GentenX=Gamen Genten
                        CenterY = Int(hgt / 2 + hgt * GentenY)              'GentenY=Gamen Genten
                        ' In the triangle mode the points come from the world coordinates in
                        ' SankakuX/SankakuY, with Sankaku telling how many vertices are already
                        ' fixed.
                        If WorkStyle = 7 Then
                            If Sankaku = 0 Then
                                '３角形の１点目(対角線の中心)
                                ptStart.X = (SankakuX(0) - CenterX) * scaleFactor
                                ptStart.Y = (CenterY - SankakuY(0)) * scaleFactor
                                ptTotyu.X = (SankakuX(0) - CenterX) * scaleFactor
                                ptTotyu.Y = (CenterY - SankakuY(0)) * scaleFactor
                                ' ptTotyu is held in screen coordinates via PointToScreen, while
                                ' ptStart stays in panel client coordinates. The pan branches
                                ' shift both by the same pixel amount, which is valid in either
                                ' system.
                                ptTotyu = main_bord.PointToScreen(ptTotyu)
                            ElseIf Sankaku = 1 Then
                                '３角形の２点目仮ラインのスタート点
                                ptTotyu.X = (SankakuX(0) - CenterX) * scaleFactor
                                ptTotyu.Y = (CenterY - SankakuY(0)) * scaleFactor
                                ptTotyu = main_bord.PointToScreen(ptTotyu)

                                '３角形の仮ラインの終点
                                ptStart.X = (SankakuX(1) - CenterX) * scaleFactor
                                ptStart.Y = (CenterY - SankakuY(1)) * scaleFactor
                            End If
                        ElseIf WorkStyle = 5 Or WorkStyle = 6 Then
                            '表示ポインタPt1の再設定
                            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                                ' ptSakuzu is rebuilt from the text fields in ItijiData, parsed
                                ' with Val, as offsets from PX1/PY1 times the scale. Y is negated
                                ' because client Y grows downward. Row i yields two points:
                                ' columns 1–2 go into index 2i-2, and columns 3–4 into 2i-1.
                                If SutiNyurokuData(16) = 0 Then
                                    '４角数値入力データ数変更３→４
                                    For i As Integer = 1 To 4
                                        ' Example: row 1 holding "150","80" with PX1 100, PY1 50
                                        ' and scale 0.02 gives ptSakuzu(0) = (Int(1.0), -Int(0.6))
                                        ' = (1, 0). Int floors, so negative offsets round toward
                                        ' minus infinity.
                                        ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                        ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                        ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                        ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                                    Next i
                                Else
                                    '４角数値入力データ数変更２>３
                                    For i As Integer = 1 To 3
                                        ' With SutiNyurokuData(16) non-zero only three rows (six
                                        ' points) are rebuilt; in these two selection modes the
                                        ' count is fixed rather than taken from ItijiDataCount.
                                        ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                        ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                        ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                        ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                                    Next
                                End If
                            Else
                                ' Other selection modes rebuild ItijiDataCount rows, so ptSakuzu
                                ' must have at least 2·ItijiDataCount entries.
                                For i As Integer = 1 To ItijiDataCount
                                    ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                                Next
                            End If
                            '画面開始位置Startの設定

                            ptStart.X = (PtOrgX - CenterX) * scaleFactor
                            ' ptStart is re-placed where its pre-zoom world point now lands on the
                            ' panel, so the pointer marker stays on the same drawing position.
                            ptStart.Y = (CenterY - PtOrgY) * scaleFactor
                        ElseIf WorkStyle = 18 Then
                            ' The copy mode takes both endpoints of the CadData row WorkLine
                            ' (columns 1–2 and 3–4) and converts them to screen coordinates, like
                            ' ptTotyu.
                            ptHukusya1.X = Int((Val(CadData(WorkLine, 1)) - CenterX) * scaleFactor)
                            ptHukusya1.Y = Int((CenterY - Val(CadData(WorkLine, 2))) * scaleFactor)
                            ptHukusya1 = main_bord.PointToScreen(ptHukusya1)

                            ptHukusya2.X = Int((Val(CadData(WorkLine, 3)) - CenterX) * scaleFactor)
                            ptHukusya2.Y = Int((CenterY - Val(CadData(WorkLine, 4))) * scaleFactor)
                            ptHukusya2 = main_bord.PointToScreen(ptHukusya2)
                        ElseIf WorkStyle = 21 Or WorkStyle = 22 Or WorkStyle = 31 Then
                            '開始位置と中段位置の計算
                            ptTotyu.X = (TakakuX(1) - CenterX) * scaleFactor
                            ' ptTotyu comes from Takaku entry 1 and ptStart from the entry at
                            ' TakakuCount - 1; TakakuLine draws from these after the redraw.
                            ptTotyu.Y = (CenterY - TakakuY(1)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)

                            ptStart.X = (TakakuX(TakakuCount - 1) - CenterX) * scaleFactor
                            ptStart.Y = (CenterY - TakakuY(TakakuCount - 1)) * scaleFactor
                        ElseIf WorkStyle = 35 Then
                            ' This completes the WorkStyle 35 conversion started before the zoom.
                            ' CInt rounds to nearest, unlike Int elsewhere. Example: an offset of
                            ' 100 at old scale 0.02 becomes 5000 above, and 125 at the new 0.025.
                            ptSakuzu(0).X = CInt(ptSakuzu(0).X * scaleFactor)
                            ptSakuzu(0).Y = CInt(ptSakuzu(0).Y * scaleFactor)
                            ptSakuzu(1).X = CInt(ptSakuzu(1).X * scaleFactor)
                            ptSakuzu(1).Y = CInt(ptSakuzu(1).Y * scaleFactor)
                            If SutiNyurokuDataCount <> 2 Then
                                ptSakuzu(2).X = CInt(ptSakuzu(2).X * scaleFactor)
                                ptSakuzu(2).Y = CInt(ptSakuzu(2).Y * scaleFactor)
                                If SutiNyurokuDataCount <> 3 Then
                                    ptSakuzu(3).X = CInt(ptSakuzu(3).X * scaleFactor)
                                    ptSakuzu(3).Y = CInt(ptSakuzu(3).Y * scaleFactor)
                                End If
                            End If
                        Else
                            '画面開始位置Startの設定
                            ptStart.X = (PtOrgX - CenterX) * scaleFactor
                            ' Example: width 800, scale 0.02, pointer at x 600 gives PtOrgX 10000.
                            ' At 0.025, wid is 32000 and CenterX -16000, so ptStart.X becomes
                            ' 26000 × 0.025 = 650. The zoom pivots on the view centre, not on the
                            ' pointer.
                            ptStart.Y = (CenterY - PtOrgY) * scaleFactor
                        End If
                    End If
                End If
            End If
        Else
            ' Wheel up mirrors wheel down: Shift raises the view and is checked against the top
            ' edge's world Y, hgt/2 + hgt·GentenY.
            If Control.ModifierKeys = Keys.Shift Then
                GentenY = GentenY + 0.1
                hgt = Int(main_bord.Height / scaleFactor)
                If Int(hgt / 2 + hgt * GentenY) > 60000 Then
                    GentenY = GentenY - 0.1
                    Exit Sub
                Else
                    If drawFlag = True Then
                        ' The pending points move down by the same tenth of the panel height that
                        ' the view moved up.
                        ptStart.Y = ptStart.Y + main_bord.Height * 0.1
                        ptTotyu.Y = ptTotyu.Y + main_bord.Height * 0.1
                        ptHukusya1.Y = ptHukusya1.Y + main_bord.Height * 0.1
                        ptHukusya2.Y = ptHukusya2.Y + main_bord.Height * 0.1
                    End If
                End If
            ElseIf Control.ModifierKeys = Keys.Control Then
                ' Raising GentenX moves the view left; the test uses the left edge, CenterX =
                ' -wid/2 - wid·GentenX, against -60000.
                GentenX = GentenX + 0.1
                wid = Int(main_bord.Width / scaleFactor)
                If Int(-wid / 2 - wid * GentenX) < -60000 Then
                    GentenX = GentenX - 0.1
                    Exit Sub
                Else
                    If drawFlag = True Then
                        ptStart.X = ptStart.X + main_bord.Width * 0.1
                        ptTotyu.X = ptTotyu.X + main_bord.Width * 0.1
                        ptHukusya1.X = ptHukusya1.X + main_bord.Width * 0.1
                        ptHukusya2.X = ptHukusya2.X + main_bord.Width * 0.1
                    End If
                End If
            Else
                ' Zoom in by the same fixed step.
                scaleFactor = scaleFactor + 0.005F
                ' 0.08 is the upper limit. Example: 0.08 + 0.005 = 0.085 is rejected, the kept
                ' scale is restored, and nothing is redrawn.
                If scaleFactor > 0.08 Then
                    scaleFactor = Keep_scaleFactor
                    Exit Sub
                Else
                    If drawFlag = True Then
                        ' From here the recomputation duplicates the zoom-out branch line for
                        ' line; a change to one copy must be made to the other as well.
                        wid = main_bord.Width
                        hgt = main_bord.Height
                        '画面Zoom 画面の大きさ
                        wid = Int(wid / scaleFactor)  'WID=Gamen kyori
                        hgt = Int(hgt / scaleFactor)  'WID=Gamen kyori
                        '画面Zoom Center
                        CenterX = Int(0 - wid / 2 - wid * GentenX)      'GentenX=Gamen Genten
                        CenterY = Int(hgt / 2 + hgt * GentenY)          'GentenY=Gamen Genten

                        '表示ポインタの設定
                        '－－－－－－－－－－－
                        If WorkStyle = 7 Then
                            ' Same triangle handling as in zoom-out: one fixed vertex puts both
                            ' points on vertex 0, while two fixed vertices put ptTotyu on vertex 0
                            ' and ptStart on vertex 1.
                            If Sankaku = 0 Then
                                '３角形の１点目(対角線の中心)
                                ptStart.X = (SankakuX(0) - CenterX) * scaleFactor
                                ptStart.Y = (CenterY - SankakuY(0)) * scaleFactor
                                ptTotyu.X = (SankakuX(0) - CenterX) * scaleFactor
                                ptTotyu.Y = (CenterY - SankakuY(0)) * scaleFactor
                                ptTotyu = main_bord.PointToScreen(ptTotyu)
                            ElseIf Sankaku = 1 Then
                                '３角形の２点目仮ラインのスタート点
                                ptTotyu.X = (SankakuX(0) - CenterX) * scaleFactor
                                ptTotyu.Y = (CenterY - SankakuY(0)) * scaleFactor
                                ptTotyu = main_bord.PointToScreen(ptTotyu)

                                '３角形の仮ラインの終点
                                ptStart.X = (SankakuX(1) - CenterX) * scaleFactor
                                ptStart.Y = (CenterY - SankakuY(1)) * scaleFactor
                            End If
                        ElseIf WorkStyle = 5 Or WorkStyle = 6 Then
                            '表示ポインタPt1の再設定
                            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                                ' Same ItijiData rebuild as in zoom-out, four rows when
                                ' SutiNyurokuData(16) is 0, else three.
                                If SutiNyurokuData(16) = 0 Then
                                    '４角数値入力データ数変更
                                    For i As Integer = 1 To 4
                                        ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                        ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                        ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                        ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                                    Next i
                                Else
                                    For i As Integer = 1 To 3
                                        ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                        ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                        ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                        ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                                    Next
                                End If
                            Else
                                ' Rebuilds ItijiDataCount rows as in zoom-out.
                                For i As Integer = 1 To ItijiDataCount
                                    ptSakuzu(i * 2 - 2).X = Int((Val(ItijiData(i, 1)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 2).Y = -Int((Val(ItijiData(i, 2)) - PY1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).X = Int((Val(ItijiData(i, 3)) - PX1) * scaleFactor)
                                    ptSakuzu(i * 2 - 1).Y = -Int((Val(ItijiData(i, 4)) - PY1) * scaleFactor)
                                Next
                            End If
                            '画面開始位置Startの設定
                            ptStart.X = (PtOrgX - CenterX) * scaleFactor
                            ptStart.Y = (CenterY - PtOrgY) * scaleFactor
                        ElseIf WorkStyle = 18 Then
                            ' Same CadData endpoint conversion for the copy mode as in zoom-out.
                            ptHukusya1.X = Int((Val(CadData(WorkLine, 1)) - CenterX) * scaleFactor)
                            ptHukusya1.Y = Int((CenterY - Val(CadData(WorkLine, 2))) * scaleFactor)
                            ptHukusya1 = main_bord.PointToScreen(ptHukusya1)

                            ptHukusya2.X = Int((Val(CadData(WorkLine, 3)) - CenterX) * scaleFactor)
                            ptHukusya2.Y = Int((CenterY - Val(CadData(WorkLine, 4))) * scaleFactor)
                            ptHukusya2 = main_bord.PointToScreen(ptHukusya2)
                        ElseIf WorkStyle = 21 Or WorkStyle = 22 Or WorkStyle = 31 Then
                            '開始位置と中段位置の計算
                            ptTotyu.X = (TakakuX(1) - CenterX) * scaleFactor
                            ' Same Takaku-based placement as in zoom-out.
                            ptTotyu.Y = (CenterY - TakakuY(1)) * scaleFactor
                            ptTotyu = main_bord.PointToScreen(ptTotyu)

                            ptStart.X = (TakakuX(TakakuCount - 1) - CenterX) * scaleFactor
                            ptStart.Y = (CenterY - TakakuY(TakakuCount - 1)) * scaleFactor
                        ElseIf WorkStyle = 35 Then
                            ' Second half of the WorkStyle 35 rescale begun before the zoom.
                            ptSakuzu(0).X = CInt(ptSakuzu(0).X * scaleFactor)
                            ptSakuzu(0).Y = CInt(ptSakuzu(0).Y * scaleFactor)
                            ptSakuzu(1).X = CInt(ptSakuzu(1).X * scaleFactor)
                            ptSakuzu(1).Y = CInt(ptSakuzu(1).Y * scaleFactor)
                            If SutiNyurokuDataCount <> 2 Then
                                ptSakuzu(2).X = CInt(ptSakuzu(2).X * scaleFactor)
                                ptSakuzu(2).Y = CInt(ptSakuzu(2).Y * scaleFactor)
                                If SutiNyurokuDataCount <> 3 Then
                                    ptSakuzu(3).X = CInt(ptSakuzu(3).X * scaleFactor)
                                    ptSakuzu(3).Y = CInt(ptSakuzu(3).Y * scaleFactor)
                                End If
                            End If
                        Else
                            '画面開始位置Startの設定
                            ptStart.X = (PtOrgX - CenterX) * scaleFactor
                            ' Keeps the pointer marker on its pre-zoom world point.
                            ptStart.Y = (CenterY - PtOrgY) * scaleFactor
                        End If
                    End If
                End If
            End If
        End If

        '表示ポイントの初期化
        ptEnd.X = -500000 : ptEnd.Y = -500000
        '表示ポインタポジションの設定
        GamenSaihyoji()
        ' Before this, ptEnd is parked at -500000, far outside any panel, and the view is redrawn;
        ' the polygon and triangle guide lines are then drawn from the ptStart/ptTotyu values set
        ' above.
        If WorkStyle = 21 Or WorkStyle = 22 Or WorkStyle = 31 Then
            TakakuLine()
        ElseIf WorkStyle = 7 Then
            ' The triangle guide line is drawn only once one vertex is fixed, matching the branch
            ' that placed ptStart on vertex 1.
            If Sankaku = 1 Then
                SankakuLine()
            End If
        End If
        ' The cursor is returned to the default arrow once the redraw has finished.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub
End Class
