Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills and outlines the polygon floor chosen by SentakuTakakuYukaCount and, when enabled,
    ''' centres the room name Heyamei on it. Corners come from ItijiData while WorkStyle is 4 or 5
    ''' with a selection, otherwise from the CadData rows of that polygon on floor Kaisu. With fewer
    ''' than 3 or more than 30 corners nothing is drawn at all. Heyamei and SitumeiHyoji are not
    ''' locals, so each run that finds a first corner overwrites them, even when it then draws
    ''' nothing.
    ''' </summary>
    Private Sub 多角床選択表示Paint()
        ' Rows 1 to 30 hold one corner each, column 1 the x and column 2 the y; row 0 and columns
        ' 0, 3 and 4 are never written here. The bound of 30 must agree with the cnt = 31 exits
        ' and with the 30 Pt variables.
        Dim AreaData(30, 4) As Object
        ' Created before the error handling starts, so a failure while building the font leaves
        ' the method with an error instead of being skipped. The four Exit Sub lines and the end
        ' of the method each dispose it.
        Dim fnt As Font
        ' Row index into ItijiData or CadData. Both loops start at 1, so row 0 of either array is
        ' never read here.
        Dim L As Integer
        ' Column index for copying a corner. It takes only 1 and 2, so only x and y are copied
        ' into AreaData.
        Dim i As Integer
        ' The label size starts at 250 and shrinks in inverse proportion to scaleFactor once
        ' scaleFactor is above 0.04; at 0.04 or below it stays 250.
        Dim h As Integer = 250
        ' The guard also keeps the division below from ever seeing a scaleFactor of zero or below.
        ' Above it, h falls toward 0: scaleFactor 10 gives exactly 1, and anything above 10
        ' truncates to 0.
        If scaleFactor > 0.04 Then
            ' Fix truncates toward zero, e.g. scaleFactor 0.08 gives 250 * 0.04 / 0.08 = 125, and
            ' 0.07 gives 142.857..., which becomes 142.
            h = CInt(Fix(h * 0.04 / scaleFactor))
        End If
        ' This Font constructor takes the size in points.
        fnt = New Font("ＭＳ ゴシック", h, FontStyle.Regular)
        ' These locals start at 0 on each call. The label is drawn only when cnt is above 2, and
        ' by then the first-corner assignment has already run.
        Dim X1, Y1 As Single

        ' Holds the pale fill brush until the label step swaps it for a magenta text brush.
        ' Whichever brush it holds at an exit is the one disposed there.
        Dim br As System.Drawing.SolidBrush
        ' Created from a colour alone, so its width is 1. It is used only to draw the outline.
        Dim pn As System.Drawing.Pen
        ' Point holds whole numbers, which is why every coordinate passes through Int and CInt
        ' before it is used.
        Dim aryPoints() As Point

        ' Measured size of Heyamei in fnt. It is used only to centre the label on X1, Y1.
        Dim fontRect As SizeF
        ' Top-left corner of the label text in the mirrored coordinate system, which is why PtY is
        ' built from -Y1.
        Dim PtX, PtY As Single
        ' Left at its defaults; it is only handed to MeasureString.
        Dim sfmt As New StringFormat       '■ String Format Flag

        ' From cnt = 4 up, the branch for cnt = k sends row k - N through PtN for each N below k,
        ' and row k through Pt k. For example, with cnt = 10, Pt9 holds row 1, Pt1 holds row 9 and
        ' Pt10 holds row 10. The cnt = 3 branch is the exception: it uses Pt3, Pt2 and Pt1 for
        ' rows 1, 2 and 3.
        Dim Pt1 As Point = New Point(-3000, -3000)
        ' Only one branch runs per call and every local starts again, so a failed conversion
        ' leaves the value the Pt had at declaration. That is (-3000, -3000) for Pt1, (-1000,
        ' -3000) for Pt2, (-2500, -500) for Pt3, and (0, 0) for Pt4 to Pt30.
        Dim Pt2 As Point = New Point(-1000, -3000)
        ' In every branch from cnt = 4 up, Pt3, Pt2 and Pt1 carry rows cnt - 3, cnt - 2 and cnt -
        ' 1. Those three rows are the only ones that can fall back to a start value other than (0,
        ' 0).
        Dim Pt3 As Point = New Point(-2500, -500)
        ' Together with Pt1 to Pt3 these give one variable per possible corner, 30 in all, the
        ' same limit as AreaData. These start at (0, 0), unlike Pt1 to Pt3.
        Dim Pt4 As Point
        ' Pt4 is first written by the cnt = 4 branch, for row 4. In the larger branches it carries
        ' row cnt - 4, for example row 26 when cnt is 30.
        Dim Pt5 As Point
        Dim Pt6 As Point
        Dim Pt7 As Point
        Dim Pt8 As Point
        Dim Pt9 As Point
        Dim Pt10 As Point
        Dim Pt11 As Point
        Dim Pt12 As Point
        Dim Pt13 As Point
        Dim Pt14 As Point
        Dim Pt15 As Point
        Dim Pt16 As Point
        Dim Pt17 As Point
        Dim Pt18 As Point
        Dim Pt19 As Point
        Dim Pt20 As Point
        Dim Pt21 As Point
        Dim Pt22 As Point
        Dim Pt23 As Point
        Dim Pt24 As Point
        Dim Pt25 As Point
        Dim Pt26 As Point
        Dim Pt27 As Point
        Dim Pt28 As Point
        ' Carries row 29 when cnt is 29, and row 1 when cnt is 30.
        Dim Pt29 As Point
        ' Written only by the cnt = 30 branch, where it carries row 30.
        Dim Pt30 As Point

        ' Three elements, indexes 0 to 2. Every drawing branch below replaces this array with a
        ' fresh one of its own size before anything is drawn.
        ReDim aryPoints(2)
        ' Point is a structure, so each element gets a copy. Assigning a new value to Pt1 later
        ' does not change what is already in the array.
        aryPoints(0) = Pt1
        aryPoints(1) = Pt2
        aryPoints(2) = Pt3

        ' RGB packs the colour in OLE form, so ColorTranslator.FromOle is the matching conversion.
        ' The fill is pale magenta and the outline full magenta.
        br = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 204, 255)))
        ' Drawn only by DrawPolygon. The same magenta is used again for the label brush further
        ' down.
        pn = New System.Drawing.Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))

        ' From here to the end of the method a statement that raises an error is skipped, and
        ' execution goes on with the next one. A conversion that fails leaves its target holding
        ' the value it had before. An error inside an If condition continues at the first line of
        ' that If's body, as if the condition were true.
        On Error Resume Next
        ' Both counts must be above zero even when the corners come from ItijiData. And evaluates
        ' both sides.
        If LineCount > 0 And TakakuYukaCount > 0 Then
            ' Counts the accepted corners and is also the next free row of AreaData. Rows 1 to cnt
            ' are therefore filled in data order, and that becomes the drawing order.
            Dim cnt As Integer = 0
            ' With WorkStyle 4 or 5 but SentakuTakakuYukaCount 0 or below, the CadData branch runs
            ' instead, and its filter then compares column 9 with that value.
            If (WorkStyle = 4 Or WorkStyle = 5) And SentakuTakakuYukaCount > 0 Then
                ' Every row of ItijiData is taken as a corner with no filter, so here cnt always
                ' equals L.
                For L = 1 To ItijiDataCount ' 1統計用データ作成
                    ' Increased before the limit test, so the test fires on the 31st row. In this
                    ' branch that means any ItijiDataCount of 31 or more; for example, 31 rows
                    ' stop at L = 31 with nothing drawn.
                    cnt += 1
                    ' A 31st corner ends the method before anything is drawn. The polygon and the
                    ' label are both skipped, rather than the shape being cut to 30 corners.
                    If cnt = 31 Then fnt.Dispose() : br.Dispose() : pn.Dispose() : Exit Sub
                    ' Copies x into AreaData(cnt, 1) and y into AreaData(cnt, 2) for this corner.
                    For i = 1 To 2 ' 0:順番 1.-6000 2,3 帖  5:帖
                        ' Val reads the leading number of the text and gives 0 when there is none.
                        ' Int rounds down toward negative infinity, e.g. "1234.7" gives 1234 and
                        ' "-12.5" gives -13.
                        AreaData(cnt, i) = Int(Val(ItijiData(L, i)))
                    Next i
                    ' Only the first corner supplies the room name (column 5), the display flag
                    ' (column 14) and the label position (columns 12 and 13). The values later
                    ' rows hold in those columns are ignored.
                    If cnt = 1 Then
                        ' Heyamei is the text that the label step later measures and draws.
                        Heyamei = ItijiData(L, 5)
                        ' The label step skips drawing when this value equals 1.
                        SitumeiHyoji = ItijiData(L, 14)
                        ' These go into Single. A value that cannot convert leaves the earlier
                        ' value, 0 on first use, because of the error handling set above.
                        X1 = ItijiData(L, 12)
                        ' Y1 is negated at the label step to match the mirrored axis used for the
                        ' text.
                        Y1 = ItijiData(L, 13)
                    End If
                Next L
            Else
                ' Same corner collection as above, but over the drawing records, keeping only the
                ' rows that belong to the selection on the current floor.
                For L = 1 To LineCount ' 1統計用データ作成
                    ' A row counts only when column 9 equals SentakuTakakuYukaCount, column 8
                    ' equals Kaisu and column 0 is 500. The corner order is the order in which
                    ' these rows appear in CadData.
                    If CadData(L, 9) = SentakuTakakuYukaCount And CadData(L, 8) = Kaisu And CadData(L, 0) = 500 Then
                        ' Here cnt and L part ways. If rows 2, 7 and 9 are the only matches, cnt
                        ' becomes 1, 2 and 3 at L = 2, 7 and 9.
                        cnt += 1
                        ' Only matching rows advance cnt. The limit is therefore 30 matching rows,
                        ' however many rows CadData holds in total.
                        If cnt = 31 Then fnt.Dispose() : br.Dispose() : pn.Dispose() : Exit Sub
                        ' Column 1 gives x and column 2 gives y, as in the ItijiData branch.
                        For i = 1 To 2 ' 0:順番 1.-6000 2,3 帖 5:帖
                            ' Same Val and Int conversion as in the ItijiData branch, e.g. "-12.5"
                            ' gives -13.
                            AreaData(cnt, i) = Int(Val(CadData(L, i)))
                        Next i
                        ' As above, the first matching row alone sets Heyamei, SitumeiHyoji and
                        ' the label position.
                        If cnt = 1 Then
                            ' Taken from the first matching row, not from CadData row 1. In the
                            ' example above, row 2 supplies the name.
                            Heyamei = CadData(L, 5)
                            ' Compared with 1 at the label step, where a match hides the name.
                            SitumeiHyoji = CadData(L, 14)
                            ' Converted to Single as in the ItijiData branch. A value that fails
                            ' to convert leaves X1 at 0.
                            X1 = CadData(L, 12)
                            ' Together with X1 this gives the point the label is centred on, not a
                            ' corner of the polygon.
                            Y1 = CadData(L, 13)
                        End If
                    End If
                Next L
            End If


            ' With 0 to 2 corners there is no area to fill, so nothing is drawn. The room name is
            ' not shown either, since the label code sits inside this block, yet Heyamei and
            ' SitumeiHyoji have already been overwritten when cnt is 1 or 2.
            If cnt > 2 Then '3点以上なら
                ' Every branch below does the same thing for its own cnt: AreaData rows 1 to cnt
                ' go into aryPoints 0 to cnt - 1 in the same order. The Pt variables only carry
                ' each value across, and which Pt name a branch uses has no effect on the result.
                ' Exactly one branch runs, since cnt is between 3 and 30 here.
                If cnt = 3 Then
                    ' ReDim without Preserve resets every element to (0, 0). The size must be
                    ' exactly cnt - 1, or the spare (0, 0) elements would be drawn as extra
                    ' corners.
                    ReDim aryPoints(2)
                    ' If the conversion fails, Pt3 keeps its starting value (-2500, -500), and
                    ' that is what goes into aryPoints(0).
                    Pt3 = New Point(CInt(AreaData(1, 1)), CInt(AreaData(1, 2)))
                    ' Row 1 becomes aryPoints(0), the corner the outline starts from and returns
                    ' to.
                    aryPoints(0) = Pt3
                    ' When a conversion fails, the whole New Point statement is skipped, so both x
                    ' and y keep Pt2's start value (-1000, -3000) even if only one coordinate was
                    ' bad. For example, an x of 3000000000 is beyond Integer range and makes CInt
                    ' fail.
                    Pt2 = New Point(CInt(AreaData(2, 1)), CInt(AreaData(2, 2)))
                    aryPoints(1) = Pt2
                    ' Row 3, the last corner, falls back to (-3000, -3000) if its conversion
                    ' fails.
                    Pt1 = New Point(CInt(AreaData(3, 1)), CInt(AreaData(3, 2)))
                    aryPoints(2) = Pt1
                End If
                ' Four corners: rows 1 to 4 go into aryPoints 0 to 3. The corners are joined in
                ' row order, so rows given out of order produce a crossed outline rather than an
                ' error.
                If cnt = 4 Then
                    ' Four elements, indexes 0 to 3, one per corner with none to spare.
                    ReDim aryPoints(3)
                    ' If the AreaData write for this row failed, the cell still holds Nothing, and
                    ' CInt turns Nothing into 0 without an error. Such a coordinate therefore
                    ' becomes 0 rather than a start value.
                    Pt3 = New Point(CInt(AreaData(1, 1)), CInt(AreaData(1, 2)))
                    aryPoints(0) = Pt3
                    Pt2 = New Point(CInt(AreaData(2, 1)), CInt(AreaData(2, 2)))
                    aryPoints(1) = Pt2
                    Pt1 = New Point(CInt(AreaData(3, 1)), CInt(AreaData(3, 2)))
                    ' Row 3 goes through Pt1 here, matching the cnt - 1 rule.
                    aryPoints(2) = Pt1
                    ' Pt4 is still (0, 0) from its declaration, so a failed row 4 puts this corner
                    ' at the origin.
                    Pt4 = New Point(CInt(AreaData(4, 1)), CInt(AreaData(4, 2)))
                    aryPoints(3) = Pt4
                End If
                ' With cnt = 5, aryPoints(0) comes from row 1 through Pt4 and aryPoints(4) from
                ' row 5 through Pt5. Only the row number decides the position.
                If cnt = 5 Then
                    ' Five elements, indexes 0 to 4.
                    ReDim aryPoints(4)
                    Pt4 = New Point(CInt(AreaData(1, 1)), CInt(AreaData(1, 2)))
                    aryPoints(0) = Pt4
                    ' Row 2 goes through Pt3 here, since 5 - 3 = 2, so its fallback is (-2500,
                    ' -500).
                    Pt3 = New Point(CInt(AreaData(2, 1)), CInt(AreaData(2, 2)))
                    aryPoints(1) = Pt3
                    Pt2 = New Point(CInt(AreaData(3, 1)), CInt(AreaData(3, 2)))
                    aryPoints(2) = Pt2
                    Pt1 = New Point(CInt(AreaData(4, 1)), CInt(AreaData(4, 2)))
                    aryPoints(3) = Pt1
                    ' Row 5 is the last corner. A failed conversion leaves Pt5 at (0, 0).
                    Pt5 = New Point(CInt(AreaData(5, 1)), CInt(AreaData(5, 2)))
                    aryPoints(4) = Pt5
                End If
                ' Six corners: Pt5 down to Pt1 carry rows 1 to 5, and Pt6 carries row 6. If a
                ' conversion fails, rows 3, 4 and 5 fall back to (-2500, -500), (-1000, -3000) and
                ' (-3000, -3000), and rows 1, 2 and 6 fall back to (0, 0).
                If cnt = 6 Then
                    ReDim aryPoints(5)
                    Pt5 = New Point(CInt(AreaData(1, 1)), CInt(AreaData(1, 2)))
                    aryPoints(0) = Pt5
                    Pt4 = New Point(CInt(AreaData(2, 1)), CInt(AreaData(2, 2)))
                    aryPoints(1) = Pt4
                    Pt3 = New Point(CInt(AreaData(3, 1)), CInt(AreaData(3, 2)))
                    aryPoints(2) = Pt3
                    Pt2 = New Point(CInt(AreaData(4, 1)), CInt(AreaData(4, 2)))
                    aryPoints(3) = Pt2
                    Pt1 = New Point(CInt(AreaData(5, 1)), CInt(AreaData(5, 2)))
                    aryPoints(4) = Pt1
                    Pt6 = New Point(CInt(AreaData(6, 1)), CInt(AreaData(6, 2)))
                    aryPoints(5) = Pt6
                End If
                ' Seven corners go into aryPoints 0 to 6, with Pt6 holding row 1 and Pt7 holding
                ' row 7. The non-zero fallbacks sit on rows 4, 5 and 6, through Pt3, Pt2 and Pt1.
                If cnt = 7 Then
                    ReDim aryPoints(6)
                    Pt6 = New Point(CInt(AreaData(1, 1)), CInt(AreaData(1, 2)))
                    aryPoints(0) = Pt6
                    Pt5 = New Point(CInt(AreaData(2, 1)), CInt(AreaData(2, 2)))
                    aryPoints(1) = Pt5
                    Pt4 = New Point(CInt(AreaData(3, 1)), CInt(AreaData(3, 2)))
                    aryPoints(2) = Pt4
                    Pt3 = New Point(CInt(AreaData(4, 1)), CInt(AreaData(4, 2)))
                    aryPoints(3) = Pt3
                    Pt2 = New Point(CInt(AreaData(5, 1)), CInt(AreaData(5, 2)))
                    aryPoints(4) = Pt2
                    Pt1 = New Point(CInt(AreaData(6, 1)), CInt(AreaData(6, 2)))
                    aryPoints(5) = Pt1
                    Pt7 = New Point(CInt(AreaData(7, 1)), CInt(AreaData(7, 2)))
                    aryPoints(6) = Pt7
                End If
                ' Eight corners: Pt7 through Pt1 carry rows 1 to 7 and Pt8 carries the last. A
                ' failed row 5 gives (-2500, -500), row 6 gives (-1000, -3000), row 7 gives
                ' (-3000, -3000), and a failed row 8 puts that corner at the origin.
                If cnt = 8 Then
                    ReDim aryPoints(7)
                    Pt7 = New Point(CInt(AreaData(1, 1)), CInt(AreaData(1, 2)))
                    aryPoints(0) = Pt7
                    Pt6 = New Point(CInt(AreaData(2, 1)), CInt(AreaData(2, 2)))
                    aryPoints(1) = Pt6
                    Pt5 = New Point(CInt(AreaData(3, 1)), CInt(AreaData(3, 2)))
                    aryPoints(2) = Pt5
                    Pt4 = New Point(CInt(AreaData(4, 1)), CInt(AreaData(4, 2)))
                    aryPoints(3) = Pt4
                    Pt3 = New Point(CInt(AreaData(5, 1)), CInt(AreaData(5, 2)))
                    aryPoints(4) = Pt3
                    Pt2 = New Point(CInt(AreaData(6, 1)), CInt(AreaData(6, 2)))
                    aryPoints(5) = Pt2
                    Pt1 = New Point(CInt(AreaData(7, 1)), CInt(AreaData(7, 2)))
                    aryPoints(6) = Pt1
                    Pt8 = New Point(CInt(AreaData(8, 1)), CInt(AreaData(8, 2)))
                    aryPoints(7) = Pt8
                End If
                ' Nine corners. For example, row 4 goes through Pt5, since 9 - 4 = 5, and lands in
                ' aryPoints(3). Rows 6, 7 and 8 are the ones whose failed conversion leaves a
                ' non-zero start value.
                If cnt = 9 Then
                    ReDim aryPoints(8)
                    Pt8 = New Point(CInt(AreaData(1, 1)), CInt(AreaData(1, 2)))
                    aryPoints(0) = Pt8
                    Pt7 = New Point(CInt(AreaData(2, 1)), CInt(AreaData(2, 2)))
                    aryPoints(1) = Pt7
                    Pt6 = New Point(CInt(AreaData(3, 1)), CInt(AreaData(3, 2)))
                    aryPoints(2) = Pt6
                    Pt5 = New Point(CInt(AreaData(4, 1)), CInt(AreaData(4, 2)))
                    aryPoints(3) = Pt5
                    Pt4 = New Point(CInt(AreaData(5, 1)), CInt(AreaData(5, 2)))
                    aryPoints(4) = Pt4
                    Pt3 = New Point(CInt(AreaData(6, 1)), CInt(AreaData(6, 2)))
                    aryPoints(5) = Pt3
                    Pt2 = New Point(CInt(AreaData(7, 1)), CInt(AreaData(7, 2)))
                    aryPoints(6) = Pt2
                    Pt1 = New Point(CInt(AreaData(8, 1)), CInt(AreaData(8, 2)))
                    aryPoints(7) = Pt1
                    Pt9 = New Point(CInt(AreaData(9, 1)), CInt(AreaData(9, 2)))
                    aryPoints(8) = Pt9
                End If
                ' Ten corners: rows 1 to 10 go into aryPoints 0 to 9 through Pt9 down to Pt1 and
                ' then Pt10. A failed conversion on row 7, 8 or 9 leaves (-2500, -500), (-1000,
                ' -3000) or (-3000, -3000); on any other row it leaves (0, 0).
                If cnt = 10 Then
                    ReDim aryPoints(9)
                    Pt9 = New Point(CInt(AreaData(1, 1)), CInt(AreaData(1, 2)))
                    aryPoints(0) = Pt9
                    Pt8 = New Point(CInt(AreaData(2, 1)), CInt(AreaData(2, 2)))
                    aryPoints(1) = Pt8
                    Pt7 = New Point(CInt(AreaData(3, 1)), CInt(AreaData(3, 2)))
                    aryPoints(2) = Pt7
                    Pt6 = New Point(CInt(AreaData(4, 1)), CInt(AreaData(4, 2)))
                    aryPoints(3) = Pt6
                    Pt5 = New Point(CInt(AreaData(5, 1)), CInt(AreaData(5, 2)))
                    aryPoints(4) = Pt5
                    Pt4 = New Point(CInt(AreaData(6, 1)), CInt(AreaData(6, 2)))
                    aryPoints(5) = Pt4
                    Pt3 = New Point(CInt(AreaData(7, 1)), CInt(AreaData(7, 2)))
                    aryPoints(6) = Pt3
                    Pt2 = New Point(CInt(AreaData(8, 1)), CInt(AreaData(8, 2)))
                    aryPoints(7) = Pt2
                    Pt1 = New Point(CInt(AreaData(9, 1)), CInt(AreaData(9, 2)))
                    aryPoints(8) = Pt1
                    Pt10 = New Point(CInt(AreaData(10, 1)), CInt(AreaData(10, 2)))
                    aryPoints(9) = Pt10
                End If
                ' Eleven corners, with Pt10 holding row 1 and Pt11 holding row 11. The non-zero
                ' fallbacks fall on rows 8, 9 and 10.
                If cnt = 11 Then
                    ReDim aryPoints(10)
                    Pt10 = New Point(CInt(AreaData(1, 1)), CInt(AreaData(1, 2)))
                    aryPoints(0) = Pt10
                    Pt9 = New Point(CInt(AreaData(2, 1)), CInt(AreaData(2, 2)))
                    aryPoints(1) = Pt9
                    Pt8 = New Point(CInt(AreaData(3, 1)), CInt(AreaData(3, 2)))
                    aryPoints(2) = Pt8
                    Pt7 = New Point(CInt(AreaData(4, 1)), CInt(AreaData(4, 2)))
                    aryPoints(3) = Pt7
                    Pt6 = New Point(CInt(AreaData(5, 1)), CInt(AreaData(5, 2)))
                    aryPoints(4) = Pt6
                    Pt5 = New Point(CInt(AreaData(6, 1)), CInt(AreaData(6, 2)))
                    aryPoints(5) = Pt5
                    Pt4 = New Point(CInt(AreaData(7, 1)), CInt(AreaData(7, 2)))
                    aryPoints(6) = Pt4
                    Pt3 = New Point(CInt(AreaData(8, 1)), CInt(AreaData(8, 2)))
                    aryPoints(7) = Pt3
                    Pt2 = New Point(CInt(AreaData(9, 1)), CInt(AreaData(9, 2)))
                    aryPoints(8) = Pt2
                    Pt1 = New Point(CInt(AreaData(10, 1)), CInt(AreaData(10, 2)))
                    aryPoints(9) = Pt1
                    Pt11 = New Point(CInt(AreaData(11, 1)), CInt(AreaData(11, 2)))
                    aryPoints(10) = Pt11
                End If
                ' Twelve corners go into aryPoints 0 to 11. For example, row 5 passes through Pt7
                ' (12 - 5 = 7) into aryPoints(4). Rows 9, 10 and 11 use Pt3, Pt2 and Pt1.
                If cnt = 12 Then
                    ReDim aryPoints(11)
                    Pt11 = New Point(CInt(AreaData(1, 1)), CInt(AreaData(1, 2)))
                    aryPoints(0) = Pt11
                    Pt10 = New Point(CInt(AreaData(2, 1)), CInt(AreaData(2, 2)))
                    aryPoints(1) = Pt10
                    Pt9 = New Point(CInt(AreaData(3, 1)), CInt(AreaData(3, 2)))
                    aryPoints(2) = Pt9
                    Pt8 = New Point(CInt(AreaData(4, 1)), CInt(AreaData(4, 2)))
                    aryPoints(3) = Pt8
                    Pt7 = New Point(CInt(AreaData(5, 1)), CInt(AreaData(5, 2)))
                    aryPoints(4) = Pt7
                    Pt6 = New Point(CInt(AreaData(6, 1)), CInt(AreaData(6, 2)))
                    aryPoints(5) = Pt6
                    Pt5 = New Point(CInt(AreaData(7, 1)), CInt(AreaData(7, 2)))
                    aryPoints(6) = Pt5
                    Pt4 = New Point(CInt(AreaData(8, 1)), CInt(AreaData(8, 2)))
                    aryPoints(7) = Pt4
                    Pt3 = New Point(CInt(AreaData(9, 1)), CInt(AreaData(9, 2)))
                    aryPoints(8) = Pt3
                    Pt2 = New Point(CInt(AreaData(10, 1)), CInt(AreaData(10, 2)))
                    aryPoints(9) = Pt2
                    Pt1 = New Point(CInt(AreaData(11, 1)), CInt(AreaData(11, 2)))
                    aryPoints(10) = Pt1
                    Pt12 = New Point(CInt(AreaData(12, 1)), CInt(AreaData(12, 2)))
                    aryPoints(11) = Pt12
                End If
                ' Thirteen corners: Pt12 down to Pt1 carry rows 1 to 12, and Pt13 carries row 13.
                ' Only rows 10, 11 and 12 can fall back to a start value other than (0, 0).
                If cnt = 13 Then
                    ReDim aryPoints(12)
                    Pt12 = New Point(CInt(AreaData(1, 1)), CInt(AreaData(1, 2)))
                    aryPoints(0) = Pt12
                    Pt11 = New Point(CInt(AreaData(2, 1)), CInt(AreaData(2, 2)))
                    aryPoints(1) = Pt11
                    Pt10 = New Point(CInt(AreaData(3, 1)), CInt(AreaData(3, 2)))
                    aryPoints(2) = Pt10
                    Pt9 = New Point(CInt(AreaData(4, 1)), CInt(AreaData(4, 2)))
                    aryPoints(3) = Pt9
                    Pt8 = New Point(CInt(AreaData(5, 1)), CInt(AreaData(5, 2)))
                    aryPoints(4) = Pt8
                    Pt7 = New Point(CInt(AreaData(6, 1)), CInt(AreaData(6, 2)))
                    aryPoints(5) = Pt7
                    Pt6 = New Point(CInt(AreaData(7, 1)), CInt(AreaData(7, 2)))
                    aryPoints(6) = Pt6
                    Pt5 = New Point(CInt(AreaData(8, 1)), CInt(AreaData(8, 2)))
                    aryPoints(7) = Pt5
                    Pt4 = New Point(CInt(AreaData(9, 1)), CInt(AreaData(9, 2)))
                    aryPoints(8) = Pt4
                    Pt3 = New Point(CInt(AreaData(10, 1)), CInt(AreaData(10, 2)))
                    aryPoints(9) = Pt3
                    Pt2 = New Point(CInt(AreaData(11, 1)), CInt(AreaData(11, 2)))
                    aryPoints(10) = Pt2
                    Pt1 = New Point(CInt(AreaData(12, 1)), CInt(AreaData(12, 2)))
                    aryPoints(11) = Pt1
                    Pt13 = New Point(CInt(AreaData(13, 1)), CInt(AreaData(13, 2)))
                    aryPoints(12) = Pt13
                End If
                ' Fourteen corners go into aryPoints 0 to 13, with Pt13 for row 1 and Pt14 for row
                ' 14. Rows 11, 12 and 13 pass through Pt3, Pt2 and Pt1.
                If cnt = 14 Then
                    ReDim aryPoints(13)
                    Pt13 = New Point(CInt(AreaData(1, 1)), CInt(AreaData(1, 2)))
                    aryPoints(0) = Pt13
                    Pt12 = New Point(CInt(AreaData(2, 1)), CInt(AreaData(2, 2)))
                    aryPoints(1) = Pt12
                    Pt11 = New Point(CInt(AreaData(3, 1)), CInt(AreaData(3, 2)))
                    aryPoints(2) = Pt11
                    Pt10 = New Point(CInt(AreaData(4, 1)), CInt(AreaData(4, 2)))
                    aryPoints(3) = Pt10
                    Pt9 = New Point(CInt(AreaData(5, 1)), CInt(AreaData(5, 2)))
                    aryPoints(4) = Pt9
                    Pt8 = New Point(CInt(AreaData(6, 1)), CInt(AreaData(6, 2)))
                    aryPoints(5) = Pt8
                    Pt7 = New Point(CInt(AreaData(7, 1)), CInt(AreaData(7, 2)))
                    aryPoints(6) = Pt7
                    Pt6 = New Point(CInt(AreaData(8, 1)), CInt(AreaData(8, 2)))
                    aryPoints(7) = Pt6
                    Pt5 = New Point(CInt(AreaData(9, 1)), CInt(AreaData(9, 2)))
                    aryPoints(8) = Pt5
                    Pt4 = New Point(CInt(AreaData(10, 1)), CInt(AreaData(10, 2)))
                    aryPoints(9) = Pt4
                    Pt3 = New Point(CInt(AreaData(11, 1)), CInt(AreaData(11, 2)))
                    aryPoints(10) = Pt3
                    Pt2 = New Point(CInt(AreaData(12, 1)), CInt(AreaData(12, 2)))
                    aryPoints(11) = Pt2
                    Pt1 = New Point(CInt(AreaData(13, 1)), CInt(AreaData(13, 2)))
                    aryPoints(12) = Pt1
                    Pt14 = New Point(CInt(AreaData(14, 1)), CInt(AreaData(14, 2)))
                    aryPoints(13) = Pt14
                End If
                ' Fifteen corners. Row 8 goes through Pt7 (15 - 8 = 7) into aryPoints(7). A failed
                ' conversion on row 12, 13 or 14 leaves (-2500, -500), (-1000, -3000) or (-3000,
                ' -3000).
                If cnt = 15 Then
                    ReDim aryPoints(14)
                    Pt14 = New Point(CInt(AreaData(1, 1)), CInt(AreaData(1, 2)))
                    aryPoints(0) = Pt14
                    Pt13 = New Point(CInt(AreaData(2, 1)), CInt(AreaData(2, 2)))
                    aryPoints(1) = Pt13
                    Pt12 = New Point(CInt(AreaData(3, 1)), CInt(AreaData(3, 2)))
                    aryPoints(2) = Pt12
                    Pt11 = New Point(CInt(AreaData(4, 1)), CInt(AreaData(4, 2)))
                    aryPoints(3) = Pt11
                    Pt10 = New Point(CInt(AreaData(5, 1)), CInt(AreaData(5, 2)))
                    aryPoints(4) = Pt10
                    Pt9 = New Point(CInt(AreaData(6, 1)), CInt(AreaData(6, 2)))
                    aryPoints(5) = Pt9
                    Pt8 = New Point(CInt(AreaData(7, 1)), CInt(AreaData(7, 2)))
                    aryPoints(6) = Pt8
                    Pt7 = New Point(CInt(AreaData(8, 1)), CInt(AreaData(8, 2)))
                    aryPoints(7) = Pt7
                    Pt6 = New Point(CInt(AreaData(9, 1)), CInt(AreaData(9, 2)))
                    aryPoints(8) = Pt6
                    Pt5 = New Point(CInt(AreaData(10, 1)), CInt(AreaData(10, 2)))
                    aryPoints(9) = Pt5
                    Pt4 = New Point(CInt(AreaData(11, 1)), CInt(AreaData(11, 2)))
                    aryPoints(10) = Pt4
                    Pt3 = New Point(CInt(AreaData(12, 1)), CInt(AreaData(12, 2)))
                    aryPoints(11) = Pt3
                    Pt2 = New Point(CInt(AreaData(13, 1)), CInt(AreaData(13, 2)))
                    aryPoints(12) = Pt2
                    Pt1 = New Point(CInt(AreaData(14, 1)), CInt(AreaData(14, 2)))
                    aryPoints(13) = Pt1
                    Pt15 = New Point(CInt(AreaData(15, 1)), CInt(AreaData(15, 2)))
                    aryPoints(14) = Pt15
                End If
                ' Sixteen corners go into aryPoints 0 to 15, with Pt15 carrying row 1 and Pt16
                ' carrying the last row. Rows 13, 14 and 15 are the ones that use Pt3 to Pt1.
                If cnt = 16 Then
                    ReDim aryPoints(15)
                    Pt15 = New Point(CInt(AreaData(1, 1)), CInt(AreaData(1, 2)))
                    aryPoints(0) = Pt15
                    Pt14 = New Point(CInt(AreaData(2, 1)), CInt(AreaData(2, 2)))
                    aryPoints(1) = Pt14
                    Pt13 = New Point(CInt(AreaData(3, 1)), CInt(AreaData(3, 2)))
                    aryPoints(2) = Pt13
                    Pt12 = New Point(CInt(AreaData(4, 1)), CInt(AreaData(4, 2)))
                    aryPoints(3) = Pt12
                    Pt11 = New Point(CInt(AreaData(5, 1)), CInt(AreaData(5, 2)))
                    aryPoints(4) = Pt11
                    Pt10 = New Point(CInt(AreaData(6, 1)), CInt(AreaData(6, 2)))
                    aryPoints(5) = Pt10
                    Pt9 = New Point(CInt(AreaData(7, 1)), CInt(AreaData(7, 2)))
                    aryPoints(6) = Pt9
                    Pt8 = New Point(CInt(AreaData(8, 1)), CInt(AreaData(8, 2)))
                    aryPoints(7) = Pt8
                    Pt7 = New Point(CInt(AreaData(9, 1)), CInt(AreaData(9, 2)))
                    aryPoints(8) = Pt7
                    Pt6 = New Point(CInt(AreaData(10, 1)), CInt(AreaData(10, 2)))
                    aryPoints(9) = Pt6
                    Pt5 = New Point(CInt(AreaData(11, 1)), CInt(AreaData(11, 2)))
                    aryPoints(10) = Pt5
                    Pt4 = New Point(CInt(AreaData(12, 1)), CInt(AreaData(12, 2)))
                    aryPoints(11) = Pt4
                    Pt3 = New Point(CInt(AreaData(13, 1)), CInt(AreaData(13, 2)))
                    aryPoints(12) = Pt3
                    Pt2 = New Point(CInt(AreaData(14, 1)), CInt(AreaData(14, 2)))
                    aryPoints(13) = Pt2
                    Pt1 = New Point(CInt(AreaData(15, 1)), CInt(AreaData(15, 2)))
                    aryPoints(14) = Pt1
                    Pt16 = New Point(CInt(AreaData(16, 1)), CInt(AreaData(16, 2)))
                    aryPoints(15) = Pt16
                End If
                ' Seventeen corners: Pt16 down to Pt1 carry rows 1 to 16, and Pt17 carries row 17.
                ' A failed conversion on any row except 14, 15 and 16 puts that corner at (0, 0).
                If cnt = 17 Then
                    ReDim aryPoints(16)
                    Pt16 = New Point(CInt(AreaData(1, 1)), CInt(AreaData(1, 2)))
                    aryPoints(0) = Pt16
                    Pt15 = New Point(CInt(AreaData(2, 1)), CInt(AreaData(2, 2)))
                    aryPoints(1) = Pt15
                    Pt14 = New Point(CInt(AreaData(3, 1)), CInt(AreaData(3, 2)))
                    aryPoints(2) = Pt14
                    Pt13 = New Point(CInt(AreaData(4, 1)), CInt(AreaData(4, 2)))
                    aryPoints(3) = Pt13
                    Pt12 = New Point(CInt(AreaData(5, 1)), CInt(AreaData(5, 2)))
                    aryPoints(4) = Pt12
                    Pt11 = New Point(CInt(AreaData(6, 1)), CInt(AreaData(6, 2)))
                    aryPoints(5) = Pt11
                    Pt10 = New Point(CInt(AreaData(7, 1)), CInt(AreaData(7, 2)))
                    aryPoints(6) = Pt10
                    Pt9 = New Point(CInt(AreaData(8, 1)), CInt(AreaData(8, 2)))
                    aryPoints(7) = Pt9
                    Pt8 = New Point(CInt(AreaData(9, 1)), CInt(AreaData(9, 2)))
                    aryPoints(8) = Pt8
                    Pt7 = New Point(CInt(AreaData(10, 1)), CInt(AreaData(10, 2)))
                    aryPoints(9) = Pt7
                    Pt6 = New Point(CInt(AreaData(11, 1)), CInt(AreaData(11, 2)))
                    aryPoints(10) = Pt6
                    Pt5 = New Point(CInt(AreaData(12, 1)), CInt(AreaData(12, 2)))
                    aryPoints(11) = Pt5
                    Pt4 = New Point(CInt(AreaData(13, 1)), CInt(AreaData(13, 2)))
                    aryPoints(12) = Pt4
                    Pt3 = New Point(CInt(AreaData(14, 1)), CInt(AreaData(14, 2)))
                    aryPoints(13) = Pt3
                    Pt2 = New Point(CInt(AreaData(15, 1)), CInt(AreaData(15, 2)))
                    aryPoints(14) = Pt2
                    Pt1 = New Point(CInt(AreaData(16, 1)), CInt(AreaData(16, 2)))
                    aryPoints(15) = Pt1
                    Pt17 = New Point(CInt(AreaData(17, 1)), CInt(AreaData(17, 2)))
                    aryPoints(16) = Pt17
                End If
                ' Eighteen corners go into aryPoints 0 to 17. For example, row 10 passes through
                ' Pt8 (18 - 10 = 8) into aryPoints(9). Rows 15, 16 and 17 use Pt3, Pt2 and Pt1.
                If cnt = 18 Then
                    ReDim aryPoints(17)
                    Pt17 = New Point(CInt(AreaData(1, 1)), CInt(AreaData(1, 2)))
                    aryPoints(0) = Pt17
                    Pt16 = New Point(CInt(AreaData(2, 1)), CInt(AreaData(2, 2)))
                    aryPoints(1) = Pt16
                    Pt15 = New Point(CInt(AreaData(3, 1)), CInt(AreaData(3, 2)))
                    aryPoints(2) = Pt15
                    Pt14 = New Point(CInt(AreaData(4, 1)), CInt(AreaData(4, 2)))
                    aryPoints(3) = Pt14
                    Pt13 = New Point(CInt(AreaData(5, 1)), CInt(AreaData(5, 2)))
                    aryPoints(4) = Pt13
                    Pt12 = New Point(CInt(AreaData(6, 1)), CInt(AreaData(6, 2)))
                    aryPoints(5) = Pt12
                    Pt11 = New Point(CInt(AreaData(7, 1)), CInt(AreaData(7, 2)))
                    aryPoints(6) = Pt11
                    Pt10 = New Point(CInt(AreaData(8, 1)), CInt(AreaData(8, 2)))
                    aryPoints(7) = Pt10
                    Pt9 = New Point(CInt(AreaData(9, 1)), CInt(AreaData(9, 2)))
                    aryPoints(8) = Pt9
                    Pt8 = New Point(CInt(AreaData(10, 1)), CInt(AreaData(10, 2)))
                    aryPoints(9) = Pt8
                    Pt7 = New Point(CInt(AreaData(11, 1)), CInt(AreaData(11, 2)))
                    aryPoints(10) = Pt7
                    Pt6 = New Point(CInt(AreaData(12, 1)), CInt(AreaData(12, 2)))
                    aryPoints(11) = Pt6
                    Pt5 = New Point(CInt(AreaData(13, 1)), CInt(AreaData(13, 2)))
                    aryPoints(12) = Pt5
                    Pt4 = New Point(CInt(AreaData(14, 1)), CInt(AreaData(14, 2)))
                    aryPoints(13) = Pt4
                    Pt3 = New Point(CInt(AreaData(15, 1)), CInt(AreaData(15, 2)))
                    aryPoints(14) = Pt3
                    Pt2 = New Point(CInt(AreaData(16, 1)), CInt(AreaData(16, 2)))
                    aryPoints(15) = Pt2
                    Pt1 = New Point(CInt(AreaData(17, 1)), CInt(AreaData(17, 2)))
                    aryPoints(16) = Pt1
                    Pt18 = New Point(CInt(AreaData(18, 1)), CInt(AreaData(18, 2)))
                    aryPoints(17) = Pt18
                End If
                ' Nineteen corners, with Pt18 for row 1 and Pt19 for row 19. Rows 16, 17 and 18
                ' fall back to the non-zero start values if their conversion fails.
                If cnt = 19 Then
                    ReDim aryPoints(18)
                    Pt18 = New Point(CInt(AreaData(1, 1)), CInt(AreaData(1, 2)))
                    aryPoints(0) = Pt18
                    Pt17 = New Point(CInt(AreaData(2, 1)), CInt(AreaData(2, 2)))
                    aryPoints(1) = Pt17
                    Pt16 = New Point(CInt(AreaData(3, 1)), CInt(AreaData(3, 2)))
                    aryPoints(2) = Pt16
                    Pt15 = New Point(CInt(AreaData(4, 1)), CInt(AreaData(4, 2)))
                    aryPoints(3) = Pt15
                    Pt14 = New Point(CInt(AreaData(5, 1)), CInt(AreaData(5, 2)))
                    aryPoints(4) = Pt14
                    Pt13 = New Point(CInt(AreaData(6, 1)), CInt(AreaData(6, 2)))
                    aryPoints(5) = Pt13
                    Pt12 = New Point(CInt(AreaData(7, 1)), CInt(AreaData(7, 2)))
                    aryPoints(6) = Pt12
                    Pt11 = New Point(CInt(AreaData(8, 1)), CInt(AreaData(8, 2)))
                    aryPoints(7) = Pt11
                    Pt10 = New Point(CInt(AreaData(9, 1)), CInt(AreaData(9, 2)))
                    aryPoints(8) = Pt10
                    Pt9 = New Point(CInt(AreaData(10, 1)), CInt(AreaData(10, 2)))
                    aryPoints(9) = Pt9
                    Pt8 = New Point(CInt(AreaData(11, 1)), CInt(AreaData(11, 2)))
                    aryPoints(10) = Pt8
                    Pt7 = New Point(CInt(AreaData(12, 1)), CInt(AreaData(12, 2)))
                    aryPoints(11) = Pt7
                    Pt6 = New Point(CInt(AreaData(13, 1)), CInt(AreaData(13, 2)))
                    aryPoints(12) = Pt6
                    Pt5 = New Point(CInt(AreaData(14, 1)), CInt(AreaData(14, 2)))
                    aryPoints(13) = Pt5
                    Pt4 = New Point(CInt(AreaData(15, 1)), CInt(AreaData(15, 2)))
                    aryPoints(14) = Pt4
                    Pt3 = New Point(CInt(AreaData(16, 1)), CInt(AreaData(16, 2)))
                    aryPoints(15) = Pt3
                    Pt2 = New Point(CInt(AreaData(17, 1)), CInt(AreaData(17, 2)))
                    aryPoints(16) = Pt2
                    Pt1 = New Point(CInt(AreaData(18, 1)), CInt(AreaData(18, 2)))
                    aryPoints(17) = Pt1
                    Pt19 = New Point(CInt(AreaData(19, 1)), CInt(AreaData(19, 2)))
                    aryPoints(18) = Pt19
                End If
                ' Twenty corners go into aryPoints 0 to 19: Pt19 through Pt1 carry rows 1 to 19,
                ' and Pt20 carries row 20. The non-zero fallbacks sit on rows 17, 18 and 19.
                If cnt = 20 Then
                    ReDim aryPoints(19)
                    Pt19 = New Point(CInt(AreaData(1, 1)), CInt(AreaData(1, 2)))
                    aryPoints(0) = Pt19
                    Pt18 = New Point(CInt(AreaData(2, 1)), CInt(AreaData(2, 2)))
                    aryPoints(1) = Pt18
                    Pt17 = New Point(CInt(AreaData(3, 1)), CInt(AreaData(3, 2)))
                    aryPoints(2) = Pt17
                    Pt16 = New Point(CInt(AreaData(4, 1)), CInt(AreaData(4, 2)))
                    aryPoints(3) = Pt16
                    Pt15 = New Point(CInt(AreaData(5, 1)), CInt(AreaData(5, 2)))
                    aryPoints(4) = Pt15
                    Pt14 = New Point(CInt(AreaData(6, 1)), CInt(AreaData(6, 2)))
                    aryPoints(5) = Pt14
                    Pt13 = New Point(CInt(AreaData(7, 1)), CInt(AreaData(7, 2)))
                    aryPoints(6) = Pt13
                    Pt12 = New Point(CInt(AreaData(8, 1)), CInt(AreaData(8, 2)))
                    aryPoints(7) = Pt12
                    Pt11 = New Point(CInt(AreaData(9, 1)), CInt(AreaData(9, 2)))
                    aryPoints(8) = Pt11
                    Pt10 = New Point(CInt(AreaData(10, 1)), CInt(AreaData(10, 2)))
                    aryPoints(9) = Pt10
                    Pt9 = New Point(CInt(AreaData(11, 1)), CInt(AreaData(11, 2)))
                    aryPoints(10) = Pt9
                    Pt8 = New Point(CInt(AreaData(12, 1)), CInt(AreaData(12, 2)))
                    aryPoints(11) = Pt8
                    Pt7 = New Point(CInt(AreaData(13, 1)), CInt(AreaData(13, 2)))
                    aryPoints(12) = Pt7
                    Pt6 = New Point(CInt(AreaData(14, 1)), CInt(AreaData(14, 2)))
                    aryPoints(13) = Pt6
                    Pt5 = New Point(CInt(AreaData(15, 1)), CInt(AreaData(15, 2)))
                    aryPoints(14) = Pt5
                    Pt4 = New Point(CInt(AreaData(16, 1)), CInt(AreaData(16, 2)))
                    aryPoints(15) = Pt4
                    Pt3 = New Point(CInt(AreaData(17, 1)), CInt(AreaData(17, 2)))
                    aryPoints(16) = Pt3
                    Pt2 = New Point(CInt(AreaData(18, 1)), CInt(AreaData(18, 2)))
                    aryPoints(17) = Pt2
                    Pt1 = New Point(CInt(AreaData(19, 1)), CInt(AreaData(19, 2)))
                    aryPoints(18) = Pt1
                    Pt20 = New Point(CInt(AreaData(20, 1)), CInt(AreaData(20, 2)))
                    aryPoints(19) = Pt20
                End If
                ' Twenty-one corners. Row 11 goes through Pt10 (21 - 11 = 10) into aryPoints(10).
                ' Rows 18, 19 and 20 use Pt3, Pt2 and Pt1.
                If cnt = 21 Then
                    ReDim aryPoints(20)
                    Pt20 = New Point(CInt(AreaData(1, 1)), CInt(AreaData(1, 2)))
                    aryPoints(0) = Pt20
                    Pt19 = New Point(CInt(AreaData(2, 1)), CInt(AreaData(2, 2)))
                    aryPoints(1) = Pt19
                    Pt18 = New Point(CInt(AreaData(3, 1)), CInt(AreaData(3, 2)))
                    aryPoints(2) = Pt18
                    Pt17 = New Point(CInt(AreaData(4, 1)), CInt(AreaData(4, 2)))
                    aryPoints(3) = Pt17
                    Pt16 = New Point(CInt(AreaData(5, 1)), CInt(AreaData(5, 2)))
                    aryPoints(4) = Pt16
                    Pt15 = New Point(CInt(AreaData(6, 1)), CInt(AreaData(6, 2)))
                    aryPoints(5) = Pt15
                    Pt14 = New Point(CInt(AreaData(7, 1)), CInt(AreaData(7, 2)))
                    aryPoints(6) = Pt14
                    Pt13 = New Point(CInt(AreaData(8, 1)), CInt(AreaData(8, 2)))
                    aryPoints(7) = Pt13
                    Pt12 = New Point(CInt(AreaData(9, 1)), CInt(AreaData(9, 2)))
                    aryPoints(8) = Pt12
                    Pt11 = New Point(CInt(AreaData(10, 1)), CInt(AreaData(10, 2)))
                    aryPoints(9) = Pt11
                    Pt10 = New Point(CInt(AreaData(11, 1)), CInt(AreaData(11, 2)))
                    aryPoints(10) = Pt10
                    Pt9 = New Point(CInt(AreaData(12, 1)), CInt(AreaData(12, 2)))
                    aryPoints(11) = Pt9
                    Pt8 = New Point(CInt(AreaData(13, 1)), CInt(AreaData(13, 2)))
                    aryPoints(12) = Pt8
                    Pt7 = New Point(CInt(AreaData(14, 1)), CInt(AreaData(14, 2)))
                    aryPoints(13) = Pt7
                    Pt6 = New Point(CInt(AreaData(15, 1)), CInt(AreaData(15, 2)))
                    aryPoints(14) = Pt6
                    Pt5 = New Point(CInt(AreaData(16, 1)), CInt(AreaData(16, 2)))
                    aryPoints(15) = Pt5
                    Pt4 = New Point(CInt(AreaData(17, 1)), CInt(AreaData(17, 2)))
                    aryPoints(16) = Pt4
                    Pt3 = New Point(CInt(AreaData(18, 1)), CInt(AreaData(18, 2)))
                    aryPoints(17) = Pt3
                    Pt2 = New Point(CInt(AreaData(19, 1)), CInt(AreaData(19, 2)))
                    aryPoints(18) = Pt2
                    Pt1 = New Point(CInt(AreaData(20, 1)), CInt(AreaData(20, 2)))
                    aryPoints(19) = Pt1
                    Pt21 = New Point(CInt(AreaData(21, 1)), CInt(AreaData(21, 2)))
                    aryPoints(20) = Pt21
                End If
                ' Twenty-two corners go into aryPoints 0 to 21, with Pt21 holding row 1 and Pt22
                ' holding row 22. Only rows 19, 20 and 21 can fall back to a start value other
                ' than (0, 0).
                If cnt = 22 Then
                    ReDim aryPoints(21)
                    Pt21 = New Point(CInt(AreaData(1, 1)), CInt(AreaData(1, 2)))
                    aryPoints(0) = Pt21
                    Pt20 = New Point(CInt(AreaData(2, 1)), CInt(AreaData(2, 2)))
                    aryPoints(1) = Pt20
                    Pt19 = New Point(CInt(AreaData(3, 1)), CInt(AreaData(3, 2)))
                    aryPoints(2) = Pt19
                    Pt18 = New Point(CInt(AreaData(4, 1)), CInt(AreaData(4, 2)))
                    aryPoints(3) = Pt18
                    Pt17 = New Point(CInt(AreaData(5, 1)), CInt(AreaData(5, 2)))
                    aryPoints(4) = Pt17
                    Pt16 = New Point(CInt(AreaData(6, 1)), CInt(AreaData(6, 2)))
                    aryPoints(5) = Pt16
                    Pt15 = New Point(CInt(AreaData(7, 1)), CInt(AreaData(7, 2)))
                    aryPoints(6) = Pt15
                    Pt14 = New Point(CInt(AreaData(8, 1)), CInt(AreaData(8, 2)))
                    aryPoints(7) = Pt14
                    Pt13 = New Point(CInt(AreaData(9, 1)), CInt(AreaData(9, 2)))
                    aryPoints(8) = Pt13
                    Pt12 = New Point(CInt(AreaData(10, 1)), CInt(AreaData(10, 2)))
                    aryPoints(9) = Pt12
                    Pt11 = New Point(CInt(AreaData(11, 1)), CInt(AreaData(11, 2)))
                    aryPoints(10) = Pt11
                    Pt10 = New Point(CInt(AreaData(12, 1)), CInt(AreaData(12, 2)))
                    aryPoints(11) = Pt10
                    Pt9 = New Point(CInt(AreaData(13, 1)), CInt(AreaData(13, 2)))
                    aryPoints(12) = Pt9
                    Pt8 = New Point(CInt(AreaData(14, 1)), CInt(AreaData(14, 2)))
                    aryPoints(13) = Pt8
                    Pt7 = New Point(CInt(AreaData(15, 1)), CInt(AreaData(15, 2)))
                    aryPoints(14) = Pt7
                    Pt6 = New Point(CInt(AreaData(16, 1)), CInt(AreaData(16, 2)))
                    aryPoints(15) = Pt6
                    Pt5 = New Point(CInt(AreaData(17, 1)), CInt(AreaData(17, 2)))
                    aryPoints(16) = Pt5
                    Pt4 = New Point(CInt(AreaData(18, 1)), CInt(AreaData(18, 2)))
                    aryPoints(17) = Pt4
                    Pt3 = New Point(CInt(AreaData(19, 1)), CInt(AreaData(19, 2)))
                    aryPoints(18) = Pt3
                    Pt2 = New Point(CInt(AreaData(20, 1)), CInt(AreaData(20, 2)))
                    aryPoints(19) = Pt2
                    Pt1 = New Point(CInt(AreaData(21, 1)), CInt(AreaData(21, 2)))
                    aryPoints(20) = Pt1
                    Pt22 = New Point(CInt(AreaData(22, 1)), CInt(AreaData(22, 2)))
                    aryPoints(21) = Pt22
                End If
                ' Twenty-three corners: Pt22 down to Pt1 carry rows 1 to 22, and Pt23 carries the
                ' last. A failed row 20 gives (-2500, -500), row 21 gives (-1000, -3000) and row
                ' 22 gives (-3000, -3000).
                If cnt = 23 Then
                    ReDim aryPoints(22)
                    Pt22 = New Point(CInt(AreaData(1, 1)), CInt(AreaData(1, 2)))
                    aryPoints(0) = Pt22
                    Pt21 = New Point(CInt(AreaData(2, 1)), CInt(AreaData(2, 2)))
                    aryPoints(1) = Pt21
                    Pt20 = New Point(CInt(AreaData(3, 1)), CInt(AreaData(3, 2)))
                    aryPoints(2) = Pt20
                    Pt19 = New Point(CInt(AreaData(4, 1)), CInt(AreaData(4, 2)))
                    aryPoints(3) = Pt19
                    Pt18 = New Point(CInt(AreaData(5, 1)), CInt(AreaData(5, 2)))
                    aryPoints(4) = Pt18
                    Pt17 = New Point(CInt(AreaData(6, 1)), CInt(AreaData(6, 2)))
                    aryPoints(5) = Pt17
                    Pt16 = New Point(CInt(AreaData(7, 1)), CInt(AreaData(7, 2)))
                    aryPoints(6) = Pt16
                    Pt15 = New Point(CInt(AreaData(8, 1)), CInt(AreaData(8, 2)))
                    aryPoints(7) = Pt15
                    Pt14 = New Point(CInt(AreaData(9, 1)), CInt(AreaData(9, 2)))
                    aryPoints(8) = Pt14
                    Pt13 = New Point(CInt(AreaData(10, 1)), CInt(AreaData(10, 2)))
                    aryPoints(9) = Pt13
                    Pt12 = New Point(CInt(AreaData(11, 1)), CInt(AreaData(11, 2)))
                    aryPoints(10) = Pt12
                    Pt11 = New Point(CInt(AreaData(12, 1)), CInt(AreaData(12, 2)))
                    aryPoints(11) = Pt11
                    Pt10 = New Point(CInt(AreaData(13, 1)), CInt(AreaData(13, 2)))
                    aryPoints(12) = Pt10
                    Pt9 = New Point(CInt(AreaData(14, 1)), CInt(AreaData(14, 2)))
                    aryPoints(13) = Pt9
                    Pt8 = New Point(CInt(AreaData(15, 1)), CInt(AreaData(15, 2)))
                    aryPoints(14) = Pt8
                    Pt7 = New Point(CInt(AreaData(16, 1)), CInt(AreaData(16, 2)))
                    aryPoints(15) = Pt7
                    Pt6 = New Point(CInt(AreaData(17, 1)), CInt(AreaData(17, 2)))
                    aryPoints(16) = Pt6
                    Pt5 = New Point(CInt(AreaData(18, 1)), CInt(AreaData(18, 2)))
                    aryPoints(17) = Pt5
                    Pt4 = New Point(CInt(AreaData(19, 1)), CInt(AreaData(19, 2)))
                    aryPoints(18) = Pt4
                    Pt3 = New Point(CInt(AreaData(20, 1)), CInt(AreaData(20, 2)))
                    aryPoints(19) = Pt3
                    Pt2 = New Point(CInt(AreaData(21, 1)), CInt(AreaData(21, 2)))
                    aryPoints(20) = Pt2
                    Pt1 = New Point(CInt(AreaData(22, 1)), CInt(AreaData(22, 2)))
                    aryPoints(21) = Pt1
                    Pt23 = New Point(CInt(AreaData(23, 1)), CInt(AreaData(23, 2)))
                    aryPoints(22) = Pt23
                End If
                ' Twenty-four corners go into aryPoints 0 to 23. For example, row 12 passes
                ' through Pt12 (24 - 12 = 12) into aryPoints(11). Rows 21, 22 and 23 use Pt3, Pt2
                ' and Pt1.
                If cnt = 24 Then
                    ReDim aryPoints(23)
                    Pt23 = New Point(CInt(AreaData(1, 1)), CInt(AreaData(1, 2)))
                    aryPoints(0) = Pt23
                    Pt22 = New Point(CInt(AreaData(2, 1)), CInt(AreaData(2, 2)))
                    aryPoints(1) = Pt22
                    Pt21 = New Point(CInt(AreaData(3, 1)), CInt(AreaData(3, 2)))
                    aryPoints(2) = Pt21
                    Pt20 = New Point(CInt(AreaData(4, 1)), CInt(AreaData(4, 2)))
                    aryPoints(3) = Pt20
                    Pt19 = New Point(CInt(AreaData(5, 1)), CInt(AreaData(5, 2)))
                    aryPoints(4) = Pt19
                    Pt18 = New Point(CInt(AreaData(6, 1)), CInt(AreaData(6, 2)))
                    aryPoints(5) = Pt18
                    Pt17 = New Point(CInt(AreaData(7, 1)), CInt(AreaData(7, 2)))
                    aryPoints(6) = Pt17
                    Pt16 = New Point(CInt(AreaData(8, 1)), CInt(AreaData(8, 2)))
                    aryPoints(7) = Pt16
                    Pt15 = New Point(CInt(AreaData(9, 1)), CInt(AreaData(9, 2)))
                    aryPoints(8) = Pt15
                    Pt14 = New Point(CInt(AreaData(10, 1)), CInt(AreaData(10, 2)))
                    aryPoints(9) = Pt14
                    Pt13 = New Point(CInt(AreaData(11, 1)), CInt(AreaData(11, 2)))
                    aryPoints(10) = Pt13
                    Pt12 = New Point(CInt(AreaData(12, 1)), CInt(AreaData(12, 2)))
                    aryPoints(11) = Pt12
                    Pt11 = New Point(CInt(AreaData(13, 1)), CInt(AreaData(13, 2)))
                    aryPoints(12) = Pt11
                    Pt10 = New Point(CInt(AreaData(14, 1)), CInt(AreaData(14, 2)))
                    aryPoints(13) = Pt10
                    Pt9 = New Point(CInt(AreaData(15, 1)), CInt(AreaData(15, 2)))
                    aryPoints(14) = Pt9
                    Pt8 = New Point(CInt(AreaData(16, 1)), CInt(AreaData(16, 2)))
                    aryPoints(15) = Pt8
                    Pt7 = New Point(CInt(AreaData(17, 1)), CInt(AreaData(17, 2)))
                    aryPoints(16) = Pt7
                    Pt6 = New Point(CInt(AreaData(18, 1)), CInt(AreaData(18, 2)))
                    aryPoints(17) = Pt6
                    Pt5 = New Point(CInt(AreaData(19, 1)), CInt(AreaData(19, 2)))
                    aryPoints(18) = Pt5
                    Pt4 = New Point(CInt(AreaData(20, 1)), CInt(AreaData(20, 2)))
                    aryPoints(19) = Pt4
                    Pt3 = New Point(CInt(AreaData(21, 1)), CInt(AreaData(21, 2)))
                    aryPoints(20) = Pt3
                    Pt2 = New Point(CInt(AreaData(22, 1)), CInt(AreaData(22, 2)))
                    aryPoints(21) = Pt2
                    Pt1 = New Point(CInt(AreaData(23, 1)), CInt(AreaData(23, 2)))
                    aryPoints(22) = Pt1
                    Pt24 = New Point(CInt(AreaData(24, 1)), CInt(AreaData(24, 2)))
                    aryPoints(23) = Pt24
                End If
                ' Twenty-five corners, with Pt24 for row 1 and Pt25 for row 25. Rows 22, 23 and 24
                ' are the ones whose fallback is not (0, 0).
                If cnt = 25 Then
                    ReDim aryPoints(24)
                    Pt24 = New Point(CInt(AreaData(1, 1)), CInt(AreaData(1, 2)))
                    aryPoints(0) = Pt24
                    Pt23 = New Point(CInt(AreaData(2, 1)), CInt(AreaData(2, 2)))
                    aryPoints(1) = Pt23
                    Pt22 = New Point(CInt(AreaData(3, 1)), CInt(AreaData(3, 2)))
                    aryPoints(2) = Pt22
                    Pt21 = New Point(CInt(AreaData(4, 1)), CInt(AreaData(4, 2)))
                    aryPoints(3) = Pt21
                    Pt20 = New Point(CInt(AreaData(5, 1)), CInt(AreaData(5, 2)))
                    aryPoints(4) = Pt20
                    Pt19 = New Point(CInt(AreaData(6, 1)), CInt(AreaData(6, 2)))
                    aryPoints(5) = Pt19
                    Pt18 = New Point(CInt(AreaData(7, 1)), CInt(AreaData(7, 2)))
                    aryPoints(6) = Pt18
                    Pt17 = New Point(CInt(AreaData(8, 1)), CInt(AreaData(8, 2)))
                    aryPoints(7) = Pt17
                    Pt16 = New Point(CInt(AreaData(9, 1)), CInt(AreaData(9, 2)))
                    aryPoints(8) = Pt16
                    Pt15 = New Point(CInt(AreaData(10, 1)), CInt(AreaData(10, 2)))
                    aryPoints(9) = Pt15
                    Pt14 = New Point(CInt(AreaData(11, 1)), CInt(AreaData(11, 2)))
                    aryPoints(10) = Pt14
                    Pt13 = New Point(CInt(AreaData(12, 1)), CInt(AreaData(12, 2)))
                    aryPoints(11) = Pt13
                    Pt12 = New Point(CInt(AreaData(13, 1)), CInt(AreaData(13, 2)))
                    aryPoints(12) = Pt12
                    Pt11 = New Point(CInt(AreaData(14, 1)), CInt(AreaData(14, 2)))
                    aryPoints(13) = Pt11
                    Pt10 = New Point(CInt(AreaData(15, 1)), CInt(AreaData(15, 2)))
                    aryPoints(14) = Pt10
                    Pt9 = New Point(CInt(AreaData(16, 1)), CInt(AreaData(16, 2)))
                    aryPoints(15) = Pt9
                    Pt8 = New Point(CInt(AreaData(17, 1)), CInt(AreaData(17, 2)))
                    aryPoints(16) = Pt8
                    Pt7 = New Point(CInt(AreaData(18, 1)), CInt(AreaData(18, 2)))
                    aryPoints(17) = Pt7
                    Pt6 = New Point(CInt(AreaData(19, 1)), CInt(AreaData(19, 2)))
                    aryPoints(18) = Pt6
                    Pt5 = New Point(CInt(AreaData(20, 1)), CInt(AreaData(20, 2)))
                    aryPoints(19) = Pt5
                    Pt4 = New Point(CInt(AreaData(21, 1)), CInt(AreaData(21, 2)))
                    aryPoints(20) = Pt4
                    Pt3 = New Point(CInt(AreaData(22, 1)), CInt(AreaData(22, 2)))
                    aryPoints(21) = Pt3
                    Pt2 = New Point(CInt(AreaData(23, 1)), CInt(AreaData(23, 2)))
                    aryPoints(22) = Pt2
                    Pt1 = New Point(CInt(AreaData(24, 1)), CInt(AreaData(24, 2)))
                    aryPoints(23) = Pt1
                    Pt25 = New Point(CInt(AreaData(25, 1)), CInt(AreaData(25, 2)))
                    aryPoints(24) = Pt25
                End If
                ' Twenty-six corners go into aryPoints 0 to 25: Pt25 through Pt1 carry rows 1 to
                ' 25, and Pt26 carries row 26. The non-zero fallbacks fall on rows 23, 24 and 25.
                If cnt = 26 Then
                    ReDim aryPoints(25)
                    Pt25 = New Point(CInt(AreaData(1, 1)), CInt(AreaData(1, 2)))
                    aryPoints(0) = Pt25
                    Pt24 = New Point(CInt(AreaData(2, 1)), CInt(AreaData(2, 2)))
                    aryPoints(1) = Pt24
                    Pt23 = New Point(CInt(AreaData(3, 1)), CInt(AreaData(3, 2)))
                    aryPoints(2) = Pt23
                    Pt22 = New Point(CInt(AreaData(4, 1)), CInt(AreaData(4, 2)))
                    aryPoints(3) = Pt22
                    Pt21 = New Point(CInt(AreaData(5, 1)), CInt(AreaData(5, 2)))
                    aryPoints(4) = Pt21
                    Pt20 = New Point(CInt(AreaData(6, 1)), CInt(AreaData(6, 2)))
                    aryPoints(5) = Pt20
                    Pt19 = New Point(CInt(AreaData(7, 1)), CInt(AreaData(7, 2)))
                    aryPoints(6) = Pt19
                    Pt18 = New Point(CInt(AreaData(8, 1)), CInt(AreaData(8, 2)))
                    aryPoints(7) = Pt18
                    Pt17 = New Point(CInt(AreaData(9, 1)), CInt(AreaData(9, 2)))
                    aryPoints(8) = Pt17
                    Pt16 = New Point(CInt(AreaData(10, 1)), CInt(AreaData(10, 2)))
                    aryPoints(9) = Pt16
                    Pt15 = New Point(CInt(AreaData(11, 1)), CInt(AreaData(11, 2)))
                    aryPoints(10) = Pt15
                    Pt14 = New Point(CInt(AreaData(12, 1)), CInt(AreaData(12, 2)))
                    aryPoints(11) = Pt14
                    Pt13 = New Point(CInt(AreaData(13, 1)), CInt(AreaData(13, 2)))
                    aryPoints(12) = Pt13
                    Pt12 = New Point(CInt(AreaData(14, 1)), CInt(AreaData(14, 2)))
                    aryPoints(13) = Pt12
                    Pt11 = New Point(CInt(AreaData(15, 1)), CInt(AreaData(15, 2)))
                    aryPoints(14) = Pt11
                    Pt10 = New Point(CInt(AreaData(16, 1)), CInt(AreaData(16, 2)))
                    aryPoints(15) = Pt10
                    Pt9 = New Point(CInt(AreaData(17, 1)), CInt(AreaData(17, 2)))
                    aryPoints(16) = Pt9
                    Pt8 = New Point(CInt(AreaData(18, 1)), CInt(AreaData(18, 2)))
                    aryPoints(17) = Pt8
                    Pt7 = New Point(CInt(AreaData(19, 1)), CInt(AreaData(19, 2)))
                    aryPoints(18) = Pt7
                    Pt6 = New Point(CInt(AreaData(20, 1)), CInt(AreaData(20, 2)))
                    aryPoints(19) = Pt6
                    Pt5 = New Point(CInt(AreaData(21, 1)), CInt(AreaData(21, 2)))
                    aryPoints(20) = Pt5
                    Pt4 = New Point(CInt(AreaData(22, 1)), CInt(AreaData(22, 2)))
                    aryPoints(21) = Pt4
                    Pt3 = New Point(CInt(AreaData(23, 1)), CInt(AreaData(23, 2)))
                    aryPoints(22) = Pt3
                    Pt2 = New Point(CInt(AreaData(24, 1)), CInt(AreaData(24, 2)))
                    aryPoints(23) = Pt2
                    Pt1 = New Point(CInt(AreaData(25, 1)), CInt(AreaData(25, 2)))
                    aryPoints(24) = Pt1
                    Pt26 = New Point(CInt(AreaData(26, 1)), CInt(AreaData(26, 2)))
                    aryPoints(25) = Pt26
                End If
                ' Twenty-seven corners. Row 20 goes through Pt7 (27 - 20 = 7) into aryPoints(19).
                ' Rows 24, 25 and 26 use Pt3, Pt2 and Pt1.
                If cnt = 27 Then
                    ReDim aryPoints(26)
                    Pt26 = New Point(CInt(AreaData(1, 1)), CInt(AreaData(1, 2)))
                    aryPoints(0) = Pt26
                    Pt25 = New Point(CInt(AreaData(2, 1)), CInt(AreaData(2, 2)))
                    aryPoints(1) = Pt25
                    Pt24 = New Point(CInt(AreaData(3, 1)), CInt(AreaData(3, 2)))
                    aryPoints(2) = Pt24
                    Pt23 = New Point(CInt(AreaData(4, 1)), CInt(AreaData(4, 2)))
                    aryPoints(3) = Pt23
                    Pt22 = New Point(CInt(AreaData(5, 1)), CInt(AreaData(5, 2)))
                    aryPoints(4) = Pt22
                    Pt21 = New Point(CInt(AreaData(6, 1)), CInt(AreaData(6, 2)))
                    aryPoints(5) = Pt21
                    Pt20 = New Point(CInt(AreaData(7, 1)), CInt(AreaData(7, 2)))
                    aryPoints(6) = Pt20
                    Pt19 = New Point(CInt(AreaData(8, 1)), CInt(AreaData(8, 2)))
                    aryPoints(7) = Pt19
                    Pt18 = New Point(CInt(AreaData(9, 1)), CInt(AreaData(9, 2)))
                    aryPoints(8) = Pt18
                    Pt17 = New Point(CInt(AreaData(10, 1)), CInt(AreaData(10, 2)))
                    aryPoints(9) = Pt17
                    Pt16 = New Point(CInt(AreaData(11, 1)), CInt(AreaData(11, 2)))
                    aryPoints(10) = Pt16
                    Pt15 = New Point(CInt(AreaData(12, 1)), CInt(AreaData(12, 2)))
                    aryPoints(11) = Pt15
                    Pt14 = New Point(CInt(AreaData(13, 1)), CInt(AreaData(13, 2)))
                    aryPoints(12) = Pt14
                    Pt13 = New Point(CInt(AreaData(14, 1)), CInt(AreaData(14, 2)))
                    aryPoints(13) = Pt13
                    Pt12 = New Point(CInt(AreaData(15, 1)), CInt(AreaData(15, 2)))
                    aryPoints(14) = Pt12
                    Pt11 = New Point(CInt(AreaData(16, 1)), CInt(AreaData(16, 2)))
                    aryPoints(15) = Pt11
                    Pt10 = New Point(CInt(AreaData(17, 1)), CInt(AreaData(17, 2)))
                    aryPoints(16) = Pt10
                    Pt9 = New Point(CInt(AreaData(18, 1)), CInt(AreaData(18, 2)))
                    aryPoints(17) = Pt9
                    Pt8 = New Point(CInt(AreaData(19, 1)), CInt(AreaData(19, 2)))
                    aryPoints(18) = Pt8
                    Pt7 = New Point(CInt(AreaData(20, 1)), CInt(AreaData(20, 2)))
                    aryPoints(19) = Pt7
                    Pt6 = New Point(CInt(AreaData(21, 1)), CInt(AreaData(21, 2)))
                    aryPoints(20) = Pt6
                    Pt5 = New Point(CInt(AreaData(22, 1)), CInt(AreaData(22, 2)))
                    aryPoints(21) = Pt5
                    Pt4 = New Point(CInt(AreaData(23, 1)), CInt(AreaData(23, 2)))
                    aryPoints(22) = Pt4
                    Pt3 = New Point(CInt(AreaData(24, 1)), CInt(AreaData(24, 2)))
                    aryPoints(23) = Pt3
                    Pt2 = New Point(CInt(AreaData(25, 1)), CInt(AreaData(25, 2)))
                    aryPoints(24) = Pt2
                    Pt1 = New Point(CInt(AreaData(26, 1)), CInt(AreaData(26, 2)))
                    aryPoints(25) = Pt1
                    Pt27 = New Point(CInt(AreaData(27, 1)), CInt(AreaData(27, 2)))
                    aryPoints(26) = Pt27
                End If
                ' Twenty-eight corners go into aryPoints 0 to 27, with Pt27 holding row 1 and Pt28
                ' holding row 28. Only rows 25, 26 and 27 can fall back to a start value other
                ' than (0, 0).
                If cnt = 28 Then
                    ReDim aryPoints(27)
                    Pt27 = New Point(CInt(AreaData(1, 1)), CInt(AreaData(1, 2)))
                    aryPoints(0) = Pt27
                    Pt26 = New Point(CInt(AreaData(2, 1)), CInt(AreaData(2, 2)))
                    aryPoints(1) = Pt26
                    Pt25 = New Point(CInt(AreaData(3, 1)), CInt(AreaData(3, 2)))
                    aryPoints(2) = Pt25
                    Pt24 = New Point(CInt(AreaData(4, 1)), CInt(AreaData(4, 2)))
                    aryPoints(3) = Pt24
                    Pt23 = New Point(CInt(AreaData(5, 1)), CInt(AreaData(5, 2)))
                    aryPoints(4) = Pt23
                    Pt22 = New Point(CInt(AreaData(6, 1)), CInt(AreaData(6, 2)))
                    aryPoints(5) = Pt22
                    Pt21 = New Point(CInt(AreaData(7, 1)), CInt(AreaData(7, 2)))
                    aryPoints(6) = Pt21
                    Pt20 = New Point(CInt(AreaData(8, 1)), CInt(AreaData(8, 2)))
                    aryPoints(7) = Pt20
                    Pt19 = New Point(CInt(AreaData(9, 1)), CInt(AreaData(9, 2)))
                    aryPoints(8) = Pt19
                    Pt18 = New Point(CInt(AreaData(10, 1)), CInt(AreaData(10, 2)))
                    aryPoints(9) = Pt18
                    Pt17 = New Point(CInt(AreaData(11, 1)), CInt(AreaData(11, 2)))
                    aryPoints(10) = Pt17
                    Pt16 = New Point(CInt(AreaData(12, 1)), CInt(AreaData(12, 2)))
                    aryPoints(11) = Pt16
                    Pt15 = New Point(CInt(AreaData(13, 1)), CInt(AreaData(13, 2)))
                    aryPoints(12) = Pt15
                    Pt14 = New Point(CInt(AreaData(14, 1)), CInt(AreaData(14, 2)))
                    aryPoints(13) = Pt14
                    Pt13 = New Point(CInt(AreaData(15, 1)), CInt(AreaData(15, 2)))
                    aryPoints(14) = Pt13
                    Pt12 = New Point(CInt(AreaData(16, 1)), CInt(AreaData(16, 2)))
                    aryPoints(15) = Pt12
                    Pt11 = New Point(CInt(AreaData(17, 1)), CInt(AreaData(17, 2)))
                    aryPoints(16) = Pt11
                    Pt10 = New Point(CInt(AreaData(18, 1)), CInt(AreaData(18, 2)))
                    aryPoints(17) = Pt10
                    Pt9 = New Point(CInt(AreaData(19, 1)), CInt(AreaData(19, 2)))
                    aryPoints(18) = Pt9
                    Pt8 = New Point(CInt(AreaData(20, 1)), CInt(AreaData(20, 2)))
                    aryPoints(19) = Pt8
                    Pt7 = New Point(CInt(AreaData(21, 1)), CInt(AreaData(21, 2)))
                    aryPoints(20) = Pt7
                    Pt6 = New Point(CInt(AreaData(22, 1)), CInt(AreaData(22, 2)))
                    aryPoints(21) = Pt6
                    Pt5 = New Point(CInt(AreaData(23, 1)), CInt(AreaData(23, 2)))
                    aryPoints(22) = Pt5
                    Pt4 = New Point(CInt(AreaData(24, 1)), CInt(AreaData(24, 2)))
                    aryPoints(23) = Pt4
                    Pt3 = New Point(CInt(AreaData(25, 1)), CInt(AreaData(25, 2)))
                    aryPoints(24) = Pt3
                    Pt2 = New Point(CInt(AreaData(26, 1)), CInt(AreaData(26, 2)))
                    aryPoints(25) = Pt2
                    Pt1 = New Point(CInt(AreaData(27, 1)), CInt(AreaData(27, 2)))
                    aryPoints(26) = Pt1
                    Pt28 = New Point(CInt(AreaData(28, 1)), CInt(AreaData(28, 2)))
                    aryPoints(27) = Pt28
                End If
                ' Twenty-nine corners: Pt28 down to Pt1 carry rows 1 to 28, and Pt29 carries row
                ' 29. A failed row 26 gives (-2500, -500), row 27 gives (-1000, -3000) and row 28
                ' gives (-3000, -3000).
                If cnt = 29 Then
                    ReDim aryPoints(28)
                    Pt28 = New Point(CInt(AreaData(1, 1)), CInt(AreaData(1, 2)))
                    aryPoints(0) = Pt28
                    Pt27 = New Point(CInt(AreaData(2, 1)), CInt(AreaData(2, 2)))
                    aryPoints(1) = Pt27
                    Pt26 = New Point(CInt(AreaData(3, 1)), CInt(AreaData(3, 2)))
                    aryPoints(2) = Pt26
                    Pt25 = New Point(CInt(AreaData(4, 1)), CInt(AreaData(4, 2)))
                    aryPoints(3) = Pt25
                    Pt24 = New Point(CInt(AreaData(5, 1)), CInt(AreaData(5, 2)))
                    aryPoints(4) = Pt24
                    Pt23 = New Point(CInt(AreaData(6, 1)), CInt(AreaData(6, 2)))
                    aryPoints(5) = Pt23
                    Pt22 = New Point(CInt(AreaData(7, 1)), CInt(AreaData(7, 2)))
                    aryPoints(6) = Pt22
                    Pt21 = New Point(CInt(AreaData(8, 1)), CInt(AreaData(8, 2)))
                    aryPoints(7) = Pt21
                    Pt20 = New Point(CInt(AreaData(9, 1)), CInt(AreaData(9, 2)))
                    aryPoints(8) = Pt20
                    Pt19 = New Point(CInt(AreaData(10, 1)), CInt(AreaData(10, 2)))
                    aryPoints(9) = Pt19
                    Pt18 = New Point(CInt(AreaData(11, 1)), CInt(AreaData(11, 2)))
                    aryPoints(10) = Pt18
                    Pt17 = New Point(CInt(AreaData(12, 1)), CInt(AreaData(12, 2)))
                    aryPoints(11) = Pt17
                    Pt16 = New Point(CInt(AreaData(13, 1)), CInt(AreaData(13, 2)))
                    aryPoints(12) = Pt16
                    Pt15 = New Point(CInt(AreaData(14, 1)), CInt(AreaData(14, 2)))
                    aryPoints(13) = Pt15
                    Pt14 = New Point(CInt(AreaData(15, 1)), CInt(AreaData(15, 2)))
                    aryPoints(14) = Pt14
                    Pt13 = New Point(CInt(AreaData(16, 1)), CInt(AreaData(16, 2)))
                    aryPoints(15) = Pt13
                    Pt12 = New Point(CInt(AreaData(17, 1)), CInt(AreaData(17, 2)))
                    aryPoints(16) = Pt12
                    Pt11 = New Point(CInt(AreaData(18, 1)), CInt(AreaData(18, 2)))
                    aryPoints(17) = Pt11
                    Pt10 = New Point(CInt(AreaData(19, 1)), CInt(AreaData(19, 2)))
                    aryPoints(18) = Pt10
                    Pt9 = New Point(CInt(AreaData(20, 1)), CInt(AreaData(20, 2)))
                    aryPoints(19) = Pt9
                    Pt8 = New Point(CInt(AreaData(21, 1)), CInt(AreaData(21, 2)))
                    aryPoints(20) = Pt8
                    Pt7 = New Point(CInt(AreaData(22, 1)), CInt(AreaData(22, 2)))
                    aryPoints(21) = Pt7
                    Pt6 = New Point(CInt(AreaData(23, 1)), CInt(AreaData(23, 2)))
                    aryPoints(22) = Pt6
                    Pt5 = New Point(CInt(AreaData(24, 1)), CInt(AreaData(24, 2)))
                    aryPoints(23) = Pt5
                    Pt4 = New Point(CInt(AreaData(25, 1)), CInt(AreaData(25, 2)))
                    aryPoints(24) = Pt4
                    Pt3 = New Point(CInt(AreaData(26, 1)), CInt(AreaData(26, 2)))
                    aryPoints(25) = Pt3
                    Pt2 = New Point(CInt(AreaData(27, 1)), CInt(AreaData(27, 2)))
                    aryPoints(26) = Pt2
                    Pt1 = New Point(CInt(AreaData(28, 1)), CInt(AreaData(28, 2)))
                    aryPoints(27) = Pt1
                    Pt29 = New Point(CInt(AreaData(29, 1)), CInt(AreaData(29, 2)))
                    aryPoints(28) = Pt29
                End If
                ' The largest case. No more than 30 corners can reach here, because a 31st makes
                ' the collecting loop exit first.
                If cnt = 30 Then
                    ' Thirty elements, indexes 0 to 29, the full capacity of AreaData rows 1 to
                    ' 30.
                    ReDim aryPoints(29)
                    ' Row 1 goes through Pt29 here. It has not been written earlier in this call,
                    ' so a failed conversion leaves (0, 0).
                    Pt29 = New Point(CInt(AreaData(1, 1)), CInt(AreaData(1, 2)))
                    aryPoints(0) = Pt29
                    Pt28 = New Point(CInt(AreaData(2, 1)), CInt(AreaData(2, 2)))
                    aryPoints(1) = Pt28
                    Pt27 = New Point(CInt(AreaData(3, 1)), CInt(AreaData(3, 2)))
                    aryPoints(2) = Pt27
                    Pt26 = New Point(CInt(AreaData(4, 1)), CInt(AreaData(4, 2)))
                    aryPoints(3) = Pt26
                    Pt25 = New Point(CInt(AreaData(5, 1)), CInt(AreaData(5, 2)))
                    aryPoints(4) = Pt25
                    Pt24 = New Point(CInt(AreaData(6, 1)), CInt(AreaData(6, 2)))
                    aryPoints(5) = Pt24
                    Pt23 = New Point(CInt(AreaData(7, 1)), CInt(AreaData(7, 2)))
                    aryPoints(6) = Pt23
                    Pt22 = New Point(CInt(AreaData(8, 1)), CInt(AreaData(8, 2)))
                    aryPoints(7) = Pt22
                    Pt21 = New Point(CInt(AreaData(9, 1)), CInt(AreaData(9, 2)))
                    aryPoints(8) = Pt21
                    Pt20 = New Point(CInt(AreaData(10, 1)), CInt(AreaData(10, 2)))
                    aryPoints(9) = Pt20
                    Pt19 = New Point(CInt(AreaData(11, 1)), CInt(AreaData(11, 2)))
                    aryPoints(10) = Pt19
                    Pt18 = New Point(CInt(AreaData(12, 1)), CInt(AreaData(12, 2)))
                    aryPoints(11) = Pt18
                    Pt17 = New Point(CInt(AreaData(13, 1)), CInt(AreaData(13, 2)))
                    aryPoints(12) = Pt17
                    Pt16 = New Point(CInt(AreaData(14, 1)), CInt(AreaData(14, 2)))
                    aryPoints(13) = Pt16
                    Pt15 = New Point(CInt(AreaData(15, 1)), CInt(AreaData(15, 2)))
                    aryPoints(14) = Pt15
                    Pt14 = New Point(CInt(AreaData(16, 1)), CInt(AreaData(16, 2)))
                    aryPoints(15) = Pt14
                    Pt13 = New Point(CInt(AreaData(17, 1)), CInt(AreaData(17, 2)))
                    aryPoints(16) = Pt13
                    Pt12 = New Point(CInt(AreaData(18, 1)), CInt(AreaData(18, 2)))
                    aryPoints(17) = Pt12
                    Pt11 = New Point(CInt(AreaData(19, 1)), CInt(AreaData(19, 2)))
                    aryPoints(18) = Pt11
                    Pt10 = New Point(CInt(AreaData(20, 1)), CInt(AreaData(20, 2)))
                    aryPoints(19) = Pt10
                    Pt9 = New Point(CInt(AreaData(21, 1)), CInt(AreaData(21, 2)))
                    aryPoints(20) = Pt9
                    Pt8 = New Point(CInt(AreaData(22, 1)), CInt(AreaData(22, 2)))
                    aryPoints(21) = Pt8
                    Pt7 = New Point(CInt(AreaData(23, 1)), CInt(AreaData(23, 2)))
                    aryPoints(22) = Pt7
                    Pt6 = New Point(CInt(AreaData(24, 1)), CInt(AreaData(24, 2)))
                    aryPoints(23) = Pt6
                    Pt5 = New Point(CInt(AreaData(25, 1)), CInt(AreaData(25, 2)))
                    aryPoints(24) = Pt5
                    Pt4 = New Point(CInt(AreaData(26, 1)), CInt(AreaData(26, 2)))
                    aryPoints(25) = Pt4
                    ' Pt3 carries row 27 here, so its fallback is (-2500, -500).
                    Pt3 = New Point(CInt(AreaData(27, 1)), CInt(AreaData(27, 2)))
                    aryPoints(26) = Pt3
                    ' Row 28 goes through Pt2, with fallback (-1000, -3000).
                    Pt2 = New Point(CInt(AreaData(28, 1)), CInt(AreaData(28, 2)))
                    aryPoints(27) = Pt2
                    ' Row 29 goes through Pt1, with fallback (-3000, -3000).
                    Pt1 = New Point(CInt(AreaData(29, 1)), CInt(AreaData(29, 2)))
                    aryPoints(28) = Pt1
                    ' Row 30, the last corner, is the only row Pt30 ever carries.
                    Pt30 = New Point(CInt(AreaData(30, 1)), CInt(AreaData(30, 2)))
                    aryPoints(29) = Pt30
                End If
                ' Winding mode fills every region with a non-zero winding number. A self-crossing
                ' outline whose loops run the same way is therefore filled solid, rather than
                ' showing the holes that Alternate mode would leave.
                g.FillPolygon(br, aryPoints, Drawing2D.FillMode.Winding)
                ' Drawn after the fill so the outline stays visible on top of it. DrawPolygon
                ' joins the last corner back to the first, so the data need not repeat the first
                ' corner.
                g.DrawPolygon(pn, aryPoints)
                'ウィザード選択時プレビュー用(選択部屋の面積の色を変える　上記)___________________


                If 部屋名表示ToolStripMenuItem.Checked = False Then fnt.Dispose() : br.Dispose() : pn.Dispose() : Exit Sub

                ' The label is skipped when the room-name menu item just above is unchecked, or
                ' when the first corner's column 14 value is 1. The polygon has already been drawn
                ' in either case.
                If SitumeiHyoji = 1 Then fnt.Dispose() : br.Dispose() : pn.Dispose() : Exit Sub

                ' The y axis is mirrored only for the text and mirrored back below. Between the
                ' two calls, drawing at -Y1 lands on Y1. Errors do not leave the method at this
                ' point, so the second call runs even if a step in between fails, and the
                ' transform ends as it began.
                g.ScaleTransform(1, -1)

                ' The text gets a new brush in the outline colour. The fill brush is not used
                ' again after this point.
                br.Dispose()
                ' This second brush is the one released by the Dispose at the end of the method
                ' once the label has been drawn.
                br = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                ' 3000 is the widest the measured layout may be. A name wider than that wraps in
                ' the measurement, and the reported height grows.
                fontRect = g.MeasureString(Heyamei, fnt, 3000, sfmt)
                ' Half the measured size is taken off so that the text box is centred on (X1, Y1).
                ' Math.Round with 0 digits rounds halves to even, e.g. a width of 801 gives 400.5,
                ' which rounds to 400, so PtX = X1 - 400.
                PtX = CSng(X1 - Math.Round((fontRect.Width / 2), 0))
                ' Negated because of the mirrored axis; e.g. Y1 = 2000 and a measured height of
                ' 250 give PtY = -2000 - 125 = -2125.
                PtY = CSng(-Y1 - Math.Round((fontRect.Height / 2), 0))
                ' PtX, PtY is the top-left corner of the text box, which is why the half sizes
                ' were taken off above.
                g.DrawString(Heyamei, fnt, br, PtX, PtY)

                ' Undoes the mirroring above; the two calls must stay paired.
                g.ScaleTransform(1, -1)


            End If
        End If
        ' Reached when LineCount or TakakuYukaCount is 0 or below, when cnt is 0 to 2, or after
        ' the label has been drawn. The early exits above dispose the same three objects
        ' themselves.
        fnt.Dispose()
        ' br is still the fill brush on the first two of those paths, and the label brush after a
        ' drawn label.
        br.Dispose()
        ' The pen is never replaced, so this releases the same object created at the start.
        pn.Dispose()
    End Sub


End Class
