' Draws the level below the current one (MMkai - 1) in gray, then draws the current level's walls
' and posts over it in red or blue, according to the results of TyokkaKabeHantei and
' TyokkaHasiraHantei. Each element is a row of CadData: column 0 holds the kind (4, 6, 8, 9 or
' 41), columns 1 to 4 hold x1, y1, x2, y2, and column 8 holds the level. Before each check, the
' coordinates and level are written into TyokkaZahyo, the check is called, and TyokkaZahyo(0) is
' read back: 0 gives red and anything else gives blue. When maincad.Check枠組壁工法 is ticked, walls
' become 150-wide hollow outlines, and the post squares and type 9 frames are not drawn. Otherwise
' walls are thick lines with filled squares at their ends.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Coordinates go to g unscaled, so any scaling must come from g's own transform. Later steps
    ''' paint over earlier ones, so the current level ends up on top of the level below.
    ''' </summary>
    Private Sub 直下壁柱作図(ByVal g As System.Drawing.Graphics)
        Dim i As Integer
        Dim j As Integer
        ' L(1) to L(4) hold x1, y1, x2, y2 of the row being drawn, and L(5) and L(6) hold the
        ' perpendicular offset used for a slanted outline; L(0) is not used.
        Dim L(6) As Single
        Dim h As Single
        Dim Pen0 As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim Brs0 As New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        Dim dS As Object
        Dim dM As Object
        Dim dN As Object
        Dim RectaL1 As Rectangle

        h = 9

        '寸法表示で使用（dim照査結果表示で使用）
        '400/2+200 + 60
        If LineCount = 0 Then
            ' With no rows, return before anything is drawn.
            Exit Sub
        End If

        Pen0.Dispose()
        Brs0.Dispose()
        ' Every lower-level element below is drawn in this gray.
        Pen0 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(100, 100, 100)))
        Brs0 = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(100, 100, 100)))

        ' In ticked mode, a 20-wide white stroke is painted along the centre of each lower-level
        ' wall first, so the centre of the hollow outline drawn next covers whatever lay there.
        If maincad.Check枠組壁工法.Checked = True Then
            For i = 1 To LineCount
                If CadData(i, 8) = MMkai - 1 And CadData(i, 0) = 4 Then
                    Pen0.Dispose()
                    Pen0 = New System.Drawing.Pen(Brushes.White)
                    Pen0.Width = 20
                    For j = 1 To 4
                        L(j) = Val(CadData(i, j))
                    Next j
                    g.DrawLine(Pen0, L(1), L(2), L(3), L(4))
                End If
            Next i
        End If

        For i = 1 To LineCount
            If CadData(i, 8) = MMkai - 1 And CadData(i, 0) = 4 Then
                If maincad.Check枠組壁工法.Checked = True Then
                    Pen0.Dispose()
                    ' The pen is recreated for each wall because the loop above may have left it
                    ' white.
                    Pen0 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(100, 100, 100)))
                    Pen0.Width = 40
                    ' A vertical wall gets a rectangle 150 wide centred on its x, running from the
                    ' smaller y over its length. A zero-length wall also ends up here, with height
                    ' 0.
                    If CadData(i, 1) = CadData(i, 3) Then
                        RectaL1.X = Val(CadData(i, 1)) - 75
                        RectaL1.Y = Math.Min(Val(CadData(i, 2)), Val(CadData(i, 4)))
                        RectaL1.Width = 150
                        RectaL1.Height = Int(Math.Abs(Val(CadData(i, 2)) - Val(CadData(i, 4))))
                        g.DrawRectangle(Pen0, RectaL1)
                    ElseIf CadData(i, 2) = CadData(i, 4) Then
                        RectaL1.X = Math.Min(Val(CadData(i, 1)), Val(CadData(i, 3)))
                        RectaL1.Y = Val(CadData(i, 2)) - 75
                        RectaL1.Width = Int(Math.Abs(Val(CadData(i, 1)) - Val(CadData(i, 3))))
                        RectaL1.Height = 150
                        g.DrawRectangle(Pen0, RectaL1)
                    Else
                        ' (L(6), -L(5)) is the wall direction turned 90 degrees and scaled to
                        ' length 75. For example, (0,0) to (300,400) gives dM -300, dN -400,
                        ' length 500 and dS 0.15, so the offset is (-60, 45), which has length 75.
                        dM = Val(CadData(i, 1)) - Val(CadData(i, 3))
                        dN = Val(CadData(i, 2)) - Val(CadData(i, 4))
                        ' This branch is reached only when both x and y differ, so the length is
                        ' never zero.
                        dS = 75 / Math.Sqrt(dM ^ 2 + dN ^ 2)
                        For j = 1 To 4
                            L(j) = Val(CadData(i, j))
                        Next j
                        L(5) = dM * dS
                        L(6) = dN * dS

                        ' These draw the two long sides, each 75 from the centre line, and then
                        ' the end caps joining them.
                        g.DrawLine(Pen0, L(1) + L(6), L(2) - L(5), L(3) + L(6), L(4) - L(5))
                        g.DrawLine(Pen0, L(1) - L(6), L(2) + L(5), L(3) - L(6), L(4) + L(5))
                        g.DrawLine(Pen0, L(1) + L(6), L(2) - L(5), L(1) - L(6), L(2) + L(5))
                        g.DrawLine(Pen0, L(3) + L(6), L(4) - L(5), L(3) - L(6), L(4) + L(5))
                    End If
                Else

                    For j = 1 To 4
                        L(j) = Val(CadData(i, j))
                    Next j

                    ' Unticked: an 80-wide line plus a 160 by 160 square centred on each end.
                    Pen0.Width = 80

                    g.DrawLine(Pen0, L(1), L(2), L(3), L(4))

                    g.FillRectangle(Brs0, L(1) - 80, L(2) - 80, 160, 160)
                    g.FillRectangle(Brs0, L(3) - 80, L(4) - 80, 160, 160)
                End If
            ElseIf CadData(i, 8) = MMkai - 1 And CadData(i, 0) = 6 Then
                ' Type 6 is a single point and gets one square at (x1, y1); nothing is drawn for
                ' it in ticked mode.
                If maincad.Check枠組壁工法.Checked = True Then
                Else
                    For j = 1 To 2
                        L(j) = Val(CadData(i, j))
                    Next j
                    g.FillRectangle(Brs0, L(1) - 80, L(2) - 80, 160, 160)
                End If
            ElseIf CadData(i, 8) = MMkai - 1 And CadData(i, 0) = 41 Then
                ' Type 41 gets squares at both ends but no line, and its coordinates are truncated
                ' by Int.
                If maincad.Check枠組壁工法.Checked = True Then
                Else
                    For j = 1 To 4
                        L(j) = Int(Val(CadData(i, j)))
                    Next j
                    g.FillRectangle(Brs0, L(1) - 80, L(2) - 80, 160, 160)
                    g.FillRectangle(Brs0, L(3) - 80, L(4) - 80, 160, 160)
                End If
            End If
        Next i

        ' Type 8 points are circled with radius 250 whatever their level, using the gray pen left
        ' by the steps above.
        For i = 1 To LineCount
            If CadData(i, 0) = 8 Then
                ' At MMkai 3, a circle is drawn only if a level 3 wall starts or ends within
                ' SakuzuGosa of the point on both axes, or a level 3 type 6 point lies that close.
                ' For example, with SakuzuGosa 5, a wall ending at (1000, 2000) matches a point at
                ' (1003, 1998).
                If MMkai = 3 Then
                    Dim kab202 As Integer
                    kab202 = 0

                    ' The scan does not stop at the first match; kab202 can only go from 0 to 1.
                    For j = 1 To LineCount
                        If CadData(j, 8) = 3 And CadData(j, 0) = 4 And CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And CadData(j, 1) <= CadData(i, 1) + SakuzuGosa And CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And CadData(j, 2) <= CadData(i, 2) + SakuzuGosa Then
                            kab202 = 1
                        ElseIf CadData(j, 8) = 3 And CadData(j, 0) = 4 And CadData(j, 3) >= CadData(i, 1) - SakuzuGosa And CadData(j, 3) <= CadData(i, 1) + SakuzuGosa And CadData(j, 4) >= CadData(i, 2) - SakuzuGosa And CadData(j, 4) <= CadData(i, 2) + SakuzuGosa Then
                            kab202 = 1
                        ElseIf CadData(j, 8) = 3 And CadData(j, 0) = 6 And CadData(j, 1) >= CadData(i, 1) - SakuzuGosa And CadData(j, 1) <= CadData(i, 1) + SakuzuGosa And CadData(j, 2) >= CadData(i, 2) - SakuzuGosa And CadData(j, 2) <= CadData(i, 2) + SakuzuGosa Then
                            kab202 = 1
                        End If
                    Next j

                    If kab202 = 1 Then
                        For j = 1 To 2
                            L(j) = Val(CadData(i, j))
                        Next j

                        Pen0.Width = 20
                        g.DrawEllipse(Pen0, L(1) - 250, L(2) - 250, 500, 500)
                    End If
                Else
                    For j = 1 To 2
                        L(j) = Val(CadData(i, j))
                    Next j

                    Pen0.Width = 20
                    g.DrawEllipse(Pen0, L(1) - 250, L(2) - 250, 500, 500)
                End If
            End If

        Next i


        ' Unticked only: each lower-level type 9 point gets a 560 by 560 square outline centred on
        ' it.
        If maincad.Check枠組壁工法.Checked = False Then
            For i = 1 To LineCount
                If CadData(i, 8) = MMkai - 1 And CadData(i, 0) = 9 Then
                    For j = 1 To 2
                        L(j) = Val(CadData(i, j))
                    Next j
                    Pen0.Width = 20
                    g.DrawRectangle(Pen0, L(1) - 280, L(2) - 280, 560, 560)
                End If
            Next i
        End If


        ' Ticked mode: the same white centre stroke is painted for the current level's walls.
        If maincad.Check枠組壁工法.Checked = True Then
            For i = 1 To LineCount
                If CadData(i, 8) = MMkai And CadData(i, 0) = 4 Then
                    Pen0.Dispose()
                    Pen0 = New System.Drawing.Pen(Brushes.White)
                    Pen0.Width = 20
                    For j = 1 To 4
                        L(j) = Val(CadData(i, j))
                    Next j
                    g.DrawLine(Pen0, L(1), L(2), L(3), L(4))
                End If
            Next i
        End If

        For i = 1 To LineCount
            If CadData(i, 8) = MMkai And CadData(i, 0) = 4 Then
                ' TyokkaZahyo(1) to (4) carry the wall ends, (5) the level, and (0) starts at 0
                ' and is read back after the check to pick the colour.
                TyokkaZahyo(0) = 0
                TyokkaZahyo(5) = MMkai 'MM5の最小値(0)と最大値(MMkai)

                ' Horizontal and vertical walls are passed with the smaller coordinate first. For
                ' example, a wall from (500, 0) to (100, 0) is passed as (100, 0) to (500, 0).
                If CadData(i, 2) = CadData(i, 4) And CadData(i, 1) < CadData(i, 3) Then
                    TyokkaZahyo(1) = CadData(i, 1)
                    TyokkaZahyo(2) = CadData(i, 2)
                    TyokkaZahyo(3) = CadData(i, 3)
                    TyokkaZahyo(4) = CadData(i, 4)
                ElseIf CadData(i, 2) = CadData(i, 4) And CadData(i, 3) < CadData(i, 1) Then
                    TyokkaZahyo(1) = CadData(i, 3)
                    TyokkaZahyo(2) = CadData(i, 4)
                    TyokkaZahyo(3) = CadData(i, 1)
                    TyokkaZahyo(4) = CadData(i, 2)
                ElseIf CadData(i, 1) = CadData(i, 3) And CadData(i, 2) < CadData(i, 4) Then
                    TyokkaZahyo(1) = CadData(i, 1)
                    TyokkaZahyo(2) = CadData(i, 2)
                    TyokkaZahyo(3) = CadData(i, 3)
                    TyokkaZahyo(4) = CadData(i, 4)
                ElseIf CadData(i, 1) = CadData(i, 3) And CadData(i, 4) < CadData(i, 2) Then
                    TyokkaZahyo(1) = CadData(i, 3)
                    TyokkaZahyo(2) = CadData(i, 4)
                    TyokkaZahyo(3) = CadData(i, 1)
                    TyokkaZahyo(4) = CadData(i, 2)
                Else
                    ' Slanted walls skip the check, so TyokkaZahyo(0) stays 0 and the wall is
                    ' drawn red.
                    GoTo after202
                End If

                ' 直下かべ判定
                TyokkaKabeHantei()

                ' 直下かべ判定''
