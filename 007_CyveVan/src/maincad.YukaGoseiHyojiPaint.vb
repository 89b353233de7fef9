Partial Public Class maincad
    Inherits Form


    '描画処理
    Private Sub YukaGoseiHyojiPaint()
        ' Draws every composite floor area matched in CadData as a filled polygon with a gray
        ' outline. An area is drawn only when it has 3 to 30 matching rows; one with 0 to 2 rows
        ' or with more than 30 rows draws nothing.
        Dim i, Len1, line_cnt As Integer
        ' j only ever takes the values 1 and 2, and it names both the CadData column read and the
        ' Ships column written in the copy loop. Columns 0, 8 and 9 of a row only decide whether
        ' the row matches, and they never reach the drawing.
        Dim j As Integer

        ' Untyped (Object) array with rows 0 to 30 and columns 0 to 4. Row k holds corner k of the
        ' current area in columns 1 and 2. Row 0 and columns 0, 3 and 4 are never written here.
        Dim Ships(30, 4)      '座標

        ' One brush fills every area drawn in a call. It is created before the count check, so it
        ' is made and later disposed even when LineCount or YukaGoseiCount is zero and nothing is
        ' drawn.
        Dim SolidBrush2 As SolidBrush
        ' The Pen(Color) constructor used below sets a width of 1. That one pen outlines every
        ' area in the call, whatever the area's size.
        Dim Pen1 As Pen

        ' An upper index of 2 gives three elements. Unlike Points2, this array is allocated by its
        ' declaration, so it can give Points2 a value other than Nothing before any area is read.
        Dim Points(2) As Point                              '描画ポリゴンのデータ
        ' Declared without a size, Points2 starts as Nothing. After the assignment below it holds
        ' either the Points triangle or an array made by the ReDim in the branch that matches the
        ' area's exact corner count.
        Dim Points2() As Point                              '三角点のデータ
        ' Points2 shares this triangle's array until its first ReDim. Every area that reaches the
        ' draw calls has 3 to 30 corners, and each of those counts reallocates Points2 first, so
        ' this triangle is never passed to the draw calls.
        Points(0) = New Point(-3000, -3000)
        Points(1) = New Point(-1000, -3000)
        Points(2) = New Point(-2500, -500)
        ' Plain ReDim later gives Points2 a new array instead of writing into this one, so Points
        ' is not overwritten by any area's corners.
        Points2 = Points

        ' RGB puts red in the low byte, which is the OLE color order that FromOle reads. The same
        ' brush and pen are reused for every area drawn in this call.
        SolidBrush2 = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        ' RGB packs red + green * 256 + blue * 65536. RGB(245, 255, 255) gives 245 + 65280 +
        ' 16711680 = 16777205 (&HFFFFF5) for the fill. RGB(150, 150, 150) gives 9868950
        ' (&H969696), and its three equal bytes give the same gray in either byte order.
        Pen1 = New Pen(ColorTranslator.FromOle(RGB(150, 150, 150)))

        ' If either count is zero, nothing is drawn. The For loops below would also run zero times
        ' in that case.
        If LineCount > 0 And YukaGoseiCount > 0 Then
            ' Area numbers run from 1 to YukaGoseiCount, so rows whose column 9 is outside that
            ' range are never drawn. Each area rescans all rows. For example, 500 rows and 20
            ' areas make 10,000 row checks.
            For line_cnt = 1 To YukaGoseiCount
                ' Ships is not cleared between areas, so rows above Len1 may still hold an earlier
                ' area's corners. That does no harm, because only rows 1 to Len1 are read, and all
                ' of them are written in this pass.
                Len1 = 0
                ' Rows run from 1 to LineCount, so row 0 of CadData is never read, and a LineCount
                ' above the array's last row index would throw IndexOutOfRangeException. Each area
                ' restarts at row 1, so its corner rows may sit anywhere in CadData, mixed with
                ' other areas' rows. Ships, with 31 by 5 = 155 elements, is allocated once per
                ' call and reused by every area.
                For i = 1 To LineCount
                    ' A row counts as a corner of this area only when all three columns match.
                    ' Corners are taken in CadData row order, and that order becomes the polygon's
                    ' vertex order.
                    If CadData(i, 9) = line_cnt And CadData(i, 8) = Kaisu And CadData(i, 0) = 13 Then
                        ' Len1 is both the number of matches so far and the Ships row for the
                        ' corner being stored. For example, if rows 4, 9 and 12 are the matches
                        ' for area 2, they become Ships rows 1, 2 and 3, and Len1 ends at 3. The
                        ' If above joins its three tests with And, so all three are evaluated for
                        ' every row, even when the first is false.
                        Len1 = Len1 + 1
                        ' This check runs before the store because Ships has no row 31. A 31st
                        ' corner abandons the whole area instead of drawing its first 30. The
                        ' remaining rows are not scanned for this area.
                        If Len1 = 31 Then
                            ' The GoTo leaves the inner For and skips past the If Len1 > 2 block
                            ' in a single jump. For example, if the 31st match is row 120 of 500,
                            ' rows 121 to 500 are not checked for this area. Points2 still holds
                            ' the last drawn area's corners, but nothing reads them before the
                            ' next drawn area's ReDim replaces the array.
                            GoTo NextLine
                        End If

                        ' Only columns 1 and 2 are copied, and each lands in the Ships column with
                        ' the same number. Column 1 becomes the point's X and column 2 becomes its
                        ' Y.
                        For j = 1 To 2
                            ' Val reads only the leading number of the text and gives 0 when there
                            ' is none, so bad text becomes a 0 coordinate rather than an error.
                            ' Int rounds down, not toward zero: "12.7" gives 12, "-12.3" gives -13
                            ' and "15abc" gives 15.
                            Ships(Len1, j) = Int(Val(CadData(i, j)))
                        Next
                     End If
                Next
                ' Fewer than three corners cannot make a polygon, so such areas are skipped
                ' without a message. Here Len1 is always 3 to 30, because a count of 31 jumps to
                ' NextLine.
                If Len1 > 2 Then
                    ' Each branch sizes Points2 to exactly Len1 entries and copies Ships rows 1 to
                    ' Len1 into indexes 0 to Len1 - 1. For example, Len1 = 4 fills Points2(0) to
                    ' Points2(3) from Ships rows 1 to 4. One extra slot would hold a default Point
                    ' and add a stray corner at (0, 0).
                    If Len1 = 3 Then
                        ' ReDim without Preserve drops the previous area's points, so no corner
                        ' carries over from the last area drawn.
                        ReDim Points2(2)
                        ' The Double stored in Ships is narrowed to Integer at run time when the
                        ' Point is built. A coordinate outside the Integer range throws
                        ' OverflowException.
                        Points2(0) = New Point(Ships(1, 1), Ships(1, 2))
                        ' Each Points2 index is one less than the Ships row it reads, because
                        ' Points2 starts at index 0 while stored corners start at row 1.
                        Points2(1) = New Point(Ships(2, 1), Ships(2, 2))
                        ' The code does not check that the three corners differ or that they lie
                        ' off a common line, so repeated or collinear corners still go to the draw
                        ' calls.
                        Points2(2) = New Point(Ships(3, 1), Ships(3, 2))
                    ElseIf Len1 = 4 Then
                        ' ReDim takes the last index, not the length, so four corners need an
                        ' upper bound of 3. The ElseIf tests run from top to bottom and stop at
                        ' the first match, so this branch is reached after one failed test, Len1 =
                        ' 3.
                        ReDim Points2(3)
                        Points2(0) = New Point(Ships(1, 1), Ships(1, 2))
                        Points2(1) = New Point(Ships(2, 1), Ships(2, 2))
                        Points2(2) = New Point(Ships(3, 1), Ships(3, 2))
                        ' Points2(3), taken from Ships row 4, is the last of four slots. The rows
                        ' must list corners around the edge. For example, the order (0, 0), (10,
                        ' 10), (10, 0), (0, 10) draws a crossed bowtie, not a square.
                        Points2(3) = New Point(Ships(4, 1), Ships(4, 2))
                    ElseIf Len1 = 5 Then
                        ' Five corners take bound 4 and are reached after two failed tests (3 and
                        ' 4). Each higher count fails one more test than the count below it before
                        ' its own branch matches.
                        ReDim Points2(4)
                        ' Points2(0) holds the area's first matching row in CadData order, and the
                        ' outline starts there.
                        Points2(0) = New Point(Ships(1, 1), Ships(1, 2))
                        Points2(1) = New Point(Ships(2, 1), Ships(2, 2))
                        Points2(2) = New Point(Ships(3, 1), Ships(3, 2))
                        Points2(3) = New Point(Ships(4, 1), Ships(4, 2))
                        ' Points2(4), taken from Ships row 5, is the fifth and last slot. Every
                        ' branch fills its slots in increasing order from 0, and the draw calls
                        ' use that order as the vertex order.
                        Points2(4) = New Point(Ships(5, 1), Ships(5, 2))
                    ElseIf Len1 = 6 Then
                        ' Six corners take bound 5. Two areas with the same count still get
                        ' separate arrays, because this ReDim runs again for each area that
                        ' reaches it.
                        ReDim Points2(5)
                        ' Int has already removed any fraction, so the conversion to Integer
                        ' changes no value here. Without Int, the Visual Basic conversion would
                        ' round halves to even, so 12.5 would become 12 and 13.5 would become 14.
                        Points2(0) = New Point(Ships(1, 1), Ships(1, 2))
                        Points2(1) = New Point(Ships(2, 1), Ships(2, 2))
                        Points2(2) = New Point(Ships(3, 1), Ships(3, 2))
                        Points2(3) = New Point(Ships(4, 1), Ships(4, 2))
                        Points2(4) = New Point(Ships(5, 1), Ships(5, 2))
                        Points2(5) = New Point(Ships(6, 1), Ships(6, 2))
                    ElseIf Len1 = 7 Then
                        ' Seven corners take bound 6 and are reached after four failed tests (3 to
                        ' 6). Len1 does not change inside this If, so exactly one branch runs for
                        ' each area.
                        ReDim Points2(6)
                        Points2(0) = New Point(Ships(1, 1), Ships(1, 2))
                        Points2(1) = New Point(Ships(2, 1), Ships(2, 2))
                        Points2(2) = New Point(Ships(3, 1), Ships(3, 2))
                        Points2(3) = New Point(Ships(4, 1), Ships(4, 2))
                        Points2(4) = New Point(Ships(5, 1), Ships(5, 2))
                        Points2(5) = New Point(Ships(6, 1), Ships(6, 2))
                        ' For example, if the seventh matching row holds "250.9" in column 1 and
                        ' "-40.2" in column 2, Ships row 7 holds 250 and -41, and this slot
                        ' becomes Point(250, -41).
                        Points2(6) = New Point(Ships(7, 1), Ships(7, 2))
                    ElseIf Len1 = 8 Then
                        ' Eight corners take bound 7. The count is of matching rows, not of
                        ' distinct points, so a quadrilateral whose four corner rows each appear
                        ' twice also lands in this branch.
                        ReDim Points2(7)
                        ' Negative coordinates from Ships pass through unchanged, and the code
                        ' sets no range for corners before drawing.
                        Points2(0) = New Point(Ships(1, 1), Ships(1, 2))
                        Points2(1) = New Point(Ships(2, 1), Ships(2, 2))
                        Points2(2) = New Point(Ships(3, 1), Ships(3, 2))
                        Points2(3) = New Point(Ships(4, 1), Ships(4, 2))
                        Points2(4) = New Point(Ships(5, 1), Ships(5, 2))
                        Points2(5) = New Point(Ships(6, 1), Ships(6, 2))
                        Points2(6) = New Point(Ships(7, 1), Ships(7, 2))
                        Points2(7) = New Point(Ships(8, 1), Ships(8, 2))
                    ElseIf Len1 = 9 Then
                        ' Nine corners take bound 8 and are reached after six failed tests (3 to
                        ' 8).
                        ReDim Points2(8)
                        Points2(0) = New Point(Ships(1, 1), Ships(1, 2))
                        Points2(1) = New Point(Ships(2, 1), Ships(2, 2))
                        Points2(2) = New Point(Ships(3, 1), Ships(3, 2))
                        Points2(3) = New Point(Ships(4, 1), Ships(4, 2))
                        Points2(4) = New Point(Ships(5, 1), Ships(5, 2))
                        Points2(5) = New Point(Ships(6, 1), Ships(6, 2))
                        Points2(6) = New Point(Ships(7, 1), Ships(7, 2))
                        Points2(7) = New Point(Ships(8, 1), Ships(8, 2))
                        ' Points2(8) takes Ships row 9. In every branch, slot k is filled from
                        ' Ships row k + 1, for k from 0 to Len1 - 1.
                        Points2(8) = New Point(Ships(9, 1), Ships(9, 2))
                    ElseIf Len1 = 10 Then
                        ' Ten corners take bound 9. Each drawn area allocates one new array in one
                        ' of these branches, so drawing 20 areas makes 20 arrays in a call. An
                        ' area's array has no other reference once the next drawn area's ReDim
                        ' replaces it.
                        ReDim Points2(9)
                        Points2(0) = New Point(Ships(1, 1), Ships(1, 2))
                        Points2(1) = New Point(Ships(2, 1), Ships(2, 2))
                        Points2(2) = New Point(Ships(3, 1), Ships(3, 2))
                        Points2(3) = New Point(Ships(4, 1), Ships(4, 2))
                        Points2(4) = New Point(Ships(5, 1), Ships(5, 2))
                        Points2(5) = New Point(Ships(6, 1), Ships(6, 2))
                        Points2(6) = New Point(Ships(7, 1), Ships(7, 2))
                        Points2(7) = New Point(Ships(8, 1), Ships(8, 2))
                        Points2(8) = New Point(Ships(9, 1), Ships(9, 2))
                        ' Listing these ten corners in reverse row order gives the same filled
                        ' region. Winding mode fills the inside of an outline that does not cross
                        ' itself, whichever way the outline turns.
                        Points2(9) = New Point(Ships(10, 1), Ships(10, 2))
                    ElseIf Len1 = 11 Then
                        ' Eleven corners take bound 10 and are reached after eight failed tests (3
                        ' to 10).
                        ReDim Points2(10)
                        Points2(0) = New Point(Ships(1, 1), Ships(1, 2))
                        Points2(1) = New Point(Ships(2, 1), Ships(2, 2))
                        Points2(2) = New Point(Ships(3, 1), Ships(3, 2))
                        Points2(3) = New Point(Ships(4, 1), Ships(4, 2))
                        Points2(4) = New Point(Ships(5, 1), Ships(5, 2))
                        Points2(5) = New Point(Ships(6, 1), Ships(6, 2))
                        Points2(6) = New Point(Ships(7, 1), Ships(7, 2))
                        Points2(7) = New Point(Ships(8, 1), Ships(8, 2))
                        Points2(8) = New Point(Ships(9, 1), Ships(9, 2))
                        Points2(9) = New Point(Ships(10, 1), Ships(10, 2))
                        Points2(10) = New Point(Ships(11, 1), Ships(11, 2))
                    ElseIf Len1 = 12 Then
                        ' Twelve corners take bound 11. The bound and the last assigned index must
                        ' change together. An assignment past the bound throws
                        ' IndexOutOfRangeException, and a bound past the last assignment leaves a
                        ' slot that is never set.
                        ReDim Points2(11)
                        Points2(0) = New Point(Ships(1, 1), Ships(1, 2))
                        Points2(1) = New Point(Ships(2, 1), Ships(2, 2))
                        Points2(2) = New Point(Ships(3, 1), Ships(3, 2))
                        Points2(3) = New Point(Ships(4, 1), Ships(4, 2))
                        Points2(4) = New Point(Ships(5, 1), Ships(5, 2))
                        Points2(5) = New Point(Ships(6, 1), Ships(6, 2))
                        Points2(6) = New Point(Ships(7, 1), Ships(7, 2))
                        Points2(7) = New Point(Ships(8, 1), Ships(8, 2))
                        Points2(8) = New Point(Ships(9, 1), Ships(9, 2))
                        Points2(9) = New Point(Ships(10, 1), Ships(10, 2))
                        Points2(10) = New Point(Ships(11, 1), Ships(11, 2))
                        Points2(11) = New Point(Ships(12, 1), Ships(12, 2))
                    ElseIf Len1 = 13 Then
                        ' Thirteen corners take bound 12. Ten tests (3 to 12) fail before this
                        ' one.
                        ReDim Points2(12)
                        Points2(0) = New Point(Ships(1, 1), Ships(1, 2))
                        Points2(1) = New Point(Ships(2, 1), Ships(2, 2))
                        Points2(2) = New Point(Ships(3, 1), Ships(3, 2))
                        Points2(3) = New Point(Ships(4, 1), Ships(4, 2))
                        Points2(4) = New Point(Ships(5, 1), Ships(5, 2))
                        Points2(5) = New Point(Ships(6, 1), Ships(6, 2))
                        Points2(6) = New Point(Ships(7, 1), Ships(7, 2))
                        Points2(7) = New Point(Ships(8, 1), Ships(8, 2))
                        Points2(8) = New Point(Ships(9, 1), Ships(9, 2))
                        Points2(9) = New Point(Ships(10, 1), Ships(10, 2))
                        Points2(10) = New Point(Ships(11, 1), Ships(11, 2))
                        Points2(11) = New Point(Ships(12, 1), Ships(12, 2))
                        ' Points2(12), taken from Ships row 13, ends this branch. Thirteen
                        ' matching rows, taken in CadData order, become thirteen vertices in the
                        ' same order.
                        Points2(12) = New Point(Ships(13, 1), Ships(13, 2))
                    ElseIf Len1 = 14 Then
                        ' Fourteen corners take bound 13. If the rows repeat the first corner at
                        ' the end, that repeat is counted here too and becomes a last vertex lying
                        ' on the first one.
                        ReDim Points2(13)
                        Points2(0) = New Point(Ships(1, 1), Ships(1, 2))
                        Points2(1) = New Point(Ships(2, 1), Ships(2, 2))
                        Points2(2) = New Point(Ships(3, 1), Ships(3, 2))
                        Points2(3) = New Point(Ships(4, 1), Ships(4, 2))
                        Points2(4) = New Point(Ships(5, 1), Ships(5, 2))
                        Points2(5) = New Point(Ships(6, 1), Ships(6, 2))
                        Points2(6) = New Point(Ships(7, 1), Ships(7, 2))
                        Points2(7) = New Point(Ships(8, 1), Ships(8, 2))
                        Points2(8) = New Point(Ships(9, 1), Ships(9, 2))
                        Points2(9) = New Point(Ships(10, 1), Ships(10, 2))
                        Points2(10) = New Point(Ships(11, 1), Ships(11, 2))
                        Points2(11) = New Point(Ships(12, 1), Ships(12, 2))
                        Points2(12) = New Point(Ships(13, 1), Ships(13, 2))
                        Points2(13) = New Point(Ships(14, 1), Ships(14, 2))
                    ElseIf Len1 = 15 Then
                        ' Fifteen corners take bound 14 and are reached after twelve failed tests
                        ' (3 to 14).
                        ReDim Points2(14)
                        Points2(0) = New Point(Ships(1, 1), Ships(1, 2))
                        Points2(1) = New Point(Ships(2, 1), Ships(2, 2))
                        Points2(2) = New Point(Ships(3, 1), Ships(3, 2))
                        Points2(3) = New Point(Ships(4, 1), Ships(4, 2))
                        Points2(4) = New Point(Ships(5, 1), Ships(5, 2))
                        Points2(5) = New Point(Ships(6, 1), Ships(6, 2))
                        Points2(6) = New Point(Ships(7, 1), Ships(7, 2))
                        Points2(7) = New Point(Ships(8, 1), Ships(8, 2))
                        Points2(8) = New Point(Ships(9, 1), Ships(9, 2))
                        Points2(9) = New Point(Ships(10, 1), Ships(10, 2))
                        Points2(10) = New Point(Ships(11, 1), Ships(11, 2))
                        Points2(11) = New Point(Ships(12, 1), Ships(12, 2))
                        Points2(12) = New Point(Ships(13, 1), Ships(13, 2))
                        Points2(13) = New Point(Ships(14, 1), Ships(14, 2))
                        ' Points2(14) takes Ships row 15. Fifteen vertices give the outline
                        ' fifteen edges: fourteen between listed points plus the closing one.
                        Points2(14) = New Point(Ships(15, 1), Ships(15, 2))
                    ElseIf Len1 = 16 Then
                        ' Sixteen corners take bound 15. The branches are chosen by exact equality
                        ' and cover each count from 3 to 30 once, so no count that passes Len1 > 2
                        ' reaches the draw calls without its own ReDim.
                        ReDim Points2(15)
                        Points2(0) = New Point(Ships(1, 1), Ships(1, 2))
                        Points2(1) = New Point(Ships(2, 1), Ships(2, 2))
                        Points2(2) = New Point(Ships(3, 1), Ships(3, 2))
                        Points2(3) = New Point(Ships(4, 1), Ships(4, 2))
                        Points2(4) = New Point(Ships(5, 1), Ships(5, 2))
                        Points2(5) = New Point(Ships(6, 1), Ships(6, 2))
                        Points2(6) = New Point(Ships(7, 1), Ships(7, 2))
                        Points2(7) = New Point(Ships(8, 1), Ships(8, 2))
                        Points2(8) = New Point(Ships(9, 1), Ships(9, 2))
                        Points2(9) = New Point(Ships(10, 1), Ships(10, 2))
                        Points2(10) = New Point(Ships(11, 1), Ships(11, 2))
                        Points2(11) = New Point(Ships(12, 1), Ships(12, 2))
                        Points2(12) = New Point(Ships(13, 1), Ships(13, 2))
                        Points2(13) = New Point(Ships(14, 1), Ships(14, 2))
                        Points2(14) = New Point(Ships(15, 1), Ships(15, 2))
                        Points2(15) = New Point(Ships(16, 1), Ships(16, 2))
                    ElseIf Len1 = 17 Then
                        ' Seventeen corners take bound 16 and are reached after fourteen failed
                        ' tests (3 to 16).
                        ReDim Points2(16)
                        Points2(0) = New Point(Ships(1, 1), Ships(1, 2))
                        Points2(1) = New Point(Ships(2, 1), Ships(2, 2))
                        Points2(2) = New Point(Ships(3, 1), Ships(3, 2))
                        Points2(3) = New Point(Ships(4, 1), Ships(4, 2))
                        Points2(4) = New Point(Ships(5, 1), Ships(5, 2))
                        Points2(5) = New Point(Ships(6, 1), Ships(6, 2))
                        Points2(6) = New Point(Ships(7, 1), Ships(7, 2))
                        Points2(7) = New Point(Ships(8, 1), Ships(8, 2))
                        Points2(8) = New Point(Ships(9, 1), Ships(9, 2))
                        Points2(9) = New Point(Ships(10, 1), Ships(10, 2))
                        Points2(10) = New Point(Ships(11, 1), Ships(11, 2))
                        Points2(11) = New Point(Ships(12, 1), Ships(12, 2))
                        Points2(12) = New Point(Ships(13, 1), Ships(13, 2))
                        Points2(13) = New Point(Ships(14, 1), Ships(14, 2))
                        Points2(14) = New Point(Ships(15, 1), Ships(15, 2))
                        Points2(15) = New Point(Ships(16, 1), Ships(16, 2))
                        Points2(16) = New Point(Ships(17, 1), Ships(17, 2))
                    ElseIf Len1 = 18 Then
                        ' Eighteen corners take bound 17 and are reached after fifteen failed
                        ' tests (3 to 17). Each of those tests compares the same unchanged Len1.
                        ReDim Points2(17)
                        Points2(0) = New Point(Ships(1, 1), Ships(1, 2))
                        Points2(1) = New Point(Ships(2, 1), Ships(2, 2))
                        Points2(2) = New Point(Ships(3, 1), Ships(3, 2))
                        Points2(3) = New Point(Ships(4, 1), Ships(4, 2))
                        Points2(4) = New Point(Ships(5, 1), Ships(5, 2))
                        Points2(5) = New Point(Ships(6, 1), Ships(6, 2))
                        Points2(6) = New Point(Ships(7, 1), Ships(7, 2))
                        Points2(7) = New Point(Ships(8, 1), Ships(8, 2))
                        Points2(8) = New Point(Ships(9, 1), Ships(9, 2))
                        Points2(9) = New Point(Ships(10, 1), Ships(10, 2))
                        Points2(10) = New Point(Ships(11, 1), Ships(11, 2))
                        Points2(11) = New Point(Ships(12, 1), Ships(12, 2))
                        Points2(12) = New Point(Ships(13, 1), Ships(13, 2))
                        Points2(13) = New Point(Ships(14, 1), Ships(14, 2))
                        Points2(14) = New Point(Ships(15, 1), Ships(15, 2))
                        Points2(15) = New Point(Ships(16, 1), Ships(16, 2))
                        Points2(16) = New Point(Ships(17, 1), Ships(17, 2))
                        Points2(17) = New Point(Ships(18, 1), Ships(18, 2))
                    ElseIf Len1 = 19 Then
                        ' Nineteen corners take bound 18. The branch builds 19 Points, each from
                        ' two values read out of Ships.
                        ReDim Points2(18)
                        Points2(0) = New Point(Ships(1, 1), Ships(1, 2))
                        Points2(1) = New Point(Ships(2, 1), Ships(2, 2))
                        Points2(2) = New Point(Ships(3, 1), Ships(3, 2))
                        Points2(3) = New Point(Ships(4, 1), Ships(4, 2))
                        Points2(4) = New Point(Ships(5, 1), Ships(5, 2))
                        Points2(5) = New Point(Ships(6, 1), Ships(6, 2))
                        Points2(6) = New Point(Ships(7, 1), Ships(7, 2))
                        Points2(7) = New Point(Ships(8, 1), Ships(8, 2))
                        Points2(8) = New Point(Ships(9, 1), Ships(9, 2))
                        Points2(9) = New Point(Ships(10, 1), Ships(10, 2))
                        Points2(10) = New Point(Ships(11, 1), Ships(11, 2))
                        Points2(11) = New Point(Ships(12, 1), Ships(12, 2))
                        Points2(12) = New Point(Ships(13, 1), Ships(13, 2))
                        Points2(13) = New Point(Ships(14, 1), Ships(14, 2))
                        Points2(14) = New Point(Ships(15, 1), Ships(15, 2))
                        Points2(15) = New Point(Ships(16, 1), Ships(16, 2))
                        Points2(16) = New Point(Ships(17, 1), Ships(17, 2))
                        Points2(17) = New Point(Ships(18, 1), Ships(18, 2))
                        Points2(18) = New Point(Ships(19, 1), Ships(19, 2))
                    ElseIf Len1 = 20 Then
                        ' Twenty corners take bound 19 and are reached after seventeen failed
                        ' tests (3 to 19).
                        ReDim Points2(19)
                        Points2(0) = New Point(Ships(1, 1), Ships(1, 2))
                        Points2(1) = New Point(Ships(2, 1), Ships(2, 2))
                        Points2(2) = New Point(Ships(3, 1), Ships(3, 2))
                        Points2(3) = New Point(Ships(4, 1), Ships(4, 2))
                        Points2(4) = New Point(Ships(5, 1), Ships(5, 2))
                        Points2(5) = New Point(Ships(6, 1), Ships(6, 2))
                        Points2(6) = New Point(Ships(7, 1), Ships(7, 2))
                        Points2(7) = New Point(Ships(8, 1), Ships(8, 2))
                        Points2(8) = New Point(Ships(9, 1), Ships(9, 2))
                        Points2(9) = New Point(Ships(10, 1), Ships(10, 2))
                        Points2(10) = New Point(Ships(11, 1), Ships(11, 2))
                        Points2(11) = New Point(Ships(12, 1), Ships(12, 2))
                        Points2(12) = New Point(Ships(13, 1), Ships(13, 2))
                        Points2(13) = New Point(Ships(14, 1), Ships(14, 2))
                        Points2(14) = New Point(Ships(15, 1), Ships(15, 2))
                        Points2(15) = New Point(Ships(16, 1), Ships(16, 2))
                        Points2(16) = New Point(Ships(17, 1), Ships(17, 2))
                        Points2(17) = New Point(Ships(18, 1), Ships(18, 2))
                        Points2(18) = New Point(Ships(19, 1), Ships(19, 2))
                        Points2(19) = New Point(Ships(20, 1), Ships(20, 2))
                    ElseIf Len1 = 21 Then
                        ' Twenty-one corners take bound 20. This count needs exactly 21 rows where
                        ' column 9 equals line_cnt, column 8 equals Kaisu and column 0 equals 13.
                        ReDim Points2(20)
                        Points2(0) = New Point(Ships(1, 1), Ships(1, 2))
                        Points2(1) = New Point(Ships(2, 1), Ships(2, 2))
                        Points2(2) = New Point(Ships(3, 1), Ships(3, 2))
                        Points2(3) = New Point(Ships(4, 1), Ships(4, 2))
                        Points2(4) = New Point(Ships(5, 1), Ships(5, 2))
                        Points2(5) = New Point(Ships(6, 1), Ships(6, 2))
                        Points2(6) = New Point(Ships(7, 1), Ships(7, 2))
                        Points2(7) = New Point(Ships(8, 1), Ships(8, 2))
                        Points2(8) = New Point(Ships(9, 1), Ships(9, 2))
                        Points2(9) = New Point(Ships(10, 1), Ships(10, 2))
                        Points2(10) = New Point(Ships(11, 1), Ships(11, 2))
                        Points2(11) = New Point(Ships(12, 1), Ships(12, 2))
                        Points2(12) = New Point(Ships(13, 1), Ships(13, 2))
                        Points2(13) = New Point(Ships(14, 1), Ships(14, 2))
                        Points2(14) = New Point(Ships(15, 1), Ships(15, 2))
                        Points2(15) = New Point(Ships(16, 1), Ships(16, 2))
                        Points2(16) = New Point(Ships(17, 1), Ships(17, 2))
                        Points2(17) = New Point(Ships(18, 1), Ships(18, 2))
                        Points2(18) = New Point(Ships(19, 1), Ships(19, 2))
                        Points2(19) = New Point(Ships(20, 1), Ships(20, 2))
                        Points2(20) = New Point(Ships(21, 1), Ships(21, 2))
                    ElseIf Len1 = 22 Then
                        ' Twenty-two corners take bound 21 and are reached after nineteen failed
                        ' tests (3 to 21).
                        ReDim Points2(21)
                        Points2(0) = New Point(Ships(1, 1), Ships(1, 2))
                        Points2(1) = New Point(Ships(2, 1), Ships(2, 2))
                        Points2(2) = New Point(Ships(3, 1), Ships(3, 2))
                        Points2(3) = New Point(Ships(4, 1), Ships(4, 2))
                        Points2(4) = New Point(Ships(5, 1), Ships(5, 2))
                        Points2(5) = New Point(Ships(6, 1), Ships(6, 2))
                        Points2(6) = New Point(Ships(7, 1), Ships(7, 2))
                        Points2(7) = New Point(Ships(8, 1), Ships(8, 2))
                        Points2(8) = New Point(Ships(9, 1), Ships(9, 2))
                        Points2(9) = New Point(Ships(10, 1), Ships(10, 2))
                        Points2(10) = New Point(Ships(11, 1), Ships(11, 2))
                        Points2(11) = New Point(Ships(12, 1), Ships(12, 2))
                        Points2(12) = New Point(Ships(13, 1), Ships(13, 2))
                        Points2(13) = New Point(Ships(14, 1), Ships(14, 2))
                        Points2(14) = New Point(Ships(15, 1), Ships(15, 2))
                        Points2(15) = New Point(Ships(16, 1), Ships(16, 2))
                        Points2(16) = New Point(Ships(17, 1), Ships(17, 2))
                        Points2(17) = New Point(Ships(18, 1), Ships(18, 2))
                        Points2(18) = New Point(Ships(19, 1), Ships(19, 2))
                        Points2(19) = New Point(Ships(20, 1), Ships(20, 2))
                        Points2(20) = New Point(Ships(21, 1), Ships(21, 2))
                        Points2(21) = New Point(Ships(22, 1), Ships(22, 2))
                    ElseIf Len1 = 23 Then
                        ' Twenty-three corners take bound 22. Every value stored in Ships is
                        ' already a whole number because Int ran before the store, so a corner
                        ' given as "99.99" is drawn at 99, not 100.
                        ReDim Points2(22)
                        Points2(0) = New Point(Ships(1, 1), Ships(1, 2))
                        Points2(1) = New Point(Ships(2, 1), Ships(2, 2))
                        Points2(2) = New Point(Ships(3, 1), Ships(3, 2))
                        Points2(3) = New Point(Ships(4, 1), Ships(4, 2))
                        Points2(4) = New Point(Ships(5, 1), Ships(5, 2))
                        Points2(5) = New Point(Ships(6, 1), Ships(6, 2))
                        Points2(6) = New Point(Ships(7, 1), Ships(7, 2))
                        Points2(7) = New Point(Ships(8, 1), Ships(8, 2))
                        Points2(8) = New Point(Ships(9, 1), Ships(9, 2))
                        Points2(9) = New Point(Ships(10, 1), Ships(10, 2))
                        Points2(10) = New Point(Ships(11, 1), Ships(11, 2))
                        Points2(11) = New Point(Ships(12, 1), Ships(12, 2))
                        Points2(12) = New Point(Ships(13, 1), Ships(13, 2))
                        Points2(13) = New Point(Ships(14, 1), Ships(14, 2))
                        Points2(14) = New Point(Ships(15, 1), Ships(15, 2))
                        Points2(15) = New Point(Ships(16, 1), Ships(16, 2))
                        Points2(16) = New Point(Ships(17, 1), Ships(17, 2))
                        Points2(17) = New Point(Ships(18, 1), Ships(18, 2))
                        Points2(18) = New Point(Ships(19, 1), Ships(19, 2))
                        Points2(19) = New Point(Ships(20, 1), Ships(20, 2))
                        Points2(20) = New Point(Ships(21, 1), Ships(21, 2))
                        Points2(21) = New Point(Ships(22, 1), Ships(22, 2))
                        Points2(22) = New Point(Ships(23, 1), Ships(23, 2))
                    ElseIf Len1 = 24 Then
                        ' Twenty-four corners take bound 23 and are reached after twenty-one
                        ' failed tests (3 to 23).
                        ReDim Points2(23)
                        Points2(0) = New Point(Ships(1, 1), Ships(1, 2))
                        Points2(1) = New Point(Ships(2, 1), Ships(2, 2))
                        Points2(2) = New Point(Ships(3, 1), Ships(3, 2))
                        Points2(3) = New Point(Ships(4, 1), Ships(4, 2))
                        Points2(4) = New Point(Ships(5, 1), Ships(5, 2))
                        Points2(5) = New Point(Ships(6, 1), Ships(6, 2))
                        Points2(6) = New Point(Ships(7, 1), Ships(7, 2))
                        Points2(7) = New Point(Ships(8, 1), Ships(8, 2))
                        Points2(8) = New Point(Ships(9, 1), Ships(9, 2))
                        Points2(9) = New Point(Ships(10, 1), Ships(10, 2))
                        Points2(10) = New Point(Ships(11, 1), Ships(11, 2))
                        Points2(11) = New Point(Ships(12, 1), Ships(12, 2))
                        Points2(12) = New Point(Ships(13, 1), Ships(13, 2))
                        Points2(13) = New Point(Ships(14, 1), Ships(14, 2))
                        Points2(14) = New Point(Ships(15, 1), Ships(15, 2))
                        Points2(15) = New Point(Ships(16, 1), Ships(16, 2))
                        Points2(16) = New Point(Ships(17, 1), Ships(17, 2))
                        Points2(17) = New Point(Ships(18, 1), Ships(18, 2))
                        Points2(18) = New Point(Ships(19, 1), Ships(19, 2))
                        Points2(19) = New Point(Ships(20, 1), Ships(20, 2))
                        Points2(20) = New Point(Ships(21, 1), Ships(21, 2))
                        Points2(21) = New Point(Ships(22, 1), Ships(22, 2))
                        Points2(22) = New Point(Ships(23, 1), Ships(23, 2))
                        Points2(23) = New Point(Ships(24, 1), Ships(24, 2))
                    ElseIf Len1 = 25 Then
                        ' Twenty-five corners take bound 24 and are reached after twenty-two
                        ' failed tests (3 to 24). A coordinate outside the Integer range raises
                        ' its exception here and leaves the area loop, so areas with higher
                        ' numbers are not drawn in that call.
                        ReDim Points2(24)
                        Points2(0) = New Point(Ships(1, 1), Ships(1, 2))
                        Points2(1) = New Point(Ships(2, 1), Ships(2, 2))
                        Points2(2) = New Point(Ships(3, 1), Ships(3, 2))
                        Points2(3) = New Point(Ships(4, 1), Ships(4, 2))
                        Points2(4) = New Point(Ships(5, 1), Ships(5, 2))
                        Points2(5) = New Point(Ships(6, 1), Ships(6, 2))
                        Points2(6) = New Point(Ships(7, 1), Ships(7, 2))
                        Points2(7) = New Point(Ships(8, 1), Ships(8, 2))
                        Points2(8) = New Point(Ships(9, 1), Ships(9, 2))
                        Points2(9) = New Point(Ships(10, 1), Ships(10, 2))
                        Points2(10) = New Point(Ships(11, 1), Ships(11, 2))
                        Points2(11) = New Point(Ships(12, 1), Ships(12, 2))
                        Points2(12) = New Point(Ships(13, 1), Ships(13, 2))
                        Points2(13) = New Point(Ships(14, 1), Ships(14, 2))
                        Points2(14) = New Point(Ships(15, 1), Ships(15, 2))
                        Points2(15) = New Point(Ships(16, 1), Ships(16, 2))
                        Points2(16) = New Point(Ships(17, 1), Ships(17, 2))
                        Points2(17) = New Point(Ships(18, 1), Ships(18, 2))
                        Points2(18) = New Point(Ships(19, 1), Ships(19, 2))
                        Points2(19) = New Point(Ships(20, 1), Ships(20, 2))
                        Points2(20) = New Point(Ships(21, 1), Ships(21, 2))
                        Points2(21) = New Point(Ships(22, 1), Ships(22, 2))
                        Points2(22) = New Point(Ships(23, 1), Ships(23, 2))
                        Points2(23) = New Point(Ships(24, 1), Ships(24, 2))
                        Points2(24) = New Point(Ships(25, 1), Ships(25, 2))
                    ElseIf Len1 = 26 Then
                        ' Twenty-six corners take bound 25 and are reached after twenty-three
                        ' failed tests (3 to 25).
                        ReDim Points2(25)
                        Points2(0) = New Point(Ships(1, 1), Ships(1, 2))
                        Points2(1) = New Point(Ships(2, 1), Ships(2, 2))
                        Points2(2) = New Point(Ships(3, 1), Ships(3, 2))
                        Points2(3) = New Point(Ships(4, 1), Ships(4, 2))
                        Points2(4) = New Point(Ships(5, 1), Ships(5, 2))
                        Points2(5) = New Point(Ships(6, 1), Ships(6, 2))
                        Points2(6) = New Point(Ships(7, 1), Ships(7, 2))
                        Points2(7) = New Point(Ships(8, 1), Ships(8, 2))
                        Points2(8) = New Point(Ships(9, 1), Ships(9, 2))
                        Points2(9) = New Point(Ships(10, 1), Ships(10, 2))
                        Points2(10) = New Point(Ships(11, 1), Ships(11, 2))
                        Points2(11) = New Point(Ships(12, 1), Ships(12, 2))
                        Points2(12) = New Point(Ships(13, 1), Ships(13, 2))
                        Points2(13) = New Point(Ships(14, 1), Ships(14, 2))
                        Points2(14) = New Point(Ships(15, 1), Ships(15, 2))
                        Points2(15) = New Point(Ships(16, 1), Ships(16, 2))
                        Points2(16) = New Point(Ships(17, 1), Ships(17, 2))
                        Points2(17) = New Point(Ships(18, 1), Ships(18, 2))
                        Points2(18) = New Point(Ships(19, 1), Ships(19, 2))
                        Points2(19) = New Point(Ships(20, 1), Ships(20, 2))
                        Points2(20) = New Point(Ships(21, 1), Ships(21, 2))
                        Points2(21) = New Point(Ships(22, 1), Ships(22, 2))
                        Points2(22) = New Point(Ships(23, 1), Ships(23, 2))
                        Points2(23) = New Point(Ships(24, 1), Ships(24, 2))
                        Points2(24) = New Point(Ships(25, 1), Ships(25, 2))
                        Points2(25) = New Point(Ships(26, 1), Ships(26, 2))
                    ElseIf Len1 = 27 Then
                        ' Twenty-seven corners take bound 26. The fill and the outline that follow
                        ' both use this same array, so they draw exactly these 27 vertices in the
                        ' same order.
                        ReDim Points2(26)
                        Points2(0) = New Point(Ships(1, 1), Ships(1, 2))
                        Points2(1) = New Point(Ships(2, 1), Ships(2, 2))
                        Points2(2) = New Point(Ships(3, 1), Ships(3, 2))
                        Points2(3) = New Point(Ships(4, 1), Ships(4, 2))
                        Points2(4) = New Point(Ships(5, 1), Ships(5, 2))
                        Points2(5) = New Point(Ships(6, 1), Ships(6, 2))
                        Points2(6) = New Point(Ships(7, 1), Ships(7, 2))
                        Points2(7) = New Point(Ships(8, 1), Ships(8, 2))
                        Points2(8) = New Point(Ships(9, 1), Ships(9, 2))
                        Points2(9) = New Point(Ships(10, 1), Ships(10, 2))
                        Points2(10) = New Point(Ships(11, 1), Ships(11, 2))
                        Points2(11) = New Point(Ships(12, 1), Ships(12, 2))
                        Points2(12) = New Point(Ships(13, 1), Ships(13, 2))
                        Points2(13) = New Point(Ships(14, 1), Ships(14, 2))
                        Points2(14) = New Point(Ships(15, 1), Ships(15, 2))
                        Points2(15) = New Point(Ships(16, 1), Ships(16, 2))
                        Points2(16) = New Point(Ships(17, 1), Ships(17, 2))
                        Points2(17) = New Point(Ships(18, 1), Ships(18, 2))
                        Points2(18) = New Point(Ships(19, 1), Ships(19, 2))
                        Points2(19) = New Point(Ships(20, 1), Ships(20, 2))
                        Points2(20) = New Point(Ships(21, 1), Ships(21, 2))
                        Points2(21) = New Point(Ships(22, 1), Ships(22, 2))
                        Points2(22) = New Point(Ships(23, 1), Ships(23, 2))
                        Points2(23) = New Point(Ships(24, 1), Ships(24, 2))
                        Points2(24) = New Point(Ships(25, 1), Ships(25, 2))
                        Points2(25) = New Point(Ships(26, 1), Ships(26, 2))
                        Points2(26) = New Point(Ships(27, 1), Ships(27, 2))
                    ElseIf Len1 = 28 Then
                        ' Twenty-eight corners take bound 27 and are reached after twenty-five
                        ' failed tests (3 to 27).
                        ReDim Points2(27)
                        Points2(0) = New Point(Ships(1, 1), Ships(1, 2))
                        Points2(1) = New Point(Ships(2, 1), Ships(2, 2))
                        Points2(2) = New Point(Ships(3, 1), Ships(3, 2))
                        Points2(3) = New Point(Ships(4, 1), Ships(4, 2))
                        Points2(4) = New Point(Ships(5, 1), Ships(5, 2))
                        Points2(5) = New Point(Ships(6, 1), Ships(6, 2))
                        Points2(6) = New Point(Ships(7, 1), Ships(7, 2))
                        Points2(7) = New Point(Ships(8, 1), Ships(8, 2))
                        Points2(8) = New Point(Ships(9, 1), Ships(9, 2))
                        Points2(9) = New Point(Ships(10, 1), Ships(10, 2))
                        Points2(10) = New Point(Ships(11, 1), Ships(11, 2))
                        Points2(11) = New Point(Ships(12, 1), Ships(12, 2))
                        Points2(12) = New Point(Ships(13, 1), Ships(13, 2))
                        Points2(13) = New Point(Ships(14, 1), Ships(14, 2))
                        Points2(14) = New Point(Ships(15, 1), Ships(15, 2))
                        Points2(15) = New Point(Ships(16, 1), Ships(16, 2))
                        Points2(16) = New Point(Ships(17, 1), Ships(17, 2))
                        Points2(17) = New Point(Ships(18, 1), Ships(18, 2))
                        Points2(18) = New Point(Ships(19, 1), Ships(19, 2))
                        Points2(19) = New Point(Ships(20, 1), Ships(20, 2))
                        Points2(20) = New Point(Ships(21, 1), Ships(21, 2))
                        Points2(21) = New Point(Ships(22, 1), Ships(22, 2))
                        Points2(22) = New Point(Ships(23, 1), Ships(23, 2))
                        Points2(23) = New Point(Ships(24, 1), Ships(24, 2))
                        Points2(24) = New Point(Ships(25, 1), Ships(25, 2))
                        Points2(25) = New Point(Ships(26, 1), Ships(26, 2))
                        Points2(26) = New Point(Ships(27, 1), Ships(27, 2))
                        Points2(27) = New Point(Ships(28, 1), Ships(28, 2))
                    ElseIf Len1 = 29 Then
                        ' Twenty-nine corners take bound 28 and are reached after twenty-six
                        ' failed tests (3 to 28).
                        ReDim Points2(28)
                        Points2(0) = New Point(Ships(1, 1), Ships(1, 2))
                        Points2(1) = New Point(Ships(2, 1), Ships(2, 2))
                        Points2(2) = New Point(Ships(3, 1), Ships(3, 2))
                        Points2(3) = New Point(Ships(4, 1), Ships(4, 2))
                        Points2(4) = New Point(Ships(5, 1), Ships(5, 2))
                        Points2(5) = New Point(Ships(6, 1), Ships(6, 2))
                        Points2(6) = New Point(Ships(7, 1), Ships(7, 2))
                        Points2(7) = New Point(Ships(8, 1), Ships(8, 2))
                        Points2(8) = New Point(Ships(9, 1), Ships(9, 2))
                        Points2(9) = New Point(Ships(10, 1), Ships(10, 2))
                        Points2(10) = New Point(Ships(11, 1), Ships(11, 2))
                        Points2(11) = New Point(Ships(12, 1), Ships(12, 2))
                        Points2(12) = New Point(Ships(13, 1), Ships(13, 2))
                        Points2(13) = New Point(Ships(14, 1), Ships(14, 2))
                        Points2(14) = New Point(Ships(15, 1), Ships(15, 2))
                        Points2(15) = New Point(Ships(16, 1), Ships(16, 2))
                        Points2(16) = New Point(Ships(17, 1), Ships(17, 2))
                        Points2(17) = New Point(Ships(18, 1), Ships(18, 2))
                        Points2(18) = New Point(Ships(19, 1), Ships(19, 2))
                        Points2(19) = New Point(Ships(20, 1), Ships(20, 2))
                        Points2(20) = New Point(Ships(21, 1), Ships(21, 2))
                        Points2(21) = New Point(Ships(22, 1), Ships(22, 2))
                        Points2(22) = New Point(Ships(23, 1), Ships(23, 2))
                        Points2(23) = New Point(Ships(24, 1), Ships(24, 2))
                        Points2(24) = New Point(Ships(25, 1), Ships(25, 2))
                        Points2(25) = New Point(Ships(26, 1), Ships(26, 2))
                        Points2(26) = New Point(Ships(27, 1), Ships(27, 2))
                        Points2(27) = New Point(Ships(28, 1), Ships(28, 2))
                        ' Points2(28), taken from Ships row 29, ends this branch. One more
                        ' matching row would send the area to the 30-corner branch, and two more
                        ' would abandon it.
                        Points2(28) = New Point(Ships(29, 1), Ships(29, 2))
                    ElseIf Len1 = 30 Then
                        ' Thirty is the largest count that can reach this point. It matches the
                        ' upper bound of Ships and the cutoff of 31 above, so allowing more
                        ' corners means changing Ships, the cutoff and these branches together.
                        ReDim Points2(29)
                        ' Reaching this line takes 27 failed tests (3 to 29), the longest path
                        ' through the ladder.
                        Points2(0) = New Point(Ships(1, 1), Ships(1, 2))
                        Points2(1) = New Point(Ships(2, 1), Ships(2, 2))
                        Points2(2) = New Point(Ships(3, 1), Ships(3, 2))
                        Points2(3) = New Point(Ships(4, 1), Ships(4, 2))
                        Points2(4) = New Point(Ships(5, 1), Ships(5, 2))
                        Points2(5) = New Point(Ships(6, 1), Ships(6, 2))
                        Points2(6) = New Point(Ships(7, 1), Ships(7, 2))
                        Points2(7) = New Point(Ships(8, 1), Ships(8, 2))
                        Points2(8) = New Point(Ships(9, 1), Ships(9, 2))
                        Points2(9) = New Point(Ships(10, 1), Ships(10, 2))
                        Points2(10) = New Point(Ships(11, 1), Ships(11, 2))
                        Points2(11) = New Point(Ships(12, 1), Ships(12, 2))
                        Points2(12) = New Point(Ships(13, 1), Ships(13, 2))
                        Points2(13) = New Point(Ships(14, 1), Ships(14, 2))
                        Points2(14) = New Point(Ships(15, 1), Ships(15, 2))
                        Points2(15) = New Point(Ships(16, 1), Ships(16, 2))
                        Points2(16) = New Point(Ships(17, 1), Ships(17, 2))
                        Points2(17) = New Point(Ships(18, 1), Ships(18, 2))
                        Points2(18) = New Point(Ships(19, 1), Ships(19, 2))
                        Points2(19) = New Point(Ships(20, 1), Ships(20, 2))
                        Points2(20) = New Point(Ships(21, 1), Ships(21, 2))
                        Points2(21) = New Point(Ships(22, 1), Ships(22, 2))
                        Points2(22) = New Point(Ships(23, 1), Ships(23, 2))
                        Points2(23) = New Point(Ships(24, 1), Ships(24, 2))
                        Points2(24) = New Point(Ships(25, 1), Ships(25, 2))
                        Points2(25) = New Point(Ships(26, 1), Ships(26, 2))
                        Points2(26) = New Point(Ships(27, 1), Ships(27, 2))
                        Points2(27) = New Point(Ships(28, 1), Ships(28, 2))
                        Points2(28) = New Point(Ships(29, 1), Ships(29, 2))
                        ' Points2(29) reads Ships row 30, the last row Ships has. No branch reads
                        ' a row above 30.
                        Points2(29) = New Point(Ships(30, 1), Ships(30, 2))
                    End If
                    '描画
                    g.FillPolygon(SolidBrush2, Points2, Drawing2D.FillMode.Winding)
                    ' DrawPolygon joins the last point back to the first, so the corner rows need
                    ' not repeat the start point. The fill above uses Winding mode, so an outline
                    ' that crosses itself is filled solid instead of leaving alternating holes.
                    ' The outline is drawn after the fill so the fill does not cover it.
                    g.DrawPolygon(Pen1, Points2)
                End If
' This label is reached both after an area is drawn and when an area passes 30 corners. Len1 is
' reset at the top of the next pass, so the abandoned count does not carry over.
NextLine:
            Next line_cnt
        End If

        ' SolidBrush wraps a GDI+ brush, and Dispose releases it now instead of at finalization. A
        ' new brush and pen are made in each call, so neither is shared between calls.
        SolidBrush2.Dispose()
        ' The pen is disposed only after the area loop ends, because every area's DrawPolygon uses
        ' this same pen.
        Pen1.Dispose()

    End Sub

End Class
