Partial Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills each floor area of storey MMkai with a solid shade on g. It reads LineCount,
    ''' YukaGoseiCount, CadData, MMkai and Checkカラー印刷 from the form and assigns none of them. One
    ''' polygon is drawn for each area number that has 3 to 30 matching rows; any other area draws
    ''' nothing.
    ''' </summary>
    Private Sub 床剛性表示下塗り(ByVal g As Graphics)

        ' This is the corner buffer. The first index runs from 0 to 30 and the second from 0 to 4.
        ' Only rows 1 to 30 and columns 1 and 2 are used, with row k holding the x and y of the
        ' k-th corner. It has no element type, so each cell is an Object.
        Dim buf(30, 4)
        ' x indexes the two copied columns, and y is the CadData row under test.
        Dim x As Integer
        Dim y As Integer
        ' SS is the area number being gathered, and i counts its matching rows.
        Dim SS As Integer
        Dim i As Integer

        Dim pp As System.Drawing.SolidBrush
        ' points is the array passed to FillPolygon. points2 is rebuilt with ReDim for each area
        ' before points is set to it.
        Dim points() As Point
        ' p0, p1 and p2 are shared by all branches and are overwritten for each area.
        Dim p0 As Point
        Dim p1 As Point
        Dim p2 As Point
        Dim points2() As Point

        ReDim points2(2)
        p0 = New Point(-3000, -3000)
        points2(0) = p0
        p1 = New Point(-1000, -3000)
        points2(1) = p1
        p2 = New Point(-2500, -500)
        points2(2) = p2
        points = points2

        pp = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))
        pp.Dispose()

        ' Colour printing fills with RGB(245, 255, 255), a very pale cyan. RGB packs it as 245 +
        ' 255 × 256 + 255 × 65536 = 16777205, and FromOle unpacks that back to red 245, green 255
        ' and blue 255. Without colour the fill is plain white, which still covers anything
        ' beneath it inside the area.
        If Checkカラー印刷.Checked = True Then
            pp = New System.Drawing.SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))
        Else
            pp = New System.Drawing.SolidBrush(System.Drawing.Color.White)

        End If

        ' If either count is zero or negative, nothing is filled and g is left as it was. And
        ' evaluates both comparisons here.
        If LineCount > 0 And YukaGoseiCount > 0 Then

            ' Area numbers are taken to run from 1 to YukaGoseiCount. A row whose column 9 holds
            ' 0, a negative number or a value above YukaGoseiCount is never drawn. An area number
            ' with no rows on this storey gives i = 0 and is skipped.
            For SS = 1 To YukaGoseiCount


                ' i counts the matching rows of the current area and is also the buf row written
                ' next. It has to restart at 0 for each area, or the corners of the second area
                ' would be stored after those of the first, and the count would reach the limit
                ' early.
                i = 0

                ' Each area scans every row from 1 to LineCount, so the work is YukaGoseiCount
                ' times LineCount row tests. For example, 40 areas and 5000 rows give 200000
                ' tests. Row 0 of CadData is never read. The corners of one area need not be next
                ' to each other in CadData; only their order relative to each other matters.
                For y = 1 To LineCount

                    ' A row is a corner of area SS on this storey only when column 9 equals SS,
                    ' column 8 equals MMkai and column 0 holds 13. A row with any other value in
                    ' column 0 is never used as a corner, whatever its area number. And does not
                    ' short-circuit, so all three cells are read for every row.
                    If CadData(y, 9) = SS And CadData(y, 8) = MMkai And CadData(y, 0) = 13 Then
                        ' The count goes up before the limit check, so on the 31st match i is
                        ' already 31 when the check below sees it.
                        i = i + 1


                        ' Row 31 would be past the end of buf, whose first index runs only from 0
                        ' to 30. The loop therefore stops as soon as the 31st matching row is
                        ' counted, before anything is written for it. i is left at 31, and the
                        ' range test before the fill rejects that value. An area with 31 or more
                        ' matching rows is left with no fill at all; it is not cut down to its
                        ' first 30 corners. Rows after the 31st match are not read.
                        If i = 31 Then Exit For     '100414
                        ' Both coordinates of the counted row go into buf row i, which keeps the
                        ' corners in CadData order.
                        For x = 1 To 2
                            ' Only columns 1 and 2 are copied: column 1 becomes the x of the
                            ' corner and column 2 the y. Val reads the leading number in the cell
                            ' and gives 0 when there is none, so a blank or text cell puts the
                            ' corner at 0 on that axis instead of raising an error. Int then
                            ' rounds down toward negative infinity, so 12.7 becomes 12 and -2.5
                            ' becomes -3, not -2. buf is not cleared between areas. Rows above i
                            ' keep values from an earlier area, but they are never read.
                            buf(i, x) = Int(Val(CadData(y, x)))
                        Next x

                    End If

                Next y

                ' A fill needs at least three corners, so an area with zero, one or two matching
                ' rows on this storey is skipped without notice. The upper limit of 31 is the
                ' overflow mark left by the early exit in the scan. Inside this block i is always
                ' between 3 and 30, so exactly one of the branches below runs.
                If i > 2 And i < 31 Then

                    ' Every branch from here to 30 does the same thing for its own count. It makes
                    ' points2 hold exactly i points and copies buf rows 1 to i into slots 0 to
                    ' i-1, in the order the rows appear in CadData. For example, with i = 4, buf
                    ' row 1 goes to points2(0) and buf row 4 goes to points2(3). The local names
                    ' p0, p1, p01, p4 and so on do not follow the slot order, so go by the index
                    ' on points2. The outline is traced in CadData row order, so the rows of one
                    ' area have to list its corners in order around the edge, or the outline
                    ' crosses itself.
                    If i = 3 Then
                        ' An upper bound of 2 gives three slots, 0 to 2, which is the smallest
                        ' count the range test lets through.
                        ReDim points2(2)
                        ' The buf cells are Object values holding whole numbers, and they are
                        ' converted to Integer for the Point constructor. A coordinate outside the
                        ' Integer range raises OverflowException here and ends the whole routine,
                        ' so no later area is drawn either.
                        p2 = New Point((buf(1, 1)), (buf(1, 2)))
                        ' Slot 0 receives buf row 1, the first matching row in CadData.
                        points2(0) = p2
                        p1 = New Point((buf(2, 1)), (buf(2, 2)))
                        points2(1) = p1
                        p0 = New Point((buf(3, 1)), (buf(3, 2)))
                        points2(2) = p0
                        ' Arrays are references, so points now shares the array just built rather
                        ' than holding a copy of it. Each ReDim without Preserve makes a new
                        ' array, so building the next area never alters an array already handed to
                        ' FillPolygon.
                        points = points2

                    ElseIf i = 4 Then
                        ' An upper bound of 3 gives four slots, filled from buf rows 1 to 4.
                        ReDim points2(3)
                        p2 = New Point((buf(1, 1)), (buf(1, 2)))
                        points2(0) = p2
                        p1 = New Point((buf(2, 1)), (buf(2, 2)))
                        points2(1) = p1
                        p0 = New Point((buf(3, 1)), (buf(3, 2)))
                        points2(2) = p0
                        ' p3 and the higher corner names are declared inside their branch, so each
                        ' branch has its own copies. p0, p1 and p2 are the method-level variables,
                        ' and every area overwrites them.
                        Dim p3 As Point = New Point((buf(4, 1)), (buf(4, 2)))
                        points2(3) = p3
                        points = points2

                    ElseIf i = 5 Then
                        ' Five slots, 0 to 4. Here p01 is a new local that takes buf row 1, and
                        ' p0, p1 and p2 move down to rows 4, 3 and 2.
                        ReDim points2(4)
                        Dim p01 As Point = New Point((buf(1, 1)), (buf(1, 2)))
                        points2(0) = p01
                        p2 = New Point((buf(2, 1)), (buf(2, 2)))
                        points2(1) = p2
                        p1 = New Point((buf(3, 1)), (buf(3, 2)))
                        points2(2) = p1
                        p0 = New Point((buf(4, 1)), (buf(4, 2)))
                        points2(3) = p0
                        Dim p4 As Point = New Point((buf(5, 1)), (buf(5, 2)))
                        points2(4) = p4
                        points = points2
                    ElseIf i = 6 Then
                        ' Six slots, 0 to 5. buf row 6 goes through p5 into points2(5).
                        ReDim points2(5)
                        Dim p4 As Point = New Point((buf(1, 1)), (buf(1, 2)))
                        points2(0) = p4
                        Dim p01 As Point = New Point((buf(2, 1)), (buf(2, 2)))
                        points2(1) = p01
                        p2 = New Point((buf(3, 1)), (buf(3, 2)))
                        points2(2) = p2
                        p1 = New Point((buf(4, 1)), (buf(4, 2)))
                        points2(3) = p1
                        p0 = New Point((buf(5, 1)), (buf(5, 2)))
                        points2(4) = p0
                        Dim p5 As Point = New Point((buf(6, 1)), (buf(6, 2)))
                        points2(5) = p5
                        points = points2

                    ElseIf i = 7 Then
                        ' Seven slots, 0 to 6. buf row 7 goes through p6 into points2(6).
                        ReDim points2(6)
                        Dim p5 As Point = New Point((buf(1, 1)), (buf(1, 2)))
                        points2(0) = p5
                        Dim p4 As Point = New Point((buf(2, 1)), (buf(2, 2)))
                        points2(1) = p4
                        Dim p01 As Point = New Point((buf(3, 1)), (buf(3, 2)))
                        points2(2) = p01
                        p2 = New Point((buf(4, 1)), (buf(4, 2)))
                        points2(3) = p2
                        p1 = New Point((buf(5, 1)), (buf(5, 2)))
                        points2(4) = p1
                        p0 = New Point((buf(6, 1)), (buf(6, 2)))
                        points2(5) = p0
                        Dim p6 As Point = New Point((buf(7, 1)), (buf(7, 2)))
                        points2(6) = p6
                        points = points2
                    ElseIf i = 8 Then
                        ' Eight slots, 0 to 7. buf row 8 goes through p7 into points2(7).
                        ReDim points2(7)
                        Dim p6 As Point = New Point((buf(1, 1)), (buf(1, 2)))
                        points2(0) = p6
                        Dim p5 As Point = New Point((buf(2, 1)), (buf(2, 2)))
                        points2(1) = p5
                        Dim p4 As Point = New Point((buf(3, 1)), (buf(3, 2)))
                        points2(2) = p4
                        Dim p01 As Point = New Point((buf(4, 1)), (buf(4, 2)))
                        points2(3) = p01
                        p2 = New Point((buf(5, 1)), (buf(5, 2)))
                        points2(4) = p2
                        p1 = New Point((buf(6, 1)), (buf(6, 2)))
                        points2(5) = p1
                        p0 = New Point((buf(7, 1)), (buf(7, 2)))
                        points2(6) = p0
                        Dim p7 As Point = New Point((buf(8, 1)), (buf(8, 2)))
                        points2(7) = p7
                        points = points2
                    ElseIf i = 9 Then
                        ' Nine slots, 0 to 8. buf row 9 goes through p8 into points2(8).
                        ReDim points2(8)
                        Dim p7 As Point = New Point((buf(1, 1)), (buf(1, 2)))
                        points2(0) = p7
                        Dim p6 As Point = New Point((buf(2, 1)), (buf(2, 2)))
                        points2(1) = p6
                        Dim p5 As Point = New Point((buf(3, 1)), (buf(3, 2)))
                        points2(2) = p5
                        Dim p4 As Point = New Point((buf(4, 1)), (buf(4, 2)))
                        points2(3) = p4
                        Dim p01 As Point = New Point((buf(5, 1)), (buf(5, 2)))
                        points2(4) = p01
                        p2 = New Point((buf(6, 1)), (buf(6, 2)))
                        points2(5) = p2
                        p1 = New Point((buf(7, 1)), (buf(7, 2)))
                        points2(6) = p1
                        p0 = New Point((buf(8, 1)), (buf(8, 2)))
                        points2(7) = p0
                        Dim p8 As Point = New Point((buf(9, 1)), (buf(9, 2)))
                        points2(8) = p8
                        points = points2
                    ElseIf i = 10 Then
                        ' Ten slots, 0 to 9. buf row 10 goes through p9 into points2(9), and p0
                        ' holds row 9.
                        ReDim points2(9)
                        Dim p8 As Point = New Point((buf(1, 1)), (buf(1, 2)))
                        points2(0) = p8
                        Dim p7 As Point = New Point((buf(2, 1)), (buf(2, 2)))
                        points2(1) = p7
                        Dim p6 As Point = New Point((buf(3, 1)), (buf(3, 2)))
                        points2(2) = p6
                        Dim p5 As Point = New Point((buf(4, 1)), (buf(4, 2)))
                        points2(3) = p5
                        Dim p4 As Point = New Point((buf(5, 1)), (buf(5, 2)))
                        points2(4) = p4
                        Dim p01 As Point = New Point((buf(6, 1)), (buf(6, 2)))
                        points2(5) = p01
                        p2 = New Point((buf(7, 1)), (buf(7, 2)))
                        points2(6) = p2
                        p1 = New Point((buf(8, 1)), (buf(8, 2)))
                        points2(7) = p1
                        p0 = New Point((buf(9, 1)), (buf(9, 2)))
                        points2(8) = p0
                        Dim p9 As Point = New Point((buf(10, 1)), (buf(10, 2)))
                        points2(9) = p9
                        points = points2
                    ElseIf i = 11 Then
                        ' Eleven slots, 0 to 10. buf row 11 goes through p10 into points2(10).
                        ReDim points2(10)
                        Dim p9 As Point = New Point((buf(1, 1)), (buf(1, 2)))
                        points2(0) = p9
                        Dim p8 As Point = New Point((buf(2, 1)), (buf(2, 2)))
                        points2(1) = p8
                        Dim p7 As Point = New Point((buf(3, 1)), (buf(3, 2)))
                        points2(2) = p7
                        Dim p6 As Point = New Point((buf(4, 1)), (buf(4, 2)))
                        points2(3) = p6
                        Dim p5 As Point = New Point((buf(5, 1)), (buf(5, 2)))
                        points2(4) = p5
                        Dim p4 As Point = New Point((buf(6, 1)), (buf(6, 2)))
                        points2(5) = p4
                        Dim p01 As Point = New Point((buf(7, 1)), (buf(7, 2)))
                        points2(6) = p01
                        p2 = New Point((buf(8, 1)), (buf(8, 2)))
                        points2(7) = p2
                        p1 = New Point((buf(9, 1)), (buf(9, 2)))
                        points2(8) = p1
                        p0 = New Point((buf(10, 1)), (buf(10, 2)))
                        points2(9) = p0
                        Dim p10 As Point = New Point((buf(11, 1)), (buf(11, 2)))
                        points2(10) = p10
                        points = points2
                    ElseIf i = 12 Then
                        ' Twelve slots, 0 to 11. buf row 12 goes through p11 into points2(11).
                        ReDim points2(11)
                        Dim p10 As Point = New Point((buf(1, 1)), (buf(1, 2)))
                        points2(0) = p10
                        Dim p9 As Point = New Point((buf(2, 1)), (buf(2, 2)))
                        points2(1) = p9
                        Dim p8 As Point = New Point((buf(3, 1)), (buf(3, 2)))
                        points2(2) = p8
                        Dim p7 As Point = New Point((buf(4, 1)), (buf(4, 2)))
                        points2(3) = p7
                        Dim p6 As Point = New Point((buf(5, 1)), (buf(5, 2)))
                        points2(4) = p6
                        Dim p5 As Point = New Point((buf(6, 1)), (buf(6, 2)))
                        points2(5) = p5
                        Dim p4 As Point = New Point((buf(7, 1)), (buf(7, 2)))
                        points2(6) = p4
                        Dim p01 As Point = New Point((buf(8, 1)), (buf(8, 2)))
                        points2(7) = p01
                        p2 = New Point((buf(9, 1)), (buf(9, 2)))
                        points2(8) = p2
                        p1 = New Point((buf(10, 1)), (buf(10, 2)))
                        points2(9) = p1
                        p0 = New Point((buf(11, 1)), (buf(11, 2)))
                        points2(10) = p0
                        Dim p11 As Point = New Point((buf(12, 1)), (buf(12, 2)))
                        points2(11) = p11
                        points = points2
                    ElseIf i = 13 Then
                        ' Thirteen slots, 0 to 12. buf row 13 goes through p12 into points2(12).
                        ReDim points2(12)
                        Dim p11 As Point = New Point((buf(1, 1)), (buf(1, 2)))
                        points2(0) = p11
                        Dim p10 As Point = New Point((buf(2, 1)), (buf(2, 2)))
                        points2(1) = p10
                        Dim p9 As Point = New Point((buf(3, 1)), (buf(3, 2)))
                        points2(2) = p9
                        Dim p8 As Point = New Point((buf(4, 1)), (buf(4, 2)))
                        points2(3) = p8
                        Dim p7 As Point = New Point((buf(5, 1)), (buf(5, 2)))
                        points2(4) = p7
                        Dim p6 As Point = New Point((buf(6, 1)), (buf(6, 2)))
                        points2(5) = p6
                        Dim p5 As Point = New Point((buf(7, 1)), (buf(7, 2)))
                        points2(6) = p5
                        Dim p4 As Point = New Point((buf(8, 1)), (buf(8, 2)))
                        points2(7) = p4
                        Dim p01 As Point = New Point((buf(9, 1)), (buf(9, 2)))
                        points2(8) = p01
                        p2 = New Point((buf(10, 1)), (buf(10, 2)))
                        points2(9) = p2
                        p1 = New Point((buf(11, 1)), (buf(11, 2)))
                        points2(10) = p1
                        p0 = New Point((buf(12, 1)), (buf(12, 2)))
                        points2(11) = p0
                        Dim p12 As Point = New Point((buf(13, 1)), (buf(13, 2)))
                        points2(12) = p12
                        points = points2
                    ElseIf i = 14 Then
                        ' Fourteen slots, 0 to 13. buf row 14 goes through p13 into points2(13).
                        ReDim points2(13)
                        Dim p12 As Point = New Point((buf(1, 1)), (buf(1, 2)))
                        points2(0) = p12
                        Dim p11 As Point = New Point((buf(2, 1)), (buf(2, 2)))
                        points2(1) = p11
                        Dim p10 As Point = New Point((buf(3, 1)), (buf(3, 2)))
                        points2(2) = p10
                        Dim p9 As Point = New Point((buf(4, 1)), (buf(4, 2)))
                        points2(3) = p9
                        Dim p8 As Point = New Point((buf(5, 1)), (buf(5, 2)))
                        points2(4) = p8
                        Dim p7 As Point = New Point((buf(6, 1)), (buf(6, 2)))
                        points2(5) = p7
                        Dim p6 As Point = New Point((buf(7, 1)), (buf(7, 2)))
                        points2(6) = p6
                        Dim p5 As Point = New Point((buf(8, 1)), (buf(8, 2)))
                        points2(7) = p5
                        Dim p4 As Point = New Point((buf(9, 1)), (buf(9, 2)))
                        points2(8) = p4
                        Dim p01 As Point = New Point((buf(10, 1)), (buf(10, 2)))
                        points2(9) = p01
                        p2 = New Point((buf(11, 1)), (buf(11, 2)))
                        points2(10) = p2
                        p1 = New Point((buf(12, 1)), (buf(12, 2)))
                        points2(11) = p1
                        p0 = New Point((buf(13, 1)), (buf(13, 2)))
                        points2(12) = p0
                        Dim p13 As Point = New Point((buf(14, 1)), (buf(14, 2)))
                        points2(13) = p13
                        points = points2
                    ElseIf i = 15 Then
                        ' Fifteen slots, 0 to 14. buf row 15 goes through p14 into points2(14).
                        ReDim points2(14)
                        Dim p13 As Point = New Point((buf(1, 1)), (buf(1, 2)))
                        points2(0) = p13
                        Dim p12 As Point = New Point((buf(2, 1)), (buf(2, 2)))
                        points2(1) = p12
                        Dim p11 As Point = New Point((buf(3, 1)), (buf(3, 2)))
                        points2(2) = p11
                        Dim p10 As Point = New Point((buf(4, 1)), (buf(4, 2)))
                        points2(3) = p10
                        Dim p9 As Point = New Point((buf(5, 1)), (buf(5, 2)))
                        points2(4) = p9
                        Dim p8 As Point = New Point((buf(6, 1)), (buf(6, 2)))
                        points2(5) = p8
                        Dim p7 As Point = New Point((buf(7, 1)), (buf(7, 2)))
                        points2(6) = p7
                        Dim p6 As Point = New Point((buf(8, 1)), (buf(8, 2)))
                        points2(7) = p6
                        Dim p5 As Point = New Point((buf(9, 1)), (buf(9, 2)))
                        points2(8) = p5
                        Dim p4 As Point = New Point((buf(10, 1)), (buf(10, 2)))
                        points2(9) = p4
                        Dim p01 As Point = New Point((buf(11, 1)), (buf(11, 2)))
                        points2(10) = p01
                        p2 = New Point((buf(12, 1)), (buf(12, 2)))
                        points2(11) = p2
                        p1 = New Point((buf(13, 1)), (buf(13, 2)))
                        points2(12) = p1
                        p0 = New Point((buf(14, 1)), (buf(14, 2)))
                        points2(13) = p0
                        Dim p14 As Point = New Point((buf(15, 1)), (buf(15, 2)))
                        points2(14) = p14
                        points = points2
                    ElseIf i = 16 Then
                        ' Sixteen slots, 0 to 15. buf row 16 goes through p15 into points2(15).
                        ReDim points2(15)
                        Dim p14 As Point = New Point((buf(1, 1)), (buf(1, 2)))
                        points2(0) = p14
                        Dim p13 As Point = New Point((buf(2, 1)), (buf(2, 2)))
                        points2(1) = p13
                        Dim p12 As Point = New Point((buf(3, 1)), (buf(3, 2)))
                        points2(2) = p12
                        Dim p11 As Point = New Point((buf(4, 1)), (buf(4, 2)))
                        points2(3) = p11
                        Dim p10 As Point = New Point((buf(5, 1)), (buf(5, 2)))
                        points2(4) = p10
                        Dim p9 As Point = New Point((buf(6, 1)), (buf(6, 2)))
                        points2(5) = p9
                        Dim p8 As Point = New Point((buf(7, 1)), (buf(7, 2)))
                        points2(6) = p8
                        Dim p7 As Point = New Point((buf(8, 1)), (buf(8, 2)))
                        points2(7) = p7
                        Dim p6 As Point = New Point((buf(9, 1)), (buf(9, 2)))
                        points2(8) = p6
                        Dim p5 As Point = New Point((buf(10, 1)), (buf(10, 2)))
                        points2(9) = p5
                        Dim p4 As Point = New Point((buf(11, 1)), (buf(11, 2)))
                        points2(10) = p4
                        Dim p01 As Point = New Point((buf(12, 1)), (buf(12, 2)))
                        points2(11) = p01
                        p2 = New Point((buf(13, 1)), (buf(13, 2)))
                        points2(12) = p2
                        p1 = New Point((buf(14, 1)), (buf(14, 2)))
                        points2(13) = p1
                        p0 = New Point((buf(15, 1)), (buf(15, 2)))
                        points2(14) = p0
                        Dim p15 As Point = New Point((buf(16, 1)), (buf(16, 2)))
                        points2(15) = p15
                        points = points2
                    ElseIf i = 17 Then
                        ' Seventeen slots, 0 to 16. buf row 17 goes through p16 into points2(16).
                        ReDim points2(16)
                        Dim p15 As Point = New Point((buf(1, 1)), (buf(1, 2)))
                        points2(0) = p15
                        Dim p14 As Point = New Point((buf(2, 1)), (buf(2, 2)))
                        points2(1) = p14
                        Dim p13 As Point = New Point((buf(3, 1)), (buf(3, 2)))
                        points2(2) = p13
                        Dim p12 As Point = New Point((buf(4, 1)), (buf(4, 2)))
                        points2(3) = p12
                        Dim p11 As Point = New Point((buf(5, 1)), (buf(5, 2)))
                        points2(4) = p11
                        Dim p10 As Point = New Point((buf(6, 1)), (buf(6, 2)))
                        points2(5) = p10
                        Dim p9 As Point = New Point((buf(7, 1)), (buf(7, 2)))
                        points2(6) = p9
                        Dim p8 As Point = New Point((buf(8, 1)), (buf(8, 2)))
                        points2(7) = p8
                        Dim p7 As Point = New Point((buf(9, 1)), (buf(9, 2)))
                        points2(8) = p7
                        Dim p6 As Point = New Point((buf(10, 1)), (buf(10, 2)))
                        points2(9) = p6
                        Dim p5 As Point = New Point((buf(11, 1)), (buf(11, 2)))
                        points2(10) = p5
                        Dim p4 As Point = New Point((buf(12, 1)), (buf(12, 2)))
                        points2(11) = p4
                        Dim p01 As Point = New Point((buf(13, 1)), (buf(13, 2)))
                        points2(12) = p01
                        p2 = New Point((buf(14, 1)), (buf(14, 2)))
                        points2(13) = p2
                        p1 = New Point((buf(15, 1)), (buf(15, 2)))
                        points2(14) = p1
                        p0 = New Point((buf(16, 1)), (buf(16, 2)))
                        points2(15) = p0
                        Dim p16 As Point = New Point((buf(17, 1)), (buf(17, 2)))
                        points2(16) = p16
                        points = points2
                    ElseIf i = 18 Then
                        ' Eighteen slots, 0 to 17. buf row 18 goes through p17 into points2(17).
                        ReDim points2(17)
                        Dim p16 As Point = New Point((buf(1, 1)), (buf(1, 2)))
                        points2(0) = p16
                        Dim p15 As Point = New Point((buf(2, 1)), (buf(2, 2)))
                        points2(1) = p15
                        Dim p14 As Point = New Point((buf(3, 1)), (buf(3, 2)))
                        points2(2) = p14
                        Dim p13 As Point = New Point((buf(4, 1)), (buf(4, 2)))
                        points2(3) = p13
                        Dim p12 As Point = New Point((buf(5, 1)), (buf(5, 2)))
                        points2(4) = p12
                        Dim p11 As Point = New Point((buf(6, 1)), (buf(6, 2)))
                        points2(5) = p11
                        Dim p10 As Point = New Point((buf(7, 1)), (buf(7, 2)))
                        points2(6) = p10
                        Dim p9 As Point = New Point((buf(8, 1)), (buf(8, 2)))
                        points2(7) = p9
                        Dim p8 As Point = New Point((buf(9, 1)), (buf(9, 2)))
                        points2(8) = p8
                        Dim p7 As Point = New Point((buf(10, 1)), (buf(10, 2)))
                        points2(9) = p7
                        Dim p6 As Point = New Point((buf(11, 1)), (buf(11, 2)))
                        points2(10) = p6
                        Dim p5 As Point = New Point((buf(12, 1)), (buf(12, 2)))
                        points2(11) = p5
                        Dim p4 As Point = New Point((buf(13, 1)), (buf(13, 2)))
                        points2(12) = p4
                        Dim p01 As Point = New Point((buf(14, 1)), (buf(14, 2)))
                        points2(13) = p01
                        p2 = New Point((buf(15, 1)), (buf(15, 2)))
                        points2(14) = p2
                        p1 = New Point((buf(16, 1)), (buf(16, 2)))
                        points2(15) = p1
                        p0 = New Point((buf(17, 1)), (buf(17, 2)))
                        points2(16) = p0
                        Dim p17 As Point = New Point((buf(18, 1)), (buf(18, 2)))
                        points2(17) = p17
                        points = points2

                    ElseIf i = 19 Then
                        ' Nineteen slots, 0 to 18. buf row 19 goes through p18 into points2(18).
                        ReDim points2(18)
                        Dim p17 As Point = New Point((buf(1, 1)), (buf(1, 2)))
                        points2(0) = p17
                        Dim p16 As Point = New Point((buf(2, 1)), (buf(2, 2)))
                        points2(1) = p16
                        Dim p15 As Point = New Point((buf(3, 1)), (buf(3, 2)))
                        points2(2) = p15
                        Dim p14 As Point = New Point((buf(4, 1)), (buf(4, 2)))
                        points2(3) = p14
                        Dim p13 As Point = New Point((buf(5, 1)), (buf(5, 2)))
                        points2(4) = p13
                        Dim p12 As Point = New Point((buf(6, 1)), (buf(6, 2)))
                        points2(5) = p12
                        Dim p11 As Point = New Point((buf(7, 1)), (buf(7, 2)))
                        points2(6) = p11
                        Dim p10 As Point = New Point((buf(8, 1)), (buf(8, 2)))
                        points2(7) = p10
                        Dim p9 As Point = New Point((buf(9, 1)), (buf(9, 2)))
                        points2(8) = p9
                        Dim p8 As Point = New Point((buf(10, 1)), (buf(10, 2)))
                        points2(9) = p8
                        Dim p7 As Point = New Point((buf(11, 1)), (buf(11, 2)))
                        points2(10) = p7
                        Dim p6 As Point = New Point((buf(12, 1)), (buf(12, 2)))
                        points2(11) = p6
                        Dim p5 As Point = New Point((buf(13, 1)), (buf(13, 2)))
                        points2(12) = p5
                        Dim p4 As Point = New Point((buf(14, 1)), (buf(14, 2)))
                        points2(13) = p4
                        Dim p01 As Point = New Point((buf(15, 1)), (buf(15, 2)))
                        points2(14) = p01
                        p2 = New Point((buf(16, 1)), (buf(16, 2)))
                        points2(15) = p2
                        p1 = New Point((buf(17, 1)), (buf(17, 2)))
                        points2(16) = p1
                        p0 = New Point((buf(18, 1)), (buf(18, 2)))
                        points2(17) = p0
                        Dim p18 As Point = New Point((buf(19, 1)), (buf(19, 2)))
                        points2(18) = p18
                        points = points2
                    ElseIf i = 20 Then
                        ' Twenty slots, 0 to 19. buf row 20 goes through p19 into points2(19).
                        ReDim points2(19)
                        Dim p18 As Point = New Point((buf(1, 1)), (buf(1, 2)))
                        points2(0) = p18
                        Dim p17 As Point = New Point((buf(2, 1)), (buf(2, 2)))
                        points2(1) = p17
                        Dim p16 As Point = New Point((buf(3, 1)), (buf(3, 2)))
                        points2(2) = p16
                        Dim p15 As Point = New Point((buf(4, 1)), (buf(4, 2)))
                        points2(3) = p15
                        Dim p14 As Point = New Point((buf(5, 1)), (buf(5, 2)))
                        points2(4) = p14
                        Dim p13 As Point = New Point((buf(6, 1)), (buf(6, 2)))
                        points2(5) = p13
                        Dim p12 As Point = New Point((buf(7, 1)), (buf(7, 2)))
                        points2(6) = p12
                        Dim p11 As Point = New Point((buf(8, 1)), (buf(8, 2)))
                        points2(7) = p11
                        Dim p10 As Point = New Point((buf(9, 1)), (buf(9, 2)))
                        points2(8) = p10
                        Dim p9 As Point = New Point((buf(10, 1)), (buf(10, 2)))
                        points2(9) = p9
                        Dim p8 As Point = New Point((buf(11, 1)), (buf(11, 2)))
                        points2(10) = p8
                        Dim p7 As Point = New Point((buf(12, 1)), (buf(12, 2)))
                        points2(11) = p7
                        Dim p6 As Point = New Point((buf(13, 1)), (buf(13, 2)))
                        points2(12) = p6
                        Dim p5 As Point = New Point((buf(14, 1)), (buf(14, 2)))
                        points2(13) = p5
                        Dim p4 As Point = New Point((buf(15, 1)), (buf(15, 2)))
                        points2(14) = p4
                        Dim p01 As Point = New Point((buf(16, 1)), (buf(16, 2)))
                        points2(15) = p01
                        p2 = New Point((buf(17, 1)), (buf(17, 2)))
                        points2(16) = p2
                        p1 = New Point((buf(18, 1)), (buf(18, 2)))
                        points2(17) = p1
                        p0 = New Point((buf(19, 1)), (buf(19, 2)))
                        points2(18) = p0
                        Dim p19 As Point = New Point((buf(20, 1)), (buf(20, 2)))
                        points2(19) = p19
                        points = points2
                    ElseIf i = 21 Then
                        ' Twenty-one slots, 0 to 20. buf row 21 goes through p20 into points2(20).
                        ReDim points2(20)
                        Dim p19 As Point = New Point((buf(1, 1)), (buf(1, 2)))
                        points2(0) = p19
                        Dim p18 As Point = New Point((buf(2, 1)), (buf(2, 2)))
                        points2(1) = p18
                        Dim p17 As Point = New Point((buf(3, 1)), (buf(3, 2)))
                        points2(2) = p17
                        Dim p16 As Point = New Point((buf(4, 1)), (buf(4, 2)))
                        points2(3) = p16
                        Dim p15 As Point = New Point((buf(5, 1)), (buf(5, 2)))
                        points2(4) = p15
                        Dim p14 As Point = New Point((buf(6, 1)), (buf(6, 2)))
                        points2(5) = p14
                        Dim p13 As Point = New Point((buf(7, 1)), (buf(7, 2)))
                        points2(6) = p13
                        Dim p12 As Point = New Point((buf(8, 1)), (buf(8, 2)))
                        points2(7) = p12
                        Dim p11 As Point = New Point((buf(9, 1)), (buf(9, 2)))
                        points2(8) = p11
                        Dim p10 As Point = New Point((buf(10, 1)), (buf(10, 2)))
                        points2(9) = p10
                        Dim p9 As Point = New Point((buf(11, 1)), (buf(11, 2)))
                        points2(10) = p9
                        Dim p8 As Point = New Point((buf(12, 1)), (buf(12, 2)))
                        points2(11) = p8
                        Dim p7 As Point = New Point((buf(13, 1)), (buf(13, 2)))
                        points2(12) = p7
                        Dim p6 As Point = New Point((buf(14, 1)), (buf(14, 2)))
                        points2(13) = p6
                        Dim p5 As Point = New Point((buf(15, 1)), (buf(15, 2)))
                        points2(14) = p5
                        Dim p4 As Point = New Point((buf(16, 1)), (buf(16, 2)))
                        points2(15) = p4
                        Dim p01 As Point = New Point((buf(17, 1)), (buf(17, 2)))
                        points2(16) = p01
                        p2 = New Point((buf(18, 1)), (buf(18, 2)))
                        points2(17) = p2
                        p1 = New Point((buf(19, 1)), (buf(19, 2)))
                        points2(18) = p1
                        p0 = New Point((buf(20, 1)), (buf(20, 2)))
                        points2(19) = p0
                        Dim p20 As Point = New Point((buf(21, 1)), (buf(21, 2)))
                        points2(20) = p20
                        points = points2
                    ElseIf i = 22 Then
                        ' Twenty-two slots, 0 to 21. buf row 22 goes through p21 into points2(21).
                        ReDim points2(21)
                        Dim p20 As Point = New Point((buf(1, 1)), (buf(1, 2)))
                        points2(0) = p20
                        Dim p19 As Point = New Point((buf(2, 1)), (buf(2, 2)))
                        points2(1) = p19
                        Dim p18 As Point = New Point((buf(3, 1)), (buf(3, 2)))
                        points2(2) = p18
                        Dim p17 As Point = New Point((buf(4, 1)), (buf(4, 2)))
                        points2(3) = p17
                        Dim p16 As Point = New Point((buf(5, 1)), (buf(5, 2)))
                        points2(4) = p16
                        Dim p15 As Point = New Point((buf(6, 1)), (buf(6, 2)))
                        points2(5) = p15
                        Dim p14 As Point = New Point((buf(7, 1)), (buf(7, 2)))
                        points2(6) = p14
                        Dim p13 As Point = New Point((buf(8, 1)), (buf(8, 2)))
                        points2(7) = p13
                        Dim p12 As Point = New Point((buf(9, 1)), (buf(9, 2)))
                        points2(8) = p12
                        Dim p11 As Point = New Point((buf(10, 1)), (buf(10, 2)))
                        points2(9) = p11
                        Dim p10 As Point = New Point((buf(11, 1)), (buf(11, 2)))
                        points2(10) = p10
                        Dim p9 As Point = New Point((buf(12, 1)), (buf(12, 2)))
                        points2(11) = p9
                        Dim p8 As Point = New Point((buf(13, 1)), (buf(13, 2)))
                        points2(12) = p8
                        Dim p7 As Point = New Point((buf(14, 1)), (buf(14, 2)))
                        points2(13) = p7
                        Dim p6 As Point = New Point((buf(15, 1)), (buf(15, 2)))
                        points2(14) = p6
                        Dim p5 As Point = New Point((buf(16, 1)), (buf(16, 2)))
                        points2(15) = p5
                        Dim p4 As Point = New Point((buf(17, 1)), (buf(17, 2)))
                        points2(16) = p4
                        Dim p01 As Point = New Point((buf(18, 1)), (buf(18, 2)))
                        points2(17) = p01
                        p2 = New Point((buf(19, 1)), (buf(19, 2)))
                        points2(18) = p2
                        p1 = New Point((buf(20, 1)), (buf(20, 2)))
                        points2(19) = p1
                        p0 = New Point((buf(21, 1)), (buf(21, 2)))
                        points2(20) = p0
                        Dim p21 As Point = New Point((buf(22, 1)), (buf(22, 2)))
                        points2(21) = p21
                        points = points2
                    ElseIf i = 23 Then
                        ' Twenty-three slots, 0 to 22. buf row 23 goes through p22 into
                        ' points2(22).
                        ReDim points2(22)
                        Dim p21 As Point = New Point((buf(1, 1)), (buf(1, 2)))
                        points2(0) = p21
                        Dim p20 As Point = New Point((buf(2, 1)), (buf(2, 2)))
                        points2(1) = p20
                        Dim p19 As Point = New Point((buf(3, 1)), (buf(3, 2)))
                        points2(2) = p19
                        Dim p18 As Point = New Point((buf(4, 1)), (buf(4, 2)))
                        points2(3) = p18
                        Dim p17 As Point = New Point((buf(5, 1)), (buf(5, 2)))
                        points2(4) = p17
                        Dim p16 As Point = New Point((buf(6, 1)), (buf(6, 2)))
                        points2(5) = p16
                        Dim p15 As Point = New Point((buf(7, 1)), (buf(7, 2)))
                        points2(6) = p15
                        Dim p14 As Point = New Point((buf(8, 1)), (buf(8, 2)))
                        points2(7) = p14
                        Dim p13 As Point = New Point((buf(9, 1)), (buf(9, 2)))
                        points2(8) = p13
                        Dim p12 As Point = New Point((buf(10, 1)), (buf(10, 2)))
                        points2(9) = p12
                        Dim p11 As Point = New Point((buf(11, 1)), (buf(11, 2)))
                        points2(10) = p11
                        Dim p10 As Point = New Point((buf(12, 1)), (buf(12, 2)))
                        points2(11) = p10
                        Dim p9 As Point = New Point((buf(13, 1)), (buf(13, 2)))
                        points2(12) = p9
                        Dim p8 As Point = New Point((buf(14, 1)), (buf(14, 2)))
                        points2(13) = p8
                        Dim p7 As Point = New Point((buf(15, 1)), (buf(15, 2)))
                        points2(14) = p7
                        Dim p6 As Point = New Point((buf(16, 1)), (buf(16, 2)))
                        points2(15) = p6
                        Dim p5 As Point = New Point((buf(17, 1)), (buf(17, 2)))
                        points2(16) = p5
                        Dim p4 As Point = New Point((buf(18, 1)), (buf(18, 2)))
                        points2(17) = p4
                        Dim p01 As Point = New Point((buf(19, 1)), (buf(19, 2)))
                        points2(18) = p01
                        p2 = New Point((buf(20, 1)), (buf(20, 2)))
                        points2(19) = p2
                        p1 = New Point((buf(21, 1)), (buf(21, 2)))
                        points2(20) = p1
                        p0 = New Point((buf(22, 1)), (buf(22, 2)))
                        points2(21) = p0
                        Dim p22 As Point = New Point((buf(23, 1)), (buf(23, 2)))
                        points2(22) = p22
                        points = points2
                    ElseIf i = 24 Then
                        ' Twenty-four slots, 0 to 23. buf row 24 goes through p23 into
                        ' points2(23).
                        ReDim points2(23)
                        Dim p22 As Point = New Point((buf(1, 1)), (buf(1, 2)))
                        points2(0) = p22
                        Dim p21 As Point = New Point((buf(2, 1)), (buf(2, 2)))
                        points2(1) = p21
                        Dim p20 As Point = New Point((buf(3, 1)), (buf(3, 2)))
                        points2(2) = p20
                        Dim p19 As Point = New Point((buf(4, 1)), (buf(4, 2)))
                        points2(3) = p19
                        Dim p18 As Point = New Point((buf(5, 1)), (buf(5, 2)))
                        points2(4) = p18
                        Dim p17 As Point = New Point((buf(6, 1)), (buf(6, 2)))
                        points2(5) = p17
                        Dim p16 As Point = New Point((buf(7, 1)), (buf(7, 2)))
                        points2(6) = p16
                        Dim p15 As Point = New Point((buf(8, 1)), (buf(8, 2)))
                        points2(7) = p15
                        Dim p14 As Point = New Point((buf(9, 1)), (buf(9, 2)))
                        points2(8) = p14
                        Dim p13 As Point = New Point((buf(10, 1)), (buf(10, 2)))
                        points2(9) = p13
                        Dim p12 As Point = New Point((buf(11, 1)), (buf(11, 2)))
                        points2(10) = p12
                        Dim p11 As Point = New Point((buf(12, 1)), (buf(12, 2)))
                        points2(11) = p11
                        Dim p10 As Point = New Point((buf(13, 1)), (buf(13, 2)))
                        points2(12) = p10
                        Dim p9 As Point = New Point((buf(14, 1)), (buf(14, 2)))
                        points2(13) = p9
                        Dim p8 As Point = New Point((buf(15, 1)), (buf(15, 2)))
                        points2(14) = p8
                        Dim p7 As Point = New Point((buf(16, 1)), (buf(16, 2)))
                        points2(15) = p7
                        Dim p6 As Point = New Point((buf(17, 1)), (buf(17, 2)))
                        points2(16) = p6
                        Dim p5 As Point = New Point((buf(18, 1)), (buf(18, 2)))
                        points2(17) = p5
                        Dim p4 As Point = New Point((buf(19, 1)), (buf(19, 2)))
                        points2(18) = p4
                        Dim p01 As Point = New Point((buf(20, 1)), (buf(20, 2)))
                        points2(19) = p01
                        p2 = New Point((buf(21, 1)), (buf(21, 2)))
                        points2(20) = p2
                        p1 = New Point((buf(22, 1)), (buf(22, 2)))
                        points2(21) = p1
                        p0 = New Point((buf(23, 1)), (buf(23, 2)))
                        points2(22) = p0
                        Dim p23 As Point = New Point((buf(24, 1)), (buf(24, 2)))
                        points2(23) = p23
                        points = points2
                    ElseIf i = 25 Then
                        ' Twenty-five slots, 0 to 24. buf row 25 goes through p24 into
                        ' points2(24).
                        ReDim points2(24)
                        Dim p23 As Point = New Point((buf(1, 1)), (buf(1, 2)))
                        points2(0) = p23
                        Dim p22 As Point = New Point((buf(2, 1)), (buf(2, 2)))
                        points2(1) = p22
                        Dim p21 As Point = New Point((buf(3, 1)), (buf(3, 2)))
                        points2(2) = p21
                        Dim p20 As Point = New Point((buf(4, 1)), (buf(4, 2)))
                        points2(3) = p20
                        Dim p19 As Point = New Point((buf(5, 1)), (buf(5, 2)))
                        points2(4) = p19
                        Dim p18 As Point = New Point((buf(6, 1)), (buf(6, 2)))
                        points2(5) = p18
                        Dim p17 As Point = New Point((buf(7, 1)), (buf(7, 2)))
                        points2(6) = p17
                        Dim p16 As Point = New Point((buf(8, 1)), (buf(8, 2)))
                        points2(7) = p16
                        Dim p15 As Point = New Point((buf(9, 1)), (buf(9, 2)))
                        points2(8) = p15
                        Dim p14 As Point = New Point((buf(10, 1)), (buf(10, 2)))
                        points2(9) = p14
                        Dim p13 As Point = New Point((buf(11, 1)), (buf(11, 2)))
                        points2(10) = p13
                        Dim p12 As Point = New Point((buf(12, 1)), (buf(12, 2)))
                        points2(11) = p12
                        Dim p11 As Point = New Point((buf(13, 1)), (buf(13, 2)))
                        points2(12) = p11
                        Dim p10 As Point = New Point((buf(14, 1)), (buf(14, 2)))
                        points2(13) = p10
                        Dim p9 As Point = New Point((buf(15, 1)), (buf(15, 2)))
                        points2(14) = p9
                        Dim p8 As Point = New Point((buf(16, 1)), (buf(16, 2)))
                        points2(15) = p8
                        Dim p7 As Point = New Point((buf(17, 1)), (buf(17, 2)))
                        points2(16) = p7
                        Dim p6 As Point = New Point((buf(18, 1)), (buf(18, 2)))
                        points2(17) = p6
                        Dim p5 As Point = New Point((buf(19, 1)), (buf(19, 2)))
                        points2(18) = p5
                        Dim p4 As Point = New Point((buf(20, 1)), (buf(20, 2)))
                        points2(19) = p4
                        Dim p01 As Point = New Point((buf(21, 1)), (buf(21, 2)))
                        points2(20) = p01
                        p2 = New Point((buf(22, 1)), (buf(22, 2)))
                        points2(21) = p2
                        p1 = New Point((buf(23, 1)), (buf(23, 2)))
                        points2(22) = p1
                        p0 = New Point((buf(24, 1)), (buf(24, 2)))
                        points2(23) = p0
                        Dim p24 As Point = New Point((buf(25, 1)), (buf(25, 2)))
                        points2(24) = p24
                        points = points2
                    ElseIf i = 26 Then
                        ' Twenty-six slots, 0 to 25. buf row 26 goes through p25 into points2(25).
                        ReDim points2(25)
                        Dim p24 As Point = New Point((buf(1, 1)), (buf(1, 2)))
                        points2(0) = p24
                        Dim p23 As Point = New Point((buf(2, 1)), (buf(2, 2)))
                        points2(1) = p23
                        Dim p22 As Point = New Point((buf(3, 1)), (buf(3, 2)))
                        points2(2) = p22
                        Dim p21 As Point = New Point((buf(4, 1)), (buf(4, 2)))
                        points2(3) = p21
                        Dim p20 As Point = New Point((buf(5, 1)), (buf(5, 2)))
                        points2(4) = p20
                        Dim p19 As Point = New Point((buf(6, 1)), (buf(6, 2)))
                        points2(5) = p19
                        Dim p18 As Point = New Point((buf(7, 1)), (buf(7, 2)))
                        points2(6) = p18
                        Dim p17 As Point = New Point((buf(8, 1)), (buf(8, 2)))
                        points2(7) = p17
                        Dim p16 As Point = New Point((buf(9, 1)), (buf(9, 2)))
                        points2(8) = p16
                        Dim p15 As Point = New Point((buf(10, 1)), (buf(10, 2)))
                        points2(9) = p15
                        Dim p14 As Point = New Point((buf(11, 1)), (buf(11, 2)))
                        points2(10) = p14
                        Dim p13 As Point = New Point((buf(12, 1)), (buf(12, 2)))
                        points2(11) = p13
                        Dim p12 As Point = New Point((buf(13, 1)), (buf(13, 2)))
                        points2(12) = p12
                        Dim p11 As Point = New Point((buf(14, 1)), (buf(14, 2)))
                        points2(13) = p11
                        Dim p10 As Point = New Point((buf(15, 1)), (buf(15, 2)))
                        points2(14) = p10
                        Dim p9 As Point = New Point((buf(16, 1)), (buf(16, 2)))
                        points2(15) = p9
                        Dim p8 As Point = New Point((buf(17, 1)), (buf(17, 2)))
                        points2(16) = p8
                        Dim p7 As Point = New Point((buf(18, 1)), (buf(18, 2)))
                        points2(17) = p7
                        Dim p6 As Point = New Point((buf(19, 1)), (buf(19, 2)))
                        points2(18) = p6
                        Dim p5 As Point = New Point((buf(20, 1)), (buf(20, 2)))
                        points2(19) = p5
                        Dim p4 As Point = New Point((buf(21, 1)), (buf(21, 2)))
                        points2(20) = p4
                        Dim p01 As Point = New Point((buf(22, 1)), (buf(22, 2)))
                        points2(21) = p01
                        p2 = New Point((buf(23, 1)), (buf(23, 2)))
                        points2(22) = p2
                        p1 = New Point((buf(24, 1)), (buf(24, 2)))
                        points2(23) = p1
                        p0 = New Point((buf(25, 1)), (buf(25, 2)))
                        points2(24) = p0
                        Dim p25 As Point = New Point((buf(26, 1)), (buf(26, 2)))
                        points2(25) = p25
                        points = points2
                    ElseIf i = 27 Then
                        ' Twenty-seven slots, 0 to 26. buf row 27 goes through p26 into
                        ' points2(26).
                        ReDim points2(26)
                        Dim p25 As Point = New Point((buf(1, 1)), (buf(1, 2)))
                        points2(0) = p25
                        Dim p24 As Point = New Point((buf(2, 1)), (buf(2, 2)))
                        points2(1) = p24
                        Dim p23 As Point = New Point((buf(3, 1)), (buf(3, 2)))
                        points2(2) = p23
                        Dim p22 As Point = New Point((buf(4, 1)), (buf(4, 2)))
                        points2(3) = p22
                        Dim p21 As Point = New Point((buf(5, 1)), (buf(5, 2)))
                        points2(4) = p21
                        Dim p20 As Point = New Point((buf(6, 1)), (buf(6, 2)))
                        points2(5) = p20
                        Dim p19 As Point = New Point((buf(7, 1)), (buf(7, 2)))
                        points2(6) = p19
                        Dim p18 As Point = New Point((buf(8, 1)), (buf(8, 2)))
                        points2(7) = p18
                        Dim p17 As Point = New Point((buf(9, 1)), (buf(9, 2)))
                        points2(8) = p17
                        Dim p16 As Point = New Point((buf(10, 1)), (buf(10, 2)))
                        points2(9) = p16
                        Dim p15 As Point = New Point((buf(11, 1)), (buf(11, 2)))
                        points2(10) = p15
                        Dim p14 As Point = New Point((buf(12, 1)), (buf(12, 2)))
                        points2(11) = p14
                        Dim p13 As Point = New Point((buf(13, 1)), (buf(13, 2)))
                        points2(12) = p13
                        Dim p12 As Point = New Point((buf(14, 1)), (buf(14, 2)))
                        points2(13) = p12
                        Dim p11 As Point = New Point((buf(15, 1)), (buf(15, 2)))
                        points2(14) = p11
                        Dim p10 As Point = New Point((buf(16, 1)), (buf(16, 2)))
                        points2(15) = p10
                        Dim p9 As Point = New Point((buf(17, 1)), (buf(17, 2)))
                        points2(16) = p9
                        Dim p8 As Point = New Point((buf(18, 1)), (buf(18, 2)))
                        points2(17) = p8
                        Dim p7 As Point = New Point((buf(19, 1)), (buf(19, 2)))
                        points2(18) = p7
                        Dim p6 As Point = New Point((buf(20, 1)), (buf(20, 2)))
                        points2(19) = p6
                        Dim p5 As Point = New Point((buf(21, 1)), (buf(21, 2)))
                        points2(20) = p5
                        Dim p4 As Point = New Point((buf(22, 1)), (buf(22, 2)))
                        points2(21) = p4
                        Dim p01 As Point = New Point((buf(23, 1)), (buf(23, 2)))
                        points2(22) = p01
                        p2 = New Point((buf(24, 1)), (buf(24, 2)))
                        points2(23) = p2
                        p1 = New Point((buf(25, 1)), (buf(25, 2)))
                        points2(24) = p1
                        p0 = New Point((buf(26, 1)), (buf(26, 2)))
                        points2(25) = p0
                        Dim p26 As Point = New Point((buf(27, 1)), (buf(27, 2)))
                        points2(26) = p26
                        points = points2
                    ElseIf i = 28 Then
                        ' Twenty-eight slots, 0 to 27. buf row 28 goes through p27 into
                        ' points2(27).
                        ReDim points2(27)
                        Dim p26 As Point = New Point((buf(1, 1)), (buf(1, 2)))
                        points2(0) = p26
                        Dim p25 As Point = New Point((buf(2, 1)), (buf(2, 2)))
                        points2(1) = p25
                        Dim p24 As Point = New Point((buf(3, 1)), (buf(3, 2)))
                        points2(2) = p24
                        Dim p23 As Point = New Point((buf(4, 1)), (buf(4, 2)))
                        points2(3) = p23
                        Dim p22 As Point = New Point((buf(5, 1)), (buf(5, 2)))
                        points2(4) = p22
                        Dim p21 As Point = New Point((buf(6, 1)), (buf(6, 2)))
                        points2(5) = p21
                        Dim p20 As Point = New Point((buf(7, 1)), (buf(7, 2)))
                        points2(6) = p20
                        Dim p19 As Point = New Point((buf(8, 1)), (buf(8, 2)))
                        points2(7) = p19
                        Dim p18 As Point = New Point((buf(9, 1)), (buf(9, 2)))
                        points2(8) = p18
                        Dim p17 As Point = New Point((buf(10, 1)), (buf(10, 2)))
                        points2(9) = p17
                        Dim p16 As Point = New Point((buf(11, 1)), (buf(11, 2)))
                        points2(10) = p16
                        Dim p15 As Point = New Point((buf(12, 1)), (buf(12, 2)))
                        points2(11) = p15
                        Dim p14 As Point = New Point((buf(13, 1)), (buf(13, 2)))
                        points2(12) = p14
                        Dim p13 As Point = New Point((buf(14, 1)), (buf(14, 2)))
                        points2(13) = p13
                        Dim p12 As Point = New Point((buf(15, 1)), (buf(15, 2)))
                        points2(14) = p12
                        Dim p11 As Point = New Point((buf(16, 1)), (buf(16, 2)))
                        points2(15) = p11
                        Dim p10 As Point = New Point((buf(17, 1)), (buf(17, 2)))
                        points2(16) = p10
                        Dim p9 As Point = New Point((buf(18, 1)), (buf(18, 2)))
                        points2(17) = p9
                        Dim p8 As Point = New Point((buf(19, 1)), (buf(19, 2)))
                        points2(18) = p8
                        Dim p7 As Point = New Point((buf(20, 1)), (buf(20, 2)))
                        points2(19) = p7
                        Dim p6 As Point = New Point((buf(21, 1)), (buf(21, 2)))
                        points2(20) = p6
                        Dim p5 As Point = New Point((buf(22, 1)), (buf(22, 2)))
                        points2(21) = p5
                        Dim p4 As Point = New Point((buf(23, 1)), (buf(23, 2)))
                        points2(22) = p4
                        Dim p01 As Point = New Point((buf(24, 1)), (buf(24, 2)))
                        points2(23) = p01
                        p2 = New Point((buf(25, 1)), (buf(25, 2)))
                        points2(24) = p2
                        p1 = New Point((buf(26, 1)), (buf(26, 2)))
                        points2(25) = p1
                        p0 = New Point((buf(27, 1)), (buf(27, 2)))
                        points2(26) = p0
                        Dim p27 As Point = New Point((buf(28, 1)), (buf(28, 2)))
                        points2(27) = p27
                        points = points2
                    ElseIf i = 29 Then


                        ' Twenty-nine slots, 0 to 28. buf row 29 goes through p28 into
                        ' points2(28).
                        ReDim points2(28)
                        Dim p27 As Point = New Point((buf(1, 1)), (buf(1, 2)))
                        points2(0) = p27
                        Dim p26 As Point = New Point((buf(2, 1)), (buf(2, 2)))
                        points2(1) = p26
                        Dim p25 As Point = New Point((buf(3, 1)), (buf(3, 2)))
                        points2(2) = p25
                        Dim p24 As Point = New Point((buf(4, 1)), (buf(4, 2)))
                        points2(3) = p24
                        Dim p23 As Point = New Point((buf(5, 1)), (buf(5, 2)))
                        points2(4) = p23
                        Dim p22 As Point = New Point((buf(6, 1)), (buf(6, 2)))
                        points2(5) = p22
                        Dim p21 As Point = New Point((buf(7, 1)), (buf(7, 2)))
                        points2(6) = p21
                        Dim p20 As Point = New Point((buf(8, 1)), (buf(8, 2)))
                        points2(7) = p20
                        Dim p19 As Point = New Point((buf(9, 1)), (buf(9, 2)))
                        points2(8) = p19
                        Dim p18 As Point = New Point((buf(10, 1)), (buf(10, 2)))
                        points2(9) = p18
                        Dim p17 As Point = New Point((buf(11, 1)), (buf(11, 2)))
                        points2(10) = p17
                        Dim p16 As Point = New Point((buf(12, 1)), (buf(12, 2)))
                        points2(11) = p16
                        Dim p15 As Point = New Point((buf(13, 1)), (buf(13, 2)))
                        points2(12) = p15
                        Dim p14 As Point = New Point((buf(14, 1)), (buf(14, 2)))
                        points2(13) = p14
                        Dim p13 As Point = New Point((buf(15, 1)), (buf(15, 2)))
                        points2(14) = p13
                        Dim p12 As Point = New Point((buf(16, 1)), (buf(16, 2)))
                        points2(15) = p12
                        Dim p11 As Point = New Point((buf(17, 1)), (buf(17, 2)))
                        points2(16) = p11
                        Dim p10 As Point = New Point((buf(18, 1)), (buf(18, 2)))
                        points2(17) = p10
                        Dim p9 As Point = New Point((buf(19, 1)), (buf(19, 2)))
                        points2(18) = p9
                        Dim p8 As Point = New Point((buf(20, 1)), (buf(20, 2)))
                        points2(19) = p8
                        Dim p7 As Point = New Point((buf(21, 1)), (buf(21, 2)))
                        points2(20) = p7
                        Dim p6 As Point = New Point((buf(22, 1)), (buf(22, 2)))
                        points2(21) = p6
                        Dim p5 As Point = New Point((buf(23, 1)), (buf(23, 2)))
                        points2(22) = p5
                        Dim p4 As Point = New Point((buf(24, 1)), (buf(24, 2)))
                        points2(23) = p4
                        Dim p01 As Point = New Point((buf(25, 1)), (buf(25, 2)))
                        points2(24) = p01
                        p2 = New Point((buf(26, 1)), (buf(26, 2)))
                        points2(25) = p2
                        p1 = New Point((buf(27, 1)), (buf(27, 2)))
                        points2(26) = p1
                        p0 = New Point((buf(28, 1)), (buf(28, 2)))
                        points2(27) = p0
                        Dim p28 As Point = New Point((buf(29, 1)), (buf(29, 2)))
                        points2(28) = p28
                        points = points2
                    ElseIf i = 30 Then
                        ' This branch uses buf row 30, the highest row buf has. Allowing more
                        ' corners means changing three things together: the size of buf, the limit
                        ' of 31 in the scan, and the upper bound in the range test.
                        ReDim points2(29)
                        ' Slot 0 again takes buf row 1, so the thirty slots mirror buf rows 1 to
                        ' 30 in order.
                        Dim p28 As Point = New Point((buf(1, 1)), (buf(1, 2)))
                        points2(0) = p28
                        Dim p27 As Point = New Point((buf(2, 1)), (buf(2, 2)))
                        points2(1) = p27
                        Dim p26 As Point = New Point((buf(3, 1)), (buf(3, 2)))
                        points2(2) = p26
                        Dim p25 As Point = New Point((buf(4, 1)), (buf(4, 2)))
                        points2(3) = p25
                        Dim p24 As Point = New Point((buf(5, 1)), (buf(5, 2)))
                        points2(4) = p24
                        Dim p23 As Point = New Point((buf(6, 1)), (buf(6, 2)))
                        points2(5) = p23
                        Dim p22 As Point = New Point((buf(7, 1)), (buf(7, 2)))
                        points2(6) = p22
                        Dim p21 As Point = New Point((buf(8, 1)), (buf(8, 2)))
                        points2(7) = p21
                        Dim p20 As Point = New Point((buf(9, 1)), (buf(9, 2)))
                        points2(8) = p20
                        Dim p19 As Point = New Point((buf(10, 1)), (buf(10, 2)))
                        points2(9) = p19
                        Dim p18 As Point = New Point((buf(11, 1)), (buf(11, 2)))
                        points2(10) = p18
                        Dim p17 As Point = New Point((buf(12, 1)), (buf(12, 2)))
                        points2(11) = p17
                        Dim p16 As Point = New Point((buf(13, 1)), (buf(13, 2)))
                        points2(12) = p16
                        Dim p15 As Point = New Point((buf(14, 1)), (buf(14, 2)))
                        points2(13) = p15
                        Dim p14 As Point = New Point((buf(15, 1)), (buf(15, 2)))
                        points2(14) = p14
                        Dim p13 As Point = New Point((buf(16, 1)), (buf(16, 2)))
                        points2(15) = p13
                        Dim p12 As Point = New Point((buf(17, 1)), (buf(17, 2)))
                        points2(16) = p12
                        Dim p11 As Point = New Point((buf(18, 1)), (buf(18, 2)))
                        points2(17) = p11
                        Dim p10 As Point = New Point((buf(19, 1)), (buf(19, 2)))
                        points2(18) = p10
                        Dim p9 As Point = New Point((buf(20, 1)), (buf(20, 2)))
                        points2(19) = p9
                        Dim p8 As Point = New Point((buf(21, 1)), (buf(21, 2)))
                        points2(20) = p8
                        Dim p7 As Point = New Point((buf(22, 1)), (buf(22, 2)))
                        points2(21) = p7
                        Dim p6 As Point = New Point((buf(23, 1)), (buf(23, 2)))
                        points2(22) = p6
                        Dim p5 As Point = New Point((buf(24, 1)), (buf(24, 2)))
                        points2(23) = p5
                        Dim p4 As Point = New Point((buf(25, 1)), (buf(25, 2)))
                        points2(24) = p4
                        Dim p01 As Point = New Point((buf(26, 1)), (buf(26, 2)))
                        points2(25) = p01
                        p2 = New Point((buf(27, 1)), (buf(27, 2)))
                        points2(26) = p2
                        p1 = New Point((buf(28, 1)), (buf(28, 2)))
                        points2(27) = p1
                        p0 = New Point((buf(29, 1)), (buf(29, 2)))
                        points2(28) = p0
                        Dim p29 As Point = New Point((buf(30, 1)), (buf(30, 2)))
                        points2(29) = p29
                        points = points2


                    End If
                    ' FillPolygon closes the outline from the last corner back to the first, so
                    ' the first corner need not be stored twice. With Winding, every region the
                    ' outline goes round a non-zero number of times is filled. Where a crossing
                    ' outline forms loops, the overlapping parts are shaded as well rather than
                    ' left as holes, as Alternate would leave them. The brush is solid, so
                    ' anything already drawn on g inside the area is painted over; this shading
                    ' has to be drawn before whatever must show on top of it. The coordinates go
                    ' to g as stored, with no scaling here. Any mapping from drawing units to the
                    ' page has to be set on g before this call.
                    g.FillPolygon(pp, points, System.Drawing.Drawing2D.FillMode.Winding)
                End If
            Next SS
        End If
        ' One brush serves every area filled in this call, and it is released only here, after the
        ' last area.
        pp.Dispose()


    End Sub
End Class
