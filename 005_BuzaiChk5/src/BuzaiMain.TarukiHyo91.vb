Option Strict Off
Option Explicit On
Partial Public Class BuzaiMain
	Inherits System.Windows.Forms.Form

#Region "垂木寸法表(91-110)"
	''' <summary>
	''' 垂木寸法表(91-110)
	''' </summary>
	Private Sub TarukiHyo91()
		' TarukiHyo is filled as a 5 by 6 grid. Row 0 holds the section label, rows 1 to 3 the
		' three allowable spans and row 4 the further limit. Columns 0 to 5 run from 45 X 45 to 45
		' X 120. The array must accept indexes up to (4, 5), or the first write throws
		' IndexOutOfRangeException. Any TarukiKikaku other than the exact text "JAS規格材", an empty
		' one included, selects the second set of tables below.
		If TarukiKikaku = "JAS規格材" Then
			'91-93(JAS規格材 一般地 雪止め屋根 雪止め間隔:1.8m(一般地専用))
			If ChiikiMokuzai = "一般地" Then
				' Only the exact text "石綿ｽﾚｰﾄ葺", in half-width katakana, selects the slate
				' figures. Every other roofing value, an empty one included, falls through to the
				' Else block. Slate gives the longer spans, e.g. 1.65 against 1.48 for the first
				' span of 45 X 45.
				If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
					' Each matched block writes all 30 cells, so a hit replaces the whole table
					' and nothing from an earlier case survives. Every block uses the same six
					' labels in the same column order. A column index therefore names the same
					' section whichever block filled it, and an edit should keep that order.
					TarukiHyo(0, 0) = "45 X 45"
					' Within a column the spans never fall from row 1 to row 3, e.g. 1.65, 1.77,
					' 1.85 here. All figures are stored as text with a full stop as decimal mark,
					' so any arithmetic on them goes through a conversion from string.
					TarukiHyo(1, 0) = "1.65"
					' Within each column row 2 sits about seven percent above row 1 and row 3
					' about twelve percent above it. For example, 1.77 and 1.85 stand against 1.65
					' here, and 4.73 and 4.93 against 4.42 for 45 X 120. A figure that breaks
					' these ratios inside one column stands out against the rest of the block.
					TarukiHyo(2, 0) = "1.77"
					TarukiHyo(3, 0) = "1.85"
					' Row 4 is the same under both timber standards for the same region, depth,
					' grade and roofing. This 1.13 appears again for 45 X 45 slate in the standard
					' region of the second set. Editing one side alone would make the two
					' standards disagree on this limit.
					TarukiHyo(4, 0) = "1.13"

					' The labels step by 15 in the second dimension, from 45 to 120, and every
					' block spells them the same way, with a capital X between single spaces. Row
					' 1 climbs by 0.55 or 0.56 per column in this block: 1.65, 2.21, 2.76, 3.31,
					' 3.86, 4.42.
					TarukiHyo(0, 1) = "45 X 60"
					TarukiHyo(1, 1) = "2.21"
					TarukiHyo(2, 1) = "2.36"
					TarukiHyo(3, 1) = "2.46"
					' Row 4 here climbs by exactly 0.38 per column (1.13, 1.51, 1.89, 2.27, 2.65,
					' 3.03), a strict arithmetic series, so a single mistyped cell in it breaks a
					' visible pattern.
					TarukiHyo(4, 1) = "1.51"

					TarukiHyo(0, 2) = "45 X 75"
					TarukiHyo(1, 2) = "2.76"
					TarukiHyo(2, 2) = "2.95"
					TarukiHyo(3, 2) = "3.08"
					TarukiHyo(4, 2) = "1.89"

					' Values grow roughly in proportion to rafter depth. 45 X 90 gives 3.31
					' against 1.65 for 45 X 45, about twice. Row 4 follows the same line: 1.13 at
					' depth 45 and 2.27 at depth 90. A new figure far off this line is worth
					' rechecking.
					TarukiHyo(0, 3) = "45 X 90"
					TarukiHyo(1, 3) = "3.31"
					TarukiHyo(2, 3) = "3.55"
					TarukiHyo(3, 3) = "3.70"
					TarukiHyo(4, 3) = "2.27"

					TarukiHyo(0, 4) = "45 X 105"
					TarukiHyo(1, 4) = "3.86"
					TarukiHyo(2, 4) = "4.14"
					TarukiHyo(3, 4) = "4.31"
					TarukiHyo(4, 4) = "2.65"

					TarukiHyo(0, 5) = "45 X 120"
					TarukiHyo(1, 5) = "4.42"
					TarukiHyo(2, 5) = "4.73"
					TarukiHyo(3, 5) = "4.93"
					TarukiHyo(4, 5) = "3.03"
				Else
					' In the standard region under JAS timber, the non-slate spans come to close
					' to 0.90 of the slate ones in every column. For example, 1.48 stands against
					' 1.65 for 45 X 45, and 3.96 against 4.42 for 45 X 120.
					TarukiHyo(0, 0) = "45 X 45"
					TarukiHyo(1, 0) = "1.48"
					TarukiHyo(2, 0) = "1.58"
					TarukiHyo(3, 0) = "1.65"
					' Row 4 falls less than the spans when the roofing changes, to 1.05 against
					' 1.13, or about 0.93. Its steps here are 0.35 or 0.36 per column (1.05, 1.41,
					' 1.76, 2.11, 2.46, 2.82) rather than the even 0.38 of slate.
					TarukiHyo(4, 0) = "1.05"

					TarukiHyo(0, 1) = "45 X 60"
					TarukiHyo(1, 1) = "1.98"
					TarukiHyo(2, 1) = "2.12"
					TarukiHyo(3, 1) = "2.21"
					TarukiHyo(4, 1) = "1.41"

					TarukiHyo(0, 2) = "45 X 75"
					TarukiHyo(1, 2) = "2.47"
					TarukiHyo(2, 2) = "2.64"
					TarukiHyo(3, 2) = "2.76"
					TarukiHyo(4, 2) = "1.76"

					TarukiHyo(0, 3) = "45 X 90"
					TarukiHyo(1, 3) = "2.97"
					TarukiHyo(2, 3) = "3.18"
					TarukiHyo(3, 3) = "3.31"
					TarukiHyo(4, 3) = "2.11"

					TarukiHyo(0, 4) = "45 X 105"
					TarukiHyo(1, 4) = "3.46"
					TarukiHyo(2, 4) = "3.70"
					TarukiHyo(3, 4) = "3.86"
					TarukiHyo(4, 4) = "2.46"

					TarukiHyo(0, 5) = "45 X 120"
					TarukiHyo(1, 5) = "3.96"
					TarukiHyo(2, 5) = "4.23"
					TarukiHyo(3, 5) = "4.42"
					TarukiHyo(4, 5) = "2.82"
				End If
				'94-96(JAS規格材 多雪区域 積雪1.0m 等級１)
			ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級１" Then
				' VB's And has no short-circuit, so all three comparisons in the heavy-snow tests
				' always run. The depth text must match "1.0m", "1.5m" or "2.0m" exactly. The
				' grade must match "等級１" or "等級２" with a full-width digit, or the case falls
				' through unfilled.
				If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
					' Against the standard region with the same standard and roofing, 1.0m of snow
					' with 等級１ cuts the first span of 45 X 45 from 1.65 to 1.08, about a third.
					' Row 4 falls only from 1.13 to 0.94, about a sixth, so it moves closer to the
					' spans as the load grows.
					TarukiHyo(0, 0) = "45 X 45"
					' Spans shrink as snow depth grows and from 等級１ to 等級２. For slate 45 X 45 the
					' first span runs 1.08, 0.99, 0.90, 0.82, 0.79, 0.72 across the six heavy-snow
					' blocks of this set.
					TarukiHyo(1, 0) = "1.08"
					TarukiHyo(2, 0) = "1.15"
					' Row 3 stays about eleven percent above row 1 under snow as well, 1.20
					' against 1.08, so the ratios between the three spans barely change with load.
					TarukiHyo(3, 0) = "1.20"
					' Unlike the spans, row 4 here changes with grade as well as snow depth, e.g.
					' 0.94 for 等級１ and 0.89 for 等級２ at 1.0m. It is still the same in both timber
					' standards.
					TarukiHyo(4, 0) = "0.94"

					' The 45 X 60 spans here, 1.43 to 1.60, already fall below the 45 X 45 spans
					' of the standard region, 1.65 to 1.85, so a change of case can outweigh one
					' column step in depth.
					TarukiHyo(0, 1) = "45 X 60"
					TarukiHyo(1, 1) = "1.43"
					TarukiHyo(2, 1) = "1.54"
					TarukiHyo(3, 1) = "1.60"
					TarukiHyo(4, 1) = "1.25"

					TarukiHyo(0, 2) = "45 X 75"
					TarukiHyo(1, 2) = "1.79"
					TarukiHyo(2, 2) = "1.92"
					TarukiHyo(3, 2) = "2.00"
					TarukiHyo(4, 2) = "1.57"

					TarukiHyo(0, 3) = "45 X 90"
					TarukiHyo(1, 3) = "2.15"
					TarukiHyo(2, 3) = "2.31"
					TarukiHyo(3, 3) = "2.41"
					TarukiHyo(4, 3) = "1.88"

					TarukiHyo(0, 4) = "45 X 105"
					TarukiHyo(1, 4) = "2.51"
					TarukiHyo(2, 4) = "2.69"
					TarukiHyo(3, 4) = "2.81"
					TarukiHyo(4, 4) = "2.20"

					TarukiHyo(0, 5) = "45 X 120"
					TarukiHyo(1, 5) = "2.87"
					TarukiHyo(2, 5) = "3.07"
					TarukiHyo(3, 5) = "3.21"
					TarukiHyo(4, 5) = "2.51"
				Else
					' Heavy snow narrows the roofing effect: non-slate gives 1.02 against the
					' slate 1.08, about 0.94, where the standard region showed about 0.90. At 2.0m
					' with 等級２ the gap shrinks further, to 0.70 against 0.72.
					TarukiHyo(0, 0) = "45 X 45"
					TarukiHyo(1, 0) = "1.02"
					TarukiHyo(2, 0) = "1.09"
					TarukiHyo(3, 0) = "1.14"
					' This 0.89 is also row 4 of 45 X 45 in the slate block for 等級２ at 1.0m, so a
					' single row-4 figure does not tell which case filled the table.
					TarukiHyo(4, 0) = "0.89"

					TarukiHyo(0, 1) = "45 X 60"
					TarukiHyo(1, 1) = "1.36"
					TarukiHyo(2, 1) = "1.46"
					TarukiHyo(3, 1) = "1.52"
					TarukiHyo(4, 1) = "1.20"

					TarukiHyo(0, 2) = "45 X 75"
					TarukiHyo(1, 2) = "1.70"
					TarukiHyo(2, 2) = "1.82"
					TarukiHyo(3, 2) = "1.90"
					TarukiHyo(4, 2) = "1.50"

					TarukiHyo(0, 3) = "45 X 90"
					TarukiHyo(1, 3) = "2.04"
					TarukiHyo(2, 3) = "2.19"
					TarukiHyo(3, 3) = "2.28"
					TarukiHyo(4, 3) = "1.80"

					TarukiHyo(0, 4) = "45 X 105"
					TarukiHyo(1, 4) = "2.38"
					TarukiHyo(2, 4) = "2.55"
					TarukiHyo(3, 4) = "2.66"
					TarukiHyo(4, 4) = "2.10"

					TarukiHyo(0, 5) = "45 X 120"
					TarukiHyo(1, 5) = "2.72"
					TarukiHyo(2, 5) = "2.92"
					TarukiHyo(3, 5) = "3.04"
					TarukiHyo(4, 5) = "2.40"
				End If
				'97-99(JAS規格材 多雪区域 積雪1.0m 等級２)
			ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級２" Then
				If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
					' Dropping from 等級１ to 等級２ at 1.0m lowers the slate spans to about 0.92 of
					' their value, 0.99 against 1.08. Row 4 drops to about 0.95, 0.89 against
					' 0.94.
					TarukiHyo(0, 0) = "45 X 45"
					TarukiHyo(1, 0) = "0.99"
					TarukiHyo(2, 0) = "1.06"
					TarukiHyo(3, 0) = "1.11"
					TarukiHyo(4, 0) = "0.89"

					TarukiHyo(0, 1) = "45 X 60"
					TarukiHyo(1, 1) = "1.32"
					TarukiHyo(2, 1) = "1.42"
					TarukiHyo(3, 1) = "1.48"
					TarukiHyo(4, 1) = "1.19"

					TarukiHyo(0, 2) = "45 X 75"
					' These three spans, 1.65, 1.77 and 1.85, are the same strings as the 45 X 45
					' slate spans of the standard region. Figures such as "1.65" recur in many
					' blocks, so a text search and replace on a value would also change unrelated
					' cells.
					TarukiHyo(1, 2) = "1.65"
					TarukiHyo(2, 2) = "1.77"
					TarukiHyo(3, 2) = "1.85"
					TarukiHyo(4, 2) = "1.49"

					TarukiHyo(0, 3) = "45 X 90"
					TarukiHyo(1, 3) = "1.99"
					TarukiHyo(2, 3) = "2.13"
					TarukiHyo(3, 3) = "2.22"
					TarukiHyo(4, 3) = "1.79"

					TarukiHyo(0, 4) = "45 X 105"
					TarukiHyo(1, 4) = "2.32"
					TarukiHyo(2, 4) = "2.48"
					TarukiHyo(3, 4) = "2.59"
					TarukiHyo(4, 4) = "2.09"

					TarukiHyo(0, 5) = "45 X 120"
					TarukiHyo(1, 5) = "2.65"
					TarukiHyo(2, 5) = "2.84"
					TarukiHyo(3, 5) = "2.96"
					TarukiHyo(4, 5) = "2.39"
				Else
					' For 等級２ at 1.0m the non-slate spans stay within about five percent of slate,
					' 0.95 against 0.99 here and 2.53 against 2.65 for 45 X 120.
					TarukiHyo(0, 0) = "45 X 45"
					TarukiHyo(1, 0) = "0.95"
					TarukiHyo(2, 0) = "1.01"
					TarukiHyo(3, 0) = "1.06"
					TarukiHyo(4, 0) = "0.86"

					TarukiHyo(0, 1) = "45 X 60"
					TarukiHyo(1, 1) = "1.27"
					TarukiHyo(2, 1) = "1.35"
					TarukiHyo(3, 1) = "1.41"
					TarukiHyo(4, 1) = "1.15"

					TarukiHyo(0, 2) = "45 X 75"
					TarukiHyo(1, 2) = "1.58"
					TarukiHyo(2, 2) = "1.69"
					TarukiHyo(3, 2) = "1.77"
					TarukiHyo(4, 2) = "1.43"

					TarukiHyo(0, 3) = "45 X 90"
					TarukiHyo(1, 3) = "1.90"
					TarukiHyo(2, 3) = "2.03"
					TarukiHyo(3, 3) = "2.12"
					TarukiHyo(4, 3) = "1.72"

					TarukiHyo(0, 4) = "45 X 105"
					TarukiHyo(1, 4) = "2.22"
					TarukiHyo(2, 4) = "2.37"
					TarukiHyo(3, 4) = "2.47"
					TarukiHyo(4, 4) = "2.01"

					TarukiHyo(0, 5) = "45 X 120"
					TarukiHyo(1, 5) = "2.53"
					TarukiHyo(2, 5) = "2.71"
					TarukiHyo(3, 5) = "2.83"
					TarukiHyo(4, 5) = "2.30"
				End If
				'100-102(JAS規格材 多雪区域 積雪1.5m 等級１)
			ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級１" Then
				If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
					TarukiHyo(0, 0) = "45 X 45"
					' Going from 1.0m to 1.5m of snow with 等級１ and slate takes the first span of
					' 45 X 45 from 1.08 to 0.90, about a sixth less, while row 4 goes from 0.94 to
					' 0.84, about a tenth less.
					TarukiHyo(1, 0) = "0.90"
					TarukiHyo(2, 0) = "0.96"
					TarukiHyo(3, 0) = "1.00"
					' Row 4 now trails row 1 by only 0.06, 0.84 against 0.90, where the gap was
					' 0.14 at 1.0m. The gap keeps shrinking with depth, and in the deepest-snow
					' blocks row 4 passes row 1.
					TarukiHyo(4, 0) = "0.84"

					TarukiHyo(0, 1) = "45 X 60"
					TarukiHyo(1, 1) = "1.20"
					TarukiHyo(2, 1) = "1.28"
					TarukiHyo(3, 1) = "1.33"
					TarukiHyo(4, 1) = "1.12"

					TarukiHyo(0, 2) = "45 X 75"
					TarukiHyo(1, 2) = "1.49"
					TarukiHyo(2, 2) = "1.60"
					TarukiHyo(3, 2) = "1.67"
					TarukiHyo(4, 2) = "1.40"

					TarukiHyo(0, 3) = "45 X 90"
					TarukiHyo(1, 3) = "1.80"
					TarukiHyo(2, 3) = "1.92"
					TarukiHyo(3, 3) = "2.01"
					TarukiHyo(4, 3) = "1.68"

					TarukiHyo(0, 4) = "45 X 105"
					TarukiHyo(1, 4) = "2.09"
					TarukiHyo(2, 4) = "2.24"
					TarukiHyo(3, 4) = "2.34"
					TarukiHyo(4, 4) = "1.96"

					TarukiHyo(0, 5) = "45 X 120"
					TarukiHyo(1, 5) = "2.39"
					TarukiHyo(2, 5) = "2.56"
					TarukiHyo(3, 5) = "2.67"
					TarukiHyo(4, 5) = "2.24"
				Else
					' Non-slate at 1.5m with 等級１ stays close to slate, 0.86 against 0.90 for 45 X
					' 45 and 2.31 against 2.39 for 45 X 120.
					TarukiHyo(0, 0) = "45 X 45"
					TarukiHyo(1, 0) = "0.86"
					TarukiHyo(2, 0) = "0.92"
					TarukiHyo(3, 0) = "0.96"
					TarukiHyo(4, 0) = "0.81"

					TarukiHyo(0, 1) = "45 X 60"
					TarukiHyo(1, 1) = "1.15"
					TarukiHyo(2, 1) = "1.23"
					TarukiHyo(3, 1) = "1.29"
					TarukiHyo(4, 1) = "1.08"

					TarukiHyo(0, 2) = "45 X 75"
					TarukiHyo(1, 2) = "1.44"
					TarukiHyo(2, 2) = "1.54"
					TarukiHyo(3, 2) = "1.61"
					TarukiHyo(4, 2) = "1.35"

					TarukiHyo(0, 3) = "45 X 90"
					TarukiHyo(1, 3) = "1.73"
					TarukiHyo(2, 3) = "1.85"
					TarukiHyo(3, 3) = "1.93"
					TarukiHyo(4, 3) = "1.63"

					TarukiHyo(0, 4) = "45 X 105"
					TarukiHyo(1, 4) = "2.02"
					TarukiHyo(2, 4) = "2.16"
					TarukiHyo(3, 4) = "2.25"
					TarukiHyo(4, 4) = "1.90"

					TarukiHyo(0, 5) = "45 X 120"
					TarukiHyo(1, 5) = "2.31"
					TarukiHyo(2, 5) = "2.47"
					TarukiHyo(3, 5) = "2.58"
					TarukiHyo(4, 5) = "2.17"
				End If
				'103-105(JAS規格材 多雪区域 積雪1.5m 等級２)
			ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級２" Then
				If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
					TarukiHyo(0, 0) = "45 X 45"
					' For 等級２ at 1.5m the slate first span is 0.82 and row 4 is 0.79, a gap of
					' 0.03; in 45 X 120 the two are 2.21 and 2.12.
					TarukiHyo(1, 0) = "0.82"
					TarukiHyo(2, 0) = "0.88"
					TarukiHyo(3, 0) = "0.92"
					TarukiHyo(4, 0) = "0.79"

					TarukiHyo(0, 1) = "45 X 60"
					TarukiHyo(1, 1) = "1.10"
					TarukiHyo(2, 1) = "1.18"
					TarukiHyo(3, 1) = "1.23"
					TarukiHyo(4, 1) = "1.06"

					TarukiHyo(0, 2) = "45 X 75"
					TarukiHyo(1, 2) = "1.38"
					TarukiHyo(2, 2) = "1.47"
					TarukiHyo(3, 2) = "1.54"
					TarukiHyo(4, 2) = "1.33"

					TarukiHyo(0, 3) = "45 X 90"
					TarukiHyo(1, 3) = "1.65"
					TarukiHyo(2, 3) = "1.77"
					TarukiHyo(3, 3) = "1.85"
					TarukiHyo(4, 3) = "1.59"

					TarukiHyo(0, 4) = "45 X 105"
					TarukiHyo(1, 4) = "1.93"
					TarukiHyo(2, 4) = "2.07"
					TarukiHyo(3, 4) = "2.15"
					TarukiHyo(4, 4) = "1.86"

					TarukiHyo(0, 5) = "45 X 120"
					TarukiHyo(1, 5) = "2.21"
					TarukiHyo(2, 5) = "2.36"
					TarukiHyo(3, 5) = "2.46"
					TarukiHyo(4, 5) = "2.12"
				Else
					' Non-slate at 1.5m with 等級２ follows the same pattern one step lower, 0.80
					' against slate 0.82. Row 4 still sits below the first span in each column,
					' e.g. 0.77 here and 2.06 against 2.14 for 45 X 120.
					TarukiHyo(0, 0) = "45 X 45"
					TarukiHyo(1, 0) = "0.80"
					TarukiHyo(2, 0) = "0.85"
					TarukiHyo(3, 0) = "0.89"
					TarukiHyo(4, 0) = "0.77"

					TarukiHyo(0, 1) = "45 X 60"
					TarukiHyo(1, 1) = "1.07"
					TarukiHyo(2, 1) = "1.14"
					TarukiHyo(3, 1) = "1.19"
					TarukiHyo(4, 1) = "1.03"

					TarukiHyo(0, 2) = "45 X 75"
					TarukiHyo(1, 2) = "1.33"
					TarukiHyo(2, 2) = "1.43"
					TarukiHyo(3, 2) = "1.49"
					TarukiHyo(4, 2) = "1.29"

					TarukiHyo(0, 3) = "45 X 90"
					TarukiHyo(1, 3) = "1.60"
					TarukiHyo(2, 3) = "1.71"
					TarukiHyo(3, 3) = "1.79"
					TarukiHyo(4, 3) = "1.55"

					TarukiHyo(0, 4) = "45 X 105"
					TarukiHyo(1, 4) = "1.87"
					TarukiHyo(2, 4) = "2.00"
					TarukiHyo(3, 4) = "2.09"
					TarukiHyo(4, 4) = "1.80"

					TarukiHyo(0, 5) = "45 X 120"
					TarukiHyo(1, 5) = "2.14"
					TarukiHyo(2, 5) = "2.29"
					TarukiHyo(3, 5) = "2.39"
					TarukiHyo(4, 5) = "2.06"
				End If
				'106-108(JAS規格材 多雪区域 積雪2.0m 等級１)
			ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級１" Then
				If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
					TarukiHyo(0, 0) = "45 X 45"
					' At 2.0m with 等級１, row 4 stays below row 1 in each column, but only by 0.02
					' to 0.04. For example, 0.77 stands against 0.79 for 45 X 45, and 2.06 against
					' 2.10 for 45 X 120.
					TarukiHyo(1, 0) = "0.79"
					TarukiHyo(2, 0) = "0.84"
					TarukiHyo(3, 0) = "0.88"
					TarukiHyo(4, 0) = "0.77"

					TarukiHyo(0, 1) = "45 X 60"
					TarukiHyo(1, 1) = "1.05"
					TarukiHyo(2, 1) = "1.12"
					TarukiHyo(3, 1) = "1.17"
					TarukiHyo(4, 1) = "1.03"

					TarukiHyo(0, 2) = "45 X 75"
					TarukiHyo(1, 2) = "1.31"
					TarukiHyo(2, 2) = "1.40"
					TarukiHyo(3, 2) = "1.46"
					TarukiHyo(4, 2) = "1.29"

					TarukiHyo(0, 3) = "45 X 90"
					TarukiHyo(1, 3) = "1.57"
					TarukiHyo(2, 3) = "1.69"
					TarukiHyo(3, 3) = "1.76"
					TarukiHyo(4, 3) = "1.54"

					TarukiHyo(0, 4) = "45 X 105"
					TarukiHyo(1, 4) = "1.84"
					TarukiHyo(2, 4) = "1.97"
					TarukiHyo(3, 4) = "2.05"
					TarukiHyo(4, 4) = "1.80"

					TarukiHyo(0, 5) = "45 X 120"
					TarukiHyo(1, 5) = "2.10"
					TarukiHyo(2, 5) = "2.25"
					TarukiHyo(3, 5) = "2.35"
					TarukiHyo(4, 5) = "2.06"
				Else
					' Non-slate at 2.0m with 等級１ brings row 4 within 0.01 to 0.03 of row 1 across
					' the columns, 0.75 against 0.76 here.
					TarukiHyo(0, 0) = "45 X 45"
					TarukiHyo(1, 0) = "0.76"
					TarukiHyo(2, 0) = "0.82"
					TarukiHyo(3, 0) = "0.85"
					TarukiHyo(4, 0) = "0.75"

					TarukiHyo(0, 1) = "45 X 60"
					TarukiHyo(1, 1) = "1.02"
					TarukiHyo(2, 1) = "1.09"
					TarukiHyo(3, 1) = "1.14"
					TarukiHyo(4, 1) = "1.00"

					TarukiHyo(0, 2) = "45 X 75"
					TarukiHyo(1, 2) = "1.27"
					TarukiHyo(2, 2) = "1.36"
					TarukiHyo(3, 2) = "1.42"
					TarukiHyo(4, 2) = "1.25"

					TarukiHyo(0, 3) = "45 X 90"
					TarukiHyo(1, 3) = "1.53"
					TarukiHyo(2, 3) = "1.64"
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
					TarukiHyo(3, 5) = "2.28"
					TarukiHyo(4, 5) = "2.01"
				End If
				'109-111(JAS規格材 多雪区域 積雪2.0m 等級２)
			ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級２" Then
				If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
					TarukiHyo(0, 0) = "45 X 45"
					' In this block row 4 is above row 1 in every column, 0.73 against 0.72 here
					' and 1.95 against 1.93 for 45 X 120. It is the first JAS block in the chain
					' where that happens, and row 4 still stays below row 2 in each column.
					TarukiHyo(1, 0) = "0.72"
					TarukiHyo(2, 0) = "0.77"
					TarukiHyo(3, 0) = "0.80"
					TarukiHyo(4, 0) = "0.73"

					TarukiHyo(0, 1) = "45 X 60"
					TarukiHyo(1, 1) = "0.96"
					TarukiHyo(2, 1) = "1.03"
					TarukiHyo(3, 1) = "1.07"
					TarukiHyo(4, 1) = "0.97"

					TarukiHyo(0, 2) = "45 X 75"
					TarukiHyo(1, 2) = "1.20"
					TarukiHyo(2, 2) = "1.29"
					TarukiHyo(3, 2) = "1.34"
					TarukiHyo(4, 2) = "1.22"

					TarukiHyo(0, 3) = "45 X 90"
					TarukiHyo(1, 3) = "1.45"
					TarukiHyo(2, 3) = "1.55"
					TarukiHyo(3, 3) = "1.61"
					TarukiHyo(4, 3) = "1.46"

					TarukiHyo(0, 4) = "45 X 105"
					TarukiHyo(1, 4) = "1.69"
					TarukiHyo(2, 4) = "1.81"
					TarukiHyo(3, 4) = "1.88"
					TarukiHyo(4, 4) = "1.70"

					TarukiHyo(0, 5) = "45 X 120"
					TarukiHyo(1, 5) = "1.93"
					TarukiHyo(2, 5) = "2.06"
					TarukiHyo(3, 5) = "2.15"
					TarukiHyo(4, 5) = "1.95"
				Else
					TarukiHyo(0, 0) = "45 X 45"
					' Here the step from row 2 to row 3 is only 0.02 to 0.05 across the columns,
					' against 0.03 to 0.09 in the slate block above. Row 4 again sits above row 1
					' in each column, 0.71 against 0.70 here.
					TarukiHyo(1, 0) = "0.70"
					TarukiHyo(2, 0) = "0.75"
					TarukiHyo(3, 0) = "0.77"
					TarukiHyo(4, 0) = "0.71"

					TarukiHyo(0, 1) = "45 X 60"
					TarukiHyo(1, 1) = "0.94"
					TarukiHyo(2, 1) = "1.00"
					TarukiHyo(3, 1) = "1.03"
					TarukiHyo(4, 1) = "0.95"

					TarukiHyo(0, 2) = "45 X 75"
					TarukiHyo(1, 2) = "1.17"
					TarukiHyo(2, 2) = "1.26"
					TarukiHyo(3, 2) = "1.29"
					TarukiHyo(4, 2) = "1.19"

					TarukiHyo(0, 3) = "45 X 90"
					TarukiHyo(1, 3) = "1.41"
					TarukiHyo(2, 3) = "1.51"
					TarukiHyo(3, 3) = "1.54"
					TarukiHyo(4, 3) = "1.43"

					TarukiHyo(0, 4) = "45 X 105"
					TarukiHyo(1, 4) = "1.65"
					TarukiHyo(2, 4) = "1.76"
					TarukiHyo(3, 4) = "1.80"
					TarukiHyo(4, 4) = "1.67"

					' This is the last JAS case. A region text that is neither "一般地" nor "多雪区域",
					' or a heavy-snow depth or grade outside those listed, writes no cell, so the
					' table keeps whatever it held before the call.
					TarukiHyo(0, 5) = "45 X 120"
					TarukiHyo(1, 5) = "1.88"
					TarukiHyo(2, 5) = "2.01"
					TarukiHyo(3, 5) = "2.06"
					TarukiHyo(4, 5) = "1.91"
				End If
			End If
		Else
			'1-3(一般地 雪止め屋根   雪止め間隔:1.8m)
			If ChiikiMokuzai = "一般地" Then
				' This set gives shorter spans than the JAS set for the same case, e.g. 1.53 here
				' against 1.65 for slate 45 X 45 in the standard region. Row 4 stays at 1.13 in
				' both.
				If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
					' The reduction against the JAS set is close to 0.93 across the block: 1.53
					' against 1.65 here and 4.08 against 4.42 for 45 X 120. Rows 2 and 3 follow
					' suit, at 1.64 and 1.71 against 1.77 and 1.85.
					TarukiHyo(0, 0) = "45 X 45"
					TarukiHyo(1, 0) = "1.53"
					TarukiHyo(2, 0) = "1.64"
					TarukiHyo(3, 0) = "1.71"
					TarukiHyo(4, 0) = "1.13"

					TarukiHyo(0, 1) = "45 X 60"
					' Row 1 in this block steps by exactly 0.51 per column (1.53, 2.04, 2.55,
					' 3.06, 3.57, 4.08), against 0.55 or 0.56 in the JAS slate block.
					TarukiHyo(1, 1) = "2.04"
					TarukiHyo(2, 1) = "2.19"
					TarukiHyo(3, 1) = "2.29"
					TarukiHyo(4, 1) = "1.51"

					TarukiHyo(0, 2) = "45 X 75"
					TarukiHyo(1, 2) = "2.55"
					TarukiHyo(2, 2) = "2.74"
					TarukiHyo(3, 2) = "2.86"
					TarukiHyo(4, 2) = "1.89"

					TarukiHyo(0, 3) = "45 X 90"
					TarukiHyo(1, 3) = "3.06"
					TarukiHyo(2, 3) = "3.29"
					TarukiHyo(3, 3) = "3.43"
					TarukiHyo(4, 3) = "2.27"

					TarukiHyo(0, 4) = "45 X 105"
					TarukiHyo(1, 4) = "3.57"
					TarukiHyo(2, 4) = "3.84"
					TarukiHyo(3, 4) = "4.00"
					TarukiHyo(4, 4) = "2.65"

					TarukiHyo(0, 5) = "45 X 120"
					TarukiHyo(1, 5) = "4.08"
					TarukiHyo(2, 5) = "4.38"
					TarukiHyo(3, 5) = "4.57"
					TarukiHyo(4, 5) = "3.03"
				Else
					TarukiHyo(0, 0) = "45 X 45"
					' Non-slate in this set combines both reductions: 1.37 is about 0.93 of the
					' JAS non-slate 1.48 and about 0.90 of this set's slate 1.53.
					TarukiHyo(1, 0) = "1.37"
					TarukiHyo(2, 0) = "1.47"
					TarukiHyo(3, 0) = "1.53"
					TarukiHyo(4, 0) = "1.05"

					TarukiHyo(0, 1) = "45 X 60"
					TarukiHyo(1, 1) = "1.83"
					TarukiHyo(2, 1) = "1.96"
					TarukiHyo(3, 1) = "2.05"
					TarukiHyo(4, 1) = "1.41"

					TarukiHyo(0, 2) = "45 X 75"
					TarukiHyo(1, 2) = "2.28"
					TarukiHyo(2, 2) = "2.45"
					TarukiHyo(3, 2) = "2.56"
					TarukiHyo(4, 2) = "1.76"

					TarukiHyo(0, 3) = "45 X 90"
					TarukiHyo(1, 3) = "2.74"
					TarukiHyo(2, 3) = "2.95"
					TarukiHyo(3, 3) = "3.07"
					TarukiHyo(4, 3) = "2.11"

					TarukiHyo(0, 4) = "45 X 105"
					TarukiHyo(1, 4) = "3.20"
					TarukiHyo(2, 4) = "3.44"
					TarukiHyo(3, 4) = "3.58"
					TarukiHyo(4, 4) = "2.46"

					TarukiHyo(0, 5) = "45 X 120"
					TarukiHyo(1, 5) = "3.66"
					TarukiHyo(2, 5) = "3.93"
					TarukiHyo(3, 5) = "4.10"
					TarukiHyo(4, 5) = "2.82"
				End If
				'4-6(多雪区域 積雪1.0m 等級１)
			ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級１" Then
				If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
					TarukiHyo(0, 0) = "45 X 45"
					' With 1.0m of snow and 等級１, this set's slate spans (0.99, 1.07, 1.11) run
					' about 0.92 of the JAS figures (1.08, 1.15, 1.20). The first equals the JAS
					' 等級２ value at the same depth, so here changing standard costs about as much
					' as dropping a grade.
					TarukiHyo(1, 0) = "0.99"
					TarukiHyo(2, 0) = "1.07"
					TarukiHyo(3, 0) = "1.11"
					TarukiHyo(4, 0) = "0.94"

					TarukiHyo(0, 1) = "45 X 60"
					TarukiHyo(1, 1) = "1.33"
					TarukiHyo(2, 1) = "1.42"
					TarukiHyo(3, 1) = "1.49"
					TarukiHyo(4, 1) = "1.25"

					TarukiHyo(0, 2) = "45 X 75"
					TarukiHyo(1, 2) = "1.66"
					TarukiHyo(2, 2) = "1.78"
					TarukiHyo(3, 2) = "1.86"
					TarukiHyo(4, 2) = "1.57"

					TarukiHyo(0, 3) = "45 X 90"
					TarukiHyo(1, 3) = "1.99"
					TarukiHyo(2, 3) = "2.14"
					TarukiHyo(3, 3) = "2.23"
					TarukiHyo(4, 3) = "1.88"

					TarukiHyo(0, 4) = "45 X 105"
					TarukiHyo(1, 4) = "2.32"
					TarukiHyo(2, 4) = "2.50"
					TarukiHyo(3, 4) = "2.60"
					TarukiHyo(4, 4) = "2.20"

					TarukiHyo(0, 5) = "45 X 120"
					TarukiHyo(1, 5) = "2.66"
					TarukiHyo(2, 5) = "2.85"
					TarukiHyo(3, 5) = "2.97"
					TarukiHyo(4, 5) = "2.51"
				Else
					TarukiHyo(0, 0) = "45 X 45"
					' Non-slate here gives 0.94, about 0.92 of the JAS non-slate 1.02 and about
					' 0.95 of this set's slate 0.99.
					TarukiHyo(1, 0) = "0.94"
					TarukiHyo(2, 0) = "1.01"
					TarukiHyo(3, 0) = "1.06"
					TarukiHyo(4, 0) = "0.89"

					TarukiHyo(0, 1) = "45 X 60"
					TarukiHyo(1, 1) = "1.26"
					TarukiHyo(2, 1) = "1.35"
					TarukiHyo(3, 1) = "1.41"
					TarukiHyo(4, 1) = "1.20"

					TarukiHyo(0, 2) = "45 X 75"
					TarukiHyo(1, 2) = "1.57"
					TarukiHyo(2, 2) = "1.69"
					TarukiHyo(3, 2) = "1.76"
					TarukiHyo(4, 2) = "1.50"

					TarukiHyo(0, 3) = "45 X 90"
					TarukiHyo(1, 3) = "1.89"
					TarukiHyo(2, 3) = "2.03"
					TarukiHyo(3, 3) = "2.12"
					TarukiHyo(4, 3) = "1.80"

					TarukiHyo(0, 4) = "45 X 105"
					TarukiHyo(1, 4) = "2.20"
					TarukiHyo(2, 4) = "2.37"
					TarukiHyo(3, 4) = "2.47"
					TarukiHyo(4, 4) = "2.10"

					TarukiHyo(0, 5) = "45 X 120"
					TarukiHyo(1, 5) = "2.52"
					TarukiHyo(2, 5) = "2.71"
					TarukiHyo(3, 5) = "2.82"
					TarukiHyo(4, 5) = "2.40"
				End If
				'7-9(多雪区域 積雪1.0m 等級２)
			ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.0m" And TokyuMokuzai = "等級２" Then
				If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
					TarukiHyo(0, 0) = "45 X 45"
					' This 0.92 is about 0.93 both of the JAS 等級２ figure 0.99 and of this set's
					' 等級１ figure 0.99 at the same depth and roofing.
					TarukiHyo(1, 0) = "0.92"
					TarukiHyo(2, 0) = "0.98"
					TarukiHyo(3, 0) = "1.03"
					TarukiHyo(4, 0) = "0.89"

					TarukiHyo(0, 1) = "45 X 60"
					TarukiHyo(1, 1) = "1.22"
					TarukiHyo(2, 1) = "1.31"
					TarukiHyo(3, 1) = "1.37"
					TarukiHyo(4, 1) = "1.19"

					TarukiHyo(0, 2) = "45 X 75"
					TarukiHyo(1, 2) = "1.53"
					TarukiHyo(2, 2) = "1.64"
					TarukiHyo(3, 2) = "1.72"
					TarukiHyo(4, 2) = "1.49"

					TarukiHyo(0, 3) = "45 X 90"
					TarukiHyo(1, 3) = "1.84"
					TarukiHyo(2, 3) = "1.97"
					TarukiHyo(3, 3) = "2.06"
					TarukiHyo(4, 3) = "1.79"

					TarukiHyo(0, 4) = "45 X 105"
					TarukiHyo(1, 4) = "2.14"
					TarukiHyo(2, 4) = "2.30"
					TarukiHyo(3, 4) = "2.40"
					TarukiHyo(4, 4) = "2.09"

					TarukiHyo(0, 5) = "45 X 120"
					TarukiHyo(1, 5) = "2.45"
					TarukiHyo(2, 5) = "2.63"
					TarukiHyo(3, 5) = "2.75"
					TarukiHyo(4, 5) = "2.39"
				Else
					TarukiHyo(0, 0) = "45 X 45"
					' Row 4 trails row 1 here by only 0.01 to 0.04 across the columns, 0.86
					' against 0.87 for 45 X 45 and 2.30 against 2.34 for 45 X 120.
					TarukiHyo(1, 0) = "0.87"
					TarukiHyo(2, 0) = "0.94"
					TarukiHyo(3, 0) = "0.98"
					TarukiHyo(4, 0) = "0.86"

					TarukiHyo(0, 1) = "45 X 60"
					TarukiHyo(1, 1) = "1.17"
					TarukiHyo(2, 1) = "1.25"
					TarukiHyo(3, 1) = "1.31"
					TarukiHyo(4, 1) = "1.15"

					TarukiHyo(0, 2) = "45 X 75"
					TarukiHyo(1, 2) = "1.46"
					TarukiHyo(2, 2) = "1.57"
					TarukiHyo(3, 2) = "1.64"
					TarukiHyo(4, 2) = "1.43"

					TarukiHyo(0, 3) = "45 X 90"
					TarukiHyo(1, 3) = "1.76"
					TarukiHyo(2, 3) = "1.89"
					TarukiHyo(3, 3) = "1.97"
					TarukiHyo(4, 3) = "1.72"

					TarukiHyo(0, 4) = "45 X 105"
					TarukiHyo(1, 4) = "2.05"
					TarukiHyo(2, 4) = "2.20"
					TarukiHyo(3, 4) = "2.30"
					TarukiHyo(4, 4) = "2.01"

					TarukiHyo(0, 5) = "45 X 120"
					TarukiHyo(1, 5) = "2.34"
					TarukiHyo(2, 5) = "2.52"
					TarukiHyo(3, 5) = "2.62"
					TarukiHyo(4, 5) = "2.30"
				End If
				'10-12(多雪区域 積雪1.5m 等級１)
			ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級１" Then
				If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
					TarukiHyo(0, 0) = "45 X 45"
					' At 1.5m with 等級１, row 4 already exceeds row 1 in every column of this slate
					' block, 0.84 against 0.83 here and 2.24 against 2.21 for 45 X 120. The JAS
					' set reaches that only at 2.0m with 等級２.
					TarukiHyo(1, 0) = "0.83"
					TarukiHyo(2, 0) = "0.89"
					TarukiHyo(3, 0) = "0.93"
					TarukiHyo(4, 0) = "0.84"

					TarukiHyo(0, 1) = "45 X 60"
					TarukiHyo(1, 1) = "1.11"
					TarukiHyo(2, 1) = "1.19"
					TarukiHyo(3, 1) = "1.24"
					TarukiHyo(4, 1) = "1.12"

					TarukiHyo(0, 2) = "45 X 75"
					TarukiHyo(1, 2) = "1.38"
					TarukiHyo(2, 2) = "1.48"
					TarukiHyo(3, 2) = "1.55"
					TarukiHyo(4, 2) = "1.40"

					TarukiHyo(0, 3) = "45 X 90"
					TarukiHyo(1, 3) = "1.66"
					TarukiHyo(2, 3) = "1.78"
					TarukiHyo(3, 3) = "1.86"
					TarukiHyo(4, 3) = "1.68"

					TarukiHyo(0, 4) = "45 X 105"
					TarukiHyo(1, 4) = "1.94"
					TarukiHyo(2, 4) = "2.08"
					TarukiHyo(3, 4) = "2.17"
					TarukiHyo(4, 4) = "1.96"

					TarukiHyo(0, 5) = "45 X 120"
					TarukiHyo(1, 5) = "2.21"
					TarukiHyo(2, 5) = "2.38"
					TarukiHyo(3, 5) = "2.48"
					TarukiHyo(4, 5) = "2.24"
				Else
					TarukiHyo(0, 0) = "45 X 45"
					' Row 4 lies between rows 1 and 2 in every column of this block, e.g. 0.81
					' between 0.80 and 0.86 here, and 2.17 between 2.13 and 2.29 for 45 X 120.
					TarukiHyo(1, 0) = "0.80"
					TarukiHyo(2, 0) = "0.86"
					TarukiHyo(3, 0) = "0.89"
					TarukiHyo(4, 0) = "0.81"

					TarukiHyo(0, 1) = "45 X 60"
					TarukiHyo(1, 1) = "1.06"
					TarukiHyo(2, 1) = "1.14"
					TarukiHyo(3, 1) = "1.19"
					TarukiHyo(4, 1) = "1.08"

					TarukiHyo(0, 2) = "45 X 75"
					TarukiHyo(1, 2) = "1.33"
					TarukiHyo(2, 2) = "1.43"
					TarukiHyo(3, 2) = "1.49"
					TarukiHyo(4, 2) = "1.35"

					TarukiHyo(0, 3) = "45 X 90"
					TarukiHyo(1, 3) = "1.60"
					TarukiHyo(2, 3) = "1.72"
					TarukiHyo(3, 3) = "1.79"
					TarukiHyo(4, 3) = "1.63"

					TarukiHyo(0, 4) = "45 X 105"
					TarukiHyo(1, 4) = "1.87"
					TarukiHyo(2, 4) = "2.00"
					TarukiHyo(3, 4) = "2.09"
					TarukiHyo(4, 4) = "1.90"

					TarukiHyo(0, 5) = "45 X 120"
					TarukiHyo(1, 5) = "2.13"
					TarukiHyo(2, 5) = "2.29"
					TarukiHyo(3, 5) = "2.39"
					TarukiHyo(4, 5) = "2.17"
				End If
				'13-15(多雪区域 積雪1.5m 等級２)
			ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "1.5m" And TokyuMokuzai = "等級２" Then
				If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
					TarukiHyo(0, 0) = "45 X 45"
					' With 1.5m of snow and 等級２, the slate spans here run about 0.93 of the JAS
					' ones, 0.76 against 0.82. Row 4 again lies between rows 1 and 2 in each
					' column.
					TarukiHyo(1, 0) = "0.76"
					TarukiHyo(2, 0) = "0.82"
					TarukiHyo(3, 0) = "0.85"
					TarukiHyo(4, 0) = "0.79"

					TarukiHyo(0, 1) = "45 X 60"
					TarukiHyo(1, 1) = "1.02"
					TarukiHyo(2, 1) = "1.09"
					TarukiHyo(3, 1) = "1.14"
					TarukiHyo(4, 1) = "1.06"

					TarukiHyo(0, 2) = "45 X 75"
					TarukiHyo(1, 2) = "1.27"
					TarukiHyo(2, 2) = "1.37"
					TarukiHyo(3, 2) = "1.43"
					TarukiHyo(4, 2) = "1.33"

					TarukiHyo(0, 3) = "45 X 90"
					TarukiHyo(1, 3) = "1.53"
					TarukiHyo(2, 3) = "1.64"
					TarukiHyo(3, 3) = "1.71"
					TarukiHyo(4, 3) = "1.59"

					TarukiHyo(0, 4) = "45 X 105"
					TarukiHyo(1, 4) = "1.78"
					TarukiHyo(2, 4) = "1.92"
					TarukiHyo(3, 4) = "2.00"
					TarukiHyo(4, 4) = "1.86"

					TarukiHyo(0, 5) = "45 X 120"
					TarukiHyo(1, 5) = "2.04"
					TarukiHyo(2, 5) = "2.19"
					TarukiHyo(3, 5) = "2.28"
					TarukiHyo(4, 5) = "2.12"
				Else
					TarukiHyo(0, 0) = "45 X 45"
					' Non-slate at 1.5m with 等級２ keeps row 4 between rows 1 and 2 in each column,
					' 0.77 between 0.74 and 0.79 here.
					TarukiHyo(1, 0) = "0.74"
					TarukiHyo(2, 0) = "0.79"
					TarukiHyo(3, 0) = "0.83"
					TarukiHyo(4, 0) = "0.77"

					TarukiHyo(0, 1) = "45 X 60"
					TarukiHyo(1, 1) = "0.99"
					TarukiHyo(2, 1) = "1.06"
					TarukiHyo(3, 1) = "1.10"
					TarukiHyo(4, 1) = "1.03"

					TarukiHyo(0, 2) = "45 X 75"
					TarukiHyo(1, 2) = "1.23"
					TarukiHyo(2, 2) = "1.32"
					TarukiHyo(3, 2) = "1.38"
					TarukiHyo(4, 2) = "1.29"

					TarukiHyo(0, 3) = "45 X 90"
					TarukiHyo(1, 3) = "1.48"
					TarukiHyo(2, 3) = "1.59"
					TarukiHyo(3, 3) = "1.66"
					TarukiHyo(4, 3) = "1.55"

					TarukiHyo(0, 4) = "45 X 105"
					TarukiHyo(1, 4) = "1.73"
					TarukiHyo(2, 4) = "1.86"
					TarukiHyo(3, 4) = "1.94"
					TarukiHyo(4, 4) = "1.80"

					TarukiHyo(0, 5) = "45 X 120"
					TarukiHyo(1, 5) = "1.97"
					TarukiHyo(2, 5) = "2.12"
					TarukiHyo(3, 5) = "2.21"
					TarukiHyo(4, 5) = "2.06"
				End If
				'16-18(多雪区域 積雪2.0m 等級１)
			ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級１" Then
				If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
					TarukiHyo(0, 0) = "45 X 45"
					' At 2.0m with 等級１, the slate first span is about 0.91 of the JAS figure, 0.72
					' against 0.79. Row 4 sits just under row 2 in each column, by 0.01 to 0.03,
					' e.g. 0.77 against 0.78.
					TarukiHyo(1, 0) = "0.72"
					TarukiHyo(2, 0) = "0.78"
					TarukiHyo(3, 0) = "0.81"
					TarukiHyo(4, 0) = "0.77"

					TarukiHyo(0, 1) = "45 X 60"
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
					TarukiHyo(2, 3) = "1.56"
					TarukiHyo(3, 3) = "1.63"
					TarukiHyo(4, 3) = "1.54"

					TarukiHyo(0, 4) = "45 X 105"
					TarukiHyo(1, 4) = "1.70"
					TarukiHyo(2, 4) = "1.82"
					TarukiHyo(3, 4) = "1.90"
					TarukiHyo(4, 4) = "1.80"

					TarukiHyo(0, 5) = "45 X 120"
					TarukiHyo(1, 5) = "1.94"
					TarukiHyo(2, 5) = "2.09"
					TarukiHyo(3, 5) = "2.18"
					TarukiHyo(4, 5) = "2.06"
				Else
					TarukiHyo(0, 0) = "45 X 45"
					' Non-slate at 2.0m with 等級１ keeps row 4 within 0.01 or 0.02 below row 2 in
					' each column, 0.75 against 0.76 here and 2.01 against 2.03 for 45 X 120.
					TarukiHyo(1, 0) = "0.70"
					TarukiHyo(2, 0) = "0.76"
					TarukiHyo(3, 0) = "0.79"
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
					TarukiHyo(1, 5) = "1.89"
					TarukiHyo(2, 5) = "2.03"
					TarukiHyo(3, 5) = "2.11"
					TarukiHyo(4, 5) = "2.01"
				End If
				'19-21(多雪区域 積雪2.0m 等級２)
			ElseIf ChiikiMokuzai = "多雪区域" And SekisetuMokuzai = "2.0m" And TokyuMokuzai = "等級２" Then
				If YaneSiage = "石綿ｽﾚｰﾄ葺" Then
					TarukiHyo(0, 0) = "45 X 45"
					TarukiHyo(1, 0) = "0.67"
					TarukiHyo(2, 0) = "0.72"
					TarukiHyo(3, 0) = "0.75"
					' Row 4 is not bounded by the spans. Here its 0.73 exceeds the first span
					' 0.67, while in the standard region it sits well below them. Code that reads
					' this table cannot treat row 4 as a floor or a ceiling for rows 1 to 3.
					TarukiHyo(4, 0) = "0.73"

					' In this block row 4 lies between rows 2 and 3 in every column, e.g. 0.97
					' between 0.95 and 1.00 here, and 1.95 between 1.91 and 2.00 for 45 X 120.
					TarukiHyo(0, 1) = "45 X 60"
					TarukiHyo(1, 1) = "0.89"
					TarukiHyo(2, 1) = "0.95"
					TarukiHyo(3, 1) = "1.00"
					TarukiHyo(4, 1) = "0.97"

					TarukiHyo(0, 2) = "45 X 75"
					TarukiHyo(1, 2) = "1.11"
					TarukiHyo(2, 2) = "1.19"
					TarukiHyo(3, 2) = "1.25"
					TarukiHyo(4, 2) = "1.22"

					TarukiHyo(0, 3) = "45 X 90"
					TarukiHyo(1, 3) = "1.34"
					TarukiHyo(2, 3) = "1.44"
					TarukiHyo(3, 3) = "1.50"
					TarukiHyo(4, 3) = "1.46"

					TarukiHyo(0, 4) = "45 X 105"
					TarukiHyo(1, 4) = "1.56"
					TarukiHyo(2, 4) = "1.67"
					TarukiHyo(3, 4) = "1.75"
					TarukiHyo(4, 4) = "1.70"

					TarukiHyo(0, 5) = "45 X 120"
					TarukiHyo(1, 5) = "1.78"
					TarukiHyo(2, 5) = "1.91"
					TarukiHyo(3, 5) = "2.00"
					TarukiHyo(4, 5) = "1.95"
				Else
					TarukiHyo(0, 0) = "45 X 45"
					' These are the smallest spans the method produces, 0.65 for 45 X 45 with
					' roofing other than slate. This is the last listed case, so any heavy-snow
					' depth or grade beyond it reaches no block at all.
					TarukiHyo(1, 0) = "0.65"
					TarukiHyo(2, 0) = "0.70"
					TarukiHyo(3, 0) = "0.73"
					TarukiHyo(4, 0) = "0.71"

					' These non-slate spans are about 0.93 of the JAS non-slate figures for the
					' same depth and grade, 0.65 against 0.70 for 45 X 45. Row 4 again lies
					' between rows 2 and 3 in each column.
					TarukiHyo(0, 1) = "45 X 60"
					TarukiHyo(1, 1) = "0.87"
					TarukiHyo(2, 1) = "0.93"
					TarukiHyo(3, 1) = "0.97"
					TarukiHyo(4, 1) = "0.95"

					TarukiHyo(0, 2) = "45 X 75"
					TarukiHyo(1, 2) = "1.09"
					TarukiHyo(2, 2) = "1.17"
					TarukiHyo(3, 2) = "1.22"
					TarukiHyo(4, 2) = "1.19"

					TarukiHyo(0, 3) = "45 X 90"
					TarukiHyo(1, 3) = "1.30"
					TarukiHyo(2, 3) = "1.40"
					TarukiHyo(3, 3) = "1.46"
					TarukiHyo(4, 3) = "1.43"

					TarukiHyo(0, 4) = "45 X 105"
					TarukiHyo(1, 4) = "1.52"
					TarukiHyo(2, 4) = "1.63"
					TarukiHyo(3, 4) = "1.70"
					TarukiHyo(4, 4) = "1.67"

					' Row 3 of 45 X 120 here, 1.96, is under half of the 4.10 that this set gives
					' the same section and roofing in the standard region.
					TarukiHyo(0, 5) = "45 X 120"
					TarukiHyo(1, 5) = "1.74"
					TarukiHyo(2, 5) = "1.87"
					TarukiHyo(3, 5) = "1.96"
					TarukiHyo(4, 5) = "1.91"
				End If
			End If
		End If
	End Sub
#End Region

End Class