after202:

                Pen0.Dispose()
                If TyokkaZahyo(0) = 0 Then
                    Pen0 = New System.Drawing.Pen(Brushes.Red)
                Else
                    Pen0 = New System.Drawing.Pen(Brushes.Blue)
                End If

                ' The outline is built exactly as for the lower level but in red or blue. Unticked
                ' walls use a 100-wide line, wider than the 80 used below, so the lower wall still
                ' shows at the edges.
                If maincad.Check枠組壁工法.Checked = True Then
                    Pen0.Width = 40
                    If CadData(i, 1) = CadData(i, 3) Then
                        RectaL1.X = Val(CadData(i, 1)) - 75
                        RectaL1.Y = Math.Min(Val(CadData(i, 2)), Val(CadData(i, 4)))
                        RectaL1.Width = 150
                        RectaL1.Height = Int(Math.Abs(Val(CadData(i, 2)) - Val(CadData(i, 4))))
                        g.DrawRectangle(Pen0, RectaL1)
                    ElseIf CadData(i, 2) = CadData(i, 4) Then
                        RectaL1.X = Math.Min(Val(CadData(i, 1)), Val(CadData(i, 3)))
                        RectaL1.Y = Val(CadData(i, 2)) - 75
                        RectaL1.Width = Int(Math.Abs(Val(CadData(i, 1)) - Val(CadData(i, 3))))
                        RectaL1.Height = 150
                        g.DrawRectangle(Pen0, RectaL1)
                    Else
                        dM = Val(CadData(i, 1)) - Val(CadData(i, 3))
                        dN = Val(CadData(i, 2)) - Val(CadData(i, 4))
                        dS = 75 / Math.Sqrt(dM ^ 2 + dN ^ 2)
                        For j = 1 To 4
                            L(j) = Val(CadData(i, j))
                        Next j
                        L(5) = dM * dS
                        L(6) = dN * dS

                        g.DrawLine(Pen0, L(1) + L(6), L(2) - L(5), L(3) + L(6), L(4) - L(5))
                        g.DrawLine(Pen0, L(1) - L(6), L(2) + L(5), L(3) - L(6), L(4) + L(5))
                        g.DrawLine(Pen0, L(1) + L(6), L(2) - L(5), L(1) - L(6), L(2) + L(5))
                        g.DrawLine(Pen0, L(3) + L(6), L(4) - L(5), L(3) - L(6), L(4) + L(5))
                    End If
                Else
                    Pen0.Width = 100
                    For j = 1 To 4
                        L(j) = Val(CadData(i, j))
                    Next j
                    g.DrawLine(Pen0, L(1), L(2), L(3), L(4))
                End If

            End If
        Next i

        If maincad.Check枠組壁工法.Checked = True Then
        Else
            ' Unticked only: posts are checked at the start point of kinds 4, 41 and 6, and the
            ' next block checks the end point of kinds 4 and 41.
            For i = 1 To LineCount
                If CadData(i, 8) = MMkai And (CadData(i, 0) = 4 Or CadData(i, 0) = 41 Or CadData(i, 0) = 6) Then

                    '直下柱チェック''
                    TyokkaZahyo(0) = 0
                    TyokkaZahyo(5) = MMkai 'MM5の最小値(0)と最大値(MMkai)

                    Brs0.Dispose()
                    TyokkaZahyo(1) = CadData(i, 1)
                    TyokkaZahyo(2) = CadData(i, 2)

                    ' TyokkaZahyo(3) and (4) are zeroed because a post check takes a single point.
                    TyokkaZahyo(3) = 0
                    TyokkaZahyo(4) = 0

                    '壁量:直下判定
                    TyokkaHasiraHantei()


                    If TyokkaZahyo(0) = 0 Then
                        Brs0 = New System.Drawing.SolidBrush(System.Drawing.Color.Red)
                    Else
                        Brs0 = New System.Drawing.SolidBrush(System.Drawing.Color.Blue)
                    End If


                    For j = 1 To 2
                        L(j) = Val(CadData(i, j))
                    Next j

                    ' A 200 by 200 square is drawn, larger than the 160 lower-level square, so the
                    ' gray edge stays visible around it.
                    g.FillRectangle(Brs0, L(1) - 100, L(2) - 100, 200, 200)

                End If
                If CadData(i, 8) = MMkai And (CadData(i, 0) = 4 Or CadData(i, 0) = 41) Then
                    Brs0.Dispose()

                    '直下柱チェック''
                    TyokkaZahyo(0) = 0
                    TyokkaZahyo(5) = MMkai 'MM5の最小値(0)と最大値(MMkai)

                    ' The end point (x2, y2) is checked the same way as the start point above.
                    TyokkaZahyo(1) = CadData(i, 3)
                    TyokkaZahyo(2) = CadData(i, 4)

                    TyokkaZahyo(3) = 0
                    TyokkaZahyo(4) = 0

                    '壁量:直下判定
                    TyokkaHasiraHantei()


                    If TyokkaZahyo(0) = 0 Then
                        Brs0 = New System.Drawing.SolidBrush(System.Drawing.Color.Red)
                    Else
                        Brs0 = New System.Drawing.SolidBrush(System.Drawing.Color.Blue)
                    End If

                    For j = 1 To 2
                        ' These read columns 3 and 4 (the end point), truncated by Int.
                        L(j) = Int(Val(CadData(i, j + 2)))
                    Next j

                    g.FillRectangle(Brs0, L(1) - 100, L(2) - 100, 200, 200)

                End If


            Next i

        End If
        ' Whichever pen and brush were created last are released here.
        Pen0.Dispose()
        Brs0.Dispose()
    End Sub
End Class
