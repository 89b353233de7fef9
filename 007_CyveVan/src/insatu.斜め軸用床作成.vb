' Draws floor shapes from the shared CadData table onto the Graphics passed in, in four passes run
' in a fixed order so that later shapes paint over earlier ones. Each pass walks group numbers
' from 1 up to a count. For each group it scans every CadData row whose column 9 equals the group
' number and whose column 0 holds that pass's type code: 2 for boxes and four-corner outlines, 5
' for triangles, and 500 for polygons of up to 30 vertices. The gathered coordinates are truncated
' to integers and filled white unless GRIDinsatuCHK is True. They are then outlined with a 20-wide
' pen that is blue when Checkカラー印刷 is checked and black otherwise. Class-level fields such as
' wxx1, aaaX and YukaZahyo serve as scratch storage, and the triangle pass writes marks back into
' CadData.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    '斜め軸用床作成表示
    Private Sub 斜め軸用床作成(ByVal g As Graphics)
        ' M2 is the axis-aligned rectangle built in the first pass from the bounding box of a
        ' group's first four edge rows.
        Dim M2 As Rectangle
        ' strX holds one polygon's vertices in the last pass, indexed from 1. strX(n, 1) is the x
        ' and strX(n, 2) is the y of the n-th matching row.
        Dim strX(,) As Object
        ' X and Y receive the integer-truncated corners for the quadrilateral and triangle passes;
        ' indexes 0 to 3 are used.
        Dim X(3) As Single
        Dim Y(3) As Single
        ' The outline pen is disposed and recreated before every shape, so only one pen is alive
        ' at a time, and the last one is released at the end of the method.
        Dim ABC85 As New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))      '黒実線
        ' The fill brush follows the same rule as the pen: each shape disposes the previous brush
        ' before creating its own.
        Dim MySolidBrush As New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 0, 0)))
        ' Black-on-white diagonal hatch, used only in the first pass for rows whose material
        ' column reads Bal.
        Dim YUKASITAItti As New Drawing2D.HatchBrush(Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, Color.White)

        Dim Points(2) As Point
        Dim I, J As Integer
        ' K1 indexes vertices when copying coordinates into X/Y or strX.
        Dim K1 As Integer
        Dim I5 As Integer
        Dim W4 As String
        ' X0 and Y0, like W4, take values from the first row of each polygon group in the last
        ' pass.
        Dim X0, Y0 As Single

        ' Every drawing step below assigns a newly built array to Points before calling
        ' FillPolygon or DrawPolygon, so these initial coordinates never reach a draw call.
        Points(0) = New Point(-3000, -3000)
        Points(1) = New Point(-1000, -3000)
        Points(2) = New Point(-2500, -500)

        ' ReDim without Preserve recreates X and Y with the same bounds and all elements reset to
        ' zero.
        ReDim X(3)
        ReDim Y(3)
        ' strX gets indexes 0 to 30 by 0 to 4. Only rows 1 to 30 and columns 1 and 2 are used,
        ' which is why the polygon pass refuses groups of more than 30 rows.
        ReDim strX(30, 4)
        W4 = ""

        '開口付き床作成
        If LineCount <> 0 And Kaku4Count <> 0 Then
            ' First pass, for boxes. Each group number from 1 to Kaku4Count triggers a full scan
            ' of CadData, so the pass costs Kaku4Count times LineCount row checks.
            For I = 1 To Kaku4Count
                ' J restarts at zero for each group, so edge counting never carries over from the
                ' previous group.
                J = 0
                For I5 = 1 To LineCount
                    ' A row joins the box when column 9 is the group number, column 0 is type 2
                    ' and column 11 is 0. Rows of the same type with a nonzero column 11 are left
                    ' to the second pass. Each row is read as a segment from (column 1, column 2)
                    ' to (column 3, column 4).
                    If CadData(I5, 9) = I And CadData(I5, 0) = 2 And CadData(I5, 11) = 0 Then
                        J = J + 1
                        ' The first edge seeds the bounding box. wxx1 and wyy1 take the smaller
                        ' endpoint coordinates and wxx2 and wyy2 the larger, whichever direction
                        ' the segment runs.
                        If J = 1 Then '最初の場合
                            If CadData(I5, 1) <= CadData(I5, 3) Then
                                ' Val reads the leading number of the stored value; a value with
                                ' no leading number yields 0.
                                wxx1 = Val(CadData(I5, 1))
                                wxx2 = Val(CadData(I5, 3))
                            Else
                                wxx2 = Val(CadData(I5, 1))
                                wxx1 = Val(CadData(I5, 3))
                            End If
                            If CadData(I5, 2) <= CadData(I5, 4) Then
                                wyy1 = Val(CadData(I5, 2))
                                wyy2 = Val(CadData(I5, 4))
                            Else
                                wyy2 = Val(CadData(I5, 2))
                                wyy1 = Val(CadData(I5, 4))
                            End If
                        ElseIf J = 2 Or J = 3 Or J = 4 Then
                            ' The comparison decides which endpoint lies lower in x, so the lower
                            ' one is tested against the minimum and the higher one against the
                            ' maximum.
                            If CadData(I5, 1) <= CadData(I5, 3) Then
                                If wxx1 > Val(CadData(I5, 1)) Then
                                    wxx1 = Val(CadData(I5, 1))
                                End If
                                If wxx2 < Val(CadData(I5, 3)) Then
                                    wxx2 = Val(CadData(I5, 3))
                                End If
                            Else
                                If wxx1 > Val(CadData(I5, 3)) Then
                                    wxx1 = Val(CadData(I5, 3))
                                End If
                                If wxx2 < Val(CadData(I5, 1)) Then
                                    wxx2 = Val(CadData(I5, 1))
                                End If
                            End If
                            ' The same ordering is applied to the y endpoints in columns 2 and 4.
                            If CadData(I5, 2) <= CadData(I5, 4) Then
                                If wyy1 > Val(CadData(I5, 2)) Then
                                    wyy1 = Val(CadData(I5, 2))
                                End If
                                If wyy2 < Val(CadData(I5, 4)) Then
                                    wyy2 = Val(CadData(I5, 4))
                                End If
                            Else
                                If wyy1 > Val(CadData(I5, 4)) Then
                                    wyy1 = Val(CadData(I5, 4))
                                End If
                                If wyy2 < Val(CadData(I5, 2)) Then
                                    wyy2 = Val(CadData(I5, 2))
                                End If
                            End If

                            '        (f)四角型########################################
                            If J = 4 Then
                                ' Once the fourth edge is in, the box becomes M2. Example: edges
                                ' (0,0)-(100,0), (100,0)-(100,50), (100,50)-(0,50) and
                                ' (0,50)-(0,0) give wxx1 0, wxx2 100, wyy1 0 and wyy2 50, so M2 is
                                ' X 0, Y 0, Width 100, Height 50. Int rounds toward negative
                                ' infinity, so 12.7 gives 12 and -12.7 gives -13.
                                M2.X = Int(Val(wxx1))
                                M2.Y = Int(Val(wyy1))
                                ' Abs keeps the width and height non-negative whichever of the two
                                ' stored bounds is larger.
                                M2.Width = Int(Math.Abs(Val(wxx1) - Val(wxx2)))
                                M2.Height = Int(Math.Abs(Val(wyy1) - Val(wyy2)))
                                ' The starting black brush is swapped for white, so the fill
                                ' paints over anything already drawn inside the rectangle.
                                MySolidBrush.Dispose()
                                MySolidBrush = New SolidBrush(Color.White)
                                ' When GRIDinsatuCHK is True the white fill is skipped and only
                                ' the outline is drawn, leaving what lies underneath visible.
                                If GRIDinsatuCHK = False Then
                                    g.FillRectangle(MySolidBrush, M2)
                                End If

                                ' Both objects are released here because each branch below creates
                                ' its own replacement before drawing with it.
                                MySolidBrush.Dispose()
                                ABC85.Dispose()
                                ' The two branches differ only in outline colour: blue for colour
                                ' printing, black otherwise. The hatch step is identical in both.
                                If Checkカラー印刷.Checked = True Then
                                    '床下地打ち
                                    If CadData(I5, 5) = "Bal" And BalPriChk = False Then
                                        ' The hatch brush is recreated before each use, so every
                                        ' Dispose on it, including the one at the end of the
                                        ' method, meets a live instance.
                                        YUKASITAItti.Dispose()
                                        YUKASITAItti = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, Color.White)
                                        g.FillRectangle(YUKASITAItti, M2)
                                    End If

                                    MySolidBrush = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
                                    ' RGB packs the colour as an OLE value with red in the low
                                    ' byte, and FromOle turns it into the blue (51, 0, 204)
                                    ' outline colour.
                                    ABC85 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))      '青
                                    ' The 20-unit width is in the Graphics object's current page
                                    ' units, so its visible thickness depends on the scale the
                                    ' caller has set.
                                    ABC85.Width = 20
                                    ' The outline is drawn last so it sits on top of both the
                                    ' white fill and the hatch.
                                    g.DrawRectangle(ABC85, M2)
                                Else
                                    '床下地打ち
                                    If CadData(I5, 5) = "Bal" And BalPriChk = False Then
                                        YUKASITAItti.Dispose()
                                        YUKASITAItti = New Drawing2D.HatchBrush(Drawing2D.HatchStyle.ForwardDiagonal, Color.Black, Color.White)
                                        g.FillRectangle(YUKASITAItti, M2)
                                    End If
                                    ' Monochrome case: the hatch rule above is repeated, then the
                                    ' outline is drawn with a black pen of the same width.
                                    MySolidBrush = New SolidBrush(Color.Black)
                                    ABC85 = New Pen(Brushes.Black)
                                    ABC85.Width = 20
                                    g.DrawRectangle(ABC85, M2)
                                End If
                            End If
                        End If
                    End If
                Next
            Next
        End If

        '開口付き床作成
        If LineCount <> 0 And Kaku4Count <> 0 Then
            ' Second pass, for quadrilaterals. It walks the same groups but takes type-2 rows
            ' whose column 11 is nonzero. The shape is built from four actual corner points rather
            ' than a bounding box, so it need not be axis-aligned.
            For I = 1 To Kaku4Count
                J = 0
                For I5 = 1 To LineCount
                    ' Same group and type test as the first pass, but with column 11 nonzero, so
                    ' no row is drawn by both passes.
                    If CadData(I5, 9) = I And CadData(I5, 0) = 2 And CadData(I5, 11) <> 0 Then
                        J = J + 1
                        If J = 1 Then '最初の場合
                            ' Each row contributes only its start point from columns 1 and 2; the
                            ' end points in columns 3 and 4 are not read in this pass. aaaX(4) and
                            ' aaaY(4) repeat the first corner, closing the ring in the shared
                            ' arrays.
                            aaaX(0) = CadData(I5, 1)
                            aaaY(0) = CadData(I5, 2)
                            aaaX(4) = CadData(I5, 1)
                            aaaY(4) = CadData(I5, 2)
                            ' YukaZahyo receives the same corners, with the corner number in the
                            ' first index and 0 for x or 1 for y in the second.
                            YukaZahyo(0, 0) = CadData(I5, 1)
                            YukaZahyo(0, 1) = CadData(I5, 2)
                        ElseIf J = 2 Then
                            aaaX(1) = CadData(I5, 1)
                            aaaY(1) = CadData(I5, 2)
                            YukaZahyo(1, 0) = CadData(I5, 1)
                            YukaZahyo(1, 1) = CadData(I5, 2)
                        ElseIf J = 3 Then
                            aaaX(2) = CadData(I5, 1)
                            aaaY(2) = CadData(I5, 2)
                            YukaZahyo(2, 0) = CadData(I5, 1)
                            YukaZahyo(2, 1) = CadData(I5, 2)
                        Else
                            ' Drawing starts once J reaches 4. The fourth row supplies corner 3,
                            ' and the polygon is built from corners 0 to 3.
                            If J = 4 Then
                                aaaX(3) = CadData(I5, 1)
                                aaaY(3) = CadData(I5, 2)
                                YukaZahyo(3, 0) = CadData(I5, 1)
                                YukaZahyo(3, 1) = CadData(I5, 2)
                            End If

                            For K1 = 0 To 3
                                ' Val then Int turns each stored coordinate into a whole number
                                ' for Point. For example, 1234.9 becomes 1234.
                                X(K1) = Int(Val(aaaX(K1)))       '座標),X(")
                                Y(K1) = Int(Val(aaaY(K1)))       '座標),Y(")
                            Next

                            ' The previous pen and brush are released before this shape's pair is
                            ' created.
                            MySolidBrush.Dispose()
                            ABC85.Dispose()
                            ' The fill is white in both modes; only the pen colour changes between
                            ' colour and monochrome output.
                            If Checkカラー印刷.Checked = True Then
                                MySolidBrush = New SolidBrush(Color.White)
                                ABC85 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))      '青
                            Else
                                MySolidBrush = New SolidBrush(Color.White)
                                ABC85 = New Pen(Brushes.Black)
                            End If
                            ABC85.Width = 20
                            ' The dash style is set to solid on every new pen so the outline style
                            ' does not depend on any earlier setting.
                            ABC85.DashStyle = Drawing2D.DashStyle.Solid

                            ' Corners are joined in the order their rows appear in CadData, so the
                            ' rows must be stored in perimeter order for the outline not to cross
                            ' itself.
                            Points = New Point() {New Point(X(0), Y(0)), New Point(X(1), Y(1)), New Point(X(2), Y(2)), New Point(X(3), Y(3))}

                            ' With GRIDinsatuCHK True only the outline is drawn; otherwise the
                            ' white fill goes down first and the outline over it.
                            If GRIDinsatuCHK = False Then
                                g.FillPolygon(MySolidBrush, Points)
                            End If
                            g.DrawPolygon(ABC85, Points)
                        End If
                    End If
                Next
            Next
        End If

        '床配置－－－
        If LineCount > 0 And Kaku3Count > 0 Then
            ' Third pass, for triangles. Type-5 rows are grouped by column 9 from 1 to Kaku3Count,
            ' and only each row's start point is read.
            For I = 1 To Kaku3Count
                J = 0
                For I5 = 1 To LineCount
                    ' Unlike the first two passes, column 11 is not tested here, so every type-5
                    ' row of the group counts.
                    If CadData(I5, 9) = I And CadData(I5, 0) = 5 Then
                        J = J + 1
                        If J = 1 Then '１の場合
                            ' The first row fills vertex 0 and also aaaX(3) and aaaY(3), closing
                            ' the ring in the shared arrays.
                            aaaX(0) = CadData(I5, 1)
                            aaaY(0) = CadData(I5, 2)
                            aaaX(3) = CadData(I5, 1)
                            aaaY(3) = CadData(I5, 2)
                            ' This pass writes back into CadData: every matching row gets 7 in
                            ' column 7 and 8 in column 10. Those columns stay changed after the
                            ' method returns.
                            CadData(I5, 7) = 7 'xyの区別
                            CadData(I5, 10) = 8   '登録
                        ElseIf J = 2 Then '２の場合
                            ' The second row supplies vertex 1.
                            aaaX(1) = CadData(I5, 1)
                            aaaY(1) = CadData(I5, 2)
                            CadData(I5, 7) = 7 'xyの区別
                            CadData(I5, 10) = 8   '登録
                        Else 'それ以降の場合
                            ' Only the third row sets vertex 2. On every row from the third on,
                            ' the marks are written and the triangle from vertices 0 to 2 is
                            ' drawn.
                            If J = 3 Then
                                aaaX(2) = CadData(I5, 1)
                                aaaY(2) = CadData(I5, 2)
                            End If
                            CadData(I5, 7) = 7 'xyの区別
                            CadData(I5, 10) = 8   '登録
                            ' W and SitumeiHyoji are class-level fields filled from columns 5 and
                            ' 14. Each drawn row overwrites them, so they hold the values of the
                            ' most recent row processed.
                            W = CadData(I5, 5)   '材質名
                            SitumeiHyoji = CadData(I5, 14)
                            For K1 = 0 To 2
                                ' Vertices 0 to 2 are truncated to integers; for example, a stored
                                ' -40.5 becomes -41.
                                X(K1) = Int(Val(aaaX(K1)))       '座標),X(")
                                Y(K1) = Int(Val(aaaY(K1)))       '座標),Y(")
                            Next

                            ' The pen and brush are swapped for fresh ones, following the same
                            ' dispose-then-create rule as the other passes.
                            MySolidBrush.Dispose()
                            ABC85.Dispose()
                            If Checkカラー印刷.Checked = True Then
                                MySolidBrush = New SolidBrush(Color.White)
                                ABC85 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))      '青
                            Else
                                MySolidBrush = New SolidBrush(Color.White)
                                ABC85 = New Pen(Brushes.Black)
                            End If
                            ABC85.Width = 20
                            ABC85.DashStyle = Drawing2D.DashStyle.Solid

                            ' Three points in row order make the triangle; DrawPolygon closes the
                            ' third side back to the first point itself.
                            Points = New Point() {New Point(X(0), Y(0)), New Point(X(1), Y(1)), New Point(X(2), Y(2))}
                            ' The fill is skipped when GRIDinsatuCHK is True, as in the other
                            ' passes.
                            If GRIDinsatuCHK = False Then
                                g.FillPolygon(MySolidBrush, Points)
                            End If
                            g.DrawPolygon(ABC85, Points)
                        End If
                    End If
                Next
            Next
        End If

        '３ＤＣＡＤ床作成/////////
        If LineCount > 0 And TakakuYukaCount > 0 Then    '２０１９．２
            ' Fourth pass, for free polygons. Type-500 rows are grouped by column 9 from 1 to
            ' TakakuYukaCount, and each row adds one vertex, up to 30 per group.
            For I = 1 To TakakuYukaCount
                J = 0
                For I5 = 1 To LineCount
                    ' Only column 9 and column 0 are tested; rows are taken in CadData order,
                    ' which is also the vertex order of the outline.
                    If CadData(I5, 9) = I And CadData(I5, 0) = 500 Then
                        J = J + 1
                        ' When a 31st row is found the scan stops at once. The check after the
                        ' loop then skips the whole group, so a group with more than 30 rows draws
                        ' nothing. The 31st row is caught before it is stored, which keeps strX
                        ' within its bound.
                        If J = 31 Then
                            Exit For    '労屋根と軒屋根に重ねたときは計算が遅くなるので抑制dayo
                        End If
                        For K1 = 1 To 2
                            ' Columns 1 and 2 of the row become strX(J, 1) and strX(J, 2),
                            ' truncated with Int.
                            strX(J, K1) = Int(Val(CadData(I5, K1)))
                        Next
                        ' Only the group's first row supplies the material name, SitumeiHyoji and
                        ' the coordinates in columns 12 and 13.
                        If J = 1 Then
                            W4 = CadData(I5, 5)   '材質名
                            SitumeiHyoji = CadData(I5, 14)
                            X0 = CadData(I5, 12)    '任意点座標(X)１
                            Y0 = CadData(I5, 13)    '任意点座標(y)１
                        End If
                    End If
                Next
                ' J equals 31 only after the early exit above, so this skips drawing for an
                ' oversized group.
                If J = 31 Then
                    Continue For
                End If
                ' Fewer than three vertices enclose no area, so groups with 0, 1 or 2 rows are not
                ' drawn.
                If J > 2 Then
                    ' Each branch builds Points from strX rows 1 to J in order. For example, a
                    ' group of five rows gives J = 5 and a five-point polygon from strX(1) to
                    ' strX(5). strX is not cleared between groups, but only rows up to the current
                    ' J are read, so values left by a larger earlier group are never used.
                    If J = 3 Then
                        Points = New Point() {New Point(strX(1, 1), strX(1, 2)), New Point(strX(2, 1), strX(2, 2)), New Point(strX(3, 1), strX(3, 2))}
                    ElseIf J = 4 Then
                        Points = New Point() {New Point(strX(1, 1), strX(1, 2)), New Point(strX(2, 1), strX(2, 2)), New Point(strX(3, 1), strX(3, 2)),
                                      New Point(strX(4, 1), strX(4, 2))}
                    ElseIf J = 5 Then
                        Points = New Point() {New Point(strX(1, 1), strX(1, 2)), New Point(strX(2, 1), strX(2, 2)), New Point(strX(3, 1), strX(3, 2)),
                                      New Point(strX(4, 1), strX(4, 2)), New Point(strX(5, 1), strX(5, 2))}
                    ElseIf J = 6 Then
                        Points = New Point() {New Point(strX(1, 1), strX(1, 2)), New Point(strX(2, 1), strX(2, 2)), New Point(strX(3, 1), strX(3, 2)),
                                      New Point(strX(4, 1), strX(4, 2)), New Point(strX(5, 1), strX(5, 2)), New Point(strX(6, 1), strX(6, 2))}
                    ElseIf J = 7 Then
                        Points = New Point() {New Point(strX(1, 1), strX(1, 2)), New Point(strX(2, 1), strX(2, 2)), New Point(strX(3, 1), strX(3, 2)),
                                        New Point(strX(4, 1), strX(4, 2)), New Point(strX(5, 1), strX(5, 2)), New Point(strX(6, 1), strX(6, 2)),
                                        New Point(strX(7, 1), strX(7, 2))}
                    ElseIf J = 8 Then
                        Points = New Point() {New Point(strX(1, 1), strX(1, 2)), New Point(strX(2, 1), strX(2, 2)), New Point(strX(3, 1), strX(3, 2)),
                                        New Point(strX(4, 1), strX(4, 2)), New Point(strX(5, 1), strX(5, 2)), New Point(strX(6, 1), strX(6, 2)),
                                        New Point(strX(7, 1), strX(7, 2)), New Point(strX(8, 1), strX(8, 2))}
                    ElseIf J = 9 Then
                        Points = New Point() {New Point(strX(1, 1), strX(1, 2)), New Point(strX(2, 1), strX(2, 2)), New Point(strX(3, 1), strX(3, 2)),
                                    New Point(strX(4, 1), strX(4, 2)), New Point(strX(5, 1), strX(5, 2)), New Point(strX(6, 1), strX(6, 2)),
                                    New Point(strX(7, 1), strX(7, 2)), New Point(strX(8, 1), strX(8, 2)), New Point(strX(9, 1), strX(9, 2))}
                    ElseIf J = 10 Then
                        Points = New Point() {New Point(strX(1, 1), strX(1, 2)), New Point(strX(2, 1), strX(2, 2)), New Point(strX(3, 1), strX(3, 2)),
                                    New Point(strX(4, 1), strX(4, 2)), New Point(strX(5, 1), strX(5, 2)), New Point(strX(6, 1), strX(6, 2)),
                                    New Point(strX(7, 1), strX(7, 2)), New Point(strX(8, 1), strX(8, 2)), New Point(strX(9, 1), strX(9, 2)),
                                    New Point(strX(10, 1), strX(10, 2))}
                    ElseIf J = 11 Then
                        Points = New Point() {New Point(strX(1, 1), strX(1, 2)), New Point(strX(2, 1), strX(2, 2)), New Point(strX(3, 1), strX(3, 2)),
                                    New Point(strX(4, 1), strX(4, 2)), New Point(strX(5, 1), strX(5, 2)), New Point(strX(6, 1), strX(6, 2)),
                                    New Point(strX(7, 1), strX(7, 2)), New Point(strX(8, 1), strX(8, 2)), New Point(strX(9, 1), strX(9, 2)),
                                    New Point(strX(10, 1), strX(10, 2)), New Point(strX(11, 1), strX(11, 2))}
                    ElseIf J = 12 Then
                        Points = New Point() {New Point(strX(1, 1), strX(1, 2)), New Point(strX(2, 1), strX(2, 2)), New Point(strX(3, 1), strX(3, 2)),
                                    New Point(strX(4, 1), strX(4, 2)), New Point(strX(5, 1), strX(5, 2)), New Point(strX(6, 1), strX(6, 2)),
                                    New Point(strX(7, 1), strX(7, 2)), New Point(strX(8, 1), strX(8, 2)), New Point(strX(9, 1), strX(9, 2)),
                                    New Point(strX(10, 1), strX(10, 2)), New Point(strX(11, 1), strX(11, 2)), New Point(strX(12, 1), strX(12, 2))}
                    ElseIf J = 13 Then
                        Points = New Point() {New Point(strX(1, 1), strX(1, 2)), New Point(strX(2, 1), strX(2, 2)), New Point(strX(3, 1), strX(3, 2)),
                                   New Point(strX(4, 1), strX(4, 2)), New Point(strX(5, 1), strX(5, 2)), New Point(strX(6, 1), strX(6, 2)),
                                   New Point(strX(7, 1), strX(7, 2)), New Point(strX(8, 1), strX(8, 2)), New Point(strX(9, 1), strX(9, 2)),
                                   New Point(strX(10, 1), strX(10, 2)), New Point(strX(11, 1), strX(11, 2)), New Point(strX(12, 1), strX(12, 2)),
                                     New Point(strX(13, 1), strX(13, 2))}
                    ElseIf J = 14 Then
                        Points = New Point() {New Point(strX(1, 1), strX(1, 2)), New Point(strX(2, 1), strX(2, 2)), New Point(strX(3, 1), strX(3, 2)),
                                     New Point(strX(4, 1), strX(4, 2)), New Point(strX(5, 1), strX(5, 2)), New Point(strX(6, 1), strX(6, 2)),
                                     New Point(strX(7, 1), strX(7, 2)), New Point(strX(8, 1), strX(8, 2)), New Point(strX(9, 1), strX(9, 2)),
                                     New Point(strX(10, 1), strX(10, 2)), New Point(strX(11, 1), strX(11, 2)), New Point(strX(12, 1), strX(12, 2)),
                                     New Point(strX(13, 1), strX(13, 2)), New Point(strX(14, 1), strX(14, 2))}
                    ElseIf J = 15 Then
                        Points = New Point() {New Point(strX(1, 1), strX(1, 2)), New Point(strX(2, 1), strX(2, 2)), New Point(strX(3, 1), strX(3, 2)),
                                     New Point(strX(4, 1), strX(4, 2)), New Point(strX(5, 1), strX(5, 2)), New Point(strX(6, 1), strX(6, 2)),
                                     New Point(strX(7, 1), strX(7, 2)), New Point(strX(8, 1), strX(8, 2)), New Point(strX(9, 1), strX(9, 2)),
                                     New Point(strX(10, 1), strX(10, 2)), New Point(strX(11, 1), strX(11, 2)), New Point(strX(12, 1), strX(12, 2)),
                                     New Point(strX(13, 1), strX(13, 2)), New Point(strX(14, 1), strX(14, 2)), New Point(strX(15, 1), strX(15, 2))}
                    ElseIf J = 16 Then
                        Points = New Point() {New Point(strX(1, 1), strX(1, 2)), New Point(strX(2, 1), strX(2, 2)), New Point(strX(3, 1), strX(3, 2)),
                                    New Point(strX(4, 1), strX(4, 2)), New Point(strX(5, 1), strX(5, 2)), New Point(strX(6, 1), strX(6, 2)),
                                    New Point(strX(7, 1), strX(7, 2)), New Point(strX(8, 1), strX(8, 2)), New Point(strX(9, 1), strX(9, 2)),
                                    New Point(strX(10, 1), strX(10, 2)), New Point(strX(11, 1), strX(11, 2)), New Point(strX(12, 1), strX(12, 2)),
                                    New Point(strX(13, 1), strX(13, 2)), New Point(strX(14, 1), strX(14, 2)), New Point(strX(15, 1), strX(15, 2)),
                                     New Point(strX(16, 1), strX(16, 2))}
                    ElseIf J = 17 Then
                        Points = New Point() {New Point(strX(1, 1), strX(1, 2)), New Point(strX(2, 1), strX(2, 2)), New Point(strX(3, 1), strX(3, 2)),
                           New Point(strX(4, 1), strX(4, 2)), New Point(strX(5, 1), strX(5, 2)), New Point(strX(6, 1), strX(6, 2)),
                           New Point(strX(7, 1), strX(7, 2)), New Point(strX(8, 1), strX(8, 2)), New Point(strX(9, 1), strX(9, 2)),
                           New Point(strX(10, 1), strX(10, 2)), New Point(strX(11, 1), strX(11, 2)), New Point(strX(12, 1), strX(12, 2)),
                           New Point(strX(13, 1), strX(13, 2)), New Point(strX(14, 1), strX(14, 2)), New Point(strX(15, 1), strX(15, 2)),
                           New Point(strX(16, 1), strX(16, 2)), New Point(strX(17, 1), strX(17, 2))}
                    ElseIf J = 18 Then
                        Points = New Point() {New Point(strX(1, 1), strX(1, 2)), New Point(strX(2, 1), strX(2, 2)), New Point(strX(3, 1), strX(3, 2)),
                           New Point(strX(4, 1), strX(4, 2)), New Point(strX(5, 1), strX(5, 2)), New Point(strX(6, 1), strX(6, 2)),
                           New Point(strX(7, 1), strX(7, 2)), New Point(strX(8, 1), strX(8, 2)), New Point(strX(9, 1), strX(9, 2)),
                           New Point(strX(10, 1), strX(10, 2)), New Point(strX(11, 1), strX(11, 2)), New Point(strX(12, 1), strX(12, 2)),
                           New Point(strX(13, 1), strX(13, 2)), New Point(strX(14, 1), strX(14, 2)), New Point(strX(15, 1), strX(15, 2)),
                           New Point(strX(16, 1), strX(16, 2)), New Point(strX(17, 1), strX(17, 2)), New Point(strX(18, 1), strX(18, 2))}
                    ElseIf J = 19 Then
                        Points = New Point() {New Point(strX(1, 1), strX(1, 2)), New Point(strX(2, 1), strX(2, 2)), New Point(strX(3, 1), strX(3, 2)),
                           New Point(strX(4, 1), strX(4, 2)), New Point(strX(5, 1), strX(5, 2)), New Point(strX(6, 1), strX(6, 2)),
                           New Point(strX(7, 1), strX(7, 2)), New Point(strX(8, 1), strX(8, 2)), New Point(strX(9, 1), strX(9, 2)),
                           New Point(strX(10, 1), strX(10, 2)), New Point(strX(11, 1), strX(11, 2)), New Point(strX(12, 1), strX(12, 2)),
                           New Point(strX(13, 1), strX(13, 2)), New Point(strX(14, 1), strX(14, 2)), New Point(strX(15, 1), strX(15, 2)),
                           New Point(strX(16, 1), strX(16, 2)), New Point(strX(17, 1), strX(17, 2)), New Point(strX(18, 1), strX(18, 2)),
                           New Point(strX(19, 1), strX(19, 2))}
                    ElseIf J = 20 Then
                        Points = New Point() {New Point(strX(1, 1), strX(1, 2)), New Point(strX(2, 1), strX(2, 2)), New Point(strX(3, 1), strX(3, 2)),
                           New Point(strX(4, 1), strX(4, 2)), New Point(strX(5, 1), strX(5, 2)), New Point(strX(6, 1), strX(6, 2)),
                           New Point(strX(7, 1), strX(7, 2)), New Point(strX(8, 1), strX(8, 2)), New Point(strX(9, 1), strX(9, 2)),
                           New Point(strX(10, 1), strX(10, 2)), New Point(strX(11, 1), strX(11, 2)), New Point(strX(12, 1), strX(12, 2)),
                           New Point(strX(13, 1), strX(13, 2)), New Point(strX(14, 1), strX(14, 2)), New Point(strX(15, 1), strX(15, 2)),
                           New Point(strX(16, 1), strX(16, 2)), New Point(strX(17, 1), strX(17, 2)), New Point(strX(18, 1), strX(18, 2)),
                           New Point(strX(19, 1), strX(19, 2)), New Point(strX(20, 1), strX(20, 2))}
                    ElseIf J = 21 Then
                        Points = New Point() {New Point(strX(1, 1), strX(1, 2)), New Point(strX(2, 1), strX(2, 2)), New Point(strX(3, 1), strX(3, 2)),
                           New Point(strX(4, 1), strX(4, 2)), New Point(strX(5, 1), strX(5, 2)), New Point(strX(6, 1), strX(6, 2)),
                           New Point(strX(7, 1), strX(7, 2)), New Point(strX(8, 1), strX(8, 2)), New Point(strX(9, 1), strX(9, 2)),
                           New Point(strX(10, 1), strX(10, 2)), New Point(strX(11, 1), strX(11, 2)), New Point(strX(12, 1), strX(12, 2)),
                           New Point(strX(13, 1), strX(13, 2)), New Point(strX(14, 1), strX(14, 2)), New Point(strX(15, 1), strX(15, 2)),
                           New Point(strX(16, 1), strX(16, 2)), New Point(strX(17, 1), strX(17, 2)), New Point(strX(18, 1), strX(18, 2)),
                           New Point(strX(19, 1), strX(19, 2)), New Point(strX(20, 1), strX(20, 2)), New Point(strX(21, 1), strX(21, 2))}
                    ElseIf J = 22 Then
                        Points = New Point() {New Point(strX(1, 1), strX(1, 2)), New Point(strX(2, 1), strX(2, 2)), New Point(strX(3, 1), strX(3, 2)),
                           New Point(strX(4, 1), strX(4, 2)), New Point(strX(5, 1), strX(5, 2)), New Point(strX(6, 1), strX(6, 2)),
                           New Point(strX(7, 1), strX(7, 2)), New Point(strX(8, 1), strX(8, 2)), New Point(strX(9, 1), strX(9, 2)),
                           New Point(strX(10, 1), strX(10, 2)), New Point(strX(11, 1), strX(11, 2)), New Point(strX(12, 1), strX(12, 2)),
                           New Point(strX(13, 1), strX(13, 2)), New Point(strX(14, 1), strX(14, 2)), New Point(strX(15, 1), strX(15, 2)),
                           New Point(strX(16, 1), strX(16, 2)), New Point(strX(17, 1), strX(17, 2)), New Point(strX(18, 1), strX(18, 2)),
                           New Point(strX(19, 1), strX(19, 2)), New Point(strX(20, 1), strX(20, 2)), New Point(strX(21, 1), strX(21, 2)),
                           New Point(strX(22, 1), strX(22, 2))}
                    ElseIf J = 23 Then
                        Points = New Point() {New Point(strX(1, 1), strX(1, 2)), New Point(strX(2, 1), strX(2, 2)), New Point(strX(3, 1), strX(3, 2)),
                           New Point(strX(4, 1), strX(4, 2)), New Point(strX(5, 1), strX(5, 2)), New Point(strX(6, 1), strX(6, 2)),
                           New Point(strX(7, 1), strX(7, 2)), New Point(strX(8, 1), strX(8, 2)), New Point(strX(9, 1), strX(9, 2)),
                           New Point(strX(10, 1), strX(10, 2)), New Point(strX(11, 1), strX(11, 2)), New Point(strX(12, 1), strX(12, 2)),
                           New Point(strX(13, 1), strX(13, 2)), New Point(strX(14, 1), strX(14, 2)), New Point(strX(15, 1), strX(15, 2)),
                           New Point(strX(16, 1), strX(16, 2)), New Point(strX(17, 1), strX(17, 2)), New Point(strX(18, 1), strX(18, 2)),
                           New Point(strX(19, 1), strX(19, 2)), New Point(strX(20, 1), strX(20, 2)), New Point(strX(21, 1), strX(21, 2)),
                           New Point(strX(22, 1), strX(22, 2)), New Point(strX(23, 1), strX(23, 2))}
                    ElseIf J = 24 Then
                        Points = New Point() {New Point(strX(1, 1), strX(1, 2)), New Point(strX(2, 1), strX(2, 2)), New Point(strX(3, 1), strX(3, 2)),
                           New Point(strX(4, 1), strX(4, 2)), New Point(strX(5, 1), strX(5, 2)), New Point(strX(6, 1), strX(6, 2)),
                           New Point(strX(7, 1), strX(7, 2)), New Point(strX(8, 1), strX(8, 2)), New Point(strX(9, 1), strX(9, 2)),
                           New Point(strX(10, 1), strX(10, 2)), New Point(strX(11, 1), strX(11, 2)), New Point(strX(12, 1), strX(12, 2)),
                           New Point(strX(13, 1), strX(13, 2)), New Point(strX(14, 1), strX(14, 2)), New Point(strX(15, 1), strX(15, 2)),
                           New Point(strX(16, 1), strX(16, 2)), New Point(strX(17, 1), strX(17, 2)), New Point(strX(18, 1), strX(18, 2)),
                           New Point(strX(19, 1), strX(19, 2)), New Point(strX(20, 1), strX(20, 2)), New Point(strX(21, 1), strX(21, 2)),
                           New Point(strX(22, 1), strX(22, 2)), New Point(strX(23, 1), strX(23, 2)), New Point(strX(24, 1), strX(24, 2))}
                    ElseIf J = 25 Then
                        Points = New Point() {New Point(strX(1, 1), strX(1, 2)), New Point(strX(2, 1), strX(2, 2)), New Point(strX(3, 1), strX(3, 2)),
                           New Point(strX(4, 1), strX(4, 2)), New Point(strX(5, 1), strX(5, 2)), New Point(strX(6, 1), strX(6, 2)),
                           New Point(strX(7, 1), strX(7, 2)), New Point(strX(8, 1), strX(8, 2)), New Point(strX(9, 1), strX(9, 2)),
                           New Point(strX(10, 1), strX(10, 2)), New Point(strX(11, 1), strX(11, 2)), New Point(strX(12, 1), strX(12, 2)),
                           New Point(strX(13, 1), strX(13, 2)), New Point(strX(14, 1), strX(14, 2)), New Point(strX(15, 1), strX(15, 2)),
                           New Point(strX(16, 1), strX(16, 2)), New Point(strX(17, 1), strX(17, 2)), New Point(strX(18, 1), strX(18, 2)),
                           New Point(strX(19, 1), strX(19, 2)), New Point(strX(20, 1), strX(20, 2)), New Point(strX(21, 1), strX(21, 2)),
                           New Point(strX(22, 1), strX(22, 2)), New Point(strX(23, 1), strX(23, 2)), New Point(strX(24, 1), strX(24, 2)),
                           New Point(strX(25, 1), strX(25, 2))}
                    ElseIf J = 26 Then
                        Points = New Point() {New Point(strX(1, 1), strX(1, 2)), New Point(strX(2, 1), strX(2, 2)), New Point(strX(3, 1), strX(3, 2)),
                           New Point(strX(4, 1), strX(4, 2)), New Point(strX(5, 1), strX(5, 2)), New Point(strX(6, 1), strX(6, 2)),
                           New Point(strX(7, 1), strX(7, 2)), New Point(strX(8, 1), strX(8, 2)), New Point(strX(9, 1), strX(9, 2)),
                           New Point(strX(10, 1), strX(10, 2)), New Point(strX(11, 1), strX(11, 2)), New Point(strX(12, 1), strX(12, 2)),
                           New Point(strX(13, 1), strX(13, 2)), New Point(strX(14, 1), strX(14, 2)), New Point(strX(15, 1), strX(15, 2)),
                           New Point(strX(16, 1), strX(16, 2)), New Point(strX(17, 1), strX(17, 2)), New Point(strX(18, 1), strX(18, 2)),
                           New Point(strX(19, 1), strX(19, 2)), New Point(strX(20, 1), strX(20, 2)), New Point(strX(21, 1), strX(21, 2)),
                           New Point(strX(22, 1), strX(22, 2)), New Point(strX(23, 1), strX(23, 2)), New Point(strX(24, 1), strX(24, 2)),
                           New Point(strX(25, 1), strX(25, 2)), New Point(strX(26, 1), strX(26, 2))}
                    ElseIf J = 27 Then
                        Points = New Point() {New Point(strX(1, 1), strX(1, 2)), New Point(strX(2, 1), strX(2, 2)), New Point(strX(3, 1), strX(3, 2)),
                          New Point(strX(4, 1), strX(4, 2)), New Point(strX(5, 1), strX(5, 2)), New Point(strX(6, 1), strX(6, 2)),
                          New Point(strX(7, 1), strX(7, 2)), New Point(strX(8, 1), strX(8, 2)), New Point(strX(9, 1), strX(9, 2)),
                          New Point(strX(10, 1), strX(10, 2)), New Point(strX(11, 1), strX(11, 2)), New Point(strX(12, 1), strX(12, 2)),
                          New Point(strX(13, 1), strX(13, 2)), New Point(strX(14, 1), strX(14, 2)), New Point(strX(15, 1), strX(15, 2)),
                          New Point(strX(16, 1), strX(16, 2)), New Point(strX(17, 1), strX(17, 2)), New Point(strX(18, 1), strX(18, 2)),
                          New Point(strX(19, 1), strX(19, 2)), New Point(strX(20, 1), strX(20, 2)), New Point(strX(21, 1), strX(21, 2)),
                          New Point(strX(22, 1), strX(22, 2)), New Point(strX(23, 1), strX(23, 2)), New Point(strX(24, 1), strX(24, 2)),
                          New Point(strX(25, 1), strX(25, 2)), New Point(strX(26, 1), strX(26, 2)), New Point(strX(27, 1), strX(27, 2))}
                    ElseIf J = 28 Then
                        Points = New Point() {New Point(strX(1, 1), strX(1, 2)), New Point(strX(2, 1), strX(2, 2)), New Point(strX(3, 1), strX(3, 2)),
                          New Point(strX(4, 1), strX(4, 2)), New Point(strX(5, 1), strX(5, 2)), New Point(strX(6, 1), strX(6, 2)),
                          New Point(strX(7, 1), strX(7, 2)), New Point(strX(8, 1), strX(8, 2)), New Point(strX(9, 1), strX(9, 2)),
                          New Point(strX(10, 1), strX(10, 2)), New Point(strX(11, 1), strX(11, 2)), New Point(strX(12, 1), strX(12, 2)),
                          New Point(strX(13, 1), strX(13, 2)), New Point(strX(14, 1), strX(14, 2)), New Point(strX(15, 1), strX(15, 2)),
                          New Point(strX(16, 1), strX(16, 2)), New Point(strX(17, 1), strX(17, 2)), New Point(strX(18, 1), strX(18, 2)),
                          New Point(strX(19, 1), strX(19, 2)), New Point(strX(20, 1), strX(20, 2)), New Point(strX(21, 1), strX(21, 2)),
                          New Point(strX(22, 1), strX(22, 2)), New Point(strX(23, 1), strX(23, 2)), New Point(strX(24, 1), strX(24, 2)),
                          New Point(strX(25, 1), strX(25, 2)), New Point(strX(26, 1), strX(26, 2)), New Point(strX(27, 1), strX(27, 2)),
                          New Point(strX(28, 1), strX(28, 2))}
                    ElseIf J = 29 Then
                        Points = New Point() {New Point(strX(1, 1), strX(1, 2)), New Point(strX(2, 1), strX(2, 2)), New Point(strX(3, 1), strX(3, 2)),
                           New Point(strX(4, 1), strX(4, 2)), New Point(strX(5, 1), strX(5, 2)), New Point(strX(6, 1), strX(6, 2)),
                           New Point(strX(7, 1), strX(7, 2)), New Point(strX(8, 1), strX(8, 2)), New Point(strX(9, 1), strX(9, 2)),
                           New Point(strX(10, 1), strX(10, 2)), New Point(strX(11, 1), strX(11, 2)), New Point(strX(12, 1), strX(12, 2)),
                           New Point(strX(13, 1), strX(13, 2)), New Point(strX(14, 1), strX(14, 2)), New Point(strX(15, 1), strX(15, 2)),
                           New Point(strX(16, 1), strX(16, 2)), New Point(strX(17, 1), strX(17, 2)), New Point(strX(18, 1), strX(18, 2)),
                           New Point(strX(19, 1), strX(19, 2)), New Point(strX(20, 1), strX(20, 2)), New Point(strX(21, 1), strX(21, 2)),
                           New Point(strX(22, 1), strX(22, 2)), New Point(strX(23, 1), strX(23, 2)), New Point(strX(24, 1), strX(24, 2)),
                           New Point(strX(25, 1), strX(25, 2)), New Point(strX(26, 1), strX(26, 2)), New Point(strX(27, 1), strX(27, 2)),
                           New Point(strX(28, 1), strX(28, 2)), New Point(strX(29, 1), strX(29, 2))}
                    ElseIf J = 30 Then
                        ' Thirty is the last case because strX holds vertex rows 1 to 30 and
                        ' larger groups were skipped above.
                        Points = New Point() {New Point(strX(1, 1), strX(1, 2)), New Point(strX(2, 1), strX(2, 2)), New Point(strX(3, 1), strX(3, 2)),
                           New Point(strX(4, 1), strX(4, 2)), New Point(strX(5, 1), strX(5, 2)), New Point(strX(6, 1), strX(6, 2)),
                           New Point(strX(7, 1), strX(7, 2)), New Point(strX(8, 1), strX(8, 2)), New Point(strX(9, 1), strX(9, 2)),
                           New Point(strX(10, 1), strX(10, 2)), New Point(strX(11, 1), strX(11, 2)), New Point(strX(12, 1), strX(12, 2)),
                           New Point(strX(13, 1), strX(13, 2)), New Point(strX(14, 1), strX(14, 2)), New Point(strX(15, 1), strX(15, 2)),
                           New Point(strX(16, 1), strX(16, 2)), New Point(strX(17, 1), strX(17, 2)), New Point(strX(18, 1), strX(18, 2)),
                           New Point(strX(19, 1), strX(19, 2)), New Point(strX(20, 1), strX(20, 2)), New Point(strX(21, 1), strX(21, 2)),
                           New Point(strX(22, 1), strX(22, 2)), New Point(strX(23, 1), strX(23, 2)), New Point(strX(24, 1), strX(24, 2)),
                           New Point(strX(25, 1), strX(25, 2)), New Point(strX(26, 1), strX(26, 2)), New Point(strX(27, 1), strX(27, 2)),
                           New Point(strX(28, 1), strX(28, 2)), New Point(strX(29, 1), strX(29, 2)), New Point(strX(30, 1), strX(30, 2))}
                    End If

                    '床
                    MySolidBrush.Dispose()
                    ' The previous shape's pen and brush are released before the new pair is made;
                    ' the fill stays white in both modes.
                    ABC85.Dispose()
                    If Checkカラー印刷.Checked = True Then
                        MySolidBrush = New SolidBrush(Color.White)
                        ABC85 = New System.Drawing.Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))      '青
                    Else
                        MySolidBrush = New SolidBrush(Color.White)
                        ABC85 = New Pen(Brushes.Black)
                    End If
                    ' The same 20-unit solid outline is used as in the other passes, so every
                    ' floor outline has the same width.
                    ABC85.Width = 20
                    ABC85.DashStyle = Drawing2D.DashStyle.Solid
                    ' With GRIDinsatuCHK False the white fill covers earlier drawing inside the
                    ' polygon before the outline goes on top.
                    If GRIDinsatuCHK = False Then
                        g.FillPolygon(MySolidBrush, Points)
                    End If
                    g.DrawPolygon(ABC85, Points)
                End If
            Next
        End If

        ' Final release of the pen, fill brush and hatch brush. Each earlier disposal was followed
        ' by a new instance, so all three refer to live objects at this point.
        MySolidBrush.Dispose()
        ABC85.Dispose()
        YUKASITAItti.Dispose()

    End Sub

End Class
