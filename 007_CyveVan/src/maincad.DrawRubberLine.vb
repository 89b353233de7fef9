' Draws the temporary XOR preview that follows the mouse on the drawing board: a plain line, a
' rectangle, or outlines built from stored offset points. The chosen form depends on the current
' work mode. DrawRubberLine first turns the two board points into screen coordinates and
' multiplies them by the display zoom. It then jumps by label to one drawing block chosen from
' WorkStyle and WorkSentakuSyile. Most blocks add the shared offset points in ptSakuzu to pt2 and
' keep the results in ptAAA. The KakudaiKaisu flag makes the zoom be applied to those shared
' stored points only once. All drawing goes through ControlPaint's reversible calls, so drawing
' the same shape a second time erases it.
Imports System.Drawing.Imaging
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class maincad
    Inherits Form

    ''' <summary>
    ''' pt1 and pt2 arrive in main_bord client coordinates. pt2 is the moving end, and every offset
    ''' shape below is placed relative to it. The only result is what gets inverted on screen.
    ''' </summary>
    Private Sub DrawRubberLine(ByVal pt1 As Point, ByVal pt2 As Point)
        'ラバーラインを描く
        Dim myPoint(1) As Point

        ' Reused for every rectangle below. Its Integer fields receive Single expressions, which
        ' are rounded on assignment.
        Dim rcSelect As Rectangle


        '表示の拡大率
        Dim HyoujiScale As Single = 0
        If HyojiKakudairitu = 1 Then
            HyoujiScale = 1
        ElseIf HyojiKakudairitu = 2 Then
            HyoujiScale = 1.25
        ElseIf HyojiKakudairitu = 3 Then
            HyoujiScale = 1.5
        ElseIf HyojiKakudairitu = 4 Then
            HyoujiScale = 1.75
        ElseIf HyojiKakudairitu = 5 Then
            HyoujiScale = 2
        End If

        'スクリーン座標に変換する
        pt1 = main_bord.PointToScreen(pt1)
        pt2 = main_bord.PointToScreen(pt2)

        '画面表示倍率を反映する
        pt1.X = pt1.X * HyoujiScale
        pt1.Y = pt1.Y * HyoujiScale
        pt2.X = pt2.X * HyoujiScale
        pt2.Y = pt2.Y * HyoujiScale

        Dim i As Integer '汎用
        ' Declared as Object, so the arithmetic on these is late bound. The squares and the square
        ' root in the slanted cases produce Double.
        Dim dx, dy, dd As Object '汎用

        ' A pending DXF move, or a positive HojoHensyu, overrides the work mode and shows only the
        ' plain line.
        If DXF_IdoChk Then GoTo Rubber_10

        If HojoHensyu > 0 Then GoTo Rubber_10

        '新規個別入力の位置確認
        '測定、直線、連続直線、基準線、ＲＥＴＵＲＮ、元へ戻す、多点移動、サポート、位置ズレチェック　用
        If WorkStyle = 0 Or WorkStyle = 6 Or _
           WorkStyle >= 8 And WorkStyle < 18 Or WorkStyle = 20 Or _
           WorkStyle > 24 And WorkStyle < 31 Or WorkStyle = 34 Or _
           WorkStyle > 39 And WorkStyle < 60 Or WorkStyle = 111 Or _
           WorkStyle = 124 Or WorkStyle = 125 Then

            ' And binds tighter than Or. The condition above therefore selects WorkStyle 0, 6, 8
            ' to 17, 20, 25 to 30, 34, 40 to 59, 111, 124 and 125, and all of these get only the
            ' plain line.
            GoTo Rubber_10

            '新規,根太,転び
        ElseIf WorkStyle = 7 Then

            ' ptTotyu is shared state, so it is scaled only while KakudaiKaisu is 0. Setting the
            ' flag afterwards keeps later calls from multiplying it again.
            If KakudaiKaisu = 0 Then
                ptTotyu.X = ptTotyu.X * HyoujiScale
                ptTotyu.Y = ptTotyu.Y * HyoujiScale
            End If

            KakudaiKaisu = 1
            GoTo Rubber_15
            '二点連続、平行四辺形、断面
        ElseIf WorkStyle = 2 Or _
               WorkStyle = 3 Or _
               WorkStyle = 112 Or _
               WorkStyle = 300 Then '枠組み選択後四角箱を作成する

            ' Modes 2, 3, 112 and 300 always show a rectangle spanned by the two points.
            GoTo Rubber_25

            '連続、多点（折れ線）
        ElseIf WorkStyle = 4 Or WorkStyle = 5 Then

            ' Sub-modes 0, 6 and 10 scale a fixed set of ptSakuzu points once, then draw them in
            ' Rubber_34. Sub-mode 1 uses Rubber_40, and every other sub-mode draws nothing.
            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 10 Then
                '新規連続
                If KakudaiKaisu = 0 Then
                    ' SutiNyurokuData(16) sets the point count: 0 means 8 points, 1 means 6
                    ' points, and any other n means 2n points. For example, 4 scales ptSakuzu(0)
                    ' to ptSakuzu(7). Rubber_34 reads the same value to decide how many segments
                    ' to draw.
                    If SutiNyurokuData(16) = 0 Then
                        '8点の場合

                        For i = 0 To 7
                            ptSakuzu(i).X = ptSakuzu(i).X * HyoujiScale
                            ptSakuzu(i).Y = ptSakuzu(i).Y * HyoujiScale
                        Next i

                    ElseIf SutiNyurokuData(16) = 1 Then

                        '6点の場合

                        For i = 0 To 5

                            ptSakuzu(i).X = ptSakuzu(i).X * HyoujiScale
                            ptSakuzu(i).Y = ptSakuzu(i).Y * HyoujiScale
                        Next i

                    Else

                        '6点を超えた場合
                        For i = 0 To SutiNyurokuData(16) * 2 - 1
                            ptSakuzu(i).X = ptSakuzu(i).X * HyoujiScale
                            ptSakuzu(i).Y = ptSakuzu(i).Y * HyoujiScale
                        Next i

                    End If
                End If
                KakudaiKaisu = 1
                GoTo Rubber_34

            ElseIf WorkSentakuSyile = 1 Then

                ' While the left button is held, this sub-mode shows a rectangle and skips the
                ' segment preview.
                If bDown Then
                    'マウス左ボタンダウンの場合長方形
                    GoTo Rubber_25
                End If

                If KakudaiKaisu = 0 Then
                    ' Each pending item owns one pair of points. For example, an ItijiDataCount of
                    ' 3 scales ptSakuzu(0) to ptSakuzu(5).
                    For i = 0 To ItijiDataCount - 1
                        ptSakuzu(i * 2).X = ptSakuzu(i * 2).X * HyoujiScale
                        ptSakuzu(i * 2).Y = ptSakuzu(i * 2).Y * HyoujiScale
                        ptSakuzu(i * 2 + 1).X = ptSakuzu(i * 2 + 1).X * HyoujiScale
                        ptSakuzu(i * 2 + 1).Y = ptSakuzu(i * 2 + 1).Y * HyoujiScale

                    Next i
                End If
                KakudaiKaisu = 1
                GoTo Rubber_40

            Else
                Exit Sub
                '画面表示崩れの為削除2014/01/24
            End If

            '複写
        ElseIf WorkStyle = 18 Then

            ' The two copy reference points are scaled once, guarded by the same flag as the other
            ' shared points.
            If KakudaiKaisu = 0 Then
                ptHukusya1.X = ptHukusya1.X * HyoujiScale
                ptHukusya1.Y = ptHukusya1.Y * HyoujiScale
                ptHukusya2.X = ptHukusya2.X * HyoujiScale
                ptHukusya2.Y = ptHukusya2.Y * HyoujiScale
            End If
            KakudaiKaisu = 1
            GoTo Rubber_100

            '切欠、小壁、見付け
        ElseIf WorkStyle = 21 Or WorkStyle = 22 Or _
               WorkStyle = 31 Or _
               WorkStyle = 120 Or WorkStyle = 121 Or WorkStyle = 122 Or _
               WorkStyle = 123 Then

            ' Only these sub-modes draw the line plus the optional ptTotyu line. Any other
            ' sub-mode draws nothing.
            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 5 Or WorkSentakuSyile = 8 Or _
               WorkSentakuSyile = 11 Or WorkSentakuSyile = 12 Then

                If KakudaiKaisu = 0 Then
                    ptTotyu.X = ptTotyu.X * HyoujiScale
                    ptTotyu.Y = ptTotyu.Y * HyoujiScale
                End If
                KakudaiKaisu = 1
                GoTo Rubber_15
            Else
                Exit Sub
                '画面表示崩れの為削除2014/01/24
            End If

            '間柱
        ElseIf WorkStyle = 19 Then

            ' For WorkStyle 19, only sub-mode 3 draws. It shows a single square at ptSakuzu(0)
            ' offset by pt2.
            If WorkSentakuSyile = 3 Then
            Else
                Exit Sub
                '画面表示崩れの為削除2014/01/23
            End If
            GoTo Rubber_200

            '木摺設置
        ElseIf WorkStyle = 35 Then

            ' Sub-modes 0, 6 and 10 show a closed polygon in Rubber_300. Sub-modes 1 and 9 show a
            ' single segment in Rubber_310. Any other sub-mode draws nothing.
            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Or WorkSentakuSyile = 10 Then
                GoTo Rubber_300
            ElseIf WorkSentakuSyile = 1 Or WorkSentakuSyile = 9 Then
                GoTo Rubber_310
            Else
                Exit Sub
            End If

            '釘打ち
        ElseIf WorkStyle = 36 Then

            GoTo Rubber_320

            '二点移動
        ElseIf WorkStyle = 32 Then

            GoTo Rubber_380

            '柱芯移動
        ElseIf WorkStyle = 110 Then

            ' Without the button down, this reuses the Rubber_40 segment preview. Unlike WorkStyle
            ' 4 and 5, this path does not scale ptSakuzu here.
            If bDown = False Then
                GoTo Rubber_40 '属性選択の選択されていないデータ描画
            Else
                GoTo Rubber_25 'マウス左ボタンダウンの場合長方形
            End If

            '全選択、New引き出し、二点指示、多点移動、指定点追加、指定点削除、位置ズレチェック、プロット
        Else
            ' Any WorkStyle not matched above draws nothing.
            Exit Sub
        End If
