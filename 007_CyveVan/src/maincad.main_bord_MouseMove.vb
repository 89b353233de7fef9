' Turns mouse input on the drawing board into world coordinates and rubber-band feedback, and
' recomputes the area and centroid of the polygonal floor shapes kept in CadData. MouseDown
' converts the pressed pixel to world coordinates with Y pointing up. It records the drag start in
' ptStart (pixels) and PX1/PY1 (world), sets drawFlag and bDown, and parks ptEnd at the -500000
' sentinel. MouseMove then draws the old segment again, moves ptEnd and draws the new one, steered
' by WorkStyle, WorkSentakuSyile and other mode flags. The polygon routines share TakakuX, TakakuY
' and TakakuCount.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '----------------------- 床面積重心 --------------------------
    Dim TakakuYukaMENSEKI, XXXG, YYYG As Single
    ''' <summary>
    ''' World X and Y of the press that began the current drag, set together with ptStart in
    ''' MouseDown.
    ''' </summary>
    Dim PX1 As Object
    Dim PY1 As Object
    ''' <summary>
    ''' World coordinates of the most recent press, written by MouseDown.
    ''' </summary>
    Dim WX As Object
    Dim WY As Object
    ''' <summary>
    ''' gM belongs to MouseDown and gMove to MouseMove; each handler disposes its previous object
    ''' before creating a new one from main_bord, so only one of each is held at a time.
    ''' </summary>
    Private gM As System.Drawing.Graphics, gMove As System.Drawing.Graphics

    ''' <summary>
    ''' Runs on every pointer move over main_bord. It always rebuilds gMove and computes the
    ''' pointer's world position; then the first matching branch (DXF_IdoChk, then HojoHensyu, then
    ''' the WorkStyle tests) decides whether to update the rubber band, the delta labels and
    ''' DrawstyleChk. Most branches do nothing until MouseDown has set drawFlag.
    ''' </summary>
    Private Sub main_bord_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles main_bord.MouseMove
        ' These locals hide the class fields of the same names, so moving the mouse never
        ' overwrites the world point stored by MouseDown.
        Dim WX As Object
        Dim WY As Object
        If gMove IsNot Nothing Then gMove.Dispose()
        gMove = main_bord.CreateGraphics()
        Dim w As Integer
        Dim h As Integer
        w = main_bord.Width
        h = main_bord.Height
        ' The origin sits at the board centre shifted by GentenX and GentenY as fractions of the
        ' board size; the negative Y scale makes world Y grow upward.
        gMove.TranslateTransform(w / 2 + w * GentenX, h / 2 + h * GentenY)
        gMove.ScaleTransform(scaleFactor, -1 * scaleFactor)
        ' From here w and h hold the visible extent in world units, truncated by Int.
        w = Int(w / scaleFactor)
        h = Int(h / scaleFactor)
        Dim w1 As Integer
        Dim h1 As Integer
        '今回の表示座標( 座標、座標)
        w1 = Int((0 - w) / 2 - w * GentenX) '(左から)
        ' w1 is the world X at the left edge and h1 the world Y at the top edge; an 800-pixel-wide
        ' board at scaleFactor 2 with GentenX 0 gives w = 400 and w1 = -200.
        h1 = Int(h / 2 + h * GentenY) '(下から)
        WX = e.X
        WY = e.Y
        ' Pixel to world: divide by the scale, offset X from the left edge, and subtract Y from
        ' the top edge because pixel Y grows downward. With w1 = -200 and scaleFactor 2, e.X = 300
        ' gives WX = 150 - 200 = -50.
        WX = WX / scaleFactor
        WY = WY / scaleFactor
        WX = WX + w1
        WY = h1 - WY
        '
        If WorkStyle = 35 Or drawFlag = False Then
            ' Fix truncates toward zero after scaling by 10, so 123.47 shows as 123.4 and -5.67 as
            ' -5.6.
            LabelＸ座標.Text = Fix(WX * 10) / 10
            LabelＹ座標.Text = Fix(WY * 10) / 10
        End If
        '
        If DXF_IdoChk = True Then
            ' MouseDown returns at once while DXF_IdoChk is set, so it never starts a drag in this
            ' mode; the band follows the pointer with Shift snapping and delta labels.
            If drawFlag = False Then
                Exit Sub
            End If
            ' The sentinel -500000 from MouseDown means no segment has been drawn yet; otherwise
            ' the previous segment is drawn once more before ptEnd moves, and the new one is drawn
            ' afterwards. The same sequence recurs in the branches below.
            If ptEnd.X <> -500000 Then
                '頂点間の線分
                DrawRubberLine(ptStart, ptEnd)
            End If
            ptEnd.X = e.X
            ptEnd.Y = e.Y
            ' With Shift held the end point snaps to a vertical or horizontal line through
            ' ptStart, whichever axis moved more, and a tie snaps to vertical. From start
            ' (100,100), pointer (130,160) moved 30 across and 60 down, so ptEnd becomes
            ' (100,160).
            If ShiftDownChk = True Then
                If Math.Abs(ptStart.X - ptEnd.X) <= Math.Abs(ptStart.Y - ptEnd.Y) Then
                    ptEnd.X = ptStart.X
                Else
                    ptEnd.Y = ptStart.Y
                End If
            End If
            DrawRubberLine(ptStart, ptEnd)
            ' Deltas are pixel differences turned into world units and truncated to one decimal; Y
            ' is start minus end so upward moves read positive. At scaleFactor 2 a 45-pixel move
            ' gives Fix(225)/10 = 22.5.
            LabelＸ座標D.Text = Fix((ptEnd.X - ptStart.X) * 10 / scaleFactor) / 10
            LabelＹ座標D.ForeColor = System.Drawing.Color.Black
            LabelＹ座標D.Text = Fix((ptStart.Y - ptEnd.Y) * 10 / scaleFactor) / 10
        ElseIf HojoHensyu > 0 Then
            If drawFlag = False Then
                Exit Sub
            End If
            If ptEnd.X <> -500000 Then
                '頂点間の線分
                DrawRubberLine(ptStart, ptEnd)
            End If
            ptEnd.X = e.X
            ptEnd.Y = e.Y
            DrawRubberLine(ptStart, ptEnd)
        ElseIf WorkStyle = 0 Or WorkStyle = 6 Or WorkStyle = 111 _
            Or WorkStyle = 124 Or WorkStyle = 125 _
            Or (WorkStyle >= 8 And WorkStyle <= 18) _
            Or WorkStyle = 20 Or (WorkStyle > 24 And WorkStyle < 31) _
            Or WorkStyle = 34 Or (WorkStyle > 39 And WorkStyle < 60) Then
            '031206追加
            If drawFlag = False Then
                Exit Sub
            End If
            If ptEnd.X <> -500000 Then
                '頂点間の線分
                DrawRubberLine(ptStart, ptEnd)
            End If
            ptEnd.X = e.X
            ptEnd.Y = e.Y
            If ShiftDownChk = True Then
                If Math.Abs(ptStart.X - ptEnd.X) <= Math.Abs(ptStart.Y - ptEnd.Y) Then
                    ptEnd.X = ptStart.X
                Else
                    ptEnd.Y = ptStart.Y
                End If
            End If
            DrawRubberLine(ptStart, ptEnd)
            ' WorkStyle 18 still draws the snapped band but leaves the delta labels as they were.
            If WorkStyle <> 18 Then '158 オス移動
                LabelＸ座標D.Text = Fix((ptEnd.X - ptStart.X) * 10 / scaleFactor) / 10
                LabelＹ座標D.ForeColor = System.Drawing.Color.Black
                LabelＹ座標D.Text = Fix((ptStart.Y - ptEnd.Y) * 10 / scaleFactor) / 10
            End If
        ElseIf WorkStyle = 7 Then
            ' WorkStyle 7 behaves like the large group above, including Shift snapping and the
            ' delta labels.
            If drawFlag = False Then
                Exit Sub
            End If
            If ptEnd.X <> -500000 Then
                '頂点間の線分
                DrawRubberLine(ptStart, ptEnd)
            End If
            ptEnd.X = e.X
            ptEnd.Y = e.Y
            If ShiftDownChk = True Then
                If Math.Abs(ptStart.X - ptEnd.X) <= Math.Abs(ptStart.Y - ptEnd.Y) Then
                    ptEnd.X = ptStart.X
                Else
                    ptEnd.Y = ptStart.Y
                End If
            End If
            DrawRubberLine(ptStart, ptEnd)
            LabelＸ座標D.Text = Fix((ptEnd.X - ptStart.X) * 10 / scaleFactor) / 10
            LabelＹ座標D.ForeColor = System.Drawing.Color.Black
            LabelＹ座標D.Text = Fix((ptStart.Y - ptEnd.Y) * 10 / scaleFactor) / 10
        ElseIf WorkStyle = 2 Or WorkStyle = 3 Or WorkStyle = 300 Then
            ' WorkStyle 2 also needs the button still held (bDown); 3 and 300 need only drawFlag.
            ' None of them apply Shift snapping.
            If drawFlag = False Or (WorkStyle = 2 And bDown = False) Then
                Exit Sub
            End If
            If ptEnd.X <> -500000 Then
                '頂点間の線分
                DrawRubberLine(ptStart, ptEnd)
            End If
            ptEnd.X = e.X
            ptEnd.Y = e.Y
            DrawRubberLine(ptStart, ptEnd)
            LabelＸ座標D.Text = Fix((ptEnd.X - ptStart.X) * 10 / scaleFactor) / 10
            LabelＹ座標D.ForeColor = System.Drawing.Color.Black
            LabelＹ座標D.Text = Fix((ptStart.Y - ptEnd.Y) * 10 / scaleFactor) / 10
            If WorkStyle = 2 Then
                ' DrawstyleChk is forced False for WorkSentakuSyile 3 or 8; otherwise it becomes
                ' True only while the pointer is above the start point on screen (smaller pixel
                ' Y), so dragging upward sets it and dragging level or downward clears it.
                If WorkSentakuSyile = 3 Or WorkSentakuSyile = 8 Then
                    DrawstyleChk = False
                Else
                    If ptStart.Y <= e.Y Then
                        DrawstyleChk = False
                    Else
                        DrawstyleChk = True
                    End If
                End If
            ElseIf WorkStyle = 3 Or WorkStyle = 300 Then
                DrawstyleChk = False
            End If

        ElseIf WorkStyle = 112 Then
            ' Nothing happens in WorkStyle 112 while IdoHukusyaChk is set.
            If IdoHukusyaChk = False Then
                If drawFlag = False Then
                    Exit Sub
                End If
                If ptEnd.X <> -500000 Then
                    '頂点間の線分
                    DrawRubberLine(ptStart, ptEnd)
                End If
                ptEnd.X = e.X
                ptEnd.Y = e.Y
                DrawRubberLine(ptStart, ptEnd)
                LabelＸ座標D.Text = Fix((ptEnd.X - ptStart.X) * 10 / scaleFactor) / 10
                LabelＹ座標D.ForeColor = System.Drawing.Color.Black
                LabelＹ座標D.Text = Fix((ptStart.Y - ptEnd.Y) * 10 / scaleFactor) / 10
                ' Same direction rule as WorkStyle 2, but only WorkSentakuSyile 11 forces False.
                If WorkSentakuSyile = 11 Then
                    DrawstyleChk = False
                Else
                    If ptStart.Y <= e.Y Then
                        DrawstyleChk = False
                    Else
                        DrawstyleChk = True
                    End If
                End If
            End If
        ElseIf WorkStyle = 4 Or WorkStyle = 5 Then
            ' Without IdoHukusyaChk, WorkStyle 4 and 5 draw only while the button is held and set
            ' DrawstyleChk by drag direction, with no labels; with it they draw the Shift-snapped
            ' band with delta labels and leave DrawstyleChk alone.
            If IdoHukusyaChk = False Then
                If drawFlag = False Or bDown = False Then
                    Exit Sub
                End If
                If ptEnd.X <> -500000 Then
                    '頂点間の線分
                    DrawRubberLine(ptStart, ptEnd)
                End If
                ptEnd.X = e.X
                ptEnd.Y = e.Y
                DrawRubberLine(ptStart, ptEnd)
                If ptStart.Y <= e.Y Then
                    DrawstyleChk = False
                Else
                    DrawstyleChk = True
                End If
            Else
                If drawFlag = False Then
                    Exit Sub
                End If
                If ptEnd.X <> -500000 Then
                    '頂点間の線分
                    DrawRubberLine(ptStart, ptEnd)
                End If
                ptEnd.X = e.X
                ptEnd.Y = e.Y
                If ShiftDownChk = True Then
                    If Math.Abs(ptStart.X - ptEnd.X) <= Math.Abs(ptStart.Y - ptEnd.Y) Then
                        ptEnd.X = ptStart.X
                    Else
                        ptEnd.Y = ptStart.Y
                    End If
                End If
                DrawRubberLine(ptStart, ptEnd)
                LabelＸ座標D.Text = Fix((ptEnd.X - ptStart.X) * 10 / scaleFactor) / 10
                LabelＹ座標D.ForeColor = System.Drawing.Color.Black
                LabelＹ座標D.Text = Fix((ptStart.Y - ptEnd.Y) * 10 / scaleFactor) / 10
            End If
            '150306
        ElseIf WorkStyle = 21 Or WorkStyle = 22 Or WorkStyle = 31 _
            Or WorkStyle = 120 Or WorkStyle = 121 Or WorkStyle = 122 Or WorkStyle = 123 Then
            ' Only these selection modes draw a band here; any other mode leaves the board
            ' untouched.
            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 5 Or WorkSentakuSyile = 8 _
                Or WorkSentakuSyile = 11 Or WorkSentakuSyile = 12 Then
                If drawFlag = False Then
                    Exit Sub
                End If
                If ptEnd.X <> -500000 Then
                    '頂点間の線分
                    DrawRubberLine(ptStart, ptEnd)
                End If
                ptEnd.X = e.X
                ptEnd.Y = e.Y
                DrawRubberLine(ptStart, ptEnd)
            End If
        ElseIf WorkStyle = 32 Then
            If drawFlag = False Then
                Exit Sub
            End If
            If ptEnd.X <> -500000 Then
                '頂点間の線分
                DrawRubberLine(ptStart, ptEnd)
            End If
            ptEnd.X = e.X
            ptEnd.Y = e.Y
            DrawRubberLine(ptStart, ptEnd)
        ElseIf WorkSentakuSyile = 3 And WorkStyle = 19 Then
            If drawFlag = False Then
                Exit Sub
            End If
            If ptEnd.X <> -500000 Then
                '頂点間の線分
                DrawRubberLine(ptStart, ptEnd)
            End If
            ptEnd.X = e.X
            ptEnd.Y = e.Y
            DrawRubberLine(ptStart, ptEnd)
            ' drawFlag is already True when this line is reached, so the assignment leaves it
            ' unchanged.
            drawFlag = True

        ElseIf WorkStyle = 35 Then
            If drawFlag = False Then
                Exit Sub
            End If
            ' The two selection groups draw identically; any other WorkSentakuSyile leaves the
            ' band as it was while drawFlag stays True.
            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 10 Then
                If ptEnd.X <> -500000 Then
                    '頂点間の線分
                    DrawRubberLine(ptStart, ptEnd)
                End If
                ptEnd.X = e.X
                ptEnd.Y = e.Y
                DrawRubberLine(ptStart, ptEnd)
            ElseIf WorkSentakuSyile = 1 Or WorkSentakuSyile = 9 Then
                If ptEnd.X <> -500000 Then
                    '頂点間の線分
                    DrawRubberLine(ptStart, ptEnd)
                End If
                ptEnd.X = e.X
                ptEnd.Y = e.Y
                DrawRubberLine(ptStart, ptEnd)
            End If
            drawFlag = True
        ElseIf WorkStyle = 36 Then
            If drawFlag = False Then
                Exit Sub
            End If
            If ptEnd.X <> -500000 Then
                '頂点間の線分
                DrawRubberLine(ptStart, ptEnd)
            End If
            ptEnd.X = e.X
            ptEnd.Y = e.Y
            DrawRubberLine(ptStart, ptEnd)

        ElseIf WorkStyle = 110 Then
            ' WorkStyle 110 mirrors 4 and 5, except that without IdoHukusyaChk DrawstyleChk is
            ' always cleared rather than set by direction.
            If IdoHukusyaChk = False Then
                If drawFlag = False Or bDown = False Then
                    Exit Sub
                End If
                If ptEnd.X <> -500000 Then
                    '頂点間の線分
                    DrawRubberLine(ptStart, ptEnd)
                End If
                ptEnd.X = e.X
                ptEnd.Y = e.Y
                DrawRubberLine(ptStart, ptEnd)
                DrawstyleChk = False
            Else
                If drawFlag = False Then
                    Exit Sub
                End If
                If ptEnd.X <> -500000 Then
                    '頂点間の線分
                    DrawRubberLine(ptStart, ptEnd)
                End If
                ptEnd.X = e.X
                ptEnd.Y = e.Y
                If ShiftDownChk = True Then
                    If Math.Abs(ptStart.X - ptEnd.X) <= Math.Abs(ptStart.Y - ptEnd.Y) Then
                        ptEnd.X = ptStart.X
                    Else
                        ptEnd.Y = ptStart.Y
                    End If
                End If
                DrawRubberLine(ptStart, ptEnd)
                LabelＸ座標D.Text = Fix((ptEnd.X - ptStart.X) * 10 / scaleFactor) / 10
                LabelＹ座標D.ForeColor = System.Drawing.Color.Black
                LabelＹ座標D.Text = Fix((ptStart.Y - ptEnd.Y) * 10 / scaleFactor) / 10
            End If
        End If

    End Sub

    ''' <summary>
    ''' Converts the press to world coordinates as MouseMove does, but stores them in the class
    ''' fields WX and WY, then starts a drag for the left button in the supported modes. Starting a
    ''' drag records ptStart in pixels and PX1/PY1 in world units, sets drawFlag and resets ptEnd to
    ''' the sentinel; a press while drawFlag is already True keeps the old start point.
    ''' </summary>
    Private Sub main_bord_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles main_bord.MouseDown

        If gM IsNot Nothing Then gM.Dispose()
        gM = main_bord.CreateGraphics()
        ' Unlike MouseMove, w and h have no local declaration here, so these writes go to
        ' variables outside this method.
        w = main_bord.Width
        h = main_bord.Height
        gM.TranslateTransform(w / 2 + w * GentenX, h / 2 + h * GentenY)
        gM.ScaleTransform(scaleFactor, -1 * scaleFactor)
        w = Int(w / scaleFactor)
        h = Int(h / scaleFactor)
        Dim w1 As Integer
        Dim h1 As Integer
        '今回の表示座標( 座標、座標)
        w1 = Int((0 - w) / 2 - w * GentenX) '(左から)
        h1 = Int(h / 2 + h * GentenY) '(下から)
        WX = e.X
        WY = e.Y
        WX = WX / scaleFactor
        WY = WY / scaleFactor
        WX = WX + w1
        WY = h1 - WY
        If DXF_IdoChk = True Then
            Exit Sub
        End If
        ' 仕様読込のクリックは MouseUp で受ける（ラバーバンド等は始めない）
        If SiyoYomikomiChk = True Then Exit Sub
        ' Origin-edit pick: the truncated world point is stored, the board and input panel are
        ' disabled and the attribute dialog is shown; the handler then continues into the button
        ' handling below rather than returning.
        If FromZokuseiHensyu1 = 1 And GenTenSousaCHK = True Then
            Call PointStyleSelect()
            GenTenSousaX = Fix(WX * 10) / 10
            GenTenSousaY = Fix(WY * 10) / 10
            main_bord.Enabled = False
            Application.DoEvents()
            Panel入力状態.Enabled = False
            zokuseihensyu1.Show()
        End If
        Select Case e.Button
            Case MouseButtons.Left
                If HojoHensyu > 0 Then
                    Exit Sub
                End If
                ' Selection modes 5 and 10 are absent from this list, so they can start a drag
                ' only through the WorkStyle 110 branch further down.
                If WorkSentakuSyile = 0 Or WorkSentakuSyile = 1 Or _
                   WorkSentakuSyile = 2 Or WorkSentakuSyile = 3 Or _
                   WorkSentakuSyile = 4 Or WorkSentakuSyile = 6 Or _
                   WorkSentakuSyile = 7 Or WorkSentakuSyile = 8 Or _
                   WorkSentakuSyile = 9 Or WorkSentakuSyile = 11 Or _
                   WorkSentakuSyile = 12 Or WorkSentakuSyile = 13 Then
                    ' bDown is set on every left press in WorkStyle 2, even mid-drag, because
                    ' MouseMove draws for that style only while it is True.
                    If WorkStyle = 2 Then
                        bDown = True
                        If drawFlag = False Then
                            PX1 = WX
                            PY1 = WY
                            ' (WX - w1) * scaleFactor undoes the world conversion and gives back
                            ' the pressed pixel, the same space MouseMove uses for ptEnd; WX =
                            ' -50, w1 = -200 and scale 2 give 300.
                            ptStart.X = (WX - w1) * scaleFactor
                            ptStart.Y = (h1 - WY) * scaleFactor
                            drawFlag = True
                            ' Sentinel telling MouseMove there is no previous segment to draw
                            ' again.
                            ptEnd.X = -500000
                            ptEnd.Y = -500000
                        End If
                    ElseIf WorkStyle = 110 Then
                        If IdoHukusyaChk = False Then
                            bDown = True
                            If drawFlag = False Then
                                PX1 = WX
                                PY1 = WY
                                ptStart.X = (WX - w1) * scaleFactor
                                ptStart.Y = (h1 - WY) * scaleFactor
                                drawFlag = True
                                ptEnd.X = -500000
                                ptEnd.Y = -500000
                            End If
                        End If
                    ElseIf WorkStyle = 112 Then
                        ' Unlike 110, 4 and 5, WorkStyle 112 sets bDown even while IdoHukusyaChk
                        ' is set, though it starts a drag only when that flag is clear.
                        bDown = True
                        If drawFlag = False And IdoHukusyaChk = False Then
                            PX1 = WX
                            PY1 = WY
                            ptStart.X = (WX - w1) * scaleFactor
                            ptStart.Y = (h1 - WY) * scaleFactor
                            drawFlag = True
                            ptEnd.X = -500000
                            ptEnd.Y = -500000
                        End If
                    ElseIf WorkStyle = 4 Or WorkStyle = 5 Then
                        If IdoHukusyaChk = False Then
                            bDown = True
                            If drawFlag = False Then
                                PX1 = WX
                                PY1 = WY
                                ptStart.X = (WX - w1) * scaleFactor
                                ptStart.Y = (h1 - WY) * scaleFactor
                                drawFlag = True
                                ptEnd.X = -500000
                                ptEnd.Y = -500000
                            End If
                        End If
                    End If
                ElseIf (WorkSentakuSyile = 0 Or WorkSentakuSyile = 10) And WorkStyle = 110 Then
                    ' WorkSentakuSyile 0 is already taken by the list above, so only mode 10
                    ' reaches this branch.
                    If IdoHukusyaChk = False Then
                        bDown = True
                        If drawFlag = False Then
                            PX1 = WX
                            PY1 = WY
                            ptStart.X = (WX - w1) * scaleFactor
                            ptStart.Y = (h1 - WY) * scaleFactor
                            drawFlag = True
                            ptEnd.X = -500000
                            ptEnd.Y = -500000
                        End If
                    End If
                End If
                ' Left presses always return here, whether or not a drag started; right presses
                ' return too, and other buttons fall through to the end.
                Exit Sub

            Case MouseButtons.Right
                Exit Sub
        End Select
    End Sub
    ''' <summary>
    ''' For each floor polygon number from 1 to TakakuYukaCount, gathers vertices from CadData rows
    ''' whose column 0 is 500 and column 9 holds that number, in row order, into TakakuX/TakakuY
    ''' from index 1. A polygon with no rows is skipped and nothing is written for it; otherwise
    ''' every matching row receives the same area, centroid X and centroid Y in columns 11 to 13.
    ''' </summary>
    Private Sub 多角床面積重心再計算()
        Dim I, TakakuI As Integer
        If TakakuYukaCount = 0 Then
            Exit Sub
        End If
        For TakakuI = 1 To TakakuYukaCount
            TakakuCount = 0
            For I = 1 To LineCount
                If CadData(I, 9) = TakakuI And CadData(I, 0) = 500 Then
                    TakakuCount = TakakuCount + 1
                    TakakuX(TakakuCount) = CadData(I, 1)
                    TakakuY(TakakuCount) = CadData(I, 2)
                End If
            Next
            If TakakuCount <> 0 Then
                ' A copy of the first vertex closes the ring, since the calculation pairs each
                ' vertex only with the next one; TakakuCount then counts that copy too.
                TakakuCount = TakakuCount + 1
                TakakuX(TakakuCount) = TakakuX(1)
                TakakuY(TakakuCount) = TakakuY(1)
                Call 多角床面積重心算定()
                For I = 1 To LineCount
                    If CadData(I, 9) = TakakuI And CadData(I, 0) = 500 Then
                        CadData(I, 11) = TakakuYukaMENSEKI
                        CadData(I, 12) = XXXG
                        CadData(I, 13) = YYYG
                    End If
                Next

            End If
        Next
    End Sub
    ''' <summary>
    ''' Shoelace formula over the closed ring in TakakuX/TakakuY (1 to TakakuCount, last equal to
    ''' first). The trapezoid sum (x2 + x1)(y2 - y1) equals twice the signed area, scaled down by
    ''' 1,000,000, and the centroid sums weight the cross product x1*y2 - y1*x2. Results go to
    ''' TakakuYukaMENSEKI, XXXG and YYYG.
    ''' </summary>
    Private Sub 多角床面積重心算定()

        Dim Iz As Integer
        TakakuYukaMENSEKI = 0
        XXXG = 0
        YYYG = 0
        For Iz = 1 To TakakuCount - 1
            TakakuYukaMENSEKI = TakakuYukaMENSEKI + (TakakuX(Iz + 1) + TakakuX(Iz)) * (TakakuY(Iz + 1) - TakakuY(Iz)) / 1000000
            XXXG = XXXG + (TakakuX(Iz) * TakakuY(Iz + 1) - TakakuY(Iz) * TakakuX(Iz + 1)) * (TakakuX(Iz) + TakakuX(Iz + 1))
            YYYG = YYYG + (TakakuX(Iz) * TakakuY(Iz + 1) - TakakuY(Iz) * TakakuX(Iz + 1)) * (TakakuY(Iz) + TakakuY(Iz + 1))
        Next
        ' A degenerate ring, such as collinear points, gives zero area; the centroid is reported
        ' as 0 instead of dividing by zero.
        If TakakuYukaMENSEKI = 0 Then
            XXXG = 0
            YYYG = 0
            Exit Sub
        End If
        TakakuYukaMENSEKI = TakakuYukaMENSEKI / 2
        ' Dividing by 6,000,000 and then by the scaled area amounts to dividing by six times the
        ' true area, so the centroid stays in drawing units. For the square
        ' (0,0),(1000,0),(1000,1000),(0,1000) the area sum 2,000,000/1,000,000 = 2 halves to 1,
        ' and the X sum 3,000,000,000/6,000,000 = 500 gives 500; Y likewise.
        XXXG = XXXG / 6000000
        YYYG = YYYG / 6000000
        ' The signed area is still used here, so a clockwise ring gives the same centroid as a
        ' counter-clockwise one; the absolute value is taken only afterwards. The centroid is
        ' truncated toward zero to one decimal.
        XXXG = Fix(XXXG * 10 / TakakuYukaMENSEKI) / 10
        YYYG = Fix(YYYG * 10 / TakakuYukaMENSEKI) / 10
        TakakuYukaMENSEKI = Math.Abs(TakakuYukaMENSEKI)
        ' Area truncated toward zero to four decimals.
        TakakuYukaMENSEKI = Fix(TakakuYukaMENSEKI * 10000) / 10000
    End Sub

End Class
