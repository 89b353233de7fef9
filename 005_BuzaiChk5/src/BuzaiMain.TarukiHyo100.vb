Partial Public Class BuzaiMain
    Inherits Form

#Region "垂木表"

    ''' <summary>
    ''' Fills TarukiHyo with the rafter table for the current TarukiKikaku, ChiikiMokuzai,
    ''' SekisetuMokuzai, TokyuMokuzai and YaneSiage. Each branch writes the same 30 cells, rows 0 to
    ''' 4 by columns 0 to 5, so TarukiHyo must be at least that size or an IndexOutOfRangeException
    ''' is raised. If no branch matches, nothing is written and TarukiHyo keeps its earlier
    ''' contents. That happens for 多雪区域 with a snow depth other than 1.0m, 1.5m or 2.0m, a grade
    ''' other than 等級１ or 等級２, or a ChiikiMokuzai that is neither value. Callers therefore cannot
    ''' tell a stale table from a fresh one after such a selection.
    ''' </summary>
    Private Sub TarukiHyo100()
        ' Only the exact string "JAS規格材" selects the first half. Every other TarukiKikaku,
        ' including an empty string or Nothing, fails VB's string equality with this literal and
        ' takes the Else half. TarukiKikaku alone therefore never leaves the table unwritten. Only
        ' ChiikiMokuzai and the two heavy-snow fields can do that, and they can do it in either
        ' half, because neither half ends its ElseIf chain with a plain Else.
        If (TarukiKikaku = "JAS規格材") = True Then
            ' The 一般地 branch never reads SekisetuMokuzai or TokyuMokuzai, so values left in them
            ' from a heavy-snow selection have no effect here.
            If (ChiikiMokuzai = "一般地") = True Then
                ' Any roofing other than this literal, including an empty or Nothing YaneSiage,
                ' gets the Else set. The literal is written in half-width katakana and appears in
                ' all fourteen roofing tests of this method; keep them identical or one branch
                ' will silently fall to its Else set.
                If (YaneSiage = "石綿ｽﾚｰﾄ葺") = True Then
                    ' Row 0 is only the section label, always "45 X depth" with depth 45 to 120 in
                    ' steps of 15; only rows 1 to 4 vary between branches. Rows 1 to 3 grow in
                    ' proportion to depth: 1.59 × 120 / 45 = 4.24, the 45 X 120 value below. Row 4
                    ' follows nearly the same ratio: 1.10 × 2 = 2.20 against 2.21 for 45 X 90. All
                    ' values are text with two decimals, from 0.62 to 4.74 across the method.
                    ' Comparing them as strings orders them correctly only while every value keeps
                    ' a single integer digit and two decimals.
                    TarukiHyo(0, 0) = "45 X 45"
                    ' Row 1 in this set climbs by exactly 0.53 for each 15 of depth: 1.59 + 5 ×
                    ' 0.53 = 4.24 at 45 X 120. A mistyped cell shows up as a break in that step.
                    ' Rows 2 and 3 step by 0.56 to 0.60, and rounding makes the step vary by 0.01.
                    TarukiHyo(1, 0) = "1.59"
                    TarukiHyo(2, 0) = "1.70"
                    ' If TarukiHyo has fewer than five rows or six columns, the exception comes
                    ' partway through the branch, after earlier cells have already been
                    ' overwritten. The table then holds a mix of new values and values from the
                    ' previous call. If TarukiHyo itself is Nothing, the first write fails before
                    ' any cell changes.
                    TarukiHyo(3, 0) = "1.77"
                    ' Row 4 steps by exactly 0.37 per column in this set: 1.10, 1.47, 1.84, 2.21,
                    ' 2.58, 2.95, that is 1.10 + 5 × 0.37 = 2.95.
                    TarukiHyo(4, 0) = "1.10"

                    ' The first index is the row (0 is the label, 1 to 4 are values) and the
                    ' second is the section column. Each column writes all five rows before the
                    ' next column starts. Code that reads TarukiHyo must use the same (row,
                    ' column) order, or it will read a label where it expects a number.
                    TarukiHyo(0, 1) = "45 X 60"
                    TarukiHyo(1, 1) = "2.12"
                    TarukiHyo(2, 1) = "2.27"
                    TarukiHyo(3, 1) = "2.37"
                    TarukiHyo(4, 1) = "1.47"

                    TarukiHyo(0, 2) = "45 X 75"
                    TarukiHyo(1, 2) = "2.65"
                    TarukiHyo(2, 2) = "2.84"
                    TarukiHyo(3, 2) = "2.96"
                    TarukiHyo(4, 2) = "1.84"

                    TarukiHyo(0, 3) = "45 X 90"
                    ' This is 45 X 90, twice the depth of 45 X 45, and row 1 here is exactly twice
                    ' 1.59. Rows 2 and 3 come within 0.02 of doubling: 3.41 against 2 × 1.70 =
                    ' 3.40, and 3.56 against 2 × 1.77 = 3.54.
                    TarukiHyo(1, 3) = "3.18"
                    TarukiHyo(2, 3) = "3.41"
                    TarukiHyo(3, 3) = "3.56"
                    TarukiHyo(4, 3) = "2.21"

                    ' This is the only three-digit depth label besides "45 X 120". Compared as
                    ' text, "45 X 105" sorts before "45 X 45" because '1' is less than '4' after
                    ' the shared "45 X " prefix. Column order, not label order, is what keeps the
                    ' sections in rising depth.
                    TarukiHyo(0, 4) = "45 X 105"
                    TarukiHyo(1, 4) = "3.71"
                    TarukiHyo(2, 4) = "3.98"
                    TarukiHyo(3, 4) = "4.15"
                    TarukiHyo(4, 4) = "2.58"

                    TarukiHyo(0, 5) = "45 X 120"
                    TarukiHyo(1, 5) = "4.24"
                    TarukiHyo(2, 5) = "4.54"
                    TarukiHyo(3, 5) = "4.74"
                    ' Every set in this method rises from 45 X 45 to 45 X 120 in each of rows 1 to
                    ' 4. Column 5 therefore holds the largest value of each row for any selection.
                    TarukiHyo(4, 5) = "2.95"
                Else
                    ' Set for every non-slate roofing. Each span is shorter than in the slate set
                    ' above: 45 X 45 gives 1.41 against 1.59 in row 1 and 1.02 against 1.10 in row
                    ' 4.
                    TarukiHyo(0, 0) = "45 X 45"
                    ' The non-slate row 1 steps by exactly 0.47 per column (1.41 + 5 × 0.47 =
                    ' 3.76). Row 4 steps by exactly 0.34 (1.02 + 5 × 0.34 = 2.72).
                    TarukiHyo(1, 0) = "1.41"
                    TarukiHyo(2, 0) = "1.51"
                    TarukiHyo(3, 0) = "1.57"
                    ' In the 一般地 sets, row 4 is about 0.7 of row 1: 1.02 / 1.41 = 0.72 here and
                    ' 1.10 / 1.59 = 0.69 for slate. This ratio is far below the heavy-snow sets
                    ' further down, where row 4 comes close to row 1 or passes it.
                    TarukiHyo(4, 0) = "1.02"

                    TarukiHyo(0, 1) = "45 X 60"
                    TarukiHyo(1, 1) = "1.88"
                    TarukiHyo(2, 1) = "2.01"
                    TarukiHyo(3, 1) = "2.10"
                    TarukiHyo(4, 1) = "1.36"

                    TarukiHyo(0, 2) = "45 X 75"
                    TarukiHyo(1, 2) = "2.35"
                    TarukiHyo(2, 2) = "2.52"
                    TarukiHyo(3, 2) = "2.62"
                    TarukiHyo(4, 2) = "1.70"

                    TarukiHyo(0, 3) = "45 X 90"
                    ' Doubling the 45 X 45 column gives this column exactly in rows 1, 2 and 4
                    ' (2.82, 3.02, 2.04). Row 3 is within 0.01: 3.15 against 2 × 1.57 = 3.14.
                    TarukiHyo(1, 3) = "2.82"
                    TarukiHyo(2, 3) = "3.02"
                    TarukiHyo(3, 3) = "3.15"
                    TarukiHyo(4, 3) = "2.04"

                    TarukiHyo(0, 4) = "45 X 105"
                    TarukiHyo(1, 4) = "3.29"
                    TarukiHyo(2, 4) = "3.52"
                    TarukiHyo(3, 4) = "3.68"
                    TarukiHyo(4, 4) = "2.38"

                    TarukiHyo(0, 5) = "45 X 120"
                    ' At 45 X 120, non-slate row 1 is 3.76 against 4.24 for slate, a ratio of
                    ' 0.89. At 45 X 45 the ratio is 1.41 / 1.59 = 0.89 as well. So in row 1 the
                    ' slate and non-slate 一般地 sets differ by a near-constant factor at every
                    ' depth.
                    TarukiHyo(1, 5) = "3.76"
                    TarukiHyo(2, 5) = "4.03"
                    TarukiHyo(3, 5) = "4.20"
                    TarukiHyo(4, 5) = "2.72"
                End If

            ElseIf (ChiikiMokuzai = "多雪区域" = True) And (SekisetuMokuzai = "1.0m" = True) And (TokyuMokuzai = "等級１" = True) Then
                ' Heavy-snow branches need all three of ChiikiMokuzai, SekisetuMokuzai and
                ' TokyuMokuzai to match. The six combinations exclude each other, so the order of
                ' the ElseIf tests does not change the result. And evaluates every comparison,
                ' which is harmless because none has side effects. Spans here are well below the
                ' 一般地 figures: 1.03 against 1.59 for 45 X 45 in row 1.
                If (YaneSiage = "石綿ｽﾚｰﾄ葺") = True Then
                    TarukiHyo(0, 0) = "45 X 45"
                    ' The heavy-snow sets also step nearly evenly across columns. Here row 1 rises
                    ' by 0.34 or 0.35 each time: 1.03, 1.37, 1.71, 2.06, 2.40, 2.74.
                    TarukiHyo(1, 0) = "1.03"
                    TarukiHyo(2, 0) = "1.10"
                    TarukiHyo(3, 0) = "1.14"
                    ' Row 4 is 0.91 / 1.03 = 0.88 of row 1 here, against 0.69 in the 一般地 slate
                    ' set. Going from 一般地 to 1.0m cuts row 1 from 1.59 to 1.03 but row 4 only from
                    ' 1.10 to 0.91.
                    TarukiHyo(4, 0) = "0.91"

                    TarukiHyo(0, 1) = "45 X 60"
                    TarukiHyo(1, 1) = "1.37"
                    TarukiHyo(2, 1) = "1.47"
                    TarukiHyo(3, 1) = "1.53"
                    TarukiHyo(4, 1) = "1.22"

                    TarukiHyo(0, 2) = "45 X 75"
                    TarukiHyo(1, 2) = "1.71"
                    TarukiHyo(2, 2) = "1.83"
                    TarukiHyo(3, 2) = "1.91"
                    TarukiHyo(4, 2) = "1.52"

                    TarukiHyo(0, 3) = "45 X 90"
                    TarukiHyo(1, 3) = "2.06"
                    TarukiHyo(2, 3) = "2.20"
                    TarukiHyo(3, 3) = "2.30"
                    TarukiHyo(4, 3) = "1.83"

                    TarukiHyo(0, 4) = "45 X 105"
                    TarukiHyo(1, 4) = "2.40"
                    TarukiHyo(2, 4) = "2.57"
                    TarukiHyo(3, 4) = "2.68"
                    TarukiHyo(4, 4) = "2.13"

                    TarukiHyo(0, 5) = "45 X 120"
                    TarukiHyo(1, 5) = "2.74"
                    TarukiHyo(2, 5) = "2.93"
                    TarukiHyo(3, 5) = "3.06"
                    TarukiHyo(4, 5) = "2.44"
                Else
                    ' Non-slate set for 1.0m and 等級１. It stays below the slate set at every cell,
                    ' for example 0.97 against 1.03 for 45 X 45 in row 1.
                    TarukiHyo(0, 0) = "45 X 45"
                    ' The non-slate row 1 is 0.97 / 1.03 = 0.94 of the slate row 1 at this snow
                    ' depth. That gap is smaller than the 0.89 between the two 一般地 sets.
                    TarukiHyo(1, 0) = "0.97"
                    TarukiHyo(2, 0) = "1.04"
                    TarukiHyo(3, 0) = "1.08"
                    ' Row 4 of this set equals row 4 of the 1.0m 等級２ slate set in five columns,
                    ' 0.87 through 2.03. The two differ only at 45 X 120, 2.33 against 2.32. One
                    ' of these rows cannot stand in for the other without changing that cell.
                    TarukiHyo(4, 0) = "0.87"

                    TarukiHyo(0, 1) = "45 X 60"
                    TarukiHyo(1, 1) = "1.30"
                    TarukiHyo(2, 1) = "1.39"
                    TarukiHyo(3, 1) = "1.45"
                    TarukiHyo(4, 1) = "1.16"

                    TarukiHyo(0, 2) = "45 X 75"
                    TarukiHyo(1, 2) = "1.62"
                    TarukiHyo(2, 2) = "1.74"
                    TarukiHyo(3, 2) = "1.81"
                    TarukiHyo(4, 2) = "1.45"

                    TarukiHyo(0, 3) = "45 X 90"
                    ' At 45 X 90, row 1 is 1.95, which is 0.01 above 2 × 0.97. Row 1 in this set
                    ' steps alternately by 0.33 and 0.32: 0.97, 1.30, 1.62, 1.95, 2.27, 2.60.
                    TarukiHyo(1, 3) = "1.95"
                    TarukiHyo(2, 3) = "2.09"
                    TarukiHyo(3, 3) = "2.18"
                    TarukiHyo(4, 3) = "1.74"

                    TarukiHyo(0, 4) = "45 X 105"
                    TarukiHyo(1, 4) = "2.27"
                    TarukiHyo(2, 4) = "2.43"
                    TarukiHyo(3, 4) = "2.54"
                    TarukiHyo(4, 4) = "2.03"

                    TarukiHyo(0, 5) = "45 X 120"
                    TarukiHyo(1, 5) = "2.60"
                    TarukiHyo(2, 5) = "2.78"
                    TarukiHyo(3, 5) = "2.90"
                    TarukiHyo(4, 5) = "2.33"
                End If

            ElseIf (ChiikiMokuzai = "多雪区域" = True) And (SekisetuMokuzai = "1.0m" = True) And (TokyuMokuzai = "等級２" = True) Then
                ' 等級２ at the same snow depth gives shorter spans than 等級１: 0.95 against 1.03 in
                ' row 1 and 0.87 against 0.91 in row 4 for 45 X 45.
                If (YaneSiage = "石綿ｽﾚｰﾄ葺") = True Then
                    TarukiHyo(0, 0) = "45 X 45"
                    ' Row 1 of the 1.0m 等級２ slate set steps by 0.31 or 0.32 per column: 0.95,
                    ' 1.26, 1.58, 1.89, 2.21, 2.53.
                    TarukiHyo(1, 0) = "0.95"
                    TarukiHyo(2, 0) = "1.01"
                    TarukiHyo(3, 0) = "1.05"
                    ' Here row 4 is 0.87 / 0.95 = 0.92 of row 1, higher than the 0.88 of the 1.0m
                    ' 等級１ slate set. The gap between rows 1 and 4 narrows with grade as well as
                    ' with snow depth.
                    TarukiHyo(4, 0) = "0.87"

                    TarukiHyo(0, 1) = "45 X 60"
                    TarukiHyo(1, 1) = "1.26"
                    TarukiHyo(2, 1) = "1.35"
                    TarukiHyo(3, 1) = "1.41"
                    TarukiHyo(4, 1) = "1.16"

                    TarukiHyo(0, 2) = "45 X 75"
                    TarukiHyo(1, 2) = "1.58"
                    TarukiHyo(2, 2) = "1.69"
                    TarukiHyo(3, 2) = "1.76"
                    TarukiHyo(4, 2) = "1.45"

                    TarukiHyo(0, 3) = "45 X 90"
                    ' Doubling 45 X 45 gives 1.90 for row 1, while the value here is 1.89. Cells
                    ' are not exact multiples of the 45 X 45 column, so each must be checked
                    ' against its own source value.
                    TarukiHyo(1, 3) = "1.89"
                    TarukiHyo(2, 3) = "2.03"
                    TarukiHyo(3, 3) = "2.12"
                    TarukiHyo(4, 3) = "1.74"

                    TarukiHyo(0, 4) = "45 X 105"
                    TarukiHyo(1, 4) = "2.21"
                    TarukiHyo(2, 4) = "2.37"
                    TarukiHyo(3, 4) = "2.47"
                    TarukiHyo(4, 4) = "2.03"

                    TarukiHyo(0, 5) = "45 X 120"
                    TarukiHyo(1, 5) = "2.53"
                    TarukiHyo(2, 5) = "2.70"
                    TarukiHyo(3, 5) = "2.82"
                    TarukiHyo(4, 5) = "2.32"
                Else
                    TarukiHyo(0, 0) = "45 X 45"
                    ' Across the four 1.0m sets of this half, this non-slate 等級２ set has the
                    ' lowest value in rows 1 and 4 at every column. In row 1 it runs from 0.90 at
                    ' 45 X 45 to 2.42 at 45 X 120.
                    TarukiHyo(1, 0) = "0.90"
                    TarukiHyo(2, 0) = "0.97"
                    TarukiHyo(3, 0) = "1.01"
                    ' Row 4 steps by exactly 0.28 per column here: 0.83, 1.11, 1.39, 1.67, 1.95,
                    ' 2.23, that is 0.83 + 5 × 0.28 = 2.23.
                    TarukiHyo(4, 0) = "0.83"

                    TarukiHyo(0, 1) = "45 X 60"
                    TarukiHyo(1, 1) = "1.21"
                    TarukiHyo(2, 1) = "1.29"
                    TarukiHyo(3, 1) = "1.35"
                    TarukiHyo(4, 1) = "1.11"

                    TarukiHyo(0, 2) = "45 X 75"
                    TarukiHyo(1, 2) = "1.51"
                    TarukiHyo(2, 2) = "1.62"
                    TarukiHyo(3, 2) = "1.69"
                    TarukiHyo(4, 2) = "1.39"

                    TarukiHyo(0, 3) = "45 X 90"
                    TarukiHyo(1, 3) = "1.81"
                    TarukiHyo(2, 3) = "1.94"
                    TarukiHyo(3, 3) = "2.03"
                    TarukiHyo(4, 3) = "1.67"

                    TarukiHyo(0, 4) = "45 X 105"
                    TarukiHyo(1, 4) = "2.12"
                    TarukiHyo(2, 4) = "2.26"
                    TarukiHyo(3, 4) = "2.36"
                    TarukiHyo(4, 4) = "1.95"

                    TarukiHyo(0, 5) = "45 X 120"
                    TarukiHyo(1, 5) = "2.42"
                    TarukiHyo(2, 5) = "2.59"
                    TarukiHyo(3, 5) = "2.70"
                    TarukiHyo(4, 5) = "2.23"
                End If

            ElseIf (ChiikiMokuzai = "多雪区域" = True) And (SekisetuMokuzai = "1.5m" = True) And (TokyuMokuzai = "等級１" = True) Then
                ' Spans fall as snow depth rises. For 45 X 45 with slate and 等級１, row 1 goes 1.03,
                ' 0.86, 0.75 for 1.0m, 1.5m and 2.0m.
                If (YaneSiage = "石綿ｽﾚｰﾄ葺") = True Then
                    TarukiHyo(0, 0) = "45 X 45"
                    ' Row 1 of the 1.5m 等級１ slate set steps by 0.28 or 0.29: 0.86, 1.14, 1.43,
                    ' 1.71, 2.00, 2.29.
                    TarukiHyo(1, 0) = "0.86"
                    TarukiHyo(2, 0) = "0.91"
                    TarukiHyo(3, 0) = "0.95"
                    ' Row 4 is 0.81 / 0.86 = 0.94 of row 1 here. The ratio rises with snow depth,
                    ' from 0.69 at 一般地 through 0.88 at 1.0m to this value at 1.5m.
                    TarukiHyo(4, 0) = "0.81"

                    TarukiHyo(0, 1) = "45 X 60"
                    TarukiHyo(1, 1) = "1.14"
                    TarukiHyo(2, 1) = "1.22"
                    TarukiHyo(3, 1) = "1.27"
                    TarukiHyo(4, 1) = "1.08"

                    TarukiHyo(0, 2) = "45 X 75"
                    TarukiHyo(1, 2) = "1.43"
                    TarukiHyo(2, 2) = "1.53"
                    TarukiHyo(3, 2) = "1.59"
                    TarukiHyo(4, 2) = "1.36"

                    TarukiHyo(0, 3) = "45 X 90"
                    ' Twice 0.86 is 1.72, and the value here is 1.71. Row 4 goes the other way,
                    ' 1.63 against 2 × 0.81 = 1.62, so doubling is off by 0.01 in opposite
                    ' directions in the two rows.
                    TarukiHyo(1, 3) = "1.71"
                    TarukiHyo(2, 3) = "1.84"
                    TarukiHyo(3, 3) = "1.91"
                    TarukiHyo(4, 3) = "1.63"

                    TarukiHyo(0, 4) = "45 X 105"
                    TarukiHyo(1, 4) = "2.00"
                    TarukiHyo(2, 4) = "2.14"
                    TarukiHyo(3, 4) = "2.23"
                    TarukiHyo(4, 4) = "1.90"

                    TarukiHyo(0, 5) = "45 X 120"
                    TarukiHyo(1, 5) = "2.29"
                    TarukiHyo(2, 5) = "2.45"
                    TarukiHyo(3, 5) = "2.55"
                    TarukiHyo(4, 5) = "2.17"
                Else
                    TarukiHyo(0, 0) = "45 X 45"
                    ' The non-slate row 1 is 0.82 / 0.86 = 0.95 of the slate row 1 at this depth.
                    ' The gap between the roofing sets keeps shrinking as snow deepens: 0.89 at
                    ' 一般地, 0.94 at 1.0m, 0.95 here.
                    TarukiHyo(1, 0) = "0.82"
                    TarukiHyo(2, 0) = "0.88"
                    TarukiHyo(3, 0) = "0.92"
                    ' Row 4 here steps 0.27, 0.26, 0.26, 0.27, 0.26 from 0.78 to 2.10. This is not
                    ' the even 0.28 step of the 1.0m 等級２ non-slate set, so no single formula
                    ' regenerates all rows.
                    TarukiHyo(4, 0) = "0.78"

                    TarukiHyo(0, 1) = "45 X 60"
                    TarukiHyo(1, 1) = "1.10"
                    TarukiHyo(2, 1) = "1.18"
                    TarukiHyo(3, 1) = "1.23"
                    TarukiHyo(4, 1) = "1.05"

                    TarukiHyo(0, 2) = "45 X 75"
                    TarukiHyo(1, 2) = "1.38"
                    TarukiHyo(2, 2) = "1.47"
                    TarukiHyo(3, 2) = "1.54"
                    TarukiHyo(4, 2) = "1.31"

                    TarukiHyo(0, 3) = "45 X 90"
                    TarukiHyo(1, 3) = "1.65"
                    TarukiHyo(2, 3) = "1.77"
                    TarukiHyo(3, 3) = "1.85"
                    TarukiHyo(4, 3) = "1.57"

                    TarukiHyo(0, 4) = "45 X 105"
                    TarukiHyo(1, 4) = "1.93"
                    TarukiHyo(2, 4) = "2.07"
                    TarukiHyo(3, 4) = "2.15"
                    TarukiHyo(4, 4) = "1.84"

                    TarukiHyo(0, 5) = "45 X 120"
                    TarukiHyo(1, 5) = "2.21"
                    TarukiHyo(2, 5) = "2.36"
                    TarukiHyo(3, 5) = "2.46"
                    TarukiHyo(4, 5) = "2.10"
                End If

            ElseIf (ChiikiMokuzai = "多雪区域" = True) And (SekisetuMokuzai = "1.5m" = True) And (TokyuMokuzai = "等級２" = True) Then
                ' 1.5m with 等級２ is the lower of the two 1.5m grades: 0.79 against 0.86 for 45 X 45
                ' in row 1.
                If (YaneSiage = "石綿ｽﾚｰﾄ葺") = True Then
                    TarukiHyo(0, 0) = "45 X 45"
                    ' This row 1 (0.79, 1.05, 1.31, 1.58, 1.84, 2.10) matches row 1 of the non-JAS
                    ' 1.5m 等級１ slate set only at 45 X 45 and 45 X 90. That set has 1.06, 1.32,
                    ' 1.85 and 2.11 in the other columns.
                    TarukiHyo(1, 0) = "0.79"
                    TarukiHyo(2, 0) = "0.84"
                    TarukiHyo(3, 0) = "0.88"
                    ' Row 4 is 0.77 / 0.79 = 0.97 of row 1 here. This is the closest the two rows
                    ' come in the JAS half before the 2.0m sets, where they meet or cross.
                    TarukiHyo(4, 0) = "0.77"

                    TarukiHyo(0, 1) = "45 X 60"
                    TarukiHyo(1, 1) = "1.05"
                    TarukiHyo(2, 1) = "1.12"
                    TarukiHyo(3, 1) = "1.17"
                    TarukiHyo(4, 1) = "1.03"

                    TarukiHyo(0, 2) = "45 X 75"
                    TarukiHyo(1, 2) = "1.31"
                    TarukiHyo(2, 2) = "1.41"
                    TarukiHyo(3, 2) = "1.47"
                    TarukiHyo(4, 2) = "1.29"

                    TarukiHyo(0, 3) = "45 X 90"
                    TarukiHyo(1, 3) = "1.58"
                    TarukiHyo(2, 3) = "1.69"
                    TarukiHyo(3, 3) = "1.76"
                    TarukiHyo(4, 3) = "1.54"

                    TarukiHyo(0, 4) = "45 X 105"
                    TarukiHyo(1, 4) = "1.84"
                    TarukiHyo(2, 4) = "1.97"
                    TarukiHyo(3, 4) = "2.06"
                    TarukiHyo(4, 4) = "1.80"

                    TarukiHyo(0, 5) = "45 X 120"
                    TarukiHyo(1, 5) = "2.10"
                    TarukiHyo(2, 5) = "2.25"
                    TarukiHyo(3, 5) = "2.35"
                    TarukiHyo(4, 5) = "2.06"
                Else
                    TarukiHyo(0, 0) = "45 X 45"
                    ' This non-slate row 1 (0.76, 1.02, 1.27, 1.53, 1.78, 2.04) is identical in
                    ' all six columns to row 1 of the non-JAS 1.5m 等級１ non-slate set. Rows 2 to 4
                    ' of the two sets differ: 0.81 against 0.82 in row 2 and 0.75 against 0.78 in
                    ' row 4 at 45 X 45.
                    TarukiHyo(1, 0) = "0.76"
                    TarukiHyo(2, 0) = "0.81"
                    TarukiHyo(3, 0) = "0.85"
                    ' Row 4 here runs in exact quarter steps: 0.75, 1.00, 1.25, 1.50, 1.75, 2.00.
                    ' Row 4 of the JAS 2.0m 等級１ slate set differs from it only at 45 X 45, where
                    ' it has 0.74.
                    TarukiHyo(4, 0) = "0.75"

                    TarukiHyo(0, 1) = "45 X 60"
                    TarukiHyo(1, 1) = "1.02"
                    TarukiHyo(2, 1) = "1.09"
                    TarukiHyo(3, 1) = "1.13"
                    TarukiHyo(4, 1) = "1.00"

                    TarukiHyo(0, 2) = "45 X 75"
                    TarukiHyo(1, 2) = "1.27"
                    TarukiHyo(2, 2) = "1.36"
                    TarukiHyo(3, 2) = "1.42"
                    TarukiHyo(4, 2) = "1.25"

                    TarukiHyo(0, 3) = "45 X 90"
                    TarukiHyo(1, 3) = "1.53"
                    TarukiHyo(2, 3) = "1.63"
                    TarukiHyo(3, 3) = "1.71"
                    TarukiHyo(4, 3) = "1.50"

                    TarukiHyo(0, 4) = "45 X 105"
                    TarukiHyo(1, 4) = "1.78"
                    TarukiHyo(2, 4) = "1.91"
                    TarukiHyo(3, 4) = "1.99"
                    TarukiHyo(4, 4) = "1.75"

                    TarukiHyo(0, 5) = "45 X 120"
                    TarukiHyo(1, 5) = "2.04"
                    TarukiHyo(2, 5) = "2.18"
                    TarukiHyo(3, 5) = "2.27"
                    TarukiHyo(4, 5) = "2.00"
                End If

            ElseIf (ChiikiMokuzai = "多雪区域" = True) And (SekisetuMokuzai = "2.0m" = True) And (TokyuMokuzai = "等級１" = True) Then
                ' At 2.0m, row 4 catches up with row 1. It is equal in several columns (1.00 and
                ' 1.00 for 45 X 60) and only 0.01 lower for 45 X 45. Row 4 is not always the
                ' smallest row, so code that uses the table should not assume an order between
                ' rows.
                If (YaneSiage = "石綿ｽﾚｰﾄ葺") = True Then
                    TarukiHyo(0, 0) = "45 X 45"
                    ' Row 1 of this set also runs in exact quarter steps, 0.75 through 2.00. That
                    ' makes 45 X 120 exactly double 45 X 60 (2.00 against 1.00).
                    TarukiHyo(1, 0) = "0.75"
                    TarukiHyo(2, 0) = "0.80"
                    TarukiHyo(3, 0) = "0.83"
                    TarukiHyo(4, 0) = "0.74"

                    TarukiHyo(0, 1) = "45 X 60"
                    TarukiHyo(1, 1) = "1.00"
                    TarukiHyo(2, 1) = "1.07"
                    TarukiHyo(3, 1) = "1.11"
                    TarukiHyo(4, 1) = "1.00"

                    TarukiHyo(0, 2) = "45 X 75"
                    TarukiHyo(1, 2) = "1.25"
                    TarukiHyo(2, 2) = "1.34"
                    TarukiHyo(3, 2) = "1.40"
                    TarukiHyo(4, 2) = "1.25"

                    TarukiHyo(0, 3) = "45 X 90"
                    TarukiHyo(1, 3) = "1.50"
                    TarukiHyo(2, 3) = "1.61"
                    TarukiHyo(3, 3) = "1.68"
                    TarukiHyo(4, 3) = "1.50"

                    TarukiHyo(0, 4) = "45 X 105"
                    TarukiHyo(1, 4) = "1.75"
                    TarukiHyo(2, 4) = "1.87"
                    TarukiHyo(3, 4) = "1.96"
                    TarukiHyo(4, 4) = "1.75"

                    TarukiHyo(0, 5) = "45 X 120"
                    TarukiHyo(1, 5) = "2.00"
                    TarukiHyo(2, 5) = "2.14"
                    TarukiHyo(3, 5) = "2.24"
                    TarukiHyo(4, 5) = "2.00"
                Else
                    TarukiHyo(0, 0) = "45 X 45"
                    ' In this non-slate set, row 4 equals row 1 in columns 1 to 4 (0.97, 1.21,
                    ' 1.46, 1.70). It is 0.01 lower at both ends: 0.72 against 0.73 at 45 X 45 and
                    ' 1.94 against 1.95 at 45 X 120.
                    TarukiHyo(1, 0) = "0.73"
                    TarukiHyo(2, 0) = "0.78"
                    TarukiHyo(3, 0) = "0.81"
                    TarukiHyo(4, 0) = "0.72"

                    TarukiHyo(0, 1) = "45 X 60"
                    TarukiHyo(1, 1) = "0.97"
                    TarukiHyo(2, 1) = "1.04"
                    TarukiHyo(3, 1) = "1.08"
                    TarukiHyo(4, 1) = "0.97"

                    TarukiHyo(0, 2) = "45 X 75"
                    TarukiHyo(1, 2) = "1.21"
                    TarukiHyo(2, 2) = "1.30"
                    TarukiHyo(3, 2) = "1.36"
                    TarukiHyo(4, 2) = "1.21"

                    TarukiHyo(0, 3) = "45 X 90"
                    TarukiHyo(1, 3) = "1.46"
                    TarukiHyo(2, 3) = "1.56"
                    TarukiHyo(3, 3) = "1.63"
                    TarukiHyo(4, 3) = "1.46"

                    TarukiHyo(0, 4) = "45 X 105"
                    TarukiHyo(1, 4) = "1.70"
                    TarukiHyo(2, 4) = "1.82"
                    TarukiHyo(3, 4) = "1.90"
                    TarukiHyo(4, 4) = "1.70"

                    TarukiHyo(0, 5) = "45 X 120"
                    TarukiHyo(1, 5) = "1.95"
                    TarukiHyo(2, 5) = "2.08"
                    TarukiHyo(3, 5) = "2.17"
                    TarukiHyo(4, 5) = "1.94"
                End If

            ElseIf (ChiikiMokuzai = "多雪区域" = True) And (SekisetuMokuzai = "2.0m" = True) And (TokyuMokuzai = "等級２" = True) Then
                ' In this set, rows 2 and 3 are equal in every column except 45 X 45 (0.98 and
                ' 0.98 for 45 X 60). Row 4 is above row 1 in every column: 0.70 against 0.69, and
                ' 0.94 against 0.92. Neither row 3 > row 2 nor row 4 < row 1 can be relied on.
                If (YaneSiage = "石綿ｽﾚｰﾄ葺") = True Then
                    TarukiHyo(0, 0) = "45 X 45"
                    ' This row 1 (0.69, 0.92, 1.15, 1.38, 1.61, 1.84) equals row 1 of the non-JAS
                    ' 2.0m 等級１ slate set in the first two columns only. From 45 X 75 on, that set
                    ' is 0.01 higher in each column (1.16 to 1.85).
                    TarukiHyo(1, 0) = "0.69"
                    TarukiHyo(2, 0) = "0.73"
                    TarukiHyo(3, 0) = "0.74"
                    TarukiHyo(4, 0) = "0.70"

                    TarukiHyo(0, 1) = "45 X 60"
                    TarukiHyo(1, 1) = "0.92"
                    TarukiHyo(2, 1) = "0.98"
                    TarukiHyo(3, 1) = "0.98"
                    TarukiHyo(4, 1) = "0.94"

                    TarukiHyo(0, 2) = "45 X 75"
                    TarukiHyo(1, 2) = "1.15"
                    TarukiHyo(2, 2) = "1.23"
                    TarukiHyo(3, 2) = "1.23"
                    TarukiHyo(4, 2) = "1.18"

                    TarukiHyo(0, 3) = "45 X 90"
                    ' Here row 1 doubles exactly, 1.38 = 2 × 0.69, while row 2 is 1.47 against 2 ×
                    ' 0.73 = 1.46.
                    TarukiHyo(1, 3) = "1.38"
                    TarukiHyo(2, 3) = "1.47"
                    TarukiHyo(3, 3) = "1.47"
                    TarukiHyo(4, 3) = "1.41"

                    TarukiHyo(0, 4) = "45 X 105"
                    TarukiHyo(1, 4) = "1.61"
                    TarukiHyo(2, 4) = "1.72"
                    TarukiHyo(3, 4) = "1.72"
                    TarukiHyo(4, 4) = "1.65"

                    TarukiHyo(0, 5) = "45 X 120"
                    TarukiHyo(1, 5) = "1.84"
                    TarukiHyo(2, 5) = "1.96"
                    TarukiHyo(3, 5) = "1.96"
                    TarukiHyo(4, 5) = "1.89"
                Else
                    ' Rows 2 and 3 are equal in every column of this set (0.70 and 0.70 for 45 X
                    ' 45), and row 4 is again above row 1 (0.69 against 0.67).
                    TarukiHyo(0, 0) = "45 X 45"
                    ' Rows 2 and 3 stand only 0.03 above row 1 at 45 X 45 (0.70 against 0.67). The
                    ' gap grows to 0.08 at 45 X 120 (1.87 against 1.79).
                    TarukiHyo(1, 0) = "0.67"
                    TarukiHyo(2, 0) = "0.70"
                    TarukiHyo(3, 0) = "0.70"
                    ' In every column of this set, row 4 lies between row 1 and rows 2 and 3.
                    ' Examples: 0.69 between 0.67 and 0.70, 1.38 between 1.35 and 1.40, 1.85
                    ' between 1.79 and 1.87.
                    TarukiHyo(4, 0) = "0.69"

                    TarukiHyo(0, 1) = "45 X 60"
                    TarukiHyo(1, 1) = "0.90"
                    TarukiHyo(2, 1) = "0.93"
                    TarukiHyo(3, 1) = "0.93"
                    TarukiHyo(4, 1) = "0.92"

                    TarukiHyo(0, 2) = "45 X 75"
                    TarukiHyo(1, 2) = "1.12"
                    TarukiHyo(2, 2) = "1.17"
                    TarukiHyo(3, 2) = "1.17"
                    TarukiHyo(4, 2) = "1.15"

                    TarukiHyo(0, 3) = "45 X 90"
                    TarukiHyo(1, 3) = "1.35"
                    TarukiHyo(2, 3) = "1.40"
                    TarukiHyo(3, 3) = "1.40"
                    TarukiHyo(4, 3) = "1.38"

                    TarukiHyo(0, 4) = "45 X 105"
                    TarukiHyo(1, 4) = "1.57"
                    TarukiHyo(2, 4) = "1.64"
                    TarukiHyo(3, 4) = "1.64"
                    TarukiHyo(4, 4) = "1.62"

                    TarukiHyo(0, 5) = "45 X 120"
                    TarukiHyo(1, 5) = "1.79"
                    TarukiHyo(2, 5) = "1.87"
                    TarukiHyo(3, 5) = "1.87"
                    TarukiHyo(4, 5) = "1.85"
                End If
            End If

        Else
            ' Branch for every TarukiKikaku other than "JAS規格材". Rows 1 to 3 are lower than in the
            ' JAS half for the same selection: 1.47 against 1.59 for 45 X 45 with slate. Row 4
            ' matches the JAS half in every combination.
            If (ChiikiMokuzai = "一般地") = True Then
                ' Each half is a full copy of the same branch tree with its own values, and the
                ' halves share no code. A new ChiikiMokuzai, snow depth or grade therefore has to
                ' be added to both halves. Adding it to only one leaves that selection unwritten
                ' when the other TarukiKikaku is chosen.
                If (YaneSiage = "石綿ｽﾚｰﾄ葺") = True Then
                    TarukiHyo(0, 0) = "45 X 45"
                    ' Rows 1 to 3 keep the depth ratio here too: 1.47 × 90 / 45 = 2.94 for 45 X
                    ' 90.
                    TarukiHyo(1, 0) = "1.47"
                    ' Row 2 steps by 0.52 or 0.53 per column. Row 3 steps by exactly 0.55 (1.65,
                    ' 2.20, 2.75, 3.30, 3.85, 4.40), so 45 X 120 row 3 is 1.65 + 5 × 0.55 = 4.40.
                    TarukiHyo(2, 0) = "1.58"
                    TarukiHyo(3, 0) = "1.65"
                    TarukiHyo(4, 0) = "1.10"

                    TarukiHyo(0, 1) = "45 X 60"
                    ' Row 1 steps by exactly 0.49 per column here (1.47 + 5 × 0.49 = 3.92),
                    ' against 0.53 in the JAS 一般地 slate set.
                    TarukiHyo(1, 1) = "1.96"
                    TarukiHyo(2, 1) = "2.10"
                    TarukiHyo(3, 1) = "2.20"
                    TarukiHyo(4, 1) = "1.47"

                    TarukiHyo(0, 2) = "45 X 75"
                    TarukiHyo(1, 2) = "2.45"
                    TarukiHyo(2, 2) = "2.63"
                    TarukiHyo(3, 2) = "2.75"
                    TarukiHyo(4, 2) = "1.84"

                    TarukiHyo(0, 3) = "45 X 90"
                    TarukiHyo(1, 3) = "2.94"
                    TarukiHyo(2, 3) = "3.16"
                    TarukiHyo(3, 3) = "3.30"
                    TarukiHyo(4, 3) = "2.21"

                    TarukiHyo(0, 4) = "45 X 105"
                    TarukiHyo(1, 4) = "3.43"
                    TarukiHyo(2, 4) = "3.69"
                    TarukiHyo(3, 4) = "3.85"
                    TarukiHyo(4, 4) = "2.58"

                    TarukiHyo(0, 5) = "45 X 120"
                    TarukiHyo(1, 5) = "3.92"
                    TarukiHyo(2, 5) = "4.21"
                    ' 4.40 is the largest value written in this half, below the 4.74 that the JAS
                    ' 一般地 slate set writes at the same cell.
                    TarukiHyo(3, 5) = "4.40"
                    TarukiHyo(4, 5) = "2.95"
                Else
                    ' The non-slate set is shorter than the slate set throughout: 1.30 against
                    ' 1.47 for 45 X 45 in row 1. Row 4 (1.02) is the same as row 4 of the JAS
                    ' non-slate set.
                    TarukiHyo(0, 0) = "45 X 45"
                    ' Row 1 steps alternately by 0.44 and 0.43 (1.30, 1.74, 2.17, 2.61, 3.04,
                    ' 3.48). It sits at about 0.92 of the JAS non-slate row 1 (1.30 / 1.41).
                    TarukiHyo(1, 0) = "1.30"
                    TarukiHyo(2, 0) = "1.40"
                    TarukiHyo(3, 0) = "1.46"
                    TarukiHyo(4, 0) = "1.02"

                    TarukiHyo(0, 1) = "45 X 60"
                    TarukiHyo(1, 1) = "1.74"
                    TarukiHyo(2, 1) = "1.86"
                    TarukiHyo(3, 1) = "1.95"
                    TarukiHyo(4, 1) = "1.36"

                    TarukiHyo(0, 2) = "45 X 75"
                    TarukiHyo(1, 2) = "2.17"
                    TarukiHyo(2, 2) = "2.33"
                    TarukiHyo(3, 2) = "2.43"
                    TarukiHyo(4, 2) = "1.70"

                    TarukiHyo(0, 3) = "45 X 90"
                    ' At 45 X 90, row 1 (2.61) is 0.01 more than 2 × 1.30, while row 4 (2.04) is
                    ' exactly 2 × 1.02.
                    TarukiHyo(1, 3) = "2.61"
                    TarukiHyo(2, 3) = "2.80"
                    TarukiHyo(3, 3) = "2.92"
                    TarukiHyo(4, 3) = "2.04"

                    TarukiHyo(0, 4) = "45 X 105"
                    TarukiHyo(1, 4) = "3.04"
                    TarukiHyo(2, 4) = "3.27"
                    TarukiHyo(3, 4) = "3.41"
                    TarukiHyo(4, 4) = "2.38"

                    TarukiHyo(0, 5) = "45 X 120"
                    TarukiHyo(1, 5) = "3.48"
                    TarukiHyo(2, 5) = "3.74"
                    TarukiHyo(3, 5) = "3.90"
                    TarukiHyo(4, 5) = "2.72"
                End If

            ElseIf (ChiikiMokuzai = "多雪区域" = True) And (SekisetuMokuzai = "1.0m" = True) And (TokyuMokuzai = "等級１" = True) Then
                ' This test has no "= True", unlike its neighbours. The comparison already yields
                ' a Boolean, so it behaves the same.
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    TarukiHyo(0, 0) = "45 X 45"
                    ' Row 1 of the non-JAS 1.0m 等級１ set is 0.95 against 1.03 in the JAS half. Row
                    ' 4 (0.91) is the same in both.
                    TarukiHyo(1, 0) = "0.95"
                    ' Rows 2 and 3 here (1.02 and 1.06) are both 0.08 below the JAS 1.0m 等級１ slate
                    ' values (1.10 and 1.14), the same gap as in row 1 (0.95 against 1.03).
                    TarukiHyo(2, 0) = "1.02"
                    TarukiHyo(3, 0) = "1.06"
                    TarukiHyo(4, 0) = "0.91"

                    TarukiHyo(0, 1) = "45 X 60"
                    TarukiHyo(1, 1) = "1.27"
                    TarukiHyo(2, 1) = "1.36"
                    TarukiHyo(3, 1) = "1.42"
                    TarukiHyo(4, 1) = "1.22"

                    TarukiHyo(0, 2) = "45 X 75"
                    TarukiHyo(1, 2) = "1.58"
                    TarukiHyo(2, 2) = "1.70"
                    TarukiHyo(3, 2) = "1.77"
                    TarukiHyo(4, 2) = "1.52"

                    TarukiHyo(0, 3) = "45 X 90"
                    ' Row 1 doubles exactly from 45 X 45 to 45 X 90 (0.95 to 1.90). The 45 X 120
                    ' value also matches 0.95 × 120 / 45 = 2.53.
                    TarukiHyo(1, 3) = "1.90"
                    TarukiHyo(2, 3) = "2.04"
                    TarukiHyo(3, 3) = "2.13"
                    TarukiHyo(4, 3) = "1.83"

                    TarukiHyo(0, 4) = "45 X 105"
                    TarukiHyo(1, 4) = "2.22"
                    TarukiHyo(2, 4) = "2.38"
                    TarukiHyo(3, 4) = "2.48"
                    TarukiHyo(4, 4) = "2.13"

                    TarukiHyo(0, 5) = "45 X 120"
                    TarukiHyo(1, 5) = "2.53"
                    TarukiHyo(2, 5) = "2.72"
                    TarukiHyo(3, 5) = "2.84"
                    TarukiHyo(4, 5) = "2.44"
                Else
                    TarukiHyo(0, 0) = "45 X 45"
                    ' The non-slate row 1 runs in exact steps of 0.30: 0.90, 1.20, 1.50, 1.80,
                    ' 2.10, 2.40. It equals row 1 of the JAS 1.0m 等級２ non-slate set only at 45 X
                    ' 45, since that set goes on 1.21, 1.51.
                    TarukiHyo(1, 0) = "0.90"
                    TarukiHyo(2, 0) = "0.97"
                    TarukiHyo(3, 0) = "1.01"
                    TarukiHyo(4, 0) = "0.87"

                    TarukiHyo(0, 1) = "45 X 60"
                    TarukiHyo(1, 1) = "1.20"
                    TarukiHyo(2, 1) = "1.29"
                    TarukiHyo(3, 1) = "1.34"
                    TarukiHyo(4, 1) = "1.16"

                    TarukiHyo(0, 2) = "45 X 75"
                    TarukiHyo(1, 2) = "1.50"
                    TarukiHyo(2, 2) = "1.61"
                    TarukiHyo(3, 2) = "1.68"
                    TarukiHyo(4, 2) = "1.45"

                    TarukiHyo(0, 3) = "45 X 90"
                    TarukiHyo(1, 3) = "1.80"
                    TarukiHyo(2, 3) = "1.93"
                    TarukiHyo(3, 3) = "2.02"
                    TarukiHyo(4, 3) = "1.74"

                    TarukiHyo(0, 4) = "45 X 105"
                    TarukiHyo(1, 4) = "2.10"
                    TarukiHyo(2, 4) = "2.26"
                    TarukiHyo(3, 4) = "2.35"
                    TarukiHyo(4, 4) = "2.03"

                    TarukiHyo(0, 5) = "45 X 120"
                    TarukiHyo(1, 5) = "2.40"
                    TarukiHyo(2, 5) = "2.58"
                    TarukiHyo(3, 5) = "2.69"
                    TarukiHyo(4, 5) = "2.33"
                End If

            ElseIf (ChiikiMokuzai = "多雪区域" = True) And (SekisetuMokuzai = "1.0m" = True) And (TokyuMokuzai = "等級２" = True) Then
                If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
                    TarukiHyo(0, 0) = "45 X 45"
                    ' Row 4 equals row 1 for 45 X 45 (0.87 and 0.87), so the rows are not ordered
                    ' here either.
                    TarukiHyo(1, 0) = "0.87"
                    TarukiHyo(2, 0) = "0.94"
                    TarukiHyo(3, 0) = "0.98"
                    TarukiHyo(4, 0) = "0.87"

                    TarukiHyo(0, 1) = "45 X 60"
                    ' Row 1 climbs by 0.30, 0.29, 0.29, 0.29, 0.30 per column (0.87 to 2.34),
                    ' against 0.31 or 0.32 in the JAS 1.0m 等級２ slate set.
                    TarukiHyo(1, 1) = "1.17"
                    TarukiHyo(2, 1) = "1.25"
                    TarukiHyo(3, 1) = "1.31"
                    ' From 45 X 60 to 45 X 105, row 4 stays 0.01 below row 1, and at 45 X 120 it
                    ' is 0.02 below (2.32 against 2.34). In this set row 4 never exceeds row 1.
                    TarukiHyo(4, 1) = "1.16"

                    TarukiHyo(0, 2) = "45 X 75"
                    TarukiHyo(1, 2) = "1.46"
                    TarukiHyo(2, 2) = "1.57"
                    TarukiHyo(3, 2) = "1.63"
                    TarukiHyo(4, 2) = "1.45"

                    TarukiHyo(0, 3) = "45 X 90"
                    TarukiHyo(1, 3) = "1.75"
                    TarukiHyo(2, 3) = "1.88"
                    TarukiHyo(3, 3) = "1.96"
                    TarukiHyo(4, 3) = "1.74"

                    TarukiHyo(0, 4) = "45 X 105"
                    TarukiHyo(1, 4) = "2.04"
                    TarukiHyo(2, 4) = "2.19"
                    TarukiHyo(3, 4) = "2.29"
                    TarukiHyo(4, 4) = "2.03"

                    TarukiHyo(0, 5) = "45 X 120"
                    TarukiHyo(1, 5) = "2.34"
                    TarukiHyo(2, 5) = "2.51"
                    TarukiHyo(3, 5) = "2.62"
                    TarukiHyo(4, 5) = "2.32"
                Else
                    TarukiHyo(0, 0) = "45 X 45"
                    ' In the non-slate set, row 4 equals row 1 at 45 X 45 (0.83). In each of the
                    ' other five columns it is exactly 0.01 lower, from 1.11 against 1.12 up to
                    ' 2.23 against 2.24.
                    TarukiHyo(1, 0) = "0.83"
                    TarukiHyo(2, 0) = "0.90"
                    TarukiHyo(3, 0) = "0.94"
                    TarukiHyo(4, 0) = "0.83"

                    TarukiHyo(0, 1) = "45 X 60"
                    TarukiHyo(1, 1) = "1.12"
                    TarukiHyo(2, 1) = "1.20"
                    TarukiHyo(3, 1) = "1.25"
                    TarukiHyo(4, 1) = "1.11"

                    TarukiHyo(0, 2) = "45 X 75"
                    TarukiHyo(1, 2) = "1.40"
                    TarukiHyo(2, 2) = "1.50"
                    TarukiHyo(3, 2) = "1.56"
                    TarukiHyo(4, 2) = "1.39"

                    TarukiHyo(0, 3) = "45 X 90"
                    TarukiHyo(1, 3) = "1.68"
                    TarukiHyo(2, 3) = "1.80"
                    TarukiHyo(3, 3) = "1.88"
                    TarukiHyo(4, 3) = "1.67"

                    TarukiHyo(0, 4) = "45 X 105"
                    TarukiHyo(1, 4) = "1.96"
                    TarukiHyo(2, 4) = "2.10"
                    TarukiHyo(3, 4) = "2.19"
                    TarukiHyo(4, 4) = "1.95"

                    TarukiHyo(0, 5) = "45 X 120"
                    TarukiHyo(1, 5) = "2.24"
                    TarukiHyo(2, 5) = "2.40"
                    TarukiHyo(3, 5) = "2.50"
                    TarukiHyo(4, 5) = "2.23"
                End If

            ElseIf (ChiikiMokuzai = "多雪区域" = True) And (SekisetuMokuzai = "1.5m" = True) And (TokyuMokuzai = "等級１" = True) Then
                ' Spans fall with snow depth in this half as well. For 45 X 45 with slate and 等級１,
                ' row 1 goes 0.95, 0.79, 0.69 for 1.0m, 1.5m and 2.0m.
                If (YaneSiage = "石綿ｽﾚｰﾄ葺") = True Then
                    TarukiHyo(0, 0) = "45 X 45"
                    ' Row 4 (0.81) is above row 1 (0.79) in this set, while the JAS 1.5m 等級１ set
                    ' has row 1 above row 4 (0.86 against 0.81).
                    TarukiHyo(1, 0) = "0.79"
                    TarukiHyo(2, 0) = "0.85"
                    TarukiHyo(3, 0) = "0.89"
                    TarukiHyo(4, 0) = "0.81"

                    TarukiHyo(0, 1) = "45 X 60"
                    ' Row 4 exceeds row 1 in every column of this set. The margin is 0.02 at 45 X
                    ' 45 and 45 X 60 and grows to 0.06 at 45 X 120 (2.17 against 2.11).
                    TarukiHyo(1, 1) = "1.06"
                    TarukiHyo(2, 1) = "1.13"
                    TarukiHyo(3, 1) = "1.18"
                    TarukiHyo(4, 1) = "1.08"

                    TarukiHyo(0, 2) = "45 X 75"
                    TarukiHyo(1, 2) = "1.32"
                    TarukiHyo(2, 2) = "1.42"
                    TarukiHyo(3, 2) = "1.48"
                    TarukiHyo(4, 2) = "1.36"

                    TarukiHyo(0, 3) = "45 X 90"
                    ' Here row 1 doubles exactly from 45 X 45 (0.79 to 1.58). Row 4, 1.63, is 0.01
                    ' above 2 × 0.81.
                    TarukiHyo(1, 3) = "1.58"
                    TarukiHyo(2, 3) = "1.70"
                    TarukiHyo(3, 3) = "1.78"
                    TarukiHyo(4, 3) = "1.63"

                    TarukiHyo(0, 4) = "45 X 105"
                    TarukiHyo(1, 4) = "1.85"
                    TarukiHyo(2, 4) = "1.99"
                    TarukiHyo(3, 4) = "2.07"
                    TarukiHyo(4, 4) = "1.90"

                    TarukiHyo(0, 5) = "45 X 120"
                    TarukiHyo(1, 5) = "2.11"
                    TarukiHyo(2, 5) = "2.27"
                    TarukiHyo(3, 5) = "2.37"
                    TarukiHyo(4, 5) = "2.17"
                Else
                    TarukiHyo(0, 0) = "45 X 45"
                    ' In the non-slate set too, row 4 exceeds row 1 in every column, from 0.78
                    ' against 0.76 at 45 X 45 to 2.10 against 2.04 at 45 X 120.
                    TarukiHyo(1, 0) = "0.76"
                    TarukiHyo(2, 0) = "0.82"
                    TarukiHyo(3, 0) = "0.85"
                    TarukiHyo(4, 0) = "0.78"

                    TarukiHyo(0, 1) = "45 X 60"
                    TarukiHyo(1, 1) = "1.02"
                    TarukiHyo(2, 1) = "1.09"
                    TarukiHyo(3, 1) = "1.14"
                    TarukiHyo(4, 1) = "1.05"

                    TarukiHyo(0, 2) = "45 X 75"
                    TarukiHyo(1, 2) = "1.27"
                    TarukiHyo(2, 2) = "1.37"
                    TarukiHyo(3, 2) = "1.43"
                    TarukiHyo(4, 2) = "1.31"

                    TarukiHyo(0, 3) = "45 X 90"
                    TarukiHyo(1, 3) = "1.53"
                    TarukiHyo(2, 3) = "1.64"
                    TarukiHyo(3, 3) = "1.71"
                    TarukiHyo(4, 3) = "1.57"

                    TarukiHyo(0, 4) = "45 X 105"
                    TarukiHyo(1, 4) = "1.78"
                    TarukiHyo(2, 4) = "1.92"
                    TarukiHyo(3, 4) = "2.00"
                    TarukiHyo(4, 4) = "1.84"

                    TarukiHyo(0, 5) = "45 X 120"
                    TarukiHyo(1, 5) = "2.04"
                    TarukiHyo(2, 5) = "2.19"
                    TarukiHyo(3, 5) = "2.28"
                    TarukiHyo(4, 5) = "2.10"
                End If

            ElseIf (ChiikiMokuzai = "多雪区域" = True) And (SekisetuMokuzai = "1.5m" = True) And (TokyuMokuzai = "等級２" = True) Then
                If (YaneSiage = "石綿ｽﾚｰﾄ葺") = True Then
                    TarukiHyo(0, 0) = "45 X 45"
                    ' Row 4 is above row 1 in every column of this set: 0.77 against 0.73 for 45 X
                    ' 45.
                    TarukiHyo(1, 0) = "0.73"
                    TarukiHyo(2, 0) = "0.78"
                    TarukiHyo(3, 0) = "0.81"
                    TarukiHyo(4, 0) = "0.77"

                    TarukiHyo(0, 1) = "45 X 60"
                    ' This row 1 is about 0.93 of row 1 in the JAS 1.5m 等級２ slate set: 0.73 / 0.79
                    ' at 45 X 45 and 1.95 / 2.10 at 45 X 120. It steps by 0.24 or 0.25 per column.
                    TarukiHyo(1, 1) = "0.97"
                    TarukiHyo(2, 1) = "1.04"
                    TarukiHyo(3, 1) = "1.09"
                    TarukiHyo(4, 1) = "1.03"

                    TarukiHyo(0, 2) = "45 X 75"
                    TarukiHyo(1, 2) = "1.21"
                    TarukiHyo(2, 2) = "1.30"
                    TarukiHyo(3, 2) = "1.36"
                    TarukiHyo(4, 2) = "1.29"

                    TarukiHyo(0, 3) = "45 X 90"
                    TarukiHyo(1, 3) = "1.46"
                    TarukiHyo(2, 3) = "1.57"
                    TarukiHyo(3, 3) = "1.63"
                    TarukiHyo(4, 3) = "1.54"

                    TarukiHyo(0, 4) = "45 X 105"
                    TarukiHyo(1, 4) = "1.70"
                    TarukiHyo(2, 4) = "1.83"
                    TarukiHyo(3, 4) = "1.91"
                    TarukiHyo(4, 4) = "1.80"

                    TarukiHyo(0, 5) = "45 X 120"
                    TarukiHyo(1, 5) = "1.95"
                    TarukiHyo(2, 5) = "2.09"
                    TarukiHyo(3, 5) = "2.18"
                    TarukiHyo(4, 5) = "2.06"
                Else
                    TarukiHyo(0, 0) = "45 X 45"
                    TarukiHyo(1, 0) = "0.70"
                    TarukiHyo(2, 0) = "0.76"
                    TarukiHyo(3, 0) = "0.79"
                    ' Row 4 runs in quarter steps from 0.75 to 2.00, and row 1 falls further
                    ' behind it in each column. The gap is 0.05 at 45 X 45 and widens to 0.12 at
                    ' 45 X 120 (2.00 against 1.88).
                    TarukiHyo(4, 0) = "0.75"

                    TarukiHyo(0, 1) = "45 X 60"
                    TarukiHyo(1, 1) = "0.94"
                    TarukiHyo(2, 1) = "1.01"
                    TarukiHyo(3, 1) = "1.05"
                    TarukiHyo(4, 1) = "1.00"

                    TarukiHyo(0, 2) = "45 X 75"
                    TarukiHyo(1, 2) = "1.18"
                    TarukiHyo(2, 2) = "1.26"
                    TarukiHyo(3, 2) = "1.32"
                    TarukiHyo(4, 2) = "1.25"

                    TarukiHyo(0, 3) = "45 X 90"
                    TarukiHyo(1, 3) = "1.41"
                    TarukiHyo(2, 3) = "1.52"
                    TarukiHyo(3, 3) = "1.58"
                    TarukiHyo(4, 3) = "1.50"

                    TarukiHyo(0, 4) = "45 X 105"
                    TarukiHyo(1, 4) = "1.65"
                    TarukiHyo(2, 4) = "1.77"
                    TarukiHyo(3, 4) = "1.85"
                    TarukiHyo(4, 4) = "1.75"

                    TarukiHyo(0, 5) = "45 X 120"
                    TarukiHyo(1, 5) = "1.88"
                    TarukiHyo(2, 5) = "2.02"
                    TarukiHyo(3, 5) = "2.11"
                    TarukiHyo(4, 5) = "2.00"
                End If

            ElseIf (ChiikiMokuzai = "多雪区域" = True) And (SekisetuMokuzai = "2.0m" = True) And (TokyuMokuzai = "等級１" = True) Then
                ' The 2.0m 等級１ set of this half keeps rows 2 and 3 distinct (0.74 and 0.77),
                ' unlike the JAS 2.0m 等級２ sets. Row 4 is above row 1 in every column (1.00 against
                ' 0.92 for 45 X 60).
                If (YaneSiage = "石綿ｽﾚｰﾄ葺") = True Then
                    TarukiHyo(0, 0) = "45 X 45"
                    TarukiHyo(1, 0) = "0.69"
                    TarukiHyo(2, 0) = "0.74"
                    TarukiHyo(3, 0) = "0.77"
                    ' Row 4 equals row 2 at 45 X 45 (0.74). In the other five columns it is 0.01
                    ' above row 2, from 1.00 against 0.99 up to 2.00 against 1.99, so the two rows
                    ' are close but never interchangeable.
                    TarukiHyo(4, 0) = "0.74"

                    TarukiHyo(0, 1) = "45 X 60"
                    TarukiHyo(1, 1) = "0.92"
                    TarukiHyo(2, 1) = "0.99"
                    TarukiHyo(3, 1) = "1.03"
                    TarukiHyo(4, 1) = "1.00"

                    TarukiHyo(0, 2) = "45 X 75"
                    TarukiHyo(1, 2) = "1.16"
                    TarukiHyo(2, 2) = "1.24"
                    TarukiHyo(3, 2) = "1.29"
                    TarukiHyo(4, 2) = "1.25"

                    TarukiHyo(0, 3) = "45 X 90"
                    TarukiHyo(1, 3) = "1.39"
                    TarukiHyo(2, 3) = "1.49"
                    TarukiHyo(3, 3) = "1.55"
                    TarukiHyo(4, 3) = "1.50"

                    TarukiHyo(0, 4) = "45 X 105"
                    TarukiHyo(1, 4) = "1.62"
                    TarukiHyo(2, 4) = "1.74"
                    TarukiHyo(3, 4) = "1.81"
                    TarukiHyo(4, 4) = "1.75"

                    TarukiHyo(0, 5) = "45 X 120"
                    TarukiHyo(1, 5) = "1.85"
                    TarukiHyo(2, 5) = "1.99"
                    TarukiHyo(3, 5) = "2.07"
                    TarukiHyo(4, 5) = "2.00"
                Else
                    TarukiHyo(0, 0) = "45 X 45"
                    TarukiHyo(1, 0) = "0.67"
                    TarukiHyo(2, 0) = "0.72"
                    TarukiHyo(3, 0) = "0.75"
                    ' In the non-slate set, row 4 equals row 2 at 45 X 45 and 45 X 75 (0.72 and
                    ' 1.21). It is 0.01 above row 2 in the other four columns, for example 1.94
                    ' against 1.93 at 45 X 120.
                    TarukiHyo(4, 0) = "0.72"

                    TarukiHyo(0, 1) = "45 X 60"
                    TarukiHyo(1, 1) = "0.90"
                    TarukiHyo(2, 1) = "0.96"
                    TarukiHyo(3, 1) = "1.01"
                    TarukiHyo(4, 1) = "0.97"

                    TarukiHyo(0, 2) = "45 X 75"
                    TarukiHyo(1, 2) = "1.12"
                    TarukiHyo(2, 2) = "1.21"
                    TarukiHyo(3, 2) = "1.26"
                    TarukiHyo(4, 2) = "1.21"

                    TarukiHyo(0, 3) = "45 X 90"
                    TarukiHyo(1, 3) = "1.35"
                    TarukiHyo(2, 3) = "1.45"
                    TarukiHyo(3, 3) = "1.51"
                    TarukiHyo(4, 3) = "1.46"

                    TarukiHyo(0, 4) = "45 X 105"
                    TarukiHyo(1, 4) = "1.57"
                    TarukiHyo(2, 4) = "1.69"
                    TarukiHyo(3, 4) = "1.76"
                    TarukiHyo(4, 4) = "1.70"

                    TarukiHyo(0, 5) = "45 X 120"
                    TarukiHyo(1, 5) = "1.80"
                    TarukiHyo(2, 5) = "1.93"
                    TarukiHyo(3, 5) = "2.02"
                    TarukiHyo(4, 5) = "1.94"
                End If

            ElseIf (ChiikiMokuzai = "多雪区域" = True) And (SekisetuMokuzai = "2.0m" = True) And (TokyuMokuzai = "等級２" = True) Then
                ' Unlike the JAS 2.0m 等級２ set, rows 2 and 3 differ here (0.68 and 0.71 for 45 X
                ' 45). Row 4 is still above row 1 everywhere (0.70 against 0.63).
                If (YaneSiage = "石綿ｽﾚｰﾄ葺") = True Then
                    TarukiHyo(0, 0) = "45 X 45"
                    ' Row 1 here is 0.06 below the JAS 2.0m 等級２ slate set at 45 X 45 (0.63 against
                    ' 0.69). The gap grows to 0.14 at 45 X 120 (1.70 against 1.84).
                    TarukiHyo(1, 0) = "0.63"
                    TarukiHyo(2, 0) = "0.68"
                    TarukiHyo(3, 0) = "0.71"
                    ' In every column of this set, row 4 sits 0.01 or 0.02 below row 3, for
                    ' example 0.70 against 0.71 here and 1.41 against 1.43 at 45 X 90.
                    TarukiHyo(4, 0) = "0.70"

                    TarukiHyo(0, 1) = "45 X 60"
                    TarukiHyo(1, 1) = "0.85"
                    TarukiHyo(2, 1) = "0.91"
                    TarukiHyo(3, 1) = "0.95"
                    TarukiHyo(4, 1) = "0.94"

                    TarukiHyo(0, 2) = "45 X 75"
                    TarukiHyo(1, 2) = "1.06"
                    TarukiHyo(2, 2) = "1.14"
                    TarukiHyo(3, 2) = "1.19"
                    TarukiHyo(4, 2) = "1.18"

                    TarukiHyo(0, 3) = "45 X 90"
                    TarukiHyo(1, 3) = "1.27"
                    TarukiHyo(2, 3) = "1.37"
                    TarukiHyo(3, 3) = "1.43"
                    TarukiHyo(4, 3) = "1.41"

                    TarukiHyo(0, 4) = "45 X 105"
                    TarukiHyo(1, 4) = "1.49"
                    TarukiHyo(2, 4) = "1.60"
                    TarukiHyo(3, 4) = "1.67"
                    TarukiHyo(4, 4) = "1.65"

                    TarukiHyo(0, 5) = "45 X 120"
                    TarukiHyo(1, 5) = "1.70"
                    TarukiHyo(2, 5) = "1.82"
                    TarukiHyo(3, 5) = "1.90"
                    TarukiHyo(4, 5) = "1.89"
                Else
                    ' Lowest set in the table, 0.62 for 45 X 45 in row 1. Row 3 equals row 4 for
                    ' 45 X 45 (0.69 and 0.69), and row 4 is above row 1 in every column.
                    TarukiHyo(0, 0) = "45 X 45"
                    TarukiHyo(1, 0) = "0.62"
                    TarukiHyo(2, 0) = "0.67"
                    TarukiHyo(3, 0) = "0.69"
                    ' Except at 45 X 45, where rows 3 and 4 are equal, row 4 is exactly 0.01 below
                    ' row 3 in every column, from 0.92 against 0.93 up to 1.85 against 1.86.
                    TarukiHyo(4, 0) = "0.69"

                    TarukiHyo(0, 1) = "45 X 60"
                    TarukiHyo(1, 1) = "0.83"
                    TarukiHyo(2, 1) = "0.89"
                    TarukiHyo(3, 1) = "0.93"
                    TarukiHyo(4, 1) = "0.92"

                    TarukiHyo(0, 2) = "45 X 75"
                    TarukiHyo(1, 2) = "1.04"
                    TarukiHyo(2, 2) = "1.11"
                    TarukiHyo(3, 2) = "1.16"
                    TarukiHyo(4, 2) = "1.15"

                    TarukiHyo(0, 3) = "45 X 90"
                    TarukiHyo(1, 3) = "1.24"
                    TarukiHyo(2, 3) = "1.34"
                    TarukiHyo(3, 3) = "1.39"
                    TarukiHyo(4, 3) = "1.38"

                    TarukiHyo(0, 4) = "45 X 105"
                    TarukiHyo(1, 4) = "1.45"
                    TarukiHyo(2, 4) = "1.56"
                    TarukiHyo(3, 4) = "1.63"
                    TarukiHyo(4, 4) = "1.62"

                    TarukiHyo(0, 5) = "45 X 120"
                    ' Row 1 of this set steps by 0.20 or 0.21 (0.62, 0.83, 1.04, 1.24, 1.45,
                    ' 1.66). Its 45 X 120 value is within 0.01 of 0.62 × 120 / 45 = 1.65.
                    TarukiHyo(1, 5) = "1.66"
                    TarukiHyo(2, 5) = "1.78"
                    TarukiHyo(3, 5) = "1.86"
                    TarukiHyo(4, 5) = "1.85"
                End If

            End If


        End If

    End Sub

#End Region

End Class
