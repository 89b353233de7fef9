Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class BuzaiMain
    Inherits System.Windows.Forms.Form
#Region "メソッド - 小屋組"
    ''' <summary>
    ''' Fills KoyahariHyo1 (every size 105 wide) and KoyahariHyo2 (every size 120 wide) from
    ''' TarukiKikaku, ChiikiMokuzai, SekisetuMokuzai, TokyuMokuzai and YaneSiage. Both arrays are
    ''' indexed (row, column) and must allow indexes up to (3, 3). Row 0 is the span label. Rows 1
    ''' and 2 are sizes as text. Row 3 is the load as text with a thousands comma. Columns 0 to 3
    ''' are spans a to d. Every branch that matches writes all 16 cells of both tables, so no cell
    ''' from an earlier call survives it. If nothing matches, nothing is written and both tables
    ''' keep their earlier contents. This happens for 多雪区域 with a snow depth other than "1.0m",
    ''' "1.5m" or "2.0m", for a grade other than the two tested, or for an area value that is
    ''' neither string.
    ''' </summary>
    Private Sub KoyahariHyo91()
        '**************************************************
        '**  梁寸法表: JAS製材, 一般地, 石綿ｽﾚｰﾄ葺  ****************
        '**************************************************
        If (TarukiKikaku = "JAS規格材") Then
            ' Only the exact text "一般地" selects the ordinary-area tables. SekisetuMokuzai and
            ' TokyuMokuzai are never read on this path, so a snow depth or grade left over from an
            ' earlier selection has no effect here. The snow branches below need all three values
            ' to match at once.
            If (ChiikiMokuzai = "一般地") Then
                ' Only the exact text "石綿ｽﾚｰﾄ葺", written in half-width katakana, takes this
                ' branch. Every other roofing value, including a full-width spelling, falls to the
                ' Else tables. Those carry the higher loads for the same span.
                If (YaneSiage = "石綿ｽﾚｰﾄ葺") Then
                    '2016.4.22
                    KoyahariHyo1(0, 0) = "1.820(a)"
                    ' Every size in KoyahariHyo1 starts with 105, and every size in KoyahariHyo2
                    ' starts with 120. Only the second number changes from cell to cell.
                    KoyahariHyo1(1, 0) = "105X105"
                    KoyahariHyo1(2, 0) = "105X105"
                    ' Every load row in the method follows load = 324 + (k + 1) × step for column
                    ' k, with one step per branch. Here the step is 748: 324 + 748 = 1,072 and 324
                    ' + 4 × 748 = 3,316. An edited value that breaks this pattern will not line up
                    ' with the neighbouring columns.
                    KoyahariHyo1(3, 0) = "1,072"
                    ' The span labels are the same in every branch and rise by 0.910 per column:
                    ' 1.820, 2.730, 3.640, 4.550, which is 0.910 × (k + 2). The bracketed letter
                    ' follows the column index, a for 0 through d for 3. These labels use a point
                    ' as the decimal mark while row 3 uses a comma for thousands, so the two rows
                    ' cannot be parsed the same way.
                    KoyahariHyo1(0, 1) = "2.730(b)"
                    ' Span b keeps row 1 at 105X105, the same as span a, and only row 2 deepens,
                    ' to 105X135. The load follows the branch step of 748: 324 + 2 × 748 = 1,820.
                    KoyahariHyo1(1, 1) = "105X105"
                    KoyahariHyo1(2, 1) = "105X135"
                    KoyahariHyo1(3, 1) = "1,820"
                    KoyahariHyo1(0, 2) = "3.640(c)"
                    ' At span c both rows deepen, to 105X135 and 105X180, and the load is 324 + 3
                    ' × 748 = 2,568. The non-JAS slate table for 一般地 has 105X150 in this cell. It
                    ' is the only KoyahariHyo1 cell where the two slate tables for this area
                    ' differ.
                    KoyahariHyo1(1, 2) = "105X135"
                    KoyahariHyo1(2, 2) = "105X180"
                    KoyahariHyo1(3, 2) = "2,568"
                    KoyahariHyo1(0, 3) = "4.550(d)"
                    ' Every depth in the method has three digits, from 105 to 360. A plain string
                    ' comparison of two sizes from the same table therefore orders them by depth,
                    ' apart from the "-" cells. The load strings grow from four to five digits, so
                    ' "10,876" sorts before "2,962" as text.
                    KoyahariHyo1(1, 3) = "105X180"
                    KoyahariHyo1(2, 3) = "105X210"
                    KoyahariHyo1(3, 3) = "3,316"

                    ' In every branch, KoyahariHyo2 repeats rows 0 and 3 of KoyahariHyo1 exactly.
                    ' Only the sizes in rows 1 and 2 differ, so a load change must be made in both
                    ' tables.
                    KoyahariHyo2(0, 0) = "1.820(a)"
                    ' KoyahariHyo2 uses 120X120 in both rows at span a and again at span b in this
                    ' branch. Its first deeper section appears at span c.
                    KoyahariHyo2(1, 0) = "120X120"
                    KoyahariHyo2(2, 0) = "120X120"
                    KoyahariHyo2(3, 0) = "1,072"
                    KoyahariHyo2(0, 1) = "2.730(b)"
                    KoyahariHyo2(1, 1) = "120X120"
                    KoyahariHyo2(2, 1) = "120X120"
                    KoyahariHyo2(3, 1) = "1,820"
                    KoyahariHyo2(0, 2) = "3.640(c)"
                    ' Apart from the square sections at span a, this KoyahariHyo2 differs from
                    ' KoyahariHyo1 only in row 2 of span b, where it has 120X120 against 105X135.
                    ' Spans c and d use the same second numbers in both tables: 135 and 180, then
                    ' 180 and 210.
                    KoyahariHyo2(1, 2) = "120X135"
                    KoyahariHyo2(2, 2) = "120X180"
                    KoyahariHyo2(3, 2) = "2,568"
                    KoyahariHyo2(0, 3) = "4.550(d)"
                    KoyahariHyo2(1, 3) = "120X180"
                    KoyahariHyo2(2, 3) = "120X210"
                    KoyahariHyo2(3, 3) = "3,316"

                Else
                    '2016.4.22
                    KoyahariHyo1(0, 0) = "1.820(a)"
                    ' Span a is the same pair as in the slate branch in both tables, so a roofing
                    ' other than slate changes no size at the shortest span here.
                    KoyahariHyo1(1, 0) = "105X105"
                    KoyahariHyo1(2, 0) = "105X105"
                    ' The non-slate step is the slate step plus 290, so each load exceeds its
                    ' slate value by 290 per column. For example, 1,072 + 290 = 1,362 and 3,316 +
                    ' 4 × 290 = 4,476. The same 290-per-column gap holds between the two roofing
                    ' branches of every area, depth and grade in this method.
                    KoyahariHyo1(3, 0) = "1,362"
                    KoyahariHyo1(0, 1) = "2.730(b)"
                    ' Span b keeps the slate sizes, 105X105 and 105X135, while its load rises from
                    ' 1,820 to 2,400, which is 1,820 + 2 × 290.
                    KoyahariHyo1(1, 1) = "105X105"
                    KoyahariHyo1(2, 1) = "105X135"
                    KoyahariHyo1(3, 1) = "2,400"
                    KoyahariHyo1(0, 2) = "3.640(c)"
                    ' Span c is where the roofing choice first changes a KoyahariHyo1 size: row 1
                    ' goes from 105X135 to 105X150 while row 2 stays 105X180. The load is 324 + 3
                    ' × 1,038 = 3,438.
                    KoyahariHyo1(1, 2) = "105X150"
                    KoyahariHyo1(2, 2) = "105X180"
                    KoyahariHyo1(3, 2) = "3,438"
                    KoyahariHyo1(0, 3) = "4.550(d)"
                    KoyahariHyo1(1, 3) = "105X180"
                    ' Row 2 at span d, 105X240 against 105X210 for slate, is the only other
                    ' KoyahariHyo1 cell that differs from the slate branch.
                    KoyahariHyo1(2, 3) = "105X240"
                    KoyahariHyo1(3, 3) = "4,476"

                    KoyahariHyo2(0, 0) = "1.820(a)"
                    KoyahariHyo2(1, 0) = "120X120"
                    KoyahariHyo2(2, 0) = "120X120"
                    KoyahariHyo2(3, 0) = "1,362"
                    KoyahariHyo2(0, 1) = "2.730(b)"
                    KoyahariHyo2(1, 1) = "120X120"
                    ' In KoyahariHyo2 the roofing change shows at span b, where row 2 becomes
                    ' 120X135 instead of 120X120, and at span d, where row 2 becomes 120X240
                    ' instead of 120X210. Span c matches the slate branch.
                    KoyahariHyo2(2, 1) = "120X135"
                    KoyahariHyo2(3, 1) = "2,400"
                    KoyahariHyo2(0, 2) = "3.640(c)"
                    KoyahariHyo2(1, 2) = "120X135"
                    KoyahariHyo2(2, 2) = "120X180"
                    KoyahariHyo2(3, 2) = "3,438"
                    KoyahariHyo2(0, 3) = "4.550(d)"
                    KoyahariHyo2(1, 3) = "120X180"
                    KoyahariHyo2(2, 3) = "120X240"
                    KoyahariHyo2(3, 3) = "4,476"

                End If
                '**************************************************
                '**  多雪1.0m 等級1                 ****************
                '**************************************************
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級１" Then

                ' The ElseIf tests compare TokyuMokuzai with "等級１" and "等級２", whose digits are
                ' full-width. The header comments spell them with half-width digits. A value
                ' spelled "等級1" matches none of the tests and leaves both tables untouched.
                ' SekisetuMokuzai must likewise equal "1.0m", "1.5m" or "2.0m" exactly.
                If (YaneSiage = "石綿ｽﾚｰﾄ葺") Then
                    '2016.4.22
                    KoyahariHyo1(0, 0) = "1.820(a)"
                    ' Snow leaves span a at the square sections, 105X105 and 120X120, in this
                    ' branch. The step rises by 1,600, from 748 for 一般地 slate to 2,348, so span a
                    ' goes from 1,072 to 2,672.
                    KoyahariHyo1(1, 0) = "105X105"
                    KoyahariHyo1(2, 0) = "105X105"
                    ' From here on the load depends on snow depth and grade as well as roofing.
                    ' For 1.0m 等級１ slate the step is 2,348: 2,672, 5,020, 7,368, 9,716.
                    KoyahariHyo1(3, 0) = "2,672"

                    KoyahariHyo1(0, 1) = "2.730(b)"
                    ' Span b deepens to 105X135 and 105X150, with the load 324 + 2 × 2,348 =
                    ' 5,020.
                    KoyahariHyo1(1, 1) = "105X135"
                    KoyahariHyo1(2, 1) = "105X150"
                    KoyahariHyo1(3, 1) = "5,020"

                    KoyahariHyo1(0, 2) = "3.640(c)"
                    ' Both rows at span c are 105X210. KoyahariHyo2 gives 120X180 and 120X210 for
                    ' the same span, so here the wider table's row 1 is shallower.
                    KoyahariHyo1(1, 2) = "105X210"
                    KoyahariHyo1(2, 2) = "105X210"
                    KoyahariHyo1(3, 2) = "7,368"

                    KoyahariHyo1(0, 3) = "4.550(d)"
                    ' Span d gives 105X240 over 105X270. KoyahariHyo2 has 120X240 in both rows, so
                    ' its row 2 is 30 lower in the second number at this span.
                    KoyahariHyo1(1, 3) = "105X240"
                    KoyahariHyo1(2, 3) = "105X270"
                    KoyahariHyo1(3, 3) = "9,716"

                    KoyahariHyo2(0, 0) = "1.820(a)"
                    KoyahariHyo2(1, 0) = "120X120"
                    KoyahariHyo2(2, 0) = "120X120"
                    KoyahariHyo2(3, 0) = "2,672"

                    KoyahariHyo2(0, 1) = "2.730(b)"
                    KoyahariHyo2(1, 1) = "120X135"
                    KoyahariHyo2(2, 1) = "120X150"
                    KoyahariHyo2(3, 1) = "5,020"

                    KoyahariHyo2(0, 2) = "3.640(c)"
                    KoyahariHyo2(1, 2) = "120X180"
                    KoyahariHyo2(2, 2) = "120X210"
                    KoyahariHyo2(3, 2) = "7,368"

                    KoyahariHyo2(0, 3) = "4.550(d)"
                    KoyahariHyo2(1, 3) = "120X240"
                    KoyahariHyo2(2, 3) = "120X240"
                    KoyahariHyo2(3, 3) = "9,716"

                Else
                    '2016.4.22
                    KoyahariHyo1(0, 0) = "1.820(a)"
                    ' Roofing again leaves span a unchanged. Across the whole of KoyahariHyo1, the
                    ' only size that differs from the slate branch is row 1 of span b, which rises
                    ' from 105X135 to 105X150.
                    KoyahariHyo1(1, 0) = "105X105"
                    KoyahariHyo1(2, 0) = "105X105"
                    ' The non-slate step here is 2,348 + 290 = 2,638, so 324 + 2,638 = 2,962 and
                    ' 324 + 4 × 2,638 = 10,876.
                    KoyahariHyo1(3, 0) = "2,962"

                    KoyahariHyo1(0, 1) = "2.730(b)"
                    KoyahariHyo1(1, 1) = "105X150"
                    KoyahariHyo1(2, 1) = "105X150"
                    KoyahariHyo1(3, 1) = "5,600"

                    KoyahariHyo1(0, 2) = "3.640(c)"
                    KoyahariHyo1(1, 2) = "105X210"
                    KoyahariHyo1(2, 2) = "105X210"
                    KoyahariHyo1(3, 2) = "8,238"

                    KoyahariHyo1(0, 3) = "4.550(d)"
                    KoyahariHyo1(1, 3) = "105X240"
                    KoyahariHyo1(2, 3) = "105X270"
                    KoyahariHyo1(3, 3) = "10,876"

                    KoyahariHyo2(0, 0) = "1.820(a)"
                    KoyahariHyo2(1, 0) = "120X120"
                    KoyahariHyo2(2, 0) = "120X120"
                    KoyahariHyo2(3, 0) = "2,962"

                    KoyahariHyo2(0, 1) = "2.730(b)"
                    KoyahariHyo2(1, 1) = "120X135"
                    KoyahariHyo2(2, 1) = "120X150"
                    KoyahariHyo2(3, 1) = "5,600"

                    KoyahariHyo2(0, 2) = "3.640(c)"
                    ' KoyahariHyo2 differs from its slate counterpart in two cells. Span c row 1
                    ' is 120X210 instead of 120X180, and span d row 2 is 120X270 instead of
                    ' 120X240.
                    KoyahariHyo2(1, 2) = "120X210"
                    KoyahariHyo2(2, 2) = "120X210"
                    KoyahariHyo2(3, 2) = "8,238"

                    KoyahariHyo2(0, 3) = "4.550(d)"
                    KoyahariHyo2(1, 3) = "120X240"
                    KoyahariHyo2(2, 3) = "120X270"
                    KoyahariHyo2(3, 3) = "10,876"

                End If

                '*************************
                '** 多雪1.0m  等級2
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級２" Then

                ' The roofing test is repeated inside each depth and grade branch, so every
                ' combination carries its own pair of tables. Any YaneSiage value other than the
                ' exact slate text selects the higher-load tables here, just as for 一般地.
                If (YaneSiage = "石綿ｽﾚｰﾄ葺") Then
                    '2016.4.22
                    KoyahariHyo1(0, 0) = "1.820(a)"
                    KoyahariHyo1(1, 0) = "105X105"
                    KoyahariHyo1(2, 0) = "105X105"
                    ' At the same depth, 等級２ loads exceed the 等級１ loads by a fixed amount per
                    ' column. At 1.0m the gap is 320: 2,672 + 320 = 2,992 and 9,716 + 4 × 320 =
                    ' 10,996. The step here is 2,668, so 324 + 2,668 = 2,992.
                    KoyahariHyo1(3, 0) = "2,992"

                    KoyahariHyo1(0, 1) = "2.730(b)"
                    ' At spans a to c, this KoyahariHyo1 equals the 1.0m 等級１ non-slate table, with
                    ' both rows at 105X150 here. The load differs: 5,660 is 324 + 2 × 2,668.
                    KoyahariHyo1(1, 1) = "105X150"
                    KoyahariHyo1(2, 1) = "105X150"
                    KoyahariHyo1(3, 1) = "5,660"

                    KoyahariHyo1(0, 2) = "3.640(c)"
                    KoyahariHyo1(1, 2) = "105X210"
                    KoyahariHyo1(2, 2) = "105X210"
                    KoyahariHyo1(3, 2) = "8,328"

                    KoyahariHyo1(0, 3) = "4.550(d)"
                    ' Row 1 at span d rises to 105X270, the one KoyahariHyo1 size that separates
                    ' this table from the 等級１ non-slate one. The load is 324 + 4 × 2,668 = 10,996.
                    KoyahariHyo1(1, 3) = "105X270"
                    KoyahariHyo1(2, 3) = "105X270"
                    KoyahariHyo1(3, 3) = "10,996"

                    KoyahariHyo2(0, 0) = "1.820(a)"
                    KoyahariHyo2(1, 0) = "120X120"
                    KoyahariHyo2(2, 0) = "120X120"
                    KoyahariHyo2(3, 0) = "2,992"

                    KoyahariHyo2(0, 1) = "2.730(b)"
                    KoyahariHyo2(1, 1) = "120X135"
                    KoyahariHyo2(2, 1) = "120X150"
                    KoyahariHyo2(3, 1) = "5,660"

                    KoyahariHyo2(0, 2) = "3.640(c)"
                    ' This KoyahariHyo2 matches the 1.0m 等級１ non-slate KoyahariHyo2 cell for cell,
                    ' although the loads differ. At span c the load is 8,328 here against 8,238
                    ' there, and the two are easy to confuse when editing.
                    KoyahariHyo2(1, 2) = "120X210"
                    KoyahariHyo2(2, 2) = "120X210"
                    KoyahariHyo2(3, 2) = "8,328"

                    KoyahariHyo2(0, 3) = "4.550(d)"
                    KoyahariHyo2(1, 3) = "120X240"
                    KoyahariHyo2(2, 3) = "120X270"
                    KoyahariHyo2(3, 3) = "10,996"

                Else
                    '2016.4.22
                    KoyahariHyo1(0, 0) = "1.820(a)"
                    KoyahariHyo1(1, 0) = "105X105"
                    KoyahariHyo1(2, 0) = "105X105"
                    ' The non-slate step is 2,668 + 290 = 2,958, so 324 + 2,958 = 3,282 and 324 +
                    ' 2 × 2,958 = 6,240.
                    KoyahariHyo1(3, 0) = "3,282"
                    KoyahariHyo1(0, 1) = "2.730(b)"
                    ' Against the 等級２ slate table, KoyahariHyo1 changes only in row 2 of span b,
                    ' which becomes 105X180 instead of 105X150. Each load grows by 290 per column,
                    ' for example 8,328 + 3 × 290 = 9,198 at span c.
                    KoyahariHyo1(1, 1) = "105X150"
                    KoyahariHyo1(2, 1) = "105X180"
                    KoyahariHyo1(3, 1) = "6,240"
                    KoyahariHyo1(0, 2) = "3.640(c)"
                    KoyahariHyo1(1, 2) = "105X210"
                    KoyahariHyo1(2, 2) = "105X210"
                    KoyahariHyo1(3, 2) = "9,198"
                    KoyahariHyo1(0, 3) = "4.550(d)"
                    KoyahariHyo1(1, 3) = "105X270"
                    KoyahariHyo1(2, 3) = "105X270"
                    KoyahariHyo1(3, 3) = "12,156"

                    KoyahariHyo2(0, 0) = "1.820(a)"
                    KoyahariHyo2(1, 0) = "120X120"
                    KoyahariHyo2(2, 0) = "120X120"
                    KoyahariHyo2(3, 0) = "3,282"
                    KoyahariHyo2(0, 1) = "2.730(b)"
                    ' KoyahariHyo2 changes from the slate branch only at span b, where row 1
                    ' becomes 120X150. Spans c and d keep 120X210 over 120X210 and 120X240 over
                    ' 120X270.
                    KoyahariHyo2(1, 1) = "120X150"
                    KoyahariHyo2(2, 1) = "120X150"
                    KoyahariHyo2(3, 1) = "6,240"
                    KoyahariHyo2(0, 2) = "3.640(c)"
                    KoyahariHyo2(1, 2) = "120X210"
                    KoyahariHyo2(2, 2) = "120X210"
                    KoyahariHyo2(3, 2) = "9,198"
                    KoyahariHyo2(0, 3) = "4.550(d)"
                    KoyahariHyo2(1, 3) = "120X240"
                    KoyahariHyo2(2, 3) = "120X270"
                    KoyahariHyo2(3, 3) = "12,156"

                End If

                '*************************
                '** 多雪1.5m  等級1  **New!
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級１" Then

                ' The 1.5m 等級１ slate step, 3,143, is 795 more than the 1.0m step of 2,348. Each
                ' column is therefore 795 × (k + 1) above its 1.0m value; at span b, 5,020 + 2 ×
                ' 795 = 6,610.
                If (YaneSiage = "石綿ｽﾚｰﾄ葺") Then
                    '2016.4.22
                    KoyahariHyo1(0, 0) = "1.820(a)"

                    ' Rows 1 and 2 are not ordered by size. At span a, row 1 here is 105X120 and
                    ' row 2 is 105X105, while elsewhere row 2 is the deeper one. Code reading the
                    ' two rows cannot assume either is the larger.
                    KoyahariHyo1(1, 0) = "105X120"
                    KoyahariHyo1(2, 0) = "105X105"
                    ' For 1.5m 等級１ slate the step is 3,143, so the loads run 3,467, 6,610, 9,753,
                    ' 12,896.
                    KoyahariHyo1(3, 0) = "3,467"

                    KoyahariHyo1(0, 1) = "2.730(b)"
                    ' Both rows are 105X180 at span b, and they stay equal at spans c (105X240)
                    ' and d (105X270). In this KoyahariHyo1 the two rows therefore differ only at
                    ' span a.
                    KoyahariHyo1(1, 1) = "105X180"
                    KoyahariHyo1(2, 1) = "105X180"
                    KoyahariHyo1(3, 1) = "6,610"

                    KoyahariHyo1(0, 2) = "3.640(c)"
                    KoyahariHyo1(1, 2) = "105X240"
                    KoyahariHyo1(2, 2) = "105X240"
                    KoyahariHyo1(3, 2) = "9,753"


                    KoyahariHyo1(0, 3) = "4.550(d)"
                    KoyahariHyo1(1, 3) = "105X270"
                    KoyahariHyo1(2, 3) = "105X270"
                    KoyahariHyo1(3, 3) = "12,896"

                    KoyahariHyo2(0, 0) = "1.820(a)"
                    KoyahariHyo2(1, 0) = "120X120"
                    KoyahariHyo2(2, 0) = "120X120"
                    KoyahariHyo2(3, 0) = "3,467"

                    KoyahariHyo2(0, 1) = "2.730(b)"
                    ' KoyahariHyo2 span b gives 120X150 over 120X180, so row 1 is shallower than
                    ' the 105X180 of KoyahariHyo1. At span c both rows are 120X210, against
                    ' 105X240.
                    KoyahariHyo2(1, 1) = "120X150"
                    KoyahariHyo2(2, 1) = "120X180"
                    KoyahariHyo2(3, 1) = "6,610"

                    KoyahariHyo2(0, 2) = "3.640(c)"
                    KoyahariHyo2(1, 2) = "120X210"
                    KoyahariHyo2(2, 2) = "120X210"
                    KoyahariHyo2(3, 2) = "9,753"

                    KoyahariHyo2(0, 3) = "4.550(d)"
                    KoyahariHyo2(1, 3) = "120X270"
                    KoyahariHyo2(2, 3) = "120X270"
                    KoyahariHyo2(3, 3) = "12,896"

                Else
                    '2016.4.22
                    KoyahariHyo1(0, 0) = "1.820(a)"

                    ' Spans a to c of KoyahariHyo1 keep the slate sizes. The roofing difference
                    ' appears only at span d, where both rows go from 105X270 to 105X300.
                    KoyahariHyo1(1, 0) = "105X120"
                    KoyahariHyo1(2, 0) = "105X105"
                    ' The non-slate step is 3,143 + 290 = 3,433, so 324 + 3,433 = 3,757 and 324 +
                    ' 4 × 3,433 = 14,056.
                    KoyahariHyo1(3, 0) = "3,757"

                    KoyahariHyo1(0, 1) = "2.730(b)"
                    KoyahariHyo1(1, 1) = "105X180"
                    KoyahariHyo1(2, 1) = "105X180"
                    KoyahariHyo1(3, 1) = "7,190"

                    KoyahariHyo1(0, 2) = "3.640(c)"
                    KoyahariHyo1(1, 2) = "105X240"
                    KoyahariHyo1(2, 2) = "105X240"
                    KoyahariHyo1(3, 2) = "10,623"

                    KoyahariHyo1(0, 3) = "4.550(d)"
                    KoyahariHyo1(1, 3) = "105X300"
                    KoyahariHyo1(2, 3) = "105X300"
                    KoyahariHyo1(3, 3) = "14,056"

                    KoyahariHyo2(0, 0) = "1.820(a)"
                    KoyahariHyo2(1, 0) = "120X120"
                    KoyahariHyo2(2, 0) = "120X120"
                    KoyahariHyo2(3, 0) = "3,757"

                    KoyahariHyo2(0, 1) = "2.730(b)"
                    KoyahariHyo2(1, 1) = "120X150"
                    KoyahariHyo2(2, 1) = "120X180"
                    KoyahariHyo2(3, 1) = "7,190"

                    KoyahariHyo2(0, 2) = "3.640(c)"
                    ' Against the slate KoyahariHyo2, only this row-1 cell changes, from 120X210
                    ' to 120X240. That leaves row 1 deeper than row 2 at span c, while span d
                    ' stays 120X270 in both rows.
                    KoyahariHyo2(1, 2) = "120X240"
                    KoyahariHyo2(2, 2) = "120X210"
                    KoyahariHyo2(3, 2) = "10,623"

                    KoyahariHyo2(0, 3) = "4.550(d)"
                    KoyahariHyo2(1, 3) = "120X270"
                    KoyahariHyo2(2, 3) = "120X270"
                    KoyahariHyo2(3, 3) = "14,056"

                End If
                '*************************
                '** 多雪1.5m  等級2
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級２" Then

                ' For 等級２ the step grows by 955 from 1.0m to 1.5m (3,623 − 2,668), against 795 for
                ' 等級１. Span b, for example, is 5,660 + 2 × 955 = 7,570.
                If (YaneSiage = "石綿ｽﾚｰﾄ葺") Then
                    '2016.4.22
                    KoyahariHyo1(0, 0) = "1.820(a)"
                    ' Span a now uses 105X120 in both rows. This KoyahariHyo1 equals the 1.5m 等級１
                    ' non-slate table except at span a, where that table has 105X105 in row 2.
                    KoyahariHyo1(1, 0) = "105X120"
                    KoyahariHyo1(2, 0) = "105X120"
                    ' At 1.5m the 等級２ gap over 等級１ is 480 per column: 3,467 + 480 = 3,947. The
                    ' slate step is 3,623, so 324 + 4 × 3,623 = 14,816.
                    KoyahariHyo1(3, 0) = "3,947"

                    KoyahariHyo1(0, 1) = "2.730(b)"
                    KoyahariHyo1(1, 1) = "105X180"
                    KoyahariHyo1(2, 1) = "105X180"
                    KoyahariHyo1(3, 1) = "7,570"

                    KoyahariHyo1(0, 2) = "3.640(c)"
                    KoyahariHyo1(1, 2) = "105X240"
                    KoyahariHyo1(2, 2) = "105X240"
                    KoyahariHyo1(3, 2) = "11,193"

                    KoyahariHyo1(0, 3) = "4.550(d)"
                    KoyahariHyo1(1, 3) = "105X300"
                    KoyahariHyo1(2, 3) = "105X300"
                    KoyahariHyo1(3, 3) = "14,816"

                    KoyahariHyo2(0, 0) = "1.820(a)"
                    KoyahariHyo2(1, 0) = "120X120"
                    KoyahariHyo2(2, 0) = "120X120"
                    KoyahariHyo2(3, 0) = "3,947"

                    KoyahariHyo2(0, 1) = "2.730(b)"
                    ' KoyahariHyo2 has equal rows at spans a to c here: 120X120, 120X180 and
                    ' 120X240. It splits only at span d, 120X300 over 120X270, while KoyahariHyo1
                    ' has 105X300 in both rows there.
                    KoyahariHyo2(1, 1) = "120X180"
                    KoyahariHyo2(2, 1) = "120X180"
                    KoyahariHyo2(3, 1) = "7,570"

                    KoyahariHyo2(0, 2) = "3.640(c)"
                    KoyahariHyo2(1, 2) = "120X240"
                    KoyahariHyo2(2, 2) = "120X240"
                    KoyahariHyo2(3, 2) = "11,193"

                    KoyahariHyo2(0, 3) = "4.550(d)"
                    KoyahariHyo2(1, 3) = "120X300"
                    KoyahariHyo2(2, 3) = "120X270"
                    KoyahariHyo2(3, 3) = "14,816"

                Else
                    '2016.4.22
                    KoyahariHyo1(0, 0) = "1.820(a)"
                    ' Row 1 at span a (105X135) and row 1 at span c (105X270) are the only
                    ' KoyahariHyo1 sizes that differ from the 等級２ slate branch. Spans b and d keep
                    ' 105X180 and 105X300 in both rows.
                    KoyahariHyo1(1, 0) = "105X135"
                    KoyahariHyo1(2, 0) = "105X120"
                    ' The non-slate step is 3,623 + 290 = 3,913, so the loads run 4,237, 8,150,
                    ' 12,063, 15,976.
                    KoyahariHyo1(3, 0) = "4,237"

                    KoyahariHyo1(0, 1) = "2.730(b)"
                    KoyahariHyo1(1, 1) = "105X180"
                    KoyahariHyo1(2, 1) = "105X180"
                    KoyahariHyo1(3, 1) = "8,150"

                    KoyahariHyo1(0, 2) = "3.640(c)"
                    KoyahariHyo1(1, 2) = "105X270"
                    KoyahariHyo1(2, 2) = "105X240"
                    KoyahariHyo1(3, 2) = "12,063"

                    KoyahariHyo1(0, 3) = "4.550(d)"
                    KoyahariHyo1(1, 3) = "105X300"
                    KoyahariHyo1(2, 3) = "105X300"
                    KoyahariHyo1(3, 3) = "15,976"

                    KoyahariHyo2(0, 0) = "1.820(a)"
                    KoyahariHyo2(1, 0) = "120X120"
                    KoyahariHyo2(2, 0) = "120X120"
                    KoyahariHyo2(3, 0) = "4,237"

                    KoyahariHyo2(0, 1) = "2.730(b)"
                    KoyahariHyo2(1, 1) = "120X180"
                    KoyahariHyo2(2, 1) = "120X180"
                    KoyahariHyo2(3, 1) = "8,150"

                    KoyahariHyo2(0, 2) = "3.640(c)"
                    KoyahariHyo2(1, 2) = "120X240"
                    KoyahariHyo2(2, 2) = "120X240"
                    KoyahariHyo2(3, 2) = "12,063"

                    KoyahariHyo2(0, 3) = "4.550(d)"
                    ' Only span d of KoyahariHyo2 changes against the slate branch: row 2 goes
                    ' from 120X270 to 120X300, so both rows are now 120X300.
                    KoyahariHyo2(1, 3) = "120X300"
                    KoyahariHyo2(2, 3) = "120X300"
                    KoyahariHyo2(3, 3) = "15,976"

                End If

                '*************************
                '** 多雪2.0m  等級1  **New!
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級１" Then

                ' The 2.0m 等級１ slate step, 3,943, is 800 above the 1.5m step, so span a is 3,467 +
                ' 800 = 4,267. In this depth and grade, the slate branch and the Else branch below
                ' write the same sizes into both tables and differ only in row 3.
                If (YaneSiage = "石綿ｽﾚｰﾄ葺") Then
                    '2016.4.22
                    KoyahariHyo1(0, 0) = "1.820(a)"
                    KoyahariHyo1(1, 0) = "105X135"
                    KoyahariHyo1(2, 0) = "105X120"
                    ' For 2.0m 等級１ slate the step is 3,943, so the loads run 4,267, 8,210, 12,153,
                    ' 16,096.
                    KoyahariHyo1(3, 0) = "4,267"

                    KoyahariHyo1(0, 1) = "2.730(b)"
                    KoyahariHyo1(1, 1) = "105X180"
                    KoyahariHyo1(2, 1) = "105X180"
                    KoyahariHyo1(3, 1) = "8,210"

                    KoyahariHyo1(0, 2) = "3.640(c)"
                    KoyahariHyo1(1, 2) = "105X270"
                    KoyahariHyo1(2, 2) = "105X240"
                    KoyahariHyo1(3, 2) = "12,153"

                    KoyahariHyo1(0, 3) = "4.550(d)"
                    ' Row 1 at span d is 105X330, deeper than row 2's 105X300. The load 16,096 is
                    ' 324 + 4 × 3,943.
                    KoyahariHyo1(1, 3) = "105X330"
                    KoyahariHyo1(2, 3) = "105X300"
                    KoyahariHyo1(3, 3) = "16,096"

                    KoyahariHyo2(0, 0) = "1.820(a)"
                    KoyahariHyo2(1, 0) = "120X120"
                    KoyahariHyo2(2, 0) = "120X120"
                    KoyahariHyo2(3, 0) = "4,267"


                    KoyahariHyo2(0, 1) = "2.730(b)"
                    KoyahariHyo2(1, 1) = "120X180"
                    KoyahariHyo2(2, 1) = "120X180"
                    KoyahariHyo2(3, 1) = "8,210"

                    KoyahariHyo2(0, 2) = "3.640(c)"
                    ' Every KoyahariHyo2 pair in this branch has equal rows: 120X120, 120X180,
                    ' 120X240 and 120X300. From span b to d the second number rises by 60 per
                    ' span.
                    KoyahariHyo2(1, 2) = "120X240"
                    KoyahariHyo2(2, 2) = "120X240"
                    KoyahariHyo2(3, 2) = "12,153"

                    KoyahariHyo2(0, 3) = "4.550(d)"
                    KoyahariHyo2(1, 3) = "120X300"
                    KoyahariHyo2(2, 3) = "120X300"
                    KoyahariHyo2(3, 3) = "16,096"

                Else
                    '2016.4.22
                    KoyahariHyo1(0, 0) = "1.820(a)"
                    KoyahariHyo1(1, 0) = "105X135"
                    KoyahariHyo1(2, 0) = "105X120"
                    ' The non-slate step is 3,943 + 290 = 4,233, so 324 + 4,233 = 4,557 and 324 +
                    ' 4 × 4,233 = 17,256.
                    KoyahariHyo1(3, 0) = "4,557"

                    KoyahariHyo1(0, 1) = "2.730(b)"
                    KoyahariHyo1(1, 1) = "105X180"
                    KoyahariHyo1(2, 1) = "105X180"
                    KoyahariHyo1(3, 1) = "8,790"

                    KoyahariHyo1(0, 2) = "3.640(c)"
                    ' The sizes repeat the slate branch cell for cell, and only the loads move. At
                    ' span c, for example, 12,153 + 3 × 290 = 13,023.
                    KoyahariHyo1(1, 2) = "105X270"
                    KoyahariHyo1(2, 2) = "105X240"
                    KoyahariHyo1(3, 2) = "13,023"

                    KoyahariHyo1(0, 3) = "4.550(d)"
                    KoyahariHyo1(1, 3) = "105X330"
                    KoyahariHyo1(2, 3) = "105X300"
                    KoyahariHyo1(3, 3) = "17,256"

                    KoyahariHyo2(0, 0) = "1.820(a)"
                    KoyahariHyo2(1, 0) = "120X120"
                    KoyahariHyo2(2, 0) = "120X120"
                    KoyahariHyo2(3, 0) = "4,557"

                    KoyahariHyo2(0, 1) = "2.730(b)"
                    KoyahariHyo2(1, 1) = "120X180"
                    KoyahariHyo2(2, 1) = "120X180"
                    KoyahariHyo2(3, 1) = "8,790"

                    KoyahariHyo2(0, 2) = "3.640(c)"
                    KoyahariHyo2(1, 2) = "120X240"
                    KoyahariHyo2(2, 2) = "120X240"
                    KoyahariHyo2(3, 2) = "13,023"

                    KoyahariHyo2(0, 3) = "4.550(d)"
                    KoyahariHyo2(1, 3) = "120X300"
                    KoyahariHyo2(2, 3) = "120X300"
                    KoyahariHyo2(3, 3) = "17,256"

                End If

                '*************************
                '** 多雪 2.0m    等級2
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級２" Then

                ' The 等級２ step rises by 955 from 1.5m to 2.0m as well, from 3,623 to 4,578,
                ' matching the rise from 1.0m to 1.5m. The 等級１ steps rise by 795 and then by 800.
                If (YaneSiage = "石綿ｽﾚｰﾄ葺") Then
                    '2016.4.22
                    KoyahariHyo1(0, 0) = "1.820(a)"
                    KoyahariHyo1(1, 0) = "105X135"
                    KoyahariHyo1(2, 0) = "105X120"
                    ' At 2.0m the 等級２ gap over 等級１ is 635 per column: 4,267 + 635 = 4,902. The
                    ' slate step is 4,578, so 324 + 4 × 4,578 = 18,636. These are the largest
                    ' loads in the method.
                    KoyahariHyo1(3, 0) = "4,902"

                    KoyahariHyo1(0, 1) = "2.730(b)"
                    ' Row 1 at span b is 105X210 while row 2 is 105X180. At span d both rows reach
                    ' 105X330, the deepest KoyahariHyo1 value in any JAS slate branch.
                    KoyahariHyo1(1, 1) = "105X210"
                    KoyahariHyo1(2, 1) = "105X180"
                    KoyahariHyo1(3, 1) = "9,480"

                    KoyahariHyo1(0, 2) = "3.640(c)"
                    KoyahariHyo1(1, 2) = "105X270"
                    KoyahariHyo1(2, 2) = "105X270"
                    KoyahariHyo1(3, 2) = "14,058"

                    KoyahariHyo1(0, 3) = "4.550(d)"
                    KoyahariHyo1(1, 3) = "105X330"
                    KoyahariHyo1(2, 3) = "105X330"
                    KoyahariHyo1(3, 3) = "18,636"

                    KoyahariHyo2(0, 0) = "1.820(a)"
                    ' Only the two 2.0m 等級２ branches of the JAS half put 120X135 in this cell.
                    ' Every other JAS branch writes 120X120 for row 1 of span a in KoyahariHyo2.
                    KoyahariHyo2(1, 0) = "120X135"
                    KoyahariHyo2(2, 0) = "120X120"
                    KoyahariHyo2(3, 0) = "4,902"


                    KoyahariHyo2(0, 1) = "2.730(b)"
                    KoyahariHyo2(1, 1) = "120X180"
                    KoyahariHyo2(2, 1) = "120X180"
                    KoyahariHyo2(3, 1) = "9,480"

                    KoyahariHyo2(0, 2) = "3.640(c)"
                    KoyahariHyo2(1, 2) = "120X270"
                    KoyahariHyo2(2, 2) = "120X240"
                    KoyahariHyo2(3, 2) = "14,058"

                    KoyahariHyo2(0, 3) = "4.550(d)"
                    KoyahariHyo2(1, 3) = "120X330"
                    KoyahariHyo2(2, 3) = "120X300"
                    KoyahariHyo2(3, 3) = "18,636"

                Else
                    '2016.4.22
                    KoyahariHyo1(0, 0) = "1.820(a)"
                    ' Against the slate branch, row 1 moves to the next depth of the 105 to 360
                    ' series at spans a, c and d: 105X150, 105X300 and 105X360. At span b row 1
                    ' stays 105X210, while row 2 rises from 105X180 to 105X210.
                    KoyahariHyo1(1, 0) = "105X150"
                    KoyahariHyo1(2, 0) = "105X120"
                    ' The non-slate step is 4,578 + 290 = 4,868, so the loads run 5,192, 10,060,
                    ' 14,928, 19,796.
                    KoyahariHyo1(3, 0) = "5,192"

                    KoyahariHyo1(0, 1) = "2.730(b)"
                    KoyahariHyo1(1, 1) = "105X210"
                    KoyahariHyo1(2, 1) = "105X210"
                    KoyahariHyo1(3, 1) = "10,060"

                    KoyahariHyo1(0, 2) = "3.640(c)"
                    KoyahariHyo1(1, 2) = "105X300"
                    KoyahariHyo1(2, 2) = "105X270"
                    KoyahariHyo1(3, 2) = "14,928"

                    KoyahariHyo1(0, 3) = "4.550(d)"
                    KoyahariHyo1(1, 3) = "105X360"
                    KoyahariHyo1(2, 3) = "105X330"
                    KoyahariHyo1(3, 3) = "19,796"

                    KoyahariHyo2(0, 0) = "1.820(a)"
                    KoyahariHyo2(1, 0) = "120X135"
                    KoyahariHyo2(2, 0) = "120X120"
                    KoyahariHyo2(3, 0) = "5,192"

                    KoyahariHyo2(0, 1) = "2.730(b)"
                    ' KoyahariHyo2 changes from the slate branch only at span b, where row 1 goes
                    ' from 120X180 to 120X210. Spans a, c and d keep 120X135 over 120X120, 120X270
                    ' over 120X240 and 120X330 over 120X300.
                    KoyahariHyo2(1, 1) = "120X210"
                    KoyahariHyo2(2, 1) = "120X180"
                    KoyahariHyo2(3, 1) = "10,060"

                    KoyahariHyo2(0, 2) = "3.640(c)"
                    KoyahariHyo2(1, 2) = "120X270"
                    KoyahariHyo2(2, 2) = "120X240"
                    KoyahariHyo2(3, 2) = "14,928"

                    KoyahariHyo2(0, 3) = "4.550(d)"
                    KoyahariHyo2(1, 3) = "120X330"
                    KoyahariHyo2(2, 3) = "120X300"
                    KoyahariHyo2(3, 3) = "19,796"

                End If
            End If

        Else
            '**************************************************
            '**  非JAS製材, 一般地, 石綿ｽﾚｰﾄ葺  ****************
            '**************************************************
            If (ChiikiMokuzai = "一般地") Then
                ' The roofing split works as in the JAS half. Only the exact slate text selects
                ' this block, and its loads run 1,072 to 3,316 with the step of 748.
                If (YaneSiage = "石綿ｽﾚｰﾄ葺") Then
                    KoyahariHyo1(0, 0) = "1.820(a)"
                    KoyahariHyo1(1, 0) = "105X105"
                    KoyahariHyo1(2, 0) = "105X105"
                    ' Loads in the non-JAS half equal those in the JAS half for the same area,
                    ' depth, grade and roofing; only the sizes differ. For example, span c here is
                    ' 105X150 against 105X135 in the JAS slate table. A load edited in one half
                    ' has to be copied into the other.
                    KoyahariHyo1(3, 0) = "1,072"

                    KoyahariHyo1(0, 1) = "2.730(b)"
                    KoyahariHyo1(1, 1) = "105X105"
                    KoyahariHyo1(2, 1) = "105X135"
                    KoyahariHyo1(3, 1) = "1,820"

                    KoyahariHyo1(0, 2) = "3.640(c)"
                    KoyahariHyo1(1, 2) = "105X150"
                    KoyahariHyo1(2, 2) = "105X180"
                    KoyahariHyo1(3, 2) = "2,568"

                    KoyahariHyo1(0, 3) = "4.550(d)"
                    KoyahariHyo1(1, 3) = "105X180"
                    KoyahariHyo1(2, 3) = "105X210"
                    KoyahariHyo1(3, 3) = "3,316"

                    KoyahariHyo2(0, 0) = "1.820(a)"
                    KoyahariHyo2(1, 0) = "120X120"
                    KoyahariHyo2(2, 0) = "120X120"
                    KoyahariHyo2(3, 0) = "1,072"

                    KoyahariHyo2(0, 1) = "2.730(b)"
                    KoyahariHyo2(1, 1) = "120X120"
                    KoyahariHyo2(2, 1) = "120X120"
                    KoyahariHyo2(3, 1) = "1,820"

                    KoyahariHyo2(0, 2) = "3.640(c)"
                    ' This 120X150 replaces the JAS 120X135 at span c. Every other KoyahariHyo2
                    ' cell matches the JAS slate table, so for this case the two halves differ by
                    ' one row-1 cell in each table.
                    KoyahariHyo2(1, 2) = "120X150"
                    KoyahariHyo2(2, 2) = "120X180"
                    KoyahariHyo2(3, 2) = "2,568"

                    KoyahariHyo2(0, 3) = "4.550(d)"
                    KoyahariHyo2(1, 3) = "120X180"
                    KoyahariHyo2(2, 3) = "120X210"
                    KoyahariHyo2(3, 3) = "3,316"

                Else
                    KoyahariHyo1(0, 0) = "1.820(a)"
                    KoyahariHyo1(1, 0) = "105X105"
                    KoyahariHyo1(2, 0) = "105X105"
                    ' The same loads as the JAS ordinary non-slate branch, with a step of 1,038,
                    ' which is 748 + 290. Spans b to d use deeper sizes here than there: 105X120,
                    ' 105X180 and 105X210.
                    KoyahariHyo1(3, 0) = "1,362"
                    KoyahariHyo1(0, 1) = "2.730(b)"
                    KoyahariHyo1(1, 1) = "105X120"
                    KoyahariHyo1(2, 1) = "105X135"
                    KoyahariHyo1(3, 1) = "2,400"
                    KoyahariHyo1(0, 2) = "3.640(c)"
                    KoyahariHyo1(1, 2) = "105X180"
                    KoyahariHyo1(2, 2) = "105X180"
                    KoyahariHyo1(3, 2) = "3,438"
                    KoyahariHyo1(0, 3) = "4.550(d)"
                    KoyahariHyo1(1, 3) = "105X210"
                    KoyahariHyo1(2, 3) = "105X240"
                    KoyahariHyo1(3, 3) = "4,476"

                    KoyahariHyo2(0, 0) = "1.820(a)"
                    KoyahariHyo2(1, 0) = "120X120"
                    KoyahariHyo2(2, 0) = "120X120"
                    KoyahariHyo2(3, 0) = "1,362"
                    KoyahariHyo2(0, 1) = "2.730(b)"
                    ' This KoyahariHyo2 differs from the JAS non-slate one at span c row 1
                    ' (120X150 against 120X135) and span d row 1 (120X210 against 120X180).
                    ' KoyahariHyo1 differs in row 1 at each of spans b to d.
                    KoyahariHyo2(1, 1) = "120X120"
                    KoyahariHyo2(2, 1) = "120X135"
                    KoyahariHyo2(3, 1) = "2,400"
                    KoyahariHyo2(0, 2) = "3.640(c)"
                    KoyahariHyo2(1, 2) = "120X150"
                    KoyahariHyo2(2, 2) = "120X180"
                    KoyahariHyo2(3, 2) = "3,438"
                    KoyahariHyo2(0, 3) = "4.550(d)"
                    KoyahariHyo2(1, 3) = "120X210"
                    KoyahariHyo2(2, 3) = "120X240"
                    KoyahariHyo2(3, 3) = "4,476"

                End If
                '********************************
                '** 多雪1.0m 等級1
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級１" Then
                ' The non-JAS half repeats the JAS conditions in the same order, with its own copy
                ' of the tests. A snow depth or grade added to one half is not seen by the other,
                ' and on that path the tables would keep their earlier contents.
                If (YaneSiage = "石綿ｽﾚｰﾄ葺") Then
                    KoyahariHyo1(0, 0) = "1.820(a)"
                    KoyahariHyo1(1, 0) = "105X105"
                    KoyahariHyo1(2, 0) = "105X105"
                    KoyahariHyo1(3, 0) = "2,672"

                    KoyahariHyo1(0, 1) = "2.730(b)"
                    ' Compared with the JAS 1.0m 等級１ slate table, row 1 is deeper at span b
                    ' (105X150 against 105X135) and at span d (105X270 against 105X240). Span c is
                    ' 105X210 in both halves.
                    KoyahariHyo1(1, 1) = "105X150"
                    KoyahariHyo1(2, 1) = "105X150"
                    KoyahariHyo1(3, 1) = "5,020"

                    KoyahariHyo1(0, 2) = "3.640(c)"
                    KoyahariHyo1(1, 2) = "105X210"
                    KoyahariHyo1(2, 2) = "105X210"
                    KoyahariHyo1(3, 2) = "7,368"

                    KoyahariHyo1(0, 3) = "4.550(d)"
                    KoyahariHyo1(1, 3) = "105X270"
                    KoyahariHyo1(2, 3) = "105X270"
                    KoyahariHyo1(3, 3) = "9,716"

                    KoyahariHyo2(0, 0) = "1.820(a)"
                    KoyahariHyo2(1, 0) = "120X120"
                    KoyahariHyo2(2, 0) = "120X120"
                    KoyahariHyo2(3, 0) = "2,672"

                    KoyahariHyo2(0, 1) = "2.730(b)"
                    ' KoyahariHyo2 has 120X150 in both rows at span b and 120X210 in both at span
                    ' c. With 120X120 at span a and 120X240 at span d, every pair in this table
                    ' has equal rows.
                    KoyahariHyo2(1, 1) = "120X150"
                    KoyahariHyo2(2, 1) = "120X150"
                    KoyahariHyo2(3, 1) = "5,020"

                    KoyahariHyo2(0, 2) = "3.640(c)"
                    KoyahariHyo2(1, 2) = "120X210"
                    KoyahariHyo2(2, 2) = "120X210"
                    KoyahariHyo2(3, 2) = "7,368"

                    KoyahariHyo2(0, 3) = "4.550(d)"
                    KoyahariHyo2(1, 3) = "120X240"
                    KoyahariHyo2(2, 3) = "120X240"
                    KoyahariHyo2(3, 3) = "9,716"

                Else
                    KoyahariHyo1(0, 0) = "1.820(a)"
                    KoyahariHyo1(1, 0) = "105X105"
                    KoyahariHyo1(2, 0) = "105X105"
                    KoyahariHyo1(3, 0) = "2,962"

                    KoyahariHyo1(0, 1) = "2.730(b)"
                    ' Row 1 is deeper than row 2 at spans b and c here: 105X180 over 105X150 and
                    ' 105X240 over 105X210. Span d keeps 105X270 in both rows, as in the slate
                    ' branch.
                    KoyahariHyo1(1, 1) = "105X180"
                    KoyahariHyo1(2, 1) = "105X150"
                    KoyahariHyo1(3, 1) = "5,600"

                    KoyahariHyo1(0, 2) = "3.640(c)"
                    KoyahariHyo1(1, 2) = "105X240"
                    KoyahariHyo1(2, 2) = "105X210"
                    KoyahariHyo1(3, 2) = "8,238"

                    KoyahariHyo1(0, 3) = "4.550(d)"
                    KoyahariHyo1(1, 3) = "105X270"
                    KoyahariHyo1(2, 3) = "105X270"
                    KoyahariHyo1(3, 3) = "10,876"

                    KoyahariHyo2(0, 0) = "1.820(a)"
                    KoyahariHyo2(1, 0) = "120X120"
                    KoyahariHyo2(2, 0) = "120X120"
                    KoyahariHyo2(3, 0) = "2,962"
                    KoyahariHyo2(0, 1) = "2.730(b)"
                    KoyahariHyo2(1, 1) = "120X150"
                    KoyahariHyo2(2, 1) = "120X150"
                    KoyahariHyo2(3, 1) = "5,600"

                    KoyahariHyo2(0, 2) = "3.640(c)"
                    KoyahariHyo2(1, 2) = "120X210"
                    KoyahariHyo2(2, 2) = "120X210"
                    KoyahariHyo2(3, 2) = "8,238"

                    KoyahariHyo2(0, 3) = "4.550(d)"
                    ' KoyahariHyo2 equals its slate counterpart except at span d, where both rows
                    ' become 120X270 instead of 120X240.
                    KoyahariHyo2(1, 3) = "120X270"
                    KoyahariHyo2(2, 3) = "120X270"
                    KoyahariHyo2(3, 3) = "10,876"

                End If

                '*************************
                '** 多雪1.0m  等級2
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級２" Then

                If (YaneSiage = "石綿ｽﾚｰﾄ葺") Then

                    KoyahariHyo1(0, 0) = "1.820(a)"
                    ' Row 1 of span a becomes 105X120 here, so the non-JAS half deepens this cell
                    ' from 1.0m 等級２ on. The JAS half keeps 105X105 in this cell until 1.5m 等級１.
                    KoyahariHyo1(1, 0) = "105X120"
                    KoyahariHyo1(2, 0) = "105X105"
                    KoyahariHyo1(3, 0) = "2,992"

                    KoyahariHyo1(0, 1) = "2.730(b)"
                    KoyahariHyo1(1, 1) = "105X180"
                    KoyahariHyo1(2, 1) = "105X150"
                    KoyahariHyo1(3, 1) = "5,660"

                    KoyahariHyo1(0, 2) = "3.640(c)"
                    KoyahariHyo1(1, 2) = "105X240"
                    KoyahariHyo1(2, 2) = "105X210"
                    KoyahariHyo1(3, 2) = "8,328"

                    KoyahariHyo1(0, 3) = "4.550(d)"
                    KoyahariHyo1(1, 3) = "105X270"
                    KoyahariHyo1(2, 3) = "105X270"
                    KoyahariHyo1(3, 3) = "10,996"

                    KoyahariHyo2(0, 0) = "1.820(a)"
                    ' This KoyahariHyo2 matches the non-JAS 1.0m 等級１ non-slate KoyahariHyo2 cell
                    ' for cell, with pairs of 120X120, 120X150, 120X210 and 120X270. Only the
                    ' loads differ, for example 10,996 here against 10,876 there at span d.
                    KoyahariHyo2(1, 0) = "120X120"
                    KoyahariHyo2(2, 0) = "120X120"
                    KoyahariHyo2(3, 0) = "2,992"

                    KoyahariHyo2(0, 1) = "2.730(b)"
                    KoyahariHyo2(1, 1) = "120X150"
                    KoyahariHyo2(2, 1) = "120X150"
                    KoyahariHyo2(3, 1) = "5,660"

                    KoyahariHyo2(0, 2) = "3.640(c)"
                    KoyahariHyo2(1, 2) = "120X210"
                    KoyahariHyo2(2, 2) = "120X210"
                    KoyahariHyo2(3, 2) = "8,328"

                    KoyahariHyo2(0, 3) = "4.550(d)"
                    KoyahariHyo2(1, 3) = "120X270"
                    KoyahariHyo2(2, 3) = "120X270"
                    KoyahariHyo2(3, 3) = "10,996"

                Else
                    KoyahariHyo1(0, 0) = "1.820(a)"
                    KoyahariHyo1(1, 0) = "105X120"
                    KoyahariHyo1(2, 0) = "105X105"
                    KoyahariHyo1(3, 0) = "3,282"
                    KoyahariHyo1(0, 1) = "2.730(b)"
                    KoyahariHyo1(1, 1) = "105X180"
                    KoyahariHyo1(2, 1) = "105X180"
                    KoyahariHyo1(3, 1) = "6,240"
                    KoyahariHyo1(0, 2) = "3.640(c)"
                    KoyahariHyo1(1, 2) = "105X240"
                    KoyahariHyo1(2, 2) = "105X210"
                    KoyahariHyo1(3, 2) = "9,198"
                    KoyahariHyo1(0, 3) = "4.550(d)"
                    ' Against the slate branch, KoyahariHyo1 changes at span b row 2 (105X180 from
                    ' 105X150) and span d row 1 (105X300 from 105X270). Spans a and c are
                    ' unchanged.
                    KoyahariHyo1(1, 3) = "105X300"
                    KoyahariHyo1(2, 3) = "105X270"
                    KoyahariHyo1(3, 3) = "12,156"

                    KoyahariHyo2(0, 0) = "1.820(a)"
                    KoyahariHyo2(1, 0) = "120X120"
                    KoyahariHyo2(2, 0) = "120X120"
                    KoyahariHyo2(3, 0) = "3,282"
                    KoyahariHyo2(0, 1) = "2.730(b)"
                    ' KoyahariHyo2 rows split here: 120X180 over 120X150 at span b and 120X240
                    ' over 120X210 at span c. The slate branch had equal rows of 120X150 and
                    ' 120X210 at those spans.
                    KoyahariHyo2(1, 1) = "120X180"
                    KoyahariHyo2(2, 1) = "120X150"
                    KoyahariHyo2(3, 1) = "6,240"
                    KoyahariHyo2(0, 2) = "3.640(c)"
                    KoyahariHyo2(1, 2) = "120X240"
                    KoyahariHyo2(2, 2) = "120X210"
                    KoyahariHyo2(3, 2) = "9,198"
                    KoyahariHyo2(0, 3) = "4.550(d)"
                    KoyahariHyo2(1, 3) = "120X270"
                    KoyahariHyo2(2, 3) = "120X270"
                    KoyahariHyo2(3, 3) = "12,156"

                End If

                '*************************
                '** 多雪1.5m  等級1  **New!
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級１" Then

                If (YaneSiage = "石綿ｽﾚｰﾄ葺") Then

                    KoyahariHyo1(0, 0) = "1.820(a)"

                    ' Row 1 of span a is 105X135, the next depth above the JAS 105X120 for the
                    ' same case, while row 2 stays 105X105. Span c follows the same step as the
                    ' JAS half: 324 + 3 × 3,143 = 9,753.
                    KoyahariHyo1(1, 0) = "105X135"
                    KoyahariHyo1(2, 0) = "105X105"
                    KoyahariHyo1(3, 0) = "3,467"

                    KoyahariHyo1(0, 1) = "2.730(b)"
                    KoyahariHyo1(1, 1) = "105X180"
                    KoyahariHyo1(2, 1) = "105X180"
                    KoyahariHyo1(3, 1) = "6,610"

                    KoyahariHyo1(0, 2) = "3.640(c)"
                    KoyahariHyo1(1, 2) = "105X270"
                    KoyahariHyo1(2, 2) = "105X240"
                    KoyahariHyo1(3, 2) = "9,753"

                    KoyahariHyo1(0, 3) = "4.550(d)"
                    KoyahariHyo1(1, 3) = "105X300"
                    KoyahariHyo1(2, 3) = "105X270"
                    KoyahariHyo1(3, 3) = "12,896"

                    KoyahariHyo2(0, 0) = "1.820(a)"

                    KoyahariHyo2(1, 0) = "120X120"
                    KoyahariHyo2(2, 0) = "120X120"
                    KoyahariHyo2(3, 0) = "3,467"

                    KoyahariHyo2(0, 1) = "2.730(b)"
                    KoyahariHyo2(1, 1) = "120X180"
                    KoyahariHyo2(2, 1) = "120X180"
                    KoyahariHyo2(3, 1) = "6,610"

                    KoyahariHyo2(0, 2) = "3.640(c)"
                    ' At spans c and d, KoyahariHyo2 row 1 is 30 deeper than row 2: 120X240 over
                    ' 120X210, and 120X300 over 120X270. The non-slate branch below writes the
                    ' same KoyahariHyo2 sizes.
                    KoyahariHyo2(1, 2) = "120X240"
                    KoyahariHyo2(2, 2) = "120X210"
                    KoyahariHyo2(3, 2) = "9,753"

                    KoyahariHyo2(0, 3) = "4.550(d)"
                    KoyahariHyo2(1, 3) = "120X300"
                    KoyahariHyo2(2, 3) = "120X270"
                    KoyahariHyo2(3, 3) = "12,896"

                Else
                    KoyahariHyo1(0, 0) = "1.820(a)"
                    KoyahariHyo1(1, 0) = "105X135"
                    KoyahariHyo1(2, 0) = "105X105"
                    KoyahariHyo1(3, 0) = "3,757"

                    KoyahariHyo1(0, 1) = "2.730(b)"
                    KoyahariHyo1(1, 1) = "105X180"
                    KoyahariHyo1(2, 1) = "105X180"
                    KoyahariHyo1(3, 1) = "7,190"

                    KoyahariHyo1(0, 2) = "3.640(c)"
                    KoyahariHyo1(1, 2) = "105X270"
                    KoyahariHyo1(2, 2) = "105X240"
                    KoyahariHyo1(3, 2) = "10,623"

                    KoyahariHyo1(0, 3) = "4.550(d)"
                    ' Only span d of KoyahariHyo1 differs from the slate branch. It has 105X330
                    ' over 105X300 instead of 105X300 over 105X270, and the load 14,056 is 324 + 4
                    ' × 3,433.
                    KoyahariHyo1(1, 3) = "105X330"
                    KoyahariHyo1(2, 3) = "105X300"
                    KoyahariHyo1(3, 3) = "14,056"

                    KoyahariHyo2(0, 0) = "1.820(a)"
                    KoyahariHyo2(1, 0) = "120X120"
                    KoyahariHyo2(2, 0) = "120X120"
                    KoyahariHyo2(3, 0) = "3,757"

                    KoyahariHyo2(0, 1) = "2.730(b)"
                    KoyahariHyo2(1, 1) = "120X180"
                    KoyahariHyo2(2, 1) = "120X180"
                    KoyahariHyo2(3, 1) = "7,190"

                    KoyahariHyo2(0, 2) = "3.640(c)"
                    KoyahariHyo2(1, 2) = "120X240"
                    KoyahariHyo2(2, 2) = "120X210"
                    KoyahariHyo2(3, 2) = "10,623"

                    KoyahariHyo2(0, 3) = "4.550(d)"
                    KoyahariHyo2(1, 3) = "120X300"
                    KoyahariHyo2(2, 3) = "120X270"
                    KoyahariHyo2(3, 3) = "14,056"

                End If
                '*************************
                '** 多雪1.5m  等級2
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級２" Then

                If (YaneSiage = "石綿ｽﾚｰﾄ葺") Then

                    KoyahariHyo1(0, 0) = "1.820(a)"
                    ' Both roofing branches of this case write the same KoyahariHyo1: 105X135 over
                    ' 105X120, 105X210 over 105X180, 105X270 over 105X240 and 105X330 over
                    ' 105X300. In that table the roofing changes only the loads.
                    KoyahariHyo1(1, 0) = "105X135"
                    KoyahariHyo1(2, 0) = "105X120"
                    KoyahariHyo1(3, 0) = "3,947"

                    KoyahariHyo1(0, 1) = "2.730(b)"
                    KoyahariHyo1(1, 1) = "105X210"
                    KoyahariHyo1(2, 1) = "105X180"
                    KoyahariHyo1(3, 1) = "7,570"

                    KoyahariHyo1(0, 2) = "3.640(c)"
                    KoyahariHyo1(1, 2) = "105X270"
                    KoyahariHyo1(2, 2) = "105X240"
                    KoyahariHyo1(3, 2) = "11,193"

                    KoyahariHyo1(0, 3) = "4.550(d)"
                    KoyahariHyo1(1, 3) = "105X330"
                    KoyahariHyo1(2, 3) = "105X300"
                    KoyahariHyo1(3, 3) = "14,816"

                    KoyahariHyo2(0, 0) = "1.820(a)"
                    ' In code order, this is the first non-JAS branch where KoyahariHyo2 row 1 of
                    ' span a leaves 120X120. It is 120X135 here, in the non-slate branch below and
                    ' in both 2.0m 等級１ branches.
                    KoyahariHyo2(1, 0) = "120X135"
                    KoyahariHyo2(2, 0) = "120X120"
                    KoyahariHyo2(3, 0) = "3,947"

                    KoyahariHyo2(0, 1) = "2.730(b)"
                    KoyahariHyo2(1, 1) = "120X180"
                    KoyahariHyo2(2, 1) = "120X180"
                    KoyahariHyo2(3, 1) = "7,570"

                    KoyahariHyo2(0, 2) = "3.640(c)"
                    KoyahariHyo2(1, 2) = "120X270"
                    KoyahariHyo2(2, 2) = "120X240"
                    KoyahariHyo2(3, 2) = "11,193"

                    KoyahariHyo2(0, 3) = "4.550(d)"
                    KoyahariHyo2(1, 3) = "120X300"
                    KoyahariHyo2(2, 3) = "120X270"
                    KoyahariHyo2(3, 3) = "14,816"

                Else
                    KoyahariHyo1(0, 0) = "1.820(a)"
                    KoyahariHyo1(1, 0) = "105X135"
                    KoyahariHyo1(2, 0) = "105X120"
                    KoyahariHyo1(3, 0) = "4,237"

                    KoyahariHyo1(0, 1) = "2.730(b)"
                    KoyahariHyo1(1, 1) = "105X210"
                    KoyahariHyo1(2, 1) = "105X180"
                    KoyahariHyo1(3, 1) = "8,150"

                    KoyahariHyo1(0, 2) = "3.640(c)"
                    KoyahariHyo1(1, 2) = "105X270"
                    KoyahariHyo1(2, 2) = "105X240"
                    KoyahariHyo1(3, 2) = "12,063"

                    KoyahariHyo1(0, 3) = "4.550(d)"
                    KoyahariHyo1(1, 3) = "105X330"
                    KoyahariHyo1(2, 3) = "105X300"
                    KoyahariHyo1(3, 3) = "15,976"

                    KoyahariHyo2(0, 0) = "1.820(a)"
                    KoyahariHyo2(1, 0) = "120X135"
                    KoyahariHyo2(2, 0) = "120X120"
                    KoyahariHyo2(3, 0) = "4,237"

                    KoyahariHyo2(0, 1) = "2.730(b)"
                    KoyahariHyo2(1, 1) = "120X180"
                    KoyahariHyo2(2, 1) = "120X180"
                    KoyahariHyo2(3, 1) = "8,150"

                    KoyahariHyo2(0, 2) = "3.640(c)"
                    KoyahariHyo2(1, 2) = "120X270"
                    KoyahariHyo2(2, 2) = "120X240"
                    KoyahariHyo2(3, 2) = "12,063"

                    KoyahariHyo2(0, 3) = "4.550(d)"
                    ' KoyahariHyo2 changes from the slate branch only at span d, becoming 120X330
                    ' over 120X300 instead of 120X300 over 120X270.
                    KoyahariHyo2(1, 3) = "120X330"
                    KoyahariHyo2(2, 3) = "120X300"
                    KoyahariHyo2(3, 3) = "15,976"

                End If

                '*************************
                '** 多雪2.0m  等級1  **New!
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級１" Then

                If (YaneSiage = "石綿ｽﾚｰﾄ葺") Then

                    KoyahariHyo1(0, 0) = "1.820(a)"
                    ' The 2.0m 等級１ sizes start at 105X150 for row 1 of span a and reach 105X360 at
                    ' span d. The non-slate branch below repeats every size in both tables, so
                    ' only row 3 differs between the two roofing choices.
                    KoyahariHyo1(1, 0) = "105X150"
                    KoyahariHyo1(2, 0) = "105X120"
                    KoyahariHyo1(3, 0) = "4,267"

                    KoyahariHyo1(0, 1) = "2.730(b)"
                    KoyahariHyo1(1, 1) = "105X210"
                    KoyahariHyo1(2, 1) = "105X180"
                    KoyahariHyo1(3, 1) = "8,210"

                    KoyahariHyo1(0, 2) = "3.640(c)"
                    KoyahariHyo1(1, 2) = "105X300"
                    KoyahariHyo1(2, 2) = "105X240"
                    KoyahariHyo1(3, 2) = "12,153"

                    KoyahariHyo1(0, 3) = "4.550(d)"
                    KoyahariHyo1(1, 3) = "105X360"
                    KoyahariHyo1(2, 3) = "105X300"
                    KoyahariHyo1(3, 3) = "16,096"

                    KoyahariHyo2(0, 0) = "1.820(a)"
                    KoyahariHyo2(1, 0) = "120X135"
                    KoyahariHyo2(2, 0) = "120X120"
                    KoyahariHyo2(3, 0) = "4,267"

                    KoyahariHyo2(0, 1) = "2.730(b)"
                    ' KoyahariHyo2 uses the same second numbers as KoyahariHyo1 at span b, 210
                    ' over 180. It is shallower in row 1 at spans c and d, with 270 and 330
                    ' against 300 and 360.
                    KoyahariHyo2(1, 1) = "120X210"
                    KoyahariHyo2(2, 1) = "120X180"
                    KoyahariHyo2(3, 1) = "8,210"

                    KoyahariHyo2(0, 2) = "3.640(c)"
                    KoyahariHyo2(1, 2) = "120X270"
                    KoyahariHyo2(2, 2) = "120X240"
                    KoyahariHyo2(3, 2) = "12,153"

                    KoyahariHyo2(0, 3) = "4.550(d)"
                    KoyahariHyo2(1, 3) = "120X330"
                    KoyahariHyo2(2, 3) = "120X300"
                    KoyahariHyo2(3, 3) = "16,096"

                Else
                    KoyahariHyo1(0, 0) = "1.820(a)"
                    KoyahariHyo1(1, 0) = "105X150"
                    KoyahariHyo1(2, 0) = "105X120"
                    KoyahariHyo1(3, 0) = "4,557"

                    KoyahariHyo1(0, 1) = "2.730(b)"
                    KoyahariHyo1(1, 1) = "105X210"
                    KoyahariHyo1(2, 1) = "105X180"
                    KoyahariHyo1(3, 1) = "8,790"

                    KoyahariHyo1(0, 2) = "3.640(c)"
                    ' Span c keeps 105X300 over 105X240 as in the slate branch. The load is 12,153
                    ' + 3 × 290 = 13,023, the same value the JAS 2.0m 等級１ non-slate table writes.
                    KoyahariHyo1(1, 2) = "105X300"
                    KoyahariHyo1(2, 2) = "105X240"
                    KoyahariHyo1(3, 2) = "13,023"

                    KoyahariHyo1(0, 3) = "4.550(d)"
                    KoyahariHyo1(1, 3) = "105X360"
                    KoyahariHyo1(2, 3) = "105X300"
                    KoyahariHyo1(3, 3) = "17,256"

                    KoyahariHyo2(0, 0) = "1.820(a)"
                    KoyahariHyo2(1, 0) = "120X135"
                    KoyahariHyo2(2, 0) = "120X120"
                    KoyahariHyo2(3, 0) = "4,557"

                    KoyahariHyo2(0, 1) = "2.730(b)"
                    KoyahariHyo2(1, 1) = "120X210"
                    KoyahariHyo2(2, 1) = "120X180"
                    KoyahariHyo2(3, 1) = "8,790"

                    KoyahariHyo2(0, 2) = "3.640(c)"
                    KoyahariHyo2(1, 2) = "120X270"
                    KoyahariHyo2(2, 2) = "120X240"
                    KoyahariHyo2(3, 2) = "13,023"

                    KoyahariHyo2(0, 3) = "4.550(d)"
                    KoyahariHyo2(1, 3) = "120X330"
                    KoyahariHyo2(2, 3) = "120X300"
                    KoyahariHyo2(3, 3) = "17,256"

                End If

                '*************************
                '** 多雪 2.0m    等級2
            ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級２" Then

                If (YaneSiage = "石綿ｽﾚｰﾄ葺") Then
                    KoyahariHyo1(0, 0) = "1.820(a)"
                    ' Against the 2.0m 等級１ KoyahariHyo1, three cells change here: row 2 of span c
                    ' becomes 105X270, row 1 of span d becomes "-", and row 2 of span d goes from
                    ' 105X300 to 105X330.
                    KoyahariHyo1(1, 0) = "105X150"
                    KoyahariHyo1(2, 0) = "105X120"
                    KoyahariHyo1(3, 0) = "4,902"

                    KoyahariHyo1(0, 1) = "2.730(b)"
                    KoyahariHyo1(1, 1) = "105X210"
                    KoyahariHyo1(2, 1) = "105X180"
                    KoyahariHyo1(3, 1) = "9,480"

                    KoyahariHyo1(0, 2) = "3.640(c)"
                    KoyahariHyo1(1, 2) = "105X300"
                    KoyahariHyo1(2, 2) = "105X270"
                    KoyahariHyo1(3, 2) = "14,058"

                    KoyahariHyo1(0, 3) = "4.550(d)"
                    ' This cell holds "-" instead of a size in the form WxH. It is one of only two
                    ' size cells in the method without an "X"; the other is the same cell in the
                    ' non-slate branch below. Code that splits a size on "X" gets a single part
                    ' here. For the same span, KoyahariHyo2 still gives a full size, 120X360, so a
                    ' cell can be empty in one table and filled in the other.
                    KoyahariHyo1(1, 3) = "-"
                    KoyahariHyo1(2, 3) = "105X330"
                    KoyahariHyo1(3, 3) = "18,636"

                    KoyahariHyo2(0, 0) = "1.820(a)"
                    ' Row 1 of span a in KoyahariHyo2 is 120X150 in both non-JAS 2.0m 等級２
                    ' branches, the deepest value this cell takes anywhere in the method.
                    KoyahariHyo2(1, 0) = "120X150"
                    KoyahariHyo2(2, 0) = "120X120"
                    KoyahariHyo2(3, 0) = "4,902"

                    KoyahariHyo2(0, 1) = "2.730(b)"
                    KoyahariHyo2(1, 1) = "120X210"
                    KoyahariHyo2(2, 1) = "120X180"
                    KoyahariHyo2(3, 1) = "9,480"

                    KoyahariHyo2(0, 2) = "3.640(c)"
                    KoyahariHyo2(1, 2) = "120X300"
                    KoyahariHyo2(2, 2) = "120X240"
                    KoyahariHyo2(3, 2) = "14,058"

                    KoyahariHyo2(0, 3) = "4.550(d)"
                    KoyahariHyo2(1, 3) = "120X360"
                    KoyahariHyo2(2, 3) = "120X300"
                    KoyahariHyo2(3, 3) = "18,636"

                Else
                    KoyahariHyo1(0, 0) = "1.820(a)"
                    ' Against the slate branch, row 1 moves to the next depth at spans a to c:
                    ' 105X180, 105X240 and 105X330. Row 2 rises only at span b, to 105X210, and
                    ' span d keeps "-" over 105X330.
                    KoyahariHyo1(1, 0) = "105X180"
                    KoyahariHyo1(2, 0) = "105X120"
                    KoyahariHyo1(3, 0) = "5,192"

                    KoyahariHyo1(0, 1) = "2.730(b)"
                    KoyahariHyo1(1, 1) = "105X240"
                    KoyahariHyo1(2, 1) = "105X210"
                    KoyahariHyo1(3, 1) = "10,060"

                    KoyahariHyo1(0, 2) = "3.640(c)"
                    KoyahariHyo1(1, 2) = "105X330"
                    KoyahariHyo1(2, 2) = "105X270"
                    KoyahariHyo1(3, 2) = "14,928"

                    KoyahariHyo1(0, 3) = "4.550(d)"
                    ' As in the slate branch above, span d of row 1 in KoyahariHyo1 is "-" rather
                    ' than a WxH size, while KoyahariHyo2 gives 120X360 for the same span. Any
                    ' change that puts a size here, or removes one, has to be made in both roofing
                    ' branches to keep them alike.
                    KoyahariHyo1(1, 3) = "-"
                    KoyahariHyo1(2, 3) = "105X330"
                    KoyahariHyo1(3, 3) = "19,796"

                    KoyahariHyo2(0, 0) = "1.820(a)"
                    ' This KoyahariHyo2 repeats the slate branch above in every size, so the two
                    ' roofing choices differ here only in the loads, which run from 5,192 to
                    ' 19,796.
                    KoyahariHyo2(1, 0) = "120X150"
                    KoyahariHyo2(2, 0) = "120X120"
                    KoyahariHyo2(3, 0) = "5,192"

                    KoyahariHyo2(0, 1) = "2.730(b)"
                    KoyahariHyo2(1, 1) = "120X210"
                    KoyahariHyo2(2, 1) = "120X180"
                    KoyahariHyo2(3, 1) = "10,060"

                    KoyahariHyo2(0, 2) = "3.640(c)"
                    KoyahariHyo2(1, 2) = "120X300"
                    KoyahariHyo2(2, 2) = "120X240"
                    KoyahariHyo2(3, 2) = "14,928"

                    KoyahariHyo2(0, 3) = "4.550(d)"
                    ' 120X360 is the deepest KoyahariHyo2 size in the method and is written only
                    ' in the two non-JAS 2.0m 等級２ branches. The 19,796 load below is the largest
                    ' value any branch writes into row 3.
                    KoyahariHyo2(1, 3) = "120X360"
                    KoyahariHyo2(2, 3) = "120X300"
                    KoyahariHyo2(3, 3) = "19,796"

                End If

            End If
        End If

    End Sub

#End Region


End Class
