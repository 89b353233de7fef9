' Redraws the main drawing surface from scratch. It puts a fresh bitmap into main_bord and sets up
' a world transform whose origin is shifted by GentenX/GentenY, with the Y axis pointing up. It
' then paints, in order, the grid, the orange zero axes, the layers chosen by WorkSentakuSyile for
' floor Kaisu, optional outline rectangles, the auxiliary lines, and a ruler frame with coordinate
' labels. Later calls paint over earlier ones, so this order decides what stays visible. After the
' transform, every coordinate is in world units, so sizes meant in pixels are divided by
' scaleFactor. The class-level g is left pointing at the new image with the world transform still
' applied.
Imports Microsoft.VisualBasic.FileIO
Imports System.Math
Imports System.Security.AccessControl

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Public Sub GamenSaihyoji()
        ' Any runtime error in this routine or in the routines it calls resumes at the next
        ' statement. A failing layer therefore leaves a partial picture instead of stopping the
        ' redraw, and errors here never surface to the caller.
        On Error Resume Next
        ' A picture box narrower or shorter than 10 pixels is not redrawn. GamenHyojiChk set to
        ' True also suppresses the whole redraw.
        If main_bord.Width < 10 Then Exit Sub
        If main_bord.Height < 10 Then Exit Sub
        If GamenHyojiChk = True Then Exit Sub
        ' The new bitmap is installed before the old image is disposed, so main_bord never holds a
        ' disposed image. Each redraw starts from a blank surface the size of the control.
        Dim bm = New Bitmap(main_bord.Width, main_bord.Height)
        Dim oldImage As Image = main_bord.Image
        main_bord.Image = bm
        If oldImage IsNot Nothing Then oldImage.Dispose()
        'Graphicsオブジェクトを作成する
        If g IsNot Nothing Then g.Dispose()
        ' g is not declared here, so it is class-level state that outlives this call. It is
        ' rebuilt on every redraw because it is bound to the image that was just replaced.
        g = Graphics.FromImage(main_bord.Image)
        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit
        '線を描く
        If SaisyoScaleChk = False Then

            ' The initial zoom is derived only on the first redraw; SaisyoScaleChk then stays
            ' True, so later changes to scaleFactor made elsewhere are kept. Example:
            ' HyojunBairitu = 2 gives 2 * 0.005 + 0.023 = 0.033, so one pixel covers about 30
            ' world units.
            scaleFactor = HyojunBairitu * 0.005 + 0.023
            SaisyoScaleChk = True
        End If
        ' w and h start as pixel sizes here and are reused two lines down as world-unit sizes.
        ' After this routine they hold world extents, not pixels.
        w = main_bord.Width
        h = main_bord.Height
        ' Places the world origin at the control centre plus the fractions GentenX and GentenY of
        ' its size. Example: w = 800 and GentenX = 0.1 put x = 0 at pixel 480.
        g.TranslateTransform(CSng(w / 2 + w * GentenX), CSng(h / 2 + h * GentenY))
        ' The negative Y scale flips the axis so that world Y grows upward. Pen widths and font
        ' sizes given in world units are also multiplied by scaleFactor when drawn.
        g.ScaleTransform(CSng(scaleFactor), -CSng(scaleFactor))
        ' Converts the visible area to world units. Example: 800 / 0.033 = 24242.4, which Int
        ' truncates to 24242.
        w = Int(w / scaleFactor) : h = Int(h / scaleFactor)
        ' HidariWidth and UpWidth are the world X values at the left and right edges of the image;
        ' UpHeight and DownHeight are the world Y values at the top and bottom. Continuing the
        ' example with GentenX = 0.1: Int(-12121 - 2424.2) = -14546 at the left and Int(12121 -
        ' 2424.2) = 9696 at the right. Int rounds down, so negative edges move one unit further
        ' out.
        Dim HidariWidth As Integer = Int(-w / 2 - w * GentenX)
        Dim UpWidth As Integer = Int(w / 2 - w * GentenX)
        Dim UpHeight As Integer = Int(h / 2 + h * GentenY)
        Dim DownHeight As Integer = Int(-h / 2 + h * GentenY)
        ' GridLine holds the current line's distance from the axis. GridLine2 is a phase counter
        ' that decides whether that line is drawn solid or dashed.
        Dim GridLine, GridLine2 As Integer
        '座標軸を描く
        Dim pen = New Pen(ColorTranslator.FromOle(RGB(240, 240, 240)))
        '０軸表示は最後に行う
        If GRIDONCHK = False Then
        ElseIf GridBunkatu = 2 Or GridBunkatu = 4 Then 'グリッド細かく表示
            ' GridBunkatu 2 or 4 spaces the lines Val(GRID) apart and alternates them. GridLine2
            ' starts at 1, so the first line is dashed and the second solid. Example: GRID = 910
            ' gives a dashed line at 910 and a solid one at 1820. Lines are mirrored on both sides
            ' of the axis, up to 200 per side.
            GridLine2 = 1 : GridLine = 1
            For ii As Integer = 1 To 200
                GridLine = Int(ii * Val(GRID))
                ' The loop stops only once the line is off screen on both sides. A view shifted
                ' far to one side therefore keeps iterating until the farther edge is passed or
                ' 200 steps are reached.
                If -GridLine < HidariWidth And GridLine > UpWidth Then Exit For
                If GridLine2 = 0 Then
                    GridLine2 = 1
                    ' GRIDColorUpCHK selects a darker grey for the solid lines so they stand out
                    ' from the dashed ones. GridColor values 2 and 3 both give the darkest grey
                    ' here.
                    If GRIDColorUpCHK = True Then
                        Select Case GridColor
                            Case 0
                                pen = New Pen(ColorTranslator.FromOle(RGB(206, 206, 206)))
                            Case 1
                                pen = New Pen(ColorTranslator.FromOle(RGB(170, 170, 170)))
                            Case 2
                                pen = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                            Case 3
                                pen = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                        End Select
                    Else
                        Select Case GridColor
                            Case 0
                                pen = New Pen(ColorTranslator.FromOle(RGB(230, 230, 230)))
                            Case 1
                                pen = New Pen(ColorTranslator.FromOle(RGB(206, 206, 206)))
                            Case 2
                                pen = New Pen(ColorTranslator.FromOle(RGB(170, 170, 170)))
                            Case 3
                                pen = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                        End Select
                    End If
                    pen.DashStyle = Drawing2D.DashStyle.Solid
                Else
                    ' A dashed line resets the phase to 0, so the next iteration takes the solid
                    ' branch.
                    GridLine2 = 0
                    Select Case GridColor
                        Case 0
                            pen = New Pen(ColorTranslator.FromOle(RGB(230, 230, 230)))
                        Case 1
                            pen = New Pen(ColorTranslator.FromOle(RGB(206, 206, 206)))
                        Case 2
                            pen = New Pen(ColorTranslator.FromOle(RGB(170, 170, 170)))
                        Case 3
                            pen = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                    End Select
                    pen.DashStyle = Drawing2D.DashStyle.Dash
                    ' Below a zoom of 0.025 the dashed lines are skipped and only the solid lines
                    ' remain. This thins the grid when zoomed out.
                    If scaleFactor < 0.025 Then GoTo PEGE2
                End If
                ' Each mirrored line is drawn only if it lies inside the visible span. The loop
                ' goes on past a side that is already off screen, because the other side may still
                ' be visible.
                If GridLine < UpWidth Then g.DrawLine(pen, GridLine, DownHeight, GridLine, UpHeight)
                If -GridLine > HidariWidth Then g.DrawLine(pen, -GridLine, DownHeight, -GridLine, UpHeight)
