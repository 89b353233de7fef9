Option Strict Off
Option Explicit On
Partial Public Class BuzaiMain
    Inherits System.Windows.Forms.Form
    '小梁山形小梁
    Private Sub KobariHyo91()
        ' Fills all four rows of columns 0 to 8 of both small-beam tables for the three-span
        ' layout, so a later call fully replaces what an earlier call wrote. The match is on the
        ' exact grade string; any other value, including an empty one, takes the Else branch.
        If KobariKikaku = "JAS規格材" Then
            ' Row 0 is the span, rows 1 and 2 are sizes written as "widthXdepth", and row 3 is a
            ' figure with a comma thousands separator. All are strings, so rows 0 and 3 must be
            ' converted before any arithmetic.
            KobariHyo1(0, 0) = "2.730"
            ' Every size in this table starts with "105X", so the width is fixed by which table is
            ' read and only the depth after the X changes from cell to cell; the 120-wide table
            ' below uses the same layout.
            KobariHyo1(1, 0) = "105X105"
            ' In this method row 2 is never shallower than row 1 in any column of either table or
            ' branch, and here it is one step deeper: 105X135 against 105X105.
            KobariHyo1(2, 0) = "105X135"
            ' Row 3 grows in step with the span within a group. For example, 2.730, 3.640 and
            ' 4.550 give 3,236, 4,314 and 5,392, each about 1,185 per unit of span.
            KobariHyo1(3, 0) = "3,236"
            '1
            KobariHyo1(0, 1) = "3.640"
            ' A column's span and group follow from its index: span = column Mod 3 (0 gives 2.730,
            ' 1 gives 3.640, 2 gives 4.550) and group = column \ 3. Column 7, for instance, is
            ' 3.640 in group 2.
            KobariHyo1(1, 1) = "105X135"
            KobariHyo1(2, 1) = "105X180"
            KobariHyo1(3, 1) = "4,314"
            '2
            KobariHyo1(0, 2) = "4.550"
            KobariHyo1(1, 2) = "105X180"
            KobariHyo1(2, 2) = "105X210"
            KobariHyo1(3, 2) = "5,392"
            '3
            KobariHyo1(0, 3) = "2.730"
            KobariHyo1(1, 3) = "105X135"
            KobariHyo1(2, 3) = "105X150"
            ' Column 3 opens group 1, whose row 3 figures are about 1.5 times those of group 0 for
            ' the same span: 3,236 × 1.5 = 4,854, close to the 4,846 written here.
            KobariHyo1(3, 3) = "4,846"
            '4
            KobariHyo1(0, 4) = "3.640"
            KobariHyo1(1, 4) = "105X180"
            KobariHyo1(2, 4) = "105X210"
            KobariHyo1(3, 4) = "6,461"
            '5
            KobariHyo1(0, 5) = "4.550"
            KobariHyo1(1, 5) = "105X210"
            KobariHyo1(2, 5) = "105X240"
            KobariHyo1(3, 5) = "8,077"
            '6
            KobariHyo1(0, 6) = "2.730"
            KobariHyo1(1, 6) = "105X150"
            KobariHyo1(2, 6) = "105X180"
            ' Column 6 opens group 2 at about twice group 0: 3,236 × 2 = 6,472 against 6,471 here.
            ' The 1, 1.5 and 2 ratio between groups also holds in the standard-layout method,
            ' where 1,300, 1,950 and 2,600 are used.
            KobariHyo1(3, 6) = "6,471"
            '7
            KobariHyo1(0, 7) = "3.640"
            KobariHyo1(1, 7) = "105X210"
            KobariHyo1(2, 7) = "105X240"
            KobariHyo1(3, 7) = "8,627"
            '8
            KobariHyo1(0, 8) = "4.550"
            KobariHyo1(1, 8) = "105X240"
            KobariHyo1(2, 8) = "105X270"
            ' Row 3 must not be read with Val, which stops at the first comma, so Val("10,784")
            ' yields 10. Remove the separator or use a conversion that accepts it before comparing
            ' figures.
            KobariHyo1(3, 8) = "10,784"
            '≪関数入り≫
            '1
            KobariHyo2(0, 0) = "2.730"
            ' The numbered marker comments in this table run one ahead of the column index (marker
            ' 1 sits over column 0, marker 9 over column 8), so locate a cell by its index and not
            ' by its marker.
            KobariHyo2(1, 0) = "120X120"
            KobariHyo2(2, 0) = "120X135"
            ' Row 3 of the 120-wide table repeats the 105-wide figure column for column, in every
            ' branch of all three methods, so the figure depends on span and group but not on
            ' width or grade.
            KobariHyo2(3, 0) = "3,236"
            '2
            KobariHyo2(0, 1) = "3.640"
            KobariHyo2(1, 1) = "120X135"
            KobariHyo2(2, 1) = "120X180"
            KobariHyo2(3, 1) = "4,314"
            '3
            KobariHyo2(0, 2) = "4.550"
            KobariHyo2(1, 2) = "120X180"
            KobariHyo2(2, 2) = "120X210"
            KobariHyo2(3, 2) = "5,392"
            '4
            KobariHyo2(0, 3) = "2.730"
            KobariHyo2(1, 3) = "120X120"
            KobariHyo2(2, 3) = "120X150"
            KobariHyo2(3, 3) = "4,846"
            '5
            KobariHyo2(0, 4) = "3.640"
            KobariHyo2(1, 4) = "120X180"
            KobariHyo2(2, 4) = "120X210"
            KobariHyo2(3, 4) = "6,461"
            '6
            KobariHyo2(0, 5) = "4.550"
            KobariHyo2(1, 5) = "120X210"
            KobariHyo2(2, 5) = "120X240"
            KobariHyo2(3, 5) = "8,077"
            '7
            KobariHyo2(0, 6) = "2.730"
            KobariHyo2(1, 6) = "120X135"
            KobariHyo2(2, 6) = "120X180"
            KobariHyo2(3, 6) = "6,471"
            '8
            KobariHyo2(0, 7) = "3.640"
            KobariHyo2(1, 7) = "120X180"
            KobariHyo2(2, 7) = "120X210"
            KobariHyo2(3, 7) = "8,627"
            '9
            KobariHyo2(0, 8) = "4.550"
            KobariHyo2(1, 8) = "120X240"
            KobariHyo2(2, 8) = "120X270"
            KobariHyo2(3, 8) = "10,784"
        Else
            ' This branch writes the same spans and row 3 figures as the graded branch. Only the
            ' sizes in rows 1 and 2 differ, and here rows 1 and 2 often hold the same size.
            KobariHyo1(0, 0) = "2.730"
            ' Compared cell by cell with the graded branch, row 2 is identical in every column of
            ' both tables and only row 1 changes, never to a shallower size: 105X120 here against
            ' 105X105 there. The same holds in the other two methods.
            KobariHyo1(1, 0) = "105X120"
            KobariHyo1(2, 0) = "105X135"
            KobariHyo1(3, 0) = "3,236"
            '1
            KobariHyo1(0, 1) = "3.640"
            KobariHyo1(1, 1) = "105X150"
            KobariHyo1(2, 1) = "105X180"
            KobariHyo1(3, 1) = "4,314"
            '2
            KobariHyo1(0, 2) = "4.550"
            KobariHyo1(1, 2) = "105X210"
            ' Both rows give 105X210 here; in this branch rows 1 and 2 match in six of the nine
            ' columns of this table, so comparing them often yields a tie.
            KobariHyo1(2, 2) = "105X210"
            KobariHyo1(3, 2) = "5,392"
            '3
            KobariHyo1(0, 3) = "2.730"
            KobariHyo1(1, 3) = "105X150"
            KobariHyo1(2, 3) = "105X150"
            KobariHyo1(3, 3) = "4,846"
            '4
            KobariHyo1(0, 4) = "3.640"
            KobariHyo1(1, 4) = "105X210"
            KobariHyo1(2, 4) = "105X210"
            KobariHyo1(3, 4) = "6,461"
            '5
            KobariHyo1(0, 5) = "4.550"
            KobariHyo1(1, 5) = "105X240"
            KobariHyo1(2, 5) = "105X240"
            KobariHyo1(3, 5) = "8,077"
            '6
            KobariHyo1(0, 6) = "2.730"
            KobariHyo1(1, 6) = "105X180"
            KobariHyo1(2, 6) = "105X180"
            KobariHyo1(3, 6) = "6,471"
            '7
            KobariHyo1(0, 7) = "3.640"
            ' Column 7 is the only column of this table where row 1 keeps the graded branch's size
            ' (105X210), while row 2 stays one step deeper.
            KobariHyo1(1, 7) = "105X210"
            KobariHyo1(2, 7) = "105X240"
            KobariHyo1(3, 7) = "8,627"
            '8
            KobariHyo1(0, 8) = "4.550"
            KobariHyo1(1, 8) = "105X270"
            KobariHyo1(2, 8) = "105X270"
            KobariHyo1(3, 8) = "10,784"
            '≪関数入り≫
            '1
            KobariHyo2(0, 0) = "2.730"
            KobariHyo2(1, 0) = "120X120"
            KobariHyo2(2, 0) = "120X135"
            KobariHyo2(3, 0) = "3,236"
            '2
            KobariHyo2(0, 1) = "3.640"
            ' In this table row 1 is unchanged from the graded branch in columns 0, 2 and 4 and
            ' deeper in every other column, as here, where 120X150 replaces 120X135.
            KobariHyo2(1, 1) = "120X150"
            KobariHyo2(2, 1) = "120X180"
            KobariHyo2(3, 1) = "4,314"
            '3
            KobariHyo2(0, 2) = "4.550"
            KobariHyo2(1, 2) = "120X180"
            KobariHyo2(2, 2) = "120X210"
            KobariHyo2(3, 2) = "5,392"
            '4
            KobariHyo2(0, 3) = "2.730"
            KobariHyo2(1, 3) = "120X135"
            KobariHyo2(2, 3) = "120X150"
            KobariHyo2(3, 3) = "4,846"
            '5
            KobariHyo2(0, 4) = "3.640"
            KobariHyo2(1, 4) = "120X180"
            KobariHyo2(2, 4) = "120X210"
            KobariHyo2(3, 4) = "6,461"
            '6
            KobariHyo2(0, 5) = "4.550"
            KobariHyo2(1, 5) = "120X240"
            KobariHyo2(2, 5) = "120X240"
            KobariHyo2(3, 5) = "8,077"
            '7
            KobariHyo2(0, 6) = "2.730"
            KobariHyo2(1, 6) = "120X150"
            KobariHyo2(2, 6) = "120X180"
            KobariHyo2(3, 6) = "6,471"
            '8
            KobariHyo2(0, 7) = "3.640"
            KobariHyo2(1, 7) = "120X210"
            KobariHyo2(2, 7) = "120X210"
            KobariHyo2(3, 7) = "8,627"
            '9
            KobariHyo2(0, 8) = "4.550"
            KobariHyo2(1, 8) = "120X270"
            KobariHyo2(2, 8) = "120X270"
            ' Column 8 holds the deepest 120-wide size in this method, 120X270 in both rows, and
            ' its row 3 figure of 10,784 is the largest: the longest span (4.550) in the highest
            ' group.
            KobariHyo2(3, 8) = "10,784"
        End If
    End Sub
    '小梁標準配置
    Private Sub KobariHyo100()
        ' Same layout as the three-span tables. The spans here are 3.000, 4.000 and 5.000, and the
        ' row 3 figures follow a different set.
        If KobariKikaku = "JAS規格材" Then
            ' Spans here step by exactly 1.000, whereas the three-span layout steps by 0.910
            ' (2.730 = 3 × 0.910, 3.640 = 4 × 0.910, 4.550 = 5 × 0.910).
            KobariHyo1(0, 0) = "3.000"
            KobariHyo1(1, 0) = "105X120"
            KobariHyo1(2, 0) = "105X150"
            ' Row 3 is the span times a factor fixed for each group: 1,300 for columns 0 to 2,
            ' 1,950 for 3 to 5, and 2,600 for 6 to 8. For example, 3.000 × 1,300 = 3,900 and 5.000
            ' × 2,600 = 13,000.
            KobariHyo1(3, 0) = "3,900"
            '1
            KobariHyo1(0, 1) = "4.000"
            KobariHyo1(1, 1) = "105X180"
            KobariHyo1(2, 1) = "105X210"
            KobariHyo1(3, 1) = "5,200"
            '2
            KobariHyo1(0, 2) = "5.000"
            KobariHyo1(1, 2) = "105X210"
            KobariHyo1(2, 2) = "105X240"
            KobariHyo1(3, 2) = "6,500"
            '3
            KobariHyo1(0, 3) = "3.000"
            KobariHyo1(1, 3) = "105X150"
            KobariHyo1(2, 3) = "105X180"
            KobariHyo1(3, 3) = "5,850"
            '4
            KobariHyo1(0, 4) = "4.000"
            KobariHyo1(1, 4) = "105X210"
            KobariHyo1(2, 4) = "105X240"
            KobariHyo1(3, 4) = "7,800"
            '5
            KobariHyo1(0, 5) = "5.000"
            KobariHyo1(1, 5) = "105X240"
            KobariHyo1(2, 5) = "105X300"
            KobariHyo1(3, 5) = "9,750"
            '6
            KobariHyo1(0, 6) = "3.000"
            ' In this table of the graded branch, rows 1 and 2 are equal in columns 6 to 8
            ' (105X180, 105X240, 105X300), so the highest group lists a single size per span.
            KobariHyo1(1, 6) = "105X180"
            KobariHyo1(2, 6) = "105X180"
            ' 7,800 appears twice in row 3 of this method, at column 4 (4.000 × 1,950) and here
            ' (3.000 × 2,600), so a row 3 figure alone does not identify its column.
            KobariHyo1(3, 6) = "7,800"
            '7
            KobariHyo1(0, 7) = "4.000"
            KobariHyo1(1, 7) = "105X240"
            KobariHyo1(2, 7) = "105X240"
            KobariHyo1(3, 7) = "10,400"
            '8
            KobariHyo1(0, 8) = "5.000"
            KobariHyo1(1, 8) = "105X300"
            KobariHyo1(2, 8) = "105X300"
            KobariHyo1(3, 8) = "13,000"

            '≪関数入り≫
            '1
            KobariHyo2(0, 0) = "3.000"
            KobariHyo2(1, 0) = "120X120"
            KobariHyo2(2, 0) = "120X150"
            KobariHyo2(3, 0) = "3,900"
            '2
            KobariHyo2(0, 1) = "4.000"
            KobariHyo2(1, 1) = "120X150"
            ' The gap between rows 1 and 2 is 60 here (120X150 to 120X210) but only 30 in column 1
            ' of the 105-wide table (105X180 to 105X210), so one table is not a fixed offset of
            ' the other.
            KobariHyo2(2, 1) = "120X210"
            KobariHyo2(3, 1) = "5,200"
            '3
            KobariHyo2(0, 2) = "5.000"
            KobariHyo2(1, 2) = "120X210"
            KobariHyo2(2, 2) = "120X240"
            KobariHyo2(3, 2) = "6,500"
            '4
            KobariHyo2(0, 3) = "3.000"
            KobariHyo2(1, 3) = "120X135"
            KobariHyo2(2, 3) = "120X180"
            KobariHyo2(3, 3) = "5,850"
            '5
            KobariHyo2(0, 4) = "4.000"
            KobariHyo2(1, 4) = "120X180"
            KobariHyo2(2, 4) = "120X210"
            KobariHyo2(3, 4) = "7,800"
            '6
            KobariHyo2(0, 5) = "5.000"
            KobariHyo2(1, 5) = "120X240"
            KobariHyo2(2, 5) = "120X270"
            KobariHyo2(3, 5) = "9,750"
            '7
            KobariHyo2(0, 6) = "3.000"
            KobariHyo2(1, 6) = "120X180"
            KobariHyo2(2, 6) = "120X180"
            KobariHyo2(3, 6) = "7,800"
            '8
            KobariHyo2(0, 7) = "4.000"
            KobariHyo2(1, 7) = "120X210"
            KobariHyo2(2, 7) = "120X240"
            KobariHyo2(3, 7) = "10,400"
            '9
            KobariHyo2(0, 8) = "5.000"
            KobariHyo2(1, 8) = "120X270"
            KobariHyo2(2, 8) = "120X300"
            KobariHyo2(3, 8) = "13,000"
        Else
            KobariHyo1(0, 0) = "3.000"
            ' Again row 2 matches the graded branch in every column of both tables and row 1 is
            ' the same or deeper; here 105X135 replaces 105X120.
            KobariHyo1(1, 0) = "105X135"
            KobariHyo1(2, 0) = "105X150"
            KobariHyo1(3, 0) = "3,900"
            '1
            KobariHyo1(0, 1) = "4.000"
            KobariHyo1(1, 1) = "105X180"
            KobariHyo1(2, 1) = "105X210"
            KobariHyo1(3, 1) = "5,200"
            '2
            KobariHyo1(0, 2) = "5.000"
            KobariHyo1(1, 2) = "105X240"
            KobariHyo1(2, 2) = "105X240"
            KobariHyo1(3, 2) = "6,500"
            '3
            KobariHyo1(0, 3) = "3.000"
            KobariHyo1(1, 3) = "105X180"
            KobariHyo1(2, 3) = "105X180"
            KobariHyo1(3, 3) = "5,850"
            '4
            KobariHyo1(0, 4) = "4.000"
            KobariHyo1(1, 4) = "105X210"
            KobariHyo1(2, 4) = "105X240"
            KobariHyo1(3, 4) = "7,800"
            '5
            KobariHyo1(0, 5) = "5.000"
            KobariHyo1(1, 5) = "105X270"
            KobariHyo1(2, 5) = "105X300"
            KobariHyo1(3, 5) = "9,750"
            '6
            KobariHyo1(0, 6) = "3.000"
            KobariHyo1(1, 6) = "105X210"
            ' Row 1 can be deeper than row 2 here (105X210 against 105X180), so code reading these
            ' tables must not assume row 2 is the larger size.
            KobariHyo1(2, 6) = "105X180"
            KobariHyo1(3, 6) = "7,800"
            '7
            KobariHyo1(0, 7) = "4.000"
            ' The reversal at column 6 continues in columns 7 and 8 of this table: 105X270 over
            ' 105X240 here, then 105X330 over 105X300. The 120-wide table of this branch keeps row
            ' 2 at least as deep as row 1 in every column.
            KobariHyo1(1, 7) = "105X270"
            KobariHyo1(2, 7) = "105X240"
            KobariHyo1(3, 7) = "10,400"
            '8
            KobariHyo1(0, 8) = "5.000"
            ' 105X330 is the deepest size written in either small-beam method, and it appears only
            ' in this row 1 cell.
            KobariHyo1(1, 8) = "105X330"
            KobariHyo1(2, 8) = "105X300"
            KobariHyo1(3, 8) = "13,000"

            '≪関数入り≫
            '1
            KobariHyo2(0, 0) = "3.000"
            KobariHyo2(1, 0) = "120X120"
            KobariHyo2(2, 0) = "120X150"
            KobariHyo2(3, 0) = "3,900"
            '2
            KobariHyo2(0, 1) = "4.000"
            KobariHyo2(1, 1) = "120X180"
            KobariHyo2(2, 1) = "120X210"
            KobariHyo2(3, 1) = "5,200"
            '3
            KobariHyo2(0, 2) = "5.000"
            KobariHyo2(1, 2) = "120X210"
            KobariHyo2(2, 2) = "120X240"
            KobariHyo2(3, 2) = "6,500"
            '4
            KobariHyo2(0, 3) = "3.000"
            KobariHyo2(1, 3) = "120X150"
            KobariHyo2(2, 3) = "120X180"
            KobariHyo2(3, 3) = "5,850"
            '5
            KobariHyo2(0, 4) = "4.000"
            KobariHyo2(1, 4) = "120X210"
            ' Both rows read 120X210 here; the graded branch has 120X180 in row 1 of this column
            ' and the same 120X210 in row 2.
            KobariHyo2(2, 4) = "120X210"
            KobariHyo2(3, 4) = "7,800"
            '6
            KobariHyo2(0, 5) = "5.000"
            KobariHyo2(1, 5) = "120X270"
            KobariHyo2(2, 5) = "120X270"
            KobariHyo2(3, 5) = "9,750"
            '7
            KobariHyo2(0, 6) = "3.000"
            KobariHyo2(1, 6) = "120X180"
            KobariHyo2(2, 6) = "120X180"
            KobariHyo2(3, 6) = "7,800"
            '8
            KobariHyo2(0, 7) = "4.000"
            KobariHyo2(1, 7) = "120X240"
            KobariHyo2(2, 7) = "120X240"
            KobariHyo2(3, 7) = "10,400"
            '9
            KobariHyo2(0, 8) = "5.000"
            KobariHyo2(1, 8) = "120X300"
            KobariHyo2(2, 8) = "120X300"
            ' As in the three-span method, column 8 holds the largest row 3 figure: 5.000 × 2,600
            ' = 13,000.
            KobariHyo2(3, 8) = "13,000"
        End If
    End Sub

    '大梁山形91
    Private Sub OhbariHyo91()
        ' Fills all four rows of columns 0 to 8 of both large-beam tables. The exact grade string
        ' selects the sizes; any other value falls through to the Else branch.
        If OhbariKikaku = "JAS規格材" Then
            ' In this table row 0 carries letter tags after the span, "(a)", "(b)" and "(c)(d)".
            ' Reading it as a number must strip or allow for that suffix.
            OhbariHyo1(0, 0) = "1.820(a)"
            ' The row 0 tags repeat by position, in every column of both tables and both branches:
            ' (a) where column Mod 3 = 0, (b) at 1 and (c)(d) at 2. The spans step by 0.910: 1.820
            ' = 2 × 0.910, 2.730 = 3 × 0.910 and 3.640 = 4 × 0.910.
            OhbariHyo1(1, 0) = "105X180"
            OhbariHyo1(2, 0) = "105X180"
            ' Row 3 is not proportional to the span here. For example, 1.820 gives 6,671 and 2.730
            ' gives 9,012. Each later group is larger: column 3 is 8,656 and column 6 is 10,646.
            OhbariHyo1(3, 0) = "6,671"
            '1
            OhbariHyo1(0, 1) = "2.730(b)"
            OhbariHyo1(1, 1) = "105X210"
            OhbariHyo1(2, 1) = "105X210"
            OhbariHyo1(3, 1) = "9,012"
            '2
            OhbariHyo1(0, 2) = "3.640(c)(d)"
            ' Val reads up to the tag and stops, so Val("3.640(c)(d)") yields 3.64 and
            ' Val("1.820(a)") yields 1.82. A conversion that rejects trailing text, such as CDbl,
            ' fails on these strings.
            OhbariHyo1(1, 2) = "105X270"
            OhbariHyo1(2, 2) = "105X300"
            OhbariHyo1(3, 2) = "13,342"
            '3
            OhbariHyo1(0, 3) = "1.820(a)"
            OhbariHyo1(1, 3) = "105X210"
            ' Row 1 is deeper than row 2 in this column (105X210 against 105X180), and again in
            ' columns 6 and 7, so neither row can be assumed to be the larger size.
            OhbariHyo1(2, 3) = "105X180"
            ' Row 3 grows by a near-constant step per group for each span. For (a), 6,671, 8,656
            ' and 10,646 rise by 1,985 and then 1,990; for (c)(d), 13,342, 17,312 and 21,292 rise
            ' by 3,970 and then 3,980.
            OhbariHyo1(3, 3) = "8,656"
            '4
            OhbariHyo1(0, 4) = "2.730(b)"
            OhbariHyo1(1, 4) = "105X240"
            OhbariHyo1(2, 4) = "105X240"
            OhbariHyo1(3, 4) = "11,658"
            '5
            OhbariHyo1(0, 5) = "3.640(c)(d)"
            OhbariHyo1(1, 5) = "105X330"
            OhbariHyo1(2, 5) = "105X330"
            OhbariHyo1(3, 5) = "17,312"
            '6
            OhbariHyo1(0, 6) = "1.820(a)"
            OhbariHyo1(1, 6) = "105X240"
            OhbariHyo1(2, 6) = "105X210"
            OhbariHyo1(3, 6) = "10,646"
            '7
            OhbariHyo1(0, 7) = "2.730(b)"
            OhbariHyo1(1, 7) = "105X270"
            OhbariHyo1(2, 7) = "105X240"
            OhbariHyo1(3, 7) = "14,312"
            '8
            OhbariHyo1(0, 8) = "3.640(c)(d)"
            ' "-" means no size is listed for row 1 in this case. Code that splits sizes on "X"
            ' gets no width or depth from it.
            OhbariHyo1(1, 8) = "-"
            OhbariHyo1(2, 8) = "105X360"
            ' Row 3 is still written for column 8 even though row 1 is "-", so a missing size does
            ' not mean a missing figure.
            OhbariHyo1(3, 8) = "21,292"
            '≪関数入り≫
            '0
            OhbariHyo2(0, 0) = "1.820(a)"
            ' Unlike the small-beam tables, the markers here start at 0 and match the column
            ' index.
            OhbariHyo2(1, 0) = "120X180"
            OhbariHyo2(2, 0) = "120X180"
            OhbariHyo2(3, 0) = "6,671"
            '1
            OhbariHyo2(0, 1) = "2.730(b)"
            OhbariHyo2(1, 1) = "120X210"
            OhbariHyo2(2, 1) = "120X210"
            OhbariHyo2(3, 1) = "9,012"
            '2
            OhbariHyo2(0, 2) = "3.640(c)(d)"
            OhbariHyo2(1, 2) = "120X240"
            ' The (c)(d) span has a wider gap here than in the 105-wide table: 120X240 to 120X300,
            ' against 105X270 to 105X300.
            OhbariHyo2(2, 2) = "120X300"
            OhbariHyo2(3, 2) = "13,342"
            '3
            OhbariHyo2(0, 3) = "1.820(a)"
            OhbariHyo2(1, 3) = "120X210"
            OhbariHyo2(2, 3) = "120X180"
            OhbariHyo2(3, 3) = "8,656"
            '4
            OhbariHyo2(0, 4) = "2.730(b)"
            OhbariHyo2(1, 4) = "120X240"
            OhbariHyo2(2, 4) = "120X240"
            OhbariHyo2(3, 4) = "11,658"
            '5
            OhbariHyo2(0, 5) = "3.640(c)(d)"
            OhbariHyo2(1, 5) = "120X300"
            OhbariHyo2(2, 5) = "120X300"
            OhbariHyo2(3, 5) = "17,312"
            '6
            OhbariHyo2(0, 6) = "1.820(a)"
            OhbariHyo2(1, 6) = "120X210"
            OhbariHyo2(2, 6) = "120X180"
            OhbariHyo2(3, 6) = "10,646"
            '7
            OhbariHyo2(0, 7) = "2.730(b)"
            OhbariHyo2(1, 7) = "120X240"
            OhbariHyo2(2, 7) = "120X240"
            OhbariHyo2(3, 7) = "14,312"
            '8
            OhbariHyo2(0, 8) = "3.640(c)(d)"
            ' The 120-wide table lists a row 1 size where the 105-wide table has "-". So the same
            ' column can be filled in one table and empty in the other.
            OhbariHyo2(1, 8) = "120X360"
            ' The row 1 size just written, 120X360, is the deepest in either large-beam table; the
            ' 105-wide table reaches 105X360 only in row 2 of column 8.
            OhbariHyo2(2, 8) = "120X330"
            OhbariHyo2(3, 8) = "21,292"
        Else
            ' The spans, tags and row 3 figures are identical to the graded branch. Only rows 1
            ' and 2 change, and the "-" in column 8 of the 105-wide table stays.
            OhbariHyo1(0, 0) = "1.820(a)"
            OhbariHyo1(1, 0) = "105X210"
            OhbariHyo1(2, 0) = "105X180"
            OhbariHyo1(3, 0) = "6,671"
            '1
            OhbariHyo1(0, 1) = "2.730(b)"
            OhbariHyo1(1, 1) = "105X240"
            OhbariHyo1(2, 1) = "105X210"
            OhbariHyo1(3, 1) = "9,012"
            '2
            OhbariHyo1(0, 2) = "3.640(c)(d)"
            OhbariHyo1(1, 2) = "105X300"
            OhbariHyo1(2, 2) = "105X300"
            OhbariHyo1(3, 2) = "13,342"
            '3
            OhbariHyo1(0, 3) = "1.820(a)"
            OhbariHyo1(1, 3) = "105X240"
            OhbariHyo1(2, 3) = "105X180"
            OhbariHyo1(3, 3) = "8,656"
            '4
            OhbariHyo1(0, 4) = "2.730(b)"
            OhbariHyo1(1, 4) = "105X270"
            OhbariHyo1(2, 4) = "105X240"
            OhbariHyo1(3, 4) = "11,658"
            '5
            OhbariHyo1(0, 5) = "3.640(c)(d)"
            ' Among the columns that hold a size, this is the only one whose row 1 is unchanged
            ' from the graded branch (105X330). Every other such column gains 30 in depth, for
            ' example 105X180 becoming 105X210 at column 0.
            OhbariHyo1(1, 5) = "105X330"
            OhbariHyo1(2, 5) = "105X330"
            OhbariHyo1(3, 5) = "17,312"
            '6
            OhbariHyo1(0, 6) = "1.820(a)"
            OhbariHyo1(1, 6) = "105X270"
            OhbariHyo1(2, 6) = "105X210"
            OhbariHyo1(3, 6) = "10,646"
            '7
            OhbariHyo1(0, 7) = "2.730(b)"
            OhbariHyo1(1, 7) = "105X300"
            OhbariHyo1(2, 7) = "105X240"
            OhbariHyo1(3, 7) = "14,312"
            '8
            OhbariHyo1(0, 8) = "3.640(c)(d)"
            OhbariHyo1(1, 8) = "-"
            OhbariHyo1(2, 8) = "105X360"
            OhbariHyo1(3, 8) = "21,292"

            '≪関数入り≫
            '0
            OhbariHyo2(0, 0) = "1.820(a)"
            ' This table differs from the graded branch only in row 1 of columns 2, 6 and 7, each
            ' 30 deeper: 120X270, 120X240 and 120X270.
            OhbariHyo2(1, 0) = "120X180"
            OhbariHyo2(2, 0) = "120X180"
            OhbariHyo2(3, 0) = "6,671"
            '1
            OhbariHyo2(0, 1) = "2.730(b)"
            OhbariHyo2(1, 1) = "120X210"
            OhbariHyo2(2, 1) = "120X210"
            OhbariHyo2(3, 1) = "9,012"
            '2
            OhbariHyo2(0, 2) = "3.640(c)(d)"
            OhbariHyo2(1, 2) = "120X270"
            OhbariHyo2(2, 2) = "120X300"
            OhbariHyo2(3, 2) = "13,342"
            '3
            OhbariHyo2(0, 3) = "1.820(a)"
            OhbariHyo2(1, 3) = "120X210"
            OhbariHyo2(2, 3) = "120X180"
            OhbariHyo2(3, 3) = "8,656"
            '4
            OhbariHyo2(0, 4) = "2.730(b)"
            OhbariHyo2(1, 4) = "120X240"
            OhbariHyo2(2, 4) = "120X240"
            OhbariHyo2(3, 4) = "11,658"
            '5
            OhbariHyo2(0, 5) = "3.640(c)(d)"
            OhbariHyo2(1, 5) = "120X300"
            OhbariHyo2(2, 5) = "120X300"
            OhbariHyo2(3, 5) = "17,312"
            '6
            OhbariHyo2(0, 6) = "1.820(a)"
            OhbariHyo2(1, 6) = "120X240"
            OhbariHyo2(2, 6) = "120X180"
            OhbariHyo2(3, 6) = "10,646"
            '7
            OhbariHyo2(0, 7) = "2.730(b)"
            OhbariHyo2(1, 7) = "120X270"
            OhbariHyo2(2, 7) = "120X240"
            OhbariHyo2(3, 7) = "14,312"
            '8
            OhbariHyo2(0, 8) = "3.640(c)(d)"
            ' Column 8's row 1 is 120X360 in both branches, so only the 105-wide table lacks a
            ' size for this column, whatever the grade string is.
            OhbariHyo2(1, 8) = "120X360"
            OhbariHyo2(2, 8) = "120X330"
            OhbariHyo2(3, 8) = "21,292"
        End If
    End Sub

End Class