Rubber_10:
        ' ラバーラインを描く
        ControlPaint.DrawReversibleLine(pt1, pt2, Color.Aqua)
        Exit Sub

Rubber_15:
        ' 根太、転び、切欠、小壁、見付け
        ControlPaint.DrawReversibleLine(pt1, pt2, Color.Aqua)
        ' When Sankaku is 1, a second line from ptTotyu to the moving end is added, so the preview
        ' shows two sides meeting at pt2.
        If Sankaku = 1 Then
            ControlPaint.DrawReversibleLine(ptTotyu, pt2, Color.Aqua)
        End If
        Exit Sub

Rubber_25:
        'マウス左ボタンダウンの場合長方形
        If pt1.X < pt2.X Then
            rcSelect.X = pt1.X
        Else
            rcSelect.X = pt2.X
        End If
        If pt1.Y < pt2.Y Then
            rcSelect.Y = pt1.Y
        Else
            rcSelect.Y = pt2.Y
        End If
        rcSelect.Width = Math.Abs(pt1.X - pt2.X)
        rcSelect.Height = Math.Abs(pt1.Y - pt2.Y)

        ' DrawstyleChk chooses a dashed frame instead of a thick one.
        If DrawstyleChk Then
            ControlPaint.DrawReversibleFrame(rcSelect, Color.Aqua, FrameStyle.Dashed)
        Else
            ControlPaint.DrawReversibleFrame(rcSelect, Color.Aqua, FrameStyle.Thick)
        End If

        Exit Sub

