Partial Public Class BuzaiMain
    Inherits Form

    ''' <summary>
    ''' Fills NokigetaHyo1 and NokigetaHyo2 from fixed text chosen by TarukiKikaku, ChiikiMokuzai,
    ''' SekisetuMokuzai, TokyuMokuzai and YaneSiage. Both arrays are indexed (row, column). Row 0 is
    ''' the span label, rows 1 and 2 are sizes, and row 3 is the load. Columns 0 to 5 are two runs
    ''' of the same three spans. A branch that matches writes all 24 cells of each table, so nothing
    ''' from an earlier call survives it. When no branch matches, nothing is written and both tables
    ''' keep what they held before. Each array must allow row index 3 and column index 5, or the
    ''' first write throws IndexOutOfRangeException.
    ''' </summary>
    Private Sub NokigetaHyo91()


        ' Only the exact text JAS規格材 selects this half; every other value of TarukiKikaku goes to
        ' the second half below. The two halves test the same cases in the same order and hold
        ' identical row 0 and row 3 text. Only the sizes in rows 1 and 2 differ. A changed load
        ' must be changed in four places: both tables in both halves.
        If TarukiKikaku = "JAS規格材" Then

            ' In 一般地, neither SekisetuMokuzai nor TokyuMokuzai is read, so the same values serve
            ' every snow depth and grade there. For 多雪区域, only depths 1.0m, 1.5m and 2.0m combined
            ' with 等級１ or 等級２ have a branch. Any other depth, grade or region value matches
            ' nothing and leaves the tables as they were.
            If ChiikiMokuzai = "一般地" Then

                ' Only 石綿ｽﾚｰﾄ葺 is tested, and every other YaneSiage value takes the Else set. That
                ' set's loads are higher: 4,014 against 3,151 in column 0. A finish that needs its
                ' own values must get its own test ahead of that Else, or it will use the heavier
                ' set. The literal is written in half-width katakana, so under the default binary
                ' comparison a full-width spelling would not match.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    ' Row 0 is a label, not a number: three decimals after a period plus a letter
                    ' suffix, written the same in every branch and in both tables. Columns 0, 1
                    ' and 2 hold 1.820, 2.730 and 3.640 in that order, and columns 3, 4 and 5
                    ' repeat them.
                    NokigetaHyo1(0, 0) = "1.820(a)"
                    ' Each size cell holds two figures joined by an uppercase X. In NokigetaHyo1
                    ' the first figure is the same 105 in every cell that holds a size. Across the
                    ' method, the second figure only ever takes the values 120, 135, 150, 180,
                    ' 210, 240, 270, 300, 330 and 360.
                    NokigetaHyo1(1, 0) = "105X120"
                    ' In both 一般地 sets of this half, row 2 is never shallower than row 1. Here
                    ' both rows are 120, and in column 1 row 2 reaches 180 against 150 in row 1.
                    ' Every 多雪区域 set reverses this order, so a size pair copied between regions
                    ' must keep each row's own value.
                    NokigetaHyo1(2, 0) = "105X120"
                    ' The load is stored as display text with a comma thousands separator. Val
                    ' stops at the comma and reads "3,151" as 3. Any numeric use therefore needs a
                    ' parse that accepts the separator, such as Decimal.Parse with
                    ' NumberStyles.AllowThousands under a culture whose group separator is a
                    ' comma.
                    NokigetaHyo1(3, 0) = "3,151"

                    ' The label 2.730 is 1.5 times the 1.820 of column 0, but the load 4,512 is
                    ' only about 1.43 times 3,151. Loads therefore do not scale in step with the
                    ' span label, and neither can be derived from the other.
                    NokigetaHyo1(0, 1) = "2.730(b)"
                    NokigetaHyo1(1, 1) = "105X150"
                    NokigetaHyo1(2, 1) = "105X180"
                    NokigetaHyo1(3, 1) = "4,512"

                    ' Within each run, loads grow with span: 3,151 at 1.820, 4,512 at 2.730 and
                    ' 6,301 at 3.640. The last is about twice the first, just as 3.640 is twice
                    ' 1.820. The same rising order holds in every branch and is a quick check
                    ' after editing a value.
                    NokigetaHyo1(0, 2) = "3.640(c)(d)"
                    ' Within each run of this set, the second figure never falls from one column
                    ' to the next. Row 1 goes 120, 150, 180 and row 2 goes 120, 180, 210.
                    NokigetaHyo1(1, 2) = "105X180"
                    NokigetaHyo1(2, 2) = "105X210"
                    NokigetaHyo1(3, 2) = "6,301"

                    ' The second run repeats the spans with larger loads than the first: 3,526
                    ' against 3,151, 5,012 against 4,512, and 7,051 against 6,301, each about 11
                    ' to 12 percent more. Keep these labels in step with columns 0 to 2 so the two
                    ' runs stay aligned.
                    NokigetaHyo1(0, 3) = "1.820(a)"
                    ' Column 3 repeats the sizes of column 0 exactly, 105X120 in both rows, even
                    ' though its load is 3,526 rather than 3,151. A larger load in the second run
                    ' does not always bring a larger size.
                    NokigetaHyo1(1, 3) = "105X120"
                    NokigetaHyo1(2, 3) = "105X120"
                    NokigetaHyo1(3, 3) = "3,526"

                    ' Column 4 also repeats the sizes of column 1, 105X150 and 105X180, while the
                    ' load rises from 4,512 to 5,012.
                    NokigetaHyo1(0, 4) = "2.730(b)"
                    NokigetaHyo1(1, 4) = "105X150"
                    NokigetaHyo1(2, 4) = "105X180"
                    NokigetaHyo1(3, 4) = "5,012"

                    NokigetaHyo1(0, 5) = "3.640(c)(d)"
                    ' Column 5 is the one column in this run whose sizes grow over the first run:
                    ' 105X210 and 105X240 against 105X180 and 105X210 in column 2.
                    NokigetaHyo1(1, 5) = "105X210"
                    NokigetaHyo1(2, 5) = "105X240"
                    NokigetaHyo1(3, 5) = "7,051"


                    ' NokigetaHyo2 repeats the labels and loads of NokigetaHyo1 cell for cell.
                    ' Only the sizes change: the first figure is 120 where NokigetaHyo1 has 105.
                    ' The loads must stay equal between the two tables.
                    NokigetaHyo2(0, 0) = "1.820(a)"
                    ' The second figure of NokigetaHyo2 may match NokigetaHyo1 or fall below it
                    ' for the same load. It stays at 120 here, but column 1 drops from 150 and 180
                    ' to 135 and 150.
                    NokigetaHyo2(1, 0) = "120X120"
                    NokigetaHyo2(2, 0) = "120X120"
                    NokigetaHyo2(3, 0) = "3,151"

                    NokigetaHyo2(0, 1) = "2.730(b)"
                    NokigetaHyo2(1, 1) = "120X135"
                    NokigetaHyo2(2, 1) = "120X150"
                    NokigetaHyo2(3, 1) = "4,512"

                    NokigetaHyo2(0, 2) = "3.640(c)(d)"
                    NokigetaHyo2(1, 2) = "120X180"
                    NokigetaHyo2(2, 2) = "120X210"
                    NokigetaHyo2(3, 2) = "6,301"

                    ' As in NokigetaHyo1, column 3 repeats column 0's sizes, 120X120 in both rows,
                    ' under the larger load of 3,526.
                    NokigetaHyo2(0, 3) = "1.820(a)"
                    NokigetaHyo2(1, 3) = "120X120"
                    NokigetaHyo2(2, 3) = "120X120"
                    NokigetaHyo2(3, 3) = "3,526"

                    ' Column 4 holds 120X150 and 120X180, deeper than the 120X135 and 120X150 of
                    ' column 1. Unlike NokigetaHyo1, this table does not repeat column 1 here.
                    NokigetaHyo2(0, 4) = "2.730(b)"
                    NokigetaHyo2(1, 4) = "120X150"
                    NokigetaHyo2(2, 4) = "120X180"
                    NokigetaHyo2(3, 4) = "5,012"

                    NokigetaHyo2(0, 5) = "3.640(c)(d)"
                    ' Column 5 repeats column 2's 120X180 and 120X210, so the 7,051 load gets the
                    ' same sizes as 6,301.
                    NokigetaHyo2(1, 5) = "120X180"
                    NokigetaHyo2(2, 5) = "120X210"
                    NokigetaHyo2(3, 5) = "7,051"

                Else

                    ' Any finish other than 石綿ｽﾚｰﾄ葺 in 一般地 lands here. Loads run from 4,014 to
                    ' 9,067, against 3,151 to 7,051 for the slate set.
                    NokigetaHyo1(0, 0) = "1.820(a)"
                    ' Column 0 keeps the slate set's sizes, 105X120 in both rows, while the load
                    ' rises from 3,151 to 4,014, about 27 percent more. Only the load shows the
                    ' heavier finish in this column.
                    NokigetaHyo1(1, 0) = "105X120"
                    NokigetaHyo1(2, 0) = "105X120"
                    NokigetaHyo1(3, 0) = "4,014"

                    NokigetaHyo1(0, 1) = "2.730(b)"
                    ' Column 1 has the same sizes as in the slate set, 105X150 and 105X180, under
                    ' 5,734 instead of 4,512.
                    NokigetaHyo1(1, 1) = "105X150"
                    NokigetaHyo1(2, 1) = "105X180"
                    NokigetaHyo1(3, 1) = "5,734"

                    NokigetaHyo1(0, 2) = "3.640(c)(d)"
                    ' The pair 105X210 and 105X240 here matches column 5 of the slate set and is
                    ' repeated in column 5 below. One size pair therefore serves loads of 7,051,
                    ' 8,027 and 9,067 in this region.
                    NokigetaHyo1(1, 2) = "105X210"
                    NokigetaHyo1(2, 2) = "105X240"
                    NokigetaHyo1(3, 2) = "8,027"

                    NokigetaHyo1(0, 3) = "1.820(a)"
                    ' Unlike the slate set, column 3 does not repeat column 0 here. Both rows step
                    ' up to 105X135, against 105X120, under a load of 4,534.
                    NokigetaHyo1(1, 3) = "105X135"
                    NokigetaHyo1(2, 3) = "105X135"
                    NokigetaHyo1(3, 3) = "4,534"

                    NokigetaHyo1(0, 4) = "2.730(b)"
                    ' Column 4 has 105X180 in both rows. Row 1 rises over the 105X150 of column 1,
                    ' while row 2 stays the same.
                    NokigetaHyo1(1, 4) = "105X180"
                    NokigetaHyo1(2, 4) = "105X180"
                    NokigetaHyo1(3, 4) = "6,427"

                    NokigetaHyo1(0, 5) = "3.640(c)(d)"
                    NokigetaHyo1(1, 5) = "105X210"
                    NokigetaHyo1(2, 5) = "105X240"
                    NokigetaHyo1(3, 5) = "9,067"


                    NokigetaHyo2(0, 0) = "1.820(a)"
                    ' Column 0 of NokigetaHyo2 is 120X120 in both rows, the same as for the slate
                    ' finish, under 4,014 instead of 3,151.
                    NokigetaHyo2(1, 0) = "120X120"
                    NokigetaHyo2(2, 0) = "120X120"
                    NokigetaHyo2(3, 0) = "4,014"

                    NokigetaHyo2(0, 1) = "2.730(b)"
                    ' Column 1 holds 120X150 and 120X180. These are deeper than the slate set's
                    ' 120X135 and 120X150 for the same span label.
                    NokigetaHyo2(1, 1) = "120X150"
                    NokigetaHyo2(2, 1) = "120X180"
                    NokigetaHyo2(3, 1) = "5,734"

                    NokigetaHyo2(0, 2) = "3.640(c)(d)"
                    NokigetaHyo2(1, 2) = "120X180"
                    NokigetaHyo2(2, 2) = "120X210"
                    NokigetaHyo2(3, 2) = "8,027"

                    NokigetaHyo2(0, 3) = "1.820(a)"
                    ' NokigetaHyo2 stays at 120X120 in column 3 while NokigetaHyo1 moves up to
                    ' 105X135 for the same 4,534. The two tables do not always change at the same
                    ' columns.
                    NokigetaHyo2(1, 3) = "120X120"
                    NokigetaHyo2(2, 3) = "120X120"
                    NokigetaHyo2(3, 3) = "4,534"

                    NokigetaHyo2(0, 4) = "2.730(b)"
                    NokigetaHyo2(1, 4) = "120X150"
                    NokigetaHyo2(2, 4) = "120X180"
                    NokigetaHyo2(3, 4) = "6,427"

                    NokigetaHyo2(0, 5) = "3.640(c)(d)"
                    ' Column 5 of NokigetaHyo2 holds 120X210 and 120X240, the same second figures
                    ' as NokigetaHyo1's 105X210 and 105X240 for 9,067.
                    NokigetaHyo2(1, 5) = "120X210"
                    NokigetaHyo2(2, 5) = "120X240"
                    NokigetaHyo2(3, 5) = "9,067"

                End If

            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級１" Then

                ' Reached only for 多雪区域 at 1.0m with 等級１. The grade literals use full-width
                ' digits, so under the default binary comparison a grade written with an ASCII
                ' digit matches no branch. Column 0 carries 7,107 here against 3,151 for the same
                ' finish in 一般地.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    ' The ElseIf above joins its three tests with And, which in Visual Basic
                    ' evaluates all three comparisons, unlike AndAlso. Each of these variables is
                    ' read in every 多雪区域 test until one branch matches.
                    NokigetaHyo1(0, 0) = "1.820(a)"
                    ' From here on, row 1 is never shallower than row 2 wherever it holds a size,
                    ' the reverse of this half's 一般地 sets. Here row 1 is 105X150 over 105X135.
                    NokigetaHyo1(1, 0) = "105X150"
                    NokigetaHyo1(2, 0) = "105X135"
                    NokigetaHyo1(3, 0) = "7,107"

                    NokigetaHyo1(0, 1) = "2.730(b)"
                    NokigetaHyo1(1, 1) = "105X180"
                    NokigetaHyo1(2, 1) = "105X180"
                    ' Row 3 text grows from five characters, such as 7,107, to six characters with
                    ' 10,046 and stays at six up to 29,173. Any fixed-width display of row 3 must
                    ' allow six characters.
                    NokigetaHyo1(3, 1) = "10,046"

                    NokigetaHyo1(0, 2) = "3.640(c)(d)"
                    ' Column 2 uses 105X240 in both rows for 14,214. Both rows step up from column
                    ' 1's 105X180, so the two rows can rise together.
                    NokigetaHyo1(1, 2) = "105X240"
                    NokigetaHyo1(2, 2) = "105X240"
                    NokigetaHyo1(3, 2) = "14,214"

                    NokigetaHyo1(0, 3) = "1.820(a)"
                    ' Column 3 raises row 1 from 150 to 180 compared with column 0, but leaves row
                    ' 2 at 105X135.
                    NokigetaHyo1(1, 3) = "105X180"
                    NokigetaHyo1(2, 3) = "105X135"
                    NokigetaHyo1(3, 3) = "8,282"

                    NokigetaHyo1(0, 4) = "2.730(b)"
                    NokigetaHyo1(1, 4) = "105X210"
                    NokigetaHyo1(2, 4) = "105X180"
                    NokigetaHyo1(3, 4) = "11,613"

                    NokigetaHyo1(0, 5) = "3.640(c)(d)"
                    ' Column 5 holds 105X270 in both rows, the deepest sizes of this set, for the
                    ' largest load of 16,564.
                    NokigetaHyo1(1, 5) = "105X270"
                    NokigetaHyo1(2, 5) = "105X270"
                    NokigetaHyo1(3, 5) = "16,564"


                    ' Column 0 row 1 of NokigetaHyo2 is 120X135 here, shallower than the 105X150
                    ' in NokigetaHyo1. No fixed rule turns one table's sizes into the other's, so
                    ' each size is entered on its own.
                    NokigetaHyo2(0, 0) = "1.820(a)"
                    NokigetaHyo2(1, 0) = "120X135"
                    ' Row 2 of column 0 stays at 120X120, as in 一般地, even under 7,107. Only row 1
                    ' is raised, from 120X120 to 120X135.
                    NokigetaHyo2(2, 0) = "120X120"
                    NokigetaHyo2(3, 0) = "7,107"

                    NokigetaHyo2(0, 1) = "2.730(b)"
                    NokigetaHyo2(1, 1) = "120X180"
                    NokigetaHyo2(2, 1) = "120X180"
                    NokigetaHyo2(3, 1) = "10,046"

                    NokigetaHyo2(0, 2) = "3.640(c)(d)"
                    NokigetaHyo2(1, 2) = "120X240"
                    NokigetaHyo2(2, 2) = "120X240"
                    NokigetaHyo2(3, 2) = "14,214"

                    NokigetaHyo2(0, 3) = "1.820(a)"
                    ' Column 3 of NokigetaHyo2 holds 120X150 over 120X135 for 8,282. Both figures
                    ' sit one step below NokigetaHyo1's 105X180 in row 1 and equal its 105X135 in
                    ' row 2.
                    NokigetaHyo2(1, 3) = "120X150"
                    NokigetaHyo2(2, 3) = "120X135"
                    NokigetaHyo2(3, 3) = "8,282"

                    NokigetaHyo2(0, 4) = "2.730(b)"
                    NokigetaHyo2(1, 4) = "120X210"
                    NokigetaHyo2(2, 4) = "120X180"
                    NokigetaHyo2(3, 4) = "11,613"

                    NokigetaHyo2(0, 5) = "3.640(c)(d)"
                    ' Column 5 of NokigetaHyo2 stays at 120X240 in both rows while NokigetaHyo1
                    ' has 105X270 for the same 16,564. The gap between the tables is widest in
                    ' this column of this set.
                    NokigetaHyo2(1, 5) = "120X240"
                    NokigetaHyo2(2, 5) = "120X240"
                    NokigetaHyo2(3, 5) = "16,564"

                Else

                    ' Non-slate set for 1.0m 等級１. Loads run from 7,879 to 18,397, each above the
                    ' slate set's 7,107 to 16,564 in the same column.
                    NokigetaHyo1(0, 0) = "1.820(a)"
                    ' Column 0 keeps the slate sizes, 105X150 and 105X135, while the load rises
                    ' from 7,107 to 7,879.
                    NokigetaHyo1(1, 0) = "105X150"
                    NokigetaHyo1(2, 0) = "105X135"
                    NokigetaHyo1(3, 0) = "7,879"

                    NokigetaHyo1(0, 1) = "2.730(b)"
                    ' Row 1 of column 1 rises to 105X210 against 105X180 for the slate finish. Row
                    ' 2 stays at 105X180 under 11,131.
                    NokigetaHyo1(1, 1) = "105X210"
                    NokigetaHyo1(2, 1) = "105X180"
                    NokigetaHyo1(3, 1) = "11,131"

                    NokigetaHyo1(0, 2) = "3.640(c)(d)"
                    NokigetaHyo1(1, 2) = "105X240"
                    NokigetaHyo1(2, 2) = "105X240"
                    NokigetaHyo1(3, 2) = "15,757"

                    NokigetaHyo1(0, 3) = "1.820(a)"
                    NokigetaHyo1(1, 3) = "105X180"
                    NokigetaHyo1(2, 3) = "105X150"
                    NokigetaHyo1(3, 3) = "9,199"

                    NokigetaHyo1(0, 4) = "2.730(b)"
                    NokigetaHyo1(1, 4) = "105X210"
                    ' Column 4 has 105X210 in both rows. The slate set had 105X210 over 105X180
                    ' for its smaller 11,613.
                    NokigetaHyo1(2, 4) = "105X210"
                    NokigetaHyo1(3, 4) = "12,891"

                    NokigetaHyo1(0, 5) = "3.640(c)(d)"
                    NokigetaHyo1(1, 5) = "105X270"
                    NokigetaHyo1(2, 5) = "105X270"
                    NokigetaHyo1(3, 5) = "18,397"


                    NokigetaHyo2(0, 0) = "1.820(a)"
                    ' Column 0 of NokigetaHyo2 moves up to 120X150 and 120X135, one step above the
                    ' slate set's 120X135 and 120X120.
                    NokigetaHyo2(1, 0) = "120X150"
                    NokigetaHyo2(2, 0) = "120X135"
                    NokigetaHyo2(3, 0) = "7,879"

                    NokigetaHyo2(0, 1) = "2.730(b)"
                    NokigetaHyo2(1, 1) = "120X180"
                    NokigetaHyo2(2, 1) = "120X180"
                    NokigetaHyo2(3, 1) = "11,131"

                    NokigetaHyo2(0, 2) = "3.640(c)(d)"
                    NokigetaHyo2(1, 2) = "120X240"
                    NokigetaHyo2(2, 2) = "120X240"
                    NokigetaHyo2(3, 2) = "15,757"

                    NokigetaHyo2(0, 3) = "1.820(a)"
                    NokigetaHyo2(1, 3) = "120X180"
                    NokigetaHyo2(2, 3) = "120X135"
                    NokigetaHyo2(3, 3) = "9,199"

                    NokigetaHyo2(0, 4) = "2.730(b)"
                    NokigetaHyo2(1, 4) = "120X210"
                    NokigetaHyo2(2, 4) = "120X180"
                    NokigetaHyo2(3, 4) = "12,891"

                    NokigetaHyo2(0, 5) = "3.640(c)(d)"
                    ' Column 5 of NokigetaHyo2 keeps the slate set's 120X240 in both rows even
                    ' though the load rises from 16,564 to 18,397.
                    NokigetaHyo2(1, 5) = "120X240"
                    NokigetaHyo2(2, 5) = "120X240"
                    NokigetaHyo2(3, 5) = "18,397"


                End If

            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級２" Then

                ' Reached for 1.0m with 等級２. At the same depth and finish, the 等級２ loads exceed
                ' the 等級１ ones: 7,951 against 7,107 in column 0.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    NokigetaHyo1(0, 0) = "1.820(a)"
                    ' In NokigetaHyo1, this set's sizes match the 1.0m 等級１ non-slate set column
                    ' for column except column 2, where this set has 105X270 over 105X240. The
                    ' loads here, 7,951 to 18,572, are slightly higher than that set's 7,879 to
                    ' 18,397.
                    NokigetaHyo1(1, 0) = "105X150"
                    NokigetaHyo1(2, 0) = "105X135"
                    NokigetaHyo1(3, 0) = "7,951"

                    NokigetaHyo1(0, 1) = "2.730(b)"
                    NokigetaHyo1(1, 1) = "105X210"
                    NokigetaHyo1(2, 1) = "105X180"
                    NokigetaHyo1(3, 1) = "11,232"

                    NokigetaHyo1(0, 2) = "3.640(c)(d)"
                    ' Column 2 holds 105X270 over 105X240. This is the first time in this half
                    ' that a column 2 row 1 size passes 240.
                    NokigetaHyo1(1, 2) = "105X270"
                    NokigetaHyo1(2, 2) = "105X240"
                    NokigetaHyo1(3, 2) = "15,902"

                    NokigetaHyo1(0, 3) = "1.820(a)"
                    NokigetaHyo1(1, 3) = "105X180"
                    NokigetaHyo1(2, 3) = "105X150"
                    NokigetaHyo1(3, 3) = "9,286"

                    NokigetaHyo1(0, 4) = "2.730(b)"
                    NokigetaHyo1(1, 4) = "105X210"
                    NokigetaHyo1(2, 4) = "105X210"
                    NokigetaHyo1(3, 4) = "13,012"

                    NokigetaHyo1(0, 5) = "3.640(c)(d)"
                    NokigetaHyo1(1, 5) = "105X270"
                    NokigetaHyo1(2, 5) = "105X270"
                    NokigetaHyo1(3, 5) = "18,572"


                    NokigetaHyo2(0, 0) = "1.820(a)"
                    ' NokigetaHyo2 repeats the 1.0m 等級１ non-slate set's sizes in columns 0 to 4.
                    ' Only column 5 differs, at 120X270 instead of 120X240.
                    NokigetaHyo2(1, 0) = "120X150"
                    NokigetaHyo2(2, 0) = "120X135"
                    NokigetaHyo2(3, 0) = "7,951"

                    NokigetaHyo2(0, 1) = "2.730(b)"
                    NokigetaHyo2(1, 1) = "120X180"
                    NokigetaHyo2(2, 1) = "120X180"
                    NokigetaHyo2(3, 1) = "11,232"

                    NokigetaHyo2(0, 2) = "3.640(c)(d)"
                    NokigetaHyo2(1, 2) = "120X240"
                    NokigetaHyo2(2, 2) = "120X240"
                    NokigetaHyo2(3, 2) = "15,902"

                    NokigetaHyo2(0, 3) = "1.820(a)"
                    NokigetaHyo2(1, 3) = "120X180"
                    NokigetaHyo2(2, 3) = "120X135"
                    NokigetaHyo2(3, 3) = "9,286"

                    NokigetaHyo2(0, 4) = "2.730(b)"
                    NokigetaHyo2(1, 4) = "120X210"
                    NokigetaHyo2(2, 4) = "120X180"
                    NokigetaHyo2(3, 4) = "13,012"

                    NokigetaHyo2(0, 5) = "3.640(c)(d)"
                    ' Column 5 gives NokigetaHyo2 the same second figures as NokigetaHyo1, 270 in
                    ' both rows, for 18,572.
                    NokigetaHyo2(1, 5) = "120X270"
                    NokigetaHyo2(2, 5) = "120X270"
                    NokigetaHyo2(3, 5) = "18,572"

                Else

                    ' Non-slate set for 1.0m 等級２; loads run from 8,723 to 20,405.
                    NokigetaHyo1(0, 0) = "1.820(a)"
                    ' Column 0 row 1 reaches 105X180 for the first time in this half, against
                    ' 105X150 in every earlier 多雪区域 set. Row 2 stays at 105X135.
                    NokigetaHyo1(1, 0) = "105X180"
                    NokigetaHyo1(2, 0) = "105X135"
                    NokigetaHyo1(3, 0) = "8,723"

                    NokigetaHyo1(0, 1) = "2.730(b)"
                    NokigetaHyo1(1, 1) = "105X210"
                    NokigetaHyo1(2, 1) = "105X180"
                    NokigetaHyo1(3, 1) = "12,317"

                    NokigetaHyo1(0, 2) = "3.640(c)(d)"
                    NokigetaHyo1(1, 2) = "105X270"
                    NokigetaHyo1(2, 2) = "105X270"
                    NokigetaHyo1(3, 2) = "17,455"

                    NokigetaHyo1(0, 3) = "1.820(a)"
                    ' Column 3 holds 105X180 over 105X150 for 10,203, the same pair as column 3 of
                    ' both 1.0m 等級１ non-slate and 1.0m 等級２ slate.
                    NokigetaHyo1(1, 3) = "105X180"
                    NokigetaHyo1(2, 3) = "105X150"
                    NokigetaHyo1(3, 3) = "10,203"

                    NokigetaHyo1(0, 4) = "2.730(b)"
                    NokigetaHyo1(1, 4) = "105X240"
                    NokigetaHyo1(2, 4) = "105X210"
                    NokigetaHyo1(3, 4) = "14,291"

                    NokigetaHyo1(0, 5) = "3.640(c)(d)"
                    ' 105X300 is the first row 1 size above 270 in this half. Row 2 beside it
                    ' stays at 105X270.
                    NokigetaHyo1(1, 5) = "105X300"
                    NokigetaHyo1(2, 5) = "105X270"
                    NokigetaHyo1(3, 5) = "20,405"


                    NokigetaHyo2(0, 0) = "1.820(a)"
                    ' NokigetaHyo2 keeps 120X150 in row 1 of column 0 while NokigetaHyo1 has
                    ' 105X180 for the same 8,723.
                    NokigetaHyo2(1, 0) = "120X150"
                    NokigetaHyo2(2, 0) = "120X135"
                    NokigetaHyo2(3, 0) = "8,723"

                    NokigetaHyo2(0, 1) = "2.730(b)"
                    NokigetaHyo2(1, 1) = "120X210"
                    NokigetaHyo2(2, 1) = "120X180"
                    NokigetaHyo2(3, 1) = "12,317"

                    NokigetaHyo2(0, 2) = "3.640(c)(d)"
                    NokigetaHyo2(1, 2) = "120X240"
                    NokigetaHyo2(2, 2) = "120X240"
                    NokigetaHyo2(3, 2) = "17,455"

                    NokigetaHyo2(0, 3) = "1.820(a)"
                    NokigetaHyo2(1, 3) = "120X180"
                    NokigetaHyo2(2, 3) = "120X135"
                    NokigetaHyo2(3, 3) = "10,203"

                    NokigetaHyo2(0, 4) = "2.730(b)"
                    NokigetaHyo2(1, 4) = "120X210"
                    NokigetaHyo2(2, 4) = "120X180"
                    NokigetaHyo2(3, 4) = "14,291"

                    NokigetaHyo2(0, 5) = "3.640(c)(d)"
                    ' Column 5 of NokigetaHyo2 holds 120X270 in both rows, one step below
                    ' NokigetaHyo1's 105X300 in row 1 and equal to it in row 2.
                    NokigetaHyo2(1, 5) = "120X270"
                    NokigetaHyo2(2, 5) = "120X270"
                    NokigetaHyo2(3, 5) = "20,405"


                End If

            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級１" Then

                ' Reached for 1.5m with 等級１. At a fixed grade and finish, loads rise with snow
                ' depth: column 0 goes 7,107 at 1.0m, 8,675 here and 9,993 at 2.0m.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    NokigetaHyo1(0, 0) = "1.820(a)"
                    ' In NokigetaHyo1, this set's sizes are identical cell for cell to the 1.0m
                    ' 等級２ non-slate set, while the loads differ slightly, for example 8,675 here
                    ' against 8,723. A size change in one of these two sets does not carry over to
                    ' the other.
                    NokigetaHyo1(1, 0) = "105X180"
                    NokigetaHyo1(2, 0) = "105X135"
                    NokigetaHyo1(3, 0) = "8,675"

                    NokigetaHyo1(0, 1) = "2.730(b)"
                    NokigetaHyo1(1, 1) = "105X210"
                    NokigetaHyo1(2, 1) = "105X180"
                    NokigetaHyo1(3, 1) = "12,199"

                    NokigetaHyo1(0, 2) = "3.640(c)(d)"
                    NokigetaHyo1(1, 2) = "105X270"
                    NokigetaHyo1(2, 2) = "105X270"
                    NokigetaHyo1(3, 2) = "17,350"

                    NokigetaHyo1(0, 3) = "1.820(a)"
                    NokigetaHyo1(1, 3) = "105X180"
                    NokigetaHyo1(2, 3) = "105X150"
                    NokigetaHyo1(3, 3) = "10,245"

                    NokigetaHyo1(0, 4) = "2.730(b)"
                    NokigetaHyo1(1, 4) = "105X240"
                    NokigetaHyo1(2, 4) = "105X210"
                    NokigetaHyo1(3, 4) = "14,293"

                    NokigetaHyo1(0, 5) = "3.640(c)(d)"
                    ' Column 5 holds 105X300 over 105X270 for 20,490, the same pair the 1.0m 等級２
                    ' non-slate set uses for 20,405.
                    NokigetaHyo1(1, 5) = "105X300"
                    NokigetaHyo1(2, 5) = "105X270"
                    NokigetaHyo1(3, 5) = "20,490"


                    NokigetaHyo2(0, 0) = "1.820(a)"
                    ' NokigetaHyo2 differs from the 1.0m 等級２ non-slate set in column 3 only:
                    ' 120X180 over 120X150 here against 120X180 over 120X135 there.
                    NokigetaHyo2(1, 0) = "120X150"
                    NokigetaHyo2(2, 0) = "120X135"
                    NokigetaHyo2(3, 0) = "8,675"

                    NokigetaHyo2(0, 1) = "2.730(b)"
                    NokigetaHyo2(1, 1) = "120X210"
                    NokigetaHyo2(2, 1) = "120X180"
                    NokigetaHyo2(3, 1) = "12,199"

                    NokigetaHyo2(0, 2) = "3.640(c)(d)"
                    NokigetaHyo2(1, 2) = "120X240"
                    NokigetaHyo2(2, 2) = "120X240"
                    NokigetaHyo2(3, 2) = "17,350"

                    NokigetaHyo2(0, 3) = "1.820(a)"
                    NokigetaHyo2(1, 3) = "120X180"
                    NokigetaHyo2(2, 3) = "120X150"
                    NokigetaHyo2(3, 3) = "10,245"

                    NokigetaHyo2(0, 4) = "2.730(b)"
                    NokigetaHyo2(1, 4) = "120X210"
                    NokigetaHyo2(2, 4) = "120X180"
                    NokigetaHyo2(3, 4) = "14,293"

                    NokigetaHyo2(0, 5) = "3.640(c)(d)"
                    ' Column 5 of NokigetaHyo2 holds 120X270 in both rows for 20,490.
                    NokigetaHyo2(1, 5) = "120X270"
                    NokigetaHyo2(2, 5) = "120X270"
                    NokigetaHyo2(3, 5) = "20,490"

                Else

                    ' Non-slate set for 1.5m 等級１; loads run from 9,401 to 22,232, and every row 1
                    ' still holds a size.
                    NokigetaHyo1(0, 0) = "1.820(a)"
                    NokigetaHyo1(1, 0) = "105X180"
                    ' Row 2 of column 0 steps up to 105X150 here, against 105X135 for the slate
                    ' finish. Row 1 stays at 105X180.
                    NokigetaHyo1(2, 0) = "105X150"
                    NokigetaHyo1(3, 0) = "9,401"

                    NokigetaHyo1(0, 1) = "2.730(b)"
                    NokigetaHyo1(1, 1) = "105X210"
                    ' Column 1 has 105X210 in both rows for 13,216. Row 2 rises one step over the
                    ' slate set's 105X180.
                    NokigetaHyo1(2, 1) = "105X210"
                    NokigetaHyo1(3, 1) = "13,216"

                    NokigetaHyo1(0, 2) = "3.640(c)(d)"
                    NokigetaHyo1(1, 2) = "105X270"
                    NokigetaHyo1(2, 2) = "105X270"
                    NokigetaHyo1(3, 2) = "18,802"

                    NokigetaHyo1(0, 3) = "1.820(a)"
                    NokigetaHyo1(1, 3) = "105X210"
                    NokigetaHyo1(2, 3) = "105X150"
                    NokigetaHyo1(3, 3) = "11,116"

                    NokigetaHyo1(0, 4) = "2.730(b)"
                    NokigetaHyo1(1, 4) = "105X240"
                    NokigetaHyo1(2, 4) = "105X210"
                    NokigetaHyo1(3, 4) = "15,503"

                    NokigetaHyo1(0, 5) = "3.640(c)(d)"
                    ' Row 1 of column 5 rises to 105X330, one step above the slate set's 105X300.
                    ' Row 2 stays at 105X270 for 22,232.
                    NokigetaHyo1(1, 5) = "105X330"
                    NokigetaHyo1(2, 5) = "105X270"
                    NokigetaHyo1(3, 5) = "22,232"


                    NokigetaHyo2(0, 0) = "1.820(a)"
                    ' Column 0 of NokigetaHyo2 holds 120X180 over 120X135, the same pair that
                    ' NokigetaHyo1 used for the slate finish at this depth.
                    NokigetaHyo2(1, 0) = "120X180"
                    NokigetaHyo2(2, 0) = "120X135"
                    NokigetaHyo2(3, 0) = "9,401"

                    NokigetaHyo2(0, 1) = "2.730(b)"
                    NokigetaHyo2(1, 1) = "120X210"
                    NokigetaHyo2(2, 1) = "120X180"
                    NokigetaHyo2(3, 1) = "13,216"

                    NokigetaHyo2(0, 2) = "3.640(c)(d)"
                    NokigetaHyo2(1, 2) = "120X270"
                    NokigetaHyo2(2, 2) = "120X270"
                    NokigetaHyo2(3, 2) = "18,802"

                    NokigetaHyo2(0, 3) = "1.820(a)"
                    NokigetaHyo2(1, 3) = "120X180"
                    NokigetaHyo2(2, 3) = "120X150"
                    NokigetaHyo2(3, 3) = "11,116"

                    NokigetaHyo2(0, 4) = "2.730(b)"
                    NokigetaHyo2(1, 4) = "120X240"
                    NokigetaHyo2(2, 4) = "120X210"
                    NokigetaHyo2(3, 4) = "15,503"

                    NokigetaHyo2(0, 5) = "3.640(c)(d)"
                    ' Column 5 of NokigetaHyo2 holds 120X300 over 120X270. This is the first 300
                    ' in NokigetaHyo2 in this half.
                    NokigetaHyo2(1, 5) = "120X300"
                    NokigetaHyo2(2, 5) = "120X270"
                    NokigetaHyo2(3, 5) = "22,232"

                End If

            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級２" Then

                ' Slate set for 1.5m 等級２; loads run from 9,877 to 23,374, and every cell holds a
                ' size. The first "-" of this half comes in the non-slate set that follows.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    NokigetaHyo1(0, 0) = "1.820(a)"
                    ' Column 0 holds 105X180 over 105X150, the same pair as the 1.5m 等級１ non-slate
                    ' set, for 9,877 against 9,401.
                    NokigetaHyo1(1, 0) = "105X180"
                    NokigetaHyo1(2, 0) = "105X150"
                    NokigetaHyo1(3, 0) = "9,877"

                    NokigetaHyo1(0, 1) = "2.730(b)"
                    NokigetaHyo1(1, 1) = "105X240"
                    NokigetaHyo1(2, 1) = "105X210"
                    NokigetaHyo1(3, 1) = "13,883"

                    NokigetaHyo1(0, 2) = "3.640(c)(d)"
                    NokigetaHyo1(1, 2) = "105X300"
                    NokigetaHyo1(2, 2) = "105X270"
                    NokigetaHyo1(3, 2) = "19,754"

                    NokigetaHyo1(0, 3) = "1.820(a)"
                    NokigetaHyo1(1, 3) = "105X210"
                    NokigetaHyo1(2, 3) = "105X150"
                    NokigetaHyo1(3, 3) = "11,687"

                    NokigetaHyo1(0, 4) = "2.730(b)"
                    NokigetaHyo1(1, 4) = "105X240"
                    NokigetaHyo1(2, 4) = "105X210"
                    NokigetaHyo1(3, 4) = "16,296"

                    NokigetaHyo1(0, 5) = "3.640(c)(d)"
                    ' 105X360 carries the largest second figure used anywhere in the method. Row 2
                    ' beside it is 105X300, the same row 2 value found in every cell whose row 1
                    ' is "-".
                    NokigetaHyo1(1, 5) = "105X360"
                    NokigetaHyo1(2, 5) = "105X300"
                    NokigetaHyo1(3, 5) = "23,374"


                    NokigetaHyo2(0, 0) = "1.820(a)"
                    ' In NokigetaHyo2, this set matches the 1.5m 等級１ non-slate set in every column
                    ' but column 5, which holds 120X330 here against 120X300 there.
                    NokigetaHyo2(1, 0) = "120X180"
                    NokigetaHyo2(2, 0) = "120X135"
                    NokigetaHyo2(3, 0) = "9,877"

                    NokigetaHyo2(0, 1) = "2.730(b)"
                    NokigetaHyo2(1, 1) = "120X210"
                    NokigetaHyo2(2, 1) = "120X180"
                    NokigetaHyo2(3, 1) = "13,883"

                    NokigetaHyo2(0, 2) = "3.640(c)(d)"
                    NokigetaHyo2(1, 2) = "120X270"
                    NokigetaHyo2(2, 2) = "120X270"
                    NokigetaHyo2(3, 2) = "19,754"

                    NokigetaHyo2(0, 3) = "1.820(a)"
                    NokigetaHyo2(1, 3) = "120X180"
                    NokigetaHyo2(2, 3) = "120X150"
                    NokigetaHyo2(3, 3) = "11,687"

                    NokigetaHyo2(0, 4) = "2.730(b)"
                    NokigetaHyo2(1, 4) = "120X240"
                    NokigetaHyo2(2, 4) = "120X210"
                    NokigetaHyo2(3, 4) = "16,296"

                    NokigetaHyo2(0, 5) = "3.640(c)(d)"
                    ' Column 5 of NokigetaHyo2 holds 120X330 over 120X270, below NokigetaHyo1's
                    ' 105X360 over 105X300 for the same 23,374.
                    NokigetaHyo2(1, 5) = "120X330"
                    NokigetaHyo2(2, 5) = "120X270"
                    NokigetaHyo2(3, 5) = "23,374"

                Else

                    ' Non-slate set for 1.5m 等級２; loads run from 10,595 to 25,099, with "-" in row
                    ' 1 of column 5 of NokigetaHyo1.
                    NokigetaHyo1(0, 0) = "1.820(a)"
                    ' Column 0 keeps the slate set's 105X180 over 105X150 while the load rises
                    ' from 9,877 to 10,595.
                    NokigetaHyo1(1, 0) = "105X180"
                    NokigetaHyo1(2, 0) = "105X150"
                    NokigetaHyo1(3, 0) = "10,595"

                    NokigetaHyo1(0, 1) = "2.730(b)"
                    NokigetaHyo1(1, 1) = "105X240"
                    NokigetaHyo1(2, 1) = "105X210"
                    NokigetaHyo1(3, 1) = "14,886"

                    NokigetaHyo1(0, 2) = "3.640(c)(d)"
                    ' Column 2 holds 105X330 over 105X270 for 21,189. These are the sizes column 5
                    ' of the 1.5m 等級１ non-slate set used for 22,232.
                    NokigetaHyo1(1, 2) = "105X330"
                    NokigetaHyo1(2, 2) = "105X270"
                    NokigetaHyo1(3, 2) = "21,189"

                    NokigetaHyo1(0, 3) = "1.820(a)"
                    NokigetaHyo1(1, 3) = "105X210"
                    NokigetaHyo1(2, 3) = "105X180"
                    ' Row 2 of column 3 rises to 105X180, one step over the slate set's 105X150.
                    ' Row 1 stays at 105X210.
                    NokigetaHyo1(3, 3) = "12,550"

                    NokigetaHyo1(0, 4) = "2.730(b)"
                    NokigetaHyo1(1, 4) = "105X270"
                    NokigetaHyo1(2, 4) = "105X210"
                    NokigetaHyo1(3, 4) = "17,492"

                    NokigetaHyo1(0, 5) = "3.640(c)(d)"
                    ' Row 1 of column 5 holds "-" instead of a size, while rows 2 and 3 of the
                    ' same column are still filled. Code that reads row 1 must accept a cell
                    ' without the 105X... form. In this half "-" appears only in row 1, column 5.
                    ' In NokigetaHyo1 it appears for 1.5m 等級２ and 2.0m 等級１ with the non-slate
                    ' finish, and for both finishes at 2.0m 等級２. In NokigetaHyo2 it appears only
                    ' for 2.0m 等級２ with the non-slate finish.
                    NokigetaHyo1(1, 5) = "-"
                    ' Row 2 still rises from column 2's 105X270 to 105X300, so column 5 has a
                    ' deeper size than column 2 in row 2 even though row 1 holds no size.
                    NokigetaHyo1(2, 5) = "105X300"
                    NokigetaHyo1(3, 5) = "25,099"


                    NokigetaHyo2(0, 0) = "1.820(a)"
                    ' In NokigetaHyo2 row 1 never holds "-" in this set. Column 0 starts at
                    ' 120X180 over 120X150 for 10,595.
                    NokigetaHyo2(1, 0) = "120X180"
                    NokigetaHyo2(2, 0) = "120X150"
                    NokigetaHyo2(3, 0) = "10,595"

                    NokigetaHyo2(0, 1) = "2.730(b)"
                    NokigetaHyo2(1, 1) = "120X210"
                    NokigetaHyo2(2, 1) = "120X210"
                    NokigetaHyo2(3, 1) = "14,886"

                    NokigetaHyo2(0, 2) = "3.640(c)(d)"
                    NokigetaHyo2(1, 2) = "120X270"
                    NokigetaHyo2(2, 2) = "120X270"
                    NokigetaHyo2(3, 2) = "21,189"

                    NokigetaHyo2(0, 3) = "1.820(a)"
                    NokigetaHyo2(1, 3) = "120X210"
                    NokigetaHyo2(2, 3) = "120X150"
                    NokigetaHyo2(3, 3) = "12,550"

                    NokigetaHyo2(0, 4) = "2.730(b)"
                    NokigetaHyo2(1, 4) = "120X240"
                    NokigetaHyo2(2, 4) = "120X210"
                    NokigetaHyo2(3, 4) = "17,492"

                    NokigetaHyo2(0, 5) = "3.640(c)(d)"
                    ' NokigetaHyo2 gives column 5 a row 1 size, 120X330, where NokigetaHyo1 holds
                    ' "-" for the same 25,099.
                    NokigetaHyo2(1, 5) = "120X330"
                    NokigetaHyo2(2, 5) = "120X270"
                    NokigetaHyo2(3, 5) = "25,099"

                End If

            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級１" Then

                ' Slate set for 2.0m 等級１; loads run from 9,993 to 23,926, and every row 1 still
                ' holds a size.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    NokigetaHyo1(0, 0) = "1.820(a)"
                    ' Column 0 matches the 1.5m 等級２ slate set at 105X180 over 105X150, for 9,993
                    ' against 9,877.
                    NokigetaHyo1(1, 0) = "105X180"
                    NokigetaHyo1(2, 0) = "105X150"
                    NokigetaHyo1(3, 0) = "9,993"

                    NokigetaHyo1(0, 1) = "2.730(b)"
                    NokigetaHyo1(1, 1) = "105X240"
                    NokigetaHyo1(2, 1) = "105X210"
                    NokigetaHyo1(3, 1) = "13,977"

                    NokigetaHyo1(0, 2) = "3.640(c)(d)"
                    NokigetaHyo1(1, 2) = "105X300"
                    NokigetaHyo1(2, 2) = "105X270"
                    NokigetaHyo1(3, 2) = "19,986"

                    NokigetaHyo1(0, 3) = "1.820(a)"
                    NokigetaHyo1(1, 3) = "105X210"
                    NokigetaHyo1(2, 3) = "105X180"
                    NokigetaHyo1(3, 3) = "11,963"

                    NokigetaHyo1(0, 4) = "2.730(b)"
                    NokigetaHyo1(1, 4) = "105X270"
                    NokigetaHyo1(2, 4) = "105X210"
                    NokigetaHyo1(3, 4) = "16,603"

                    NokigetaHyo1(0, 5) = "3.640(c)(d)"
                    ' Column 5 holds the same 105X360 over 105X300 as the 1.5m 等級２ slate set, now
                    ' for 23,926 instead of 23,374.
                    NokigetaHyo1(1, 5) = "105X360"
                    NokigetaHyo1(2, 5) = "105X300"
                    NokigetaHyo1(3, 5) = "23,926"


                    NokigetaHyo2(0, 0) = "1.820(a)"
                    ' Column 0 of NokigetaHyo2 holds 120X180 over 120X135, one step below
                    ' NokigetaHyo1's row 2 value of 105X150.
                    NokigetaHyo2(1, 0) = "120X180"
                    NokigetaHyo2(2, 0) = "120X135"
                    NokigetaHyo2(3, 0) = "9,993"

                    NokigetaHyo2(0, 1) = "2.730(b)"
                    NokigetaHyo2(1, 1) = "120X210"
                    NokigetaHyo2(2, 1) = "120X180"
                    NokigetaHyo2(3, 1) = "13,977"

                    NokigetaHyo2(0, 2) = "3.640(c)(d)"
                    NokigetaHyo2(1, 2) = "120X270"
                    NokigetaHyo2(2, 2) = "120X270"
                    NokigetaHyo2(3, 2) = "19,986"

                    NokigetaHyo2(0, 3) = "1.820(a)"
                    NokigetaHyo2(1, 3) = "120X210"
                    NokigetaHyo2(2, 3) = "120X150"
                    NokigetaHyo2(3, 3) = "11,963"

                    NokigetaHyo2(0, 4) = "2.730(b)"
                    NokigetaHyo2(1, 4) = "120X240"
                    NokigetaHyo2(2, 4) = "120X210"
                    NokigetaHyo2(3, 4) = "16,603"

                    NokigetaHyo2(0, 5) = "3.640(c)(d)"
                    ' Column 5 of NokigetaHyo2 holds 120X330 over 120X270 for 23,926.
                    NokigetaHyo2(1, 5) = "120X330"
                    NokigetaHyo2(2, 5) = "120X270"
                    NokigetaHyo2(3, 5) = "23,926"

                Else

                    ' Non-slate set for 2.0m 等級１; loads run from 10,674 to 25,578, again with "-"
                    ' in row 1 of column 5 of NokigetaHyo1.
                    NokigetaHyo1(0, 0) = "1.820(a)"
                    ' In NokigetaHyo1, this set's sizes are identical cell for cell to the 1.5m
                    ' 等級２ non-slate set, including the "-" in column 5. Only the loads differ, for
                    ' example 10,674 here against 10,595.
                    NokigetaHyo1(1, 0) = "105X180"
                    NokigetaHyo1(2, 0) = "105X150"
                    NokigetaHyo1(3, 0) = "10,674"

                    NokigetaHyo1(0, 1) = "2.730(b)"
                    NokigetaHyo1(1, 1) = "105X240"
                    NokigetaHyo1(2, 1) = "105X210"
                    NokigetaHyo1(3, 1) = "14,925"

                    NokigetaHyo1(0, 2) = "3.640(c)(d)"
                    NokigetaHyo1(1, 2) = "105X330"
                    NokigetaHyo1(2, 2) = "105X270"
                    NokigetaHyo1(3, 2) = "21,348"

                    NokigetaHyo1(0, 3) = "1.820(a)"
                    NokigetaHyo1(1, 3) = "105X210"
                    NokigetaHyo1(2, 3) = "105X180"
                    NokigetaHyo1(3, 3) = "12,789"

                    NokigetaHyo1(0, 4) = "2.730(b)"
                    NokigetaHyo1(1, 4) = "105X270"
                    NokigetaHyo1(2, 4) = "105X210"
                    NokigetaHyo1(3, 4) = "17,745"

                    NokigetaHyo1(0, 5) = "3.640(c)(d)"
                    ' Row 1 of column 5 holds "-" here, just as in the 1.5m 等級２ non-slate set,
                    ' while row 2 keeps 105X300.
                    NokigetaHyo1(1, 5) = "-"
                    NokigetaHyo1(2, 5) = "105X300"
                    NokigetaHyo1(3, 5) = "25,578"


                    NokigetaHyo2(0, 0) = "1.820(a)"
                    ' NokigetaHyo2 differs from the 1.5m 等級２ non-slate set in column 2 only:
                    ' 120X300 here against 120X270 there.
                    NokigetaHyo2(1, 0) = "120X180"
                    NokigetaHyo2(2, 0) = "120X150"
                    NokigetaHyo2(3, 0) = "10,674"

                    NokigetaHyo2(0, 1) = "2.730(b)"
                    NokigetaHyo2(1, 1) = "120X210"
                    NokigetaHyo2(2, 1) = "120X210"
                    NokigetaHyo2(3, 1) = "14,925"

                    NokigetaHyo2(0, 2) = "3.640(c)(d)"
                    ' Column 2 of NokigetaHyo2 holds 120X300 over 120X270, against NokigetaHyo1's
                    ' 105X330 over 105X270 for the same 21,348.
                    NokigetaHyo2(1, 2) = "120X300"
                    NokigetaHyo2(2, 2) = "120X270"
                    NokigetaHyo2(3, 2) = "21,348"

                    NokigetaHyo2(0, 3) = "1.820(a)"
                    NokigetaHyo2(1, 3) = "120X210"
                    NokigetaHyo2(2, 3) = "120X150"
                    NokigetaHyo2(3, 3) = "12,789"

                    NokigetaHyo2(0, 4) = "2.730(b)"
                    NokigetaHyo2(1, 4) = "120X240"
                    NokigetaHyo2(2, 4) = "120X210"
                    NokigetaHyo2(3, 4) = "17,745"

                    NokigetaHyo2(0, 5) = "3.640(c)(d)"
                    ' As at 1.5m 等級２, NokigetaHyo2 still gives column 5 a row 1 size, 120X330,
                    ' where NokigetaHyo1 has "-".
                    NokigetaHyo2(1, 5) = "120X330"
                    NokigetaHyo2(2, 5) = "120X270"
                    NokigetaHyo2(3, 5) = "25,578"

                End If

            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級２" Then

                ' Slate set for 2.0m 等級２. It carries the highest slate loads, 11,471 to 27,522,
                ' and is the only slate set in this half with "-" in row 1 of column 5.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    NokigetaHyo1(0, 0) = "1.820(a)"
                    ' Column 0 row 1 reaches 105X210, deeper than in any other slate set of this
                    ' half. Row 2 stays at 105X150 for 11,471.
                    NokigetaHyo1(1, 0) = "105X210"
                    NokigetaHyo1(2, 0) = "105X150"
                    NokigetaHyo1(3, 0) = "11,471"

                    NokigetaHyo1(0, 1) = "2.730(b)"
                    NokigetaHyo1(1, 1) = "105X240"
                    NokigetaHyo1(2, 1) = "105X210"
                    NokigetaHyo1(3, 1) = "16,035"

                    NokigetaHyo1(0, 2) = "3.640(c)(d)"
                    ' Column 2 holds 105X360 over 105X270 for 22,942. The pair is wider than any
                    ' other column 2 pair in this half's slate sets.
                    NokigetaHyo1(1, 2) = "105X360"
                    NokigetaHyo1(2, 2) = "105X270"
                    NokigetaHyo1(3, 2) = "22,942"

                    NokigetaHyo1(0, 3) = "1.820(a)"
                    NokigetaHyo1(1, 3) = "105X240"
                    NokigetaHyo1(2, 3) = "105X180"
                    NokigetaHyo1(3, 3) = "13,761"

                    NokigetaHyo1(0, 4) = "2.730(b)"
                    NokigetaHyo1(1, 4) = "105X300"
                    NokigetaHyo1(2, 4) = "105X210"
                    NokigetaHyo1(3, 4) = "19,088"

                    NokigetaHyo1(0, 5) = "3.640(c)(d)"
                    ' Here "-" appears under the slate finish, which no shallower depth or lower
                    ' grade does in this half.
                    NokigetaHyo1(1, 5) = "-"
                    NokigetaHyo1(2, 5) = "105X300"
                    NokigetaHyo1(3, 5) = "27,522"


                    NokigetaHyo2(0, 0) = "1.820(a)"
                    ' Column 0 of NokigetaHyo2 holds 120X180 over 120X150 while NokigetaHyo1 has
                    ' 105X210 in row 1 for 11,471.
                    NokigetaHyo2(1, 0) = "120X180"
                    NokigetaHyo2(2, 0) = "120X150"
                    NokigetaHyo2(3, 0) = "11,471"

                    NokigetaHyo2(0, 1) = "2.730(b)"
                    NokigetaHyo2(1, 1) = "120X240"
                    NokigetaHyo2(2, 1) = "120X210"
                    NokigetaHyo2(3, 1) = "16,035"

                    NokigetaHyo2(0, 2) = "3.640(c)(d)"
                    NokigetaHyo2(1, 2) = "120X300"
                    NokigetaHyo2(2, 2) = "120X270"
                    NokigetaHyo2(3, 2) = "22,942"

                    NokigetaHyo2(0, 3) = "1.820(a)"
                    NokigetaHyo2(1, 3) = "120X210"
                    NokigetaHyo2(2, 3) = "120X180"
                    NokigetaHyo2(3, 3) = "13,761"

                    NokigetaHyo2(0, 4) = "2.730(b)"
                    NokigetaHyo2(1, 4) = "120X270"
                    NokigetaHyo2(2, 4) = "120X210"
                    NokigetaHyo2(3, 4) = "19,088"

                    NokigetaHyo2(0, 5) = "3.640(c)(d)"
                    ' 120X360 is the one row 1 size of 360 that NokigetaHyo2 receives in this
                    ' half. It sits where NokigetaHyo1 has "-".
                    NokigetaHyo2(1, 5) = "120X360"
                    NokigetaHyo2(2, 5) = "120X300"
                    NokigetaHyo2(3, 5) = "27,522"

                Else

                    ' Non-slate set for 2.0m 等級２. It carries the highest loads in the method,
                    ' 12,152 to 29,173, and is the one case where row 1 of column 5 is "-" in both
                    ' tables.
                    NokigetaHyo1(0, 0) = "1.820(a)"
                    ' 105X240 is the deepest column 0 row 1 size in either half. Row 2 stays at
                    ' 105X150, the same as in the slate set.
                    NokigetaHyo1(1, 0) = "105X240"
                    NokigetaHyo1(2, 0) = "105X150"
                    NokigetaHyo1(3, 0) = "12,152"

                    NokigetaHyo1(0, 1) = "2.730(b)"
                    NokigetaHyo1(1, 1) = "105X270"
                    NokigetaHyo1(2, 1) = "105X210"
                    NokigetaHyo1(3, 1) = "16,984"

                    NokigetaHyo1(0, 2) = "3.640(c)(d)"
                    NokigetaHyo1(1, 2) = "105X360"
                    NokigetaHyo1(2, 2) = "105X300"
                    NokigetaHyo1(3, 2) = "24,303"

                    NokigetaHyo1(0, 3) = "1.820(a)"
                    NokigetaHyo1(1, 3) = "105X240"
                    NokigetaHyo1(2, 3) = "105X180"
                    NokigetaHyo1(3, 3) = "14,587"

                    NokigetaHyo1(0, 4) = "2.730(b)"
                    ' Column 4 holds 105X300 over 105X240. This is the one column 4 in this half
                    ' whose row 2 reaches 240.
                    NokigetaHyo1(1, 4) = "105X300"
                    NokigetaHyo1(2, 4) = "105X240"
                    NokigetaHyo1(3, 4) = "20,230"

                    NokigetaHyo1(0, 5) = "3.640(c)(d)"
                    NokigetaHyo1(1, 5) = "-"
                    NokigetaHyo1(2, 5) = "105X300"
                    NokigetaHyo1(3, 5) = "29,173"


                    NokigetaHyo2(0, 0) = "1.820(a)"
                    ' NokigetaHyo2 holds 120X180 in row 1 of column 0 against NokigetaHyo1's
                    ' 105X240. For the same 12,152, this is the widest gap between the tables in
                    ' column 0 in this half.
                    NokigetaHyo2(1, 0) = "120X180"
                    NokigetaHyo2(2, 0) = "120X150"
                    NokigetaHyo2(3, 0) = "12,152"

                    NokigetaHyo2(0, 1) = "2.730(b)"
                    NokigetaHyo2(1, 1) = "120X240"
                    NokigetaHyo2(2, 1) = "120X210"
                    NokigetaHyo2(3, 1) = "16,984"

                    NokigetaHyo2(0, 2) = "3.640(c)(d)"
                    ' Column 2 of NokigetaHyo2 holds 120X330 over 120X270 for 24,303, below
                    ' NokigetaHyo1's 105X360 over 105X300.
                    NokigetaHyo2(1, 2) = "120X330"
                    NokigetaHyo2(2, 2) = "120X270"
                    NokigetaHyo2(3, 2) = "24,303"

                    NokigetaHyo2(0, 3) = "1.820(a)"
                    NokigetaHyo2(1, 3) = "120X210"
                    NokigetaHyo2(2, 3) = "120X180"
                    NokigetaHyo2(3, 3) = "14,587"

                    NokigetaHyo2(0, 4) = "2.730(b)"
                    NokigetaHyo2(1, 4) = "120X270"
                    NokigetaHyo2(2, 4) = "120X210"
                    NokigetaHyo2(3, 4) = "20,230"

                    NokigetaHyo2(0, 5) = "3.640(c)(d)"
                    ' This is the only "-" written to NokigetaHyo2 in this half. Row 2 still gets
                    ' 120X300, and the load is the same 29,173 as in NokigetaHyo1.
                    NokigetaHyo2(1, 5) = "-"
                    NokigetaHyo2(2, 5) = "120X300"
                    NokigetaHyo2(3, 5) = "29,173"


                End If

            End If

        ElseIf ChiikiMokuzai = "一般地" Then

            ' Second half, 一般地 with slate. Labels and loads match the first half's 一般地 slate set
            ' exactly, but the sizes differ. For example, column 1 of NokigetaHyo1 is 105X180 in
            ' both size rows here, against 105X150 and 105X180 in the first half.
            If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                ' This half is reached when TarukiKikaku holds anything but JAS規格材, so it also
                ' serves any empty or unexpected value. Row order is not fixed here: column 3 has
                ' 105X135 over 105X120, while column 5 has 105X210 over 105X240.
                NokigetaHyo1(0, 0) = "1.820(a)"
                NokigetaHyo1(1, 0) = "105X120"
                NokigetaHyo1(2, 0) = "105X120"
                NokigetaHyo1(3, 0) = "3,151"

                NokigetaHyo1(0, 1) = "2.730(b)"
                NokigetaHyo1(1, 1) = "105X180"
                NokigetaHyo1(2, 1) = "105X180"
                NokigetaHyo1(3, 1) = "4,512"

                NokigetaHyo1(0, 2) = "3.640(c)(d)"
                ' Column 2 holds 105X210 in both rows, where the first half had 105X180 over
                ' 105X210 for the same 6,301.
                NokigetaHyo1(1, 2) = "105X210"
                NokigetaHyo1(2, 2) = "105X210"
                NokigetaHyo1(3, 2) = "6,301"

                NokigetaHyo1(0, 3) = "1.820(a)"
                ' Row 1 of column 3 rises to 105X135 over a row 2 of 105X120. In the first half,
                ' column 3 repeated column 0's 105X120 in both rows.
                NokigetaHyo1(1, 3) = "105X135"
                NokigetaHyo1(2, 3) = "105X120"
                NokigetaHyo1(3, 3) = "3,526"

                NokigetaHyo1(0, 4) = "2.730(b)"
                NokigetaHyo1(1, 4) = "105X180"
                NokigetaHyo1(2, 4) = "105X180"
                NokigetaHyo1(3, 4) = "5,012"

                NokigetaHyo1(0, 5) = "3.640(c)(d)"
                NokigetaHyo1(1, 5) = "105X210"
                NokigetaHyo1(2, 5) = "105X240"
                NokigetaHyo1(3, 5) = "7,051"


                NokigetaHyo2(0, 0) = "1.820(a)"
                ' Column 0 of NokigetaHyo2 holds 120X120 in both rows, the same as in the first
                ' half for 3,151.
                NokigetaHyo2(1, 0) = "120X120"
                NokigetaHyo2(2, 0) = "120X120"
                NokigetaHyo2(3, 0) = "3,151"

                NokigetaHyo2(0, 1) = "2.730(b)"
                ' Column 1 of NokigetaHyo2 holds 120X150 in both rows, where the first half had
                ' 120X135 over 120X150.
                NokigetaHyo2(1, 1) = "120X150"
                NokigetaHyo2(2, 1) = "120X150"
                NokigetaHyo2(3, 1) = "4,512"

                NokigetaHyo2(0, 2) = "3.640(c)(d)"
                NokigetaHyo2(1, 2) = "120X210"
                NokigetaHyo2(2, 2) = "120X210"
                NokigetaHyo2(3, 2) = "6,301"

                NokigetaHyo2(0, 3) = "1.820(a)"
                NokigetaHyo2(1, 3) = "120X120"
                NokigetaHyo2(2, 3) = "120X120"
                NokigetaHyo2(3, 3) = "3,526"

                NokigetaHyo2(0, 4) = "2.730(b)"
                NokigetaHyo2(1, 4) = "120X180"
                NokigetaHyo2(2, 4) = "120X180"
                NokigetaHyo2(3, 4) = "5,012"

                NokigetaHyo2(0, 5) = "3.640(c)(d)"
                ' Column 5 of NokigetaHyo2 holds 120X210 in both rows, one step above the first
                ' half's 120X180 in row 1.
                NokigetaHyo2(1, 5) = "120X210"
                NokigetaHyo2(2, 5) = "120X210"
                NokigetaHyo2(3, 5) = "7,051"

            Else

                ' Non-slate set for 一般地 in the second half, with the same loads as in the first
                ' half: 4,014 to 9,067.
                NokigetaHyo1(0, 0) = "1.820(a)"
                ' Column 0 row 1 here is 105X135, one step above the first half's 105X120 for the
                ' same 4,014. This is the first place in this half where row 1 is deeper than row
                ' 2.
                NokigetaHyo1(1, 0) = "105X135"
                NokigetaHyo1(2, 0) = "105X120"
                NokigetaHyo1(3, 0) = "4,014"

                NokigetaHyo1(0, 1) = "2.730(b)"
                NokigetaHyo1(1, 1) = "105X180"
                NokigetaHyo1(2, 1) = "105X180"
                NokigetaHyo1(3, 1) = "5,734"

                NokigetaHyo1(0, 2) = "3.640(c)(d)"
                NokigetaHyo1(1, 2) = "105X210"
                NokigetaHyo1(2, 2) = "105X240"
                NokigetaHyo1(3, 2) = "8,027"

                NokigetaHyo1(0, 3) = "1.820(a)"
                ' Column 3 holds 105X150 over 105X135, one step above the first half's 105X135 in
                ' both rows.
                NokigetaHyo1(1, 3) = "105X150"
                NokigetaHyo1(2, 3) = "105X135"
                NokigetaHyo1(3, 3) = "4,534"

                NokigetaHyo1(0, 4) = "2.730(b)"
                NokigetaHyo1(1, 4) = "105X180"
                NokigetaHyo1(2, 4) = "105X180"
                NokigetaHyo1(3, 4) = "6,427"

                NokigetaHyo1(0, 5) = "3.640(c)(d)"
                ' Column 5 holds 105X240 in both rows, where the first half had 105X210 over
                ' 105X240 for 9,067.
                NokigetaHyo1(1, 5) = "105X240"
                NokigetaHyo1(2, 5) = "105X240"
                NokigetaHyo1(3, 5) = "9,067"


                NokigetaHyo2(0, 0) = "1.820(a)"
                ' Column 0 of NokigetaHyo2 is 120X120 in both rows, unchanged from the first half.
                NokigetaHyo2(1, 0) = "120X120"
                NokigetaHyo2(2, 0) = "120X120"
                NokigetaHyo2(3, 0) = "4,014"

                NokigetaHyo2(0, 1) = "2.730(b)"
                NokigetaHyo2(1, 1) = "120X180"
                NokigetaHyo2(2, 1) = "120X180"
                NokigetaHyo2(3, 1) = "5,734"

                NokigetaHyo2(0, 2) = "3.640(c)(d)"
                NokigetaHyo2(1, 2) = "120X210"
                NokigetaHyo2(2, 2) = "120X210"
                NokigetaHyo2(3, 2) = "8,027"

                NokigetaHyo2(0, 3) = "1.820(a)"
                ' Column 3 of NokigetaHyo2 holds 120X135 over 120X120, where the first half kept
                ' 120X120 in both rows for 4,534.
                NokigetaHyo2(1, 3) = "120X135"
                NokigetaHyo2(2, 3) = "120X120"
                NokigetaHyo2(3, 3) = "4,534"

                NokigetaHyo2(0, 4) = "2.730(b)"
                NokigetaHyo2(1, 4) = "120X180"
                NokigetaHyo2(2, 4) = "120X180"
                NokigetaHyo2(3, 4) = "6,427"

                NokigetaHyo2(0, 5) = "3.640(c)(d)"
                ' Column 5 of NokigetaHyo2 has row 2 deeper than row 1, 120X240 over 120X210.
                ' NokigetaHyo2 in this half's 一般地 sets has no fixed row order either.
                NokigetaHyo2(1, 5) = "120X210"
                NokigetaHyo2(2, 5) = "120X240"
                NokigetaHyo2(3, 5) = "9,067"

            End If

        ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級１" Then

            ' Second-half 1.0m 等級１ slate set, with loads 7,107 to 16,564 as before. Row 1 of
            ' column 0 in NokigetaHyo1 is 105X180 here, against 105X150 in the first half.
            If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                NokigetaHyo1(0, 0) = "1.820(a)"
                NokigetaHyo1(1, 0) = "105X180"
                NokigetaHyo1(2, 0) = "105X135"
                NokigetaHyo1(3, 0) = "7,107"

                NokigetaHyo1(0, 1) = "2.730(b)"
                ' Column 1 holds 105X210 over 105X180, one step above the first half's 105X180 in
                ' row 1.
                NokigetaHyo1(1, 1) = "105X210"
                NokigetaHyo1(2, 1) = "105X180"
                NokigetaHyo1(3, 1) = "10,046"

                NokigetaHyo1(0, 2) = "3.640(c)(d)"
                ' Column 2 holds 105X270 over 105X240, against 105X240 in both rows in the first
                ' half for 14,214.
                NokigetaHyo1(1, 2) = "105X270"
                NokigetaHyo1(2, 2) = "105X240"
                NokigetaHyo1(3, 2) = "14,214"

                NokigetaHyo1(0, 3) = "1.820(a)"
                NokigetaHyo1(1, 3) = "105X180"
                NokigetaHyo1(2, 3) = "105X135"
                NokigetaHyo1(3, 3) = "8,282"

                NokigetaHyo1(0, 4) = "2.730(b)"
                ' Column 4 row 1 is 105X240 against 105X210 in the first half, and row 2 stays at
                ' 105X180.
                NokigetaHyo1(1, 4) = "105X240"
                NokigetaHyo1(2, 4) = "105X180"
                NokigetaHyo1(3, 4) = "11,613"

                NokigetaHyo1(0, 5) = "3.640(c)(d)"
                NokigetaHyo1(1, 5) = "105X270"
                NokigetaHyo1(2, 5) = "105X270"
                NokigetaHyo1(3, 5) = "16,564"


                NokigetaHyo2(0, 0) = "1.820(a)"
                ' Column 0 of NokigetaHyo2 holds 120X150 over 120X120, one step above the first
                ' half's 120X135 in row 1.
                NokigetaHyo2(1, 0) = "120X150"
                NokigetaHyo2(2, 0) = "120X120"
                NokigetaHyo2(3, 0) = "7,107"

                NokigetaHyo2(0, 1) = "2.730(b)"
                NokigetaHyo2(1, 1) = "120X210"
                NokigetaHyo2(2, 1) = "120X180"
                NokigetaHyo2(3, 1) = "10,046"

                NokigetaHyo2(0, 2) = "3.640(c)(d)"
                NokigetaHyo2(1, 2) = "120X240"
                NokigetaHyo2(2, 2) = "120X240"
                NokigetaHyo2(3, 2) = "14,214"

                NokigetaHyo2(0, 3) = "1.820(a)"
                NokigetaHyo2(1, 3) = "120X180"
                NokigetaHyo2(2, 3) = "120X135"
                NokigetaHyo2(3, 3) = "8,282"

                NokigetaHyo2(0, 4) = "2.730(b)"
                NokigetaHyo2(1, 4) = "120X210"
                NokigetaHyo2(2, 4) = "120X180"
                NokigetaHyo2(3, 4) = "11,613"

                NokigetaHyo2(0, 5) = "3.640(c)(d)"
                NokigetaHyo2(1, 5) = "120X270"
                ' Column 5 of NokigetaHyo2 holds 120X270 over 120X240, against 120X240 in both
                ' rows in the first half for 16,564.
                NokigetaHyo2(2, 5) = "120X240"
                NokigetaHyo2(3, 5) = "16,564"

            Else

                ' Second-half 1.0m 等級１ non-slate set, with loads 7,879 to 18,397 as in the first
                ' half.
                NokigetaHyo1(0, 0) = "1.820(a)"
                ' Column 0 row 1 is 105X180 here against 105X150 in the first half, and row 2
                ' stays at 105X135 for 7,879.
                NokigetaHyo1(1, 0) = "105X180"
                NokigetaHyo1(2, 0) = "105X135"
                NokigetaHyo1(3, 0) = "7,879"

                NokigetaHyo1(0, 1) = "2.730(b)"
                NokigetaHyo1(1, 1) = "105X210"
                NokigetaHyo1(2, 1) = "105X180"
                NokigetaHyo1(3, 1) = "11,131"

                NokigetaHyo1(0, 2) = "3.640(c)(d)"
                NokigetaHyo1(1, 2) = "105X270"
                ' Row 2 of column 2 is 105X240 here, one step below the first half's 105X240 over
                ' 105X240 pair, so this half can also hold a shallower size than the first.
                NokigetaHyo1(2, 2) = "105X240"
                NokigetaHyo1(3, 2) = "15,757"

                NokigetaHyo1(0, 3) = "1.820(a)"
                NokigetaHyo1(1, 3) = "105X180"
                NokigetaHyo1(2, 3) = "105X150"
                NokigetaHyo1(3, 3) = "9,199"

                NokigetaHyo1(0, 4) = "2.730(b)"
                NokigetaHyo1(1, 4) = "105X240"
                NokigetaHyo1(2, 4) = "105X210"
                NokigetaHyo1(3, 4) = "12,891"

                NokigetaHyo1(0, 5) = "3.640(c)(d)"
                ' Column 5 holds 105X300 over 105X270, against 105X270 in both rows in the first
                ' half for 18,397.
                NokigetaHyo1(1, 5) = "105X300"
                NokigetaHyo1(2, 5) = "105X270"
                NokigetaHyo1(3, 5) = "18,397"


                NokigetaHyo2(0, 0) = "1.820(a)"
                ' Column 0 of NokigetaHyo2 holds 120X180 over 120X135, one step above the first
                ' half's 120X150 in row 1.
                NokigetaHyo2(1, 0) = "120X180"
                NokigetaHyo2(2, 0) = "120X135"
                NokigetaHyo2(3, 0) = "7,879"

                NokigetaHyo2(0, 1) = "2.730(b)"
                NokigetaHyo2(1, 1) = "120X210"
                NokigetaHyo2(2, 1) = "120X180"
                NokigetaHyo2(3, 1) = "11,131"

                NokigetaHyo2(0, 2) = "3.640(c)(d)"
                NokigetaHyo2(1, 2) = "120X270"
                NokigetaHyo2(2, 2) = "120X240"
                NokigetaHyo2(3, 2) = "15,757"

                NokigetaHyo2(0, 3) = "1.820(a)"
                ' In this set's NokigetaHyo2, columns 3 to 5 repeat columns 0 to 2 exactly, so the
                ' second run gets the same sizes as the first despite loads that are about 12 to
                ' 17 percent higher.
                NokigetaHyo2(1, 3) = "120X180"
                NokigetaHyo2(2, 3) = "120X135"
                NokigetaHyo2(3, 3) = "9,199"

                NokigetaHyo2(0, 4) = "2.730(b)"
                NokigetaHyo2(1, 4) = "120X210"
                NokigetaHyo2(2, 4) = "120X180"
                NokigetaHyo2(3, 4) = "12,891"

                NokigetaHyo2(0, 5) = "3.640(c)(d)"
                ' Column 5 of NokigetaHyo2 holds 120X270 over 120X240, while the first half had
                ' 120X240 in both rows for 18,397.
                NokigetaHyo2(1, 5) = "120X270"
                NokigetaHyo2(2, 5) = "120X240"
                NokigetaHyo2(3, 5) = "18,397"

            End If

        ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級２" Then

            ' Second-half 1.0m 等級２ slate set, with loads 7,951 to 18,572. Row 1 of column 3 in
            ' NokigetaHyo1 is 105X210 here, against 105X180 in the first half.
            If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                NokigetaHyo1(0, 0) = "1.820(a)"
                ' Column 0 holds 105X180 over 105X135, one step above the first half's 105X150 in
                ' row 1 for 7,951.
                NokigetaHyo1(1, 0) = "105X180"
                NokigetaHyo1(2, 0) = "105X135"
                NokigetaHyo1(3, 0) = "7,951"

                NokigetaHyo1(0, 1) = "2.730(b)"
                NokigetaHyo1(1, 1) = "105X210"
                NokigetaHyo1(2, 1) = "105X180"
                NokigetaHyo1(3, 1) = "11,232"

                NokigetaHyo1(0, 2) = "3.640(c)(d)"
                NokigetaHyo1(1, 2) = "105X270"
                NokigetaHyo1(2, 2) = "105X240"
                NokigetaHyo1(3, 2) = "15,902"

                NokigetaHyo1(0, 3) = "1.820(a)"
                NokigetaHyo1(1, 3) = "105X210"
                NokigetaHyo1(2, 3) = "105X150"
                NokigetaHyo1(3, 3) = "9,286"

                NokigetaHyo1(0, 4) = "2.730(b)"
                NokigetaHyo1(1, 4) = "105X240"
                NokigetaHyo1(2, 4) = "105X210"
                NokigetaHyo1(3, 4) = "13,012"

                NokigetaHyo1(0, 5) = "3.640(c)(d)"
                ' Column 5 holds 105X300 over 105X270, against 105X270 in both rows in the first
                ' half for 18,572.
                NokigetaHyo1(1, 5) = "105X300"
                NokigetaHyo1(2, 5) = "105X270"
                NokigetaHyo1(3, 5) = "18,572"


                NokigetaHyo2(0, 0) = "1.820(a)"
                ' Column 0 of NokigetaHyo2 holds 120X180 over 120X135, against 120X150 over
                ' 120X135 in the first half.
                NokigetaHyo2(1, 0) = "120X180"
                NokigetaHyo2(2, 0) = "120X135"
                NokigetaHyo2(3, 0) = "7,951"

                NokigetaHyo2(0, 1) = "2.730(b)"
                NokigetaHyo2(1, 1) = "120X210"
                NokigetaHyo2(2, 1) = "120X180"
                NokigetaHyo2(3, 1) = "11,232"

                NokigetaHyo2(0, 2) = "3.640(c)(d)"
                NokigetaHyo2(1, 2) = "120X270"
                NokigetaHyo2(2, 2) = "120X240"
                NokigetaHyo2(3, 2) = "15,902"

                NokigetaHyo2(0, 3) = "1.820(a)"
                NokigetaHyo2(1, 3) = "120X180"
                NokigetaHyo2(2, 3) = "120X135"
                NokigetaHyo2(3, 3) = "9,286"

                NokigetaHyo2(0, 4) = "2.730(b)"
                NokigetaHyo2(1, 4) = "120X240"
                ' Column 4 of NokigetaHyo2 holds 120X240 over 120X180, one step above the first
                ' half's 120X210 in row 1 for 13,012.
                NokigetaHyo2(2, 4) = "120X180"
                NokigetaHyo2(3, 4) = "13,012"

                NokigetaHyo2(0, 5) = "3.640(c)(d)"
                NokigetaHyo2(1, 5) = "120X270"
                NokigetaHyo2(2, 5) = "120X270"
                NokigetaHyo2(3, 5) = "18,572"

            Else

                ' Second-half 1.0m 等級２ non-slate set, with loads 8,723 to 20,405.
                NokigetaHyo1(0, 0) = "1.820(a)"
                ' Column 0 keeps the first half's 105X180 over 105X135 for 8,723. It is one of the
                ' few column 0 pairs that both halves share in this region.
                NokigetaHyo1(1, 0) = "105X180"
                NokigetaHyo1(2, 0) = "105X135"
                NokigetaHyo1(3, 0) = "8,723"

                NokigetaHyo1(0, 1) = "2.730(b)"
                ' Column 1 row 1 is 105X240 here against 105X210 in the first half, and row 2
                ' stays at 105X180.
                NokigetaHyo1(1, 1) = "105X240"
                NokigetaHyo1(2, 1) = "105X180"
                NokigetaHyo1(3, 1) = "12,317"

                NokigetaHyo1(0, 2) = "3.640(c)(d)"
                ' Columns 2 and 5 both hold 105X300 over 105X270 in this set, even though their
                ' loads are 17,455 and 20,405.
                NokigetaHyo1(1, 2) = "105X300"
                NokigetaHyo1(2, 2) = "105X270"
                NokigetaHyo1(3, 2) = "17,455"

                NokigetaHyo1(0, 3) = "1.820(a)"
                NokigetaHyo1(1, 3) = "105X210"
                NokigetaHyo1(2, 3) = "105X150"
                NokigetaHyo1(3, 3) = "10,203"

                NokigetaHyo1(0, 4) = "2.730(b)"
                NokigetaHyo1(1, 4) = "105X240"
                NokigetaHyo1(2, 4) = "105X210"
                NokigetaHyo1(3, 4) = "14,291"

                NokigetaHyo1(0, 5) = "3.640(c)(d)"
                NokigetaHyo1(1, 5) = "105X300"
                NokigetaHyo1(2, 5) = "105X270"
                NokigetaHyo1(3, 5) = "20,405"


                NokigetaHyo2(0, 0) = "1.820(a)"
                ' Column 0 of NokigetaHyo2 holds 120X180 over 120X135, one step above the first
                ' half's 120X150 in row 1.
                NokigetaHyo2(1, 0) = "120X180"
                NokigetaHyo2(2, 0) = "120X135"
                NokigetaHyo2(3, 0) = "8,723"

                NokigetaHyo2(0, 1) = "2.730(b)"
                NokigetaHyo2(1, 1) = "120X210"
                NokigetaHyo2(2, 1) = "120X180"
                NokigetaHyo2(3, 1) = "12,317"

                NokigetaHyo2(0, 2) = "3.640(c)(d)"
                NokigetaHyo2(1, 2) = "120X270"
                NokigetaHyo2(2, 2) = "120X240"
                NokigetaHyo2(3, 2) = "17,455"

                NokigetaHyo2(0, 3) = "1.820(a)"
                NokigetaHyo2(1, 3) = "120X180"
                NokigetaHyo2(2, 3) = "120X135"
                NokigetaHyo2(3, 3) = "10,203"

                NokigetaHyo2(0, 4) = "2.730(b)"
                NokigetaHyo2(1, 4) = "120X240"
                NokigetaHyo2(2, 4) = "120X180"
                NokigetaHyo2(3, 4) = "14,291"

                NokigetaHyo2(0, 5) = "3.640(c)(d)"
                ' Column 5 of NokigetaHyo2 holds 120X300 over 120X270, against 120X270 in both
                ' rows in the first half.
                NokigetaHyo2(1, 5) = "120X300"
                NokigetaHyo2(2, 5) = "120X270"
                NokigetaHyo2(3, 5) = "20,405"

            End If

        ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級１" Then

            ' Second-half 1.5m 等級１ slate set, with loads 8,675 to 20,490.
            If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                NokigetaHyo1(0, 0) = "1.820(a)"
                ' Column 0 keeps the first half's 105X180 over 105X135 for 8,675.
                NokigetaHyo1(1, 0) = "105X180"
                NokigetaHyo1(2, 0) = "105X135"
                NokigetaHyo1(3, 0) = "8,675"

                NokigetaHyo1(0, 1) = "2.730(b)"
                ' Column 1 row 1 is 105X240 here against 105X210 in the first half for 12,199.
                NokigetaHyo1(1, 1) = "105X240"
                NokigetaHyo1(2, 1) = "105X180"
                NokigetaHyo1(3, 1) = "12,199"

                NokigetaHyo1(0, 2) = "3.640(c)(d)"
                NokigetaHyo1(1, 2) = "105X300"
                NokigetaHyo1(2, 2) = "105X270"
                NokigetaHyo1(3, 2) = "17,350"

                NokigetaHyo1(0, 3) = "1.820(a)"
                NokigetaHyo1(1, 3) = "105X210"
                NokigetaHyo1(2, 3) = "105X150"
                NokigetaHyo1(3, 3) = "10,245"

                NokigetaHyo1(0, 4) = "2.730(b)"
                NokigetaHyo1(1, 4) = "105X270"
                NokigetaHyo1(2, 4) = "105X210"
                NokigetaHyo1(3, 4) = "14,293"

                NokigetaHyo1(0, 5) = "3.640(c)(d)"
                ' Column 5 holds 105X330 over 105X270, one step above the first half's 105X300 in
                ' row 1 for 20,490.
                NokigetaHyo1(1, 5) = "105X330"
                NokigetaHyo1(2, 5) = "105X270"
                NokigetaHyo1(3, 5) = "20,490"


                NokigetaHyo2(0, 0) = "1.820(a)"
                ' Column 0 of NokigetaHyo2 holds 120X180 over 120X135, against 120X150 over
                ' 120X135 in the first half.
                NokigetaHyo2(1, 0) = "120X180"
                NokigetaHyo2(2, 0) = "120X135"
                NokigetaHyo2(3, 0) = "8,675"

                NokigetaHyo2(0, 1) = "2.730(b)"
                NokigetaHyo2(1, 1) = "120X210"
                NokigetaHyo2(2, 1) = "120X180"
                NokigetaHyo2(3, 1) = "12,199"

                NokigetaHyo2(0, 2) = "3.640(c)(d)"
                NokigetaHyo2(1, 2) = "120X270"
                NokigetaHyo2(2, 2) = "120X240"
                NokigetaHyo2(3, 2) = "17,350"

                NokigetaHyo2(0, 3) = "1.820(a)"
                NokigetaHyo2(1, 3) = "120X210"
                NokigetaHyo2(2, 3) = "120X150"
                NokigetaHyo2(3, 3) = "10,245"

                NokigetaHyo2(0, 4) = "2.730(b)"
                NokigetaHyo2(1, 4) = "120X240"
                NokigetaHyo2(2, 4) = "120X180"
                NokigetaHyo2(3, 4) = "14,293"

                NokigetaHyo2(0, 5) = "3.640(c)(d)"
                ' Column 5 of NokigetaHyo2 holds 120X300 over 120X270, against 120X270 in both
                ' rows in the first half.
                NokigetaHyo2(1, 5) = "120X300"
                NokigetaHyo2(2, 5) = "120X270"
                NokigetaHyo2(3, 5) = "20,490"

            Else

                ' Second-half 1.5m 等級１ non-slate set, with loads 9,401 to 22,232. As in the first
                ' half, column 5 still has a size in row 1.
                NokigetaHyo1(0, 0) = "1.820(a)"
                ' Column 0 row 1 is 105X210 here against 105X180 in the first half. Columns 0 and
                ' 3 of this set then share 105X210 over 105X150 despite loads of 9,401 and 11,116.
                NokigetaHyo1(1, 0) = "105X210"
                NokigetaHyo1(2, 0) = "105X150"
                NokigetaHyo1(3, 0) = "9,401"

                NokigetaHyo1(0, 1) = "2.730(b)"
                NokigetaHyo1(1, 1) = "105X240"
                NokigetaHyo1(2, 1) = "105X210"
                NokigetaHyo1(3, 1) = "13,216"

                NokigetaHyo1(0, 2) = "3.640(c)(d)"
                NokigetaHyo1(1, 2) = "105X300"
                NokigetaHyo1(2, 2) = "105X270"
                NokigetaHyo1(3, 2) = "18,802"

                NokigetaHyo1(0, 3) = "1.820(a)"
                NokigetaHyo1(1, 3) = "105X210"
                NokigetaHyo1(2, 3) = "105X150"
                NokigetaHyo1(3, 3) = "11,116"

                NokigetaHyo1(0, 4) = "2.730(b)"
                NokigetaHyo1(1, 4) = "105X270"
                NokigetaHyo1(2, 4) = "105X210"
                NokigetaHyo1(3, 4) = "15,503"

                NokigetaHyo1(0, 5) = "3.640(c)(d)"
                ' Column 5 holds 105X330 over 105X270, the same as the first half for 22,232.
                NokigetaHyo1(1, 5) = "105X330"
                NokigetaHyo1(2, 5) = "105X270"
                NokigetaHyo1(3, 5) = "22,232"


                NokigetaHyo2(0, 0) = "1.820(a)"
                ' Column 0 of NokigetaHyo2 holds 120X180 over 120X135, the same as the first half
                ' for 9,401.
                NokigetaHyo2(1, 0) = "120X180"
                NokigetaHyo2(2, 0) = "120X135"
                NokigetaHyo2(3, 0) = "9,401"

                NokigetaHyo2(0, 1) = "2.730(b)"
                NokigetaHyo2(1, 1) = "120X240"
                NokigetaHyo2(2, 1) = "120X180"
                NokigetaHyo2(3, 1) = "13,216"

                NokigetaHyo2(0, 2) = "3.640(c)(d)"
                NokigetaHyo2(1, 2) = "120X270"
                NokigetaHyo2(2, 2) = "120X270"
                NokigetaHyo2(3, 2) = "18,802"

                NokigetaHyo2(0, 3) = "1.820(a)"
                NokigetaHyo2(1, 3) = "120X210"
                NokigetaHyo2(2, 3) = "120X150"
                NokigetaHyo2(3, 3) = "11,116"

                NokigetaHyo2(0, 4) = "2.730(b)"
                NokigetaHyo2(1, 4) = "120X240"
                NokigetaHyo2(2, 4) = "120X210"
                NokigetaHyo2(3, 4) = "15,503"

                NokigetaHyo2(0, 5) = "3.640(c)(d)"
                ' Column 5 of NokigetaHyo2 holds 120X300 over 120X270, the same pair as in the
                ' first half.
                NokigetaHyo2(1, 5) = "120X300"
                NokigetaHyo2(2, 5) = "120X270"
                NokigetaHyo2(3, 5) = "22,232"

            End If

        ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級２" Then

            ' Second-half 1.5m 等級２ slate set, with loads 9,877 to 23,374.
            If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                NokigetaHyo1(0, 0) = "1.820(a)"
                ' In NokigetaHyo1, this set matches the second-half 1.5m 等級１ non-slate set in
                ' columns 0 to 4. Only column 5 differs, at 105X360 over 105X300 against 105X330
                ' over 105X270.
                NokigetaHyo1(1, 0) = "105X210"
                NokigetaHyo1(2, 0) = "105X150"
                NokigetaHyo1(3, 0) = "9,877"

                NokigetaHyo1(0, 1) = "2.730(b)"
                NokigetaHyo1(1, 1) = "105X240"
                NokigetaHyo1(2, 1) = "105X210"
                NokigetaHyo1(3, 1) = "13,883"

                NokigetaHyo1(0, 2) = "3.640(c)(d)"
                NokigetaHyo1(1, 2) = "105X300"
                NokigetaHyo1(2, 2) = "105X270"
                NokigetaHyo1(3, 2) = "19,754"

                NokigetaHyo1(0, 3) = "1.820(a)"
                NokigetaHyo1(1, 3) = "105X210"
                NokigetaHyo1(2, 3) = "105X150"
                NokigetaHyo1(3, 3) = "11,687"

                NokigetaHyo1(0, 4) = "2.730(b)"
                NokigetaHyo1(1, 4) = "105X270"
                NokigetaHyo1(2, 4) = "105X210"
                NokigetaHyo1(3, 4) = "16,296"

                NokigetaHyo1(0, 5) = "3.640(c)(d)"
                ' Column 5 holds 105X360 over 105X300, the same as the first half for 23,374.
                NokigetaHyo1(1, 5) = "105X360"
                NokigetaHyo1(2, 5) = "105X300"
                NokigetaHyo1(3, 5) = "23,374"


                NokigetaHyo2(0, 0) = "1.820(a)"
                ' Column 0 of NokigetaHyo2 holds 120X180 over 120X135 for 9,877, the same as the
                ' first half.
                NokigetaHyo2(1, 0) = "120X180"
                NokigetaHyo2(2, 0) = "120X135"
                NokigetaHyo2(3, 0) = "9,877"

                NokigetaHyo2(0, 1) = "2.730(b)"
                NokigetaHyo2(1, 1) = "120X240"
                NokigetaHyo2(2, 1) = "120X180"
                NokigetaHyo2(3, 1) = "13,883"

                NokigetaHyo2(0, 2) = "3.640(c)(d)"
                NokigetaHyo2(1, 2) = "120X300"
                NokigetaHyo2(2, 2) = "120X270"
                NokigetaHyo2(3, 2) = "19,754"

                NokigetaHyo2(0, 3) = "1.820(a)"
                NokigetaHyo2(1, 3) = "120X210"
                NokigetaHyo2(2, 3) = "120X150"
                NokigetaHyo2(3, 3) = "11,687"

                NokigetaHyo2(0, 4) = "2.730(b)"
                NokigetaHyo2(1, 4) = "120X270"
                NokigetaHyo2(2, 4) = "120X210"
                NokigetaHyo2(3, 4) = "16,296"

                NokigetaHyo2(0, 5) = "3.640(c)(d)"
                ' Column 5 of NokigetaHyo2 holds 120X330 over 120X270, the same as the first half.
                NokigetaHyo2(1, 5) = "120X330"
                NokigetaHyo2(2, 5) = "120X270"
                NokigetaHyo2(3, 5) = "23,374"

            Else

                ' Second-half 1.5m 等級２ non-slate set, with loads 10,595 to 25,099.
                NokigetaHyo1(0, 0) = "1.820(a)"
                ' Column 0 holds 105X210 over 105X150, one step above the first half's 105X180 in
                ' row 1 for 10,595.
                NokigetaHyo1(1, 0) = "105X210"
                NokigetaHyo1(2, 0) = "105X150"
                NokigetaHyo1(3, 0) = "10,595"

                NokigetaHyo1(0, 1) = "2.730(b)"
                NokigetaHyo1(1, 1) = "105X270"
                NokigetaHyo1(2, 1) = "105X210"
                NokigetaHyo1(3, 1) = "14,886"

                NokigetaHyo1(0, 2) = "3.640(c)(d)"
                NokigetaHyo1(1, 2) = "105X330"
                NokigetaHyo1(2, 2) = "105X270"
                NokigetaHyo1(3, 2) = "21,189"

                NokigetaHyo1(0, 3) = "1.820(a)"
                ' Column 3 row 1 is 105X240 here against 105X210 in the first half, and row 2
                ' stays at 105X180 for 12,550.
                NokigetaHyo1(1, 3) = "105X240"
                NokigetaHyo1(2, 3) = "105X180"
                NokigetaHyo1(3, 3) = "12,550"

                NokigetaHyo1(0, 4) = "2.730(b)"
                NokigetaHyo1(1, 4) = "105X270"
                NokigetaHyo1(2, 4) = "105X210"
                NokigetaHyo1(3, 4) = "17,492"

                NokigetaHyo1(0, 5) = "3.640(c)(d)"
                ' Same "-" placement as in the first half: row 1, column 5 of NokigetaHyo1 for the
                ' same four cases, and of NokigetaHyo2 only in the 2.0m 等級２ non-slate set.
                NokigetaHyo1(1, 5) = "-"
                ' Row 2 keeps 105X300 beside the "-", exactly as in the first half.
                NokigetaHyo1(2, 5) = "105X300"
                NokigetaHyo1(3, 5) = "25,099"


                NokigetaHyo2(0, 0) = "1.820(a)"
                ' Column 0 of NokigetaHyo2 holds 120X210 over 120X150, one step above the first
                ' half's 120X180 in row 1.
                NokigetaHyo2(1, 0) = "120X210"
                NokigetaHyo2(2, 0) = "120X150"
                NokigetaHyo2(3, 0) = "10,595"

                NokigetaHyo2(0, 1) = "2.730(b)"
                NokigetaHyo2(1, 1) = "120X240"
                NokigetaHyo2(2, 1) = "120X210"
                NokigetaHyo2(3, 1) = "14,886"

                NokigetaHyo2(0, 2) = "3.640(c)(d)"
                NokigetaHyo2(1, 2) = "120X300"
                NokigetaHyo2(2, 2) = "120X270"
                NokigetaHyo2(3, 2) = "21,189"

                NokigetaHyo2(0, 3) = "1.820(a)"
                NokigetaHyo2(1, 3) = "120X210"
                NokigetaHyo2(2, 3) = "120X150"
                NokigetaHyo2(3, 3) = "12,550"

                NokigetaHyo2(0, 4) = "2.730(b)"
                NokigetaHyo2(1, 4) = "120X270"
                NokigetaHyo2(2, 4) = "120X210"
                NokigetaHyo2(3, 4) = "17,492"

                NokigetaHyo2(0, 5) = "3.640(c)(d)"
                ' Column 5 of NokigetaHyo2 still gets a row 1 size, 120X330, where NokigetaHyo1
                ' has "-". This matches the first half.
                NokigetaHyo2(1, 5) = "120X330"
                NokigetaHyo2(2, 5) = "120X270"
                NokigetaHyo2(3, 5) = "25,099"

            End If

        ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級１" Then

            ' Second-half 2.0m 等級１ slate set, with loads 9,993 to 23,926.
            If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                NokigetaHyo1(0, 0) = "1.820(a)"
                ' Column 0 holds 105X210 over 105X150, against 105X180 over 105X150 in the first
                ' half for 9,993.
                NokigetaHyo1(1, 0) = "105X210"
                NokigetaHyo1(2, 0) = "105X150"
                NokigetaHyo1(3, 0) = "9,993"

                NokigetaHyo1(0, 1) = "2.730(b)"
                NokigetaHyo1(1, 1) = "105X240"
                NokigetaHyo1(2, 1) = "105X210"
                NokigetaHyo1(3, 1) = "13,977"

                NokigetaHyo1(0, 2) = "3.640(c)(d)"
                ' Column 2 holds 105X330 over 105X270, one step above the first half's 105X300 in
                ' row 1 for 19,986.
                NokigetaHyo1(1, 2) = "105X330"
                NokigetaHyo1(2, 2) = "105X270"
                NokigetaHyo1(3, 2) = "19,986"

                NokigetaHyo1(0, 3) = "1.820(a)"
                NokigetaHyo1(1, 3) = "105X240"
                NokigetaHyo1(2, 3) = "105X180"
                NokigetaHyo1(3, 3) = "11,963"

                NokigetaHyo1(0, 4) = "2.730(b)"
                NokigetaHyo1(1, 4) = "105X270"
                NokigetaHyo1(2, 4) = "105X210"
                NokigetaHyo1(3, 4) = "16,603"

                NokigetaHyo1(0, 5) = "3.640(c)(d)"
                ' Column 5 holds 105X360 over 105X300, the same as the first half for 23,926.
                NokigetaHyo1(1, 5) = "105X360"
                NokigetaHyo1(2, 5) = "105X300"
                NokigetaHyo1(3, 5) = "23,926"


                NokigetaHyo2(0, 0) = "1.820(a)"
                ' In NokigetaHyo2, this set is identical cell for cell to the second-half 1.5m 等級２
                ' slate set, while its loads run slightly higher, 9,993 against 9,877 in column 0.
                NokigetaHyo2(1, 0) = "120X180"
                NokigetaHyo2(2, 0) = "120X135"
                NokigetaHyo2(3, 0) = "9,993"

                NokigetaHyo2(0, 1) = "2.730(b)"
                NokigetaHyo2(1, 1) = "120X240"
                NokigetaHyo2(2, 1) = "120X180"
                NokigetaHyo2(3, 1) = "13,977"

                NokigetaHyo2(0, 2) = "3.640(c)(d)"
                NokigetaHyo2(1, 2) = "120X300"
                NokigetaHyo2(2, 2) = "120X270"
                NokigetaHyo2(3, 2) = "19,986"

                NokigetaHyo2(0, 3) = "1.820(a)"
                NokigetaHyo2(1, 3) = "120X210"
                NokigetaHyo2(2, 3) = "120X150"
                NokigetaHyo2(3, 3) = "11,963"

                NokigetaHyo2(0, 4) = "2.730(b)"
                NokigetaHyo2(1, 4) = "120X270"
                NokigetaHyo2(2, 4) = "120X210"
                NokigetaHyo2(3, 4) = "16,603"

                NokigetaHyo2(0, 5) = "3.640(c)(d)"
                ' Column 5 of NokigetaHyo2 holds 120X330 over 120X270, the same as the first half.
                NokigetaHyo2(1, 5) = "120X330"
                NokigetaHyo2(2, 5) = "120X270"
                NokigetaHyo2(3, 5) = "23,926"

            Else

                ' Second-half 2.0m 等級１ non-slate set, with loads 10,674 to 25,578 and "-" in row 1
                ' of column 5 of NokigetaHyo1.
                NokigetaHyo1(0, 0) = "1.820(a)"
                ' Column 0 holds 105X210 over 105X150, one step above the first half's 105X180 in
                ' row 1 for 10,674.
                NokigetaHyo1(1, 0) = "105X210"
                NokigetaHyo1(2, 0) = "105X150"
                NokigetaHyo1(3, 0) = "10,674"

                NokigetaHyo1(0, 1) = "2.730(b)"
                NokigetaHyo1(1, 1) = "105X270"
                NokigetaHyo1(2, 1) = "105X210"
                NokigetaHyo1(3, 1) = "14,925"

                NokigetaHyo1(0, 2) = "3.640(c)(d)"
                NokigetaHyo1(1, 2) = "105X330"
                NokigetaHyo1(2, 2) = "105X270"
                NokigetaHyo1(3, 2) = "21,348"

                NokigetaHyo1(0, 3) = "1.820(a)"
                NokigetaHyo1(1, 3) = "105X240"
                NokigetaHyo1(2, 3) = "105X180"
                NokigetaHyo1(3, 3) = "12,789"

                NokigetaHyo1(0, 4) = "2.730(b)"
                ' Column 4 row 1 is 105X300 here against 105X270 in the first half, and row 2
                ' stays at 105X210 for 17,745.
                NokigetaHyo1(1, 4) = "105X300"
                NokigetaHyo1(2, 4) = "105X210"
                NokigetaHyo1(3, 4) = "17,745"

                NokigetaHyo1(0, 5) = "3.640(c)(d)"
                ' As in the first half, row 1 of column 5 holds "-" and row 2 keeps 105X300 for
                ' 25,578.
                NokigetaHyo1(1, 5) = "-"
                NokigetaHyo1(2, 5) = "105X300"
                NokigetaHyo1(3, 5) = "25,578"


                NokigetaHyo2(0, 0) = "1.820(a)"
                ' In NokigetaHyo2, this set is identical cell for cell to the second-half 1.5m 等級２
                ' non-slate set, including the 120X330 in row 1 of column 5.
                NokigetaHyo2(1, 0) = "120X210"
                NokigetaHyo2(2, 0) = "120X150"
                NokigetaHyo2(3, 0) = "10,674"

                NokigetaHyo2(0, 1) = "2.730(b)"
                NokigetaHyo2(1, 1) = "120X240"
                NokigetaHyo2(2, 1) = "120X210"
                NokigetaHyo2(3, 1) = "14,925"

                NokigetaHyo2(0, 2) = "3.640(c)(d)"
                NokigetaHyo2(1, 2) = "120X300"
                NokigetaHyo2(2, 2) = "120X270"
                NokigetaHyo2(3, 2) = "21,348"

                NokigetaHyo2(0, 3) = "1.820(a)"
                NokigetaHyo2(1, 3) = "120X210"
                NokigetaHyo2(2, 3) = "120X150"
                NokigetaHyo2(3, 3) = "12,789"

                NokigetaHyo2(0, 4) = "2.730(b)"
                NokigetaHyo2(1, 4) = "120X270"
                NokigetaHyo2(2, 4) = "120X210"
                NokigetaHyo2(3, 4) = "17,745"

                NokigetaHyo2(0, 5) = "3.640(c)(d)"
                ' NokigetaHyo2 again gives column 5 a row 1 size, 120X330, where NokigetaHyo1 has
                ' "-".
                NokigetaHyo2(1, 5) = "120X330"
                NokigetaHyo2(2, 5) = "120X270"
                NokigetaHyo2(3, 5) = "25,578"

            End If

        ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級２" Then

            ' Second-half 2.0m 等級２ slate set, with loads 11,471 to 27,522. As in the first half,
            ' it has "-" in row 1 of column 5 of NokigetaHyo1 only.
            If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                NokigetaHyo1(0, 0) = "1.820(a)"
                ' Column 0 keeps the first half's 105X210 over 105X150 for 11,471.
                NokigetaHyo1(1, 0) = "105X210"
                NokigetaHyo1(2, 0) = "105X150"
                NokigetaHyo1(3, 0) = "11,471"

                NokigetaHyo1(0, 1) = "2.730(b)"
                ' Column 1 row 1 is 105X270 here against 105X240 in the first half. This column is
                ' the only one where this set's NokigetaHyo1 differs from the first half.
                NokigetaHyo1(1, 1) = "105X270"
                NokigetaHyo1(2, 1) = "105X210"
                NokigetaHyo1(3, 1) = "16,035"

                NokigetaHyo1(0, 2) = "3.640(c)(d)"
                NokigetaHyo1(1, 2) = "105X360"
                NokigetaHyo1(2, 2) = "105X270"
                NokigetaHyo1(3, 2) = "22,942"

                NokigetaHyo1(0, 3) = "1.820(a)"
                NokigetaHyo1(1, 3) = "105X240"
                NokigetaHyo1(2, 3) = "105X180"
                NokigetaHyo1(3, 3) = "13,761"

                NokigetaHyo1(0, 4) = "2.730(b)"
                NokigetaHyo1(1, 4) = "105X300"
                NokigetaHyo1(2, 4) = "105X210"
                NokigetaHyo1(3, 4) = "19,088"

                NokigetaHyo1(0, 5) = "3.640(c)(d)"
                ' Row 1 of column 5 holds "-" as in the first half, with 105X300 in row 2 for
                ' 27,522.
                NokigetaHyo1(1, 5) = "-"
                NokigetaHyo1(2, 5) = "105X300"
                NokigetaHyo1(3, 5) = "27,522"


                NokigetaHyo2(0, 0) = "1.820(a)"
                ' Column 0 of NokigetaHyo2 holds 120X210 over 120X150, one step above the first
                ' half's 120X180 in row 1.
                NokigetaHyo2(1, 0) = "120X210"
                NokigetaHyo2(2, 0) = "120X150"
                NokigetaHyo2(3, 0) = "11,471"

                NokigetaHyo2(0, 1) = "2.730(b)"
                NokigetaHyo2(1, 1) = "120X270"
                NokigetaHyo2(2, 1) = "120X210"
                NokigetaHyo2(3, 1) = "16,035"

                NokigetaHyo2(0, 2) = "3.640(c)(d)"
                NokigetaHyo2(1, 2) = "120X330"
                NokigetaHyo2(2, 2) = "120X270"
                NokigetaHyo2(3, 2) = "22,942"

                NokigetaHyo2(0, 3) = "1.820(a)"
                NokigetaHyo2(1, 3) = "120X240"
                NokigetaHyo2(2, 3) = "120X180"
                NokigetaHyo2(3, 3) = "13,761"

                NokigetaHyo2(0, 4) = "2.730(b)"
                NokigetaHyo2(1, 4) = "120X270"
                NokigetaHyo2(2, 4) = "120X210"
                NokigetaHyo2(3, 4) = "19,088"

                NokigetaHyo2(0, 5) = "3.640(c)(d)"
                ' Column 5 of NokigetaHyo2 holds 120X360 over 120X300, the same pair as in the
                ' first half. It is the one 360 in row 1 of NokigetaHyo2 in this half.
                NokigetaHyo2(1, 5) = "120X360"
                NokigetaHyo2(2, 5) = "120X300"
                NokigetaHyo2(3, 5) = "27,522"

            Else

                ' Second-half 2.0m 等級２ non-slate set, with the method's highest loads, 12,152 to
                ' 29,173.
                NokigetaHyo1(0, 0) = "1.820(a)"
                ' In NokigetaHyo1, this set is identical cell for cell to the first half's 2.0m
                ' 等級２ non-slate set, including the "-" in column 5. A change to either copy must
                ' be repeated in the other.
                NokigetaHyo1(1, 0) = "105X240"
                NokigetaHyo1(2, 0) = "105X150"
                NokigetaHyo1(3, 0) = "12,152"

                NokigetaHyo1(0, 1) = "2.730(b)"
                NokigetaHyo1(1, 1) = "105X270"
                NokigetaHyo1(2, 1) = "105X210"
                NokigetaHyo1(3, 1) = "16,984"

                NokigetaHyo1(0, 2) = "3.640(c)(d)"
                NokigetaHyo1(1, 2) = "105X360"
                NokigetaHyo1(2, 2) = "105X300"
                NokigetaHyo1(3, 2) = "24,303"

                NokigetaHyo1(0, 3) = "1.820(a)"
                NokigetaHyo1(1, 3) = "105X240"
                NokigetaHyo1(2, 3) = "105X180"
                NokigetaHyo1(3, 3) = "14,587"

                NokigetaHyo1(0, 4) = "2.730(b)"
                ' Column 4 holds 105X300 over 105X240. As in the first half, it is the one column
                ' 4 in this half whose row 2 reaches 240.
                NokigetaHyo1(1, 4) = "105X300"
                NokigetaHyo1(2, 4) = "105X240"
                NokigetaHyo1(3, 4) = "20,230"

                NokigetaHyo1(0, 5) = "3.640(c)(d)"
                ' Row 1 of column 5 holds "-" in NokigetaHyo1 here, and NokigetaHyo2 below does
                ' the same.
                NokigetaHyo1(1, 5) = "-"
                NokigetaHyo1(2, 5) = "105X300"
                NokigetaHyo1(3, 5) = "29,173"


                NokigetaHyo2(0, 0) = "1.820(a)"
                ' Column 0 of NokigetaHyo2 holds 120X210 over 120X150, one step above the first
                ' half's 120X180 in row 1 for 12,152.
                NokigetaHyo2(1, 0) = "120X210"
                NokigetaHyo2(2, 0) = "120X150"
                NokigetaHyo2(3, 0) = "12,152"

                NokigetaHyo2(0, 1) = "2.730(b)"
                NokigetaHyo2(1, 1) = "120X270"
                NokigetaHyo2(2, 1) = "120X210"
                NokigetaHyo2(3, 1) = "16,984"

                NokigetaHyo2(0, 2) = "3.640(c)(d)"
                NokigetaHyo2(1, 2) = "120X330"
                NokigetaHyo2(2, 2) = "120X270"
                NokigetaHyo2(3, 2) = "24,303"

                NokigetaHyo2(0, 3) = "1.820(a)"
                NokigetaHyo2(1, 3) = "120X240"
                NokigetaHyo2(2, 3) = "120X180"
                NokigetaHyo2(3, 3) = "14,587"

                NokigetaHyo2(0, 4) = "2.730(b)"
                ' Column 4 of NokigetaHyo2 holds 120X300 over 120X210, one step above the first
                ' half's 120X270 in row 1 for 20,230.
                NokigetaHyo2(1, 4) = "120X300"
                NokigetaHyo2(2, 4) = "120X210"
                NokigetaHyo2(3, 4) = "20,230"

                NokigetaHyo2(0, 5) = "3.640(c)(d)"
                ' As in the first half, this 2.0m 等級２ non-slate set is the only one that puts "-"
                ' into NokigetaHyo2.
                NokigetaHyo2(1, 5) = "-"
                NokigetaHyo2(2, 5) = "120X300"
                ' This is the last write of the method. It returns nothing, so callers read the
                ' results only through NokigetaHyo1 and NokigetaHyo2 after it returns.
                NokigetaHyo2(3, 5) = "29,173"

            End If

        End If

    End Sub

End Class