PEGE2:
            Next ii
            ' This repeats the vertical-line pass for horizontal lines, checking against
            ' DownHeight and UpHeight instead of the left and right edges.
            GridLine2 = 1 : GridLine = 1
            For ii As Integer = 1 To 200
                GridLine = Int(ii * Val(GRID))
                If -GridLine < DownHeight And GridLine > UpHeight Then Exit For
                If GridLine2 = 0 Then
                    GridLine2 = 1
                    If GRIDColorUpCHK = True Then
                        Select Case GridColor
                            Case 0
                                pen = New Pen(ColorTranslator.FromOle(RGB(206, 206, 206)))
                            Case 1
                                pen = New Pen(ColorTranslator.FromOle(RGB(170, 170, 170)))
                            Case 2
                                pen = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                            Case 3
                                pen = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                        End Select
                    Else
                        Select Case GridColor
                            Case 0
                                pen = New Pen(ColorTranslator.FromOle(RGB(230, 230, 230)))
                            Case 1
                                pen = New Pen(ColorTranslator.FromOle(RGB(206, 206, 206)))
                            Case 2
                                pen = New Pen(ColorTranslator.FromOle(RGB(170, 170, 170)))
                            Case 3
                                pen = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                        End Select
                    End If
                    pen.DashStyle = Drawing2D.DashStyle.Solid
                Else
                    GridLine2 = 0
                    Select Case GridColor
                        Case 0
                            pen = New Pen(ColorTranslator.FromOle(RGB(230, 230, 230)))
                        Case 1
                            pen = New Pen(ColorTranslator.FromOle(RGB(206, 206, 206)))
                        Case 2
                            pen = New Pen(ColorTranslator.FromOle(RGB(170, 170, 170)))
                        Case 3
                            pen = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                    End Select
                    pen.DashStyle = Drawing2D.DashStyle.Dash
                    If scaleFactor < 0.025 Then GoTo PEGE3
                End If
                If GridLine < UpHeight Then g.DrawLine(pen, HidariWidth, GridLine, UpWidth, GridLine)
                If -GridLine > DownHeight Then g.DrawLine(pen, HidariWidth, -GridLine, UpWidth, -GridLine)
PEGE3:
            Next ii
            '三分割表示
        ElseIf GridBunkatu = 3 Or GridBunkatu = 6 Then
            ' GridBunkatu 3 or 6 spaces the lines two thirds of GRID apart, and every third line
            ' is solid. GridLine2 counts 1, 2, 3→0 across the dashed lines, then the solid branch
            ' sets it back to 1. Example: GRID = 910 gives dashed lines at 606 and 1213 and a
            ' solid one at Int(3 * 910 * 2 / 3) = 1820. That is the same solid spacing as the
            ' halved grid.
            GridLine2 = 1 : GridLine = 1
            For ii As Integer = 1 To 200
                GridLine = Int(ii * Val(GRID) * 2 / 3)
                If -GridLine < HidariWidth And GridLine > UpWidth Then Exit For
                If GridLine2 = 0 Then
                    GridLine2 = 1
                    If GRIDColorUpCHK = True Then
                        Select Case GridColor
                            Case 0
                                pen = New Pen(ColorTranslator.FromOle(RGB(206, 206, 206)))
                            Case 1
                                pen = New Pen(ColorTranslator.FromOle(RGB(170, 170, 170)))
                            Case 2
                                pen = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                            Case 3
                                pen = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                        End Select
                    Else
                        Select Case GridColor
                            Case 0
                                pen = New Pen(ColorTranslator.FromOle(RGB(230, 230, 230)))
                            Case 1
                                pen = New Pen(ColorTranslator.FromOle(RGB(206, 206, 206)))
                            Case 2
                                pen = New Pen(ColorTranslator.FromOle(RGB(170, 170, 170)))
                            Case 3
                                pen = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                        End Select
                    End If
                    pen.DashStyle = Drawing2D.DashStyle.Solid
                Else
                    Select Case GridColor
                        Case 0
                            pen = New Pen(ColorTranslator.FromOle(RGB(230, 230, 230)))
                        Case 1
                            pen = New Pen(ColorTranslator.FromOle(RGB(206, 206, 206)))
                        Case 2
                            pen = New Pen(ColorTranslator.FromOle(RGB(170, 170, 170)))
                        Case 3
                            pen = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                    End Select
                    pen.DashStyle = Drawing2D.DashStyle.Dash
                    ' Dashed lines advance the phase, and it wraps to 0 after the second dash. The
                    ' third line therefore takes the solid branch.
                    GridLine2 = GridLine2 + 1
                    If GridLine2 = 3 Then GridLine2 = 0
                    If scaleFactor < 0.025 Then GoTo PEGE4
                End If
                If GridLine < UpWidth Then g.DrawLine(pen, GridLine, DownHeight, GridLine, UpHeight)
                If -GridLine > HidariWidth Then g.DrawLine(pen, -GridLine, DownHeight, -GridLine, UpHeight)