Rubber_34:

        ' The line to the cursor is drawn first. Each consecutive pair of ptSakuzu offsets is then
        ' translated to pt2 and drawn as one segment.
        ControlPaint.DrawReversibleLine(pt1, pt2, Color.Aqua)

        If SutiNyurokuData(16) = 0 Then
            '8点サクラレーションの場合
            ptAAA(0) = ptSakuzu(0) + pt2
            ptAAA(1) = ptSakuzu(1) + pt2
            ptAAA(2) = ptSakuzu(2) + pt2
            ptAAA(3) = ptSakuzu(3) + pt2
            ptAAA(4) = ptSakuzu(4) + pt2
            ptAAA(5) = ptSakuzu(5) + pt2
            ptAAA(6) = ptSakuzu(6) + pt2
            ptAAA(7) = ptSakuzu(7) + pt2

            ControlPaint.DrawReversibleLine(ptAAA(0), ptAAA(1), Color.Aqua)
            ControlPaint.DrawReversibleLine(ptAAA(2), ptAAA(3), Color.Aqua)
            ControlPaint.DrawReversibleLine(ptAAA(4), ptAAA(5), Color.Aqua)
            ControlPaint.DrawReversibleLine(ptAAA(6), ptAAA(7), Color.Aqua)
        ElseIf SutiNyurokuData(16) = 1 Then
            '6点サクラレーションの場合

            ptAAA(0) = ptSakuzu(0) + pt2
            ptAAA(1) = ptSakuzu(1) + pt2
            ptAAA(2) = ptSakuzu(2) + pt2
            ptAAA(3) = ptSakuzu(3) + pt2
            ptAAA(4) = ptSakuzu(4) + pt2
            ptAAA(5) = ptSakuzu(5) + pt2

            ControlPaint.DrawReversibleLine(ptAAA(0), ptAAA(1), Color.Aqua)
            ControlPaint.DrawReversibleLine(ptAAA(2), ptAAA(3), Color.Aqua)
            ControlPaint.DrawReversibleLine(ptAAA(4), ptAAA(5), Color.Aqua)
        Else
            '7点以上のサクラレーションの場合
            For i = 0 To SutiNyurokuData(16) * 2 - 2 Step 2
                ptAAA(i) = ptSakuzu(i) + pt2
                ptAAA(i + 1) = ptSakuzu(i + 1) + pt2
                ControlPaint.DrawReversibleLine(ptAAA(i), ptAAA(i + 1), Color.Aqua)
            Next i
        End If
        Exit Sub

