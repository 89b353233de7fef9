Imports System.Drawing.Drawing2D

Partial Public Class maincad
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' This draws each multi-point floor of storey Kaisu as a filled and outlined polygon of 3 to
    ''' 30 points, optionally with its room name. It draws through g, so g must be set before this
    ''' is called.
    ''' </summary>
    Private Sub 多角床表示Paint()
        ' Together with pointY, this holds the label centre read from the floor's first row. Both
        ' are set only when jStart reaches 1, but they are never stale when used. Drawing needs
        ' jStart above 2, and that count can only be reached after the first-row step has run for
        ' the same floor.
        Dim pointX As Single
        ' The label's y is kept here as stored, not flipped. The label step flips it to match the
        ' mirrored text space.
        Dim pointY As Single
        ' Declared without a type, so each element is an Object holding the Double that Int
        ' returns. Rows 1 to 30 hold one vertex each, with x in column 1 and y in column 2. Row 0
        ' and columns 0, 3 and 4 are never written or read in this routine.
        Dim pointXY(30, 4)
        ' j walks the CadData rows from 1 to LineCount. When a floor's first vertex is found, its
        ' value is also copied into jFirst.
        Dim j As Integer
        ' When the row scan ends, jStart is the floor's vertex count, and it chooses which branch
        ' below builds the point array.
        Dim jStart As Integer
        ' The CadData row of the floor's first vertex. It is kept so the fill colour in column 15
        ' can be read from that same row after the scan has moved past it.
        Dim jFirst As Integer
        ' Created once for the whole call and shared by every floor's label. It is disposed only
        ' at the end of the routine.
        Dim bf As System.Drawing.Font              '描画フォント
        ' An Integer, so the truncated result of the scaling below is what reaches the Font
        ' constructor.
        Dim MojiSize As Integer

        ' The text size is 250 at a scaleFactor of 0.04 or below. Above that it shrinks in inverse
        ' proportion and is truncated. For example, a scaleFactor of 0.08 gives Fix(250 * 0.04 /
        ' 0.08) = 125.
        MojiSize = 2.5 * 100
        ' The test is strictly greater. A scaleFactor of exactly 0.04 keeps 250, and so does any
        ' smaller one, so the text never grows past that size.
        If scaleFactor > 0.04 Then
            ' Fix truncates toward zero, so a scaleFactor of 0.07 gives 250 * 0.04 / 0.07 =
            ' 142.86, stored as 142. Since 250 * 0.04 is 10, any scaleFactor above 10 gives a size
            ' of 0. The Font constructor rejects a size of 0 with an ArgumentException.
            MojiSize = Fix(MojiSize * 0.04 / scaleFactor)
        End If
        ' The size is in points, the Font default unit, so the drawn text height also follows
        ' whatever transform g carries. If the named family is not installed, the Font constructor
        ' substitutes a default family rather than failing.
        bf = New System.Drawing.Font("ＭＳ ゴシック", MojiSize, FontStyle.Regular)
        ' One brush variable serves both the floor fill and the label text. Each switch disposes
        ' the old brush before creating the next, so only one brush is alive at a time.
        Dim brushY As SolidBrush
        ' Disposed and recreated for every floor that is drawn. Only the last pen is left for the
        ' cleanup at the end.
        Dim Pen1 As Pen
        ' A default StringFormat used only to measure the label. DrawString below is called
        ' without it and uses its own default layout.
        Dim sf As StringFormat = New StringFormat()
        ' The three starting points give pens a valid array to begin with. They are never drawn,
        ' because pens is reassigned on every path that reaches FillPolygon or DrawPolygon.
        Dim pens As Point() = {New Point(-3000, -3000), New Point(-1000, -3000), New Point(-2500, -500)}
        ' RGB packs red into the low byte and blue into the high byte, which is the order
        ' ColorTranslator.FromOle reads. The components therefore come out as written: 245 red,
        ' 255 green, 255 blue.
        brushY = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))   '壁中央色設定
        '
        Pen1 = New Pen(ColorTranslator.FromOle(RGB(150, 150, 150)))
        ' From here on, a runtime error skips only the failing statement and the routine carries
        ' on. The font is created above this point, so an error there is not covered.
        On Error Resume Next
        '
        '床部材を配列に格納
        '
        Dim cc As Integer

        ' Both counts must be positive, or nothing is drawn at all.
        If LineCount > 0 And TakakuYukaCount > 0 Then
            ' Each floor number costs one full pass over all rows, so 5 floors across 2,000 rows
            ' make 10,000 row tests. Floors are drawn in rising number, so where fills overlap, a
            ' later floor paints over an earlier one.
            For dan = 1 To TakakuYukaCount
                ' The point count restarts for every floor. pointXY is not cleared, but only rows
                ' 1 to jStart are read afterwards, so values left from a larger earlier floor are
                ' never used.
                jStart = 0
                ' A row must match exactly, so a row whose column 9 holds 2.5 belongs to no floor,
                ' and no row can belong to two floors. Rows of other storeys, or with another
                ' column 0 value, are passed over, so a floor's vertices may be spread anywhere
                ' among unrelated rows.
                For j = 1 To LineCount
                    ' Vertices are taken in CadData row order, so the stored row order is the
                    ' polygon's drawing order. Reordering rows of one floor changes the outline
                    ' and can make it cross itself. Only rows with column 0 equal to 500, column 8
                    ' equal to Kaisu and column 9 equal to dan count as points of this floor. A
                    ' floor number outside 1 to TakakuYukaCount is never drawn.
                    If CadData(j, 9) = dan And CadData(j, 8) = Kaisu And CadData(j, 0) = 500 Then
                        ' The new count is also the pointXY row that receives this vertex. The
                        ' first match goes to row 1 and the thirtieth to row 30.
                        jStart = jStart + 1
                        ' A floor with a 31st point is dropped whole: the jump skips its drawing
                        ' and its label, so it is never cut down to 30 points. The jump also comes
                        ' before anything is written to row 31, which is past pointXY's upper
                        ' bound of 30.
                        If jStart = 31 Then
                            ' The jump leaves the row loop part way, so rows after the 31st match
                            ' are not scanned for this floor. jStart stays at 31 until the next
                            ' floor resets it.
                            GoTo skip120
                        End If

                        ' Only columns 1 and 2 of a row, the x and y of the point, are copied into
                        ' pointXY.
                        cc = 1
                        ' CadData columns 1 and 2 map straight onto pointXY columns 1 and 2. So
                        ' pointXY(k, 1) is the x and pointXY(k, 2) the y of the floor's k-th
                        ' vertex.
                        Do While cc <= 2
                            ' Val reads the numeric start of the cell and gives 0 for text with no
                            ' number, instead of raising an error. Int rounds toward minus
                            ' infinity, so 12.7 becomes 12 and -12.3 becomes -13, before the value
                            ' goes into an integer Point.
                            pointXY(jStart, cc) = Int(Val(CadData(j, cc)))
                            ' The loop test depends on this step. Without it cc would stay at 1
                            ' and the copy would never end.
                            cc = cc + 1
                        Loop
                        '
                        '４点以上の床の描画
                        '最初の点で部屋名を取得
                        '
                        If jStart = 1 Then
                            ' The room name, the name-display flag and the label position come
                            ' from the first row of the floor only. The same columns on later rows
                            ' of that floor are ignored.
                            jFirst = j
                            ' Heyamei and SitumeiHyoji are not local. After the routine they hold
                            ' the values from the last floor that had at least one matching row,
                            ' even if that floor was then dropped for having too few or too many
                            ' points.
                            Heyamei = CadData(j, 5)
                            ' Only the exact value 1 hides this floor's label, so 0 or any other
                            ' stored value lets it show.
                            SitumeiHyoji = CadData(j, 14)
                            ' Unlike the vertex columns, these two cells do not pass through Val.
                            ' A conversion error here is skipped under On Error Resume Next, which
                            ' leaves pointX or pointY at the previous floor's position.
                            pointX = CadData(j, 12)
                            ' The stored y is taken as is. The label step later works with its
                            ' negative.
                            pointY = CadData(j, 13)
                        End If
                    End If
                Next

                ' Every point count from 3 to 30 has its own branch below, so pens always holds
                ' exactly this floor's points when it is drawn. A floor with only 1 or 2 matching
                ' rows is skipped entirely, label included.
                If jStart > 2 Then
                    ' The branches test counts in rising order, so a 30-point floor passes 27
                    ' comparisons first. The 30-row bound of pointXY, the test for a 31st point
                    ' and the last branch must all agree. Raising the 31 limit alone would let a
                    ' point fall past the array bound. With no branch for that count, pens would
                    ' still hold the previous floor's points when drawn.
                    If jStart = 3 Then
                        ' DanX(2) has three elements, indices 0 to 2, because a VB bound is the
                        ' upper index, not the length. Being declared inside the branch, a new
                        ' array is made every time the branch runs.
                        Dim DanX(2) As Point
                        ' Point k of pointXY goes to array index k - 1 in every branch, because
                        ' pointXY rows start at 1 and Point arrays start at 0.
                        DanX(0) = New Point(pointXY(1, 1), pointXY(1, 2))
                        ' pointXY elements are Objects, so each argument is converted to Integer
                        ' at run time. A value outside the Integer range raises an error that On
                        ' Error Resume Next skips. That slot then keeps the default Point (0, 0)
                        ' and becomes a vertex at the origin.
                        DanX(1) = New Point(pointXY(2, 1), pointXY(2, 2))
                        DanX(2) = New Point(pointXY(3, 1), pointXY(3, 2))
                        ' Assigning an array copies the reference, not the points. pens and DanX
                        ' are the same array until pens is pointed elsewhere.
                        pens = DanX
                    ElseIf jStart = 4 Then
                        ' The declared bound must be one less than the number of assignments. A
                        ' larger bound would leave a trailing (0, 0) slot that FillPolygon and
                        ' DrawPolygon treat as a real vertex.
                        Dim DanX0(3) As Point
                        DanX0(0) = New Point(pointXY(1, 1), pointXY(1, 2))
                        DanX0(1) = New Point(pointXY(2, 1), pointXY(2, 2))
                        DanX0(2) = New Point(pointXY(3, 1), pointXY(3, 2))
                        DanX0(3) = New Point(pointXY(4, 1), pointXY(4, 2))
                        ' For a four-point floor stored as the corners of a 4000 by 3000 rectangle
                        ' from the origin, in that row order, pens becomes (0, 0), (4000, 0),
                        ' (4000, 3000), (0, 3000). The outline follows that order.
                        pens = DanX0
                    ElseIf jStart = 5 Then
                        Dim DanX1(4) As Point
                        DanX1(0) = New Point(pointXY(1, 1), pointXY(1, 2))
                        DanX1(1) = New Point(pointXY(2, 1), pointXY(2, 2))
                        DanX1(2) = New Point(pointXY(3, 1), pointXY(3, 2))
                        DanX1(3) = New Point(pointXY(4, 1), pointXY(4, 2))
                        DanX1(4) = New Point(pointXY(5, 1), pointXY(5, 2))
                        ' Each branch fills its own fresh array, so an array handed to pens for an
                        ' earlier floor is never changed by later floors.
                        pens = DanX1
                    ElseIf jStart = 6 Then
                        Dim DanX2(5) As Point
                        DanX2(0) = New Point(pointXY(1, 1), pointXY(1, 2))
                        DanX2(1) = New Point(pointXY(2, 1), pointXY(2, 2))
                        DanX2(2) = New Point(pointXY(3, 1), pointXY(3, 2))
                        DanX2(3) = New Point(pointXY(4, 1), pointXY(4, 2))
                        DanX2(4) = New Point(pointXY(5, 1), pointXY(5, 2))
                        DanX2(5) = New Point(pointXY(6, 1), pointXY(6, 2))
                        pens = DanX2
                    ElseIf jStart = 7 Then
                        Dim DanX3(6) As Point
                        DanX3(0) = New Point(pointXY(1, 1), pointXY(1, 2))
                        DanX3(1) = New Point(pointXY(2, 1), pointXY(2, 2))
                        DanX3(2) = New Point(pointXY(3, 1), pointXY(3, 2))
                        DanX3(3) = New Point(pointXY(4, 1), pointXY(4, 2))
                        DanX3(4) = New Point(pointXY(5, 1), pointXY(5, 2))
                        DanX3(5) = New Point(pointXY(6, 1), pointXY(6, 2))
                        DanX3(6) = New Point(pointXY(7, 1), pointXY(7, 2))
                        pens = DanX3
                    ElseIf jStart = 8 Then
                        Dim DanX4(7) As Point
                        DanX4(0) = New Point(pointXY(1, 1), pointXY(1, 2))
                        DanX4(1) = New Point(pointXY(2, 1), pointXY(2, 2))
                        DanX4(2) = New Point(pointXY(3, 1), pointXY(3, 2))
                        DanX4(3) = New Point(pointXY(4, 1), pointXY(4, 2))
                        DanX4(4) = New Point(pointXY(5, 1), pointXY(5, 2))
                        DanX4(5) = New Point(pointXY(6, 1), pointXY(6, 2))
                        DanX4(6) = New Point(pointXY(7, 1), pointXY(7, 2))
                        DanX4(7) = New Point(pointXY(8, 1), pointXY(8, 2))
                        pens = DanX4
                    ElseIf jStart = 9 Then
                        Dim DanX5(8) As Point
                        DanX5(0) = New Point(pointXY(1, 1), pointXY(1, 2))
                        DanX5(1) = New Point(pointXY(2, 1), pointXY(2, 2))
                        DanX5(2) = New Point(pointXY(3, 1), pointXY(3, 2))
                        DanX5(3) = New Point(pointXY(4, 1), pointXY(4, 2))
                        DanX5(4) = New Point(pointXY(5, 1), pointXY(5, 2))
                        DanX5(5) = New Point(pointXY(6, 1), pointXY(6, 2))
                        DanX5(6) = New Point(pointXY(7, 1), pointXY(7, 2))
                        DanX5(7) = New Point(pointXY(8, 1), pointXY(8, 2))
                        DanX5(8) = New Point(pointXY(9, 1), pointXY(9, 2))
                        pens = DanX5
                    ElseIf jStart = 10 Then
                        Dim DanX6(9) As Point
                        DanX6(0) = New Point(pointXY(1, 1), pointXY(1, 2))
                        DanX6(1) = New Point(pointXY(2, 1), pointXY(2, 2))
                        DanX6(2) = New Point(pointXY(3, 1), pointXY(3, 2))
                        DanX6(3) = New Point(pointXY(4, 1), pointXY(4, 2))
                        DanX6(4) = New Point(pointXY(5, 1), pointXY(5, 2))
                        DanX6(5) = New Point(pointXY(6, 1), pointXY(6, 2))
                        DanX6(6) = New Point(pointXY(7, 1), pointXY(7, 2))
                        DanX6(7) = New Point(pointXY(8, 1), pointXY(8, 2))
                        DanX6(8) = New Point(pointXY(9, 1), pointXY(9, 2))
                        DanX6(9) = New Point(pointXY(10, 1), pointXY(10, 2))
                        ' A count of 10 reaches this branch only after the tests for 3 to 9 have
                        ' all failed.
                        pens = DanX6
                    ElseIf jStart = 11 Then
                        Dim DanX7(10) As Point
                        DanX7(0) = New Point(pointXY(1, 1), pointXY(1, 2))
                        DanX7(1) = New Point(pointXY(2, 1), pointXY(2, 2))
                        DanX7(2) = New Point(pointXY(3, 1), pointXY(3, 2))
                        DanX7(3) = New Point(pointXY(4, 1), pointXY(4, 2))
                        DanX7(4) = New Point(pointXY(5, 1), pointXY(5, 2))
                        DanX7(5) = New Point(pointXY(6, 1), pointXY(6, 2))
                        DanX7(6) = New Point(pointXY(7, 1), pointXY(7, 2))
                        DanX7(7) = New Point(pointXY(8, 1), pointXY(8, 2))
                        DanX7(8) = New Point(pointXY(9, 1), pointXY(9, 2))
                        DanX7(9) = New Point(pointXY(10, 1), pointXY(10, 2))
                        DanX7(10) = New Point(pointXY(11, 1), pointXY(11, 2))
                        pens = DanX7
                    ElseIf jStart = 12 Then
                        Dim DanX8(11) As Point
                        DanX8(0) = New Point(pointXY(1, 1), pointXY(1, 2))
                        DanX8(1) = New Point(pointXY(2, 1), pointXY(2, 2))
                        DanX8(2) = New Point(pointXY(3, 1), pointXY(3, 2))
                        DanX8(3) = New Point(pointXY(4, 1), pointXY(4, 2))
                        DanX8(4) = New Point(pointXY(5, 1), pointXY(5, 2))
                        DanX8(5) = New Point(pointXY(6, 1), pointXY(6, 2))
                        DanX8(6) = New Point(pointXY(7, 1), pointXY(7, 2))
                        DanX8(7) = New Point(pointXY(8, 1), pointXY(8, 2))
                        DanX8(8) = New Point(pointXY(9, 1), pointXY(9, 2))
                        DanX8(9) = New Point(pointXY(10, 1), pointXY(10, 2))
                        DanX8(10) = New Point(pointXY(11, 1), pointXY(11, 2))
                        DanX8(11) = New Point(pointXY(12, 1), pointXY(12, 2))
                        pens = DanX8
                    ElseIf jStart = 13 Then
                        Dim DanX9(12) As Point
                        DanX9(0) = New Point(pointXY(1, 1), pointXY(1, 2))
                        DanX9(1) = New Point(pointXY(2, 1), pointXY(2, 2))
                        DanX9(2) = New Point(pointXY(3, 1), pointXY(3, 2))
                        DanX9(3) = New Point(pointXY(4, 1), pointXY(4, 2))
                        DanX9(4) = New Point(pointXY(5, 1), pointXY(5, 2))
                        DanX9(5) = New Point(pointXY(6, 1), pointXY(6, 2))
                        DanX9(6) = New Point(pointXY(7, 1), pointXY(7, 2))
                        DanX9(7) = New Point(pointXY(8, 1), pointXY(8, 2))
                        DanX9(8) = New Point(pointXY(9, 1), pointXY(9, 2))
                        DanX9(9) = New Point(pointXY(10, 1), pointXY(10, 2))
                        DanX9(10) = New Point(pointXY(11, 1), pointXY(11, 2))
                        DanX9(11) = New Point(pointXY(12, 1), pointXY(12, 2))
                        DanX9(12) = New Point(pointXY(13, 1), pointXY(13, 2))
                        ' Thirteen points fill indices 0 to 12. Every assignment reads only rows 1
                        ' to jStart of pointXY, which this floor's scan has just written.
                        pens = DanX9
                    ElseIf jStart = 14 Then
                        Dim DanX10(13) As Point
                        DanX10(0) = New Point(pointXY(1, 1), pointXY(1, 2))
                        DanX10(1) = New Point(pointXY(2, 1), pointXY(2, 2))
                        DanX10(2) = New Point(pointXY(3, 1), pointXY(3, 2))
                        DanX10(3) = New Point(pointXY(4, 1), pointXY(4, 2))
                        DanX10(4) = New Point(pointXY(5, 1), pointXY(5, 2))
                        DanX10(5) = New Point(pointXY(6, 1), pointXY(6, 2))
                        DanX10(6) = New Point(pointXY(7, 1), pointXY(7, 2))
                        DanX10(7) = New Point(pointXY(8, 1), pointXY(8, 2))
                        DanX10(8) = New Point(pointXY(9, 1), pointXY(9, 2))
                        DanX10(9) = New Point(pointXY(10, 1), pointXY(10, 2))
                        DanX10(10) = New Point(pointXY(11, 1), pointXY(11, 2))
                        DanX10(11) = New Point(pointXY(12, 1), pointXY(12, 2))
                        DanX10(12) = New Point(pointXY(13, 1), pointXY(13, 2))
                        DanX10(13) = New Point(pointXY(14, 1), pointXY(14, 2))
                        pens = DanX10
                    ElseIf jStart = 15 Then
                        Dim DanX11(14) As Point
                        DanX11(0) = New Point(pointXY(1, 1), pointXY(1, 2))
                        DanX11(1) = New Point(pointXY(2, 1), pointXY(2, 2))
                        DanX11(2) = New Point(pointXY(3, 1), pointXY(3, 2))
                        DanX11(3) = New Point(pointXY(4, 1), pointXY(4, 2))
                        DanX11(4) = New Point(pointXY(5, 1), pointXY(5, 2))
                        DanX11(5) = New Point(pointXY(6, 1), pointXY(6, 2))
                        DanX11(6) = New Point(pointXY(7, 1), pointXY(7, 2))
                        DanX11(7) = New Point(pointXY(8, 1), pointXY(8, 2))
                        DanX11(8) = New Point(pointXY(9, 1), pointXY(9, 2))
                        DanX11(9) = New Point(pointXY(10, 1), pointXY(10, 2))
                        DanX11(10) = New Point(pointXY(11, 1), pointXY(11, 2))
                        DanX11(11) = New Point(pointXY(12, 1), pointXY(12, 2))
                        DanX11(12) = New Point(pointXY(13, 1), pointXY(13, 2))
                        DanX11(13) = New Point(pointXY(14, 1), pointXY(14, 2))
                        DanX11(14) = New Point(pointXY(15, 1), pointXY(15, 2))
                        pens = DanX11
                    ElseIf jStart = 16 Then
                        Dim DanX12(15) As Point
                        DanX12(0) = New Point(pointXY(1, 1), pointXY(1, 2))
                        DanX12(1) = New Point(pointXY(2, 1), pointXY(2, 2))
                        DanX12(2) = New Point(pointXY(3, 1), pointXY(3, 2))
                        DanX12(3) = New Point(pointXY(4, 1), pointXY(4, 2))
                        DanX12(4) = New Point(pointXY(5, 1), pointXY(5, 2))
                        DanX12(5) = New Point(pointXY(6, 1), pointXY(6, 2))
                        DanX12(6) = New Point(pointXY(7, 1), pointXY(7, 2))
                        DanX12(7) = New Point(pointXY(8, 1), pointXY(8, 2))
                        DanX12(8) = New Point(pointXY(9, 1), pointXY(9, 2))
                        DanX12(9) = New Point(pointXY(10, 1), pointXY(10, 2))
                        DanX12(10) = New Point(pointXY(11, 1), pointXY(11, 2))
                        DanX12(11) = New Point(pointXY(12, 1), pointXY(12, 2))
                        DanX12(12) = New Point(pointXY(13, 1), pointXY(13, 2))
                        DanX12(13) = New Point(pointXY(14, 1), pointXY(14, 2))
                        DanX12(14) = New Point(pointXY(15, 1), pointXY(15, 2))
                        DanX12(15) = New Point(pointXY(16, 1), pointXY(16, 2))
                        pens = DanX12
                    ElseIf jStart = 17 Then
                        Dim DanX13(16) As Point
                        DanX13(0) = New Point(pointXY(1, 1), pointXY(1, 2))
                        DanX13(1) = New Point(pointXY(2, 1), pointXY(2, 2))
                        DanX13(2) = New Point(pointXY(3, 1), pointXY(3, 2))
                        DanX13(3) = New Point(pointXY(4, 1), pointXY(4, 2))
                        DanX13(4) = New Point(pointXY(5, 1), pointXY(5, 2))
                        DanX13(5) = New Point(pointXY(6, 1), pointXY(6, 2))
                        DanX13(6) = New Point(pointXY(7, 1), pointXY(7, 2))
                        DanX13(7) = New Point(pointXY(8, 1), pointXY(8, 2))
                        DanX13(8) = New Point(pointXY(9, 1), pointXY(9, 2))
                        DanX13(9) = New Point(pointXY(10, 1), pointXY(10, 2))
                        DanX13(10) = New Point(pointXY(11, 1), pointXY(11, 2))
                        DanX13(11) = New Point(pointXY(12, 1), pointXY(12, 2))
                        DanX13(12) = New Point(pointXY(13, 1), pointXY(13, 2))
                        DanX13(13) = New Point(pointXY(14, 1), pointXY(14, 2))
                        DanX13(14) = New Point(pointXY(15, 1), pointXY(15, 2))
                        DanX13(15) = New Point(pointXY(16, 1), pointXY(16, 2))
                        DanX13(16) = New Point(pointXY(17, 1), pointXY(17, 2))
                        pens = DanX13
                    ElseIf jStart = 18 Then
                        Dim DanX14(17) As Point
                        DanX14(0) = New Point(pointXY(1, 1), pointXY(1, 2))
                        DanX14(1) = New Point(pointXY(2, 1), pointXY(2, 2))
                        DanX14(2) = New Point(pointXY(3, 1), pointXY(3, 2))
                        DanX14(3) = New Point(pointXY(4, 1), pointXY(4, 2))
                        DanX14(4) = New Point(pointXY(5, 1), pointXY(5, 2))
                        DanX14(5) = New Point(pointXY(6, 1), pointXY(6, 2))
                        DanX14(6) = New Point(pointXY(7, 1), pointXY(7, 2))
                        DanX14(7) = New Point(pointXY(8, 1), pointXY(8, 2))
                        DanX14(8) = New Point(pointXY(9, 1), pointXY(9, 2))
                        DanX14(9) = New Point(pointXY(10, 1), pointXY(10, 2))
                        DanX14(10) = New Point(pointXY(11, 1), pointXY(11, 2))
                        DanX14(11) = New Point(pointXY(12, 1), pointXY(12, 2))
                        DanX14(12) = New Point(pointXY(13, 1), pointXY(13, 2))
                        DanX14(13) = New Point(pointXY(14, 1), pointXY(14, 2))
                        DanX14(14) = New Point(pointXY(15, 1), pointXY(15, 2))
                        DanX14(15) = New Point(pointXY(16, 1), pointXY(16, 2))
                        DanX14(16) = New Point(pointXY(17, 1), pointXY(17, 2))
                        DanX14(17) = New Point(pointXY(18, 1), pointXY(18, 2))
                        pens = DanX14
                    ElseIf jStart = 19 Then
                        Dim DanX15(18) As Point
                        DanX15(0) = New Point(pointXY(1, 1), pointXY(1, 2))
                        ' The x and y of each vertex come from the same pointXY row, so swapping
                        ' the two column numbers in any line would mirror that vertex across the
                        ' diagonal.
                        DanX15(1) = New Point(pointXY(2, 1), pointXY(2, 2))
                        DanX15(2) = New Point(pointXY(3, 1), pointXY(3, 2))
                        DanX15(3) = New Point(pointXY(4, 1), pointXY(4, 2))
                        DanX15(4) = New Point(pointXY(5, 1), pointXY(5, 2))
                        DanX15(5) = New Point(pointXY(6, 1), pointXY(6, 2))
                        DanX15(6) = New Point(pointXY(7, 1), pointXY(7, 2))
                        DanX15(7) = New Point(pointXY(8, 1), pointXY(8, 2))
                        DanX15(8) = New Point(pointXY(9, 1), pointXY(9, 2))
                        DanX15(9) = New Point(pointXY(10, 1), pointXY(10, 2))
                        DanX15(10) = New Point(pointXY(11, 1), pointXY(11, 2))
                        DanX15(11) = New Point(pointXY(12, 1), pointXY(12, 2))
                        DanX15(12) = New Point(pointXY(13, 1), pointXY(13, 2))
                        DanX15(13) = New Point(pointXY(14, 1), pointXY(14, 2))
                        DanX15(14) = New Point(pointXY(15, 1), pointXY(15, 2))
                        DanX15(15) = New Point(pointXY(16, 1), pointXY(16, 2))
                        DanX15(16) = New Point(pointXY(17, 1), pointXY(17, 2))
                        DanX15(17) = New Point(pointXY(18, 1), pointXY(18, 2))
                        DanX15(18) = New Point(pointXY(19, 1), pointXY(19, 2))
                        pens = DanX15
                    ElseIf jStart = 20 Then
                        Dim DanX16(19) As Point
                        DanX16(0) = New Point(pointXY(1, 1), pointXY(1, 2))
                        DanX16(1) = New Point(pointXY(2, 1), pointXY(2, 2))
                        DanX16(2) = New Point(pointXY(3, 1), pointXY(3, 2))
                        DanX16(3) = New Point(pointXY(4, 1), pointXY(4, 2))
                        DanX16(4) = New Point(pointXY(5, 1), pointXY(5, 2))
                        DanX16(5) = New Point(pointXY(6, 1), pointXY(6, 2))
                        DanX16(6) = New Point(pointXY(7, 1), pointXY(7, 2))
                        DanX16(7) = New Point(pointXY(8, 1), pointXY(8, 2))
                        DanX16(8) = New Point(pointXY(9, 1), pointXY(9, 2))
                        DanX16(9) = New Point(pointXY(10, 1), pointXY(10, 2))
                        DanX16(10) = New Point(pointXY(11, 1), pointXY(11, 2))
                        DanX16(11) = New Point(pointXY(12, 1), pointXY(12, 2))
                        DanX16(12) = New Point(pointXY(13, 1), pointXY(13, 2))
                        DanX16(13) = New Point(pointXY(14, 1), pointXY(14, 2))
                        DanX16(14) = New Point(pointXY(15, 1), pointXY(15, 2))
                        DanX16(15) = New Point(pointXY(16, 1), pointXY(16, 2))
                        DanX16(16) = New Point(pointXY(17, 1), pointXY(17, 2))
                        DanX16(17) = New Point(pointXY(18, 1), pointXY(18, 2))
                        DanX16(18) = New Point(pointXY(19, 1), pointXY(19, 2))
                        DanX16(19) = New Point(pointXY(20, 1), pointXY(20, 2))
                        pens = DanX16
                    ElseIf jStart = 21 Then
                        Dim DanX17(20) As Point
                        DanX17(0) = New Point(pointXY(1, 1), pointXY(1, 2))
                        DanX17(1) = New Point(pointXY(2, 1), pointXY(2, 2))
                        DanX17(2) = New Point(pointXY(3, 1), pointXY(3, 2))
                        DanX17(3) = New Point(pointXY(4, 1), pointXY(4, 2))
                        DanX17(4) = New Point(pointXY(5, 1), pointXY(5, 2))
                        DanX17(5) = New Point(pointXY(6, 1), pointXY(6, 2))
                        DanX17(6) = New Point(pointXY(7, 1), pointXY(7, 2))
                        DanX17(7) = New Point(pointXY(8, 1), pointXY(8, 2))
                        DanX17(8) = New Point(pointXY(9, 1), pointXY(9, 2))
                        DanX17(9) = New Point(pointXY(10, 1), pointXY(10, 2))
                        DanX17(10) = New Point(pointXY(11, 1), pointXY(11, 2))
                        DanX17(11) = New Point(pointXY(12, 1), pointXY(12, 2))
                        DanX17(12) = New Point(pointXY(13, 1), pointXY(13, 2))
                        DanX17(13) = New Point(pointXY(14, 1), pointXY(14, 2))
                        DanX17(14) = New Point(pointXY(15, 1), pointXY(15, 2))
                        DanX17(15) = New Point(pointXY(16, 1), pointXY(16, 2))
                        DanX17(16) = New Point(pointXY(17, 1), pointXY(17, 2))
                        DanX17(17) = New Point(pointXY(18, 1), pointXY(18, 2))
                        DanX17(18) = New Point(pointXY(19, 1), pointXY(19, 2))
                        DanX17(19) = New Point(pointXY(20, 1), pointXY(20, 2))
                        DanX17(20) = New Point(pointXY(21, 1), pointXY(21, 2))
                        pens = DanX17
                    ElseIf jStart = 22 Then
                        Dim DanX18(21) As Point
                        DanX18(0) = New Point(pointXY(1, 1), pointXY(1, 2))
                        DanX18(1) = New Point(pointXY(2, 1), pointXY(2, 2))
                        DanX18(2) = New Point(pointXY(3, 1), pointXY(3, 2))
                        DanX18(3) = New Point(pointXY(4, 1), pointXY(4, 2))
                        DanX18(4) = New Point(pointXY(5, 1), pointXY(5, 2))
                        DanX18(5) = New Point(pointXY(6, 1), pointXY(6, 2))
                        DanX18(6) = New Point(pointXY(7, 1), pointXY(7, 2))
                        DanX18(7) = New Point(pointXY(8, 1), pointXY(8, 2))
                        DanX18(8) = New Point(pointXY(9, 1), pointXY(9, 2))
                        DanX18(9) = New Point(pointXY(10, 1), pointXY(10, 2))
                        DanX18(10) = New Point(pointXY(11, 1), pointXY(11, 2))
                        DanX18(11) = New Point(pointXY(12, 1), pointXY(12, 2))
                        DanX18(12) = New Point(pointXY(13, 1), pointXY(13, 2))
                        DanX18(13) = New Point(pointXY(14, 1), pointXY(14, 2))
                        DanX18(14) = New Point(pointXY(15, 1), pointXY(15, 2))
                        DanX18(15) = New Point(pointXY(16, 1), pointXY(16, 2))
                        DanX18(16) = New Point(pointXY(17, 1), pointXY(17, 2))
                        DanX18(17) = New Point(pointXY(18, 1), pointXY(18, 2))
                        DanX18(18) = New Point(pointXY(19, 1), pointXY(19, 2))
                        DanX18(19) = New Point(pointXY(20, 1), pointXY(20, 2))
                        DanX18(20) = New Point(pointXY(21, 1), pointXY(21, 2))
                        DanX18(21) = New Point(pointXY(22, 1), pointXY(22, 2))
                        pens = DanX18
                    ElseIf jStart = 23 Then
                        Dim DanX19(22) As Point
                        DanX19(0) = New Point(pointXY(1, 1), pointXY(1, 2))
                        DanX19(1) = New Point(pointXY(2, 1), pointXY(2, 2))
                        DanX19(2) = New Point(pointXY(3, 1), pointXY(3, 2))
                        DanX19(3) = New Point(pointXY(4, 1), pointXY(4, 2))
                        DanX19(4) = New Point(pointXY(5, 1), pointXY(5, 2))
                        DanX19(5) = New Point(pointXY(6, 1), pointXY(6, 2))
                        DanX19(6) = New Point(pointXY(7, 1), pointXY(7, 2))
                        DanX19(7) = New Point(pointXY(8, 1), pointXY(8, 2))
                        DanX19(8) = New Point(pointXY(9, 1), pointXY(9, 2))
                        DanX19(9) = New Point(pointXY(10, 1), pointXY(10, 2))
                        DanX19(10) = New Point(pointXY(11, 1), pointXY(11, 2))
                        DanX19(11) = New Point(pointXY(12, 1), pointXY(12, 2))
                        DanX19(12) = New Point(pointXY(13, 1), pointXY(13, 2))
                        DanX19(13) = New Point(pointXY(14, 1), pointXY(14, 2))
                        DanX19(14) = New Point(pointXY(15, 1), pointXY(15, 2))
                        DanX19(15) = New Point(pointXY(16, 1), pointXY(16, 2))
                        DanX19(16) = New Point(pointXY(17, 1), pointXY(17, 2))
                        DanX19(17) = New Point(pointXY(18, 1), pointXY(18, 2))
                        DanX19(18) = New Point(pointXY(19, 1), pointXY(19, 2))
                        DanX19(19) = New Point(pointXY(20, 1), pointXY(20, 2))
                        DanX19(20) = New Point(pointXY(21, 1), pointXY(21, 2))
                        DanX19(21) = New Point(pointXY(22, 1), pointXY(22, 2))
                        DanX19(22) = New Point(pointXY(23, 1), pointXY(23, 2))
                        ' pens is the only thing the fill and outline steps read. Whatever array a
                        ' branch assigns here is exactly what gets drawn for this floor.
                        pens = DanX19
                    ElseIf jStart = 24 Then
                        Dim DanX20(23) As Point
                        DanX20(0) = New Point(pointXY(1, 1), pointXY(1, 2))
                        DanX20(1) = New Point(pointXY(2, 1), pointXY(2, 2))
                        DanX20(2) = New Point(pointXY(3, 1), pointXY(3, 2))
                        DanX20(3) = New Point(pointXY(4, 1), pointXY(4, 2))
                        DanX20(4) = New Point(pointXY(5, 1), pointXY(5, 2))
                        DanX20(5) = New Point(pointXY(6, 1), pointXY(6, 2))
                        DanX20(6) = New Point(pointXY(7, 1), pointXY(7, 2))
                        DanX20(7) = New Point(pointXY(8, 1), pointXY(8, 2))
                        DanX20(8) = New Point(pointXY(9, 1), pointXY(9, 2))
                        DanX20(9) = New Point(pointXY(10, 1), pointXY(10, 2))
                        DanX20(10) = New Point(pointXY(11, 1), pointXY(11, 2))
                        DanX20(11) = New Point(pointXY(12, 1), pointXY(12, 2))
                        DanX20(12) = New Point(pointXY(13, 1), pointXY(13, 2))
                        DanX20(13) = New Point(pointXY(14, 1), pointXY(14, 2))
                        DanX20(14) = New Point(pointXY(15, 1), pointXY(15, 2))
                        DanX20(15) = New Point(pointXY(16, 1), pointXY(16, 2))
                        DanX20(16) = New Point(pointXY(17, 1), pointXY(17, 2))
                        DanX20(17) = New Point(pointXY(18, 1), pointXY(18, 2))
                        DanX20(18) = New Point(pointXY(19, 1), pointXY(19, 2))
                        DanX20(19) = New Point(pointXY(20, 1), pointXY(20, 2))
                        DanX20(20) = New Point(pointXY(21, 1), pointXY(21, 2))
                        DanX20(21) = New Point(pointXY(22, 1), pointXY(22, 2))
                        DanX20(22) = New Point(pointXY(23, 1), pointXY(23, 2))
                        DanX20(23) = New Point(pointXY(24, 1), pointXY(24, 2))
                        pens = DanX20
                    ElseIf jStart = 25 Then
                        Dim DanX21(24) As Point
                        DanX21(0) = New Point(pointXY(1, 1), pointXY(1, 2))
                        DanX21(1) = New Point(pointXY(2, 1), pointXY(2, 2))
                        DanX21(2) = New Point(pointXY(3, 1), pointXY(3, 2))
                        DanX21(3) = New Point(pointXY(4, 1), pointXY(4, 2))
                        DanX21(4) = New Point(pointXY(5, 1), pointXY(5, 2))
                        DanX21(5) = New Point(pointXY(6, 1), pointXY(6, 2))
                        DanX21(6) = New Point(pointXY(7, 1), pointXY(7, 2))
                        DanX21(7) = New Point(pointXY(8, 1), pointXY(8, 2))
                        DanX21(8) = New Point(pointXY(9, 1), pointXY(9, 2))
                        DanX21(9) = New Point(pointXY(10, 1), pointXY(10, 2))
                        DanX21(10) = New Point(pointXY(11, 1), pointXY(11, 2))
                        DanX21(11) = New Point(pointXY(12, 1), pointXY(12, 2))
                        DanX21(12) = New Point(pointXY(13, 1), pointXY(13, 2))
                        DanX21(13) = New Point(pointXY(14, 1), pointXY(14, 2))
                        DanX21(14) = New Point(pointXY(15, 1), pointXY(15, 2))
                        DanX21(15) = New Point(pointXY(16, 1), pointXY(16, 2))
                        DanX21(16) = New Point(pointXY(17, 1), pointXY(17, 2))
                        DanX21(17) = New Point(pointXY(18, 1), pointXY(18, 2))
                        DanX21(18) = New Point(pointXY(19, 1), pointXY(19, 2))
                        DanX21(19) = New Point(pointXY(20, 1), pointXY(20, 2))
                        DanX21(20) = New Point(pointXY(21, 1), pointXY(21, 2))
                        DanX21(21) = New Point(pointXY(22, 1), pointXY(22, 2))
                        DanX21(22) = New Point(pointXY(23, 1), pointXY(23, 2))
                        DanX21(23) = New Point(pointXY(24, 1), pointXY(24, 2))
                        DanX21(24) = New Point(pointXY(25, 1), pointXY(25, 2))
                        pens = DanX21
                    ElseIf jStart = 26 Then
                        Dim DanX22(25) As Point
                        DanX22(0) = New Point(pointXY(1, 1), pointXY(1, 2))
                        DanX22(1) = New Point(pointXY(2, 1), pointXY(2, 2))
                        DanX22(2) = New Point(pointXY(3, 1), pointXY(3, 2))
                        DanX22(3) = New Point(pointXY(4, 1), pointXY(4, 2))
                        DanX22(4) = New Point(pointXY(5, 1), pointXY(5, 2))
                        DanX22(5) = New Point(pointXY(6, 1), pointXY(6, 2))
                        DanX22(6) = New Point(pointXY(7, 1), pointXY(7, 2))
                        DanX22(7) = New Point(pointXY(8, 1), pointXY(8, 2))
                        DanX22(8) = New Point(pointXY(9, 1), pointXY(9, 2))
                        DanX22(9) = New Point(pointXY(10, 1), pointXY(10, 2))
                        DanX22(10) = New Point(pointXY(11, 1), pointXY(11, 2))
                        DanX22(11) = New Point(pointXY(12, 1), pointXY(12, 2))
                        DanX22(12) = New Point(pointXY(13, 1), pointXY(13, 2))
                        DanX22(13) = New Point(pointXY(14, 1), pointXY(14, 2))
                        DanX22(14) = New Point(pointXY(15, 1), pointXY(15, 2))
                        DanX22(15) = New Point(pointXY(16, 1), pointXY(16, 2))
                        DanX22(16) = New Point(pointXY(17, 1), pointXY(17, 2))
                        DanX22(17) = New Point(pointXY(18, 1), pointXY(18, 2))
                        DanX22(18) = New Point(pointXY(19, 1), pointXY(19, 2))
                        DanX22(19) = New Point(pointXY(20, 1), pointXY(20, 2))
                        DanX22(20) = New Point(pointXY(21, 1), pointXY(21, 2))
                        DanX22(21) = New Point(pointXY(22, 1), pointXY(22, 2))
                        DanX22(22) = New Point(pointXY(23, 1), pointXY(23, 2))
                        DanX22(23) = New Point(pointXY(24, 1), pointXY(24, 2))
                        DanX22(24) = New Point(pointXY(25, 1), pointXY(25, 2))
                        DanX22(25) = New Point(pointXY(26, 1), pointXY(26, 2))
                        pens = DanX22
                    ElseIf jStart = 27 Then
                        Dim DanX23(26) As Point
                        DanX23(0) = New Point(pointXY(1, 1), pointXY(1, 2))
                        DanX23(1) = New Point(pointXY(2, 1), pointXY(2, 2))
                        DanX23(2) = New Point(pointXY(3, 1), pointXY(3, 2))
                        DanX23(3) = New Point(pointXY(4, 1), pointXY(4, 2))
                        DanX23(4) = New Point(pointXY(5, 1), pointXY(5, 2))
                        DanX23(5) = New Point(pointXY(6, 1), pointXY(6, 2))
                        DanX23(6) = New Point(pointXY(7, 1), pointXY(7, 2))
                        DanX23(7) = New Point(pointXY(8, 1), pointXY(8, 2))
                        DanX23(8) = New Point(pointXY(9, 1), pointXY(9, 2))
                        DanX23(9) = New Point(pointXY(10, 1), pointXY(10, 2))
                        DanX23(10) = New Point(pointXY(11, 1), pointXY(11, 2))
                        DanX23(11) = New Point(pointXY(12, 1), pointXY(12, 2))
                        DanX23(12) = New Point(pointXY(13, 1), pointXY(13, 2))
                        DanX23(13) = New Point(pointXY(14, 1), pointXY(14, 2))
                        DanX23(14) = New Point(pointXY(15, 1), pointXY(15, 2))
                        DanX23(15) = New Point(pointXY(16, 1), pointXY(16, 2))
                        DanX23(16) = New Point(pointXY(17, 1), pointXY(17, 2))
                        DanX23(17) = New Point(pointXY(18, 1), pointXY(18, 2))
                        DanX23(18) = New Point(pointXY(19, 1), pointXY(19, 2))
                        DanX23(19) = New Point(pointXY(20, 1), pointXY(20, 2))
                        DanX23(20) = New Point(pointXY(21, 1), pointXY(21, 2))
                        DanX23(21) = New Point(pointXY(22, 1), pointXY(22, 2))
                        DanX23(22) = New Point(pointXY(23, 1), pointXY(23, 2))
                        DanX23(23) = New Point(pointXY(24, 1), pointXY(24, 2))
                        DanX23(24) = New Point(pointXY(25, 1), pointXY(25, 2))
                        DanX23(25) = New Point(pointXY(26, 1), pointXY(26, 2))
                        DanX23(26) = New Point(pointXY(27, 1), pointXY(27, 2))
                        pens = DanX23
                    ElseIf jStart = 28 Then
                        Dim DanX24(27) As Point
                        DanX24(0) = New Point(pointXY(1, 1), pointXY(1, 2))
                        DanX24(1) = New Point(pointXY(2, 1), pointXY(2, 2))
                        DanX24(2) = New Point(pointXY(3, 1), pointXY(3, 2))
                        DanX24(3) = New Point(pointXY(4, 1), pointXY(4, 2))
                        DanX24(4) = New Point(pointXY(5, 1), pointXY(5, 2))
                        DanX24(5) = New Point(pointXY(6, 1), pointXY(6, 2))
                        DanX24(6) = New Point(pointXY(7, 1), pointXY(7, 2))
                        DanX24(7) = New Point(pointXY(8, 1), pointXY(8, 2))
                        DanX24(8) = New Point(pointXY(9, 1), pointXY(9, 2))
                        DanX24(9) = New Point(pointXY(10, 1), pointXY(10, 2))
                        DanX24(10) = New Point(pointXY(11, 1), pointXY(11, 2))
                        DanX24(11) = New Point(pointXY(12, 1), pointXY(12, 2))
                        DanX24(12) = New Point(pointXY(13, 1), pointXY(13, 2))
                        DanX24(13) = New Point(pointXY(14, 1), pointXY(14, 2))
                        DanX24(14) = New Point(pointXY(15, 1), pointXY(15, 2))
                        DanX24(15) = New Point(pointXY(16, 1), pointXY(16, 2))
                        DanX24(16) = New Point(pointXY(17, 1), pointXY(17, 2))
                        DanX24(17) = New Point(pointXY(18, 1), pointXY(18, 2))
                        DanX24(18) = New Point(pointXY(19, 1), pointXY(19, 2))
                        DanX24(19) = New Point(pointXY(20, 1), pointXY(20, 2))
                        DanX24(20) = New Point(pointXY(21, 1), pointXY(21, 2))
                        DanX24(21) = New Point(pointXY(22, 1), pointXY(22, 2))
                        DanX24(22) = New Point(pointXY(23, 1), pointXY(23, 2))
                        DanX24(23) = New Point(pointXY(24, 1), pointXY(24, 2))
                        DanX24(24) = New Point(pointXY(25, 1), pointXY(25, 2))
                        DanX24(25) = New Point(pointXY(26, 1), pointXY(26, 2))
                        DanX24(26) = New Point(pointXY(27, 1), pointXY(27, 2))
                        DanX24(27) = New Point(pointXY(28, 1), pointXY(28, 2))
                        pens = DanX24
                    ElseIf jStart = 29 Then
                        Dim DanX25(28) As Point
                        DanX25(0) = New Point(pointXY(1, 1), pointXY(1, 2))
                        DanX25(1) = New Point(pointXY(2, 1), pointXY(2, 2))
                        DanX25(2) = New Point(pointXY(3, 1), pointXY(3, 2))
                        DanX25(3) = New Point(pointXY(4, 1), pointXY(4, 2))
                        DanX25(4) = New Point(pointXY(5, 1), pointXY(5, 2))
                        DanX25(5) = New Point(pointXY(6, 1), pointXY(6, 2))
                        DanX25(6) = New Point(pointXY(7, 1), pointXY(7, 2))
                        DanX25(7) = New Point(pointXY(8, 1), pointXY(8, 2))
                        DanX25(8) = New Point(pointXY(9, 1), pointXY(9, 2))
                        DanX25(9) = New Point(pointXY(10, 1), pointXY(10, 2))
                        DanX25(10) = New Point(pointXY(11, 1), pointXY(11, 2))
                        DanX25(11) = New Point(pointXY(12, 1), pointXY(12, 2))
                        DanX25(12) = New Point(pointXY(13, 1), pointXY(13, 2))
                        DanX25(13) = New Point(pointXY(14, 1), pointXY(14, 2))
                        DanX25(14) = New Point(pointXY(15, 1), pointXY(15, 2))
                        DanX25(15) = New Point(pointXY(16, 1), pointXY(16, 2))
                        DanX25(16) = New Point(pointXY(17, 1), pointXY(17, 2))
                        DanX25(17) = New Point(pointXY(18, 1), pointXY(18, 2))
                        DanX25(18) = New Point(pointXY(19, 1), pointXY(19, 2))
                        DanX25(19) = New Point(pointXY(20, 1), pointXY(20, 2))
                        DanX25(20) = New Point(pointXY(21, 1), pointXY(21, 2))
                        DanX25(21) = New Point(pointXY(22, 1), pointXY(22, 2))
                        DanX25(22) = New Point(pointXY(23, 1), pointXY(23, 2))
                        DanX25(23) = New Point(pointXY(24, 1), pointXY(24, 2))
                        DanX25(24) = New Point(pointXY(25, 1), pointXY(25, 2))
                        DanX25(25) = New Point(pointXY(26, 1), pointXY(26, 2))
                        DanX25(26) = New Point(pointXY(27, 1), pointXY(27, 2))
                        DanX25(27) = New Point(pointXY(28, 1), pointXY(28, 2))
                        DanX25(28) = New Point(pointXY(29, 1), pointXY(29, 2))
                        pens = DanX25
                    ElseIf jStart = 30 Then
                        Dim DanX26(29) As Point
                        DanX26(0) = New Point(pointXY(1, 1), pointXY(1, 2))
                        DanX26(1) = New Point(pointXY(2, 1), pointXY(2, 2))
                        DanX26(2) = New Point(pointXY(3, 1), pointXY(3, 2))
                        DanX26(3) = New Point(pointXY(4, 1), pointXY(4, 2))
                        DanX26(4) = New Point(pointXY(5, 1), pointXY(5, 2))
                        DanX26(5) = New Point(pointXY(6, 1), pointXY(6, 2))
                        DanX26(6) = New Point(pointXY(7, 1), pointXY(7, 2))
                        DanX26(7) = New Point(pointXY(8, 1), pointXY(8, 2))
                        DanX26(8) = New Point(pointXY(9, 1), pointXY(9, 2))
                        DanX26(9) = New Point(pointXY(10, 1), pointXY(10, 2))
                        DanX26(10) = New Point(pointXY(11, 1), pointXY(11, 2))
                        DanX26(11) = New Point(pointXY(12, 1), pointXY(12, 2))
                        DanX26(12) = New Point(pointXY(13, 1), pointXY(13, 2))
                        DanX26(13) = New Point(pointXY(14, 1), pointXY(14, 2))
                        DanX26(14) = New Point(pointXY(15, 1), pointXY(15, 2))
                        DanX26(15) = New Point(pointXY(16, 1), pointXY(16, 2))
                        DanX26(16) = New Point(pointXY(17, 1), pointXY(17, 2))
                        DanX26(17) = New Point(pointXY(18, 1), pointXY(18, 2))
                        DanX26(18) = New Point(pointXY(19, 1), pointXY(19, 2))
                        DanX26(19) = New Point(pointXY(20, 1), pointXY(20, 2))
                        DanX26(20) = New Point(pointXY(21, 1), pointXY(21, 2))
                        DanX26(21) = New Point(pointXY(22, 1), pointXY(22, 2))
                        DanX26(22) = New Point(pointXY(23, 1), pointXY(23, 2))
                        DanX26(23) = New Point(pointXY(24, 1), pointXY(24, 2))
                        DanX26(24) = New Point(pointXY(25, 1), pointXY(25, 2))
                        DanX26(25) = New Point(pointXY(26, 1), pointXY(26, 2))
                        DanX26(26) = New Point(pointXY(27, 1), pointXY(27, 2))
                        DanX26(27) = New Point(pointXY(28, 1), pointXY(28, 2))
                        DanX26(28) = New Point(pointXY(29, 1), pointXY(29, 2))
                        ' This reads row 30, the last row pointXY holds. No branch reads beyond
                        ' the bound.
                        DanX26(29) = New Point(pointXY(30, 1), pointXY(30, 2))
                        ' After this last branch the chain ends without an Else. The test of
                        ' jStart above 2, together with the jump at 31, keeps every count that
                        ' reaches this chain within 3 to 30.
                        pens = DanX26
                    End If
                    '中央部塗りつぶし
                    If 床入力時塗床表示ToolStripMenuItem.Checked = True Then
                        ' Column 15 chooses the fill. The value 1 gives a pale blue-violet, 2
                        ' gives light grey, and any other value gives the same default tint that
                        ' brushY starts with.
                        brushY.Dispose()
                        ' The colour code comes from the first row only, through jFirst, so column
                        ' 15 on later rows of the floor has no effect. The old brush is disposed
                        ' just above, so replacing it does not keep the previous one alive.
                        If CadData(jFirst, 15) = 1 Then
                            ' A brush is built anew for every floor, even when two floors in a row
                            ' use the same colour.
                            brushY = New SolidBrush(ColorTranslator.FromOle(RGB(215, 215, 255)))
                        ElseIf CadData(jFirst, 15) = 2 Then
                            brushY = New SolidBrush(ColorTranslator.FromOle(RGB(235, 235, 235)))
                        Else
                            ' The default tint is rebuilt rather than reused because the label
                            ' step may have turned brushY into the blue-violet text brush on an
                            ' earlier floor. Without this branch, a later floor with another
                            ' colour code would be filled in the label colour.
                            brushY = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
                        End If
                        ' Winding mode fills every enclosed region, including the overlap where an
                        ' outline crosses itself, instead of leaving alternate regions empty.
                        g.FillPolygon(brushY, pens, FillMode.Winding)
                    End If
                    ' The outline is drawn after the fill so the fill cannot cover it. This pen
                    ' replaces the grey one set at the start before anything is drawn.
                    Pen1.Dispose()
                    ' Recreated with the same colour for every floor that is drawn. The previous
                    ' pen is disposed just above.
                    Pen1 = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                    ' DrawPolygon joins the last point back to the first, so a floor's rows need
                    ' not repeat the starting point. A repeated first point would only add a
                    ' zero-length edge.
                    g.DrawPolygon(Pen1, pens)
                    ' The label comes last so it sits on top of both fill and outline. A display
                    ' flag of 1 suppresses the name even when the menu option is on.
                    If 部屋名表示ToolStripMenuItem.Checked = True Then
                        ' This flag is the first row's value for this floor, read when jStart was
                        ' 1. It cannot come from another floor, because drawing requires that step
                        ' to have run.
                        If SitumeiHyoji <> 1 Then
                            ' The label is drawn in a y-mirrored space so the text is not upside
                            ' down. That is why the y below is -pointY rather than pointY.
                            g.ScaleTransform(1.0#, -1.0#)
                            ' The name uses the same blue-violet as the outline.
                            brushY.Dispose()
                            ' The text brush stays in brushY until the next floor's fill step
                            ' disposes it, or until the cleanup at the end.
                            brushY = New SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 204)))
                            ' The text is measured with the same font it is drawn with, so the
                            ' half-width and half-height below match the drawn string.
                            Dim DRAWTEXTWID As SizeF = g.MeasureString(Heyamei, bf, 3000, sf)
                            ' The label is centred on the stored point. For example, with the
                            ' point at (5000, 2000) and text measuring 800 by 250, the text starts
                            ' at x = 4600 and y = -2000 - 125 = -2125 in the flipped space.
                            ' Math.Round rounds halves to even, so a half-width of 62.5 gives 62.
                            Dim pointx1 As Single = CSng(pointX - Math.Round(DRAWTEXTWID.Width / 2, 0))
                            ' Math.Round returns a Double, and CSng narrows the result back to the
                            ' Single that DrawString takes.
                            Dim pointY1 As Single = CSng(-pointY - Math.Round(DRAWTEXTWID.Height / 2, 0))
                            ' The x and y given are the top-left of the text's layout box, not its
                            ' centre, which is why half the measured size was subtracted first.
                            g.DrawString(Heyamei, bf, brushY, pointx1, pointY1)
                            ' This second flip cancels the first. The two calls must stay paired,
                            ' or every later drawing on g is mirrored. With On Error Resume Next
                            ' active, this line still runs if the measuring or drawing above
                            ' fails.
                            g.ScaleTransform(1.0#, -1.0#)
                        End If
                    End If
                End If   ' If jStart > 2
' The label sits on the Next of the floor loop, so an abandoned floor moves straight on to the
' next floor number.
skip120:
            Next
        End If
        ' Only the last brush created is left here, since every earlier one was disposed when it
        ' was replaced. If no floor was drawn, this is the starting tint brush.
        brushY.Dispose()
        ' Likewise the last pen. When nothing was drawn it is still the grey pen made at the
        ' start.
        Pen1.Dispose()
        ' The font is disposed only here, after every floor's label has used it. The routine has
        ' no early exit, so this cleanup runs whenever the font was created.
        bf.Dispose()
        ' StringFormat holds an unmanaged resource, so it is disposed along with the other drawing
        ' objects.
        sf.Dispose()
    End Sub
End Class