PEGE4:
            Next ii
            ' This is the horizontal-line counterpart of the three-way pass above, with the same
            ' phase counting.
            GridLine2 = 1 : GridLine = 1
            For ii As Integer = 1 To 200
                GridLine = Int(ii * Val(GRID) * 2 / 3)
                If -GridLine < DownHeight And GridLine > UpHeight Then Exit For
                If GridLine2 = 0 Then
                    GridLine2 = 1
                    If GRIDColorUpCHK = True Then
                        Select Case GridColor
                            Case 0
                                pen = New Pen(ColorTranslator.FromOle(RGB(206, 206, 206)))
                            Case 1
                                pen = New Pen(ColorTranslator.FromOle(RGB(170, 170, 170)))
                            Case 2
                                pen = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                            Case 3
                                pen = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                        End Select
                    Else
                        Select Case GridColor
                            Case 0
                                pen = New Pen(ColorTranslator.FromOle(RGB(230, 230, 230)))
                            Case 1
                                pen = New Pen(ColorTranslator.FromOle(RGB(206, 206, 206)))
                            Case 2
                                pen = New Pen(ColorTranslator.FromOle(RGB(170, 170, 170)))
                            Case 3
                                pen = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                        End Select
                    End If
                    pen.DashStyle = Drawing2D.DashStyle.Solid
                Else
                    Select Case GridColor
                        Case 0
                            pen = New Pen(ColorTranslator.FromOle(RGB(230, 230, 230)))
                        Case 1
                            pen = New Pen(ColorTranslator.FromOle(RGB(206, 206, 206)))
                        Case 2
                            pen = New Pen(ColorTranslator.FromOle(RGB(170, 170, 170)))
                        Case 3
                            pen = New Pen(ColorTranslator.FromOle(RGB(122, 122, 122)))
                    End Select
                    pen.DashStyle = Drawing2D.DashStyle.Dash
                    GridLine2 = GridLine2 + 1
                    If GridLine2 = 3 Then GridLine2 = 0
                    If scaleFactor < 0.025 Then GoTo PEGE5
                End If
                If GridLine < UpHeight Then g.DrawLine(pen, HidariWidth, GridLine, UpWidth, GridLine)
                If -GridLine > DownHeight Then g.DrawLine(pen, HidariWidth, -GridLine, UpWidth, -GridLine)
PEGE5:
            Next ii

        End If
        '座標軸を描く
        g.DrawLine(Pens.Orange, HidariWidth, 0, UpWidth, 0)
        ' The axes are drawn after the grid, so they stay on top of it. They span the full visible
        ' extent in world units.
        g.DrawLine(Pens.Orange, 0, DownHeight, 0, UpHeight)

        ' Modes 2, 5, 7, 8 and 11 skip the area and wall-quantity recalculation. In the other
        ' modes it runs unless IdoHyojiChk is True. IdoHyojiChk is reset at the end of this
        ' routine, so setting it suppresses the recalculation for one redraw only.
        If WorkSentakuSyile = 2 Or WorkSentakuSyile = 5 Or WorkSentakuSyile = 7 Or WorkSentakuSyile = 8 Or WorkSentakuSyile = 11 Then
        Else
            If IdoHyojiChk = False Then
                YukaMensekiSantei()
                KabeRyoSantei()
                JUNKabeRyoSantei()
            End If
        End If
        If WorkSentakuSyile = 1 Or WorkSentakuSyile = 3 Then
            '壁表示
            If バックデータ表示ToolStripMenuItem.Checked = True Then
                DXFHeyaHyoji2() : DXFHeyaHyoji()
                GoTo PEGE100
            End If
            ' On an upper floor with 直下壁柱 checked, TyokkaKabeHasiraHyoji is drawn in place of the
            ' normal wall layers. KabeHiHyoji2, KanamonoHyoji and the other normal layers are not
            ' drawn in this case.
            If Kaisu > 1 And 直下壁柱ToolStripMenuItem.Checked = True Then
                If GenHasiraKabeHyoji = True Then
                    HeyaHiHyoji()
                End If
                HeyameiHiHyoji2()
                HeyaSyokyoHiHyoji3()
                TyokkaKabeHasiraHyoji()
            Else
                If 一般バックデータ表示ToolStripMenuItem.Checked = True Then
                    DXFHeyaHyoji2() : DXFHeyaHyoji()
                Else
                    KabeHiHyoji2()
                    If GenHasiraKabeHyoji = True Then
                        HeyaHiHyoji()
                    End If
                    HeyameiHiHyoji2()
                    ' When GenHasiraKabeNo is 2 and GenHasiraKabeHyoji is False,
                    ' HeyaSyokyoHiHyoji3 and KoyauraHiHyoji are left out.
                    If GenHasiraKabeNo = 2 And GenHasiraKabeHyoji = False Then
                    Else
                        HeyaSyokyoHiHyoji3()
                        KoyauraHiHyoji()
                    End If
                    JUNHeyaHiHyoji()
                End If
                If GenHasiraKabeHyoji = True Then
                    KanamonoHyoji()
                    JUNKabeHasiraHyoji()
                    KabeHyoji()
                    KanaguHyoji()
                End If
            End If
            ToriSinHyoji2()