Rubber_40:
        ' Below, s stands for scaleFactor times HyoujiScale. Every width is a multiple of 20·s, so
        ' the preview grows with both the drawing scale and the display zoom.
        ControlPaint.DrawReversibleLine(pt1, pt2, Color.Aqua)

        ' Unchecked, each segment is shown as a filled strip or a pair of parallel lines, with a
        ' filled square at each end. Checked, each segment is shown as an outline 150·s wide, and
        ' the method exits before reaching that branch only when unchecked.
        If Check枠組壁工法.Checked = False Then
            For i = 0 To ItijiDataCount - 1
                ptAAA(i * 2) = ptSakuzu(i * 2) + pt2
                ptAAA(i * 2 + 1) = ptSakuzu(i * 2 + 1) + pt2

                ' ItijiData rows are 1-based, so segment i reads row i + 1. A flag of 1 draws the
                ' segment as a bare line.
                If ItijiData(i + 1, 0) = 1 Then
                    ControlPaint.DrawReversibleLine(ptAAA(i * 2), ptAAA(i * 2 + 1), Color.Aqua)
                Else
                    ' For a vertical segment, the strip is 80·s wide, centred on X, and extends
                    ' 80·s past both ends.
                    If ptAAA(i * 2).X = ptAAA(i * 2 + 1).X Then
                        rcSelect.X = ptAAA(i * 2).X - 20 * 2 * scaleFactor * HyoujiScale
                        rcSelect.Y = ptAAA(i * 2).Y - 20 * 4 * scaleFactor * HyoujiScale
                        rcSelect.Width = 20 * 4 * scaleFactor * HyoujiScale
                        rcSelect.Height = (ptAAA(i * 2 + 1).Y - ptAAA(i * 2).Y) + (20 * 4 * 2 * scaleFactor * HyoujiScale)
                        ControlPaint.FillReversibleRectangle(rcSelect, Color.Aqua)
                    ElseIf ptAAA(i * 2).Y = ptAAA(i * 2 + 1).Y Then
                        ' For a horizontal segment, the strip starts 80·s right of the first end
                        ' and is 160·s shorter than the segment. It therefore stops at the edges
                        ' of the end squares, and no area is inverted twice.
                        rcSelect.X = ptAAA(i * 2).X + 20 * 4 * scaleFactor * HyoujiScale
                        rcSelect.Y = ptAAA(i * 2).Y - 20 * 2 * scaleFactor * HyoujiScale
                        rcSelect.Width = (ptAAA(i * 2 + 1).X - ptAAA(i * 2).X) - ((20 * 4 * 2 * scaleFactor) * HyoujiScale)
                        rcSelect.Height = 20 * 4 * scaleFactor * HyoujiScale
                        ControlPaint.FillReversibleRectangle(rcSelect, Color.Aqua)
                    Else
                        ' For a slanted segment, (dy·dd, −dx·dd) is a perpendicular vector of
                        ' length 40. Example: dx 30 and dy 40 give length 50 and dd 0.8, hence the
                        ' vector (32, −24). The two lines are offset by ±40·s along it.
                        dx = ptAAA(i * 2).X - ptAAA(i * 2 + 1).X
                        dy = ptAAA(i * 2).Y - ptAAA(i * 2 + 1).Y
                        ' This branch is reached only when both X and Y differ, so the length here
                        ' is never zero.
                        dd = 20 * 2 / Math.Sqrt(dx ^ 2 + dy ^ 2)

                        myPoint(0).X = ptAAA(i * 2).X + dy * dd * scaleFactor * HyoujiScale
                        myPoint(0).Y = ptAAA(i * 2).Y - dx * dd * scaleFactor * HyoujiScale
                        myPoint(1).X = ptAAA(i * 2 + 1).X + dy * dd * scaleFactor * HyoujiScale
                        myPoint(1).Y = ptAAA(i * 2 + 1).Y - dx * dd * scaleFactor * HyoujiScale
                        ControlPaint.DrawReversibleLine(myPoint(0), myPoint(1), Color.Aqua)

                        myPoint(0).X = ptAAA(i * 2).X - dy * dd * scaleFactor * HyoujiScale
                        myPoint(0).Y = ptAAA(i * 2).Y + dx * dd * scaleFactor * HyoujiScale
                        myPoint(1).X = ptAAA(i * 2 + 1).X - dy * dd * scaleFactor * HyoujiScale
                        myPoint(1).Y = ptAAA(i * 2 + 1).Y + dx * dd * scaleFactor * HyoujiScale
                        ControlPaint.DrawReversibleLine(myPoint(0), myPoint(1), Color.Aqua)
                    End If

                    ' A filled square 160·s wide is centred on each end of the segment.
                    rcSelect.X = ptAAA(i * 2).X - 20 * 4 * scaleFactor * HyoujiScale
                    rcSelect.Y = ptAAA(i * 2).Y - 20 * 4 * scaleFactor * HyoujiScale
                    rcSelect.Width = 20 * 8 * scaleFactor * HyoujiScale
                    rcSelect.Height = 20 * 8 * scaleFactor * HyoujiScale
                    ControlPaint.FillReversibleRectangle(rcSelect, Color.Aqua)

                    rcSelect.X = ptAAA(i * 2 + 1).X - 20 * 4 * scaleFactor * HyoujiScale
                    rcSelect.Y = ptAAA(i * 2 + 1).Y - 20 * 4 * scaleFactor * HyoujiScale
                    rcSelect.Width = 20 * 8 * scaleFactor * HyoujiScale
                    rcSelect.Height = 20 * 8 * scaleFactor * HyoujiScale
                    ControlPaint.FillReversibleRectangle(rcSelect, Color.Aqua)
                End If
            Next i
            Exit Sub
        End If

        ' Checked mode draws only outlines. Axis-aligned segments get a thick frame 150·s wide,
        ' centred on the segment, spanning exactly its length.
        For i = 0 To ItijiDataCount - 1
            ptAAA(i * 2) = ptSakuzu(i * 2) + pt2
            ptAAA(i * 2 + 1) = ptSakuzu(i * 2 + 1) + pt2

            If ItijiData(i + 1, 0) = 1 Then
                ControlPaint.DrawReversibleLine(ptAAA(i * 2), ptAAA(i * 2 + 1), Color.Aqua)
            ElseIf ptAAA(i * 2).X = ptAAA(i * 2 + 1).X Then
                rcSelect.X = ptAAA(i * 2).X - 20 * 3.75 * scaleFactor * HyoujiScale
                rcSelect.Y = ptAAA(i * 2).Y
                rcSelect.Width = 20 * 7.5 * scaleFactor * HyoujiScale
                rcSelect.Height = ptAAA(i * 2 + 1).Y - ptAAA(i * 2).Y
                ControlPaint.DrawReversibleFrame(rcSelect, Color.Aqua, FrameStyle.Thick)
            ElseIf ptAAA(i * 2).Y = ptAAA(i * 2 + 1).Y Then
                rcSelect.X = ptAAA(i * 2).X
                rcSelect.Y = ptAAA(i * 2).Y - 20 * 3.75 * scaleFactor * HyoujiScale
                rcSelect.Width = ptAAA(i * 2 + 1).X - ptAAA(i * 2).X
                rcSelect.Height = 20 * 7.5 * scaleFactor * HyoujiScale
                ControlPaint.DrawReversibleFrame(rcSelect, Color.Aqua, FrameStyle.Thick)
            Else
                dx = ptAAA(i * 2).X - ptAAA(i * 2 + 1).X
                dy = ptAAA(i * 2).Y - ptAAA(i * 2 + 1).Y
                ' dd now gives a perpendicular offset of 75. The four lines below draw two long
                ' sides plus the two end caps, which together close a rotated rectangle 150·s
                ' wide.
                dd = 20 * 3.75 / Math.Sqrt(dx ^ 2 + dy ^ 2)

                myPoint(0).X = ptAAA(i * 2).X + dy * dd * scaleFactor * HyoujiScale
                myPoint(0).Y = ptAAA(i * 2).Y - dx * dd * scaleFactor * HyoujiScale
                myPoint(1).X = ptAAA(i * 2 + 1).X + dy * dd * scaleFactor * HyoujiScale
                myPoint(1).Y = ptAAA(i * 2 + 1).Y - dx * dd * scaleFactor * HyoujiScale
                ControlPaint.DrawReversibleLine(myPoint(0), myPoint(1), Color.Aqua)

                myPoint(0).X = ptAAA(i * 2).X - dy * dd * scaleFactor * HyoujiScale
                myPoint(0).Y = ptAAA(i * 2).Y + dx * dd * scaleFactor * HyoujiScale
                myPoint(1).X = ptAAA(i * 2 + 1).X - dy * dd * scaleFactor * HyoujiScale
                myPoint(1).Y = ptAAA(i * 2 + 1).Y + dx * dd * scaleFactor * HyoujiScale
                ControlPaint.DrawReversibleLine(myPoint(0), myPoint(1), Color.Aqua)

                ' End cap across the first end, joining the two long sides.
                myPoint(0).X = ptAAA(i * 2).X + dy * dd * scaleFactor * HyoujiScale
                myPoint(0).Y = ptAAA(i * 2).Y - dx * dd * scaleFactor * HyoujiScale
                myPoint(1).X = ptAAA(i * 2).X - dy * dd * scaleFactor * HyoujiScale
                myPoint(1).Y = ptAAA(i * 2).Y + dx * dd * scaleFactor * HyoujiScale
                ControlPaint.DrawReversibleLine(myPoint(0), myPoint(1), Color.Aqua)

                ' End cap across the second end.
                myPoint(0).X = ptAAA(i * 2 + 1).X + dy * dd * scaleFactor * HyoujiScale
                myPoint(0).Y = ptAAA(i * 2 + 1).Y - dx * dd * scaleFactor * HyoujiScale
                myPoint(1).X = ptAAA(i * 2 + 1).X - dy * dd * scaleFactor * HyoujiScale
                myPoint(1).Y = ptAAA(i * 2 + 1).Y + dx * dd * scaleFactor * HyoujiScale
                ControlPaint.DrawReversibleLine(myPoint(0), myPoint(1), Color.Aqua)
            End If
        Next i
        Exit Sub

