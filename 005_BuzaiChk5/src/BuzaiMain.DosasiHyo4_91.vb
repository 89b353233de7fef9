Partial Public Class BuzaiMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills DosasiHyo41 and DosasiHyo42 in place from TarukiKikaku, ChiikiMokuzai,
    ''' SekisetuMokuzai, TokyuMokuzai and YaneSiage. It returns nothing and validates nothing. Both
    ''' arrays must already exist with at least 4 rows and 12 columns, since indices up to (3, 11)
    ''' are written. Row 0 holds the span label, rows 1 and 2 hold two size candidates as width X
    ''' depth, and row 3 holds the load as text. The twelve columns form four groups of three, each
    ''' listing spans 1.820, 2.730 and 3.640 in that order, so columns 2, 5, 8 and 11 are the 3.640
    ''' slots. The spans are multiples of the first: 2.730 is 1.820 × 1.5 and 3.640 is 1.820 × 2.
    ''' DosasiHyo41 only ever receives 105-wide sizes and DosasiHyo42 only 120-wide ones.
    ''' </summary>
    Private Sub DosasiHyo4_91()

        ' The 3.640 columns are emptied first because only the 一般地 branches with 石綿ｽﾚｰﾄ葺 write
        ' them. Every other branch fills just the 1.820 and 2.730 columns. Without this step, a
        ' table built by an earlier call with a 3.640 span would keep that span's label, sizes and
        ' load. After this method, an empty row 0 in columns 2, 5, 8 or 11 means no 3.640 span was
        ' given for the chosen inputs.
        DosasiHyo41(0, 2) = ""
        ' Row 1 is emptied along with the label. An earlier 一般地 石綿ｽﾚｰﾄ葺 call writes a 3.640 size
        ' here, such as 105X360, and that size would otherwise stay in a column whose label is now
        ' empty.
        DosasiHyo41(1, 2) = ""
        DosasiHyo41(2, 2) = ""
        ' The load row is emptied too, so that after the call rows 0 and 3 of a 3.640 column are
        ' either both empty or both written. Leaving a former 18,550 here would pair a load with
        ' no span label.
        DosasiHyo41(3, 2) = ""
        ' Column 5 is the 3.640 slot of the second group, columns 3 to 5. An empty string here and
        ' a "-" written by the 一般地 石綿ｽﾚｰﾄ葺 data mean different things. "" means no branch wrote
        ' the cell during this call, while "-" means the span was written but lists no size in
        ' that row.
        DosasiHyo41(0, 5) = ""
        DosasiHyo41(1, 5) = ""
        DosasiHyo41(2, 5) = ""
        DosasiHyo41(3, 5) = ""
        ' There are twenty-eight branch bodies below, and only the two 一般地 石綿ｽﾚｰﾄ葺 bodies, one per
        ' half, write any 3.640 column. The empty string set here is therefore what every other
        ' body leaves in columns 8 and 11.
        DosasiHyo41(0, 8) = ""
        DosasiHyo41(1, 8) = ""
        DosasiHyo41(2, 8) = ""
        DosasiHyo41(3, 8) = ""
        ' All sixteen DosasiHyo41 assignments must run before the branch chain. Their order among
        ' themselves does not matter, but any one placed after the chain would wipe out a 3.640
        ' value that a 一般地 石綿ｽﾚｰﾄ葺 body had just written.
        DosasiHyo41(0, 11) = ""
        DosasiHyo41(1, 11) = ""
        DosasiHyo41(2, 11) = ""
        DosasiHyo41(3, 11) = ""

        ' The 120-wide table is cleared the same way, because every branch fills both tables and
        ' both must lose their 3.640 columns together.
        DosasiHyo42(0, 2) = ""
        DosasiHyo42(1, 2) = ""
        DosasiHyo42(2, 2) = ""
        DosasiHyo42(3, 2) = ""
        ' The 一般地 石綿ｽﾚｰﾄ葺 bodies give column 5 of DosasiHyo42 the sizes 120X330 over 120X360,
        ' while DosasiHyo41 gets "-" twice at the same cell. A value left here from such a call
        ' would show a 120-wide size for a span the current call never wrote.
        DosasiHyo42(0, 5) = ""
        DosasiHyo42(1, 5) = ""
        DosasiHyo42(2, 5) = ""
        DosasiHyo42(3, 5) = ""
        DosasiHyo42(0, 8) = ""
        DosasiHyo42(1, 8) = ""
        DosasiHyo42(2, 8) = ""
        DosasiHyo42(3, 8) = ""
        ' Column 11 of DosasiHyo42 is the only 3.640 cell whose 一般地 石綿ｽﾚｰﾄ葺 sizes are 120X360 over
        ' "-", and this holds in both halves. Once cleared here, both rows read "" until such a
        ' body writes them again.
        DosasiHyo42(0, 11) = ""
        DosasiHyo42(1, 11) = ""
        DosasiHyo42(2, 11) = ""
        ' After this assignment all thirty-two 3.640 cells, sixteen per table, are empty. Every
        ' later write sets a 1.820 or 2.730 cell, except in the 一般地 石綿ｽﾚｰﾄ葺 bodies, which refill
        ' all four rows of these same columns in both tables.
        DosasiHyo42(3, 11) = ""

        ' Any TarukiKikaku other than "JAS規格材", empty included, takes the Else half. Both halves
        ' run the same chain of region, depth and grade tests. For each combination they write the
        ' same span labels and the same loads, and only the sizes in rows 1 and 2 can differ. A
        ' load edited in one half has to be edited at the matching cell in the other. The chain
        ' has no final Else. A ChiikiMokuzai other than "一般地" or "多雪区域" writes nothing. So does
        ' 多雪区域 with a depth other than "1.0m", "1.5m" or "2.0m", or a grade other than "等級１" or
        ' "等級２". In that case the clearing above still empties the 3.640 columns, but the 1.820
        ' and 2.730 columns keep whatever the previous call left. The grade literals use a
        ' full-width digit, so under Visual Basic's default binary comparison a grade written with
        ' an ASCII digit falls through the same way.
        If TarukiKikaku = "JAS規格材" Then

            ' 多雪区域
            If ChiikiMokuzai = "一般地" Then

                ' For 一般地, SekisetuMokuzai and TokyuMokuzai are never read, so a depth or grade
                ' picked earlier has no effect. Only this roof fills the 3.640 columns here. Any
                ' YaneSiage other than "石綿ｽﾚｰﾄ葺", empty included, takes the Else data. The literal
                ' uses half-width katakana, so under Visual Basic's default binary comparison a
                ' full-width spelling would get the other roof's figures.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    ' Across groups the loads keep fixed steps in every branch. Column 3 is 995
                    ' above column 0 (10,270 − 9,275), column 4 is 1,327 above column 1, and
                    ' column 5 is 1,990 above column 2. Group 3 sits the same steps above group 2,
                    ' with 1,326 instead of 1,327 in a few 2.730 cells. The step from group 0 to
                    ' group 2 changes per branch: here it is 375 at 1.820 (9,650 − 9,275), 500 at
                    ' 2.730 and 750 at 3.640. The 2.730 step is always about four thirds of the
                    ' 1.820 one, and the 3.640 step here is twice it. A load edited on its own
                    ' breaks these relations.
                    DosasiHyo41(0, 0) = "1.820(a)"
                    ' Row 1 does not always hold the smaller size. Here 105X180 sits above
                    ' 105X210, yet in several snow bodies column 10 lists 105X330 above 105X300.
                    ' Code reading these rows cannot assume either row holds the deeper size.
                    DosasiHyo41(1, 0) = "105X180"
                    DosasiHyo41(2, 0) = "105X210"
                    ' Loads are stored as text with a comma as thousands separator. "9,275" reads
                    ' as 9275 only under a culture whose group separator is the comma; a culture
                    ' with a decimal comma would read it as 9.275. The span labels use a dot and
                    ' carry letter suffixes such as "(a)" or "(c)(d)". Neither row parses as a
                    ' number without first removing those characters.
                    DosasiHyo41(3, 0) = "9,275"

                    ' Every written column's label follows from its position. The span is column
                    ' Mod 3 (0 for 1.820, 1 for 2.730, 2 for 3.640) and the group is column \ 3.
                    ' Column 7, for example, is the 2.730 span of group 2.
                    DosasiHyo41(0, 1) = "2.730(b)"
                    DosasiHyo41(1, 1) = "105X240"
                    DosasiHyo41(2, 1) = "105X270"
                    ' 13,201 is 3,926 above this group's 1.820 load of 9,275. The next group's gap
                    ' is 4,258 (14,528 − 10,270), larger by 332, which equals the difference
                    ' between the fixed 1,327 and 995 steps between groups.
                    DosasiHyo41(3, 1) = "13,201"

                    ' Row 2 is "-" where no second size is listed for this span. In the 一般地 data
                    ' "-" can fill either size row, and at columns 5 and 11 both. In the snow
                    ' branches "-" shows up in row 1 only, and row 2 always holds a size.
                    DosasiHyo41(0, 2) = "3.640(c)(d)"
                    DosasiHyo41(1, 2) = "105X360"
                    DosasiHyo41(2, 2) = "-"
                    ' 18,550 is exactly twice the column 0 load (9,275 × 2). The doubling holds in
                    ' every group of this data: 20,540 = 10,270 × 2, 19,300 = 9,650 × 2 and 21,290
                    ' = 10,645 × 2. Editing a 3.640 load on its own breaks it.
                    DosasiHyo41(3, 2) = "18,550"


                    ' Column 3 opens the second group with the same three labels in the same
                    ' order. Row 0 alone cannot tell groups apart; only the column index and the
                    ' loads can.
                    DosasiHyo41(0, 3) = "1.820(a)"
                    ' Both size rows hold 105X210 here and at columns 6 and 9. In this body the
                    ' second, third and fourth groups therefore share one 1.820 pair, while the
                    ' first group starts at 105X180.
                    DosasiHyo41(1, 3) = "105X210"
                    DosasiHyo41(2, 3) = "105X210"
                    ' The order of the groups by load depends on the branch. Group 2 ranks above
                    ' group 1 only where the group 0 to group 2 step at 1.820 exceeds the fixed
                    ' 995. Here that step is 375, so 9,650 falls below 10,270 and the groups rank
                    ' 0, 2, 1, 3. In every snow body the step is at least 1,175 and the groups
                    ' rank 0, 1, 2, 3.
                    DosasiHyo41(3, 3) = "10,270"

                    ' Columns 4 and 7 both list 105X270 over 105X300, one 2.730 pair shared by
                    ' groups 1 and 2. Column 1 is shallower than that pair and column 10 is deeper
                    ' in row 1.
                    DosasiHyo41(0, 4) = "2.730(b)"
                    DosasiHyo41(1, 4) = "105X270"
                    DosasiHyo41(2, 4) = "105X300"
                    ' In this group, 14,528 over 10,270 is about 1.41; in the first group, 13,201
                    ' over 9,275 is about 1.42. The 2.730 load is no fixed multiple of the 1.820
                    ' load, so unlike the 3.640 load it cannot be rebuilt from the 1.820 column by
                    ' scaling.
                    DosasiHyo41(3, 4) = "14,528"

                    ' Both size rows are "-" here, as in column 11, so this span has a label and a
                    ' load but no 105-wide size.
                    DosasiHyo41(0, 5) = "3.640(c)(d)"
                    DosasiHyo41(1, 5) = "-"
                    DosasiHyo41(2, 5) = "-"
                    ' Row 3 receives a load in every written column, whether rows 1 and 2 hold
                    ' sizes or "-". Here 20,540 is written even though no 105-wide size is listed
                    ' at all.
                    DosasiHyo41(3, 5) = "20,540"


                    DosasiHyo41(0, 6) = "1.820(a)"
                    DosasiHyo41(1, 6) = "105X210"
                    DosasiHyo41(2, 6) = "105X210"
                    ' 375 is the smallest group 0 to group 2 step at 1.820 anywhere in the method.
                    ' The 一般地 bodies for the other roofs step by 520. The snow bodies range from
                    ' 1,175 (1.0m 等級１ with 石綿ｽﾚｰﾄ葺) to 2,435 (2.0m 等級２ with the other roofs).
                    DosasiHyo41(3, 6) = "9,650"

                    DosasiHyo41(0, 7) = "2.730(b)"
                    DosasiHyo41(1, 7) = "105X270"
                    DosasiHyo41(2, 7) = "105X300"
                    ' This group's 1.820-to-2.730 gap is 13,701 − 9,650 = 4,051. It falls between
                    ' the first group's 3,926 and the second group's 4,258, matching the 0, 2, 1
                    ' order of the 1.820 loads.
                    DosasiHyo41(3, 7) = "13,701"

                    DosasiHyo41(0, 8) = "3.640(c)(d)"
                    DosasiHyo41(1, 8) = "105X360"
                    ' Row 2 is "-" here while DosasiHyo42 lists 120X360 in the same row of column
                    ' 8. A "-" in one table says nothing about the same cell of the other table.
                    DosasiHyo41(2, 8) = "-"
                    DosasiHyo41(3, 8) = "19,300"


                    DosasiHyo41(0, 9) = "1.820(a)"
                    DosasiHyo41(1, 9) = "105X210"
                    DosasiHyo41(2, 9) = "105X210"
                    ' 10,645 is the largest 1.820 load of this body. Group 3 sits the fixed steps
                    ' above group 2, as group 1 sits them above group 0, and group 2 is above
                    ' group 0. So group 3 tops every span, and 21,290 is the body's largest load.
                    DosasiHyo41(3, 9) = "10,645"

                    DosasiHyo41(0, 10) = "2.730(b)"
                    ' Column 10 writes 105X300 in both rows, while the other 2.730 columns of this
                    ' body list two different depths. Identical pairs are always written out in
                    ' full and never collapsed to one row.
                    DosasiHyo41(1, 10) = "105X300"
                    DosasiHyo41(2, 10) = "105X300"
                    DosasiHyo41(3, 10) = "15,028"

                    DosasiHyo41(0, 11) = "3.640(c)(d)"
                    DosasiHyo41(1, 11) = "-"
                    DosasiHyo41(2, 11) = "-"
                    DosasiHyo41(3, 11) = "21,290"

                    ' -------

                    DosasiHyo42(0, 0) = "1.820(a)"
                    ' The 120-wide table takes the same span labels and the same row 3 loads as
                    ' DosasiHyo41, column for column, in this and every other branch; only rows 1
                    ' and 2 differ. A load changed in one table has to be changed in the other.
                    DosasiHyo42(1, 0) = "120X180"
                    DosasiHyo42(2, 0) = "120X210"
                    DosasiHyo42(3, 0) = "9,275"

                    DosasiHyo42(0, 1) = "2.730(b)"
                    ' In this table, columns 1, 4, 7 and 10 all list 120X240 over 120X270, and the
                    ' 3.640 columns of groups 0 to 2 share 120X330 over 120X360. Among these, only
                    ' column 11 departs from the pattern, with 120X360 over "-".
                    DosasiHyo42(1, 1) = "120X240"
                    DosasiHyo42(2, 1) = "120X270"
                    DosasiHyo42(3, 1) = "13,201"

                    DosasiHyo42(0, 2) = "3.640(c)(d)"
                    DosasiHyo42(1, 2) = "120X330"
                    DosasiHyo42(2, 2) = "120X360"
                    DosasiHyo42(3, 2) = "18,550"


                    DosasiHyo42(0, 3) = "1.820(a)"
                    DosasiHyo42(1, 3) = "120X180"
                    DosasiHyo42(2, 3) = "120X210"
                    DosasiHyo42(3, 3) = "10,270"

                    DosasiHyo42(0, 4) = "2.730(b)"
                    DosasiHyo42(1, 4) = "120X240"
                    DosasiHyo42(2, 4) = "120X270"
                    DosasiHyo42(3, 4) = "14,528"

                    DosasiHyo42(0, 5) = "3.640(c)(d)"
                    DosasiHyo42(1, 5) = "120X330"
                    DosasiHyo42(2, 5) = "120X360"
                    DosasiHyo42(3, 5) = "20,540"


                    DosasiHyo42(0, 6) = "1.820(a)"
                    DosasiHyo42(1, 6) = "120X180"
                    DosasiHyo42(2, 6) = "120X210"
                    DosasiHyo42(3, 6) = "9,650"

                    DosasiHyo42(0, 7) = "2.730(b)"
                    DosasiHyo42(1, 7) = "120X240"
                    DosasiHyo42(2, 7) = "120X270"
                    DosasiHyo42(3, 7) = "13,701"

                    DosasiHyo42(0, 8) = "3.640(c)(d)"
                    DosasiHyo42(1, 8) = "120X330"
                    DosasiHyo42(2, 8) = "120X360"
                    DosasiHyo42(3, 8) = "19,300"


                    DosasiHyo42(0, 9) = "1.820(a)"
                    ' Column 9 breaks the 120X180 over 120X210 pair used at columns 0, 3 and 6 and
                    ' lists 120X210 twice. Its load of 10,645 is only 375 above column 3's 10,270.
                    DosasiHyo42(1, 9) = "120X210"
                    DosasiHyo42(2, 9) = "120X210"
                    DosasiHyo42(3, 9) = "10,645"

                    DosasiHyo42(0, 10) = "2.730(b)"
                    DosasiHyo42(1, 10) = "120X240"
                    DosasiHyo42(2, 10) = "120X270"
                    DosasiHyo42(3, 10) = "15,028"

                    DosasiHyo42(0, 11) = "3.640(c)(d)"
                    ' In the widest group the 120-wide table gives a row 1 size where DosasiHyo41
                    ' has "-" in both size rows.
                    DosasiHyo42(1, 11) = "120X360"
                    DosasiHyo42(2, 11) = "-"
                    DosasiHyo42(3, 11) = "21,290"

                Else

                    ' Every roof other than 石綿ｽﾚｰﾄ葺 lands here. No 3.640 column is written, so
                    ' columns 2, 5, 8 and 11 stay as cleared. Loads run above the slate roof's,
                    ' 10,138 against 9,275 at column 0. The group 0 to group 2 step is 520 at
                    ' 1.820 (10,658 − 10,138) and 693 at 2.730 (15,116 − 14,423).
                    DosasiHyo41(0, 0) = "1.820(a)"
                    ' Column 0 lists 105X210 twice, deeper in row 1 than the slate body's 105X180.
                    ' Against that body, DosasiHyo41 here is never shallower in any cell: columns
                    ' 0, 1, 4, 7 and 9 deepen, and columns 3, 6 and 10 stay the same.
                    DosasiHyo41(1, 0) = "105X210"
                    DosasiHyo41(2, 0) = "105X210"
                    ' 10,138 − 9,275 = 863 is what this roof adds at column 0. Column 3 adds the
                    ' same 863 (11,133 − 10,270), but column 6 adds 1,008 (10,658 − 9,650). The
                    ' roof difference is one figure for groups 0 and 1 and another for groups 2
                    ' and 3.
                    DosasiHyo41(3, 0) = "10,138"

                    DosasiHyo41(0, 1) = "2.730(b)"
                    DosasiHyo41(1, 1) = "105X270"
                    DosasiHyo41(2, 1) = "105X300"
                    ' At 2.730 the roof adds 1,222 in groups 0 and 1 (14,423 − 13,201 and 15,750 −
                    ' 14,528) and 1,415 in groups 2 and 3 (15,116 − 13,701). The pairing follows
                    ' from both bodies using the same fixed steps from group 0 to group 1 and from
                    ' group 2 to group 3.
                    DosasiHyo41(3, 1) = "14,423"


                    DosasiHyo41(0, 3) = "1.820(a)"
                    DosasiHyo41(1, 3) = "105X210"
                    DosasiHyo41(2, 3) = "105X210"
                    ' 11,133 still sits above group 2's 10,658 at 1.820, because the 520 step to
                    ' group 2 is smaller than the 995 step to group 1. The groups rank 0, 2, 1, 3
                    ' here as well.
                    DosasiHyo41(3, 3) = "11,133"

                    DosasiHyo41(0, 4) = "2.730(b)"
                    DosasiHyo41(1, 4) = "105X300"
                    DosasiHyo41(2, 4) = "105X300"
                    DosasiHyo41(3, 4) = "15,750"


                    DosasiHyo41(0, 6) = "1.820(a)"
                    DosasiHyo41(1, 6) = "105X210"
                    DosasiHyo41(2, 6) = "105X210"
                    DosasiHyo41(3, 6) = "10,658"

                    DosasiHyo41(0, 7) = "2.730(b)"
                    DosasiHyo41(1, 7) = "105X300"
                    DosasiHyo41(2, 7) = "105X300"
                    DosasiHyo41(3, 7) = "15,116"


                    DosasiHyo41(0, 9) = "1.820(a)"
                    ' Column 9 is the only 1.820 column of this body that lists 105X240. Columns
                    ' 0, 3 and 6 list 105X210 in both rows.
                    DosasiHyo41(1, 9) = "105X240"
                    DosasiHyo41(2, 9) = "105X240"
                    DosasiHyo41(3, 9) = "11,653"

                    DosasiHyo41(0, 10) = "2.730(b)"
                    DosasiHyo41(1, 10) = "105X300"
                    DosasiHyo41(2, 10) = "105X300"
                    ' 16,443 − 14,423 = 2,020 is the 2.730 rise from group 0 to group 3. It is the
                    ' 693 step to group 2 plus the fixed 1,327.
                    DosasiHyo41(3, 10) = "16,443"

                    ' --------

                    DosasiHyo42(0, 0) = "1.820(a)"
                    ' DosasiHyo42 keeps the slate body's 120X180 over 120X210 at column 0 despite
                    ' the load being 863 higher. DosasiHyo41, by contrast, deepened row 1 from
                    ' 105X180 to 105X210.
                    DosasiHyo42(1, 0) = "120X180"
                    DosasiHyo42(2, 0) = "120X210"
                    DosasiHyo42(3, 0) = "10,138"

                    DosasiHyo42(0, 1) = "2.730(b)"
                    ' Column 1 of DosasiHyo42 also matches the slate body, 120X240 over 120X270.
                    ' Compared with that body, this roof's 120-wide sizes change only in columns
                    ' 3, 4 and 10.
                    DosasiHyo42(1, 1) = "120X240"
                    DosasiHyo42(2, 1) = "120X270"
                    DosasiHyo42(3, 1) = "14,423"


                    DosasiHyo42(0, 3) = "1.820(a)"
                    DosasiHyo42(1, 3) = "120X210"
                    DosasiHyo42(2, 3) = "120X210"
                    DosasiHyo42(3, 3) = "11,133"

                    DosasiHyo42(0, 4) = "2.730(b)"
                    DosasiHyo42(1, 4) = "120X270"
                    DosasiHyo42(2, 4) = "120X270"
                    DosasiHyo42(3, 4) = "15,750"


                    DosasiHyo42(0, 6) = "1.820(a)"
                    DosasiHyo42(1, 6) = "120X180"
                    DosasiHyo42(2, 6) = "120X210"
                    DosasiHyo42(3, 6) = "10,658"

                    DosasiHyo42(0, 7) = "2.730(b)"
                    DosasiHyo42(1, 7) = "120X240"
                    DosasiHyo42(2, 7) = "120X270"
                    DosasiHyo42(3, 7) = "15,116"


                    DosasiHyo42(0, 9) = "1.820(a)"
                    DosasiHyo42(1, 9) = "120X210"
                    DosasiHyo42(2, 9) = "120X210"
                    DosasiHyo42(3, 9) = "11,653"

                    DosasiHyo42(0, 10) = "2.730(b)"
                    DosasiHyo42(1, 10) = "120X270"
                    ' 120X300 in row 2 of column 10 is the deepest size this body gives
                    ' DosasiHyo42, and 16,443 is also the body's largest load.
                    DosasiHyo42(2, 10) = "120X300"
                    DosasiHyo42(3, 10) = "16,443"

                End If


            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級１" Then


                ' Each snow branch is picked by depth and grade together, and only spans 1.820 and
                ' 2.730 are written in any of them. At the same depth, 等級２ carries higher loads
                ' than 等級１; at the same grade, deeper snow does too. With 石綿ｽﾚｰﾄ葺, column 0 reads
                ' 13,232 here, 14,076 for 等級２, 14,800 at 1.5m and 16,118 at 2.0m.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    ' The group 0 to group 2 step here is 1,175 at 1.820 (14,407 − 13,232) and
                    ' 1,567 at 2.730 (20,302 − 18,735).
                    DosasiHyo41(0, 0) = "1.820(a)"
                    ' The ElseIf conditions pair one depth with one grade, and no two can be true
                    ' at once. The order of the snow branches therefore does not change which body
                    ' runs. The And operator evaluates all three string comparisons even when the
                    ' first one fails.
                    DosasiHyo41(1, 0) = "105X210"
                    ' A size pair does not pin down a load: 105X210 twice stands against 13,232
                    ' here and against 10,138 in the 一般地 body for the other roofs.
                    DosasiHyo41(2, 0) = "105X210"
                    ' 13,232 is 3,957 above the 一般地 石綿ｽﾚｰﾄ葺 load of 9,275 at the same column.
                    ' Against the 1.0m 等級２ slate body below, 14,076 − 13,232 = 844 is the grade
                    ' step at this depth.
                    DosasiHyo41(3, 0) = "13,232"

                    DosasiHyo41(0, 1) = "2.730(b)"
                    DosasiHyo41(1, 1) = "105X270"
                    DosasiHyo41(2, 1) = "105X300"
                    ' 18,735 − 13,232 = 5,503 is this group's 1.820-to-2.730 gap. It exceeds every
                    ' 一般地 gap, the largest of which is 4,790 at columns 9 and 10 of the body for
                    ' the other roofs (16,443 − 11,653).
                    DosasiHyo41(3, 1) = "18,735"


                    DosasiHyo41(0, 3) = "1.820(a)"
                    DosasiHyo41(1, 3) = "105X210"
                    DosasiHyo41(2, 3) = "105X240"
                    DosasiHyo41(3, 3) = "14,227"

                    DosasiHyo41(0, 4) = "2.730(b)"
                    DosasiHyo41(1, 4) = "105X300"
                    DosasiHyo41(2, 4) = "105X300"
                    ' Column 1 lists 105X270 over 105X300, and columns 4 and 7 list 105X300 in
                    ' both rows. Only column 10 reaches 105X330 in this body.
                    DosasiHyo41(3, 4) = "20,062"


                    DosasiHyo41(0, 6) = "1.820(a)"
                    DosasiHyo41(1, 6) = "105X210"
                    DosasiHyo41(2, 6) = "105X240"
                    DosasiHyo41(3, 6) = "14,407"

                    DosasiHyo41(0, 7) = "2.730(b)"
                    DosasiHyo41(1, 7) = "105X300"
                    DosasiHyo41(2, 7) = "105X300"
                    DosasiHyo41(3, 7) = "20,302"


                    DosasiHyo41(0, 9) = "1.820(a)"
                    DosasiHyo41(1, 9) = "105X240"
                    DosasiHyo41(2, 9) = "105X240"
                    ' 15,402 is 2,170 above column 0, which is the 1,175 group 0 to group 2 step
                    ' plus the fixed 995. In every body the rise from group 0 to group 3 is built
                    ' the same way.
                    DosasiHyo41(3, 9) = "15,402"

                    DosasiHyo41(0, 10) = "2.730(b)"
                    DosasiHyo41(1, 10) = "105X330"
                    DosasiHyo41(2, 10) = "105X300"
                    ' At 2.730, 21,629 − 18,735 = 2,894 is likewise the 1,567 step to group 2 plus
                    ' the 1,327 step to group 3.
                    DosasiHyo41(3, 10) = "21,629"


                    DosasiHyo42(0, 0) = "1.820(a)"
                    ' This 120X180 is the only 180 depth in any snow body of either half. Every
                    ' other snow body starts DosasiHyo42 column 0 at 120X210 or deeper.
                    DosasiHyo42(1, 0) = "120X180"
                    DosasiHyo42(2, 0) = "120X210"
                    DosasiHyo42(3, 0) = "13,232"

                    DosasiHyo42(0, 1) = "2.730(b)"
                    DosasiHyo42(1, 1) = "120X240"
                    DosasiHyo42(2, 1) = "120X270"
                    DosasiHyo42(3, 1) = "18,735"


                    ' In DosasiHyo42 the sizes do not change from group 1 to group 3 here. Columns
                    ' 3, 6 and 9 list 120X210 twice, and columns 4, 7 and 10 list 120X270 over
                    ' 120X300. The loads still rise by 1,175 at 1.820 and by 1,567 at 2.730
                    ' between groups 1 and 3.
                    DosasiHyo42(0, 3) = "1.820(a)"
                    DosasiHyo42(1, 3) = "120X210"
                    DosasiHyo42(2, 3) = "120X210"
                    DosasiHyo42(3, 3) = "14,227"

                    DosasiHyo42(0, 4) = "2.730(b)"
                    DosasiHyo42(1, 4) = "120X270"
                    DosasiHyo42(2, 4) = "120X300"
                    DosasiHyo42(3, 4) = "20,062"


                    DosasiHyo42(0, 6) = "1.820(a)"
                    DosasiHyo42(1, 6) = "120X210"
                    DosasiHyo42(2, 6) = "120X210"
                    DosasiHyo42(3, 6) = "14,407"

                    DosasiHyo42(0, 7) = "2.730(b)"
                    DosasiHyo42(1, 7) = "120X270"
                    DosasiHyo42(2, 7) = "120X300"
                    DosasiHyo42(3, 7) = "20,302"


                    DosasiHyo42(0, 9) = "1.820(a)"
                    DosasiHyo42(1, 9) = "120X210"
                    DosasiHyo42(2, 9) = "120X210"
                    DosasiHyo42(3, 9) = "15,402"

                    DosasiHyo42(0, 10) = "2.730(b)"
                    DosasiHyo42(1, 10) = "120X270"
                    DosasiHyo42(2, 10) = "120X300"
                    DosasiHyo42(3, 10) = "21,629"


                Else

                    ' For the other roofs at 1.0m 等級１, column 0 sits 771 above the slate figure
                    ' (14,003 − 13,232). The group 0 to group 2 step is 1,320 at 1.820 (15,323 −
                    ' 14,003) and 1,760 at 2.730 (21,581 − 19,821).
                    DosasiHyo41(0, 0) = "1.820(a)"
                    DosasiHyo41(1, 0) = "105X210"
                    DosasiHyo41(2, 0) = "105X240"
                    ' Row 2 of column 0 is 105X240 here, against 105X210 in the slate body. The
                    ' extra 771 of load at this column comes with a deeper second size.
                    DosasiHyo41(3, 0) = "14,003"

                    DosasiHyo41(0, 1) = "2.730(b)"
                    DosasiHyo41(1, 1) = "105X300"
                    DosasiHyo41(2, 1) = "105X300"
                    ' 19,821 − 18,735 = 1,086 is what this roof adds at 2.730 in group 0, against
                    ' 771 at 1.820. Group 1 adds 1,085 and groups 2 and 3 add 1,279 and 1,278. The
                    ' one-unit drift comes from the 2.730 group step reading 1,326 in this body
                    ' but 1,327 in the slate body.
                    DosasiHyo41(3, 1) = "19,821"


                    DosasiHyo41(0, 3) = "1.820(a)"
                    DosasiHyo41(1, 3) = "105X210"
                    DosasiHyo41(2, 3) = "105X240"
                    DosasiHyo41(3, 3) = "14,998"

                    DosasiHyo41(0, 4) = "2.730(b)"
                    DosasiHyo41(1, 4) = "105X300"
                    DosasiHyo41(2, 4) = "105X300"
                    ' 21,147 is 1,326 above column 1's 19,821, one of the cells where the 2.730
                    ' group step reads 1,326. Column 10 is the other such cell in this body
                    ' (22,907 − 21,581).
                    DosasiHyo41(3, 4) = "21,147"


                    DosasiHyo41(0, 6) = "1.820(a)"
                    DosasiHyo41(1, 6) = "105X240"
                    DosasiHyo41(2, 6) = "105X240"
                    DosasiHyo41(3, 6) = "15,323"

                    DosasiHyo41(0, 7) = "2.730(b)"
                    DosasiHyo41(1, 7) = "105X330"
                    DosasiHyo41(2, 7) = "105X300"
                    ' Column 7 lists 105X330 over 105X300, the first pair in this body, in code
                    ' order, with the deeper size in row 1.
                    DosasiHyo41(3, 7) = "21,581"


                    DosasiHyo41(0, 9) = "1.820(a)"
                    DosasiHyo41(1, 9) = "105X240"
                    DosasiHyo41(2, 9) = "105X240"
                    DosasiHyo41(3, 9) = "16,318"

                    DosasiHyo41(0, 10) = "2.730(b)"
                    DosasiHyo41(1, 10) = "105X330"
                    DosasiHyo41(2, 10) = "105X330"
                    ' Column 10 is the only column of this body with 105X330 in row 2. The other
                    ' 2.730 columns keep 105X300 there.
                    DosasiHyo41(3, 10) = "22,907"


                    ' -----

                    DosasiHyo42(0, 0) = "1.820(a)"
                    ' DosasiHyo42 column 0 lists 120X210 twice, against 120X180 over 120X210 in
                    ' the slate body at this depth and grade. The heavier roof deepens row 1 of
                    ' this cell in the 120-wide table but row 2 in DosasiHyo41.
                    DosasiHyo42(1, 0) = "120X210"
                    DosasiHyo42(2, 0) = "120X210"
                    DosasiHyo42(3, 0) = "14,003"

                    DosasiHyo42(0, 1) = "2.730(b)"
                    DosasiHyo42(1, 1) = "120X270"
                    DosasiHyo42(2, 1) = "120X300"
                    DosasiHyo42(3, 1) = "19,821"


                    DosasiHyo42(0, 3) = "1.820(a)"
                    DosasiHyo42(1, 3) = "120X210"
                    DosasiHyo42(2, 3) = "120X210"
                    DosasiHyo42(3, 3) = "14,998"

                    DosasiHyo42(0, 4) = "2.730(b)"
                    DosasiHyo42(1, 4) = "120X270"
                    DosasiHyo42(2, 4) = "120X300"
                    DosasiHyo42(3, 4) = "21,147"


                    DosasiHyo42(0, 6) = "1.820(a)"
                    DosasiHyo42(1, 6) = "120X210"
                    DosasiHyo42(2, 6) = "120X210"
                    DosasiHyo42(3, 6) = "15,323"

                    DosasiHyo42(0, 7) = "2.730(b)"
                    DosasiHyo42(1, 7) = "120X270"
                    DosasiHyo42(2, 7) = "120X300"
                    DosasiHyo42(3, 7) = "21,581"


                    DosasiHyo42(0, 9) = "1.820(a)"
                    DosasiHyo42(1, 9) = "120X210"
                    DosasiHyo42(2, 9) = "120X240"
                    ' Column 9 is where DosasiHyo42 moves row 2 at 1.820 from 120X210 to 120X240.
                    ' Column 10 moves both rows to 120X300, where the other 2.730 columns list
                    ' 120X270 over 120X300.
                    DosasiHyo42(3, 9) = "16,318"

                    DosasiHyo42(0, 10) = "2.730(b)"
                    DosasiHyo42(1, 10) = "120X300"
                    DosasiHyo42(2, 10) = "120X300"
                    DosasiHyo42(3, 10) = "22,907"


                End If


            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級２" Then


                ' For 1.0m 等級２ with 石綿ｽﾚｰﾄ葺, the group 0 to group 2 step is 1,335 at 1.820 (15,411
                ' − 14,076) and 1,780 at 2.730 (21,701 − 19,921).
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    ' Each snow ElseIf tests ChiikiMokuzai again, so a 1.0m 等級２ pair chosen
                    ' alongside 一般地 is never reached. The 一般地 test above wins first and ignores
                    ' depth and grade.
                    DosasiHyo41(0, 0) = "1.820(a)"
                    DosasiHyo41(1, 0) = "105X210"
                    DosasiHyo41(2, 0) = "105X240"
                    ' 14,076 is 844 above the 1.0m 等級１ slate load of 13,232. The grade step is 844
                    ' in groups 0 and 1 (15,071 − 14,227) and 1,004 in groups 2 and 3 (15,411 −
                    ' 14,407 and 16,406 − 15,402).
                    DosasiHyo41(3, 0) = "14,076"

                    DosasiHyo41(0, 1) = "2.730(b)"
                    DosasiHyo41(1, 1) = "105X300"
                    DosasiHyo41(2, 1) = "105X300"
                    ' At 2.730 the grade step is 1,186 in groups 0 and 1 (19,921 − 18,735 and
                    ' 21,248 − 20,062). It is 1,399 in groups 2 and 3 (21,701 − 20,302 and 23,028
                    ' − 21,629).
                    DosasiHyo41(3, 1) = "19,921"


                    DosasiHyo41(0, 3) = "1.820(a)"
                    DosasiHyo41(1, 3) = "105X240"
                    DosasiHyo41(2, 3) = "105X240"
                    DosasiHyo41(3, 3) = "15,071"

                    DosasiHyo41(0, 4) = "2.730(b)"
                    DosasiHyo41(1, 4) = "105X330"
                    DosasiHyo41(2, 4) = "105X300"
                    ' Column 4 lists 105X330 over 105X300, deeper in row 1 than the 1.0m 等級１ slate
                    ' body, which lists 105X300 twice at the same cell.
                    DosasiHyo41(3, 4) = "21,248"


                    DosasiHyo41(0, 6) = "1.820(a)"
                    DosasiHyo41(1, 6) = "105X240"
                    DosasiHyo41(2, 6) = "105X240"
                    DosasiHyo41(3, 6) = "15,411"

                    DosasiHyo41(0, 7) = "2.730(b)"
                    DosasiHyo41(1, 7) = "105X330"
                    DosasiHyo41(2, 7) = "105X300"
                    DosasiHyo41(3, 7) = "21,701"


                    DosasiHyo41(0, 9) = "1.820(a)"
                    DosasiHyo41(1, 9) = "105X240"
                    DosasiHyo41(2, 9) = "105X240"
                    DosasiHyo41(3, 9) = "16,406"

                    DosasiHyo41(0, 10) = "2.730(b)"
                    DosasiHyo41(1, 10) = "105X360"
                    DosasiHyo41(2, 10) = "105X330"
                    ' Column 10, 105X360 over 105X330, is the deepest DosasiHyo41 cell of this
                    ' body. In code order it is also the first 105X360 in the JAS snow data.
                    DosasiHyo41(3, 10) = "23,028"


                    ' -----

                    DosasiHyo42(0, 0) = "1.820(a)"
                    DosasiHyo42(1, 0) = "120X210"
                    DosasiHyo42(2, 0) = "120X210"
                    DosasiHyo42(3, 0) = "14,076"

                    DosasiHyo42(0, 1) = "2.730(b)"
                    DosasiHyo42(1, 1) = "120X270"
                    DosasiHyo42(2, 1) = "120X300"
                    DosasiHyo42(3, 1) = "19,921"


                    DosasiHyo42(0, 3) = "1.820(a)"
                    DosasiHyo42(1, 3) = "120X210"
                    DosasiHyo42(2, 3) = "120X210"
                    DosasiHyo42(3, 3) = "15,071"

                    DosasiHyo42(0, 4) = "2.730(b)"
                    DosasiHyo42(1, 4) = "120X270"
                    DosasiHyo42(2, 4) = "120X300"
                    DosasiHyo42(3, 4) = "21,248"


                    DosasiHyo42(0, 6) = "1.820(a)"
                    DosasiHyo42(1, 6) = "120X210"
                    ' From group 2 on, DosasiHyo42 deepens row 2 at 1.820 to 120X240 and both rows
                    ' at 2.730 to 120X300. Groups 0 and 1 list 120X210 twice and 120X270 over
                    ' 120X300.
                    DosasiHyo42(2, 6) = "120X240"
                    DosasiHyo42(3, 6) = "15,411"

                    DosasiHyo42(0, 7) = "2.730(b)"
                    DosasiHyo42(1, 7) = "120X300"
                    DosasiHyo42(2, 7) = "120X300"
                    DosasiHyo42(3, 7) = "21,701"


                    DosasiHyo42(0, 9) = "1.820(a)"
                    DosasiHyo42(1, 9) = "120X210"
                    DosasiHyo42(2, 9) = "120X240"
                    DosasiHyo42(3, 9) = "16,406"

                    DosasiHyo42(0, 10) = "2.730(b)"
                    DosasiHyo42(1, 10) = "120X300"
                    DosasiHyo42(2, 10) = "120X300"
                    DosasiHyo42(3, 10) = "23,028"

                Else

                    ' The group 0 to group 2 step is 1,480 at 1.820 (16,327 − 14,847) and 1,973 at
                    ' 2.730 (22,980 − 21,007).
                    DosasiHyo41(0, 0) = "1.820(a)"
                    DosasiHyo41(1, 0) = "105X240"
                    DosasiHyo41(2, 0) = "105X240"
                    ' 14,847 − 14,003 = 844 matches the slate grade step at column 0, and 16,327 −
                    ' 15,323 = 1,004 matches it in group 2. At 1.0m the 1.820 rise from 等級１ to 等級２
                    ' is therefore the same for both roofs.
                    DosasiHyo41(3, 0) = "14,847"

                    DosasiHyo41(0, 1) = "2.730(b)"
                    DosasiHyo41(1, 1) = "105X300"
                    DosasiHyo41(2, 1) = "105X300"
                    ' At 2.730 the rise is 1,186 in groups 0 and 1 and 1,399 in group 2, the slate
                    ' figures. In group 3 it is 1,400 (24,307 − 22,907), because the group 3 step
                    ' there reads 1,327 here but 1,326 in the 等級１ body.
                    DosasiHyo41(3, 1) = "21,007"

                    DosasiHyo41(0, 3) = "1.820(a)"
                    DosasiHyo41(1, 3) = "105X240"
                    DosasiHyo41(2, 3) = "105X240"
                    DosasiHyo41(3, 3) = "15,842"

                    DosasiHyo41(0, 4) = "2.730(b)"
                    DosasiHyo41(1, 4) = "105X330"
                    DosasiHyo41(2, 4) = "105X300"
                    DosasiHyo41(3, 4) = "22,333"

                    DosasiHyo41(0, 6) = "1.820(a)"
                    DosasiHyo41(1, 6) = "105X240"
                    DosasiHyo41(2, 6) = "105X240"
                    DosasiHyo41(3, 6) = "16,327"

                    DosasiHyo41(0, 7) = "2.730(b)"
                    DosasiHyo41(1, 7) = "105X330"
                    DosasiHyo41(2, 7) = "105X300"
                    DosasiHyo41(3, 7) = "22,980"

                    DosasiHyo41(0, 9) = "1.820(a)"
                    ' 105X270 over 105X240 at column 9 is the only 1.820 cell of this body whose
                    ' two rows differ. Columns 0, 3 and 6 list 105X240 twice.
                    DosasiHyo41(1, 9) = "105X270"
                    DosasiHyo41(2, 9) = "105X240"
                    DosasiHyo41(3, 9) = "17,322"

                    DosasiHyo41(0, 10) = "2.730(b)"
                    DosasiHyo41(1, 10) = "105X360"
                    DosasiHyo41(2, 10) = "105X330"
                    DosasiHyo41(3, 10) = "24,307"

                    ' -----

                    DosasiHyo42(0, 0) = "1.820(a)"
                    DosasiHyo42(1, 0) = "120X210"
                    DosasiHyo42(2, 0) = "120X210"
                    DosasiHyo42(3, 0) = "14,847"

                    DosasiHyo42(0, 1) = "2.730(b)"
                    DosasiHyo42(1, 1) = "120X270"
                    DosasiHyo42(2, 1) = "120X300"
                    DosasiHyo42(3, 1) = "21,007"

                    DosasiHyo42(0, 3) = "1.820(a)"
                    DosasiHyo42(1, 3) = "120X210"
                    DosasiHyo42(2, 3) = "120X240"
                    DosasiHyo42(3, 3) = "15,842"

                    DosasiHyo42(0, 4) = "2.730(b)"
                    DosasiHyo42(1, 4) = "120X300"
                    DosasiHyo42(2, 4) = "120X300"
                    DosasiHyo42(3, 4) = "22,333"

                    DosasiHyo42(0, 6) = "1.820(a)"
                    DosasiHyo42(1, 6) = "120X210"
                    DosasiHyo42(2, 6) = "120X240"
                    DosasiHyo42(3, 6) = "16,327"

                    DosasiHyo42(0, 7) = "2.730(b)"
                    DosasiHyo42(1, 7) = "120X300"
                    DosasiHyo42(2, 7) = "120X300"
                    DosasiHyo42(3, 7) = "22,980"

                    DosasiHyo42(0, 9) = "1.820(a)"
                    DosasiHyo42(1, 9) = "120X240"
                    DosasiHyo42(2, 9) = "120X240"
                    DosasiHyo42(3, 9) = "17,322"

                    DosasiHyo42(0, 10) = "2.730(b)"
                    ' In code order, this 120X330 over 120X300 is the first 330 depth DosasiHyo42
                    ' receives outside the 3.640 columns. It sits in the body's heaviest column,
                    ' 24,307.
                    DosasiHyo42(1, 10) = "120X330"
                    DosasiHyo42(2, 10) = "120X300"
                    DosasiHyo42(3, 10) = "24,307"


                End If

            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級１" Then

                ' For 1.5m 等級１ with 石綿ｽﾚｰﾄ葺, the group 0 to group 2 step is 1,570 at 1.820 (16,370
                ' − 14,800) and 2,094 at 2.730 (22,982 − 20,888). Group 3 sits 1,326 above group 2
                ' at 2.730 (24,308 − 22,982).
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    DosasiHyo41(0, 0) = "1.820(a)"
                    DosasiHyo41(1, 0) = "105X240"
                    DosasiHyo41(2, 0) = "105X240"
                    ' 14,800 − 13,232 = 1,568 is the depth step from 1.0m to 1.5m for 等級１ with
                    ' 石綿ｽﾚｰﾄ葺 in groups 0 and 1 (15,795 − 14,227). In groups 2 and 3 it is 1,963
                    ' (16,370 − 14,407).
                    DosasiHyo41(3, 0) = "14,800"

                    DosasiHyo41(0, 1) = "2.730(b)"
                    DosasiHyo41(1, 1) = "105X330"
                    DosasiHyo41(2, 1) = "105X300"
                    ' At 2.730 the same depth step is 2,153 in group 0 (20,888 − 18,735) and 2,680
                    ' in group 2 (22,982 − 20,302).
                    DosasiHyo41(3, 1) = "20,888"


                    DosasiHyo41(0, 3) = "1.820(a)"
                    DosasiHyo41(1, 3) = "105X240"
                    DosasiHyo41(2, 3) = "105X240"
                    DosasiHyo41(3, 3) = "15,795"

                    DosasiHyo41(0, 4) = "2.730(b)"
                    DosasiHyo41(1, 4) = "105X330"
                    DosasiHyo41(2, 4) = "105X300"
                    DosasiHyo41(3, 4) = "22,215"


                    DosasiHyo41(0, 6) = "1.820(a)"
                    DosasiHyo41(1, 6) = "105X270"
                    ' From group 2 on, row 1 at 1.820 deepens to 105X270 while row 2 stays
                    ' 105X240. Columns 0 and 3 list 105X240 twice.
                    DosasiHyo41(2, 6) = "105X240"
                    DosasiHyo41(3, 6) = "16,370"

                    DosasiHyo41(0, 7) = "2.730(b)"
                    DosasiHyo41(1, 7) = "105X360"
                    DosasiHyo41(2, 7) = "105X330"
                    DosasiHyo41(3, 7) = "22,982"


                    DosasiHyo41(0, 9) = "1.820(a)"
                    DosasiHyo41(1, 9) = "105X270"
                    DosasiHyo41(2, 9) = "105X240"
                    DosasiHyo41(3, 9) = "17,365"

                    DosasiHyo41(0, 10) = "2.730(b)"
                    DosasiHyo41(1, 10) = "105X360"
                    DosasiHyo41(2, 10) = "105X330"
                    ' 24,308 − 20,888 = 3,420 is the 2,094 step to group 2 plus the 1,326 step to
                    ' group 3.
                    DosasiHyo41(3, 10) = "24,308"


                    ' -----


                    DosasiHyo42(0, 0) = "1.820(a)"
                    DosasiHyo42(1, 0) = "120X210"
                    DosasiHyo42(2, 0) = "120X210"
                    DosasiHyo42(3, 0) = "14,800"

                    DosasiHyo42(0, 1) = "2.730(b)"
                    DosasiHyo42(1, 1) = "120X270"
                    DosasiHyo42(2, 1) = "120X300"
                    DosasiHyo42(3, 1) = "20,888"


                    DosasiHyo42(0, 3) = "1.820(a)"
                    DosasiHyo42(1, 3) = "120X210"
                    DosasiHyo42(2, 3) = "120X240"
                    DosasiHyo42(3, 3) = "15,795"

                    DosasiHyo42(0, 4) = "2.730(b)"
                    DosasiHyo42(1, 4) = "120X300"
                    DosasiHyo42(2, 4) = "120X300"
                    DosasiHyo42(3, 4) = "22,215"


                    DosasiHyo42(0, 6) = "1.820(a)"
                    DosasiHyo42(1, 6) = "120X240"
                    ' DosasiHyo42 lists 120X240 twice at column 6, while DosasiHyo41 lists 105X270
                    ' over 105X240 at the same cell. A deeper row 1 in one table does not imply
                    ' one in the other.
                    DosasiHyo42(2, 6) = "120X240"
                    DosasiHyo42(3, 6) = "16,370"

                    DosasiHyo42(0, 7) = "2.730(b)"
                    DosasiHyo42(1, 7) = "120X300"
                    DosasiHyo42(2, 7) = "120X300"
                    DosasiHyo42(3, 7) = "22,982"


                    DosasiHyo42(0, 9) = "1.820(a)"
                    DosasiHyo42(1, 9) = "120X240"
                    DosasiHyo42(2, 9) = "120X240"
                    DosasiHyo42(3, 9) = "17,365"

                    DosasiHyo42(0, 10) = "2.730(b)"
                    DosasiHyo42(1, 10) = "120X330"
                    DosasiHyo42(2, 10) = "120X300"
                    DosasiHyo42(3, 10) = "24,308"


                Else
                    ' The group 0 to group 2 step is 1,715 at 1.820 (17,241 − 15,526) and 2,287 at
                    ' 2.730 (24,192 − 21,905). Column 10 row 1 of DosasiHyo41 is the first "-" in
                    ' this half's snow data.
                    DosasiHyo41(0, 0) = "1.820(a)"
                    DosasiHyo41(1, 0) = "105X240"
                    DosasiHyo41(2, 0) = "105X240"
                    ' 15,526 − 14,800 = 726 is what this roof adds at column 0. For 等級１ the
                    ' addition falls as the depth grows: 771 at 1.0m, 726 here and 681 at 2.0m
                    ' (16,799 − 16,118).
                    DosasiHyo41(3, 0) = "15,526"

                    DosasiHyo41(0, 1) = "2.730(b)"
                    DosasiHyo41(1, 1) = "105X330"
                    DosasiHyo41(2, 1) = "105X300"
                    DosasiHyo41(3, 1) = "21,905"

                    DosasiHyo41(0, 3) = "1.820(a)"
                    DosasiHyo41(1, 3) = "105X240"
                    DosasiHyo41(2, 3) = "105X240"
                    DosasiHyo41(3, 3) = "16,521"

                    DosasiHyo41(0, 4) = "2.730(b)"
                    DosasiHyo41(1, 4) = "105X360"
                    DosasiHyo41(2, 4) = "105X330"
                    ' Column 4 already reaches 105X360 over 105X330 in group 1. The slate body at
                    ' this depth and grade lists 105X330 over 105X300 there.
                    DosasiHyo41(3, 4) = "23,232"

                    DosasiHyo41(0, 6) = "1.820(a)"
                    DosasiHyo41(1, 6) = "105X270"
                    DosasiHyo41(2, 6) = "105X240"
                    DosasiHyo41(3, 6) = "17,241"

                    DosasiHyo41(0, 7) = "2.730(b)"
                    DosasiHyo41(1, 7) = "105X360"
                    DosasiHyo41(2, 7) = "105X330"
                    DosasiHyo41(3, 7) = "24,192"

                    DosasiHyo41(0, 9) = "1.820(a)"
                    DosasiHyo41(1, 9) = "105X270"
                    DosasiHyo41(2, 9) = "105X240"
                    DosasiHyo41(3, 9) = "18,236"

                    DosasiHyo41(0, 10) = "2.730(b)"
                    DosasiHyo41(1, 10) = "-"
                    DosasiHyo41(2, 10) = "105X330"
                    DosasiHyo41(3, 10) = "25,519"


                    ' -----


                    DosasiHyo42(0, 0) = "1.820(a)"
                    DosasiHyo42(1, 0) = "120X210"
                    DosasiHyo42(2, 0) = "120X240"
                    DosasiHyo42(3, 0) = "15,526"

                    DosasiHyo42(0, 1) = "2.730(b)"
                    DosasiHyo42(1, 1) = "120X300"
                    DosasiHyo42(2, 1) = "120X300"
                    DosasiHyo42(3, 1) = "21,905"

                    DosasiHyo42(0, 3) = "1.820(a)"
                    DosasiHyo42(1, 3) = "120X210"
                    DosasiHyo42(2, 3) = "120X240"
                    DosasiHyo42(3, 3) = "16,521"

                    DosasiHyo42(0, 4) = "2.730(b)"
                    DosasiHyo42(1, 4) = "120X300"
                    DosasiHyo42(2, 4) = "120X300"
                    DosasiHyo42(3, 4) = "23,232"

                    DosasiHyo42(0, 6) = "1.820(a)"
                    DosasiHyo42(1, 6) = "120X240"
                    DosasiHyo42(2, 6) = "120X240"
                    DosasiHyo42(3, 6) = "17,241"

                    DosasiHyo42(0, 7) = "2.730(b)"
                    DosasiHyo42(1, 7) = "120X330"
                    DosasiHyo42(2, 7) = "120X300"
                    DosasiHyo42(3, 7) = "24,192"

                    DosasiHyo42(0, 9) = "1.820(a)"
                    DosasiHyo42(1, 9) = "120X240"
                    DosasiHyo42(2, 9) = "120X240"
                    DosasiHyo42(3, 9) = "18,236"

                    DosasiHyo42(0, 10) = "2.730(b)"
                    ' DosasiHyo42 column 10 keeps two sizes at 25,519, 120X330 over 120X300, while
                    ' DosasiHyo41 has "-" in row 1. The 120-wide table lists a second candidate
                    ' that the 105-wide table omits.
                    DosasiHyo42(1, 10) = "120X330"
                    DosasiHyo42(2, 10) = "120X300"
                    DosasiHyo42(3, 10) = "25,519"

                End If

            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級２" Then


                ' For 1.5m 等級２ with 石綿ｽﾚｰﾄ葺, the group 0 to group 2 step is 1,810 at 1.820 (17,812
                ' − 16,002) and 2,413 at 2.730 (24,985 − 22,572). DosasiHyo41 has "-" in row 1 of
                ' columns 7 and 10.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    DosasiHyo41(0, 0) = "1.820(a)"
                    DosasiHyo41(1, 0) = "105X240"
                    DosasiHyo41(2, 0) = "105X240"
                    ' 16,002 − 14,800 = 1,202 is the grade step at 1.5m for 石綿ｽﾚｰﾄ葺 in group 0, up
                    ' from 844 at 1.0m. In group 2 it is 1,442 (17,812 − 16,370).
                    DosasiHyo41(3, 0) = "16,002"

                    DosasiHyo41(0, 1) = "2.730(b)"
                    DosasiHyo41(1, 1) = "105X360"
                    ' Every 2.730 column of this body has 105X330 in row 2, from column 1 onward,
                    ' with either 105X360 or "-" above it.
                    DosasiHyo41(2, 1) = "105X330"
                    DosasiHyo41(3, 1) = "22,572"


                    DosasiHyo41(0, 3) = "1.820(a)"
                    DosasiHyo41(1, 3) = "105X270"
                    DosasiHyo41(2, 3) = "105X240"
                    DosasiHyo41(3, 3) = "16,997"

                    DosasiHyo41(0, 4) = "2.730(b)"
                    DosasiHyo41(1, 4) = "105X360"
                    DosasiHyo41(2, 4) = "105X330"
                    DosasiHyo41(3, 4) = "23,899"


                    DosasiHyo41(0, 6) = "1.820(a)"
                    DosasiHyo41(1, 6) = "105X270"
                    DosasiHyo41(2, 6) = "105X240"
                    DosasiHyo41(3, 6) = "17,812"

                    DosasiHyo41(0, 7) = "2.730(b)"
                    DosasiHyo41(1, 7) = "-"
                    ' Row 2 keeps 105X330 while row 1 is "-". In this body a 2.730 column can
                    ' therefore list a size in row 2 alone.
                    DosasiHyo41(2, 7) = "105X330"
                    DosasiHyo41(3, 7) = "24,985"


                    DosasiHyo41(0, 9) = "1.820(a)"
                    DosasiHyo41(1, 9) = "105X300"
                    ' Column 9 lists 105X300 over 105X240, rows 60 apart in depth. This is the
                    ' widest gap between the two rows of any 1.820 cell in this body.
                    DosasiHyo41(2, 9) = "105X240"
                    DosasiHyo41(3, 9) = "18,807"

                    DosasiHyo41(0, 10) = "2.730(b)"
                    DosasiHyo41(1, 10) = "-"
                    DosasiHyo41(2, 10) = "105X330"
                    DosasiHyo41(3, 10) = "26,312"


                    ' -----

                    DosasiHyo42(0, 0) = "1.820(a)"
                    DosasiHyo42(1, 0) = "120X210"
                    DosasiHyo42(2, 0) = "120X240"
                    DosasiHyo42(3, 0) = "16,002"

                    DosasiHyo42(0, 1) = "2.730(b)"
                    DosasiHyo42(1, 1) = "120X300"
                    DosasiHyo42(2, 1) = "120X300"
                    DosasiHyo42(3, 1) = "22,572"


                    DosasiHyo42(0, 3) = "1.820(a)"
                    DosasiHyo42(1, 3) = "120X240"
                    DosasiHyo42(2, 3) = "120X240"
                    DosasiHyo42(3, 3) = "16,997"

                    DosasiHyo42(0, 4) = "2.730(b)"
                    DosasiHyo42(1, 4) = "120X330"
                    DosasiHyo42(2, 4) = "120X300"
                    DosasiHyo42(3, 4) = "23,899"


                    DosasiHyo42(0, 6) = "1.820(a)"
                    DosasiHyo42(1, 6) = "120X240"
                    DosasiHyo42(2, 6) = "120X240"
                    DosasiHyo42(3, 6) = "17,812"

                    DosasiHyo42(0, 7) = "2.730(b)"
                    DosasiHyo42(1, 7) = "120X330"
                    DosasiHyo42(2, 7) = "120X300"
                    DosasiHyo42(3, 7) = "24,985"


                    DosasiHyo42(0, 9) = "1.820(a)"
                    DosasiHyo42(1, 9) = "120X270"
                    DosasiHyo42(2, 9) = "120X240"
                    DosasiHyo42(3, 9) = "18,807"

                    DosasiHyo42(0, 10) = "2.730(b)"
                    ' DosasiHyo42 column 10 gives 120X360 over 120X330, where DosasiHyo41 has "-"
                    ' over 105X330. At 26,312 the 120-wide table still lists both candidates.
                    DosasiHyo42(1, 10) = "120X360"
                    DosasiHyo42(2, 10) = "120X330"
                    DosasiHyo42(3, 10) = "26,312"

                Else

                    ' The group 0 to group 2 step is 1,955 at 1.820 (18,674 − 16,719) and 2,607 at
                    ' 2.730 (26,182 − 23,575). DosasiHyo41 has "-" in row 1 of columns 4, 7 and
                    ' 10.
                    DosasiHyo41(0, 0) = "1.820(a)"
                    DosasiHyo41(1, 0) = "105X270"
                    DosasiHyo41(2, 0) = "105X240"
                    ' For the other roofs the grade step at 1.5m is 1,193 (16,719 − 15,526), not
                    ' the slate body's 1,202. At 1.0m both roofs share 844, but at this depth the
                    ' rise depends on the roof.
                    DosasiHyo41(3, 0) = "16,719"

                    DosasiHyo41(0, 1) = "2.730(b)"
                    DosasiHyo41(1, 1) = "105X360"
                    DosasiHyo41(2, 1) = "105X330"
                    DosasiHyo41(3, 1) = "23,575"

                    DosasiHyo41(0, 3) = "1.820(a)"
                    DosasiHyo41(1, 3) = "105X270"
                    DosasiHyo41(2, 3) = "105X240"
                    DosasiHyo41(3, 3) = "17,714"

                    DosasiHyo41(0, 4) = "2.730(b)"
                    DosasiHyo41(1, 4) = "-"
                    DosasiHyo41(2, 4) = "105X330"
                    DosasiHyo41(3, 4) = "24,902"

                    DosasiHyo41(0, 6) = "1.820(a)"
                    DosasiHyo41(1, 6) = "105X300"
                    DosasiHyo41(2, 6) = "105X240"
                    DosasiHyo41(3, 6) = "18,674"

                    DosasiHyo41(0, 7) = "2.730(b)"
                    DosasiHyo41(1, 7) = "-"
                    DosasiHyo41(2, 7) = "105X330"
                    DosasiHyo41(3, 7) = "26,182"

                    DosasiHyo41(0, 9) = "1.820(a)"
                    DosasiHyo41(1, 9) = "105X300"
                    ' In code order, column 9 is the first 1.820 cell of the JAS規格材 half whose row
                    ' 2 leaves 105X240; it reads 105X270.
                    DosasiHyo41(2, 9) = "105X270"
                    DosasiHyo41(3, 9) = "19,669"

                    DosasiHyo41(0, 10) = "2.730(b)"
                    DosasiHyo41(1, 10) = "-"
                    DosasiHyo41(2, 10) = "105X330"
                    DosasiHyo41(3, 10) = "27,508"

                    ' -----

                    DosasiHyo42(0, 0) = "1.820(a)"
                    DosasiHyo42(1, 0) = "120X240"
                    DosasiHyo42(2, 0) = "120X240"
                    DosasiHyo42(3, 0) = "16,719"

                    DosasiHyo42(0, 1) = "2.730(b)"
                    DosasiHyo42(1, 1) = "120X330"
                    DosasiHyo42(2, 1) = "120X300"
                    DosasiHyo42(3, 1) = "23,575"

                    DosasiHyo42(0, 3) = "1.820(a)"
                    DosasiHyo42(1, 3) = "120X240"
                    DosasiHyo42(2, 3) = "120X240"
                    DosasiHyo42(3, 3) = "17,714"

                    DosasiHyo42(0, 4) = "2.730(b)"
                    DosasiHyo42(1, 4) = "120X330"
                    DosasiHyo42(2, 4) = "120X300"
                    DosasiHyo42(3, 4) = "24,902"

                    DosasiHyo42(0, 6) = "1.820(a)"
                    DosasiHyo42(1, 6) = "120X270"
                    DosasiHyo42(2, 6) = "120X240"
                    DosasiHyo42(3, 6) = "18,674"

                    DosasiHyo42(0, 7) = "2.730(b)"
                    ' 120X360 over 120X330 at columns 7 and 10 stands against "-" over 105X330 in
                    ' DosasiHyo41 at both cells.
                    DosasiHyo42(1, 7) = "120X360"
                    DosasiHyo42(2, 7) = "120X330"
                    DosasiHyo42(3, 7) = "26,182"

                    DosasiHyo42(0, 9) = "1.820(a)"
                    DosasiHyo42(1, 9) = "120X270"
                    DosasiHyo42(2, 9) = "120X240"
                    DosasiHyo42(3, 9) = "19,669"

                    DosasiHyo42(0, 10) = "2.730(b)"
                    DosasiHyo42(1, 10) = "120X360"
                    DosasiHyo42(2, 10) = "120X330"
                    DosasiHyo42(3, 10) = "27,508"

                End If

            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級１" Then

                ' For 2.0m 等級１ with 石綿ｽﾚｰﾄ葺, the group 0 to group 2 step is 1,970 at 1.820 (18,088
                ' − 16,118) and 2,627 at 2.730 (25,293 − 22,666). Group 3 sits 1,326 above group 2
                ' at 2.730 (26,619 − 25,293). DosasiHyo41 has "-" in row 1 of columns 7 and 10.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    DosasiHyo41(0, 0) = "1.820(a)"
                    DosasiHyo41(1, 0) = "105X240"
                    DosasiHyo41(2, 0) = "105X240"
                    ' 16,118 − 14,800 = 1,318 is the depth step from 1.5m to 2.0m at column 0,
                    ' smaller than the 1,568 from 1.0m to 1.5m. Loads grow with depth, but not by
                    ' equal amounts.
                    DosasiHyo41(3, 0) = "16,118"

                    DosasiHyo41(0, 1) = "2.730(b)"
                    DosasiHyo41(1, 1) = "105X360"
                    DosasiHyo41(2, 1) = "105X330"
                    ' 22,666 is only 94 above the 1.5m 等級２ slate load of 22,572 at this column.
                    ' The depth and grade data overlap, so a 2.0m 等級１ cell can sit barely above a
                    ' 1.5m 等級２ one.
                    DosasiHyo41(3, 1) = "22,666"


                    DosasiHyo41(0, 3) = "1.820(a)"
                    DosasiHyo41(1, 3) = "105X270"
                    DosasiHyo41(2, 3) = "105X240"
                    DosasiHyo41(3, 3) = "17,113"

                    DosasiHyo41(0, 4) = "2.730(b)"
                    DosasiHyo41(1, 4) = "105X360"
                    DosasiHyo41(2, 4) = "105X330"
                    DosasiHyo41(3, 4) = "23,993"


                    DosasiHyo41(0, 6) = "1.820(a)"
                    ' Columns 6 and 9 list 105X300 over 105X240. The 1.5m 等級２ slate body uses that
                    ' 1.820 pair only at column 9.
                    DosasiHyo41(1, 6) = "105X300"
                    DosasiHyo41(2, 6) = "105X240"
                    DosasiHyo41(3, 6) = "18,088"

                    DosasiHyo41(0, 7) = "2.730(b)"
                    DosasiHyo41(1, 7) = "-"
                    DosasiHyo41(2, 7) = "105X330"
                    DosasiHyo41(3, 7) = "25,293"


                    DosasiHyo41(0, 9) = "1.820(a)"
                    DosasiHyo41(1, 9) = "105X300"
                    DosasiHyo41(2, 9) = "105X240"
                    DosasiHyo41(3, 9) = "19,083"

                    DosasiHyo41(0, 10) = "2.730(b)"
                    DosasiHyo41(1, 10) = "-"
                    DosasiHyo41(2, 10) = "105X330"
                    DosasiHyo41(3, 10) = "26,619"


                    ' -----


                    DosasiHyo42(0, 0) = "1.820(a)"
                    DosasiHyo42(1, 0) = "120X210"
                    DosasiHyo42(2, 0) = "120X240"
                    DosasiHyo42(3, 0) = "16,118"

                    DosasiHyo42(0, 1) = "2.730(b)"
                    DosasiHyo42(1, 1) = "120X300"
                    DosasiHyo42(2, 1) = "120X300"
                    DosasiHyo42(3, 1) = "22,666"


                    DosasiHyo42(0, 3) = "1.820(a)"
                    DosasiHyo42(1, 3) = "120X240"
                    DosasiHyo42(2, 3) = "120X240"
                    DosasiHyo42(3, 3) = "17,113"

                    DosasiHyo42(0, 4) = "2.730(b)"
                    DosasiHyo42(1, 4) = "120X330"
                    DosasiHyo42(2, 4) = "120X300"
                    DosasiHyo42(3, 4) = "23,993"


                    DosasiHyo42(0, 6) = "1.820(a)"
                    DosasiHyo42(1, 6) = "120X240"
                    DosasiHyo42(2, 6) = "120X240"
                    DosasiHyo42(3, 6) = "18,088"

                    DosasiHyo42(0, 7) = "2.730(b)"
                    ' DosasiHyo42 here repeats the 1.5m 等級２ slate sizes in every cell except
                    ' column 7, which moves row 1 from 120X330 to 120X360.
                    DosasiHyo42(1, 7) = "120X360"
                    DosasiHyo42(2, 7) = "120X300"
                    DosasiHyo42(3, 7) = "25,293"


                    DosasiHyo42(0, 9) = "1.820(a)"
                    DosasiHyo42(1, 9) = "120X270"
                    DosasiHyo42(2, 9) = "120X240"
                    DosasiHyo42(3, 9) = "19,083"

                    DosasiHyo42(0, 10) = "2.730(b)"
                    DosasiHyo42(1, 10) = "120X360"
                    DosasiHyo42(2, 10) = "120X330"
                    DosasiHyo42(3, 10) = "26,619"


                Else

                    ' The group 0 to group 2 step is 2,115 at 1.820 (18,914 − 16,799) and 2,820 at
                    ' 2.730 (26,434 − 23,614). DosasiHyo41 has "-" in row 1 of columns 4, 7 and
                    ' 10.
                    DosasiHyo41(0, 0) = "1.820(a)"
                    ' The DosasiHyo41 sizes of this body equal those of the 1.5m 等級２ body for the
                    ' other roofs, cell for cell. Only the loads differ, by 80 at column 0 (16,799
                    ' − 16,719).
                    DosasiHyo41(1, 0) = "105X270"
                    DosasiHyo41(2, 0) = "105X240"
                    DosasiHyo41(3, 0) = "16,799"

                    DosasiHyo41(0, 1) = "2.730(b)"
                    DosasiHyo41(1, 1) = "105X360"
                    DosasiHyo41(2, 1) = "105X330"
                    ' At 2.730 this roof adds 948 here (23,614 − 22,666), against 681 at 1.820 in
                    ' column 0.
                    DosasiHyo41(3, 1) = "23,614"

                    DosasiHyo41(0, 3) = "1.820(a)"
                    DosasiHyo41(1, 3) = "105X270"
                    DosasiHyo41(2, 3) = "105X240"
                    DosasiHyo41(3, 3) = "17,794"

                    DosasiHyo41(0, 4) = "2.730(b)"
                    DosasiHyo41(1, 4) = "-"
                    DosasiHyo41(2, 4) = "105X330"
                    DosasiHyo41(3, 4) = "24,941"

                    DosasiHyo41(0, 6) = "1.820(a)"
                    DosasiHyo41(1, 6) = "105X300"
                    DosasiHyo41(2, 6) = "105X240"
                    DosasiHyo41(3, 6) = "18,914"

                    DosasiHyo41(0, 7) = "2.730(b)"
                    DosasiHyo41(1, 7) = "-"
                    DosasiHyo41(2, 7) = "105X330"
                    DosasiHyo41(3, 7) = "26,434"

                    DosasiHyo41(0, 9) = "1.820(a)"
                    DosasiHyo41(1, 9) = "105X300"
                    DosasiHyo41(2, 9) = "105X270"
                    DosasiHyo41(3, 9) = "19,909"

                    DosasiHyo41(0, 10) = "2.730(b)"
                    DosasiHyo41(1, 10) = "-"
                    DosasiHyo41(2, 10) = "105X330"
                    DosasiHyo41(3, 10) = "27,761"

                    ' -----


                    DosasiHyo42(0, 0) = "1.820(a)"
                    DosasiHyo42(1, 0) = "120X240"
                    DosasiHyo42(2, 0) = "120X240"
                    DosasiHyo42(3, 0) = "16,799"

                    DosasiHyo42(0, 1) = "2.730(b)"
                    DosasiHyo42(1, 1) = "120X330"
                    DosasiHyo42(2, 1) = "120X300"
                    DosasiHyo42(3, 1) = "23,614"

                    DosasiHyo42(0, 3) = "1.820(a)"
                    DosasiHyo42(1, 3) = "120X240"
                    DosasiHyo42(2, 3) = "120X240"
                    DosasiHyo42(3, 3) = "17,794"

                    DosasiHyo42(0, 4) = "2.730(b)"
                    DosasiHyo42(1, 4) = "120X330"
                    DosasiHyo42(2, 4) = "120X300"
                    DosasiHyo42(3, 4) = "24,941"

                    DosasiHyo42(0, 6) = "1.820(a)"
                    DosasiHyo42(1, 6) = "120X270"
                    DosasiHyo42(2, 6) = "120X240"
                    DosasiHyo42(3, 6) = "18,914"

                    DosasiHyo42(0, 7) = "2.730(b)"
                    DosasiHyo42(1, 7) = "120X360"
                    DosasiHyo42(2, 7) = "120X330"
                    DosasiHyo42(3, 7) = "26,434"

                    DosasiHyo42(0, 9) = "1.820(a)"
                    DosasiHyo42(1, 9) = "120X270"
                    ' Row 2 of column 9, 120X270, is the one size in which this DosasiHyo42
                    ' differs from the 1.5m 等級２ body for the other roofs, which lists 120X240
                    ' there.
                    DosasiHyo42(2, 9) = "120X270"
                    DosasiHyo42(3, 9) = "19,909"

                    DosasiHyo42(0, 10) = "2.730(b)"
                    DosasiHyo42(1, 10) = "120X360"
                    DosasiHyo42(2, 10) = "120X330"
                    DosasiHyo42(3, 10) = "27,761"
                End If

            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級２" Then

                ' For 2.0m 等級２ with 石綿ｽﾚｰﾄ葺, the group 0 to group 2 step is 2,290 at 1.820 (19,886
                ' − 17,596) and 3,054 at 2.730 (27,778 − 24,724). Every 2.730 column of
                ' DosasiHyo41 has "-" in row 1. DosasiHyo42 also has "-" in row 1 at columns 7 and
                ' 10, its first "-" outside the 一般地 data.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    DosasiHyo41(0, 0) = "1.820(a)"
                    DosasiHyo41(1, 0) = "105X270"
                    DosasiHyo41(2, 0) = "105X240"
                    ' 17,596 − 16,118 = 1,478 is the grade step at 2.0m, the largest of the three
                    ' depths. The slate figures in group 0 are 844 at 1.0m and 1,202 at 1.5m.
                    DosasiHyo41(3, 0) = "17,596"

                    DosasiHyo41(0, 1) = "2.730(b)"
                    DosasiHyo41(1, 1) = "-"
                    DosasiHyo41(2, 1) = "105X330"
                    DosasiHyo41(3, 1) = "24,724"


                    DosasiHyo41(0, 3) = "1.820(a)"
                    ' Row 1 at 1.820 deepens group by group in this body: 105X270, 105X300, then
                    ' 105X330 in groups 2 and 3.
                    DosasiHyo41(1, 3) = "105X300"
                    DosasiHyo41(2, 3) = "105X240"
                    DosasiHyo41(3, 3) = "18,591"

                    DosasiHyo41(0, 4) = "2.730(b)"
                    DosasiHyo41(1, 4) = "-"
                    DosasiHyo41(2, 4) = "105X330"
                    DosasiHyo41(3, 4) = "26,051"


                    DosasiHyo41(0, 6) = "1.820(a)"
                    ' 105X330 over 105X270 at columns 6 and 9 is the deepest 1.820 pair in
                    ' DosasiHyo41 anywhere in the method. Row 1 at 1.820 reaches 330 only in the
                    ' 2.0m 等級２ bodies.
                    DosasiHyo41(1, 6) = "105X330"
                    DosasiHyo41(2, 6) = "105X270"
                    DosasiHyo41(3, 6) = "19,886"

                    DosasiHyo41(0, 7) = "2.730(b)"
                    DosasiHyo41(1, 7) = "-"
                    DosasiHyo41(2, 7) = "105X330"
                    DosasiHyo41(3, 7) = "27,778"


                    DosasiHyo41(0, 9) = "1.820(a)"
                    DosasiHyo41(1, 9) = "105X330"
                    DosasiHyo41(2, 9) = "105X270"
                    DosasiHyo41(3, 9) = "20,881"

                    DosasiHyo41(0, 10) = "2.730(b)"
                    DosasiHyo41(1, 10) = "-"
                    DosasiHyo41(2, 10) = "105X330"
                    ' 29,104 − 24,724 = 4,380 is the 3,054 step to group 2 plus the 1,326 step to
                    ' group 3.
                    DosasiHyo41(3, 10) = "29,104"


                    ' ----


                    DosasiHyo42(0, 0) = "1.820(a)"
                    DosasiHyo42(1, 0) = "120X240"
                    DosasiHyo42(2, 0) = "120X240"
                    DosasiHyo42(3, 0) = "17,596"

                    DosasiHyo42(0, 1) = "2.730(b)"
                    DosasiHyo42(1, 1) = "120X330"
                    DosasiHyo42(2, 1) = "120X300"
                    DosasiHyo42(3, 1) = "24,724"


                    DosasiHyo42(0, 3) = "1.820(a)"
                    DosasiHyo42(1, 3) = "120X270"
                    DosasiHyo42(2, 3) = "120X240"
                    DosasiHyo42(3, 3) = "18,591"

                    DosasiHyo42(0, 4) = "2.730(b)"
                    ' In this body DosasiHyo42 lists 120X360 over 120X330 at column 4, which
                    ' carries 26,051. Columns 7 and 10 carry the heavier 27,778 and 29,104 and
                    ' have "-" in row 1.
                    DosasiHyo42(1, 4) = "120X360"
                    DosasiHyo42(2, 4) = "120X330"
                    DosasiHyo42(3, 4) = "26,051"


                    DosasiHyo42(0, 6) = "1.820(a)"
                    DosasiHyo42(1, 6) = "120X270"
                    DosasiHyo42(2, 6) = "120X240"
                    DosasiHyo42(3, 6) = "19,886"

                    DosasiHyo42(0, 7) = "2.730(b)"
                    DosasiHyo42(1, 7) = "-"
                    DosasiHyo42(2, 7) = "120X330"
                    DosasiHyo42(3, 7) = "27,778"


                    DosasiHyo42(0, 9) = "1.820(a)"
                    DosasiHyo42(1, 9) = "120X300"
                    DosasiHyo42(2, 9) = "120X240"
                    DosasiHyo42(3, 9) = "20,881"

                    DosasiHyo42(0, 10) = "2.730(b)"
                    DosasiHyo42(1, 10) = "-"
                    DosasiHyo42(2, 10) = "120X330"
                    DosasiHyo42(3, 10) = "29,104"
                Else

                    ' The group 0 to group 2 step is 2,435 at 1.820 (20,711 − 18,276) and 3,247 at
                    ' 2.730 (28,920 − 25,673). The "-" cells fall where they do for 石綿ｽﾚｰﾄ葺 at
                    ' this depth and grade.
                    DosasiHyo41(0, 0) = "1.820(a)"
                    DosasiHyo41(1, 0) = "105X300"
                    DosasiHyo41(2, 0) = "105X240"
                    ' 18,276 − 17,596 = 680 is what this roof adds at 2.0m 等級２, one less than the
                    ' 681 at 2.0m 等級１.
                    DosasiHyo41(3, 0) = "18,276"

                    DosasiHyo41(0, 1) = "2.730(b)"
                    DosasiHyo41(1, 1) = "-"
                    DosasiHyo41(2, 1) = "105X330"
                    DosasiHyo41(3, 1) = "25,673"

                    DosasiHyo41(0, 3) = "1.820(a)"
                    DosasiHyo41(1, 3) = "105X300"
                    DosasiHyo41(2, 3) = "105X240"
                    DosasiHyo41(3, 3) = "19,271"

                    DosasiHyo41(0, 4) = "2.730(b)"
                    DosasiHyo41(1, 4) = "-"
                    DosasiHyo41(2, 4) = "105X330"
                    DosasiHyo41(3, 4) = "27,000"

                    DosasiHyo41(0, 6) = "1.820(a)"
                    DosasiHyo41(1, 6) = "105X330"
                    DosasiHyo41(2, 6) = "105X270"
                    DosasiHyo41(3, 6) = "20,711"

                    DosasiHyo41(0, 7) = "2.730(b)"
                    DosasiHyo41(1, 7) = "-"
                    DosasiHyo41(2, 7) = "105X330"
                    DosasiHyo41(3, 7) = "28,920"

                    DosasiHyo41(0, 9) = "1.820(a)"
                    DosasiHyo41(1, 9) = "105X330"
                    DosasiHyo41(2, 9) = "105X270"
                    DosasiHyo41(3, 9) = "21,706"

                    DosasiHyo41(0, 10) = "2.730(b)"
                    DosasiHyo41(1, 10) = "-"
                    DosasiHyo41(2, 10) = "105X360"
                    ' 30,246 is the largest load written anywhere in the method. The other half
                    ' writes the same figure at the same cell.
                    DosasiHyo41(3, 10) = "30,246"

                    ' -------

                    DosasiHyo42(0, 0) = "1.820(a)"
                    DosasiHyo42(1, 0) = "120X240"
                    DosasiHyo42(2, 0) = "120X240"
                    DosasiHyo42(3, 0) = "18,276"

                    DosasiHyo42(0, 1) = "2.730(b)"
                    ' DosasiHyo42 here differs from the slate body of this depth and grade only in
                    ' columns 1 and 6. Column 1 has 120X360 over 120X330 against 120X330 over
                    ' 120X300, and column 6 has 120X300 against 120X270 in row 1.
                    DosasiHyo42(1, 1) = "120X360"
                    DosasiHyo42(2, 1) = "120X330"
                    DosasiHyo42(3, 1) = "25,673"


                    DosasiHyo42(0, 3) = "1.820(a)"
                    DosasiHyo42(1, 3) = "120X270"
                    DosasiHyo42(2, 3) = "120X240"
                    DosasiHyo42(3, 3) = "19,271"

                    DosasiHyo42(0, 4) = "2.730(b)"
                    DosasiHyo42(1, 4) = "120X360"
                    DosasiHyo42(2, 4) = "120X330"
                    DosasiHyo42(3, 4) = "27,000"


                    DosasiHyo42(0, 6) = "1.820(a)"
                    DosasiHyo42(1, 6) = "120X300"
                    DosasiHyo42(2, 6) = "120X240"
                    DosasiHyo42(3, 6) = "20,711"

                    DosasiHyo42(0, 7) = "2.730(b)"
                    DosasiHyo42(1, 7) = "-"
                    DosasiHyo42(2, 7) = "120X330"
                    DosasiHyo42(3, 7) = "28,920"


                    DosasiHyo42(0, 9) = "1.820(a)"
                    DosasiHyo42(1, 9) = "120X300"
                    DosasiHyo42(2, 9) = "120X240"
                    DosasiHyo42(3, 9) = "21,706"

                    DosasiHyo42(0, 10) = "2.730(b)"
                    DosasiHyo42(1, 10) = "-"
                    DosasiHyo42(2, 10) = "120X330"
                    DosasiHyo42(3, 10) = "30,246"

                End If
            End If

        Else

            ' 多雪区域
            If ChiikiMokuzai = "一般地" Then

                ' This roof has the same labels and loads as in the JAS 一般地 data, including the
                ' four 3.640 columns, so the steps noted there hold here. Sizes differ in places;
                ' for example, column 1 row 1 is 105X270 here against 105X240 there.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    DosasiHyo41(0, 0) = "1.820(a)"
                    ' Row 1 here is 105X210 where the JAS body lists 105X180. No size with a 180
                    ' depth appears anywhere in this half, in either table.
                    DosasiHyo41(1, 0) = "105X210"
                    DosasiHyo41(2, 0) = "105X210"
                    DosasiHyo41(3, 0) = "9,275"

                    DosasiHyo41(0, 1) = "2.730(b)"
                    DosasiHyo41(1, 1) = "105X270"
                    DosasiHyo41(2, 1) = "105X270"
                    DosasiHyo41(3, 1) = "13,201"


                    DosasiHyo41(0, 2) = "3.640(c)(d)"
                    DosasiHyo41(1, 2) = "105X360"
                    DosasiHyo41(2, 2) = "-"
                    DosasiHyo41(3, 2) = "18,550"


                    DosasiHyo41(0, 3) = "1.820(a)"
                    DosasiHyo41(1, 3) = "105X210"
                    DosasiHyo41(2, 3) = "105X210"
                    DosasiHyo41(3, 3) = "10,270"

                    DosasiHyo41(0, 4) = "2.730(b)"
                    DosasiHyo41(1, 4) = "105X270"
                    DosasiHyo41(2, 4) = "105X300"
                    DosasiHyo41(3, 4) = "14,528"


                    DosasiHyo41(0, 5) = "3.640(c)(d)"
                    DosasiHyo41(1, 5) = "-"
                    DosasiHyo41(2, 5) = "-"
                    DosasiHyo41(3, 5) = "20,540"

                    DosasiHyo41(0, 6) = "1.820(a)"
                    DosasiHyo41(1, 6) = "105X210"
                    DosasiHyo41(2, 6) = "105X210"
                    DosasiHyo41(3, 6) = "9,650"

                    DosasiHyo41(0, 7) = "2.730(b)"
                    DosasiHyo41(1, 7) = "105X270"
                    DosasiHyo41(2, 7) = "105X300"
                    DosasiHyo41(3, 7) = "13,701"


                    DosasiHyo41(0, 8) = "3.640(c)(d)"
                    DosasiHyo41(1, 8) = "105X360"
                    DosasiHyo41(2, 8) = "-"
                    DosasiHyo41(3, 8) = "19,300"


                    DosasiHyo41(0, 9) = "1.820(a)"
                    ' Column 9 reads 105X240 over 105X210, against 105X210 twice in the JAS body.
                    ' Columns 0, 1 and 9 are the only DosasiHyo41 cells where the halves differ in
                    ' this roof's data.
                    DosasiHyo41(1, 9) = "105X240"
                    DosasiHyo41(2, 9) = "105X210"
                    DosasiHyo41(3, 9) = "10,645"

                    DosasiHyo41(0, 10) = "2.730(b)"
                    DosasiHyo41(1, 10) = "105X300"
                    DosasiHyo41(2, 10) = "105X300"
                    DosasiHyo41(3, 10) = "15,028"


                    DosasiHyo41(0, 11) = "3.640(c)(d)"
                    DosasiHyo41(1, 11) = "-"
                    DosasiHyo41(2, 11) = "-"
                    DosasiHyo41(3, 11) = "21,290"


                    ' ****************************************
                    DosasiHyo42(0, 0) = "1.820(a)"
                    ' Here DosasiHyo42 lists 120X210 twice at every 1.820 column, where the JAS
                    ' body starts columns 0, 3 and 6 at 120X180.
                    DosasiHyo42(1, 0) = "120X210"
                    DosasiHyo42(2, 0) = "120X210"
                    DosasiHyo42(3, 0) = "9,275"

                    DosasiHyo42(0, 1) = "2.730(b)"
                    DosasiHyo42(1, 1) = "120X240"
                    DosasiHyo42(2, 1) = "120X270"
                    DosasiHyo42(3, 1) = "13,201"


                    ' The 3.640 cells of DosasiHyo42 match the JAS body in all four groups:
                    ' 120X330 over 120X360 in the first three and 120X360 over "-" in the last.
                    DosasiHyo42(0, 2) = "3.640(c)(d)"
                    DosasiHyo42(1, 2) = "120X330"
                    DosasiHyo42(2, 2) = "120X360"
                    DosasiHyo42(3, 2) = "18,550"


                    DosasiHyo42(0, 3) = "1.820(a)"
                    DosasiHyo42(1, 3) = "120X210"
                    DosasiHyo42(2, 3) = "120X210"
                    DosasiHyo42(3, 3) = "10,270"

                    DosasiHyo42(0, 4) = "2.730(b)"
                    ' Columns 4, 7 and 10 of DosasiHyo42 list 120X270 twice, against 120X240 over
                    ' 120X270 in the JAS body. Column 1 keeps the JAS pair.
                    DosasiHyo42(1, 4) = "120X270"
                    DosasiHyo42(2, 4) = "120X270"
                    DosasiHyo42(3, 4) = "14,528"


                    DosasiHyo42(0, 5) = "3.640(c)(d)"
                    DosasiHyo42(1, 5) = "120X330"
                    DosasiHyo42(2, 5) = "120X360"
                    DosasiHyo42(3, 5) = "20,540"

                    DosasiHyo42(0, 6) = "1.820(a)"
                    DosasiHyo42(1, 6) = "120X210"
                    DosasiHyo42(2, 6) = "120X210"
                    DosasiHyo42(3, 6) = "9,650"

                    DosasiHyo42(0, 7) = "2.730(b)"
                    DosasiHyo42(1, 7) = "120X270"
                    DosasiHyo42(2, 7) = "120X270"
                    DosasiHyo42(3, 7) = "13,701"

                    DosasiHyo42(0, 8) = "3.640(c)(d)"
                    DosasiHyo42(1, 8) = "120X330"
                    DosasiHyo42(2, 8) = "120X360"
                    DosasiHyo42(3, 8) = "19,300"


                    DosasiHyo42(0, 9) = "1.820(a)"
                    DosasiHyo42(1, 9) = "120X210"
                    DosasiHyo42(2, 9) = "120X210"
                    DosasiHyo42(3, 9) = "10,645"

                    DosasiHyo42(0, 10) = "2.730(b)"
                    DosasiHyo42(1, 10) = "120X270"
                    DosasiHyo42(2, 10) = "120X270"
                    DosasiHyo42(3, 10) = "15,028"


                    DosasiHyo42(0, 11) = "3.640(c)(d)"
                    DosasiHyo42(1, 11) = "120X360"
                    DosasiHyo42(2, 11) = "-"
                    DosasiHyo42(3, 11) = "21,290"


                Else

                    ' Loads match the JAS branch for the other roofs, and columns 2, 5, 8 and 11
                    ' again stay as cleared. Sizes differ in places; for example, column 3 row 1
                    ' is 105X240 here against 105X210 there.
                    DosasiHyo41(0, 0) = "1.820(a)"
                    DosasiHyo41(1, 0) = "105X210"
                    DosasiHyo41(2, 0) = "105X210"
                    DosasiHyo41(3, 0) = "10,138"

                    DosasiHyo41(0, 1) = "2.730(b)"
                    DosasiHyo41(1, 1) = "105X270"
                    DosasiHyo41(2, 1) = "105X300"
                    DosasiHyo41(3, 1) = "14,423"


                    DosasiHyo41(0, 3) = "1.820(a)"
                    DosasiHyo41(1, 3) = "105X240"
                    DosasiHyo41(2, 3) = "105X210"
                    DosasiHyo41(3, 3) = "11,133"

                    DosasiHyo41(0, 4) = "2.730(b)"
                    DosasiHyo41(1, 4) = "105X300"
                    DosasiHyo41(2, 4) = "105X300"
                    DosasiHyo41(3, 4) = "15,750"


                    DosasiHyo41(0, 6) = "1.820(a)"
                    ' Column 6 also reads 105X240 over 105X210, against 105X210 twice in the JAS
                    ' body. Columns 3 and 6 are the only DosasiHyo41 cells where the halves differ
                    ' for this roof.
                    DosasiHyo41(1, 6) = "105X240"
                    DosasiHyo41(2, 6) = "105X210"
                    DosasiHyo41(3, 6) = "10,658"

                    DosasiHyo41(0, 7) = "2.730(b)"
                    DosasiHyo41(1, 7) = "105X300"
                    DosasiHyo41(2, 7) = "105X300"
                    DosasiHyo41(3, 7) = "15,116"


                    DosasiHyo41(0, 9) = "1.820(a)"
                    DosasiHyo41(1, 9) = "105X240"
                    DosasiHyo41(2, 9) = "105X240"
                    DosasiHyo41(3, 9) = "11,653"

                    DosasiHyo41(0, 10) = "2.730(b)"
                    DosasiHyo41(1, 10) = "105X300"
                    DosasiHyo41(2, 10) = "105X300"
                    DosasiHyo41(3, 10) = "16,443"


                    ' *****************************
                    DosasiHyo42(0, 0) = "1.820(a)"
                    ' DosasiHyo42 differs from the JAS body at columns 0, 1, 6 and 7. This half
                    ' lists 120X210 twice and 120X270 twice there, against 120X180 over 120X210
                    ' and 120X240 over 120X270.
                    DosasiHyo42(1, 0) = "120X210"
                    DosasiHyo42(2, 0) = "120X210"
                    DosasiHyo42(3, 0) = "10,138"

                    DosasiHyo42(0, 1) = "2.730(b)"
                    DosasiHyo42(1, 1) = "120X270"
                    DosasiHyo42(2, 1) = "120X270"
                    DosasiHyo42(3, 1) = "14,423"


                    DosasiHyo42(0, 3) = "1.820(a)"
                    DosasiHyo42(1, 3) = "120X210"
                    DosasiHyo42(2, 3) = "120X210"
                    DosasiHyo42(3, 3) = "11,133"

                    DosasiHyo42(0, 4) = "2.730(b)"
                    DosasiHyo42(1, 4) = "120X270"
                    DosasiHyo42(2, 4) = "120X270"
                    DosasiHyo42(3, 4) = "15,750"


                    DosasiHyo42(0, 6) = "1.820(a)"
                    DosasiHyo42(1, 6) = "120X210"
                    DosasiHyo42(2, 6) = "120X210"
                    DosasiHyo42(3, 6) = "10,658"

                    DosasiHyo42(0, 7) = "2.730(b)"
                    DosasiHyo42(1, 7) = "120X270"
                    DosasiHyo42(2, 7) = "120X270"
                    DosasiHyo42(3, 7) = "15,116"


                    DosasiHyo42(0, 9) = "1.820(a)"
                    DosasiHyo42(1, 9) = "120X210"
                    DosasiHyo42(2, 9) = "120X210"
                    DosasiHyo42(3, 9) = "11,653"

                    DosasiHyo42(0, 10) = "2.730(b)"
                    DosasiHyo42(1, 10) = "120X270"
                    DosasiHyo42(2, 10) = "120X300"
                    DosasiHyo42(3, 10) = "16,443"


                End If

            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級１" Then


                ' Loads match the JAS 1.0m 等級１ data for 石綿ｽﾚｰﾄ葺. Column 3 row 1 reads 105X240 here
                ' against 105X210 there.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    DosasiHyo41(0, 0) = "1.820(a)"
                    DosasiHyo41(1, 0) = "105X210"
                    DosasiHyo41(2, 0) = "105X210"
                    DosasiHyo41(3, 0) = "13,232"

                    DosasiHyo41(0, 1) = "2.730(b)"
                    DosasiHyo41(1, 1) = "105X270"
                    DosasiHyo41(2, 1) = "105X300"
                    DosasiHyo41(3, 1) = "18,735"


                    DosasiHyo41(0, 3) = "1.820(a)"
                    DosasiHyo41(1, 3) = "105X240"
                    DosasiHyo41(2, 3) = "105X240"
                    DosasiHyo41(3, 3) = "14,227"

                    DosasiHyo41(0, 4) = "2.730(b)"
                    DosasiHyo41(1, 4) = "105X300"
                    DosasiHyo41(2, 4) = "105X300"
                    DosasiHyo41(3, 4) = "20,062"


                    DosasiHyo41(0, 6) = "1.820(a)"
                    ' Column 6 row 1 likewise reads 105X240, against 105X210 in the JAS body.
                    ' Columns 3 and 6 are the only DosasiHyo41 differences here.
                    DosasiHyo41(1, 6) = "105X240"
                    DosasiHyo41(2, 6) = "105X240"
                    DosasiHyo41(3, 6) = "14,407"

                    DosasiHyo41(0, 7) = "2.730(b)"
                    DosasiHyo41(1, 7) = "105X300"
                    DosasiHyo41(2, 7) = "105X300"
                    DosasiHyo41(3, 7) = "20,302"


                    DosasiHyo41(0, 9) = "1.820(a)"
                    DosasiHyo41(1, 9) = "105X240"
                    DosasiHyo41(2, 9) = "105X240"
                    DosasiHyo41(3, 9) = "15,402"

                    DosasiHyo41(0, 10) = "2.730(b)"
                    DosasiHyo41(1, 10) = "105X330"
                    DosasiHyo41(2, 10) = "105X300"
                    DosasiHyo41(3, 10) = "21,629"


                    DosasiHyo42(0, 0) = "1.820(a)"
                    ' DosasiHyo42 here has none of the JAS body's 120X180. Column 0 lists 120X210
                    ' twice, and column 1 lists 120X270 twice against 120X240 over 120X270.
                    DosasiHyo42(1, 0) = "120X210"
                    DosasiHyo42(2, 0) = "120X210"
                    DosasiHyo42(3, 0) = "13,232"

                    DosasiHyo42(0, 1) = "2.730(b)"
                    DosasiHyo42(1, 1) = "120X270"
                    DosasiHyo42(2, 1) = "120X270"
                    DosasiHyo42(3, 1) = "18,735"


                    DosasiHyo42(0, 3) = "1.820(a)"
                    DosasiHyo42(1, 3) = "120X210"
                    DosasiHyo42(2, 3) = "120X210"
                    DosasiHyo42(3, 3) = "14,227"

                    DosasiHyo42(0, 4) = "2.730(b)"
                    DosasiHyo42(1, 4) = "120X270"
                    DosasiHyo42(2, 4) = "120X300"
                    DosasiHyo42(3, 4) = "20,062"


                    DosasiHyo42(0, 6) = "1.820(a)"
                    DosasiHyo42(1, 6) = "120X210"
                    DosasiHyo42(2, 6) = "120X210"
                    DosasiHyo42(3, 6) = "14,407"

                    DosasiHyo42(0, 7) = "2.730(b)"
                    DosasiHyo42(1, 7) = "120X270"
                    DosasiHyo42(2, 7) = "120X300"
                    DosasiHyo42(3, 7) = "20,302"


                    DosasiHyo42(0, 9) = "1.820(a)"
                    ' Columns 9 and 10 run deeper than in the JAS body, with 120X240 over 120X210
                    ' and 120X300 twice. The JAS body has 120X210 twice and 120X270 over 120X300.
                    DosasiHyo42(1, 9) = "120X240"
                    DosasiHyo42(2, 9) = "120X210"
                    DosasiHyo42(3, 9) = "15,402"

                    DosasiHyo42(0, 10) = "2.730(b)"
                    DosasiHyo42(1, 10) = "120X300"
                    DosasiHyo42(2, 10) = "120X300"
                    DosasiHyo42(3, 10) = "21,629"


                Else

                    ' Loads match the JAS branch for the other roofs at 1.0m 等級１. Column 0 row 1
                    ' reads 105X240 here against 105X210 there.
                    DosasiHyo41(0, 0) = "1.820(a)"
                    DosasiHyo41(1, 0) = "105X240"
                    DosasiHyo41(2, 0) = "105X240"
                    DosasiHyo41(3, 0) = "14,003"

                    DosasiHyo41(0, 1) = "2.730(b)"
                    DosasiHyo41(1, 1) = "105X300"
                    DosasiHyo41(2, 1) = "105X300"
                    DosasiHyo41(3, 1) = "19,821"


                    DosasiHyo41(0, 3) = "1.820(a)"
                    ' Column 3 row 1 is also 105X240, against 105X210 in the JAS body, so row 1 at
                    ' 1.820 reads 105X240 in all four groups here.
                    DosasiHyo41(1, 3) = "105X240"
                    DosasiHyo41(2, 3) = "105X240"
                    DosasiHyo41(3, 3) = "14,998"

                    DosasiHyo41(0, 4) = "2.730(b)"
                    DosasiHyo41(1, 4) = "105X300"
                    DosasiHyo41(2, 4) = "105X300"
                    DosasiHyo41(3, 4) = "21,147"


                    DosasiHyo41(0, 6) = "1.820(a)"
                    DosasiHyo41(1, 6) = "105X240"
                    DosasiHyo41(2, 6) = "105X240"
                    DosasiHyo41(3, 6) = "15,323"

                    DosasiHyo41(0, 7) = "2.730(b)"
                    DosasiHyo41(1, 7) = "105X330"
                    DosasiHyo41(2, 7) = "105X300"
                    DosasiHyo41(3, 7) = "21,581"


                    DosasiHyo41(0, 9) = "1.820(a)"
                    DosasiHyo41(1, 9) = "105X240"
                    DosasiHyo41(2, 9) = "105X240"
                    DosasiHyo41(3, 9) = "16,318"

                    DosasiHyo41(0, 10) = "2.730(b)"
                    DosasiHyo41(1, 10) = "105X330"
                    DosasiHyo41(2, 10) = "105X330"
                    DosasiHyo41(3, 10) = "22,907"


                    ' *******************


                    DosasiHyo42(0, 0) = "1.820(a)"
                    DosasiHyo42(1, 0) = "120X210"
                    DosasiHyo42(2, 0) = "120X210"
                    DosasiHyo42(3, 0) = "14,003"

                    DosasiHyo42(0, 1) = "2.730(b)"
                    DosasiHyo42(1, 1) = "120X270"
                    DosasiHyo42(2, 1) = "120X300"
                    DosasiHyo42(3, 1) = "19,821"


                    DosasiHyo42(0, 3) = "1.820(a)"
                    DosasiHyo42(1, 3) = "120X210"
                    DosasiHyo42(2, 3) = "120X210"
                    DosasiHyo42(3, 3) = "14,998"

                    DosasiHyo42(0, 4) = "2.730(b)"
                    DosasiHyo42(1, 4) = "120X270"
                    DosasiHyo42(2, 4) = "120X300"
                    DosasiHyo42(3, 4) = "21,147"


                    DosasiHyo42(0, 6) = "1.820(a)"
                    ' DosasiHyo42 differs from the JAS body at columns 6, 7 and 9. This half has
                    ' 120X240 over 120X210, 120X300 twice and 120X240 twice. The JAS body has
                    ' 120X210 twice, 120X270 over 120X300 and 120X210 over 120X240.
                    DosasiHyo42(1, 6) = "120X240"
                    DosasiHyo42(2, 6) = "120X210"
                    DosasiHyo42(3, 6) = "15,323"

                    DosasiHyo42(0, 7) = "2.730(b)"
                    DosasiHyo42(1, 7) = "120X300"
                    DosasiHyo42(2, 7) = "120X300"
                    DosasiHyo42(3, 7) = "21,581"


                    DosasiHyo42(0, 9) = "1.820(a)"
                    DosasiHyo42(1, 9) = "120X240"
                    DosasiHyo42(2, 9) = "120X240"
                    DosasiHyo42(3, 9) = "16,318"

                    DosasiHyo42(0, 10) = "2.730(b)"
                    DosasiHyo42(1, 10) = "120X300"
                    DosasiHyo42(2, 10) = "120X300"
                    DosasiHyo42(3, 10) = "22,907"


                End If


            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級２" Then


                ' Loads match the JAS 1.0m 等級２ data for 石綿ｽﾚｰﾄ葺. Column 0 row 1 reads 105X240 here
                ' against 105X210 there.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    DosasiHyo41(0, 0) = "1.820(a)"
                    DosasiHyo41(1, 0) = "105X240"
                    DosasiHyo41(2, 0) = "105X240"
                    DosasiHyo41(3, 0) = "14,076"

                    DosasiHyo41(0, 1) = "2.730(b)"
                    DosasiHyo41(1, 1) = "105X300"
                    DosasiHyo41(2, 1) = "105X300"
                    DosasiHyo41(3, 1) = "19,921"


                    DosasiHyo41(0, 3) = "1.820(a)"
                    DosasiHyo41(1, 3) = "105X240"
                    DosasiHyo41(2, 3) = "105X240"
                    DosasiHyo41(3, 3) = "15,071"

                    DosasiHyo41(0, 4) = "2.730(b)"
                    DosasiHyo41(1, 4) = "105X330"
                    DosasiHyo41(2, 4) = "105X300"
                    DosasiHyo41(3, 4) = "21,248"


                    DosasiHyo41(0, 6) = "1.820(a)"
                    DosasiHyo41(1, 6) = "105X240"
                    DosasiHyo41(2, 6) = "105X240"
                    DosasiHyo41(3, 6) = "15,411"

                    DosasiHyo41(0, 7) = "2.730(b)"
                    DosasiHyo41(1, 7) = "105X330"
                    DosasiHyo41(2, 7) = "105X300"
                    DosasiHyo41(3, 7) = "21,701"


                    DosasiHyo41(0, 9) = "1.820(a)"
                    ' Column 9 reads 105X270 over 105X240, against 105X240 twice in the JAS body.
                    ' Together with column 0, these are the only DosasiHyo41 differences.
                    DosasiHyo41(1, 9) = "105X270"
                    DosasiHyo41(2, 9) = "105X240"
                    DosasiHyo41(3, 9) = "16,406"

                    DosasiHyo41(0, 10) = "2.730(b)"
                    DosasiHyo41(1, 10) = "105X360"
                    DosasiHyo41(2, 10) = "105X330"
                    DosasiHyo41(3, 10) = "23,028"


                    DosasiHyo42(0, 0) = "1.820(a)"
                    DosasiHyo42(1, 0) = "120X210"
                    DosasiHyo42(2, 0) = "120X210"
                    DosasiHyo42(3, 0) = "14,076"

                    DosasiHyo42(0, 1) = "2.730(b)"
                    DosasiHyo42(1, 1) = "120X270"
                    DosasiHyo42(2, 1) = "120X300"
                    DosasiHyo42(3, 1) = "19,921"


                    DosasiHyo42(0, 3) = "1.820(a)"
                    ' DosasiHyo42 differs from the JAS body at columns 3, 6 and 9. Column 3 has
                    ' 120X240 over 120X210, and columns 6 and 9 both have 120X240 twice. The JAS
                    ' body has 120X210 twice and 120X210 over 120X240.
                    DosasiHyo42(1, 3) = "120X240"
                    DosasiHyo42(2, 3) = "120X210"
                    DosasiHyo42(3, 3) = "15,071"

                    DosasiHyo42(0, 4) = "2.730(b)"
                    DosasiHyo42(1, 4) = "120X270"
                    DosasiHyo42(2, 4) = "120X300"
                    DosasiHyo42(3, 4) = "21,248"


                    DosasiHyo42(0, 6) = "1.820(a)"
                    DosasiHyo42(1, 6) = "120X240"
                    DosasiHyo42(2, 6) = "120X240"
                    DosasiHyo42(3, 6) = "15,411"

                    DosasiHyo42(0, 7) = "2.730(b)"
                    DosasiHyo42(1, 7) = "120X300"
                    DosasiHyo42(2, 7) = "120X300"
                    DosasiHyo42(3, 7) = "21,701"


                    DosasiHyo42(0, 9) = "1.820(a)"
                    DosasiHyo42(1, 9) = "120X240"
                    DosasiHyo42(2, 9) = "120X240"
                    DosasiHyo42(3, 9) = "16,406"

                    DosasiHyo42(0, 10) = "2.730(b)"
                    DosasiHyo42(1, 10) = "120X300"
                    DosasiHyo42(2, 10) = "120X300"
                    DosasiHyo42(3, 10) = "23,028"

                Else

                    ' DosasiHyo41 here equals the JAS data cell for cell. DosasiHyo42 differs in
                    ' places; for example, column 3 row 1 is 120X240 here against 120X210 there.
                    DosasiHyo41(0, 0) = "1.820(a)"
                    DosasiHyo41(1, 0) = "105X240"
                    DosasiHyo41(2, 0) = "105X240"
                    DosasiHyo41(3, 0) = "14,847"

                    DosasiHyo41(0, 1) = "2.730(b)"
                    DosasiHyo41(1, 1) = "105X300"
                    DosasiHyo41(2, 1) = "105X300"
                    DosasiHyo41(3, 1) = "21,007"


                    DosasiHyo41(0, 3) = "1.820(a)"
                    DosasiHyo41(1, 3) = "105X240"
                    DosasiHyo41(2, 3) = "105X240"
                    DosasiHyo41(3, 3) = "15,842"

                    DosasiHyo41(0, 4) = "2.730(b)"
                    DosasiHyo41(1, 4) = "105X330"
                    DosasiHyo41(2, 4) = "105X300"
                    DosasiHyo41(3, 4) = "22,333"


                    DosasiHyo41(0, 6) = "1.820(a)"
                    DosasiHyo41(1, 6) = "105X240"
                    DosasiHyo41(2, 6) = "105X240"
                    DosasiHyo41(3, 6) = "16,327"

                    DosasiHyo41(0, 7) = "2.730(b)"
                    DosasiHyo41(1, 7) = "105X330"
                    DosasiHyo41(2, 7) = "105X300"
                    DosasiHyo41(3, 7) = "22,980"


                    DosasiHyo41(0, 9) = "1.820(a)"
                    DosasiHyo41(1, 9) = "105X270"
                    DosasiHyo41(2, 9) = "105X240"
                    DosasiHyo41(3, 9) = "17,322"

                    DosasiHyo41(0, 10) = "2.730(b)"
                    DosasiHyo41(1, 10) = "105X360"
                    DosasiHyo41(2, 10) = "105X330"
                    DosasiHyo41(3, 10) = "24,307"

                    ' ----

                    DosasiHyo42(0, 0) = "1.820(a)"
                    DosasiHyo42(1, 0) = "120X210"
                    DosasiHyo42(2, 0) = "120X210"
                    DosasiHyo42(3, 0) = "14,847"

                    DosasiHyo42(0, 1) = "2.730(b)"
                    DosasiHyo42(1, 1) = "120X270"
                    DosasiHyo42(2, 1) = "120X300"
                    DosasiHyo42(3, 1) = "21,007"


                    DosasiHyo42(0, 3) = "1.820(a)"
                    DosasiHyo42(1, 3) = "120X240"
                    DosasiHyo42(2, 3) = "120X240"
                    DosasiHyo42(3, 3) = "15,842"

                    DosasiHyo42(0, 4) = "2.730(b)"
                    DosasiHyo42(1, 4) = "120X300"
                    DosasiHyo42(2, 4) = "120X300"
                    DosasiHyo42(3, 4) = "22,333"


                    DosasiHyo42(0, 6) = "1.820(a)"
                    ' Column 6 row 1 is the other DosasiHyo42 difference from the JAS body,
                    ' 120X240 against 120X210.
                    DosasiHyo42(1, 6) = "120X240"
                    DosasiHyo42(2, 6) = "120X240"
                    DosasiHyo42(3, 6) = "16,327"

                    DosasiHyo42(0, 7) = "2.730(b)"
                    DosasiHyo42(1, 7) = "120X300"
                    DosasiHyo42(2, 7) = "120X300"
                    DosasiHyo42(3, 7) = "22,980"


                    DosasiHyo42(0, 9) = "1.820(a)"
                    DosasiHyo42(1, 9) = "120X240"
                    DosasiHyo42(2, 9) = "120X240"
                    DosasiHyo42(3, 9) = "17,322"

                    DosasiHyo42(0, 10) = "2.730(b)"
                    DosasiHyo42(1, 10) = "120X330"
                    DosasiHyo42(2, 10) = "120X300"
                    DosasiHyo42(3, 10) = "24,307"

                End If

            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級１" Then


                ' Loads match the JAS 1.5m 等級１ data for 石綿ｽﾚｰﾄ葺. In DosasiHyo42, column 0 row 1
                ' reads 120X240 here against 120X210 there.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    DosasiHyo41(0, 0) = "1.820(a)"
                    ' DosasiHyo41 here equals the JAS 1.5m 等級１ slate body cell for cell; only
                    ' DosasiHyo42 differs.
                    DosasiHyo41(1, 0) = "105X240"
                    DosasiHyo41(2, 0) = "105X240"
                    DosasiHyo41(3, 0) = "14,800"

                    DosasiHyo41(0, 1) = "2.730(b)"
                    DosasiHyo41(1, 1) = "105X330"
                    DosasiHyo41(2, 1) = "105X300"
                    DosasiHyo41(3, 1) = "20,888"


                    DosasiHyo41(0, 3) = "1.820(a)"
                    DosasiHyo41(1, 3) = "105X240"
                    DosasiHyo41(2, 3) = "105X240"
                    DosasiHyo41(3, 3) = "15,795"

                    DosasiHyo41(0, 4) = "2.730(b)"
                    DosasiHyo41(1, 4) = "105X330"
                    DosasiHyo41(2, 4) = "105X300"
                    DosasiHyo41(3, 4) = "22,215"


                    DosasiHyo41(0, 6) = "1.820(a)"
                    DosasiHyo41(1, 6) = "105X270"
                    DosasiHyo41(2, 6) = "105X240"
                    DosasiHyo41(3, 6) = "16,370"

                    DosasiHyo41(0, 7) = "2.730(b)"
                    DosasiHyo41(1, 7) = "105X360"
                    DosasiHyo41(2, 7) = "105X330"
                    DosasiHyo41(3, 7) = "22,982"


                    DosasiHyo41(0, 9) = "1.820(a)"
                    DosasiHyo41(1, 9) = "105X270"
                    DosasiHyo41(2, 9) = "105X240"
                    DosasiHyo41(3, 9) = "17,365"

                    DosasiHyo41(0, 10) = "2.730(b)"
                    DosasiHyo41(1, 10) = "105X360"
                    DosasiHyo41(2, 10) = "105X330"
                    DosasiHyo41(3, 10) = "24,308"


                    DosasiHyo42(0, 0) = "1.820(a)"
                    DosasiHyo42(1, 0) = "120X240"
                    DosasiHyo42(2, 0) = "120X210"
                    DosasiHyo42(3, 0) = "14,800"

                    DosasiHyo42(0, 1) = "2.730(b)"
                    DosasiHyo42(1, 1) = "120X270"
                    DosasiHyo42(2, 1) = "120X300"
                    DosasiHyo42(3, 1) = "20,888"


                    DosasiHyo42(0, 3) = "1.820(a)"
                    ' Column 3 row 1 reads 120X240, against 120X210 in the JAS body. Columns 0 and
                    ' 3 are the only DosasiHyo42 differences.
                    DosasiHyo42(1, 3) = "120X240"
                    DosasiHyo42(2, 3) = "120X240"
                    DosasiHyo42(3, 3) = "15,795"

                    DosasiHyo42(0, 4) = "2.730(b)"
                    DosasiHyo42(1, 4) = "120X300"
                    DosasiHyo42(2, 4) = "120X300"
                    DosasiHyo42(3, 4) = "22,215"


                    DosasiHyo42(0, 6) = "1.820(a)"
                    DosasiHyo42(1, 6) = "120X240"
                    DosasiHyo42(2, 6) = "120X240"
                    DosasiHyo42(3, 6) = "16,370"

                    DosasiHyo42(0, 7) = "2.730(b)"
                    DosasiHyo42(1, 7) = "120X300"
                    DosasiHyo42(2, 7) = "120X300"
                    DosasiHyo42(3, 7) = "22,982"


                    DosasiHyo42(0, 9) = "1.820(a)"
                    DosasiHyo42(1, 9) = "120X240"
                    DosasiHyo42(2, 9) = "120X240"
                    DosasiHyo42(3, 9) = "17,365"

                    DosasiHyo42(0, 10) = "2.730(b)"
                    DosasiHyo42(1, 10) = "120X330"
                    DosasiHyo42(2, 10) = "120X300"
                    DosasiHyo42(3, 10) = "24,308"

                Else

                    ' Loads match the JAS branch for the other roofs at 1.5m 等級１. In DosasiHyo42,
                    ' column 0 row 1 reads 120X240 here against 120X210 there.
                    DosasiHyo41(0, 0) = "1.820(a)"
                    ' DosasiHyo41 here equals the JAS body for the other roofs at 1.5m 等級１ cell
                    ' for cell, including the "-" at column 10.
                    DosasiHyo41(1, 0) = "105X240"
                    DosasiHyo41(2, 0) = "105X240"
                    DosasiHyo41(3, 0) = "15,526"

                    DosasiHyo41(0, 1) = "2.730(b)"
                    DosasiHyo41(1, 1) = "105X330"
                    DosasiHyo41(2, 1) = "105X300"
                    DosasiHyo41(3, 1) = "21,905"


                    DosasiHyo41(0, 3) = "1.820(a)"
                    DosasiHyo41(1, 3) = "105X240"
                    DosasiHyo41(2, 3) = "105X240"
                    DosasiHyo41(3, 3) = "16,521"

                    DosasiHyo41(0, 4) = "2.730(b)"
                    DosasiHyo41(1, 4) = "105X360"
                    DosasiHyo41(2, 4) = "105X330"
                    DosasiHyo41(3, 4) = "23,232"


                    DosasiHyo41(0, 6) = "1.820(a)"
                    DosasiHyo41(1, 6) = "105X270"
                    DosasiHyo41(2, 6) = "105X240"
                    DosasiHyo41(3, 6) = "17,241"

                    DosasiHyo41(0, 7) = "2.730(b)"
                    DosasiHyo41(1, 7) = "105X360"
                    DosasiHyo41(2, 7) = "105X330"
                    DosasiHyo41(3, 7) = "24,192"


                    DosasiHyo41(0, 9) = "1.820(a)"
                    DosasiHyo41(1, 9) = "105X270"
                    DosasiHyo41(2, 9) = "105X240"
                    DosasiHyo41(3, 9) = "18,236"

                    DosasiHyo41(0, 10) = "2.730(b)"
                    DosasiHyo41(1, 10) = "-"
                    DosasiHyo41(2, 10) = "105X330"
                    DosasiHyo41(3, 10) = "25,519"

                    '  *************

                    DosasiHyo42(0, 0) = "1.820(a)"
                    DosasiHyo42(1, 0) = "120X240"
                    DosasiHyo42(2, 0) = "120X240"
                    DosasiHyo42(3, 0) = "15,526"

                    DosasiHyo42(0, 1) = "2.730(b)"
                    DosasiHyo42(1, 1) = "120X300"
                    DosasiHyo42(2, 1) = "120X300"
                    DosasiHyo42(3, 1) = "21,905"


                    DosasiHyo42(0, 3) = "1.820(a)"
                    ' Column 3 row 1 reads 120X240, against 120X210 in the JAS body. With column
                    ' 0, it is the only DosasiHyo42 difference.
                    DosasiHyo42(1, 3) = "120X240"
                    DosasiHyo42(2, 3) = "120X240"
                    DosasiHyo42(3, 3) = "16,521"

                    DosasiHyo42(0, 4) = "2.730(b)"
                    DosasiHyo42(1, 4) = "120X300"
                    DosasiHyo42(2, 4) = "120X300"
                    DosasiHyo42(3, 4) = "23,232"


                    DosasiHyo42(0, 6) = "1.820(a)"
                    DosasiHyo42(1, 6) = "120X240"
                    DosasiHyo42(2, 6) = "120X240"
                    DosasiHyo42(3, 6) = "17,241"

                    DosasiHyo42(0, 7) = "2.730(b)"
                    DosasiHyo42(1, 7) = "120X330"
                    DosasiHyo42(2, 7) = "120X300"
                    DosasiHyo42(3, 7) = "24,192"


                    DosasiHyo42(0, 9) = "1.820(a)"
                    DosasiHyo42(1, 9) = "120X270"
                    DosasiHyo42(2, 9) = "120X240"
                    DosasiHyo42(3, 9) = "18,236"

                    DosasiHyo42(0, 10) = "2.730(b)"
                    DosasiHyo42(1, 10) = "120X330"
                    DosasiHyo42(2, 10) = "120X300"
                    DosasiHyo42(3, 10) = "25,519"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級２" Then


                ' Loads match the JAS 1.5m 等級２ data for 石綿ｽﾚｰﾄ葺. In DosasiHyo42, column 0 row 1
                ' reads 120X240 here against 120X210 there.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    DosasiHyo41(0, 0) = "1.820(a)"
                    DosasiHyo41(1, 0) = "105X240"
                    DosasiHyo41(2, 0) = "105X240"
                    DosasiHyo41(3, 0) = "16,002"

                    DosasiHyo41(0, 1) = "2.730(b)"
                    DosasiHyo41(1, 1) = "105X360"
                    DosasiHyo41(2, 1) = "105X330"
                    DosasiHyo41(3, 1) = "22,572"


                    DosasiHyo41(0, 3) = "1.820(a)"
                    DosasiHyo41(1, 3) = "105X270"
                    DosasiHyo41(2, 3) = "105X240"
                    DosasiHyo41(3, 3) = "16,997"

                    DosasiHyo41(0, 4) = "2.730(b)"
                    DosasiHyo41(1, 4) = "105X360"
                    DosasiHyo41(2, 4) = "105X330"
                    DosasiHyo41(3, 4) = "23,899"


                    DosasiHyo41(0, 6) = "1.820(a)"
                    DosasiHyo41(1, 6) = "105X270"
                    DosasiHyo41(2, 6) = "105X240"
                    DosasiHyo41(3, 6) = "17,812"

                    DosasiHyo41(0, 7) = "2.730(b)"
                    DosasiHyo41(1, 7) = "-"
                    DosasiHyo41(2, 7) = "105X330"
                    DosasiHyo41(3, 7) = "24,985"


                    DosasiHyo41(0, 9) = "1.820(a)"
                    DosasiHyo41(1, 9) = "105X300"
                    DosasiHyo41(2, 9) = "105X240"
                    DosasiHyo41(3, 9) = "18,807"

                    DosasiHyo41(0, 10) = "2.730(b)"
                    DosasiHyo41(1, 10) = "-"
                    DosasiHyo41(2, 10) = "105X330"
                    DosasiHyo41(3, 10) = "26,312"

                    ' **************

                    DosasiHyo42(0, 0) = "1.820(a)"
                    DosasiHyo42(1, 0) = "120X240"
                    DosasiHyo42(2, 0) = "120X240"
                    DosasiHyo42(3, 0) = "16,002"

                    DosasiHyo42(0, 1) = "2.730(b)"
                    DosasiHyo42(1, 1) = "120X300"
                    DosasiHyo42(2, 1) = "120X300"
                    DosasiHyo42(3, 1) = "22,572"


                    DosasiHyo42(0, 3) = "1.820(a)"
                    DosasiHyo42(1, 3) = "120X240"
                    DosasiHyo42(2, 3) = "120X240"
                    DosasiHyo42(3, 3) = "16,997"

                    DosasiHyo42(0, 4) = "2.730(b)"
                    DosasiHyo42(1, 4) = "120X330"
                    DosasiHyo42(2, 4) = "120X300"
                    DosasiHyo42(3, 4) = "23,899"


                    DosasiHyo42(0, 6) = "1.820(a)"
                    ' Column 6 row 1 reads 120X270, against 120X240 in the JAS body. DosasiHyo41
                    ' matches the JAS body in every cell, and columns 0 and 6 are the only
                    ' DosasiHyo42 differences.
                    DosasiHyo42(1, 6) = "120X270"
                    DosasiHyo42(2, 6) = "120X240"
                    DosasiHyo42(3, 6) = "17,812"

                    DosasiHyo42(0, 7) = "2.730(b)"
                    DosasiHyo42(1, 7) = "120X330"
                    DosasiHyo42(2, 7) = "120X300"
                    DosasiHyo42(3, 7) = "24,985"


                    DosasiHyo42(0, 9) = "1.820(a)"
                    DosasiHyo42(1, 9) = "120X270"
                    DosasiHyo42(2, 9) = "120X240"
                    DosasiHyo42(3, 9) = "18,807"

                    DosasiHyo42(0, 10) = "2.730(b)"
                    DosasiHyo42(1, 10) = "120X360"
                    DosasiHyo42(2, 10) = "120X330"
                    DosasiHyo42(3, 10) = "26,312"


                Else

                    ' Every cell of both tables here equals the JAS 1.5m 等級２ data for the other
                    ' roofs. A change to one has to be repeated in the other to keep the two
                    ' standards alike.
                    DosasiHyo41(0, 0) = "1.820(a)"
                    DosasiHyo41(1, 0) = "105X270"
                    DosasiHyo41(2, 0) = "105X240"
                    DosasiHyo41(3, 0) = "16,719"

                    DosasiHyo41(0, 1) = "2.730(b)"
                    DosasiHyo41(1, 1) = "105X360"
                    DosasiHyo41(2, 1) = "105X330"
                    DosasiHyo41(3, 1) = "23,575"

                    DosasiHyo41(0, 3) = "1.820(a)"
                    DosasiHyo41(1, 3) = "105X270"
                    DosasiHyo41(2, 3) = "105X240"
                    DosasiHyo41(3, 3) = "17,714"

                    DosasiHyo41(0, 4) = "2.730(b)"
                    DosasiHyo41(1, 4) = "-"
                    DosasiHyo41(2, 4) = "105X330"
                    DosasiHyo41(3, 4) = "24,902"

                    DosasiHyo41(0, 6) = "1.820(a)"
                    DosasiHyo41(1, 6) = "105X300"
                    DosasiHyo41(2, 6) = "105X240"
                    DosasiHyo41(3, 6) = "18,674"

                    DosasiHyo41(0, 7) = "2.730(b)"
                    DosasiHyo41(1, 7) = "-"
                    DosasiHyo41(2, 7) = "105X330"
                    DosasiHyo41(3, 7) = "26,182"

                    DosasiHyo41(0, 9) = "1.820(a)"
                    DosasiHyo41(1, 9) = "105X300"
                    DosasiHyo41(2, 9) = "105X270"
                    DosasiHyo41(3, 9) = "19,669"

                    DosasiHyo41(0, 10) = "2.730(b)"
                    DosasiHyo41(1, 10) = "-"
                    DosasiHyo41(2, 10) = "105X330"
                    DosasiHyo41(3, 10) = "27,508"
                    ' ************************

                    DosasiHyo42(0, 0) = "1.820(a)"
                    DosasiHyo42(1, 0) = "120X240"
                    DosasiHyo42(2, 0) = "120X240"
                    DosasiHyo42(3, 0) = "16,719"

                    DosasiHyo42(0, 1) = "2.730(b)"
                    DosasiHyo42(1, 1) = "120X330"
                    DosasiHyo42(2, 1) = "120X300"
                    DosasiHyo42(3, 1) = "23,575"

                    DosasiHyo42(0, 3) = "1.820(a)"
                    DosasiHyo42(1, 3) = "120X240"
                    DosasiHyo42(2, 3) = "120X240"
                    DosasiHyo42(3, 3) = "17,714"

                    DosasiHyo42(0, 4) = "2.730(b)"
                    DosasiHyo42(1, 4) = "120X330"
                    DosasiHyo42(2, 4) = "120X300"
                    DosasiHyo42(3, 4) = "24,902"

                    DosasiHyo42(0, 6) = "1.820(a)"
                    DosasiHyo42(1, 6) = "120X270"
                    DosasiHyo42(2, 6) = "120X240"
                    DosasiHyo42(3, 6) = "18,674"

                    DosasiHyo42(0, 7) = "2.730(b)"
                    DosasiHyo42(1, 7) = "120X360"
                    DosasiHyo42(2, 7) = "120X330"
                    DosasiHyo42(3, 7) = "26,182"

                    DosasiHyo42(0, 9) = "1.820(a)"
                    DosasiHyo42(1, 9) = "120X270"
                    DosasiHyo42(2, 9) = "120X240"
                    DosasiHyo42(3, 9) = "19,669"

                    DosasiHyo42(0, 10) = "2.730(b)"
                    DosasiHyo42(1, 10) = "120X360"
                    DosasiHyo42(2, 10) = "120X330"
                    DosasiHyo42(3, 10) = "27,508"

                End If

            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級１" Then

                ' Loads match the JAS 2.0m 等級１ data for 石綿ｽﾚｰﾄ葺. In DosasiHyo41, column 0 row 1
                ' reads 105X270 here against 105X240 there.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    DosasiHyo41(0, 0) = "1.820(a)"
                    DosasiHyo41(1, 0) = "105X270"
                    DosasiHyo41(2, 0) = "105X240"
                    DosasiHyo41(3, 0) = "16,118"

                    DosasiHyo41(0, 1) = "2.730(b)"
                    DosasiHyo41(1, 1) = "105X360"
                    DosasiHyo41(2, 1) = "105X330"
                    DosasiHyo41(3, 1) = "22,666"


                    DosasiHyo41(0, 3) = "1.820(a)"
                    DosasiHyo41(1, 3) = "105X270"
                    DosasiHyo41(2, 3) = "105X240"
                    DosasiHyo41(3, 3) = "17,113"

                    DosasiHyo41(0, 4) = "2.730(b)"
                    DosasiHyo41(1, 4) = "105X360"
                    DosasiHyo41(2, 4) = "105X330"
                    DosasiHyo41(3, 4) = "23,993"


                    DosasiHyo41(0, 6) = "1.820(a)"
                    DosasiHyo41(1, 6) = "105X300"
                    DosasiHyo41(2, 6) = "105X240"
                    DosasiHyo41(3, 6) = "18,088"

                    DosasiHyo41(0, 7) = "2.730(b)"
                    DosasiHyo41(1, 7) = "-"
                    DosasiHyo41(2, 7) = "105X330"
                    DosasiHyo41(3, 7) = "25,293"


                    DosasiHyo41(0, 9) = "1.820(a)"
                    DosasiHyo41(1, 9) = "105X300"
                    DosasiHyo41(2, 9) = "105X240"
                    DosasiHyo41(3, 9) = "19,083"

                    DosasiHyo41(0, 10) = "2.730(b)"
                    DosasiHyo41(1, 10) = "-"
                    DosasiHyo41(2, 10) = "105X330"
                    DosasiHyo41(3, 10) = "26,619"


                    ' ************************************

                    DosasiHyo42(0, 0) = "1.820(a)"
                    ' DosasiHyo42 column 0 lists 120X240 twice, against 120X210 over 120X240 in
                    ' the JAS body.
                    DosasiHyo42(1, 0) = "120X240"
                    DosasiHyo42(2, 0) = "120X240"
                    DosasiHyo42(3, 0) = "16,118"

                    DosasiHyo42(0, 1) = "2.730(b)"
                    DosasiHyo42(1, 1) = "120X300"
                    DosasiHyo42(2, 1) = "120X300"
                    DosasiHyo42(3, 1) = "22,666"


                    DosasiHyo42(0, 3) = "1.820(a)"
                    DosasiHyo42(1, 3) = "120X240"
                    DosasiHyo42(2, 3) = "120X240"
                    DosasiHyo42(3, 3) = "17,113"

                    DosasiHyo42(0, 4) = "2.730(b)"
                    DosasiHyo42(1, 4) = "120X330"
                    DosasiHyo42(2, 4) = "120X300"
                    DosasiHyo42(3, 4) = "23,993"


                    DosasiHyo42(0, 6) = "1.820(a)"
                    ' Column 6 row 1 reads 120X270, against 120X240 in the JAS body. This is the
                    ' other DosasiHyo42 difference.
                    DosasiHyo42(1, 6) = "120X270"
                    DosasiHyo42(2, 6) = "120X240"
                    DosasiHyo42(3, 6) = "18,088"

                    DosasiHyo42(0, 7) = "2.730(b)"
                    DosasiHyo42(1, 7) = "120X360"
                    DosasiHyo42(2, 7) = "120X300"
                    DosasiHyo42(3, 7) = "25,293"


                    DosasiHyo42(0, 9) = "1.820(a)"
                    DosasiHyo42(1, 9) = "120X270"
                    DosasiHyo42(2, 9) = "120X240"
                    DosasiHyo42(3, 9) = "19,083"

                    DosasiHyo42(0, 10) = "2.730(b)"
                    DosasiHyo42(1, 10) = "120X360"
                    DosasiHyo42(2, 10) = "120X330"
                    DosasiHyo42(3, 10) = "26,619"

                Else

                    ' Every cell of both tables here equals the JAS 2.0m 等級１ data for the other
                    ' roofs, "-" cells included.
                    DosasiHyo41(0, 0) = "1.820(a)"
                    DosasiHyo41(1, 0) = "105X270"
                    DosasiHyo41(2, 0) = "105X240"
                    DosasiHyo41(3, 0) = "16,799"

                    DosasiHyo41(0, 1) = "2.730(b)"
                    DosasiHyo41(1, 1) = "105X360"
                    DosasiHyo41(2, 1) = "105X330"
                    DosasiHyo41(3, 1) = "23,614"

                    DosasiHyo41(0, 3) = "1.820(a)"
                    DosasiHyo41(1, 3) = "105X270"
                    DosasiHyo41(2, 3) = "105X240"
                    DosasiHyo41(3, 3) = "17,794"

                    DosasiHyo41(0, 4) = "2.730(b)"
                    DosasiHyo41(1, 4) = "-"
                    DosasiHyo41(2, 4) = "105X330"
                    DosasiHyo41(3, 4) = "24,941"

                    DosasiHyo41(0, 6) = "1.820(a)"
                    DosasiHyo41(1, 6) = "105X300"
                    DosasiHyo41(2, 6) = "105X240"
                    DosasiHyo41(3, 6) = "18,914"

                    DosasiHyo41(0, 7) = "2.730(b)"
                    DosasiHyo41(1, 7) = "-"
                    DosasiHyo41(2, 7) = "105X330"
                    DosasiHyo41(3, 7) = "26,434"

                    DosasiHyo41(0, 9) = "1.820(a)"
                    DosasiHyo41(1, 9) = "105X300"
                    DosasiHyo41(2, 9) = "105X270"
                    DosasiHyo41(3, 9) = "19,909"

                    DosasiHyo41(0, 10) = "2.730(b)"
                    DosasiHyo41(1, 10) = "-"
                    DosasiHyo41(2, 10) = "105X330"
                    DosasiHyo41(3, 10) = "27,761"

                    ' ************************

                    DosasiHyo42(0, 0) = "1.820(a)"
                    DosasiHyo42(1, 0) = "120X240"
                    DosasiHyo42(2, 0) = "120X240"
                    DosasiHyo42(3, 0) = "16,799"

                    DosasiHyo42(0, 1) = "2.730(b)"
                    DosasiHyo42(1, 1) = "120X330"
                    DosasiHyo42(2, 1) = "120X300"
                    DosasiHyo42(3, 1) = "23,614"

                    DosasiHyo42(0, 3) = "1.820(a)"
                    DosasiHyo42(1, 3) = "120X240"
                    DosasiHyo42(2, 3) = "120X240"
                    DosasiHyo42(3, 3) = "17,794"

                    DosasiHyo42(0, 4) = "2.730(b)"
                    DosasiHyo42(1, 4) = "120X330"
                    DosasiHyo42(2, 4) = "120X300"
                    DosasiHyo42(3, 4) = "24,941"

                    DosasiHyo42(0, 6) = "1.820(a)"
                    DosasiHyo42(1, 6) = "120X270"
                    DosasiHyo42(2, 6) = "120X240"
                    DosasiHyo42(3, 6) = "18,914"

                    DosasiHyo42(0, 7) = "2.730(b)"
                    DosasiHyo42(1, 7) = "120X360"
                    DosasiHyo42(2, 7) = "120X330"
                    DosasiHyo42(3, 7) = "26,434"

                    DosasiHyo42(0, 9) = "1.820(a)"
                    DosasiHyo42(1, 9) = "120X270"
                    DosasiHyo42(2, 9) = "120X270"
                    DosasiHyo42(3, 9) = "19,909"

                    DosasiHyo42(0, 10) = "2.730(b)"
                    DosasiHyo42(1, 10) = "120X360"
                    DosasiHyo42(2, 10) = "120X330"
                    DosasiHyo42(3, 10) = "27,761"
                End If

            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級２" Then

                ' Every cell of both tables here equals the JAS 2.0m 等級２ data for 石綿ｽﾚｰﾄ葺, "-"
                ' cells included.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    DosasiHyo41(0, 0) = "1.820(a)"
                    DosasiHyo41(1, 0) = "105X270"
                    DosasiHyo41(2, 0) = "105X240"
                    DosasiHyo41(3, 0) = "17,596"

                    DosasiHyo41(0, 1) = "2.730(b)"
                    DosasiHyo41(1, 1) = "-"
                    DosasiHyo41(2, 1) = "105X330"
                    DosasiHyo41(3, 1) = "24,724"


                    DosasiHyo41(0, 3) = "1.820(a)"
                    DosasiHyo41(1, 3) = "105X300"
                    DosasiHyo41(2, 3) = "105X240"
                    DosasiHyo41(3, 3) = "18,591"

                    DosasiHyo41(0, 4) = "2.730(b)"
                    DosasiHyo41(1, 4) = "-"
                    DosasiHyo41(2, 4) = "105X330"
                    DosasiHyo41(3, 4) = "26,051"


                    DosasiHyo41(0, 6) = "1.820(a)"
                    DosasiHyo41(1, 6) = "105X330"
                    DosasiHyo41(2, 6) = "105X270"
                    DosasiHyo41(3, 6) = "19,886"

                    DosasiHyo41(0, 7) = "2.730(b)"
                    DosasiHyo41(1, 7) = "-"
                    DosasiHyo41(2, 7) = "105X330"
                    DosasiHyo41(3, 7) = "27,778"


                    DosasiHyo41(0, 9) = "1.820(a)"
                    DosasiHyo41(1, 9) = "105X330"
                    DosasiHyo41(2, 9) = "105X270"
                    DosasiHyo41(3, 9) = "20,881"

                    DosasiHyo41(0, 10) = "2.730(b)"
                    DosasiHyo41(1, 10) = "-"
                    DosasiHyo41(2, 10) = "105X330"
                    DosasiHyo41(3, 10) = "29,104"

                    ' ***************************

                    DosasiHyo42(0, 0) = "1.820(a)"
                    DosasiHyo42(1, 0) = "120X240"
                    DosasiHyo42(2, 0) = "120X240"
                    DosasiHyo42(3, 0) = "17,596"

                    DosasiHyo42(0, 1) = "2.730(b)"
                    DosasiHyo42(1, 1) = "120X330"
                    DosasiHyo42(2, 1) = "120X300"
                    DosasiHyo42(3, 1) = "24,724"


                    DosasiHyo42(0, 3) = "1.820(a)"
                    DosasiHyo42(1, 3) = "120X270"
                    DosasiHyo42(2, 3) = "120X240"
                    DosasiHyo42(3, 3) = "18,591"

                    DosasiHyo42(0, 4) = "2.730(b)"
                    DosasiHyo42(1, 4) = "120X360"
                    DosasiHyo42(2, 4) = "120X330"
                    DosasiHyo42(3, 4) = "26,051"


                    DosasiHyo42(0, 6) = "1.820(a)"
                    DosasiHyo42(1, 6) = "120X270"
                    DosasiHyo42(2, 6) = "120X240"
                    DosasiHyo42(3, 6) = "19,886"

                    DosasiHyo42(0, 7) = "2.730(b)"
                    DosasiHyo42(1, 7) = "-"
                    DosasiHyo42(2, 7) = "120X330"
                    DosasiHyo42(3, 7) = "27,778"


                    DosasiHyo42(0, 9) = "1.820(a)"
                    DosasiHyo42(1, 9) = "120X300"
                    DosasiHyo42(2, 9) = "120X240"
                    DosasiHyo42(3, 9) = "20,881"

                    DosasiHyo42(0, 10) = "2.730(b)"
                    DosasiHyo42(1, 10) = "-"
                    DosasiHyo42(2, 10) = "120X330"
                    DosasiHyo42(3, 10) = "29,104"
                Else

                    ' Every cell of both tables here equals the JAS 2.0m 等級２ data for the other
                    ' roofs. This includes column 10 row 2 of DosasiHyo41, the only 105X360 in row
                    ' 2 of the snow data.
                    DosasiHyo41(0, 0) = "1.820(a)"
                    DosasiHyo41(1, 0) = "105X300"
                    DosasiHyo41(2, 0) = "105X240"
                    DosasiHyo41(3, 0) = "18,276"

                    DosasiHyo41(0, 1) = "2.730(b)"
                    DosasiHyo41(1, 1) = "-"
                    DosasiHyo41(2, 1) = "105X330"
                    DosasiHyo41(3, 1) = "25,673"

                    DosasiHyo41(0, 3) = "1.820(a)"
                    DosasiHyo41(1, 3) = "105X300"
                    DosasiHyo41(2, 3) = "105X240"
                    DosasiHyo41(3, 3) = "19,271"

                    DosasiHyo41(0, 4) = "2.730(b)"
                    DosasiHyo41(1, 4) = "-"
                    DosasiHyo41(2, 4) = "105X330"
                    DosasiHyo41(3, 4) = "27,000"

                    DosasiHyo41(0, 6) = "1.820(a)"
                    DosasiHyo41(1, 6) = "105X330"
                    DosasiHyo41(2, 6) = "105X270"
                    DosasiHyo41(3, 6) = "20,711"

                    DosasiHyo41(0, 7) = "2.730(b)"
                    DosasiHyo41(1, 7) = "-"
                    DosasiHyo41(2, 7) = "105X330"
                    DosasiHyo41(3, 7) = "28,920"

                    DosasiHyo41(0, 9) = "1.820(a)"
                    DosasiHyo41(1, 9) = "105X330"
                    DosasiHyo41(2, 9) = "105X270"
                    DosasiHyo41(3, 9) = "21,706"

                    DosasiHyo41(0, 10) = "2.730(b)"
                    DosasiHyo41(1, 10) = "-"
                    DosasiHyo41(2, 10) = "105X360"
                    DosasiHyo41(3, 10) = "30,246"

                    ' ***************************


                    DosasiHyo42(0, 0) = "1.820(a)"
                    DosasiHyo42(1, 0) = "120X240"
                    DosasiHyo42(2, 0) = "120X240"
                    DosasiHyo42(3, 0) = "18,276"

                    DosasiHyo42(0, 1) = "2.730(b)"
                    DosasiHyo42(1, 1) = "120X360"
                    DosasiHyo42(2, 1) = "120X330"
                    DosasiHyo42(3, 1) = "25,673"


                    DosasiHyo42(0, 3) = "1.820(a)"
                    DosasiHyo42(1, 3) = "120X270"
                    DosasiHyo42(2, 3) = "120X240"
                    DosasiHyo42(3, 3) = "19,271"

                    DosasiHyo42(0, 4) = "2.730(b)"
                    DosasiHyo42(1, 4) = "120X360"
                    DosasiHyo42(2, 4) = "120X330"
                    DosasiHyo42(3, 4) = "27,000"


                    DosasiHyo42(0, 6) = "1.820(a)"
                    DosasiHyo42(1, 6) = "120X300"
                    DosasiHyo42(2, 6) = "120X240"
                    DosasiHyo42(3, 6) = "20,711"

                    DosasiHyo42(0, 7) = "2.730(b)"
                    DosasiHyo42(1, 7) = "-"
                    DosasiHyo42(2, 7) = "120X330"
                    DosasiHyo42(3, 7) = "28,920"


                    DosasiHyo42(0, 9) = "1.820(a)"
                    DosasiHyo42(1, 9) = "120X300"
                    DosasiHyo42(2, 9) = "120X240"
                    DosasiHyo42(3, 9) = "21,706"

                    DosasiHyo42(0, 10) = "2.730(b)"
                    DosasiHyo42(1, 10) = "-"
                    DosasiHyo42(2, 10) = "120X330"
                    ' This is the last write in the method, and nothing after the If chain touches
                    ' either table. Whatever the chosen body left in each cell is the final state
                    ' when the method returns.
                    DosasiHyo42(3, 10) = "30,246"
                End If
            End If
        End If

    End Sub
End Class
