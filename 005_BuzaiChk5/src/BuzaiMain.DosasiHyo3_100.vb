' Fills two string tables, DosasiHyo31 and DosasiHyo32, with fixed text chosen by a tree of string
' comparisons on TarukiKikaku, ChiikiMokuzai, SekisetuMokuzai, TokyuMokuzai and YaneSiage, none of
' which the method declares. DosasiHyo3_100 first blanks two columns of each table and then
' follows the If tree to one leaf, which writes a block of literals. Each column of a table takes
' four strings: a label, two size strings and a number string with a thousands comma. The tables
' reflect the five values as they stand when the method runs, so it must run again after any of
' them changes.
Partial Public Class BuzaiMain
    Inherits Form

    ''' <summary>
    ''' Takes no parameters and returns nothing, so its whole result is left in the two arrays. Both
    ''' arrays must already exist and accept a first index up to 3 and a second index up to 5.
    ''' Otherwise a write raises NullReferenceException or IndexOutOfRangeException, and the writes
    ''' made before it stay in place. The second index forms two groups of three columns, 0 to 2 and
    ''' 3 to 5, and their labels match pairwise: columns 0 and 3 both get "2.000(a)", columns 1 and
    ''' 4 "3.000(b)", and columns 2 and 5 "4.000(c)(d)".
    ''' </summary>
    Private Sub DosasiHyo3_100()
        ' Only columns 2 and 5 are cleared, because the "一般地" branches write them and the "多雪区域"
        ' branches never do. Without this step, a run that picks a "多雪区域" branch after one that
        ' picked "一般地" would leave the old "4.000(c)(d)" rows beside the new ones. For example, a
        ' call with "一般地" sets DosasiHyo31(3, 2) to "17,040". A later call with "多雪区域", "1.0m" and
        ' "等級１" resets it here and never writes it again.
        DosasiHyo31(0, 2) = ""
        DosasiHyo31(1, 2) = ""
        DosasiHyo31(2, 2) = ""
        DosasiHyo31(3, 2) = ""
        DosasiHyo31(0, 5) = ""
        DosasiHyo31(1, 5) = ""
        DosasiHyo31(2, 5) = ""
        DosasiHyo31(3, 5) = ""

        ' DosasiHyo32 gets the same clearing for the same reason. Columns 0, 1, 3 and 4 are not
        ' cleared in either array, so they change only when some branch below matches. When none
        ' matches, for example ChiikiMokuzai "多雪区域" with SekisetuMokuzai "2.5m", those columns
        ' keep whatever an earlier call wrote, while columns 2 and 5 end up blank.
        DosasiHyo32(0, 2) = ""
        DosasiHyo32(1, 2) = ""
        DosasiHyo32(2, 2) = ""
        DosasiHyo32(3, 2) = ""
        DosasiHyo32(0, 5) = ""
        DosasiHyo32(1, 5) = ""
        DosasiHyo32(2, 5) = ""
        DosasiHyo32(3, 5) = ""

        ' Splits the tree on equality with "JAS規格材", and every other value runs the second half.
        ' Both halves test the same conditions in the same order. For a given case they write the
        ' same labels and the same slot-3 number strings, and they differ only in some size
        ' strings. For example, "一般地" with a roof other than "石綿ｽﾚｰﾄ葺" gives DosasiHyo31(3, 0) =
        ' "9,535" in both halves. DosasiHyo31(1, 1), however, is "105X240" here and "105X270" in
        ' the second half.
        If TarukiKikaku = "JAS規格材" Then

            ' The "一般地" case never reads SekisetuMokuzai or TokyuMokuzai. It is the only case that
            ' fills all six columns, writing three rows per group where the "多雪区域" cases write
            ' two.
            If ChiikiMokuzai = "一般地" Then

                ' YaneSiage is compared with a literal written in half-width katakana. Any value
                ' not equal to it, whatever it is, falls through to the Else block.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    '一般地　石綿 ○

                    DosasiHyo31(0, 0) = "2.000(a)"
                    ' Within a column, index 0 holds the row label and indices 1 and 2 hold size
                    ' strings of the form number X number. Index 3 holds a number already
                    ' formatted with a thousands comma, so a caller that needs it as a number must
                    ' parse it first. Every size string in DosasiHyo31 starts with "105X" and
                    ' every one in DosasiHyo32 with "120X". A dash "-" fills some size slots in
                    ' place of a size.
                    DosasiHyo31(1, 0) = "105X180"
                    DosasiHyo31(2, 0) = "105X210"
                    DosasiHyo31(3, 0) = "8,520"
                    DosasiHyo31(0, 1) = "3.000(b)"
                    DosasiHyo31(1, 1) = "105X240"
                    DosasiHyo31(2, 1) = "105X300"
                    DosasiHyo31(3, 1) = "12,531"
                    ' Column 2 is the third row of the first group and exists only in the "一般地"
                    ' branches. Its slot 2 is the dash here, and so is slot 2 of column 5 further
                    ' down.
                    DosasiHyo31(0, 2) = "4.000(c)(d)"
                    DosasiHyo31(1, 2) = "105X300"
                    DosasiHyo31(2, 2) = "-"
                    DosasiHyo31(3, 2) = "17,040"


                    ' In this block, columns 3 to 5 repeat the labels and size strings of columns
                    ' 0 to 2 but carry larger slot-3 strings: "8,960" against "8,520", "13,117"
                    ' against "12,531" and "17,920" against "17,040".
                    DosasiHyo31(0, 3) = "2.000(a)"
                    DosasiHyo31(1, 3) = "105X180"
                    DosasiHyo31(2, 3) = "105X210"
                    DosasiHyo31(3, 3) = "8,960"
                    DosasiHyo31(0, 4) = "3.000(b)"
                    DosasiHyo31(1, 4) = "105X240"
                    DosasiHyo31(2, 4) = "105X300"
                    DosasiHyo31(3, 4) = "13,117"
                    DosasiHyo31(0, 5) = "4.000(c)(d)"
                    DosasiHyo31(1, 5) = "105X300"
                    DosasiHyo31(2, 5) = "-"
                    DosasiHyo31(3, 5) = "17,920"

                    ' DosasiHyo32 receives the same labels and slot-3 strings as DosasiHyo31,
                    ' column for column. Only the size strings change, for example "105X180" in
                    ' slot 1 of column 0 becomes "120X150".
                    DosasiHyo32(0, 0) = "2.000(a)"
                    DosasiHyo32(1, 0) = "120X150"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "8,520"
                    DosasiHyo32(0, 1) = "3.000(b)"
                    DosasiHyo32(1, 1) = "120X210"
                    DosasiHyo32(2, 1) = "120X270"
                    DosasiHyo32(3, 1) = "12,531"
                    ' DosasiHyo31 column 2 has the dash in slot 2, but this row fills both size
                    ' slots, with "120X270" and "120X360".
                    DosasiHyo32(0, 2) = "4.000(c)(d)"
                    DosasiHyo32(1, 2) = "120X270"
                    DosasiHyo32(2, 2) = "120X360"
                    DosasiHyo32(3, 2) = "17,040"

                    ' Second group of DosasiHyo32 for this case. Column 3 repeats column 0's
                    ' "120X150" and "120X210", but column 4 ends in "120X300" where column 1 ends
                    ' in "120X270".
                    DosasiHyo32(0, 3) = "2.000(a)"
                    DosasiHyo32(1, 3) = "120X150"
                    DosasiHyo32(2, 3) = "120X210"
                    DosasiHyo32(3, 3) = "8,960"
                    DosasiHyo32(0, 4) = "3.000(b)"
                    DosasiHyo32(1, 4) = "120X210"
                    DosasiHyo32(2, 4) = "120X300"
                    DosasiHyo32(3, 4) = "13,117"
                    ' Column 5 returns to the dash in slot 2, so the two groups of DosasiHyo32
                    ' differ in that cell although their labels match.
                    DosasiHyo32(0, 5) = "4.000(c)(d)"
                    DosasiHyo32(1, 5) = "120X270"
                    DosasiHyo32(2, 5) = "-"
                    DosasiHyo32(3, 5) = "17,920"
                Else
                    '一般地　その他 ○
                    DosasiHyo31(0, 0) = "2.000(a)"
                    ' With the Else roof, each slot-3 string is larger than in the "石綿ｽﾚｰﾄ葺" block
                    ' for the same column, for example "9,535" against "8,520" in column 0 and
                    ' "20,300" against "17,920" in column 5. The labels stay the same.
                    DosasiHyo31(1, 0) = "105X180"
                    DosasiHyo31(2, 0) = "105X210"
                    DosasiHyo31(3, 0) = "9,535"
                    DosasiHyo31(0, 1) = "3.000(b)"
                    DosasiHyo31(1, 1) = "105X240"
                    DosasiHyo31(2, 1) = "105X300"
                    DosasiHyo31(3, 1) = "13,966"
                    DosasiHyo31(0, 2) = "4.000(c)(d)"
                    DosasiHyo31(1, 2) = "105X330"
                    DosasiHyo31(2, 2) = "-"
                    DosasiHyo31(3, 2) = "19,070"


                    ' Here the second group no longer copies the first: column 3 has "105X240" in
                    ' slot 2, where column 0 has "105X210".
                    DosasiHyo31(0, 3) = "2.000(a)"
                    DosasiHyo31(1, 3) = "105X180"
                    DosasiHyo31(2, 3) = "105X240"
                    DosasiHyo31(3, 3) = "10,150"
                    DosasiHyo31(0, 4) = "3.000(b)"
                    DosasiHyo31(1, 4) = "105X270"
                    DosasiHyo31(2, 4) = "105X300"
                    DosasiHyo31(3, 4) = "14,786"
                    DosasiHyo31(0, 5) = "4.000(c)(d)"
                    DosasiHyo31(1, 5) = "105X330"
                    DosasiHyo31(2, 5) = "-"
                    DosasiHyo31(3, 5) = "20,300"

                    ' DosasiHyo32 reuses the slot-3 strings "9,535" through "20,300" from
                    ' DosasiHyo31. Changing one of those numbers therefore means editing both
                    ' arrays and, for this case, both halves of the tree.
                    DosasiHyo32(0, 0) = "2.000(a)"
                    DosasiHyo32(1, 0) = "120X180"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "9,535"
                    DosasiHyo32(0, 1) = "3.000(b)"
                    DosasiHyo32(1, 1) = "120X240"
                    DosasiHyo32(2, 1) = "120X300"
                    DosasiHyo32(3, 1) = "13,966"
                    DosasiHyo32(0, 2) = "4.000(c)(d)"
                    DosasiHyo32(1, 2) = "120X300"
                    DosasiHyo32(2, 2) = "-"
                    DosasiHyo32(3, 2) = "19,070"


                    DosasiHyo32(0, 3) = "2.000(a)"
                    DosasiHyo32(1, 3) = "120X180"
                    DosasiHyo32(2, 3) = "120X210"
                    DosasiHyo32(3, 3) = "10,150"
                    DosasiHyo32(0, 4) = "3.000(b)"
                    DosasiHyo32(1, 4) = "120X240"
                    DosasiHyo32(2, 4) = "120X300"
                    DosasiHyo32(3, 4) = "14,786"
                    DosasiHyo32(0, 5) = "4.000(c)(d)"
                    DosasiHyo32(1, 5) = "120X300"
                    DosasiHyo32(2, 5) = "-"
                    DosasiHyo32(3, 5) = "20,300"

                End If

            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級１" Then
                '多雪区域　区域内材料 1ｍ　等級1
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    ' Each "多雪区域" branch needs three equality tests joined by And, which in Visual
                    ' Basic evaluates all three. SekisetuMokuzai must equal "1.0m", "1.5m" or
                    ' "2.0m", and TokyuMokuzai "等級１" or "等級２", written with a full-width digit.
                    ' Each combination appears once per half, so at most one ElseIf matches. These
                    ' blocks write only columns 0, 1, 3 and 4, and columns 2 and 5 keep the empty
                    ' strings set at the top.
                    DosasiHyo31(0, 0) = "2.000(a)"
                    DosasiHyo31(1, 0) = "105X210"
                    DosasiHyo31(2, 0) = "105X210"
                    DosasiHyo31(3, 0) = "13,225"
                    DosasiHyo31(0, 1) = "3.000(b)"
                    DosasiHyo31(1, 1) = "105X270"
                    DosasiHyo31(2, 1) = "105X300"
                    DosasiHyo31(3, 1) = "19,104"



                    ' The second group starts at column 3, not column 2, because column 2 is
                    ' skipped. Its indices therefore line up with the "一般地" layout, and the slot-3
                    ' string here is "14,630".
                    DosasiHyo31(0, 3) = "2.000(a)"
                    DosasiHyo31(1, 3) = "105X210"
                    DosasiHyo31(2, 3) = "105X240"
                    DosasiHyo31(3, 3) = "14,630"
                    DosasiHyo31(0, 4) = "3.000(b)"
                    DosasiHyo31(1, 4) = "105X300"
                    DosasiHyo31(2, 4) = "105X330"
                    DosasiHyo31(3, 4) = "20,977"

                    ' The shared slot-3 rule applies here: for "1.0m" and "等級１" with this roof,
                    ' DosasiHyo31(3, 0) and DosasiHyo32(3, 0) both read "13,225", and the same
                    ' pair appears again in the second half of the tree.
                    DosasiHyo32(0, 0) = "2.000(a)"
                    DosasiHyo32(1, 0) = "120X180"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "13,225"
                    DosasiHyo32(0, 1) = "3.000(b)"
                    DosasiHyo32(1, 1) = "120X240"
                    DosasiHyo32(2, 1) = "120X300"
                    DosasiHyo32(3, 1) = "19,104"



                    ' Both size slots of column 3 hold "120X210". Nothing in the code requires
                    ' slot 1 and slot 2 to differ or to follow any order.
                    DosasiHyo32(0, 3) = "2.000(a)"
                    DosasiHyo32(1, 3) = "120X210"
                    DosasiHyo32(2, 3) = "120X210"
                    DosasiHyo32(3, 3) = "14,630"
                    DosasiHyo32(0, 4) = "3.000(b)"
                    DosasiHyo32(1, 4) = "120X240"
                    DosasiHyo32(2, 4) = "120X300"
                    DosasiHyo32(3, 4) = "20,977"
                Else
                    '多雪 内 1ｍ　等級１その他
                    DosasiHyo31(0, 0) = "2.000(a)"
                    ' Changing only the roof to a value other than "石綿ｽﾚｰﾄ葺" raises the slot-3
                    ' strings. Column 0 goes from "13,225" to "14,130", and column 4 from "20,977"
                    ' to "22,481".
                    DosasiHyo31(1, 0) = "105X210"
                    DosasiHyo31(2, 0) = "105X240"
                    DosasiHyo31(3, 0) = "14,130"
                    DosasiHyo31(0, 1) = "3.000(b)"
                    DosasiHyo31(1, 1) = "105X270"
                    DosasiHyo31(2, 1) = "105X300"
                    DosasiHyo31(3, 1) = "20,374"

                    ' Column 3 of DosasiHyo31 has the same sizes as column 0, "105X210" and
                    ' "105X240". Only the slot-3 string changes, "15,710" against "14,130".
                    DosasiHyo31(0, 3) = "2.000(a)"
                    DosasiHyo31(1, 3) = "105X210"
                    DosasiHyo31(2, 3) = "105X240"
                    DosasiHyo31(3, 3) = "15,710"
                    DosasiHyo31(0, 4) = "3.000(b)"
                    DosasiHyo31(1, 4) = "105X300"
                    DosasiHyo31(2, 4) = "105X330"
                    DosasiHyo31(3, 4) = "22,481"

                    DosasiHyo32(0, 0) = "2.000(a)"
                    DosasiHyo32(1, 0) = "120X180"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "14,130"
                    DosasiHyo32(0, 1) = "3.000(b)"
                    DosasiHyo32(1, 1) = "120X240"
                    DosasiHyo32(2, 1) = "120X300"
                    DosasiHyo32(3, 1) = "20,374"

                    DosasiHyo32(0, 3) = "2.000(a)"
                    DosasiHyo32(1, 3) = "120X210"
                    DosasiHyo32(2, 3) = "120X240"
                    DosasiHyo32(3, 3) = "15,710"
                    DosasiHyo32(0, 4) = "3.000(b)"
                    DosasiHyo32(1, 4) = "120X270"
                    DosasiHyo32(2, 4) = "120X300"
                    DosasiHyo32(3, 4) = "22,481"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級２" Then
                '多雪区域　区域内材料 1ｍ　等級２
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    ' With the same depth and roof, "等級２" gives larger slot-3 strings than "等級１":
                    ' "14,220" against "13,225" in column 0. In DosasiHyo31 it also gives a larger
                    ' slot-2 size in column 0, "105X240" against "105X210".
                    DosasiHyo31(0, 0) = "2.000(a)"
                    DosasiHyo31(1, 0) = "105X210"
                    DosasiHyo31(2, 0) = "105X240"
                    DosasiHyo31(3, 0) = "14,220"
                    DosasiHyo31(0, 1) = "3.000(b)"
                    DosasiHyo31(1, 1) = "105X270"
                    DosasiHyo31(2, 1) = "105X300"
                    DosasiHyo31(3, 1) = "20,501"

                    DosasiHyo31(0, 3) = "2.000(a)"
                    DosasiHyo31(1, 3) = "105X240"
                    DosasiHyo31(2, 3) = "105X240"
                    DosasiHyo31(3, 3) = "15,820"
                    DosasiHyo31(0, 4) = "3.000(b)"
                    DosasiHyo31(1, 4) = "105X330"
                    DosasiHyo31(2, 4) = "105X330"
                    DosasiHyo31(3, 4) = "22,634"

                    DosasiHyo32(0, 0) = "2.000(a)"
                    DosasiHyo32(1, 0) = "120X180"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "14,220"
                    DosasiHyo32(0, 1) = "3.000(b)"
                    DosasiHyo32(1, 1) = "120X240"
                    DosasiHyo32(2, 1) = "120X300"
                    DosasiHyo32(3, 1) = "20,501"

                    DosasiHyo32(0, 3) = "2.000(a)"
                    DosasiHyo32(1, 3) = "120X210"
                    DosasiHyo32(2, 3) = "120X240"
                    DosasiHyo32(3, 3) = "15,820"
                    DosasiHyo32(0, 4) = "3.000(b)"
                    DosasiHyo32(1, 4) = "120X270"
                    DosasiHyo32(2, 4) = "120X300"
                    DosasiHyo32(3, 4) = "22,634"
                Else
                    '多雪 内 1ｍ　等級２その他
                    DosasiHyo31(0, 0) = "2.000(a)"
                    ' For "1.0m", "等級２" and the Else roof, column 4 of DosasiHyo31 has "105X330"
                    ' in both size slots, one of several places where the two slots are equal.
                    DosasiHyo31(1, 0) = "105X210"
                    DosasiHyo31(2, 0) = "105X240"
                    DosasiHyo31(3, 0) = "15,125"
                    DosasiHyo31(0, 1) = "3.000(b)"
                    DosasiHyo31(1, 1) = "105X300"
                    DosasiHyo31(2, 1) = "105X330"
                    DosasiHyo31(3, 1) = "21,771"

                    DosasiHyo31(0, 3) = "2.000(a)"
                    DosasiHyo31(1, 3) = "105X240"
                    DosasiHyo31(2, 3) = "105X240"
                    DosasiHyo31(3, 3) = "16,900"
                    DosasiHyo31(0, 4) = "3.000(b)"
                    DosasiHyo31(1, 4) = "105X330"
                    DosasiHyo31(2, 4) = "105X330"
                    DosasiHyo31(3, 4) = "24,137"

                    ' DosasiHyo32 column 0 starts at "120X210" here. For the same case with the
                    ' "石綿ｽﾚｰﾄ葺" roof, the cell holds "120X180".
                    DosasiHyo32(0, 0) = "2.000(a)"
                    DosasiHyo32(1, 0) = "120X210"
                    DosasiHyo32(2, 0) = "120X240"
                    DosasiHyo32(3, 0) = "15,125"
                    DosasiHyo32(0, 1) = "3.000(b)"
                    DosasiHyo32(1, 1) = "120X270"
                    DosasiHyo32(2, 1) = "120X300"
                    DosasiHyo32(3, 1) = "21,771"

                    DosasiHyo32(0, 3) = "2.000(a)"
                    DosasiHyo32(1, 3) = "120X210"
                    DosasiHyo32(2, 3) = "120X240"
                    DosasiHyo32(3, 3) = "16,900"
                    DosasiHyo32(0, 4) = "3.000(b)"
                    DosasiHyo32(1, 4) = "120X300"
                    DosasiHyo32(2, 4) = "120X330"
                    DosasiHyo32(3, 4) = "24,137"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級１" Then
                '多雪区域　区域内材料 1.5ｍ　等級1
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    ' Going from "1.0m" to "1.5m" with "等級１" and this roof raises the slot-3
                    ' string of column 0 from "13,225" to "15,115", and that of column 4 from
                    ' "20,977" to "24,212".
                    DosasiHyo31(0, 0) = "2.000(a)"
                    DosasiHyo31(1, 0) = "105X210"
                    DosasiHyo31(2, 0) = "105X240"
                    DosasiHyo31(3, 0) = "15,115"
                    DosasiHyo31(0, 1) = "3.000(b)"
                    DosasiHyo31(1, 1) = "105X300"
                    DosasiHyo31(2, 1) = "105X330"
                    DosasiHyo31(3, 1) = "21,699"

                    DosasiHyo31(0, 3) = "2.000(a)"
                    DosasiHyo31(1, 3) = "105X240"
                    DosasiHyo31(2, 3) = "105X240"
                    DosasiHyo31(3, 3) = "17,000"
                    DosasiHyo31(0, 4) = "3.000(b)"
                    DosasiHyo31(1, 4) = "105X330"
                    DosasiHyo31(2, 4) = "105X330"
                    DosasiHyo31(3, 4) = "24,212"

                    DosasiHyo32(0, 0) = "2.000(a)"
                    DosasiHyo32(1, 0) = "120X210"
                    DosasiHyo32(2, 0) = "120X240"
                    DosasiHyo32(3, 0) = "15,115"
                    DosasiHyo32(0, 1) = "3.000(b)"
                    DosasiHyo32(1, 1) = "120X270"
                    DosasiHyo32(2, 1) = "120X300"
                    DosasiHyo32(3, 1) = "21,699"

                    DosasiHyo32(0, 3) = "2.000(a)"
                    DosasiHyo32(1, 3) = "120X240"
                    DosasiHyo32(2, 3) = "120X240"
                    DosasiHyo32(3, 3) = "17,000"
                    DosasiHyo32(0, 4) = "3.000(b)"
                    DosasiHyo32(1, 4) = "120X300"
                    DosasiHyo32(2, 4) = "120X330"
                    DosasiHyo32(3, 4) = "24,212"
                Else
                    '多雪 内 1.5ｍ　等級１その他
                    DosasiHyo31(0, 0) = "2.000(a)"
                    ' With the Else roof, the first group of DosasiHyo31 uses equal size pairs:
                    ' "105X240" twice in column 0 and "105X330" twice in column 1.
                    DosasiHyo31(1, 0) = "105X240"
                    DosasiHyo31(2, 0) = "105X240"
                    DosasiHyo31(3, 0) = "15,970"
                    DosasiHyo31(0, 1) = "3.000(b)"
                    DosasiHyo31(1, 1) = "105X330"
                    DosasiHyo31(2, 1) = "105X330"
                    DosasiHyo31(3, 1) = "22,894"

                    ' Slot 1 can hold a larger size string than slot 2. Column 3 has "105X270"
                    ' then "105X240", and column 4 has "105X360" then "105X330", so code reading
                    ' these cells must not assume any order between the two slots.
                    DosasiHyo31(0, 3) = "2.000(a)"
                    DosasiHyo31(1, 3) = "105X270"
                    DosasiHyo31(2, 3) = "105X240"
                    DosasiHyo31(3, 3) = "18,030"
                    DosasiHyo31(0, 4) = "3.000(b)"
                    DosasiHyo31(1, 4) = "105X360"
                    DosasiHyo31(2, 4) = "105X330"
                    DosasiHyo31(3, 4) = "25,641"

                    DosasiHyo32(0, 0) = "2.000(a)"
                    DosasiHyo32(1, 0) = "120X210"
                    DosasiHyo32(2, 0) = "120X240"
                    DosasiHyo32(3, 0) = "15,970"
                    DosasiHyo32(0, 1) = "3.000(b)"
                    DosasiHyo32(1, 1) = "120X270"
                    DosasiHyo32(2, 1) = "120X300"
                    DosasiHyo32(3, 1) = "22,894"

                    DosasiHyo32(0, 3) = "2.000(a)"
                    DosasiHyo32(1, 3) = "120X240"
                    DosasiHyo32(2, 3) = "120X240"
                    DosasiHyo32(3, 3) = "18,030"
                    DosasiHyo32(0, 4) = "3.000(b)"
                    DosasiHyo32(1, 4) = "120X300"
                    DosasiHyo32(2, 4) = "120X330"
                    DosasiHyo32(3, 4) = "25,641"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級２" Then
                '多雪区域　区域内材料 1.5ｍ　等級2
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    ' In the first half, the "1.5m" "等級２" blocks are the first to put a dash in
                    ' slot 1 rather than slot 2. It appears in column 4 of DosasiHyo31 below.
                    DosasiHyo31(0, 0) = "2.000(a)"
                    DosasiHyo31(1, 0) = "105X240"
                    DosasiHyo31(2, 0) = "105X240"
                    DosasiHyo31(3, 0) = "16,535"
                    DosasiHyo31(0, 1) = "3.000(b)"
                    DosasiHyo31(1, 1) = "105X330"
                    DosasiHyo31(2, 1) = "105X330"
                    DosasiHyo31(3, 1) = "23,684"

                    DosasiHyo31(0, 3) = "2.000(a)"
                    DosasiHyo31(1, 3) = "105X270"
                    DosasiHyo31(2, 3) = "105X270"
                    DosasiHyo31(3, 3) = "18,710"
                    DosasiHyo31(0, 4) = "3.000(b)"
                    ' The dash sits in slot 1 while slot 2 keeps "105X330". The matching
                    ' DosasiHyo32 cell still gets "120X330", so a dash in one array does not mean
                    ' a dash in the other.
                    DosasiHyo31(1, 4) = "-"
                    DosasiHyo31(2, 4) = "105X330"
                    DosasiHyo31(3, 4) = "26,584"

                    DosasiHyo32(0, 0) = "2.000(a)"
                    DosasiHyo32(1, 0) = "120X210"
                    DosasiHyo32(2, 0) = "120X240"
                    DosasiHyo32(3, 0) = "16,535"
                    DosasiHyo32(0, 1) = "3.000(b)"
                    DosasiHyo32(1, 1) = "120X300"
                    DosasiHyo32(2, 1) = "120X330"
                    DosasiHyo32(3, 1) = "23,684"

                    DosasiHyo32(0, 3) = "2.000(a)"
                    DosasiHyo32(1, 3) = "120X240"
                    DosasiHyo32(2, 3) = "120X240"
                    DosasiHyo32(3, 3) = "18,710"
                    DosasiHyo32(0, 4) = "3.000(b)"
                    DosasiHyo32(1, 4) = "120X330"
                    DosasiHyo32(2, 4) = "120X330"
                    DosasiHyo32(3, 4) = "26,584"
                Else
                    '多雪 内 1.5ｍ　等級２その他
                    DosasiHyo31(0, 0) = "2.000(a)"
                    ' With the Else roof, DosasiHyo31 column 4 again has the dash, now beside
                    ' "105X360". Its slot-3 string rises to "28,027", from "26,584" in the
                    ' "石綿ｽﾚｰﾄ葺" block.
                    DosasiHyo31(1, 0) = "105X240"
                    DosasiHyo31(2, 0) = "105X240"
                    DosasiHyo31(3, 0) = "17,400"
                    DosasiHyo31(0, 1) = "3.000(b)"
                    DosasiHyo31(1, 1) = "105X360"
                    DosasiHyo31(2, 1) = "105X330"
                    DosasiHyo31(3, 1) = "24,894"

                    DosasiHyo31(0, 3) = "2.000(a)"
                    DosasiHyo31(1, 3) = "105X270"
                    DosasiHyo31(2, 3) = "105X270"
                    DosasiHyo31(3, 3) = "19,750"
                    DosasiHyo31(0, 4) = "3.000(b)"
                    DosasiHyo31(1, 4) = "-"
                    DosasiHyo31(2, 4) = "105X360"
                    DosasiHyo31(3, 4) = "28,027"

                    DosasiHyo32(0, 0) = "2.000(a)"
                    DosasiHyo32(1, 0) = "120X210"
                    DosasiHyo32(2, 0) = "120X240"
                    DosasiHyo32(3, 0) = "17,400"
                    DosasiHyo32(0, 1) = "3.000(b)"
                    DosasiHyo32(1, 1) = "120X300"
                    DosasiHyo32(2, 1) = "120X330"
                    DosasiHyo32(3, 1) = "24,894"

                    DosasiHyo32(0, 3) = "2.000(a)"
                    DosasiHyo32(1, 3) = "120X240"
                    DosasiHyo32(2, 3) = "120X240"
                    DosasiHyo32(3, 3) = "19,750"
                    DosasiHyo32(0, 4) = "3.000(b)"
                    DosasiHyo32(1, 4) = "120X360"
                    DosasiHyo32(2, 4) = "120X330"
                    DosasiHyo32(3, 4) = "28,027"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級１" Then
                '多雪区域　区域内材料 2ｍ　等級1
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    ' For "2.0m" and "等級１", DosasiHyo31 column 4 keeps the slot-1 dash seen in the
                    ' "1.5m" "等級２" case. The slot-3 strings rise again, from "16,535" to "16,740"
                    ' in column 0.
                    DosasiHyo31(0, 0) = "2.000(a)"
                    DosasiHyo31(1, 0) = "105X240"
                    DosasiHyo31(2, 0) = "105X240"
                    DosasiHyo31(3, 0) = "16,740"
                    DosasiHyo31(0, 1) = "3.000(b)"
                    DosasiHyo31(1, 1) = "105X330"
                    DosasiHyo31(2, 1) = "105X330"
                    DosasiHyo31(3, 1) = "23,896"

                    DosasiHyo31(0, 3) = "2.000(a)"
                    DosasiHyo31(1, 3) = "105X270"
                    DosasiHyo31(2, 3) = "105X270"
                    DosasiHyo31(3, 3) = "19,110"
                    DosasiHyo31(0, 4) = "3.000(b)"
                    DosasiHyo31(1, 4) = "-"
                    DosasiHyo31(2, 4) = "105X360"
                    DosasiHyo31(3, 4) = "27,056"

                    DosasiHyo32(0, 0) = "2.000(a)"
                    DosasiHyo32(1, 0) = "120X210"
                    DosasiHyo32(2, 0) = "120X240"
                    DosasiHyo32(3, 0) = "16,740"
                    DosasiHyo32(0, 1) = "3.000(b)"
                    DosasiHyo32(1, 1) = "120X300"
                    DosasiHyo32(2, 1) = "120X330"
                    DosasiHyo32(3, 1) = "23,896"

                    DosasiHyo32(0, 3) = "2.000(a)"
                    DosasiHyo32(1, 3) = "120X240"
                    DosasiHyo32(2, 3) = "120X240"
                    DosasiHyo32(3, 3) = "19,110"
                    DosasiHyo32(0, 4) = "3.000(b)"
                    DosasiHyo32(1, 4) = "120X330"
                    DosasiHyo32(2, 4) = "120X330"
                    DosasiHyo32(3, 4) = "27,056"
                Else
                    '多雪 内 2ｍ　等級１その他
                    DosasiHyo31(0, 0) = "2.000(a)"
                    DosasiHyo31(1, 0) = "105X240"
                    DosasiHyo31(2, 0) = "105X240"
                    DosasiHyo31(3, 0) = "17,545"
                    DosasiHyo31(0, 1) = "3.000(b)"
                    DosasiHyo31(1, 1) = "105X360"
                    DosasiHyo31(2, 1) = "105X330"
                    DosasiHyo31(3, 1) = "25,016"

                    ' Column 3 pairs "105X300" in slot 1 with the smaller "105X270" in slot 2.
                    ' Column 4 keeps the dash, with "105X360" beside it.
                    DosasiHyo31(0, 3) = "2.000(a)"
                    DosasiHyo31(1, 3) = "105X300"
                    DosasiHyo31(2, 3) = "105X270"
                    DosasiHyo31(3, 3) = "20,090"
                    DosasiHyo31(0, 4) = "3.000(b)"
                    DosasiHyo31(1, 4) = "-"
                    DosasiHyo31(2, 4) = "105X360"
                    DosasiHyo31(3, 4) = "28,409"

                    DosasiHyo32(0, 0) = "2.000(a)"
                    DosasiHyo32(1, 0) = "120X210"
                    DosasiHyo32(2, 0) = "120X240"
                    DosasiHyo32(3, 0) = "17,545"
                    DosasiHyo32(0, 1) = "3.000(b)"
                    DosasiHyo32(1, 1) = "120X300"
                    DosasiHyo32(2, 1) = "120X330"
                    DosasiHyo32(3, 1) = "25,016"

                    DosasiHyo32(0, 3) = "2.000(a)"
                    DosasiHyo32(1, 3) = "120X270"
                    DosasiHyo32(2, 3) = "120X240"
                    DosasiHyo32(3, 3) = "20,090"
                    DosasiHyo32(0, 4) = "3.000(b)"
                    DosasiHyo32(1, 4) = "120X360"
                    DosasiHyo32(2, 4) = "120X330"
                    DosasiHyo32(3, 4) = "28,409"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級２" Then
                '多雪区域　区域内材料 2ｍ　等級2
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    ' In the first half, the "2.0m" "等級２" blocks are the only ones with a dash in
                    ' DosasiHyo31 column 1. Each group of DosasiHyo31 therefore has one dashed
                    ' row: column 1 in the first group and column 4 in the second.
                    DosasiHyo31(0, 0) = "2.000(a)"
                    DosasiHyo31(1, 0) = "105X270"
                    DosasiHyo31(2, 0) = "105X270"
                    DosasiHyo31(3, 0) = "18,505"
                    DosasiHyo31(0, 1) = "3.000(b)"
                    DosasiHyo31(1, 1) = "-"
                    DosasiHyo31(2, 1) = "105X330"
                    DosasiHyo31(3, 1) = "26,351"

                    DosasiHyo31(0, 3) = "2.000(a)"
                    DosasiHyo31(1, 3) = "105X300"
                    DosasiHyo31(2, 3) = "105X270"
                    DosasiHyo31(3, 3) = "21,260"
                    DosasiHyo31(0, 4) = "3.000(b)"
                    DosasiHyo31(1, 4) = "-"
                    DosasiHyo31(2, 4) = "105X360"
                    DosasiHyo31(3, 4) = "30,024"

                    ' DosasiHyo31 column 1 has the dash, but DosasiHyo32 column 1 still has
                    ' "120X330" in both slots.
                    DosasiHyo32(0, 0) = "2.000(a)"
                    DosasiHyo32(1, 0) = "120X240"
                    DosasiHyo32(2, 0) = "120X240"
                    DosasiHyo32(3, 0) = "18,505"
                    DosasiHyo32(0, 1) = "3.000(b)"
                    DosasiHyo32(1, 1) = "120X330"
                    DosasiHyo32(2, 1) = "120X330"
                    DosasiHyo32(3, 1) = "26,351"

                    DosasiHyo32(0, 3) = "2.000(a)"
                    DosasiHyo32(1, 3) = "120X270"
                    DosasiHyo32(2, 3) = "120X270"
                    DosasiHyo32(3, 3) = "21,260"
                    DosasiHyo32(0, 4) = "3.000(b)"
                    ' Here DosasiHyo32 also takes a dash in slot 1 of column 4, the same cell that
                    ' is dashed in DosasiHyo31.
                    DosasiHyo32(1, 4) = "-"
                    DosasiHyo32(2, 4) = "120X330"
                    DosasiHyo32(3, 4) = "30,024"
                Else
                    '多雪 内 2ｍ　等級２その他
                    DosasiHyo31(0, 0) = "2.000(a)"
                    ' With the Else roof, the slot-3 strings reach their largest values in the
                    ' first half: "27,471" in column 1 and "31,377" in column 4.
                    DosasiHyo31(1, 0) = "105X270"
                    DosasiHyo31(2, 0) = "105X270"
                    DosasiHyo31(3, 0) = "19,310"
                    DosasiHyo31(0, 1) = "3.000(b)"
                    DosasiHyo31(1, 1) = "-"
                    DosasiHyo31(2, 1) = "105X360"
                    DosasiHyo31(3, 1) = "27,471"

                    DosasiHyo31(0, 3) = "2.000(a)"
                    DosasiHyo31(1, 3) = "105X330"
                    DosasiHyo31(2, 3) = "105X270"
                    DosasiHyo31(3, 3) = "22,240"
                    DosasiHyo31(0, 4) = "3.000(b)"
                    DosasiHyo31(1, 4) = "-"
                    DosasiHyo31(2, 4) = "105X360"
                    DosasiHyo31(3, 4) = "31,377"

                    DosasiHyo32(0, 0) = "2.000(a)"
                    DosasiHyo32(1, 0) = "120X240"
                    DosasiHyo32(2, 0) = "120X240"
                    DosasiHyo32(3, 0) = "19,310"
                    DosasiHyo32(0, 1) = "3.000(b)"
                    ' DosasiHyo32 column 1 pairs "120X360" with the smaller "120X330", the same
                    ' reversed order that DosasiHyo31 shows elsewhere.
                    DosasiHyo32(1, 1) = "120X360"
                    DosasiHyo32(2, 1) = "120X330"
                    DosasiHyo32(3, 1) = "27,471"

                    DosasiHyo32(0, 3) = "2.000(a)"
                    DosasiHyo32(1, 3) = "120X300"
                    DosasiHyo32(2, 3) = "120X270"
                    DosasiHyo32(3, 3) = "22,240"
                    DosasiHyo32(0, 4) = "3.000(b)"
                    DosasiHyo32(1, 4) = "-"
                    DosasiHyo32(2, 4) = "120X360"
                    DosasiHyo32(3, 4) = "31,377"
                End If
            End If

        Else
            ' The second half has the same tests and slot-3 strings as the first, and some size
            ' cells differ. For example, for "一般地" with "石綿ｽﾚｰﾄ葺", DosasiHyo31(1, 2) is "105X330"
            ' here against "105X300" in the first half, and DosasiHyo32(1, 0) is "120X180" against
            ' "120X150".
            If ChiikiMokuzai = "一般地" Then

                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then

                    DosasiHyo31(0, 0) = "2.000(a)"
                    DosasiHyo31(1, 0) = "105X180"
                    DosasiHyo31(2, 0) = "105X210"
                    DosasiHyo31(3, 0) = "8,520"
                    DosasiHyo31(0, 1) = "3.000(b)"
                    DosasiHyo31(1, 1) = "105X240"
                    DosasiHyo31(2, 1) = "105X300"
                    DosasiHyo31(3, 1) = "12,531"
                    DosasiHyo31(0, 2) = "4.000(c)(d)"
                    DosasiHyo31(1, 2) = "105X330"
                    DosasiHyo31(2, 2) = "-"
                    DosasiHyo31(3, 2) = "17,040"


                    DosasiHyo31(0, 3) = "2.000(a)"
                    DosasiHyo31(1, 3) = "105X180"
                    DosasiHyo31(2, 3) = "105X210"
                    DosasiHyo31(3, 3) = "8,960"
                    DosasiHyo31(0, 4) = "3.000(b)"
                    ' Column 4 of DosasiHyo31 starts at "105X270" here, where the first half has
                    ' "105X240". As a result, columns 4 and 1 no longer share their size strings
                    ' in this block.
                    DosasiHyo31(1, 4) = "105X270"
                    DosasiHyo31(2, 4) = "105X300"
                    DosasiHyo31(3, 4) = "13,117"
                    DosasiHyo31(0, 5) = "4.000(c)(d)"
                    DosasiHyo31(1, 5) = "105X330"
                    DosasiHyo31(2, 5) = "-"
                    DosasiHyo31(3, 5) = "17,920"

                    DosasiHyo32(0, 0) = "2.000(a)"
                    DosasiHyo32(1, 0) = "120X180"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "8,520"
                    DosasiHyo32(0, 1) = "3.000(b)"
                    DosasiHyo32(1, 1) = "120X240"
                    DosasiHyo32(2, 1) = "120X270"
                    DosasiHyo32(3, 1) = "12,531"
                    DosasiHyo32(0, 2) = "4.000(c)(d)"
                    DosasiHyo32(1, 2) = "120X300"
                    DosasiHyo32(2, 2) = "120X360"
                    DosasiHyo32(3, 2) = "17,040"

                    DosasiHyo32(0, 3) = "2.000(a)"
                    DosasiHyo32(1, 3) = "120X180"
                    DosasiHyo32(2, 3) = "120X210"
                    DosasiHyo32(3, 3) = "8,960"
                    DosasiHyo32(0, 4) = "3.000(b)"
                    DosasiHyo32(1, 4) = "120X240"
                    DosasiHyo32(2, 4) = "120X300"
                    DosasiHyo32(3, 4) = "13,117"
                    DosasiHyo32(0, 5) = "4.000(c)(d)"
                    DosasiHyo32(1, 5) = "120X300"
                    DosasiHyo32(2, 5) = "-"
                    DosasiHyo32(3, 5) = "17,920"
                Else
                    ' Else roof block for "一般地" in the second half. Compared with the first half,
                    ' DosasiHyo31 column 1 starts at "105X270" instead of "105X240", and column 5
                    ' at "105X360" instead of "105X330". The slot-3 strings "9,535" to "20,300"
                    ' are unchanged.
                    DosasiHyo31(0, 0) = "2.000(a)"
                    DosasiHyo31(1, 0) = "105X180"
                    DosasiHyo31(2, 0) = "105X210"
                    DosasiHyo31(3, 0) = "9,535"
                    DosasiHyo31(0, 1) = "3.000(b)"
                    DosasiHyo31(1, 1) = "105X270"
                    DosasiHyo31(2, 1) = "105X300"
                    DosasiHyo31(3, 1) = "13,966"
                    DosasiHyo31(0, 2) = "4.000(c)(d)"
                    DosasiHyo31(1, 2) = "105X330"
                    DosasiHyo31(2, 2) = "-"
                    DosasiHyo31(3, 2) = "19,070"


                    DosasiHyo31(0, 3) = "2.000(a)"
                    DosasiHyo31(1, 3) = "105X210"
                    DosasiHyo31(2, 3) = "105X240"
                    DosasiHyo31(3, 3) = "10,150"
                    DosasiHyo31(0, 4) = "3.000(b)"
                    DosasiHyo31(1, 4) = "105X270"
                    DosasiHyo31(2, 4) = "105X300"
                    DosasiHyo31(3, 4) = "14,786"
                    DosasiHyo31(0, 5) = "4.000(c)(d)"
                    DosasiHyo31(1, 5) = "105X360"
                    DosasiHyo31(2, 5) = "-"
                    DosasiHyo31(3, 5) = "20,300"

                    DosasiHyo32(0, 0) = "2.000(a)"
                    DosasiHyo32(1, 0) = "120X180"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "9,535"
                    DosasiHyo32(0, 1) = "3.000(b)"
                    DosasiHyo32(1, 1) = "120X240"
                    DosasiHyo32(2, 1) = "120X300"
                    DosasiHyo32(3, 1) = "13,966"
                    DosasiHyo32(0, 2) = "4.000(c)(d)"
                    ' DosasiHyo32 column 2 has "120X330" and a dash. The "石綿ｽﾚｰﾄ葺" block of this
                    ' half fills both slots of that column, with "120X300" and "120X360".
                    DosasiHyo32(1, 2) = "120X330"
                    DosasiHyo32(2, 2) = "-"
                    DosasiHyo32(3, 2) = "19,070"


                    DosasiHyo32(0, 3) = "2.000(a)"
                    DosasiHyo32(1, 3) = "120X180"
                    DosasiHyo32(2, 3) = "120X210"
                    DosasiHyo32(3, 3) = "10,150"
                    DosasiHyo32(0, 4) = "3.000(b)"
                    DosasiHyo32(1, 4) = "120X270"
                    DosasiHyo32(2, 4) = "120X300"
                    DosasiHyo32(3, 4) = "14,786"
                    DosasiHyo32(0, 5) = "4.000(c)(d)"
                    DosasiHyo32(1, 5) = "120X330"
                    DosasiHyo32(2, 5) = "-"
                    DosasiHyo32(3, 5) = "20,300"

                End If

            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級１" Then
                '多雪区域　区域内材料 1ｍ　等級1
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    ' "多雪区域", "1.0m", "等級１" block of the second half. It uses the first half's
                    ' slot-3 strings, "13,225" to "20,977", but DosasiHyo31 column 3 starts at
                    ' "105X240" rather than "105X210".
                    DosasiHyo31(0, 0) = "2.000(a)"
                    DosasiHyo31(1, 0) = "105X210"
                    DosasiHyo31(2, 0) = "105X210"
                    DosasiHyo31(3, 0) = "13,225"
                    DosasiHyo31(0, 1) = "3.000(b)"
                    DosasiHyo31(1, 1) = "105X270"
                    DosasiHyo31(2, 1) = "105X300"
                    DosasiHyo31(3, 1) = "19,104"


                    DosasiHyo31(0, 3) = "2.000(a)"
                    DosasiHyo31(1, 3) = "105X240"
                    DosasiHyo31(2, 3) = "105X240"
                    DosasiHyo31(3, 3) = "14,630"
                    DosasiHyo31(0, 4) = "3.000(b)"
                    DosasiHyo31(1, 4) = "105X300"
                    DosasiHyo31(2, 4) = "105X330"
                    DosasiHyo31(3, 4) = "20,977"

                    ' DosasiHyo32 column 0 has "120X210" in both slots. In the first half, the
                    ' same pair is "120X180" and "120X210".
                    DosasiHyo32(0, 0) = "2.000(a)"
                    DosasiHyo32(1, 0) = "120X210"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "13,225"
                    DosasiHyo32(0, 1) = "3.000(b)"
                    DosasiHyo32(1, 1) = "120X270"
                    DosasiHyo32(2, 1) = "120X300"
                    DosasiHyo32(3, 1) = "19,104"



                    DosasiHyo32(0, 3) = "2.000(a)"
                    DosasiHyo32(1, 3) = "120X210"
                    DosasiHyo32(2, 3) = "120X210"
                    DosasiHyo32(3, 3) = "14,630"
                    DosasiHyo32(0, 4) = "3.000(b)"
                    DosasiHyo32(1, 4) = "120X270"
                    DosasiHyo32(2, 4) = "120X300"
                    DosasiHyo32(3, 4) = "20,977"
                Else
                    '多雪 内 1ｍ　等級１その他
                    DosasiHyo31(0, 0) = "2.000(a)"
                    ' With the Else roof, DosasiHyo31 column 1 holds "105X300" twice. The first
                    ' half has "105X270" then "105X300" in that column.
                    DosasiHyo31(1, 0) = "105X210"
                    DosasiHyo31(2, 0) = "105X240"
                    DosasiHyo31(3, 0) = "14,130"
                    DosasiHyo31(0, 1) = "3.000(b)"
                    DosasiHyo31(1, 1) = "105X300"
                    DosasiHyo31(2, 1) = "105X300"
                    DosasiHyo31(3, 1) = "20,374"

                    DosasiHyo31(0, 3) = "2.000(a)"
                    DosasiHyo31(1, 3) = "105X240"
                    DosasiHyo31(2, 3) = "105X240"
                    DosasiHyo31(3, 3) = "15,710"
                    DosasiHyo31(0, 4) = "3.000(b)"
                    DosasiHyo31(1, 4) = "105X300"
                    DosasiHyo31(2, 4) = "105X330"
                    DosasiHyo31(3, 4) = "22,481"

                    DosasiHyo32(0, 0) = "2.000(a)"
                    DosasiHyo32(1, 0) = "120X210"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "14,130"
                    DosasiHyo32(0, 1) = "3.000(b)"
                    DosasiHyo32(1, 1) = "120X270"
                    DosasiHyo32(2, 1) = "120X300"
                    DosasiHyo32(3, 1) = "20,374"

                    DosasiHyo32(0, 3) = "2.000(a)"
                    DosasiHyo32(1, 3) = "120X210"
                    DosasiHyo32(2, 3) = "120X240"
                    DosasiHyo32(3, 3) = "15,710"
                    DosasiHyo32(0, 4) = "3.000(b)"
                    DosasiHyo32(1, 4) = "120X300"
                    DosasiHyo32(2, 4) = "120X300"
                    DosasiHyo32(3, 4) = "22,481"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級２" Then
                '多雪区域　区域内材料 1ｍ　等級２
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    ' For "1.0m", "等級２" and "石綿ｽﾚｰﾄ葺", every DosasiHyo31 column written here has
                    ' equal size slots, such as "105X240" twice in column 0 and "105X330" twice in
                    ' column 4. DosasiHyo32 does not follow that pattern.
                    DosasiHyo31(0, 0) = "2.000(a)"
                    DosasiHyo31(1, 0) = "105X240"
                    DosasiHyo31(2, 0) = "105X240"
                    DosasiHyo31(3, 0) = "14,220"
                    DosasiHyo31(0, 1) = "3.000(b)"
                    DosasiHyo31(1, 1) = "105X300"
                    DosasiHyo31(2, 1) = "105X300"
                    DosasiHyo31(3, 1) = "20,501"

                    DosasiHyo31(0, 3) = "2.000(a)"
                    DosasiHyo31(1, 3) = "105X240"
                    DosasiHyo31(2, 3) = "105X240"
                    DosasiHyo31(3, 3) = "15,820"
                    DosasiHyo31(0, 4) = "3.000(b)"
                    DosasiHyo31(1, 4) = "105X330"
                    DosasiHyo31(2, 4) = "105X330"
                    DosasiHyo31(3, 4) = "22,634"

                    DosasiHyo32(0, 0) = "2.000(a)"
                    DosasiHyo32(1, 0) = "120X210"
                    DosasiHyo32(2, 0) = "120X210"
                    DosasiHyo32(3, 0) = "14,220"
                    DosasiHyo32(0, 1) = "3.000(b)"
                    DosasiHyo32(1, 1) = "120X270"
                    DosasiHyo32(2, 1) = "120X300"
                    DosasiHyo32(3, 1) = "20,501"

                    DosasiHyo32(0, 3) = "2.000(a)"
                    DosasiHyo32(1, 3) = "120X240"
                    DosasiHyo32(2, 3) = "120X240"
                    DosasiHyo32(3, 3) = "15,820"
                    DosasiHyo32(0, 4) = "3.000(b)"
                    DosasiHyo32(1, 4) = "120X300"
                    DosasiHyo32(2, 4) = "120X300"
                    DosasiHyo32(3, 4) = "22,634"
                Else
                    '多雪 内 1ｍ　等級２その他
                    DosasiHyo31(0, 0) = "2.000(a)"
                    DosasiHyo31(1, 0) = "105X240"
                    DosasiHyo31(2, 0) = "105X240"
                    DosasiHyo31(3, 0) = "15,125"
                    DosasiHyo31(0, 1) = "3.000(b)"
                    DosasiHyo31(1, 1) = "105X300"
                    DosasiHyo31(2, 1) = "105X330"
                    DosasiHyo31(3, 1) = "21,771"

                    DosasiHyo31(0, 3) = "2.000(a)"
                    DosasiHyo31(1, 3) = "105X240"
                    DosasiHyo31(2, 3) = "105X240"
                    DosasiHyo31(3, 3) = "16,900"
                    DosasiHyo31(0, 4) = "3.000(b)"
                    DosasiHyo31(1, 4) = "105X330"
                    DosasiHyo31(2, 4) = "105X330"
                    DosasiHyo31(3, 4) = "24,137"

                    DosasiHyo32(0, 0) = "2.000(a)"
                    DosasiHyo32(1, 0) = "120X210"
                    DosasiHyo32(2, 0) = "120X240"
                    DosasiHyo32(3, 0) = "15,125"
                    DosasiHyo32(0, 1) = "3.000(b)"
                    DosasiHyo32(1, 1) = "120X270"
                    DosasiHyo32(2, 1) = "120X300"
                    DosasiHyo32(3, 1) = "21,771"

                    DosasiHyo32(0, 3) = "2.000(a)"
                    DosasiHyo32(1, 3) = "120X240"
                    DosasiHyo32(2, 3) = "120X240"
                    DosasiHyo32(3, 3) = "16,900"
                    DosasiHyo32(0, 4) = "3.000(b)"
                    DosasiHyo32(1, 4) = "120X300"
                    DosasiHyo32(2, 4) = "120X330"
                    DosasiHyo32(3, 4) = "24,137"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級１" Then
                '多雪区域　区域内材料 1.5ｍ　等級1
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    ' For "1.5m", "等級１" and "石綿ｽﾚｰﾄ葺", DosasiHyo31 column 3 reads "105X270" then
                    ' "105X240". In the first half, the same column has "105X240" in both slots.
                    DosasiHyo31(0, 0) = "2.000(a)"
                    DosasiHyo31(1, 0) = "105X240"
                    DosasiHyo31(2, 0) = "105X240"
                    DosasiHyo31(3, 0) = "15,115"
                    DosasiHyo31(0, 1) = "3.000(b)"
                    DosasiHyo31(1, 1) = "105X300"
                    DosasiHyo31(2, 1) = "105X330"
                    DosasiHyo31(3, 1) = "21,699"

                    DosasiHyo31(0, 3) = "2.000(a)"
                    DosasiHyo31(1, 3) = "105X270"
                    DosasiHyo31(2, 3) = "105X240"
                    DosasiHyo31(3, 3) = "17,000"
                    DosasiHyo31(0, 4) = "3.000(b)"
                    DosasiHyo31(1, 4) = "105X330"
                    DosasiHyo31(2, 4) = "105X330"
                    DosasiHyo31(3, 4) = "24,212"

                    DosasiHyo32(0, 0) = "2.000(a)"
                    DosasiHyo32(1, 0) = "120X210"
                    DosasiHyo32(2, 0) = "120X240"
                    DosasiHyo32(3, 0) = "15,115"
                    DosasiHyo32(0, 1) = "3.000(b)"
                    DosasiHyo32(1, 1) = "120X300"
                    DosasiHyo32(2, 1) = "120X300"
                    DosasiHyo32(3, 1) = "21,699"

                    DosasiHyo32(0, 3) = "2.000(a)"
                    DosasiHyo32(1, 3) = "120X240"
                    DosasiHyo32(2, 3) = "120X240"
                    DosasiHyo32(3, 3) = "17,000"
                    DosasiHyo32(0, 4) = "3.000(b)"
                    DosasiHyo32(1, 4) = "120X300"
                    DosasiHyo32(2, 4) = "120X330"
                    DosasiHyo32(3, 4) = "24,212"
                Else
                    '多雪 内 1.5ｍ　等級１その他
                    DosasiHyo31(0, 0) = "2.000(a)"
                    ' This Else-roof block repeats the first half's DosasiHyo31 values cell for
                    ' cell, so only DosasiHyo32 differs between halves. Here its column 0 starts
                    ' at "120X240" and its column 1 at "120X300".
                    DosasiHyo31(1, 0) = "105X240"
                    DosasiHyo31(2, 0) = "105X240"
                    DosasiHyo31(3, 0) = "15,970"
                    DosasiHyo31(0, 1) = "3.000(b)"
                    DosasiHyo31(1, 1) = "105X330"
                    DosasiHyo31(2, 1) = "105X330"
                    DosasiHyo31(3, 1) = "22,894"

                    DosasiHyo31(0, 3) = "2.000(a)"
                    DosasiHyo31(1, 3) = "105X270"
                    DosasiHyo31(2, 3) = "105X240"
                    DosasiHyo31(3, 3) = "18,030"
                    DosasiHyo31(0, 4) = "3.000(b)"
                    DosasiHyo31(1, 4) = "105X360"
                    DosasiHyo31(2, 4) = "105X330"
                    DosasiHyo31(3, 4) = "25,641"

                    DosasiHyo32(0, 0) = "2.000(a)"
                    DosasiHyo32(1, 0) = "120X240"
                    DosasiHyo32(2, 0) = "120X240"
                    DosasiHyo32(3, 0) = "15,970"
                    DosasiHyo32(0, 1) = "3.000(b)"
                    DosasiHyo32(1, 1) = "120X300"
                    DosasiHyo32(2, 1) = "120X300"
                    DosasiHyo32(3, 1) = "22,894"

                    DosasiHyo32(0, 3) = "2.000(a)"
                    DosasiHyo32(1, 3) = "120X240"
                    DosasiHyo32(2, 3) = "120X240"
                    DosasiHyo32(3, 3) = "18,030"
                    DosasiHyo32(0, 4) = "3.000(b)"
                    DosasiHyo32(1, 4) = "120X300"
                    DosasiHyo32(2, 4) = "120X330"
                    DosasiHyo32(3, 4) = "25,641"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級２" Then
                '多雪区域　区域内材料 1.5ｍ　等級2
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    ' DosasiHyo31 in this block matches the first half exactly. The halves differ
                    ' only in DosasiHyo32: column 0 begins "120X240" instead of "120X210", and
                    ' column 3 begins "120X270" instead of "120X240".
                    DosasiHyo31(0, 0) = "2.000(a)"
                    DosasiHyo31(1, 0) = "105X240"
                    DosasiHyo31(2, 0) = "105X240"
                    DosasiHyo31(3, 0) = "16,535"
                    DosasiHyo31(0, 1) = "3.000(b)"
                    DosasiHyo31(1, 1) = "105X330"
                    DosasiHyo31(2, 1) = "105X330"
                    DosasiHyo31(3, 1) = "23,684"

                    DosasiHyo31(0, 3) = "2.000(a)"
                    DosasiHyo31(1, 3) = "105X270"
                    DosasiHyo31(2, 3) = "105X270"
                    DosasiHyo31(3, 3) = "18,710"
                    DosasiHyo31(0, 4) = "3.000(b)"
                    ' This is the same dashed cell as in the first half: slot 1 of DosasiHyo31
                    ' column 4.
                    DosasiHyo31(1, 4) = "-"
                    DosasiHyo31(2, 4) = "105X330"
                    DosasiHyo31(3, 4) = "26,584"

                    DosasiHyo32(0, 0) = "2.000(a)"
                    DosasiHyo32(1, 0) = "120X240"
                    DosasiHyo32(2, 0) = "120X240"
                    DosasiHyo32(3, 0) = "16,535"
                    DosasiHyo32(0, 1) = "3.000(b)"
                    DosasiHyo32(1, 1) = "120X300"
                    DosasiHyo32(2, 1) = "120X330"
                    DosasiHyo32(3, 1) = "23,684"

                    DosasiHyo32(0, 3) = "2.000(a)"
                    DosasiHyo32(1, 3) = "120X270"
                    DosasiHyo32(2, 3) = "120X240"
                    DosasiHyo32(3, 3) = "18,710"
                    DosasiHyo32(0, 4) = "3.000(b)"
                    DosasiHyo32(1, 4) = "120X330"
                    DosasiHyo32(2, 4) = "120X330"
                    DosasiHyo32(3, 4) = "26,584"
                Else
                    '多雪 内 1.5ｍ　等級２その他
                    DosasiHyo31(0, 0) = "2.000(a)"
                    ' With the Else roof, DosasiHyo31 column 0 starts at "105X270" here, against
                    ' "105X240" in the first half. Column 4 keeps its dash beside "105X360".
                    DosasiHyo31(1, 0) = "105X270"
                    DosasiHyo31(2, 0) = "105X240"
                    DosasiHyo31(3, 0) = "17,400"
                    DosasiHyo31(0, 1) = "3.000(b)"
                    DosasiHyo31(1, 1) = "105X360"
                    DosasiHyo31(2, 1) = "105X330"
                    DosasiHyo31(3, 1) = "24,894"

                    DosasiHyo31(0, 3) = "2.000(a)"
                    DosasiHyo31(1, 3) = "105X270"
                    DosasiHyo31(2, 3) = "105X270"
                    DosasiHyo31(3, 3) = "19,750"
                    DosasiHyo31(0, 4) = "3.000(b)"
                    DosasiHyo31(1, 4) = "-"
                    DosasiHyo31(2, 4) = "105X360"
                    DosasiHyo31(3, 4) = "28,027"

                    DosasiHyo32(0, 0) = "2.000(a)"
                    DosasiHyo32(1, 0) = "120X240"
                    DosasiHyo32(2, 0) = "120X240"
                    DosasiHyo32(3, 0) = "17,400"
                    DosasiHyo32(0, 1) = "3.000(b)"
                    DosasiHyo32(1, 1) = "120X300"
                    DosasiHyo32(2, 1) = "120X330"
                    DosasiHyo32(3, 1) = "24,894"

                    DosasiHyo32(0, 3) = "2.000(a)"
                    DosasiHyo32(1, 3) = "120X270"
                    DosasiHyo32(2, 3) = "120X240"
                    DosasiHyo32(3, 3) = "19,750"
                    DosasiHyo32(0, 4) = "3.000(b)"
                    DosasiHyo32(1, 4) = "120X360"
                    DosasiHyo32(2, 4) = "120X330"
                    DosasiHyo32(3, 4) = "28,027"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級１" Then
                '多雪区域　区域内材料 2ｍ　等級1
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    ' For "2.0m", "等級１" and "石綿ｽﾚｰﾄ葺", DosasiHyo31 column 0 pairs "105X270" with
                    ' the smaller "105X240". Column 4 again has a dash in slot 1 and "105X360" in
                    ' slot 2, so a reader of slot 1 must handle a string that is not a size.
                    DosasiHyo31(0, 0) = "2.000(a)"
                    DosasiHyo31(1, 0) = "105X270"
                    DosasiHyo31(2, 0) = "105X240"
                    DosasiHyo31(3, 0) = "16,740"
                    DosasiHyo31(0, 1) = "3.000(b)"
                    DosasiHyo31(1, 1) = "105X330"
                    DosasiHyo31(2, 1) = "105X330"
                    DosasiHyo31(3, 1) = "23,896"

                    DosasiHyo31(0, 3) = "2.000(a)"
                    DosasiHyo31(1, 3) = "105X270"
                    DosasiHyo31(2, 3) = "105X270"
                    DosasiHyo31(3, 3) = "19,110"
                    DosasiHyo31(0, 4) = "3.000(b)"
                    DosasiHyo31(1, 4) = "-"
                    DosasiHyo31(2, 4) = "105X360"
                    DosasiHyo31(3, 4) = "27,056"

                    DosasiHyo32(0, 0) = "2.000(a)"
                    DosasiHyo32(1, 0) = "120X240"
                    DosasiHyo32(2, 0) = "120X240"
                    DosasiHyo32(3, 0) = "16,740"
                    DosasiHyo32(0, 1) = "3.000(b)"
                    DosasiHyo32(1, 1) = "120X300"
                    DosasiHyo32(2, 1) = "120X330"
                    DosasiHyo32(3, 1) = "23,896"

                    DosasiHyo32(0, 3) = "2.000(a)"
                    DosasiHyo32(1, 3) = "120X270"
                    DosasiHyo32(2, 3) = "120X240"
                    DosasiHyo32(3, 3) = "19,110"
                    DosasiHyo32(0, 4) = "3.000(b)"
                    DosasiHyo32(1, 4) = "120X330"
                    DosasiHyo32(2, 4) = "120X330"
                    DosasiHyo32(3, 4) = "27,056"
                Else
                    '多雪 内 2ｍ　等級１その他
                    DosasiHyo31(0, 0) = "2.000(a)"
                    ' This Else-roof block matches the first half's DosasiHyo31 in every cell
                    ' except slot 1 of column 0, which holds "105X270" instead of "105X240".
                    DosasiHyo31(1, 0) = "105X270"
                    DosasiHyo31(2, 0) = "105X240"
                    DosasiHyo31(3, 0) = "17,545"
                    DosasiHyo31(0, 1) = "3.000(b)"
                    DosasiHyo31(1, 1) = "105X360"
                    DosasiHyo31(2, 1) = "105X330"
                    DosasiHyo31(3, 1) = "25,016"

                    DosasiHyo31(0, 3) = "2.000(a)"
                    DosasiHyo31(1, 3) = "105X300"
                    DosasiHyo31(2, 3) = "105X270"
                    DosasiHyo31(3, 3) = "20,090"
                    DosasiHyo31(0, 4) = "3.000(b)"
                    DosasiHyo31(1, 4) = "-"
                    DosasiHyo31(2, 4) = "105X360"
                    DosasiHyo31(3, 4) = "28,409"

                    ' DosasiHyo32 likewise differs from the first half only in slot 1 of column 0:
                    ' "120X240" here against "120X210".
                    DosasiHyo32(0, 0) = "2.000(a)"
                    DosasiHyo32(1, 0) = "120X240"
                    DosasiHyo32(2, 0) = "120X240"
                    DosasiHyo32(3, 0) = "17,545"
                    DosasiHyo32(0, 1) = "3.000(b)"
                    DosasiHyo32(1, 1) = "120X300"
                    DosasiHyo32(2, 1) = "120X330"
                    DosasiHyo32(3, 1) = "25,016"

                    DosasiHyo32(0, 3) = "2.000(a)"
                    DosasiHyo32(1, 3) = "120X270"
                    DosasiHyo32(2, 3) = "120X240"
                    DosasiHyo32(3, 3) = "20,090"
                    DosasiHyo32(0, 4) = "3.000(b)"
                    DosasiHyo32(1, 4) = "120X360"
                    DosasiHyo32(2, 4) = "120X330"
                    DosasiHyo32(3, 4) = "28,409"
                End If
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級２" Then
                '多雪区域　区域内材料 2ｍ　等級2
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    ' Every cell this block writes in both arrays is identical to its counterpart
                    ' in the first half. DosasiHyo31 has dashes in slot 1 of columns 1 and 4, and
                    ' DosasiHyo32 has one only in column 4.
                    DosasiHyo31(0, 0) = "2.000(a)"
                    DosasiHyo31(1, 0) = "105X270"
                    DosasiHyo31(2, 0) = "105X270"
                    DosasiHyo31(3, 0) = "18,505"
                    DosasiHyo31(0, 1) = "3.000(b)"
                    DosasiHyo31(1, 1) = "-"
                    DosasiHyo31(2, 1) = "105X330"
                    DosasiHyo31(3, 1) = "26,351"

                    DosasiHyo31(0, 3) = "2.000(a)"
                    DosasiHyo31(1, 3) = "105X300"
                    DosasiHyo31(2, 3) = "105X270"
                    DosasiHyo31(3, 3) = "21,260"
                    DosasiHyo31(0, 4) = "3.000(b)"
                    DosasiHyo31(1, 4) = "-"
                    DosasiHyo31(2, 4) = "105X360"
                    DosasiHyo31(3, 4) = "30,024"

                    DosasiHyo32(0, 0) = "2.000(a)"
                    DosasiHyo32(1, 0) = "120X240"
                    DosasiHyo32(2, 0) = "120X240"
                    DosasiHyo32(3, 0) = "18,505"
                    DosasiHyo32(0, 1) = "3.000(b)"
                    DosasiHyo32(1, 1) = "120X330"
                    DosasiHyo32(2, 1) = "120X330"
                    DosasiHyo32(3, 1) = "26,351"

                    DosasiHyo32(0, 3) = "2.000(a)"
                    DosasiHyo32(1, 3) = "120X270"
                    DosasiHyo32(2, 3) = "120X270"
                    DosasiHyo32(3, 3) = "21,260"
                    DosasiHyo32(0, 4) = "3.000(b)"
                    DosasiHyo32(1, 4) = "-"
                    DosasiHyo32(2, 4) = "120X330"
                    DosasiHyo32(3, 4) = "30,024"
                Else
                    '多雪 内 2ｍ　等級２その他
                    DosasiHyo31(0, 0) = "2.000(a)"
                    DosasiHyo31(1, 0) = "105X270"
                    DosasiHyo31(2, 0) = "105X270"
                    DosasiHyo31(3, 0) = "19,310"
                    DosasiHyo31(0, 1) = "3.000(b)"
                    DosasiHyo31(1, 1) = "-"
                    DosasiHyo31(2, 1) = "105X360"
                    DosasiHyo31(3, 1) = "27,471"

                    DosasiHyo31(0, 3) = "2.000(a)"
                    DosasiHyo31(1, 3) = "105X330"
                    DosasiHyo31(2, 3) = "105X270"
                    DosasiHyo31(3, 3) = "22,240"
                    DosasiHyo31(0, 4) = "3.000(b)"
                    DosasiHyo31(1, 4) = "-"
                    DosasiHyo31(2, 4) = "105X360"
                    DosasiHyo31(3, 4) = "31,377"

                    ' This cell is the only one that separates the block from the first half:
                    ' DosasiHyo32(1, 0) is "120X270" here and "120X240" there.
                    DosasiHyo32(0, 0) = "2.000(a)"
                    DosasiHyo32(1, 0) = "120X270"
                    DosasiHyo32(2, 0) = "120X240"
                    DosasiHyo32(3, 0) = "19,310"
                    DosasiHyo32(0, 1) = "3.000(b)"
                    DosasiHyo32(1, 1) = "120X360"
                    DosasiHyo32(2, 1) = "120X330"
                    DosasiHyo32(3, 1) = "27,471"

                    DosasiHyo32(0, 3) = "2.000(a)"
                    DosasiHyo32(1, 3) = "120X300"
                    DosasiHyo32(2, 3) = "120X270"
                    DosasiHyo32(3, 3) = "22,240"
                    DosasiHyo32(0, 4) = "3.000(b)"
                    ' In both "2.0m" "等級２" blocks of each half, the slot-1 dash in column 4
                    ' appears in both arrays. Any code that parses slot 1 of column 4 must
                    ' therefore accept "-" from either table.
                    DosasiHyo32(1, 4) = "-"
                    DosasiHyo32(2, 4) = "120X360"
                    DosasiHyo32(3, 4) = "31,377"
                End If
            End If
        End If

    End Sub
End Class