Rubber_100:
        '複写用のサクラレーションデータ設定
        ControlPaint.DrawReversibleLine(ptHukusya1, pt2, Color.Aqua)
        ControlPaint.DrawReversibleLine(ptHukusya2, pt2, Color.Aqua)
        Exit Sub

Rubber_200:
        '間柱
        ptAAA(0) = ptSakuzu(0) + pt2
        rcSelect.X = ptAAA(0).X - 20 * 4 * scaleFactor * HyoujiScale
        rcSelect.Y = ptAAA(0).Y - 20 * 4 * scaleFactor * HyoujiScale
        rcSelect.Width = 20 * 8 * scaleFactor * HyoujiScale
        rcSelect.Height = 20 * 8 * scaleFactor * HyoujiScale
        ControlPaint.FillReversibleRectangle(rcSelect, Color.Aqua)
        Exit Sub
Rubber_300:
        '木摺設置
        If SutiNyurokuData(16) = 0 Then
            ptAAA(0) = ptSakuzu(0) + pt2
            ptAAA(1) = ptSakuzu(1) + pt2
            ptAAA(2) = ptSakuzu(2) + pt2
            ptAAA(3) = ptSakuzu(3) + pt2

            ControlPaint.DrawReversibleLine(ptAAA(0), ptAAA(1), Color.Aqua)
            ControlPaint.DrawReversibleLine(ptAAA(1), ptAAA(2), Color.Aqua)
            ControlPaint.DrawReversibleLine(ptAAA(2), ptAAA(3), Color.Aqua)
            ControlPaint.DrawReversibleLine(ptAAA(3), ptAAA(0), Color.Aqua)
        Else
            ptAAA(0) = ptSakuzu(0) + pt2
            ptAAA(1) = ptSakuzu(1) + pt2
            ptAAA(2) = ptSakuzu(2) + pt2

            ControlPaint.DrawReversibleLine(ptAAA(0), ptAAA(1), Color.Aqua)
            ControlPaint.DrawReversibleLine(ptAAA(1), ptAAA(2), Color.Aqua)
            ControlPaint.DrawReversibleLine(ptAAA(2), ptAAA(0), Color.Aqua)
        End If
        Exit Sub
