Partial Public Class BuzaiMain
    Inherits Form

    ''' <summary>
    ''' Fills DosasiHyo31 and DosasiHyo32 with fixed text chosen by TarukiKikaku, ChiikiMokuzai,
    ''' SekisetuMokuzai, TokyuMokuzai and YaneSiage. Nothing is computed; every cell is a literal.
    ''' The index is (row, column). Row 0 is the span label, rows 1 and 2 are two section entries,
    ''' and row 3 is the load value. Columns 0 to 2 and 3 to 5 are two groups over the same three
    ''' spans. Both arrays must exist and be at least 4 by 6; otherwise the first assignment throws.
    ''' If the inputs match no branch, only the cells cleared at the top change, and columns 0, 1, 3
    ''' and 4 keep whatever the previous call left. Examples are 多雪区域 with a snow depth other than
    ''' 1.0m, 1.5m or 2.0m, or a grade other than 等級１ or 等級２.
    ''' </summary>
    Private Sub DosasiHyo3_91()

        ' Only columns 2 and 5 are blanked, because the 多雪区域 branches below never write them.
        ' Without this, the 3.640 span entries from an earlier 一般地 run would stay in both tables
        ' beside heavy-snow results. Columns 0, 1, 3 and 4 are not cleared here, so they depend on
        ' a matching branch below to overwrite them.
        DosasiHyo31(0, 2) = ""
        ' Blanked cells hold the empty string rather than Nothing. Code that reads these arrays
        ' after a heavy-snow call can therefore test for "" or a zero Length without a null check.
        ' The same holds for rows 0 and 3, which are blanked along with the section rows.
        DosasiHyo31(1, 2) = ""
        DosasiHyo31(2, 2) = ""
        DosasiHyo31(3, 2) = ""
        DosasiHyo31(0, 5) = ""
        DosasiHyo31(1, 5) = ""
        DosasiHyo31(2, 5) = ""
        DosasiHyo31(3, 5) = ""

        ' These are the same column 2 and column 5 cells, for DosasiHyo32. Every branch fills both
        ' tables in matching columns, so both must be cleared together.
        DosasiHyo32(0, 2) = ""
        ' The clearing runs before any branch, so every 一般地 branch simply overwrites these blanks
        ' with its 3.640 entries. The cleared state survives only when a 多雪区域 branch runs or when
        ' no branch matches.
        DosasiHyo32(1, 2) = ""
        DosasiHyo32(2, 2) = ""
        DosasiHyo32(3, 2) = ""
        DosasiHyo32(0, 5) = ""
        DosasiHyo32(1, 5) = ""
        DosasiHyo32(2, 5) = ""
        DosasiHyo32(3, 5) = ""

        ' Any TarukiKikaku other than "JAS規格材" takes the Else branch, including an unset one. The
        ' two branches share every span label and load value but differ in several section
        ' entries. For example, column 2 row 1 under 一般地 with slate is 105X270 here and 105X300 in
        ' the Else branch. Each branch must be edited on its own.
        If TarukiKikaku = "JAS規格材" Then

            ' 一般地 is tested first. Under it, SekisetuMokuzai and TokyuMokuzai are never read, so a
            ' snow depth or grade left over from an earlier 多雪区域 choice has no effect here.
            If ChiikiMokuzai = "一般地" Then
                ' Only the exact finish "石綿ｽﾚｰﾄ葺" selects this table. Every other finish, and an
                ' unset YaneSiage, shares the Else table below.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    ' Row 0 holds the span label as text. The same three labels repeat in columns
                    ' 0 to 2 and 3 to 5. In every case the second group carries the larger load at
                    ' the same span, for example 7,876 in column 3 against 7,501 in column 0.
                    DosasiHyo31(0, 0) = "1.820(a)"
                    DosasiHyo31(1, 0) = "105X150"
                    DosasiHyo31(2, 0) = "105X180"
                    ' Row 3 is display text with a thousands comma, not a number. For one input
                    ' combination it is identical in DosasiHyo31 and DosasiHyo32 and in both
                    ' standard branches, so 7,501 is written four times. Changing a load value
                    ' means changing all four copies, or the two tables and the two standards will
                    ' disagree.
                    DosasiHyo31(3, 0) = "7,501"

                    DosasiHyo31(0, 1) = "2.730(b)"
                    DosasiHyo31(1, 1) = "105X210"
                    DosasiHyo31(2, 1) = "105X270"
                    ' The load grows by 3,536 from the 1.820 span to the 2.730 span (11,037 minus
                    ' 7,501), and by 3,964 from 2.730 to 3.640 (15,001 minus 11,037).
                    DosasiHyo31(3, 1) = "11,037"

                    ' Only the 一般地 branches fill column 2 and column 5, the 3.640 span. Its load
                    ' of 15,001 exceeds the 2.730 span's 11,037 and the 1.820 span's 7,501,
                    ' following the rise across columns in every case.
                    DosasiHyo31(0, 2) = "3.640(c)(d)"
                    DosasiHyo31(1, 2) = "105X270"
                    DosasiHyo31(2, 2) = "105X360"
                    DosasiHyo31(3, 2) = "15,001"

                    ' Columns 3 to 5 have their own sections and loads for the same three spans.
                    ' Their sections are equal to or deeper than those in columns 0 to 2 in this
                    ' case, for example 105X210 against 105X180 in row 2.
                    DosasiHyo31(0, 3) = "1.820(a)"
                    DosasiHyo31(1, 3) = "105X150"
                    DosasiHyo31(2, 3) = "105X210"
                    DosasiHyo31(3, 3) = "7,876"

                    ' Column 4 repeats column 1's pair, 105X210 and 105X270, just as column 5
                    ' repeats column 2's. At the two longer spans the groups therefore differ only
                    ' by load: 500 at 2.730 (11,537 minus 11,037) and 750 at 3.640 (15,751 minus
                    ' 15,001), against 375 at 1.820.
                    DosasiHyo31(0, 4) = "2.730(b)"
                    DosasiHyo31(1, 4) = "105X210"
                    DosasiHyo31(2, 4) = "105X270"
                    DosasiHyo31(3, 4) = "11,537"

                    DosasiHyo31(0, 5) = "3.640(c)(d)"
                    DosasiHyo31(1, 5) = "105X270"
                    DosasiHyo31(2, 5) = "105X360"
                    DosasiHyo31(3, 5) = "15,751"

                    ' DosasiHyo32 holds the 120-wide sections and DosasiHyo31 the 105-wide ones,
                    ' throughout the method. Rows 0 and 3 match DosasiHyo31 cell for cell, so only
                    ' rows 1 and 2 differ between the tables.
                    DosasiHyo32(0, 0) = "1.820(a)"
                    ' No entry here is deeper than its counterpart in the 105-wide table of this
                    ' case. Eight of the twelve section entries are shallower, such as 120X135
                    ' against 105X150. Four keep the same depth, including both rows of column 4
                    ' at 210 and 270.
                    DosasiHyo32(1, 0) = "120X135"
                    DosasiHyo32(2, 0) = "120X180"
                    ' This is the same load as DosasiHyo31(3, 0). Editing one without the other
                    ' makes the two width tables disagree for the same span.
                    DosasiHyo32(3, 0) = "7,501"

                    DosasiHyo32(0, 1) = "2.730(b)"
                    DosasiHyo32(1, 1) = "120X180"
                    DosasiHyo32(2, 1) = "120X240"
                    DosasiHyo32(3, 1) = "11,037"

                    DosasiHyo32(0, 2) = "3.640(c)(d)"
                    DosasiHyo32(1, 2) = "120X240"
                    DosasiHyo32(2, 2) = "120X330"
                    DosasiHyo32(3, 2) = "15,001"

                    ' Column 3 repeats column 0 exactly, 120X135 over 120X180, so at 1.820 only
                    ' the load separates the groups here, 7,876 against 7,501. Columns 4 and 5, by
                    ' contrast, are deeper than columns 1 and 2.
                    DosasiHyo32(0, 3) = "1.820(a)"
                    DosasiHyo32(1, 3) = "120X135"
                    DosasiHyo32(2, 3) = "120X180"
                    DosasiHyo32(3, 3) = "7,876"

                    DosasiHyo32(0, 4) = "2.730(b)"
                    DosasiHyo32(1, 4) = "120X210"
                    DosasiHyo32(2, 4) = "120X270"
                    DosasiHyo32(3, 4) = "11,537"

                    DosasiHyo32(0, 5) = "3.640(c)(d)"
                    DosasiHyo32(1, 5) = "120X240"
                    DosasiHyo32(2, 5) = "120X360"
                    DosasiHyo32(3, 5) = "15,751"

                Else
                    ' This covers every finish other than "石綿ｽﾚｰﾄ葺". In every region, depth and
                    ' grade case, these loads are higher than the slate ones at the same span, for
                    ' example 8,363 against 7,501 here.
                    DosasiHyo31(0, 0) = "1.820(a)"
                    ' Against the slate table above, column 1 keeps 105X210 and 105X270, while
                    ' each other column deepens by exactly one entry. For example, column 0 row 2
                    ' goes from 105X180 to 105X210, and column 2 row 1 goes from 105X270 to
                    ' 105X300.
                    DosasiHyo31(1, 0) = "105X150"
                    DosasiHyo31(2, 0) = "105X210"
                    DosasiHyo31(3, 0) = "8,363"

                    DosasiHyo31(0, 1) = "2.730(b)"
                    DosasiHyo31(1, 1) = "105X210"
                    DosasiHyo31(2, 1) = "105X270"
                    DosasiHyo31(3, 1) = "12,258"

                    ' Columns 2 and 5 hold the same pair, 105X300 over 105X360, so at the 3.640
                    ' span the groups differ only in row 3: 16,726 against 17,766, a gap of 1,040.
                    DosasiHyo31(0, 2) = "3.640(c)(d)"
                    DosasiHyo31(1, 2) = "105X300"
                    DosasiHyo31(2, 2) = "105X360"
                    DosasiHyo31(3, 2) = "16,726"

                    ' The second-group sections here, 105X180/105X210, 105X240/105X270 and
                    ' 105X300/105X360, reappear unchanged in columns 3 to 5 of both 一般地 cases in
                    ' the Else branch for the standard. This set is therefore written in three of
                    ' the four 一般地 cases; only the JAS slate case differs.
                    DosasiHyo31(0, 3) = "1.820(a)"
                    DosasiHyo31(1, 3) = "105X180"
                    DosasiHyo31(2, 3) = "105X210"
                    DosasiHyo31(3, 3) = "8,883"

                    DosasiHyo31(0, 4) = "2.730(b)"
                    DosasiHyo31(1, 4) = "105X240"
                    DosasiHyo31(2, 4) = "105X270"
                    DosasiHyo31(3, 4) = "12,952"

                    DosasiHyo31(0, 5) = "3.640(c)(d)"
                    DosasiHyo31(1, 5) = "105X300"
                    DosasiHyo31(2, 5) = "105X360"
                    DosasiHyo31(3, 5) = "17,766"

                    ' Both groups of this 120-wide table carry the same pairs span for span:
                    ' 120X150/120X180, 120X210/120X270 and 120X270/120X360. Only row 3
                    ' distinguishes columns 3 to 5 from columns 0 to 2.
                    DosasiHyo32(0, 0) = "1.820(a)"
                    DosasiHyo32(1, 0) = "120X150"
                    DosasiHyo32(2, 0) = "120X180"
                    DosasiHyo32(3, 0) = "8,363"

                    DosasiHyo32(0, 1) = "2.730(b)"
                    DosasiHyo32(1, 1) = "120X210"
                    DosasiHyo32(2, 1) = "120X270"
                    DosasiHyo32(3, 1) = "12,258"

                    DosasiHyo32(0, 2) = "3.640(c)(d)"
                    DosasiHyo32(1, 2) = "120X270"
                    DosasiHyo32(2, 2) = "120X360"
                    DosasiHyo32(3, 2) = "16,726"

                    DosasiHyo32(0, 3) = "1.820(a)"
                    DosasiHyo32(1, 3) = "120X150"
                    DosasiHyo32(2, 3) = "120X180"
                    DosasiHyo32(3, 3) = "8,883"

                    DosasiHyo32(0, 4) = "2.730(b)"
                    DosasiHyo32(1, 4) = "120X210"
                    DosasiHyo32(2, 4) = "120X270"
                    DosasiHyo32(3, 4) = "12,952"


                    ' At 17,766 this is the largest of the twelve distinct 一般地 load values and the
                    ' only one above 17,000. The same figure appears in column 5 of both tables in
                    ' both standards.
                    DosasiHyo32(0, 5) = "3.640(c)(d)"
                    DosasiHyo32(1, 5) = "120X270"
                    DosasiHyo32(2, 5) = "120X360"
                    DosasiHyo32(3, 5) = "17,766"

                End If

            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級１" Then
                ' Reached only when ChiikiMokuzai, SekisetuMokuzai and TokyuMokuzai all equal the
                ' literals on the ElseIf. A field that is Nothing matches none of them and falls
                ' through without an exception, leaving the tables as described at the top.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    ' This branch writes no column 2 or column 5 cells, so the 3.640 span is never
                    ' offered under 多雪区域. The blanks shown for it come only from the clearing at
                    ' the top of the method.
                    DosasiHyo31(0, 0) = "1.820(a)"
                    ' Columns 0, 1 and 3 of this 105-wide table are identical for both finishes at
                    ' 1.0m 等級１: 180/210, 240/270 and 180/210. Only column 4 row 1 differs, 105X240
                    ' here against 105X270 for the other finish, even though all four loads rise.
                    DosasiHyo31(1, 0) = "105X180"
                    DosasiHyo31(2, 0) = "105X210"
                    DosasiHyo31(3, 0) = "11,457"

                    DosasiHyo31(0, 1) = "2.730(b)"
                    DosasiHyo31(1, 1) = "105X240"
                    DosasiHyo31(2, 1) = "105X270"
                    DosasiHyo31(3, 1) = "16,571"


                    ' Column 3 repeats column 0's pair, so at 1.820 the groups differ only by load
                    ' here: 12,632 against 11,457, a gap of 1,175.
                    DosasiHyo31(0, 3) = "1.820(a)"
                    DosasiHyo31(1, 3) = "105X180"
                    DosasiHyo31(2, 3) = "105X210"
                    DosasiHyo31(3, 3) = "12,632"

                    ' Column 4 keeps column 1's row 1 entry of 105X240 and deepens only row 2,
                    ' from 105X270 to 105X300. Its load is 1,567 higher, 18,138 against 16,571.
                    DosasiHyo31(0, 4) = "2.730(b)"
                    DosasiHyo31(1, 4) = "105X240"
                    DosasiHyo31(2, 4) = "105X300"
                    DosasiHyo31(3, 4) = "18,138"



                    ' DosasiHyo32 also skips columns 2 and 5 here. The two tables keep the same
                    ' set of filled columns in every branch.
                    DosasiHyo32(0, 0) = "1.820(a)"
                    ' 120X150 in column 0 is the only depth of 150 in any heavy-snow case of
                    ' either standard. Every other 1.820 entry in these branches is 180 or deeper.
                    DosasiHyo32(1, 0) = "120X150"
                    DosasiHyo32(2, 0) = "120X180"
                    DosasiHyo32(3, 0) = "11,457"

                    DosasiHyo32(0, 1) = "2.730(b)"
                    DosasiHyo32(1, 1) = "120X210"
                    DosasiHyo32(2, 1) = "120X270"
                    DosasiHyo32(3, 1) = "16,571"

                    DosasiHyo32(0, 3) = "1.820(a)"
                    DosasiHyo32(1, 3) = "120X180"
                    DosasiHyo32(2, 3) = "120X210"
                    DosasiHyo32(3, 3) = "12,632"

                    DosasiHyo32(0, 4) = "2.730(b)"
                    DosasiHyo32(1, 4) = "120X240"
                    DosasiHyo32(2, 4) = "120X270"
                    DosasiHyo32(3, 4) = "18,138"

                Else

                    ' Changing the finish at 1.0m 等級１ raises column 0's load by 772, from 11,457
                    ' to 12,229, while its 105-wide sections stay at 105X180 and 105X210.
                    DosasiHyo31(0, 0) = "1.820(a)"
                    DosasiHyo31(1, 0) = "105X180"
                    DosasiHyo31(2, 0) = "105X210"
                    DosasiHyo31(3, 0) = "12,229"

                    DosasiHyo31(0, 1) = "2.730(b)"
                    DosasiHyo31(1, 1) = "105X240"
                    DosasiHyo31(2, 1) = "105X270"
                    DosasiHyo31(3, 1) = "17,656"

                    DosasiHyo31(0, 3) = "1.820(a)"
                    DosasiHyo31(1, 3) = "105X180"
                    DosasiHyo31(2, 3) = "105X210"
                    DosasiHyo31(3, 3) = "13,549"

                    DosasiHyo31(0, 4) = "2.730(b)"
                    DosasiHyo31(1, 4) = "105X270"
                    DosasiHyo31(2, 4) = "105X300"
                    DosasiHyo31(3, 4) = "19,416"


                    ' Only column 0 of the 120-wide table changes from the slate case: 120X180 and
                    ' 120X210 against 120X150 and 120X180. Columns 1, 3 and 4 keep their sections
                    ' while their loads rise.
                    DosasiHyo32(0, 0) = "1.820(a)"
                    DosasiHyo32(1, 0) = "120X180"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "12,229"

                    DosasiHyo32(0, 1) = "2.730(b)"
                    DosasiHyo32(1, 1) = "120X210"
                    DosasiHyo32(2, 1) = "120X270"
                    DosasiHyo32(3, 1) = "17,656"

                    DosasiHyo32(0, 3) = "1.820(a)"
                    DosasiHyo32(1, 3) = "120X180"
                    DosasiHyo32(2, 3) = "120X210"
                    DosasiHyo32(3, 3) = "13,549"

                    DosasiHyo32(0, 4) = "2.730(b)"
                    DosasiHyo32(1, 4) = "120X240"
                    DosasiHyo32(2, 4) = "120X270"
                    DosasiHyo32(3, 4) = "19,416"

                End If

            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級２" Then
                ' 等級２ loads exceed 等級１ loads at the same snow depth, for example 12,301 against
                ' 11,457 for slate at 1.0m. A deeper snow step raises them further.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    ' Compare the other-finish case at 1.0m 等級１, whose column 0 load of 12,229 is
                    ' close to this 12,301. This 105-wide table differs from it only in column 3
                    ' row 1, 105X210 here against 105X180 there.
                    DosasiHyo31(0, 0) = "1.820(a)"
                    DosasiHyo31(1, 0) = "105X180"
                    DosasiHyo31(2, 0) = "105X210"
                    DosasiHyo31(3, 0) = "12,301"

                    DosasiHyo31(0, 1) = "2.730(b)"
                    DosasiHyo31(1, 1) = "105X240"
                    DosasiHyo31(2, 1) = "105X270"
                    DosasiHyo31(3, 1) = "17,757"

                    DosasiHyo31(0, 3) = "1.820(a)"
                    DosasiHyo31(1, 3) = "105X210"
                    ' Both rows hold 105X210 here. Identical entries in rows 1 and 2 are part of
                    ' the data.
                    DosasiHyo31(2, 3) = "105X210"
                    DosasiHyo31(3, 3) = "13,636"

                    DosasiHyo31(0, 4) = "2.730(b)"
                    DosasiHyo31(1, 4) = "105X270"
                    DosasiHyo31(2, 4) = "105X300"
                    DosasiHyo31(3, 4) = "19,537"

                    ' This 120-wide table equals the one for the other finish at 1.0m 等級１ in every
                    ' section entry. Only row 3 tells the two cases apart, by 72 in column 0.
                    DosasiHyo32(0, 0) = "1.820(a)"
                    DosasiHyo32(1, 0) = "120X180"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "12,301"

                    DosasiHyo32(0, 1) = "2.730(b)"
                    DosasiHyo32(1, 1) = "120X210"
                    DosasiHyo32(2, 1) = "120X270"
                    DosasiHyo32(3, 1) = "17,757"

                    DosasiHyo32(0, 3) = "1.820(a)"
                    DosasiHyo32(1, 3) = "120X180"
                    DosasiHyo32(2, 3) = "120X210"
                    DosasiHyo32(3, 3) = "13,636"

                    DosasiHyo32(0, 4) = "2.730(b)"
                    DosasiHyo32(1, 4) = "120X240"
                    DosasiHyo32(2, 4) = "120X270"
                    DosasiHyo32(3, 4) = "19,537"

                Else

                    ' Column 4 holds 105X300 in both rows here, which no earlier heavy-snow case
                    ' of the JAS branch does; each of those has 105X240 or 105X270 in row 1.
                    DosasiHyo31(0, 0) = "1.820(a)"
                    DosasiHyo31(1, 0) = "105X180"
                    DosasiHyo31(2, 0) = "105X210"
                    DosasiHyo31(3, 0) = "13,073"

                    ' Column 1 deepens in both rows against slate at the same depth and grade,
                    ' from 105X240 and 105X270 to 105X270 and 105X300. The load rises by 1,085,
                    ' from 17,757 to 18,842.
                    DosasiHyo31(0, 1) = "2.730(b)"
                    DosasiHyo31(1, 1) = "105X270"
                    DosasiHyo31(2, 1) = "105X300"
                    DosasiHyo31(3, 1) = "18,842"

                    DosasiHyo31(0, 3) = "1.820(a)"
                    DosasiHyo31(1, 3) = "105X210"
                    DosasiHyo31(2, 3) = "105X210"
                    DosasiHyo31(3, 3) = "14,553"

                    DosasiHyo31(0, 4) = "2.730(b)"
                    DosasiHyo31(1, 4) = "105X300"
                    DosasiHyo31(2, 4) = "105X300"
                    DosasiHyo31(3, 4) = "20,815"

                    ' Three 120-wide entries deepen against slate here: column 1 row 1, column 3
                    ' row 1 and column 4 row 2. Column 0 stays at 120X180 over 120X210.
                    DosasiHyo32(0, 0) = "1.820(a)"
                    DosasiHyo32(1, 0) = "120X180"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "13,073"

                    DosasiHyo32(0, 1) = "2.730(b)"
                    DosasiHyo32(1, 1) = "120X240"
                    DosasiHyo32(2, 1) = "120X270"
                    DosasiHyo32(3, 1) = "18,842"

                    DosasiHyo32(0, 3) = "1.820(a)"
                    DosasiHyo32(1, 3) = "120X210"
                    DosasiHyo32(2, 3) = "120X210"
                    DosasiHyo32(3, 3) = "14,553"

                    DosasiHyo32(0, 4) = "2.730(b)"
                    DosasiHyo32(1, 4) = "120X240"
                    DosasiHyo32(2, 4) = "120X300"
                    DosasiHyo32(3, 4) = "20,815"

                End If

            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級１" Then
                ' For slate, column 0 reads 13,025 at 1.5m 等級１. This sits between 12,301 at 1.0m
                ' 等級２ and 14,227 at 1.5m 等級２. A value outside that order here would stand out as
                ' an entry error.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    ' The 105-wide sections here equal those of the other finish at 1.0m 等級２ cell
                    ' for cell. The column 4 loads are 20,817 here against 20,815 there, so these
                    ' two input combinations yield nearly the same 105-wide table.
                    DosasiHyo31(0, 0) = "1.820(a)"
                    DosasiHyo31(1, 0) = "105X180"
                    DosasiHyo31(2, 0) = "105X210"
                    DosasiHyo31(3, 0) = "13,025"

                    DosasiHyo31(0, 1) = "2.730(b)"
                    DosasiHyo31(1, 1) = "105X270"
                    DosasiHyo31(2, 1) = "105X300"
                    DosasiHyo31(3, 1) = "18,724"

                    DosasiHyo31(0, 3) = "1.820(a)"
                    DosasiHyo31(1, 3) = "105X210"
                    DosasiHyo31(2, 3) = "105X210"
                    DosasiHyo31(3, 3) = "14,595"

                    DosasiHyo31(0, 4) = "2.730(b)"
                    DosasiHyo31(1, 4) = "105X300"
                    DosasiHyo31(2, 4) = "105X300"
                    DosasiHyo31(3, 4) = "20,817"

                    ' In the 120-wide table that match with the 1.0m 等級２ other-finish case breaks
                    ' at column 4 row 1, 120X270 here against 120X240 there. The other seven
                    ' section entries agree.
                    DosasiHyo32(0, 0) = "1.820(a)"
                    DosasiHyo32(1, 0) = "120X180"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "13,025"

                    DosasiHyo32(0, 1) = "2.730(b)"
                    DosasiHyo32(1, 1) = "120X240"
                    DosasiHyo32(2, 1) = "120X270"
                    DosasiHyo32(3, 1) = "18,724"

                    DosasiHyo32(0, 3) = "1.820(a)"
                    DosasiHyo32(1, 3) = "120X210"
                    DosasiHyo32(2, 3) = "120X210"
                    DosasiHyo32(3, 3) = "14,595"

                    DosasiHyo32(0, 4) = "2.730(b)"
                    DosasiHyo32(1, 4) = "120X270"
                    DosasiHyo32(2, 4) = "120X300"
                    DosasiHyo32(3, 4) = "20,817"


                Else

                    ' Against slate at 1.5m 等級１, this 105-wide table changes in only two cells:
                    ' column 0 row 1 becomes 105X210 instead of 105X180, and column 3 row 2
                    ' becomes 105X240 instead of 105X210.
                    DosasiHyo31(0, 0) = "1.820(a)"
                    DosasiHyo31(1, 0) = "105X210"
                    DosasiHyo31(2, 0) = "105X210"
                    DosasiHyo31(3, 0) = "13,751"

                    DosasiHyo31(0, 1) = "2.730(b)"
                    DosasiHyo31(1, 1) = "105X270"
                    DosasiHyo31(2, 1) = "105X300"
                    DosasiHyo31(3, 1) = "19,741"

                    DosasiHyo31(0, 3) = "1.820(a)"
                    DosasiHyo31(1, 3) = "105X210"
                    DosasiHyo31(2, 3) = "105X240"
                    DosasiHyo31(3, 3) = "15,466"

                    DosasiHyo31(0, 4) = "2.730(b)"
                    DosasiHyo31(1, 4) = "105X300"
                    DosasiHyo31(2, 4) = "105X300"
                    DosasiHyo31(3, 4) = "22,027"

                    ' The 120-wide table is the same for both finishes at 1.5m 等級１, and only the
                    ' loads differ. The gap runs from 726 in column 0 up to 1,210 in column 4,
                    ' where 22,027 stands against 20,817.
                    DosasiHyo32(0, 0) = "1.820(a)"
                    DosasiHyo32(1, 0) = "120X180"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "13,751"

                    DosasiHyo32(0, 1) = "2.730(b)"
                    DosasiHyo32(1, 1) = "120X240"
                    DosasiHyo32(2, 1) = "120X270"
                    DosasiHyo32(3, 1) = "19,741"

                    DosasiHyo32(0, 3) = "1.820(a)"
                    DosasiHyo32(1, 3) = "120X210"
                    DosasiHyo32(2, 3) = "120X210"
                    DosasiHyo32(3, 3) = "15,466"

                    DosasiHyo32(0, 4) = "2.730(b)"
                    DosasiHyo32(1, 4) = "120X270"
                    DosasiHyo32(2, 4) = "120X300"
                    DosasiHyo32(3, 4) = "22,027"

                End If

            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級２" Then
                ' Rows 1 and 2 often hold the same section from here on, for example 105X210 in
                ' both for column 0. Equal entries are valid data, not a copy slip to be
                ' corrected.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    ' These 105-wide entries recur unchanged for the other finish at 1.5m 等級２ and
                    ' for slate at 2.0m 等級１. This exact column set is therefore written three
                    ' times in this branch, and an edit to one copy leaves the other two as they
                    ' were.
                    DosasiHyo31(0, 0) = "1.820(a)"
                    DosasiHyo31(1, 0) = "105X210"
                    DosasiHyo31(2, 0) = "105X210"
                    DosasiHyo31(3, 0) = "14,227"

                    DosasiHyo31(0, 1) = "2.730(b)"
                    DosasiHyo31(1, 1) = "105X300"
                    DosasiHyo31(2, 1) = "105X300"
                    DosasiHyo31(3, 1) = "20,407"

                    DosasiHyo31(0, 3) = "1.820(a)"
                    DosasiHyo31(1, 3) = "105X240"
                    DosasiHyo31(2, 3) = "105X240"
                    DosasiHyo31(3, 3) = "16,037"

                    DosasiHyo31(0, 4) = "2.730(b)"
                    DosasiHyo31(1, 4) = "105X330"
                    DosasiHyo31(2, 4) = "105X300"
                    ' Row 2 is not always the deeper of the two section entries. Here row 1 is
                    ' 105X330 and row 2 is 105X300, so code reading these cells cannot treat row 2
                    ' as an upper bound of row 1.
                    DosasiHyo31(3, 4) = "22,821"

                    ' This 120-wide table reappears unchanged as the slate table at 2.0m 等級１. The
                    ' other-finish table at 1.5m 等級２ differs from it in column 1 row 2 and column
                    ' 3 row 2.
                    DosasiHyo32(0, 0) = "1.820(a)"
                    DosasiHyo32(1, 0) = "120X180"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "14,227"

                    DosasiHyo32(0, 1) = "2.730(b)"
                    DosasiHyo32(1, 1) = "120X270"
                    DosasiHyo32(2, 1) = "120X270"
                    DosasiHyo32(3, 1) = "20,407"

                    DosasiHyo32(0, 3) = "1.820(a)"
                    DosasiHyo32(1, 3) = "120X210"
                    DosasiHyo32(2, 3) = "120X210"
                    DosasiHyo32(3, 3) = "16,037"

                    DosasiHyo32(0, 4) = "2.730(b)"
                    DosasiHyo32(1, 4) = "120X300"
                    DosasiHyo32(2, 4) = "120X300"
                    DosasiHyo32(3, 4) = "22,821"

                Else

                    ' For the other finish at 1.5m 等級２, the loads exceed slate by 717, 1,004, 862
                    ' and 1,196 in columns 0, 1, 3 and 4, while the 105-wide sections stay as
                    ' written for slate.
                    DosasiHyo31(0, 0) = "1.820(a)"
                    DosasiHyo31(1, 0) = "105X210"
                    DosasiHyo31(2, 0) = "105X210"
                    DosasiHyo31(3, 0) = "14,944"

                    DosasiHyo31(0, 1) = "2.730(b)"
                    DosasiHyo31(1, 1) = "105X300"
                    DosasiHyo31(2, 1) = "105X300"
                    DosasiHyo31(3, 1) = "21,411"

                    DosasiHyo31(0, 3) = "1.820(a)"
                    DosasiHyo31(1, 3) = "105X240"
                    DosasiHyo31(2, 3) = "105X240"
                    DosasiHyo31(3, 3) = "16,899"

                    DosasiHyo31(0, 4) = "2.730(b)"
                    DosasiHyo31(1, 4) = "105X330"
                    DosasiHyo31(2, 4) = "105X300"
                    DosasiHyo31(3, 4) = "24,017"

                    DosasiHyo32(0, 0) = "1.820(a)"
                    DosasiHyo32(1, 0) = "120X180"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "14,944"

                    DosasiHyo32(0, 1) = "2.730(b)"
                    DosasiHyo32(1, 1) = "120X270"
                    DosasiHyo32(2, 1) = "120X300"
                    DosasiHyo32(3, 1) = "21,411"

                    DosasiHyo32(0, 3) = "1.820(a)"
                    DosasiHyo32(1, 3) = "120X210"
                    DosasiHyo32(2, 3) = "120X240"
                    DosasiHyo32(3, 3) = "16,899"

                    DosasiHyo32(0, 4) = "2.730(b)"
                    DosasiHyo32(1, 4) = "120X300"
                    DosasiHyo32(2, 4) = "120X300"
                    DosasiHyo32(3, 4) = "24,017"

                End If

            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級１" Then
                ' The 2.0m 等級１ slate load in column 0 is 14,343, only 116 above the 1.5m 等級２ value
                ' of 14,227. The two cases differ in several sections even though the loads are
                ' close.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    ' For slate, every section entry of both tables here equals the 1.5m 等級２ slate
                    ' case. Only row 3 changes, for example 20,501 against 20,407 in column 1.
                    DosasiHyo31(0, 0) = "1.820(a)"
                    DosasiHyo31(1, 0) = "105X210"
                    DosasiHyo31(2, 0) = "105X210"
                    DosasiHyo31(3, 0) = "14,343"

                    DosasiHyo31(0, 1) = "2.730(b)"
                    DosasiHyo31(1, 1) = "105X300"
                    DosasiHyo31(2, 1) = "105X300"
                    DosasiHyo31(3, 1) = "20,501"

                    DosasiHyo31(0, 3) = "1.820(a)"
                    DosasiHyo31(1, 3) = "105X240"
                    DosasiHyo31(2, 3) = "105X240"
                    DosasiHyo31(3, 3) = "16,313"

                    DosasiHyo31(0, 4) = "2.730(b)"
                    DosasiHyo31(1, 4) = "105X330"
                    DosasiHyo31(2, 4) = "105X300"
                    DosasiHyo31(3, 4) = "23,128"

                    DosasiHyo32(0, 0) = "1.820(a)"
                    DosasiHyo32(1, 0) = "120X180"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "14,343"

                    DosasiHyo32(0, 1) = "2.730(b)"
                    DosasiHyo32(1, 1) = "120X270"
                    DosasiHyo32(2, 1) = "120X270"
                    DosasiHyo32(3, 1) = "20,501"

                    DosasiHyo32(0, 3) = "1.820(a)"
                    DosasiHyo32(1, 3) = "120X210"
                    DosasiHyo32(2, 3) = "120X210"
                    DosasiHyo32(3, 3) = "16,313"

                    DosasiHyo32(0, 4) = "2.730(b)"
                    DosasiHyo32(1, 4) = "120X300"
                    DosasiHyo32(2, 4) = "120X300"
                    DosasiHyo32(3, 4) = "23,128"

                Else

                    DosasiHyo31(0, 0) = "1.820(a)"
                    DosasiHyo31(1, 0) = "105X210"
                    DosasiHyo31(2, 0) = "105X210"
                    DosasiHyo31(3, 0) = "15,024"

                    DosasiHyo31(0, 1) = "2.730(b)"
                    DosasiHyo31(1, 1) = "105X300"
                    DosasiHyo31(2, 1) = "105X300"
                    DosasiHyo31(3, 1) = "21,450"

                    DosasiHyo31(0, 3) = "1.820(a)"
                    DosasiHyo31(1, 3) = "105X240"
                    DosasiHyo31(2, 3) = "105X240"
                    DosasiHyo31(3, 3) = "17,139"

                    DosasiHyo31(0, 4) = "2.730(b)"
                    ' 105X360 in row 1 over 105X300 in row 2 is the only change from the slate
                    ' 105-wide table at this depth and grade, where column 4 row 1 is 105X330.
                    DosasiHyo31(1, 4) = "105X360"
                    DosasiHyo31(2, 4) = "105X300"
                    DosasiHyo31(3, 4) = "24,270"


                    ' Three 120-wide entries deepen against slate here: column 0 row 1 to 120X210,
                    ' column 1 row 2 to 120X300 and column 3 row 2 to 120X240.
                    DosasiHyo32(0, 0) = "1.820(a)"
                    DosasiHyo32(1, 0) = "120X210"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "15,024"

                    DosasiHyo32(0, 1) = "2.730(b)"
                    DosasiHyo32(1, 1) = "120X270"
                    DosasiHyo32(2, 1) = "120X300"
                    DosasiHyo32(3, 1) = "21,450"

                    DosasiHyo32(0, 3) = "1.820(a)"
                    DosasiHyo32(1, 3) = "120X210"
                    DosasiHyo32(2, 3) = "120X240"
                    DosasiHyo32(3, 3) = "17,139"

                    DosasiHyo32(0, 4) = "2.730(b)"
                    DosasiHyo32(1, 4) = "120X300"
                    DosasiHyo32(2, 4) = "120X300"
                    DosasiHyo32(3, 4) = "24,270"

                End If

            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級２" Then
                ' This is the heaviest case for slate: 15,821 in column 0 and 25,613 in column 4.
                ' It is the only slate case whose column 4 row 2 reaches 105X330.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    ' Every 105-wide entry in this case is 105X240 or deeper, and in each of the
                    ' four columns row 1 is at least as deep as row 2.
                    DosasiHyo31(0, 0) = "1.820(a)"
                    DosasiHyo31(1, 0) = "105X240"
                    DosasiHyo31(2, 0) = "105X240"
                    DosasiHyo31(3, 0) = "15,821"

                    DosasiHyo31(0, 1) = "2.730(b)"
                    DosasiHyo31(1, 1) = "105X330"
                    DosasiHyo31(2, 1) = "105X300"
                    DosasiHyo31(3, 1) = "22,560"

                    DosasiHyo31(0, 3) = "1.820(a)"
                    DosasiHyo31(1, 3) = "105X270"
                    DosasiHyo31(2, 3) = "105X240"
                    DosasiHyo31(3, 3) = "18,111"

                    DosasiHyo31(0, 4) = "2.730(b)"
                    DosasiHyo31(1, 4) = "105X360"
                    DosasiHyo31(2, 4) = "105X330"
                    DosasiHyo31(3, 4) = "25,613"

                    ' This 120-wide table is repeated without change for the other finish below.
                    ' At 2.0m 等級２ the finish therefore changes no 120-wide section, only the
                    ' loads.
                    DosasiHyo32(0, 0) = "1.820(a)"
                    DosasiHyo32(1, 0) = "120X210"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "15,821"

                    DosasiHyo32(0, 1) = "2.730(b)"
                    DosasiHyo32(1, 1) = "120X300"
                    DosasiHyo32(2, 1) = "120X300"
                    DosasiHyo32(3, 1) = "22,560"

                    DosasiHyo32(0, 3) = "1.820(a)"
                    DosasiHyo32(1, 3) = "120X240"
                    DosasiHyo32(2, 3) = "120X240"
                    DosasiHyo32(3, 3) = "18,111"

                    DosasiHyo32(0, 4) = "2.730(b)"
                    DosasiHyo32(1, 4) = "120X330"
                    DosasiHyo32(2, 4) = "120X300"
                    DosasiHyo32(3, 4) = "25,613"

                Else

                    ' Columns 0, 1 and 3 of this 105-wide table copy the slate case exactly, with
                    ' loads higher by 681, 948 and 826. Column 4 alone differs in its sections.
                    DosasiHyo31(0, 0) = "1.820(a)"
                    DosasiHyo31(1, 0) = "105X240"
                    DosasiHyo31(2, 0) = "105X240"
                    DosasiHyo31(3, 0) = "16,502"

                    DosasiHyo31(0, 1) = "2.730(b)"
                    DosasiHyo31(1, 1) = "105X330"
                    DosasiHyo31(2, 1) = "105X300"
                    DosasiHyo31(3, 1) = "23,508"

                    DosasiHyo31(0, 3) = "1.820(a)"
                    DosasiHyo31(1, 3) = "105X270"
                    DosasiHyo31(2, 3) = "105X240"
                    DosasiHyo31(3, 3) = "18,937"

                    DosasiHyo31(0, 4) = "2.730(b)"
                    ' "-" is the only entry in rows 1 and 2 that is not a width-by-depth section.
                    ' It occurs only in DosasiHyo31 column 4 for 2.0m, 等級２ and a finish other than
                    ' slate, in both standard branches. Splitting this cell on "X" yields no width
                    ' or depth.
                    DosasiHyo31(1, 4) = "-"
                    ' Row 2 of this column still holds a full section, 105X330, so the 2.730 span
                    ' of the second group keeps one width-by-depth entry beside the "-".
                    DosasiHyo31(2, 4) = "105X330"
                    ' At 26,755 this is the largest load the method writes anywhere, 1,142 above
                    ' the slate value of 25,613 in the same cell.
                    DosasiHyo31(3, 4) = "26,755"

                    ' The 120-wide table has no "-". For this case column 4 holds 120X330 over
                    ' 120X300, the same as for slate.
                    DosasiHyo32(0, 0) = "1.820(a)"
                    DosasiHyo32(1, 0) = "120X210"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "16,502"

                    DosasiHyo32(0, 1) = "2.730(b)"
                    DosasiHyo32(1, 1) = "120X300"
                    DosasiHyo32(2, 1) = "120X300"
                    DosasiHyo32(3, 1) = "23,508"

                    DosasiHyo32(0, 3) = "1.820(a)"
                    DosasiHyo32(1, 3) = "120X240"
                    DosasiHyo32(2, 3) = "120X240"
                    DosasiHyo32(3, 3) = "18,937"

                    DosasiHyo32(0, 4) = "2.730(b)"
                    DosasiHyo32(1, 4) = "120X330"
                    DosasiHyo32(2, 4) = "120X300"
                    DosasiHyo32(3, 4) = "26,755"

                End If

            End If


        Else
            ' The branch for every standard other than "JAS規格材". Its structure, span labels and
            ' load values mirror the JAS branch above cell for cell; only rows 1 and 2 change.
            ' Columns 2 and 5 are again filled only for 一般地.
            If ChiikiMokuzai = "一般地" Then
                ' The finish test again sits inside each region test, so the literal "石綿ｽﾚｰﾄ葺"
                ' appears in fourteen separate comparisons across both standards. A change to that
                ' value has to reach every one of them.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    ' Columns 0 and 1 match the JAS slate table exactly. In each of columns 2 to
                    ' 5, row 1 is one step deeper here and row 2 is unchanged; for example, column
                    ' 3 row 1 is 105X180 against 105X150 there.
                    DosasiHyo31(0, 0) = "1.820(a)"
                    DosasiHyo31(1, 0) = "105X150"
                    DosasiHyo31(2, 0) = "105X180"
                    DosasiHyo31(3, 0) = "7,501"

                    DosasiHyo31(0, 1) = "2.730(b)"
                    DosasiHyo31(1, 1) = "105X210"
                    DosasiHyo31(2, 1) = "105X270"
                    DosasiHyo31(3, 1) = "11,037"

                    DosasiHyo31(0, 2) = "3.640(c)(d)"
                    ' Under this standard the 3.640 span in the first group lists 105X300, where
                    ' the JAS branch lists 105X270 for the same load of 15,001.
                    DosasiHyo31(1, 2) = "105X300"
                    DosasiHyo31(2, 2) = "105X360"
                    DosasiHyo31(3, 2) = "15,001"

                    DosasiHyo31(0, 3) = "1.820(a)"
                    DosasiHyo31(1, 3) = "105X180"
                    DosasiHyo31(2, 3) = "105X210"
                    DosasiHyo31(3, 3) = "7,876"

                    DosasiHyo31(0, 4) = "2.730(b)"
                    DosasiHyo31(1, 4) = "105X240"
                    DosasiHyo31(2, 4) = "105X270"
                    DosasiHyo31(3, 4) = "11,537"

                    DosasiHyo31(0, 5) = "3.640(c)(d)"
                    DosasiHyo31(1, 5) = "105X300"
                    DosasiHyo31(2, 5) = "105X360"
                    DosasiHyo31(3, 5) = "15,751"

                    ' Row 2 equals the JAS slate 120-wide table in every column, and row 1 is
                    ' deeper in every column except column 4. 120X150 takes the place of 120X135
                    ' in columns 0 and 3.
                    DosasiHyo32(0, 0) = "1.820(a)"
                    DosasiHyo32(1, 0) = "120X150"
                    DosasiHyo32(2, 0) = "120X180"
                    DosasiHyo32(3, 0) = "7,501"

                    DosasiHyo32(0, 1) = "2.730(b)"
                    DosasiHyo32(1, 1) = "120X210"
                    DosasiHyo32(2, 1) = "120X240"
                    DosasiHyo32(3, 1) = "11,037"

                    DosasiHyo32(0, 2) = "3.640(c)(d)"
                    DosasiHyo32(1, 2) = "120X270"
                    DosasiHyo32(2, 2) = "120X330"
                    DosasiHyo32(3, 2) = "15,001"

                    DosasiHyo32(0, 3) = "1.820(a)"
                    DosasiHyo32(1, 3) = "120X150"
                    DosasiHyo32(2, 3) = "120X180"
                    DosasiHyo32(3, 3) = "7,876"

                    DosasiHyo32(0, 4) = "2.730(b)"
                    DosasiHyo32(1, 4) = "120X210"
                    DosasiHyo32(2, 4) = "120X270"
                    DosasiHyo32(3, 4) = "11,537"

                    DosasiHyo32(0, 5) = "3.640(c)(d)"
                    DosasiHyo32(1, 5) = "120X270"
                    DosasiHyo32(2, 5) = "120X360"
                    DosasiHyo32(3, 5) = "15,751"

                Else
                    ' Both groups of this table hold identical sections span for span:
                    ' 105X180/105X210, 105X240/105X270 and 105X300/105X360. Row 3 is the only
                    ' thing that separates columns 0 to 2 from columns 3 to 5.
                    DosasiHyo31(0, 0) = "1.820(a)"
                    DosasiHyo31(1, 0) = "105X180"
                    DosasiHyo31(2, 0) = "105X210"
                    DosasiHyo31(3, 0) = "8,363"

                    DosasiHyo31(0, 1) = "2.730(b)"
                    DosasiHyo31(1, 1) = "105X240"
                    DosasiHyo31(2, 1) = "105X270"
                    DosasiHyo31(3, 1) = "12,258"

                    DosasiHyo31(0, 2) = "3.640(c)(d)"
                    DosasiHyo31(1, 2) = "105X300"
                    DosasiHyo31(2, 2) = "105X360"
                    DosasiHyo31(3, 2) = "16,726"

                    DosasiHyo31(0, 3) = "1.820(a)"
                    DosasiHyo31(1, 3) = "105X180"
                    DosasiHyo31(2, 3) = "105X210"
                    DosasiHyo31(3, 3) = "8,883"

                    DosasiHyo31(0, 4) = "2.730(b)"
                    DosasiHyo31(1, 4) = "105X240"
                    DosasiHyo31(2, 4) = "105X270"
                    DosasiHyo31(3, 4) = "12,952"

                    DosasiHyo31(0, 5) = "3.640(c)(d)"
                    DosasiHyo31(1, 5) = "105X300"
                    DosasiHyo31(2, 5) = "105X360"
                    DosasiHyo31(3, 5) = "17,766"

                    ' Against the JAS other-finish 120-wide table, columns 0 and 1 are unchanged,
                    ' and columns 2 to 5 are one step deeper in row 1 only. This is the same
                    ' pattern the slate 105-wide tables show between the two standards.
                    DosasiHyo32(0, 0) = "1.820(a)"
                    DosasiHyo32(1, 0) = "120X150"
                    DosasiHyo32(2, 0) = "120X180"
                    DosasiHyo32(3, 0) = "8,363"

                    DosasiHyo32(0, 1) = "2.730(b)"
                    DosasiHyo32(1, 1) = "120X210"
                    DosasiHyo32(2, 1) = "120X270"
                    DosasiHyo32(3, 1) = "12,258"

                    DosasiHyo32(0, 2) = "3.640(c)(d)"
                    DosasiHyo32(1, 2) = "120X300"
                    DosasiHyo32(2, 2) = "120X360"
                    DosasiHyo32(3, 2) = "16,726"

                    ' Column 3 is 120X180 in both rows. It is deeper in row 1 than column 0's
                    ' 120X150 while sharing its row 2 depth of 180.
                    DosasiHyo32(0, 3) = "1.820(a)"
                    DosasiHyo32(1, 3) = "120X180"
                    DosasiHyo32(2, 3) = "120X180"
                    DosasiHyo32(3, 3) = "8,883"

                    DosasiHyo32(0, 4) = "2.730(b)"
                    DosasiHyo32(1, 4) = "120X240"
                    DosasiHyo32(2, 4) = "120X270"
                    DosasiHyo32(3, 4) = "12,952"

                    DosasiHyo32(0, 5) = "3.640(c)(d)"
                    DosasiHyo32(1, 5) = "120X300"
                    DosasiHyo32(2, 5) = "120X360"
                    DosasiHyo32(3, 5) = "17,766"

                End If

            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級１" Then
                ' The heavy-snow structure repeats here: columns 0, 1, 3 and 4 only, with the same
                ' loads as the matching JAS case (11,457 in column 0 for slate at 1.0m 等級１).
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    ' Columns 0 and 1 match the JAS 105-wide table for this case. Column 3 row 1
                    ' is 105X210 here against 105X180 there, and column 4 row 1 is 105X270 against
                    ' 105X240.
                    DosasiHyo31(0, 0) = "1.820(a)"
                    DosasiHyo31(1, 0) = "105X180"
                    DosasiHyo31(2, 0) = "105X210"
                    DosasiHyo31(3, 0) = "11,457"

                    DosasiHyo31(0, 1) = "2.730(b)"
                    DosasiHyo31(1, 1) = "105X240"
                    DosasiHyo31(2, 1) = "105X270"
                    DosasiHyo31(3, 1) = "16,571"


                    DosasiHyo31(0, 3) = "1.820(a)"
                    DosasiHyo31(1, 3) = "105X210"
                    DosasiHyo31(2, 3) = "105X210"
                    DosasiHyo31(3, 3) = "12,632"

                    DosasiHyo31(0, 4) = "2.730(b)"
                    DosasiHyo31(1, 4) = "105X270"
                    DosasiHyo31(2, 4) = "105X300"
                    DosasiHyo31(3, 4) = "18,138"



                    DosasiHyo32(0, 0) = "1.820(a)"
                    ' Column 0 here is 120X180 in both rows, where the JAS table uses 120X150 over
                    ' 120X180 for the same load of 11,457.
                    DosasiHyo32(1, 0) = "120X180"
                    DosasiHyo32(2, 0) = "120X180"
                    DosasiHyo32(3, 0) = "11,457"

                    DosasiHyo32(0, 1) = "2.730(b)"
                    DosasiHyo32(1, 1) = "120X240"
                    DosasiHyo32(2, 1) = "120X270"
                    DosasiHyo32(3, 1) = "16,571"

                    DosasiHyo32(0, 3) = "1.820(a)"
                    DosasiHyo32(1, 3) = "120X180"
                    DosasiHyo32(2, 3) = "120X210"
                    DosasiHyo32(3, 3) = "12,632"

                    DosasiHyo32(0, 4) = "2.730(b)"
                    DosasiHyo32(1, 4) = "120X240"
                    DosasiHyo32(2, 4) = "120X270"
                    DosasiHyo32(3, 4) = "18,138"

                Else
                    ' Against the JAS 105-wide table for this case, row 1 is one step deeper in
                    ' columns 0, 1 and 3, and row 2 is the same in all four columns.
                    DosasiHyo31(0, 0) = "1.820(a)"
                    DosasiHyo31(1, 0) = "105X210"
                    DosasiHyo31(2, 0) = "105X210"
                    DosasiHyo31(3, 0) = "12,229"

                    DosasiHyo31(0, 1) = "2.730(b)"
                    DosasiHyo31(1, 1) = "105X270"
                    DosasiHyo31(2, 1) = "105X270"
                    DosasiHyo31(3, 1) = "17,656"

                    DosasiHyo31(0, 3) = "1.820(a)"
                    DosasiHyo31(1, 3) = "105X210"
                    DosasiHyo31(2, 3) = "105X210"
                    DosasiHyo31(3, 3) = "13,549"

                    DosasiHyo31(0, 4) = "2.730(b)"
                    DosasiHyo31(1, 4) = "105X270"
                    DosasiHyo31(2, 4) = "105X300"
                    DosasiHyo31(3, 4) = "19,416"

                    ' The 120-wide table follows the same pattern: row 1 is deeper than in the JAS
                    ' table for this case in columns 1, 3 and 4, and row 2 matches in every
                    ' column.
                    DosasiHyo32(0, 0) = "1.820(a)"
                    DosasiHyo32(1, 0) = "120X180"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "12,229"

                    DosasiHyo32(0, 1) = "2.730(b)"
                    DosasiHyo32(1, 1) = "120X240"
                    DosasiHyo32(2, 1) = "120X270"
                    DosasiHyo32(3, 1) = "17,656"

                    DosasiHyo32(0, 3) = "1.820(a)"
                    DosasiHyo32(1, 3) = "120X210"
                    DosasiHyo32(2, 3) = "120X210"
                    DosasiHyo32(3, 3) = "13,549"

                    DosasiHyo32(0, 4) = "2.730(b)"
                    DosasiHyo32(1, 4) = "120X270"
                    DosasiHyo32(2, 4) = "120X270"
                    DosasiHyo32(3, 4) = "19,416"

                End If

            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級２" Then
                ' The And on the ElseIf above evaluates all three comparisons even when the first
                ' one fails. Each is a plain string comparison with no side effect, so the branch
                ' chosen is the same as with AndAlso.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    ' Both tables repeat, entry for entry in rows 1 and 2, the 1.0m 等級１
                    ' other-finish case of this standard. Only row 3 differs, by 72 to 121 per
                    ' column, for example 12,301 against 12,229 in column 0.
                    DosasiHyo31(0, 0) = "1.820(a)"
                    DosasiHyo31(1, 0) = "105X210"
                    DosasiHyo31(2, 0) = "105X210"
                    DosasiHyo31(3, 0) = "12,301"

                    DosasiHyo31(0, 1) = "2.730(b)"
                    DosasiHyo31(1, 1) = "105X270"
                    DosasiHyo31(2, 1) = "105X270"
                    DosasiHyo31(3, 1) = "17,757"

                    DosasiHyo31(0, 3) = "1.820(a)"
                    DosasiHyo31(1, 3) = "105X210"
                    DosasiHyo31(2, 3) = "105X210"
                    DosasiHyo31(3, 3) = "13,636"

                    DosasiHyo31(0, 4) = "2.730(b)"
                    DosasiHyo31(1, 4) = "105X270"
                    DosasiHyo31(2, 4) = "105X300"
                    DosasiHyo31(3, 4) = "19,537"

                    DosasiHyo32(0, 0) = "1.820(a)"
                    DosasiHyo32(1, 0) = "120X180"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "12,301"

                    DosasiHyo32(0, 1) = "2.730(b)"
                    DosasiHyo32(1, 1) = "120X240"
                    DosasiHyo32(2, 1) = "120X270"
                    DosasiHyo32(3, 1) = "17,757"

                    DosasiHyo32(0, 3) = "1.820(a)"
                    DosasiHyo32(1, 3) = "120X210"
                    DosasiHyo32(2, 3) = "120X210"
                    DosasiHyo32(3, 3) = "13,636"

                    DosasiHyo32(0, 4) = "2.730(b)"
                    DosasiHyo32(1, 4) = "120X270"
                    DosasiHyo32(2, 4) = "120X270"
                    DosasiHyo32(3, 4) = "19,537"

                Else

                    ' Only column 0 row 1 separates this 105-wide table from the JAS one for the
                    ' same case: 105X210 here, 105X180 there.
                    DosasiHyo31(0, 0) = "1.820(a)"
                    DosasiHyo31(1, 0) = "105X210"
                    DosasiHyo31(2, 0) = "105X210"
                    DosasiHyo31(3, 0) = "13,073"

                    DosasiHyo31(0, 1) = "2.730(b)"
                    DosasiHyo31(1, 1) = "105X270"
                    DosasiHyo31(2, 1) = "105X300"
                    DosasiHyo31(3, 1) = "18,842"

                    DosasiHyo31(0, 3) = "1.820(a)"
                    DosasiHyo31(1, 3) = "105X210"
                    DosasiHyo31(2, 3) = "105X210"
                    DosasiHyo31(3, 3) = "14,553"

                    DosasiHyo31(0, 4) = "2.730(b)"
                    DosasiHyo31(1, 4) = "105X300"
                    DosasiHyo31(2, 4) = "105X300"
                    DosasiHyo31(3, 4) = "20,815"

                    ' The 120-wide table also differs from the JAS one for this case in a single
                    ' cell, column 4 row 1, which is 120X270 here against 120X240 there.
                    DosasiHyo32(0, 0) = "1.820(a)"
                    DosasiHyo32(1, 0) = "120X180"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "13,073"

                    DosasiHyo32(0, 1) = "2.730(b)"
                    DosasiHyo32(1, 1) = "120X240"
                    DosasiHyo32(2, 1) = "120X270"
                    DosasiHyo32(3, 1) = "18,842"

                    DosasiHyo32(0, 3) = "1.820(a)"
                    DosasiHyo32(1, 3) = "120X210"
                    DosasiHyo32(2, 3) = "120X210"
                    DosasiHyo32(3, 3) = "14,553"

                    DosasiHyo32(0, 4) = "2.730(b)"
                    DosasiHyo32(1, 4) = "120X270"
                    DosasiHyo32(2, 4) = "120X300"
                    DosasiHyo32(3, 4) = "20,815"

                End If

            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級１" Then
                ' The six heavy-snow conditions in each standard name distinct depth and grade
                ' pairs. At most one can match, so their order does not change which table is
                ' written.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    DosasiHyo31(0, 0) = "1.820(a)"
                    DosasiHyo31(1, 0) = "105X210"
                    DosasiHyo31(2, 0) = "105X210"
                    DosasiHyo31(3, 0) = "13,025"

                    DosasiHyo31(0, 1) = "2.730(b)"
                    DosasiHyo31(1, 1) = "105X270"
                    DosasiHyo31(2, 1) = "105X300"
                    DosasiHyo31(3, 1) = "18,724"

                    DosasiHyo31(0, 3) = "1.820(a)"
                    ' Column 3 reads 105X240 over 105X210 here, while the JAS table for the same
                    ' case holds 105X210 in both rows. The rest of this 105-wide table matches JAS
                    ' except column 0 row 1.
                    DosasiHyo31(1, 3) = "105X240"
                    DosasiHyo31(2, 3) = "105X210"
                    DosasiHyo31(3, 3) = "14,595"

                    DosasiHyo31(0, 4) = "2.730(b)"
                    DosasiHyo31(1, 4) = "105X300"
                    DosasiHyo31(2, 4) = "105X300"
                    DosasiHyo31(3, 4) = "20,817"


                    ' The 120-wide table differs from the JAS one for this case only in column 0
                    ' row 1, 120X210 against 120X180.
                    DosasiHyo32(0, 0) = "1.820(a)"
                    DosasiHyo32(1, 0) = "120X210"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "13,025"

                    DosasiHyo32(0, 1) = "2.730(b)"
                    DosasiHyo32(1, 1) = "120X240"
                    DosasiHyo32(2, 1) = "120X270"
                    DosasiHyo32(3, 1) = "18,724"

                    DosasiHyo32(0, 3) = "1.820(a)"
                    DosasiHyo32(1, 3) = "120X210"
                    DosasiHyo32(2, 3) = "120X210"
                    DosasiHyo32(3, 3) = "14,595"

                    DosasiHyo32(0, 4) = "2.730(b)"
                    DosasiHyo32(1, 4) = "120X270"
                    DosasiHyo32(2, 4) = "120X300"
                    DosasiHyo32(3, 4) = "20,817"

                Else

                    ' Only column 3 row 1 differs from the JAS 105-wide table for this case,
                    ' 105X240 here against 105X210 there.
                    DosasiHyo31(0, 0) = "1.820(a)"
                    DosasiHyo31(1, 0) = "105X210"
                    DosasiHyo31(2, 0) = "105X210"
                    DosasiHyo31(3, 0) = "13,751"

                    DosasiHyo31(0, 1) = "2.730(b)"
                    DosasiHyo31(1, 1) = "105X270"
                    DosasiHyo31(2, 1) = "105X300"
                    DosasiHyo31(3, 1) = "19,741"

                    DosasiHyo31(0, 3) = "1.820(a)"
                    DosasiHyo31(1, 3) = "105X240"
                    DosasiHyo31(2, 3) = "105X240"
                    DosasiHyo31(3, 3) = "15,466"

                    DosasiHyo31(0, 4) = "2.730(b)"
                    DosasiHyo31(1, 4) = "105X300"
                    DosasiHyo31(2, 4) = "105X300"
                    DosasiHyo31(3, 4) = "22,027"

                    ' Against slate in this standard, the 120-wide table changes only in column 1
                    ' row 1, from 120X240 to 120X270. Against the JAS table for this case, columns
                    ' 0 and 1 both differ in row 1.
                    DosasiHyo32(0, 0) = "1.820(a)"
                    DosasiHyo32(1, 0) = "120X210"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "13,751"

                    DosasiHyo32(0, 1) = "2.730(b)"
                    DosasiHyo32(1, 1) = "120X270"
                    DosasiHyo32(2, 1) = "120X270"
                    DosasiHyo32(3, 1) = "19,741"

                    DosasiHyo32(0, 3) = "1.820(a)"
                    DosasiHyo32(1, 3) = "120X210"
                    DosasiHyo32(2, 3) = "120X210"
                    DosasiHyo32(3, 3) = "15,466"

                    DosasiHyo32(0, 4) = "2.730(b)"
                    DosasiHyo32(1, 4) = "120X270"
                    DosasiHyo32(2, 4) = "120X300"
                    DosasiHyo32(3, 4) = "22,027"
                End If

            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級２" Then
                ' The 1.5m 等級２ loads match the JAS branch exactly (14,227 in column 0 for slate),
                ' though several sections here are deeper.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    ' For slate, this 105-wide table matches the JAS one for the same case cell
                    ' for cell. The entries that differ between the standards here are all in the
                    ' 120-wide table.
                    DosasiHyo31(0, 0) = "1.820(a)"
                    DosasiHyo31(1, 0) = "105X210"
                    DosasiHyo31(2, 0) = "105X210"
                    DosasiHyo31(3, 0) = "14,227"

                    DosasiHyo31(0, 1) = "2.730(b)"
                    DosasiHyo31(1, 1) = "105X300"
                    DosasiHyo31(2, 1) = "105X300"
                    DosasiHyo31(3, 1) = "20,407"

                    DosasiHyo31(0, 3) = "1.820(a)"
                    DosasiHyo31(1, 3) = "105X240"
                    DosasiHyo31(2, 3) = "105X240"
                    DosasiHyo31(3, 3) = "16,037"

                    DosasiHyo31(0, 4) = "2.730(b)"
                    DosasiHyo31(1, 4) = "105X330"
                    DosasiHyo31(2, 4) = "105X300"
                    DosasiHyo31(3, 4) = "22,821"

                    DosasiHyo32(0, 0) = "1.820(a)"
                    DosasiHyo32(1, 0) = "120X210"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "14,227"

                    DosasiHyo32(0, 1) = "2.730(b)"
                    DosasiHyo32(1, 1) = "120X270"
                    DosasiHyo32(2, 1) = "120X270"
                    DosasiHyo32(3, 1) = "20,407"

                    DosasiHyo32(0, 3) = "1.820(a)"
                    ' Column 3 reads 120X240 over 120X210, while the JAS 120-wide table for this
                    ' case holds 120X210 in both rows. Column 0 row 1 is the only other cell where
                    ' the two differ.
                    DosasiHyo32(1, 3) = "120X240"
                    DosasiHyo32(2, 3) = "120X210"
                    DosasiHyo32(3, 3) = "16,037"

                    DosasiHyo32(0, 4) = "2.730(b)"
                    DosasiHyo32(1, 4) = "120X300"
                    DosasiHyo32(2, 4) = "120X300"
                    DosasiHyo32(3, 4) = "22,821"

                Else

                    ' Row 1 is 105X240 and row 2 is 105X210 in this cell, so here too row 2 can be
                    ' shallower than row 1.
                    DosasiHyo31(0, 0) = "1.820(a)"
                    DosasiHyo31(1, 0) = "105X240"
                    DosasiHyo31(2, 0) = "105X210"
                    DosasiHyo31(3, 0) = "14,944"

                    DosasiHyo31(0, 1) = "2.730(b)"
                    DosasiHyo31(1, 1) = "105X300"
                    DosasiHyo31(2, 1) = "105X300"
                    DosasiHyo31(3, 1) = "21,411"

                    DosasiHyo31(0, 3) = "1.820(a)"
                    DosasiHyo31(1, 3) = "105X240"
                    DosasiHyo31(2, 3) = "105X240"
                    DosasiHyo31(3, 3) = "16,899"

                    DosasiHyo31(0, 4) = "2.730(b)"
                    DosasiHyo31(1, 4) = "105X330"
                    DosasiHyo31(2, 4) = "105X300"
                    DosasiHyo31(3, 4) = "24,017"

                    ' Against the JAS 120-wide table for this case, row 1 is deeper in columns 0
                    ' and 3: 120X210 against 120X180, and 120X240 against 120X210. Columns 1 and 4
                    ' match.
                    DosasiHyo32(0, 0) = "1.820(a)"
                    DosasiHyo32(1, 0) = "120X210"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "14,944"

                    DosasiHyo32(0, 1) = "2.730(b)"
                    DosasiHyo32(1, 1) = "120X270"
                    DosasiHyo32(2, 1) = "120X300"
                    DosasiHyo32(3, 1) = "21,411"

                    DosasiHyo32(0, 3) = "1.820(a)"
                    DosasiHyo32(1, 3) = "120X240"
                    DosasiHyo32(2, 3) = "120X240"
                    DosasiHyo32(3, 3) = "16,899"

                    DosasiHyo32(0, 4) = "2.730(b)"
                    DosasiHyo32(1, 4) = "120X300"
                    DosasiHyo32(2, 4) = "120X300"
                    DosasiHyo32(3, 4) = "24,017"

                End If

            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級１" Then
                ' This pair and the next cover 2.0m, the largest depth any condition tests; a
                ' depth beyond it matches no ElseIf in either standard.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    ' Only column 0 row 1 sets this 105-wide table apart from the JAS one for the
                    ' same case: 105X240 over 105X210 here, 105X210 twice there.
                    DosasiHyo31(0, 0) = "1.820(a)"
                    DosasiHyo31(1, 0) = "105X240"
                    DosasiHyo31(2, 0) = "105X210"
                    DosasiHyo31(3, 0) = "14,343"

                    DosasiHyo31(0, 1) = "2.730(b)"
                    DosasiHyo31(1, 1) = "105X300"
                    DosasiHyo31(2, 1) = "105X300"
                    DosasiHyo31(3, 1) = "20,501"

                    DosasiHyo31(0, 3) = "1.820(a)"
                    DosasiHyo31(1, 3) = "105X240"
                    DosasiHyo31(2, 3) = "105X240"
                    DosasiHyo31(3, 3) = "16,313"

                    DosasiHyo31(0, 4) = "2.730(b)"
                    DosasiHyo31(1, 4) = "105X330"
                    DosasiHyo31(2, 4) = "105X300"
                    DosasiHyo31(3, 4) = "23,128"

                    ' This 120-wide table repeats the 1.5m 等級２ slate table of this standard
                    ' unchanged, including column 3's 120X240 over 120X210. The column 0 load is
                    ' 116 higher, 14,343 against 14,227.
                    DosasiHyo32(0, 0) = "1.820(a)"
                    DosasiHyo32(1, 0) = "120X210"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "14,343"

                    DosasiHyo32(0, 1) = "2.730(b)"
                    DosasiHyo32(1, 1) = "120X270"
                    DosasiHyo32(2, 1) = "120X270"
                    DosasiHyo32(3, 1) = "20,501"

                    DosasiHyo32(0, 3) = "1.820(a)"
                    DosasiHyo32(1, 3) = "120X240"
                    DosasiHyo32(2, 3) = "120X210"
                    DosasiHyo32(3, 3) = "16,313"

                    DosasiHyo32(0, 4) = "2.730(b)"
                    DosasiHyo32(1, 4) = "120X300"
                    DosasiHyo32(2, 4) = "120X300"
                    DosasiHyo32(3, 4) = "23,128"

                Else

                    ' Against slate at this depth and grade, only column 4 row 1 changes, 105X360
                    ' against 105X330. This is the same single change the JAS branch makes between
                    ' its two 2.0m 等級１ tables.
                    DosasiHyo31(0, 0) = "1.820(a)"
                    DosasiHyo31(1, 0) = "105X240"
                    DosasiHyo31(2, 0) = "105X210"
                    DosasiHyo31(3, 0) = "15,024"

                    DosasiHyo31(0, 1) = "2.730(b)"
                    DosasiHyo31(1, 1) = "105X300"
                    DosasiHyo31(2, 1) = "105X300"
                    DosasiHyo31(3, 1) = "21,450"

                    DosasiHyo31(0, 3) = "1.820(a)"
                    DosasiHyo31(1, 3) = "105X240"
                    DosasiHyo31(2, 3) = "105X240"
                    DosasiHyo31(3, 3) = "17,139"

                    DosasiHyo31(0, 4) = "2.730(b)"
                    DosasiHyo31(1, 4) = "105X360"
                    DosasiHyo31(2, 4) = "105X300"
                    DosasiHyo31(3, 4) = "24,270"


                    ' This 120-wide table equals the 1.5m 等級２ other-finish table of this standard.
                    ' The column 0 loads differ by just 80, 15,024 against 14,944.
                    DosasiHyo32(0, 0) = "1.820(a)"
                    DosasiHyo32(1, 0) = "120X210"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "15,024"

                    DosasiHyo32(0, 1) = "2.730(b)"
                    DosasiHyo32(1, 1) = "120X270"
                    DosasiHyo32(2, 1) = "120X300"
                    DosasiHyo32(3, 1) = "21,450"

                    DosasiHyo32(0, 3) = "1.820(a)"
                    DosasiHyo32(1, 3) = "120X240"
                    DosasiHyo32(2, 3) = "120X240"
                    DosasiHyo32(3, 3) = "17,139"

                    DosasiHyo32(0, 4) = "2.730(b)"
                    DosasiHyo32(1, 4) = "120X300"
                    DosasiHyo32(2, 4) = "120X300"
                    DosasiHyo32(3, 4) = "24,270"

                End If

            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級２" Then
                ' This is the heaviest slate case for this standard, with the same loads as the
                ' JAS branch: 15,821 in column 0 and 25,613 in column 4.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    ' The 105-wide tables for both finishes at 2.0m 等級２ match the JAS ones cell
                    ' for cell, including the "-". The two standards differ here only in the
                    ' 120-wide table.
                    DosasiHyo31(0, 0) = "1.820(a)"
                    DosasiHyo31(1, 0) = "105X240"
                    DosasiHyo31(2, 0) = "105X240"
                    DosasiHyo31(3, 0) = "15,821"

                    DosasiHyo31(0, 1) = "2.730(b)"
                    DosasiHyo31(1, 1) = "105X330"
                    DosasiHyo31(2, 1) = "105X300"
                    DosasiHyo31(3, 1) = "22,560"

                    DosasiHyo31(0, 3) = "1.820(a)"
                    DosasiHyo31(1, 3) = "105X270"
                    DosasiHyo31(2, 3) = "105X240"
                    DosasiHyo31(3, 3) = "18,111"

                    DosasiHyo31(0, 4) = "2.730(b)"
                    DosasiHyo31(1, 4) = "105X360"
                    DosasiHyo31(2, 4) = "105X330"
                    DosasiHyo31(3, 4) = "25,613"

                    DosasiHyo32(0, 0) = "1.820(a)"
                    ' Column 0 holds 120X240 in row 1 over 120X210 in row 2. This is the only cell
                    ' in which this 120-wide table differs from the JAS one for the same case,
                    ' which has 120X210 twice.
                    DosasiHyo32(1, 0) = "120X240"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "15,821"

                    DosasiHyo32(0, 1) = "2.730(b)"
                    DosasiHyo32(1, 1) = "120X300"
                    DosasiHyo32(2, 1) = "120X300"
                    DosasiHyo32(3, 1) = "22,560"

                    DosasiHyo32(0, 3) = "1.820(a)"
                    DosasiHyo32(1, 3) = "120X240"
                    DosasiHyo32(2, 3) = "120X240"
                    DosasiHyo32(3, 3) = "18,111"

                    DosasiHyo32(0, 4) = "2.730(b)"
                    DosasiHyo32(1, 4) = "120X330"
                    DosasiHyo32(2, 4) = "120X300"
                    DosasiHyo32(3, 4) = "25,613"

                Else

                    ' As in the JAS branch, this table keeps columns 0, 1 and 3 of the slate case
                    ' and changes only column 4.
                    DosasiHyo31(0, 0) = "1.820(a)"
                    DosasiHyo31(1, 0) = "105X240"
                    DosasiHyo31(2, 0) = "105X240"
                    DosasiHyo31(3, 0) = "16,502"

                    DosasiHyo31(0, 1) = "2.730(b)"
                    DosasiHyo31(1, 1) = "105X330"
                    DosasiHyo31(2, 1) = "105X300"
                    DosasiHyo31(3, 1) = "23,508"

                    DosasiHyo31(0, 3) = "1.820(a)"
                    DosasiHyo31(1, 3) = "105X270"
                    DosasiHyo31(2, 3) = "105X240"
                    DosasiHyo31(3, 3) = "18,937"

                    DosasiHyo31(0, 4) = "2.730(b)"
                    ' The same "-" entry as in the JAS branch, for the same input combination and
                    ' cell.
                    DosasiHyo31(1, 4) = "-"
                    DosasiHyo31(2, 4) = "105X330"
                    DosasiHyo31(3, 4) = "26,755"

                    ' The 120-wide table is the same as for slate above. At 2.0m 等級２ in this
                    ' standard, the finish therefore changes only the loads and the single
                    ' 105-wide cell in column 4.
                    DosasiHyo32(0, 0) = "1.820(a)"
                    DosasiHyo32(1, 0) = "120X240"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "16,502"

                    DosasiHyo32(0, 1) = "2.730(b)"
                    DosasiHyo32(1, 1) = "120X300"
                    DosasiHyo32(2, 1) = "120X300"
                    DosasiHyo32(3, 1) = "23,508"

                    DosasiHyo32(0, 3) = "1.820(a)"
                    DosasiHyo32(1, 3) = "120X240"
                    DosasiHyo32(2, 3) = "120X240"
                    DosasiHyo32(3, 3) = "18,937"

                    ' Nothing after this block writes to either array, so the values set here,
                    ' including 26,755 in column 4, are what the arrays hold when the method
                    ' returns.
                    DosasiHyo32(0, 4) = "2.730(b)"
                    DosasiHyo32(1, 4) = "120X330"
                    DosasiHyo32(2, 4) = "120X300"
                    DosasiHyo32(3, 4) = "26,755"

                End If

            End If

        End If
    End Sub

End Class