PEGE100:
            If GenHasiraKabeHyoji = True Then
                ' The markers need a positive floor area and at least one positive wall sum for
                ' floor Kaisu. The rectangle additionally needs both wall sums to be positive.
                If (SumKabeRyoX(Kaisu) > 0 Or SumKabeRyoY(Kaisu) > 0) And SumYukaMenseki(Kaisu) > 0 Then
                    If 許容偏心距離表示ToolStripMenuItem.Checked And (SumKabeRyoX(Kaisu) > 0 And SumKabeRyoY(Kaisu) > 0) Then
                        pen = New Pen(ColorTranslator.FromOle(RGB(102, 153, 102)))
                        Dim KouchiX(4) As Integer
                        ' The rectangle is centred on JusinX/JusinY. KyoyoHensinKyoriX sets its
                        ' half-height, because it is added to and subtracted from Y.
                        ' KyoyoHensinKyoriY sets its half-width.
                        KouchiX(1) = Int(JusinX(Kaisu)) : KouchiX(2) = Int(JusinY(Kaisu))
                        KouchiX(3) = Int(KyoyoHensinKyoriX(Kaisu)) : KouchiX(4) = Int(KyoyoHensinKyoriY(Kaisu))
                        g.DrawLine(pen, KouchiX(1) - KouchiX(4), KouchiX(2) - KouchiX(3), KouchiX(1) + KouchiX(4), KouchiX(2) - KouchiX(3))
                        g.DrawLine(pen, KouchiX(1) - KouchiX(4), KouchiX(2) + KouchiX(3), KouchiX(1) + KouchiX(4), KouchiX(2) + KouchiX(3))
                        g.DrawLine(pen, KouchiX(1) - KouchiX(4), KouchiX(2) - KouchiX(3), KouchiX(1) - KouchiX(4), KouchiX(2) + KouchiX(3))
                        g.DrawLine(pen, KouchiX(1) + KouchiX(4), KouchiX(2) - KouchiX(3), KouchiX(1) + KouchiX(4), KouchiX(2) + KouchiX(3))
                    End If
                    Dim KouchiX2(4) As Integer
                    KouchiX2(1) = Int(JusinX(Kaisu)) : KouchiX2(2) = Int(JusinY(Kaisu))
                    ' Red marker: a circle of radius 100 world units at JusinX/JusinY with a cross
                    ' 400 units long. The blue marker below uses the same shape at
                    ' Seino_GosinX/Seino_GosinY, so the distance between the two is visible.
                    g.DrawEllipse(Pens.Red, KouchiX2(1) - 100, KouchiX2(2) - 100, 200, 200)
                    g.DrawLine(Pens.Red, KouchiX2(1), KouchiX2(2) - 200, KouchiX2(1), KouchiX2(2) + 200)
                    g.DrawLine(Pens.Red, KouchiX2(1) - 200, KouchiX2(2), KouchiX2(1) + 200, KouchiX2(2))
                    KouchiX2(1) = Int(Seino_GosinX(Kaisu)) : KouchiX2(2) = Int(Seino_GosinY(Kaisu))
                    g.DrawEllipse(Pens.Blue, KouchiX2(1) - 100, KouchiX2(2) - 100, 200, 200)
                    g.DrawLine(Pens.Blue, KouchiX2(1), KouchiX2(2) - 200, KouchiX2(1), KouchiX2(2) + 200)
                    g.DrawLine(Pens.Blue, KouchiX2(1) - 200, KouchiX2(2), KouchiX2(1) + 200, KouchiX2(2))
                End If
            End If
        ElseIf WorkSentakuSyile = 0 Then
            ' Mode 0 always draws the HeyaHyoji layers unless バックデータ表示 is on. Only the background
            ' layer switches between the back data and SitanoKaiHyoji.
            If バックデータ表示ToolStripMenuItem.Checked = True Then
                DXFHeyaHyoji2() : DXFHeyaHyoji()
            Else
                If 一般バックデータ表示ToolStripMenuItem.Checked = True Then
                    DXFHeyaHyoji2() : DXFHeyaHyoji()
                Else
                    SitanoKaiHyoji()
                End If
                HeyaHyoji()
                Kaiten4Paint2()
                SankakuPaint2()
                多角床表示Paint()
                HeyaSyokyoHiHyoji1()
                KoyauraHiHyoji()
                JUNHeyaHiHyoji()
                If 床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Checked = True Then
                    KabeHiHyoji1()
                End If
            End If
            ' Shows the floor area of floor Kaisu with two decimals, for example 52.9 becomes
            ' "52.90". Modes 6 and 10 put a different area into the same label.
            Label壁量Ｘ.Text = Format(SumYukaMenseki(Kaisu), "0.00")
            ToriSinHyoji2()
            ' Only the red marker is drawn here; mode 0 has no blue marker or rectangle.
            If SumYukaMenseki(Kaisu) > 0 Then
                Dim KouchiX2(4) As Integer
                KouchiX2(1) = Int(JusinX(Kaisu)) : KouchiX2(2) = Int(JusinY(Kaisu))
                g.DrawEllipse(Pens.Red, KouchiX2(1) - 100, KouchiX2(2) - 100, 200, 200)
                g.DrawLine(Pens.Red, KouchiX2(1), KouchiX2(2) - 200, KouchiX2(1), KouchiX2(2) + 200)
                g.DrawLine(Pens.Red, KouchiX2(1) - 200, KouchiX2(2), KouchiX2(1) + 200, KouchiX2(2))
            End If
        ElseIf WorkSentakuSyile = 2 Then
            HeyaHiHyoji1()
            JUNHeyaHiHyoji()
            KabeHiHyoji()
        ElseIf WorkSentakuSyile = 4 Then
            HeyaHiHyoji()
            HeyaSyokyoHiHyoji2()
            HeyameiHiHyoji()
            KoyauraHiHyoji()
            JUNHeyaHiHyoji()
            KabeHiHyoji1()
            ToriSinHyoji1()
            HariHyoji()
        ElseIf WorkSentakuSyile = 5 Then
            HeyaHiHyoji()
            HeyaSyokyoHiHyoji2()
            HeyameiHiHyoji()
            KoyauraHiHyoji()
            JUNHeyaHiHyoji()
            KabeHiHyoji1()
            ToriSinHyoji2()
            JusokuLine() '柱表示は最後に行う
        ElseIf WorkSentakuSyile = 6 Then
            ' Mode 6 draws the KoyauraHyoji and Kaiten layers on top of either the back data or
            ' the normal room layers.
            If バックデータ表示ToolStripMenuItem.Checked = True Then
                DXFHeyaHyoji2() : DXFHeyaHyoji()
            Else
                HeyaHiHyoji()
                HeyaSyokyoHiHyoji2()
                HeyameiHiHyoji()
                KoyauraHiHyoji()
                JUNHeyaHiHyoji()
            End If
            ToriSinHyoji2()
            KoyauraHyoji()
            KaitenKoyaPaint2()
            KoyauraHyoji太陽()
            KaitenKoyaPaint太陽()

            If 床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Checked = True Then
                KabeHiHyoji1()
            End If
            Label壁量Ｘ.Text = Format(KoyauraMenseki(Kaisu), "0.00")
        ElseIf WorkSentakuSyile = 7 Then
            HeyaHiHyoji()
            HeyameiHiHyoji()
            KabeHiHyoji1()
            ToriSinHyoji2()
            HeyaSyokyoHyoji()
        ElseIf WorkSentakuSyile = 8 Then '床剛性表示
            If 床剛性範囲下地塗ToolStripMenuItem.Checked = True Then
                YukaGoseiHyojiPaint()
            End If
            HeyaHiHyoji()
            HeyaSyokyoHiHyoji2()
            ' With WorkStyle 33 the YukaGoseiHyojiChk cases are skipped by jumping to PEGE200,
            ' which sits at the end of this same branch.
            If WorkStyle = 33 Then
                JUNKabeHiHyoji()
                KabeHiHyoji1()
                ToriSinHyoji3()
                NanameJikuHyoji()
                GoTo PEGE200
            End If
            ' YukaGoseiHyojiChk 0 shows the section layers, 1 adds HiutiHyoji2 and YukaGoseiHyoji,
            ' and 2 shows only those two without the wall and section layers. Any other value
            ' draws nothing beyond the room layers.
            If YukaGoseiHyojiChk = 0 Then
                JUNKabeHiHyoji()
                KabeHiHyoji1()
                ToriSinHyoji3()
                YukaKukakuHyoji()
            ElseIf YukaGoseiHyojiChk = 1 Then
                JUNKabeHiHyoji()
                KabeHiHyoji1()
                ToriSinHyoji3()
                YukaKukakuHyoji()
                HiutiHyoji2()
                YukaGoseiHyoji()
            ElseIf YukaGoseiHyojiChk = 2 Then
                HiutiHyoji2()
                YukaGoseiHyoji()
            End If