Rubber_310:
        '木摺設置
        ptAAA(0) = ptSakuzu(0) + pt2
        ptAAA(1) = ptSakuzu(1) + pt2

        If Check枠組壁工法.Checked = False Then
            If ptAAA(0).X = ptAAA(1).X Then
                rcSelect.X = ptAAA(0).X - 20 * 2 * scaleFactor * HyoujiScale
                rcSelect.Y = ptAAA(0).Y - 20 * 4 * scaleFactor * HyoujiScale
                rcSelect.Width = 20 * 4 * scaleFactor * HyoujiScale
                rcSelect.Height = (ptAAA(1).Y - ptAAA(0).Y) + (20 * 4 * 2 * scaleFactor * HyoujiScale)
                ControlPaint.FillReversibleRectangle(rcSelect, Color.Aqua)
            ElseIf ptAAA(0).Y = ptAAA(1).Y Then
                rcSelect.X = ptAAA(0).X + 20 * 4 * scaleFactor * HyoujiScale
                rcSelect.Y = ptAAA(0).Y - 20 * 2 * scaleFactor * HyoujiScale
                rcSelect.Width = (ptAAA(1).X - ptAAA(0).X) - ((20 * 4 * 2 * scaleFactor) * HyoujiScale)
                rcSelect.Height = 20 * 4 * scaleFactor * HyoujiScale
                ControlPaint.FillReversibleRectangle(rcSelect, Color.Aqua)
            End If

            rcSelect.X = ptAAA(0).X - 20 * 4 * scaleFactor * HyoujiScale
            rcSelect.Y = ptAAA(0).Y - 20 * 4 * scaleFactor * HyoujiScale
            rcSelect.Width = 20 * 8 * scaleFactor * HyoujiScale
            rcSelect.Height = 20 * 8 * scaleFactor * HyoujiScale
            ControlPaint.FillReversibleRectangle(rcSelect, Color.Aqua)

            rcSelect.X = ptAAA(1).X - 20 * 4 * scaleFactor * HyoujiScale
            rcSelect.Y = ptAAA(1).Y - 20 * 4 * scaleFactor * HyoujiScale
            rcSelect.Width = 20 * 8 * scaleFactor * HyoujiScale
            rcSelect.Height = 20 * 8 * scaleFactor * HyoujiScale
            ControlPaint.FillReversibleRectangle(rcSelect, Color.Aqua)

        Else
            If ptAAA(0).X = ptAAA(1).X Then
                rcSelect.X = ptAAA(0).X - 20 * 3.75 * scaleFactor * HyoujiScale
                rcSelect.Y = ptAAA(0).Y
                rcSelect.Width = 20 * 7.5 * scaleFactor * HyoujiScale
                rcSelect.Height = ptAAA(1).Y - ptAAA(0).Y
                ControlPaint.DrawReversibleFrame(rcSelect, Color.Aqua, FrameStyle.Thick)
            ElseIf ptAAA(0).Y = ptAAA(1).Y Then
                rcSelect.X = ptAAA(0).X
                rcSelect.Y = ptAAA(0).Y - 20 * 3.75 * scaleFactor * HyoujiScale
                rcSelect.Width = ptAAA(1).X - ptAAA(0).X
                rcSelect.Height = 20 * 7.5 * scaleFactor * HyoujiScale
                ControlPaint.DrawReversibleFrame(rcSelect, Color.Aqua, FrameStyle.Thick)
            End If
        End If
        Exit Sub
Rubber_320:
        '釘打ち
        ptAAA(0) = ptSakuzu(0) + pt2
        ptAAA(1) = ptSakuzu(1) + pt2
        ptAAA(2) = ptSakuzu(2) + pt2
        ControlPaint.DrawReversibleLine(ptAAA(0), ptAAA(1), Color.Aqua)
        ControlPaint.DrawReversibleLine(ptAAA(1), ptAAA(2), Color.Aqua)
        ControlPaint.DrawReversibleLine(ptAAA(2), ptAAA(0), Color.Aqua)
        Exit Sub
Rubber_380:
        '二点移動
        ptAAA(0) = ptSakuzu(0) + pt2
        ptAAA(1) = ptSakuzu(1) + pt2

        ControlPaint.DrawReversibleLine(ptAAA(0), ptAAA(1), Color.Aqua)

    End Sub
End Class