PEGE200:
        ElseIf WorkSentakuSyile = 9 Then
            If バックデータ表示ToolStripMenuItem.Checked = True Then
                DXFHeyaHyoji2() : DXFHeyaHyoji()
            Else
                HeyaHiHyoji()
                HeyameiHiHyoji()
                HeyaSyokyoHiHyoji2()
                KoyauraHiHyoji()
                JUNHeyaHiHyoji()
            End If
            KabeHiHyoji1()
            ToriSinHyoji2()
            JUNKabeHyoji()
            ' Mode 9 draws the same rectangle and markers as modes 1 and 3. The rectangle's
            ' half-extents come from Seino_KyoyoHensinKyoriX/Y instead of KyoyoHensinKyoriX/Y.
            If (SumKabeRyoX(Kaisu) > 0 Or SumKabeRyoY(Kaisu) > 0) And SumYukaMenseki(Kaisu) > 0 Then
                If 許容偏心距離表示ToolStripMenuItem.Checked And (SumKabeRyoX(Kaisu) > 0 And SumKabeRyoY(Kaisu) > 0) Then
                    pen = New Pen(ColorTranslator.FromOle(RGB(102, 153, 102)))
                    Dim KouchiX(4) As Integer
                    KouchiX(1) = Int(JusinX(Kaisu)) : KouchiX(2) = Int(JusinY(Kaisu))
                    KouchiX(3) = Int(Seino_KyoyoHensinKyoriX(Kaisu)) : KouchiX(4) = Int(Seino_KyoyoHensinKyoriY(Kaisu))
                    g.DrawLine(pen, KouchiX(1) - KouchiX(4), KouchiX(2) - KouchiX(3), KouchiX(1) + KouchiX(4), KouchiX(2) - KouchiX(3))
                    g.DrawLine(pen, KouchiX(1) - KouchiX(4), KouchiX(2) + KouchiX(3), KouchiX(1) + KouchiX(4), KouchiX(2) + KouchiX(3))
                    g.DrawLine(pen, KouchiX(1) - KouchiX(4), KouchiX(2) - KouchiX(3), KouchiX(1) - KouchiX(4), KouchiX(2) + KouchiX(3))
                    g.DrawLine(pen, KouchiX(1) + KouchiX(4), KouchiX(2) - KouchiX(3), KouchiX(1) + KouchiX(4), KouchiX(2) + KouchiX(3))
                End If
                Dim KouchiX2(4) As Integer
                KouchiX2(1) = Int(JusinX(Kaisu)) : KouchiX2(2) = Int(JusinY(Kaisu))
                g.DrawEllipse(Pens.Red, KouchiX2(1) - 100, KouchiX2(2) - 100, 200, 200)
                g.DrawLine(Pens.Red, KouchiX2(1), KouchiX2(2) - 200, KouchiX2(1), KouchiX2(2) + 200)
                g.DrawLine(Pens.Red, KouchiX2(1) - 200, KouchiX2(2), KouchiX2(1) + 200, KouchiX2(2))
                KouchiX2(1) = Int(Seino_GosinX(Kaisu)) : KouchiX2(2) = Int(Seino_GosinY(Kaisu))
                g.DrawEllipse(Pens.Blue, KouchiX2(1) - 100, KouchiX2(2) - 100, 200, 200)
                g.DrawLine(Pens.Blue, KouchiX2(1), KouchiX2(2) - 200, KouchiX2(1), KouchiX2(2) + 200)
                g.DrawLine(Pens.Blue, KouchiX2(1) - 200, KouchiX2(2), KouchiX2(1) + 200, KouchiX2(2))
            End If
        ElseIf WorkSentakuSyile = 10 Then
            If バックデータ表示ToolStripMenuItem.Checked = True Then
                DXFHeyaHyoji2() : DXFHeyaHyoji()
            Else
                HeyaHiHyoji()
                HeyaSyokyoHiHyoji2()
                HeyameiHiHyoji()
                KoyauraHiHyoji()
            End If
            ToriSinHyoji2()
            JUNHeyaHyoji()
            KaitenBalPaint2()

            ' Mode 10 reports Seino_JUNYukaMenseki in the area label.
            Label壁量Ｘ.Text = Format(Seino_JUNYukaMenseki(Kaisu), "0.00")
        ElseIf WorkSentakuSyile = 11 Then '床剛性表示
            If 床剛性範囲下地塗ToolStripMenuItem.Checked = True Then
                YukaGoseiHyojiPaint()
            End If
            HeyaHiHyoji()
            HeyaSyokyoHiHyoji2()
            If 床小屋裏床剛性入力時柱壁表示ToolStripMenuItem.Checked = True Then
                JUNKabeHiHyoji()
                KabeHiHyoji1()
            Else
                HeyaHiHyoji2()
            End If
            KoyauraHiHyoji()
            JUNHeyaHiHyoji()
            ToriSinHyoji3()
            HiutiHyoji()
            YukaGoseiHyoji()
            ' The extra section layer is drawn only when YukakukakuHyojiChk is positive.
            If YukakukakuHyojiChk > 0 Then YukaKukakuHyoji2()
        ElseIf WorkSentakuSyile = 12 Then
            HeyaHiHyoji10()
            床面積ライン表示()
        ElseIf WorkSentakuSyile = 13 Then
            HeyaHiHyoji10()
            壁長ライン表示()
            ' The foundation estimate layer is added only on floor 1 and only when Check布基礎概算 is
            ' ticked.
            If Check布基礎概算.Checked = True Then
                If Kaisu = 1 Then
                    壁布基礎表示()
                End If
            End If
        End If
        If 表示座標範囲線表示ToolStripMenuItem.Checked = True Then
            Dim KouchiX(4) As Integer
            ' When KyokaiData(1, 0) equals 1000, rows 1 to 4 each give one segment as x1, y1, x2,
            ' y2, drawn with a solid red pen 50 world units wide. Because that width is in world
            ' units, it grows and shrinks with the zoom.
            If KyokaiData(1, 0) = 1000 Then
                pen = New Pen(Color.Red)
                pen.DashStyle = Drawing2D.DashStyle.Solid
                pen.Width = 50
                For j = 1 To 4
                    For ii As Integer = 1 To 4
                        KouchiX(ii) = Int(Val(KyokaiData(j, ii)))
                    Next ii
                    g.DrawLine(pen, KouchiX(1), KouchiX(2), KouchiX(3), KouchiX(4))
                Next j
            Else
                pen = New Pen(Color.Red)
                ' Otherwise a dotted red square is drawn, centred on the origin, with half-side
                ' HyojiZahyo. Example: HyojiZahyo = 10000 gives corners at ±10000.
                KouchiX(1) = Int(HyojiZahyo)
                pen.DashStyle = Drawing2D.DashStyle.Dot
                g.DrawLine(pen, -KouchiX(1), -KouchiX(1), KouchiX(1), -KouchiX(1))
                g.DrawLine(pen, -KouchiX(1), KouchiX(1), KouchiX(1), KouchiX(1))
                g.DrawLine(pen, -KouchiX(1), -KouchiX(1), -KouchiX(1), KouchiX(1))
                g.DrawLine(pen, KouchiX(1), -KouchiX(1), KouchiX(1), KouchiX(1))
            End If
        End If
        If 建物外周３ｍ線表示ToolStripMenuItem.Checked = True Then
            Dim GaisyuX(3) As Object
            ' Builds the outer bounds over every floor. X1 and Y1 take the smaller value and X2
            ' and Y2 the larger. Kaidate 0 uses floor 1 only, 1 combines floors 1 and 2, and 2
            ' combines floors 1 to 3. Example for Kaidate 1: MaxWidthX1(1) = -5000 and
            ' MaxWidthX1(2) = -4000 give a left edge of -5000.
            If Kaidate = 0 Then
                GaisyuX(0) = MaxWidthX1(1) : GaisyuX(1) = MaxWidthX2(1)
                GaisyuX(2) = MaxWidthY1(1) : GaisyuX(3) = MaxWidthY2(1)
            ElseIf Kaidate = 1 Then
                If MaxWidthX1(1) < MaxWidthX1(2) Then
                    GaisyuX(0) = MaxWidthX1(1)
                Else
                    GaisyuX(0) = MaxWidthX1(2)
                End If
                If MaxWidthX2(1) > MaxWidthX2(2) Then
                    GaisyuX(1) = MaxWidthX2(1)
                Else
                    GaisyuX(1) = MaxWidthX2(2)
                End If
                If MaxWidthY1(1) < MaxWidthY1(2) Then
                    GaisyuX(2) = MaxWidthY1(1)
                Else
                    GaisyuX(2) = MaxWidthY1(2)
                End If
                If MaxWidthY2(1) > MaxWidthY2(2) Then
                    GaisyuX(3) = MaxWidthY2(1)
                Else
                    GaisyuX(3) = MaxWidthY2(2)
                End If
            ElseIf Kaidate = 2 Then
                If MaxWidthX1(1) < MaxWidthX1(2) Then
                    GaisyuX(0) = MaxWidthX1(1)
                Else
                    GaisyuX(0) = MaxWidthX1(2)
                End If
                ' The floor-3 comparison is chained onto the result of the floor-1/floor-2
                ' comparison, so the final value is the extreme over all three floors.
                If GaisyuX(0) > MaxWidthX1(3) Then
                    GaisyuX(0) = MaxWidthX1(3)
                End If

                If MaxWidthX2(1) > MaxWidthX2(2) Then
                    GaisyuX(1) = MaxWidthX2(1)
                Else
                    GaisyuX(1) = MaxWidthX2(2)
                End If
                If GaisyuX(1) < MaxWidthX2(3) Then
                    GaisyuX(1) = MaxWidthX2(3)
                End If

                If MaxWidthY1(1) < MaxWidthY1(2) Then
                    GaisyuX(2) = MaxWidthY1(1)
                Else
                    GaisyuX(2) = MaxWidthY1(2)
                End If
                If GaisyuX(2) > MaxWidthY1(3) Then
                    GaisyuX(2) = MaxWidthY1(3)
                End If

                If MaxWidthY2(1) > MaxWidthY2(2) Then
                    GaisyuX(3) = MaxWidthY2(1)
                Else
                    GaisyuX(3) = MaxWidthY2(2)
                End If
                If GaisyuX(3) < MaxWidthY2(3) Then
                    GaisyuX(3) = MaxWidthY2(3)
                End If
            End If
            ' The purple rectangle is drawn only when all four bounds are nonzero, so a bound
            ' lying exactly on an axis also suppresses it.
            If GaisyuX(0) <> 0 And GaisyuX(1) <> 0 And GaisyuX(2) <> 0 And GaisyuX(3) <> 0 Then
                pen = New Pen(Color.Purple)
                pen.DashStyle = Drawing2D.DashStyle.Dot
                Dim KouchiX(4) As Integer
                For j = 1 To 4
                    KouchiX(j) = Int(Val(GaisyuX(j - 1)))
                Next j

                g.DrawLine(pen, KouchiX(1), KouchiX(3), KouchiX(2), KouchiX(3))
                g.DrawLine(pen, KouchiX(1), KouchiX(4), KouchiX(2), KouchiX(4))
                g.DrawLine(pen, KouchiX(1), KouchiX(3), KouchiX(1), KouchiX(4))
                g.DrawLine(pen, KouchiX(2), KouchiX(3), KouchiX(2), KouchiX(4))
            End If
        End If

        ' The auxiliary lines are hidden while the back data is shown. CadData rows 1 to LineCount
        ' are read, and column 0 = 1 marks a row to draw. Columns 1 to 4 hold x1, y1, x2, y2, and
        ' column 8 holds the floor.
        If バックデータ表示ToolStripMenuItem.Checked = False And 補助線表示ToolStripMenuItem.Checked = True Then
            If LineCount = 0 Then
            Else
                For ii As Integer = 1 To LineCount
                    ' In mode 2, every flagged row is drawn in grey on every floor, and the redraw
                    ' writes 3 into column 7. Drawing therefore changes the stored line data.
                    If WorkSentakuSyile = 2 Then
                        If CadData(ii, 0) = 1 Then
                            CadData(ii, 7) = 3
                            pen = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
                            Dim KouchiX(4) As Integer
                            For j = 1 To 4
                                KouchiX(j) = Int(Val(CadData(ii, j)))
                            Next j
                            g.DrawLine(pen, KouchiX(1), KouchiX(2), KouchiX(3), KouchiX(4))
                        End If
                    ElseIf CadData(ii, 8) = Kaisu And CadData(ii, 0) = 1 Then
                        If (WorkSentakuSyile = 0 Or WorkSentakuSyile = 1 Or WorkSentakuSyile = 12) And WorkStyle = 6 And CadData(ii, 7) = 5 Then
                            pen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                            pen.Width = 80
                        Else
                            CadData(ii, 7) = 6
                            pen = New Pen(ColorTranslator.FromOle(RGB(51, 153, 255)))
                        End If
                        Dim KouchiX(4) As Integer
                        For j = 1 To 4
                            KouchiX(j) = Int(Val(CadData(ii, j)))
                        Next j
                        g.DrawLine(pen, KouchiX(1), KouchiX(2), KouchiX(3), KouchiX(4))
                    End If
                Next ii
            End If
        End If
        ' In mode 2 these layers are drawn after the auxiliary lines, so they appear on top of
        ' them.
        If WorkSentakuSyile = 2 Then
            ToriSinHyoji1()
            NanameJikuHyoji() '柱表示は最後に行う
        End If
        ' Every redraw that reaches this point copies HozonCHK into these six fields.
        stuvwxy = HozonCHK
        stuuwxy = HozonCHK
        stuvvxy = HozonCHK
        stuvxxy = HozonCHK
        sttvwxy = HozonCHK
        stuwwxy = HozonCHK
        ' The ruler is hidden once the zoom passes a threshold set by ScaleHyoji: 0.04 for 0,
        ' rising by 0.005 per step to 0.06 for 4. Values outside 0 to 4 always show it. Example:
        ' ScaleHyoji 2 at scaleFactor 0.05 still shows it, because the test is a strict
        ' greater-than.
        If ScaleHyoji = 0 And scaleFactor > 0.04 Then
        ElseIf ScaleHyoji = 1 And scaleFactor > 0.045 Then
        ElseIf ScaleHyoji = 2 And scaleFactor > 0.05 Then
        ElseIf ScaleHyoji = 3 And scaleFactor > 0.055 Then
        ElseIf ScaleHyoji = 4 And scaleFactor > 0.06 Then
        Else
            Dim ScaleX As Integer = 300
            ' The font size is given in world units, so on screen it is multiplied by scaleFactor.
            ' Shrinking it above 0.04 keeps the text the same on-screen size. Example: at 0.08 the
            ' size becomes 300 * 0.04 / 0.08 = 150, which shows as 150 * 0.08 = 12 units, the same
            ' as 300 * 0.04.
            If scaleFactor > 0.04 Then ScaleX = Fix(ScaleX * 0.04 / scaleFactor)
            Dim fnt As New Font("ＭＳ ゴシック", ScaleX, FontStyle.Regular)
            Dim sf As New System.Drawing.StringFormat()
            Dim scalewidth, scaleheight As Integer
            ' Dividing by scaleFactor converts a fixed 45-pixel and 25-pixel margin into world
            ' units. Example: at 0.05 they become 900 and 500.
            scalewidth = Int(45 / scaleFactor) : scaleheight = Int(25 / scaleFactor)    'スケールサイズ
            ' White bands cover the grid at the image edges. The bottom and left bands are
            ' scalewidth wide and hold the labels; the top and right bands are scaleheight wide.
            ' The orange rectangle frames the area left inside them.
            g.FillRectangle(Brushes.White, HidariWidth, UpHeight - scaleheight, UpWidth - HidariWidth, scaleheight)
            g.FillRectangle(Brushes.White, HidariWidth, DownHeight, UpWidth - HidariWidth, scalewidth)
            g.FillRectangle(Brushes.White, HidariWidth, DownHeight, scalewidth, UpHeight - DownHeight)
            g.FillRectangle(Brushes.White, UpWidth - scaleheight, DownHeight, scaleheight, UpHeight - DownHeight)
            g.DrawRectangle(Pens.Orange, HidariWidth + scalewidth, DownHeight + scalewidth, UpWidth - HidariWidth - scalewidth - scaleheight, UpHeight - DownHeight - scalewidth - scaleheight)
            ' Flips Y back so that text is drawn upright. Until the matching flip at the end of
            ' this block, a world Y value must be passed negated, which is why the label positions
            ' use -DownHeight and -GridLine.
            g.ScaleTransform(1, -1)
            Dim scalecommentX, scalecommentY As Single
            Dim txt As String
            Dim s_Size As System.Drawing.SizeF
            ScaleX = 250
            If scaleFactor > 0.04 Then ScaleX = Fix(ScaleX * 0.04 / scaleFactor)
            fnt = New Font("ＭＳ Ｐゴシック", ScaleX, FontStyle.Regular)

            ' "Y0" is drawn only when y = 0 lies inside the frame. It is right-aligned against the
            ' left band's inner edge and centred vertically on y = 0.
            If DownHeight + scalewidth < 0 And UpHeight - scaleheight > 0 Then
                txt = "Y0"
                s_Size = g.MeasureString(txt, fnt, 3000, sf)
                scalecommentX = HidariWidth + scalewidth - Math.Round(s_Size.Width, 0)
                scalecommentY = Math.Round(-s_Size.Height / 2, 0)
                g.DrawString(txt, fnt, Brushes.Red, scalecommentX, scalecommentY)
            End If

            ' The "X0" label and the floor label are both drawn only when x = 0 lies inside the
            ' frame. The 3 / scaleFactor term adds a 3-pixel gap below the frame.
            If HidariWidth + scalewidth < 0 And UpWidth - scaleheight > 0 Then
                txt = "X0"
                s_Size = g.MeasureString(txt, fnt, 3000, sf)
                scalecommentX = Math.Round(-s_Size.Width / 2, 0)
                scalecommentY = -DownHeight - scalewidth + Int(3 / scaleFactor)
                g.DrawString(txt, fnt, Brushes.Red, scalecommentX, scalecommentY)

                ScaleX = 350
                If scaleFactor > 0.04 Then ScaleX = Fix(ScaleX * 0.04 / scaleFactor)
                fnt = New Font("ＭＳ Ｐゴシック", ScaleX, FontStyle.Regular)
                ' The floor label text is set here only for Kaisu 1 to 3.
                If Kaisu = 1 Then txt = "１階"
                If Kaisu = 2 Then txt = "２階"
                If Kaisu = 3 Then txt = "３階"

                s_Size = g.MeasureString(txt, fnt, 3000, sf)
                scalecommentX = Math.Round(-s_Size.Width / 2, 0)
                ' Places the floor label so that its bottom sits 3 pixels above the inner top edge
                ' of the frame.
                scalecommentY = -UpHeight + scaleheight - Int(3 / scaleFactor + s_Size.Height)
                g.DrawString(txt, fnt, Brushes.Red, scalecommentX, scalecommentY)

            End If
            ScaleX = 200
            If scaleFactor > 0.04 Then ScaleX = Fix(ScaleX * 0.04 / scaleFactor)
            fnt = New Font("ＭＳ Ｐゴシック", ScaleX, FontStyle.Regular)
            ' X labels are placed every 2 * GRID, up to 100 per side. Example: GRID = 910 labels
            ' 1820, 3640 and so on, which matches the solid grid lines in both grid modes. Each
            ' label is centred under its line, and lines inside the left or right bands get no
            ' label.
            For ii As Integer = 1 To 100
                GridLine = Int(Val(ii * GRID * 2))
                If -GridLine < HidariWidth + scalewidth And GridLine > UpWidth - scaleheight Then Exit For
                If GridLine < UpWidth - scaleheight And GridLine > HidariWidth + scalewidth Then
                    txt = GridLine
                    s_Size = g.MeasureString(txt, fnt, 4000, sf)
                    scalecommentX = GridLine - Math.Round(s_Size.Width / 2, 0)
                    scalecommentY = -DownHeight - scalewidth + Int(3 / scaleFactor)
                    g.DrawString(txt, fnt, Brushes.Black, scalecommentX, scalecommentY)
                End If
                ' Negative positions use the same magnitude with "-" in front, because GridLine
                ' itself is always positive.
                If -GridLine > HidariWidth + scalewidth And -GridLine < UpWidth - scaleheight Then
                    txt = "-" & GridLine
                    s_Size = g.MeasureString(txt, fnt, 4000, sf)
                    scalecommentX = -GridLine - Math.Round(s_Size.Width / 2, 0)
                    scalecommentY = -DownHeight - scalewidth + Int(3 / scaleFactor)
                    g.DrawString(txt, fnt, Brushes.Black, scalecommentX, scalecommentY)
                End If
            Next ii
            ' Y labels are right-aligned 3 pixels left of the frame. Because of the flip, the
            ' positive label is drawn at -GridLine and the negative one at +GridLine.
            For ii As Integer = 1 To 100
                GridLine = Int(Val(ii * GRID * 2))
                If -GridLine < DownHeight + scalewidth And GridLine > UpHeight - scaleheight Then Exit For
                If GridLine < UpHeight - scaleheight And GridLine > DownHeight + scalewidth Then
                    txt = GridLine
                    s_Size = g.MeasureString(txt, fnt, 4000, sf)
                    scalecommentX = HidariWidth + scalewidth - Math.Round(s_Size.Width, 0) - Int(3 / scaleFactor)
                    scalecommentY = -GridLine - Math.Round(s_Size.Height / 2, 0)
                    g.DrawString(txt, fnt, Brushes.Black, scalecommentX, scalecommentY)
                End If
                If -GridLine > DownHeight + scalewidth And -GridLine < UpHeight - scaleheight Then
                    txt = "-" & GridLine
                    s_Size = g.MeasureString(txt, fnt, 4000, sf)
                    scalecommentX = HidariWidth + scalewidth - Math.Round(s_Size.Width, 0) - Int(3 / scaleFactor)
                    scalecommentY = GridLine - Math.Round(s_Size.Height / 2, 0)
                    g.DrawString(txt, fnt, Brushes.Black, scalecommentX, scalecommentY)
                End If
            Next ii
            ' This second flip cancels the first, so g again holds the Y-up world transform used
            ' before the ruler was drawn.
            g.ScaleTransform(1, -1)
        End If

        ' Clearing the flag here limits its effect to a single redraw, so the next redraw
        ' recalculates the areas again.
        IdoHyojiChk = False
    End Sub
End Class
