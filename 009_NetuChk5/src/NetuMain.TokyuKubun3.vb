Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class NetuMain
    Inherits System.Windows.Forms.Form

    '*** PRIVATE SUBルーチン *************************************************************************************************
    Private Sub TokyuKubun3()
        'タンネットの最大出力　初期化
        DannetuT(0, 6) = ""
        ' Together with the row 0 line above, this blanks column 6 in all seven rows before any
        ' branch runs. No branch below writes a value into column 6, so after this method column 6
        ' always holds "" whatever Kimitu and Chiiki are.
        DannetuT(1, 6) = ""
        ' Every index in this method runs from 0 to 6 on both axes, so DannetuT must be at least 7
        ' by 7 or the first write past its bounds throws IndexOutOfRangeException. Kimitu and
        ' Chiiki are read from the form's own state, not passed in. They must therefore hold the
        ' wanted values before this routine is called.
        DannetuT(2, 6) = ""
        DannetuT(3, 6) = ""
        DannetuT(4, 6) = ""
        DannetuT(5, 6) = ""
        DannetuT(6, 6) = ""
        ' Kimitu picks the value set (1 or 2) and Chiiki the region (1 to 6). Columns 0 to 5 are
        ' south, southeast, southwest, east, west and horizontal, in that order. Row 0 holds a
        ' one-decimal value and rows 1 to 6 hold whole numbers. For a Kimitu or Chiiki outside
        ' those ranges only column 6 is cleared, and every other cell keeps what an earlier call
        ' left in it.
        If Kimitu = 1 Then
            ' Under Kimitu 1, only this region fills all six orientation columns with numbers. The
            ' other regions mark some orientations with "-".
            If Chiiki = 1 Then
                'タンネットの最大出力　曇と雪地域
                'タンネットの最大出力　南
                DannetuT(0, 0) = "4.3"
                ' Each branch for a Kimitu of 1 or 2 with a Chiiki of 1 to 6 writes all 42 cells
                ' of columns 0 to 5. The table afterwards therefore depends only on those two
                ' values and keeps nothing from a previous call. A branch that skipped a cell
                ' would leave that cell holding whatever the last selection put there, so a new
                ' branch or column must keep the full overwrite.
                DannetuT(1, 0) = "225"
                DannetuT(2, 0) = "215"
                DannetuT(3, 0) = "195"
                DannetuT(4, 0) = "175"
                DannetuT(5, 0) = "150"
                ' Down every numeric column in this method, the values from row 1 to row 6 never
                ' rise. Here south runs 225, 215, 195, 175, 150, 125, so the steps are 10, 20, 20,
                ' 25, 25. Row 1 always holds the column's largest whole number and row 6 its
                ' smallest.
                DannetuT(6, 0) = "125"
                'タンネットの最大出力　南東
                DannetuT(0, 1) = "2.4"
                ' In this region south-east and east both start at 2.4, and all seven of their
                ' cells match: 2.4, then 125, 120, 110, 100, 85, 70. Editing one of the two
                ' columns without the other ends that match.
                DannetuT(1, 1) = "125"
                DannetuT(2, 1) = "120"
                DannetuT(3, 1) = "110"
                DannetuT(4, 1) = "100"
                DannetuT(5, 1) = "85"
                DannetuT(6, 1) = "70"
                'タンネットの最大出力　南西
                DannetuT(0, 2) = "3.7"
                ' Row 0 ranks the columns the same way row 1 does. South 4.3 is above southwest
                ' 3.7, which is above south-east and east at 2.4, then west 2.1 and horizontal
                ' 0.6. Row 1 gives 225, 195, 125, 125, 110, 35 in the same order.
                DannetuT(1, 2) = "195"
                DannetuT(2, 2) = "185"
                DannetuT(3, 2) = "170"
                DannetuT(4, 2) = "150"
                DannetuT(5, 2) = "130"
                DannetuT(6, 2) = "105"
                'タンネットの最大出力　東
                DannetuT(0, 3) = "2.4"
                DannetuT(1, 3) = "125"
                DannetuT(2, 3) = "120"
                DannetuT(3, 3) = "110"
                DannetuT(4, 3) = "100"
                DannetuT(5, 3) = "85"
                DannetuT(6, 3) = "70"
                'タンネットの最大出力　西
                DannetuT(0, 4) = "2.1"
                DannetuT(1, 4) = "110"
                DannetuT(2, 4) = "105"
                DannetuT(3, 4) = "95"
                DannetuT(4, 4) = "85"
                DannetuT(5, 4) = "75"
                DannetuT(6, 4) = "60"
                'タンネットの最大出力　水平面
                DannetuT(0, 5) = "0.6"
                ' Horizontal is the lowest column here. It moves in steps of 5, so rows 2 and 3
                ' both hold 30 and rows 4 and 5 both hold 25.
                DannetuT(1, 5) = "35"
                DannetuT(2, 5) = "30"
                DannetuT(3, 5) = "30"
                DannetuT(4, 5) = "25"
                DannetuT(5, 5) = "25"
                DannetuT(6, 5) = "20"
            ElseIf Chiiki = 2 Then
                'タンネットの最大出力　雨と風地域
                'タンネットの最大出力　南
                DannetuT(0, 0) = "1.7"
                ' Under Kimitu 1, Chiiki 2 and Chiiki 3 differ only in the south column: 1.7 with
                ' 90 down to 50 here, against 1.2 with 65 down to 35 there. Columns 1 to 5 are the
                ' same literals in both branches. An edit to one of those columns in either branch
                ' leaves the two regions no longer alike.
                DannetuT(1, 0) = "90"
                DannetuT(2, 0) = "85"
                DannetuT(3, 0) = "80"
                DannetuT(4, 0) = "70"
                DannetuT(5, 0) = "60"
                DannetuT(6, 0) = "50"
                'タンネットの最大出力　南東
                DannetuT(0, 1) = "0.9"
                DannetuT(1, 1) = "50"
                DannetuT(2, 1) = "45"
                DannetuT(3, 1) = "45"
                DannetuT(4, 1) = "40"
                DannetuT(5, 1) = "35"
                DannetuT(6, 1) = "30"
                'タンネットの最大出力　南西
                DannetuT(0, 2) = "1.8"
                DannetuT(1, 2) = "95"
                DannetuT(2, 2) = "90"
                DannetuT(3, 2) = "85"
                DannetuT(4, 2) = "75"
                DannetuT(5, 2) = "65"
                DannetuT(6, 2) = "55"
                'タンネットの最大出力　東
                DannetuT(0, 3) = "1.0"
                ' Row 0 is written as "1.0", not "1". Because the table holds strings, the
                ' trailing zero stays as written. Parsing it to a number and formatting it back
                ' would give "1".
                DannetuT(1, 3) = "55"
                DannetuT(2, 3) = "50"
                DannetuT(3, 3) = "45"
                DannetuT(4, 3) = "40"
                DannetuT(5, 3) = "35"
                DannetuT(6, 3) = "30"
                'タンネットの最大出力　西
                DannetuT(0, 4) = "0.1"
                ' West here has the lowest numeric row 0 in the method, 0.1. Its rows run 10, 10,
                ' 5, 5, 5, 5. The only 5s anywhere in the table come from this column and its
                ' identical copy under Chiiki 3.
                DannetuT(1, 4) = "10"
                DannetuT(2, 4) = "10"
                DannetuT(3, 4) = "5"
                DannetuT(4, 4) = "5"
                DannetuT(5, 4) = "5"
                DannetuT(6, 4) = "5"
                'タンネットの最大出力　水平面
                DannetuT(0, 5) = "-"
                ' A "-" marks an orientation that has no value in this region. For valid Kimitu
                ' and Chiiki, "" appears only in column 6 and across the whole table for Kimitu 2
                ' with Chiiki 1. Code reading DannetuT can therefore meet three kinds of cell: a
                ' number as text, "-" or "".
                DannetuT(1, 5) = "-"
                DannetuT(2, 5) = "-"
                DannetuT(3, 5) = "-"
                DannetuT(4, 5) = "-"
                DannetuT(5, 5) = "-"
                DannetuT(6, 5) = "-"
            ElseIf Chiiki = 3 Then
                'タンネットの最大出力　太平洋側北部
                'タンネットの最大出力　南
                DannetuT(0, 0) = "1.2"
                ' For Chiiki 3 to 6 under Kimitu 1, the south column is the same seven literals:
                ' 1.2, then 65, 60, 55, 50, 45, 35. Only Chiiki 1 and 2 give south a different
                ' set.
                DannetuT(1, 0) = "65"
                DannetuT(2, 0) = "60"
                DannetuT(3, 0) = "55"
                DannetuT(4, 0) = "50"
                DannetuT(5, 0) = "45"
                DannetuT(6, 0) = "35"
                'タンネットの最大出力　南東
                DannetuT(0, 1) = "0.9"
                DannetuT(1, 1) = "50"
                DannetuT(2, 1) = "45"
                DannetuT(3, 1) = "45"
                DannetuT(4, 1) = "40"
                DannetuT(5, 1) = "35"
                DannetuT(6, 1) = "30"
                'タンネットの最大出力　南西
                DannetuT(0, 2) = "1.8"
                DannetuT(1, 2) = "95"
                DannetuT(2, 2) = "90"
                DannetuT(3, 2) = "85"
                DannetuT(4, 2) = "75"
                DannetuT(5, 2) = "65"
                DannetuT(6, 2) = "55"
                'タンネットの最大出力　東
                DannetuT(0, 3) = "1.0"
                DannetuT(1, 3) = "55"
                DannetuT(2, 3) = "50"
                DannetuT(3, 3) = "45"
                DannetuT(4, 3) = "40"
                DannetuT(5, 3) = "35"
                DannetuT(6, 3) = "30"
                'タンネットの最大出力　西
                DannetuT(0, 4) = "0.1"
                DannetuT(1, 4) = "10"
                DannetuT(2, 4) = "10"
                DannetuT(3, 4) = "5"
                DannetuT(4, 4) = "5"
                DannetuT(5, 4) = "5"
                DannetuT(6, 4) = "5"
                'タンネットの最大出力　水平面
                DannetuT(0, 5) = "-"
                DannetuT(1, 5) = "-"
                DannetuT(2, 5) = "-"
                DannetuT(3, 5) = "-"
                DannetuT(4, 5) = "-"
                DannetuT(5, 5) = "-"
                DannetuT(6, 5) = "-"
            ElseIf Chiiki = 4 Then
                'タンネットの最大出力　太平洋側南部（聖域）
                'タンネットの最大出力　南
                DannetuT(0, 0) = "1.2"
                DannetuT(1, 0) = "65"
                DannetuT(2, 0) = "60"
                DannetuT(3, 0) = "55"
                DannetuT(4, 0) = "50"
                DannetuT(5, 0) = "45"
                DannetuT(6, 0) = "35"
                'タンネットの最大出力　南東
                DannetuT(0, 1) = "0.8"
                ' Under Kimitu 1, the number of orientations holding numbers for Chiiki 1 to 6 is
                ' 6, 5, 5, 4, 4 and 1. Chiiki 4 and 5 put "-" in west and horizontal, and Chiiki 6
                ' keeps only south.
                DannetuT(1, 1) = "45"
                DannetuT(2, 1) = "40"
                DannetuT(3, 1) = "40"
                DannetuT(4, 1) = "35"
                DannetuT(5, 1) = "30"
                DannetuT(6, 1) = "25"
                'タンネットの最大出力　南西
                DannetuT(0, 2) = "1.0"
                DannetuT(1, 2) = "55"
                DannetuT(2, 2) = "50"
                DannetuT(3, 2) = "45"
                DannetuT(4, 2) = "40"
                DannetuT(5, 2) = "35"
                DannetuT(6, 2) = "30"
                'タンネットの最大出力　東
                DannetuT(0, 3) = "0.5"
                ' This east column (0.5, then 30, 25, 25, 20, 20, 15) reappears unchanged in two
                ' places. It is the south-east column of Chiiki 5 under Kimitu 1 and the east
                ' column of Chiiki 5 under Kimitu 2.
                DannetuT(1, 3) = "30"
                DannetuT(2, 3) = "25"
                DannetuT(3, 3) = "25"
                DannetuT(4, 3) = "20"
                DannetuT(5, 3) = "20"
                DannetuT(6, 3) = "15"
                'タンネットの最大出力　西
                DannetuT(0, 4) = "-"
                DannetuT(1, 4) = "-"
                DannetuT(2, 4) = "-"
                DannetuT(3, 4) = "-"
                DannetuT(4, 4) = "-"
                DannetuT(5, 4) = "-"
                DannetuT(6, 4) = "-"
                'タンネットの最大出力　水平面
                DannetuT(0, 5) = "-"
                DannetuT(1, 5) = "-"
                DannetuT(2, 5) = "-"
                DannetuT(3, 5) = "-"
                DannetuT(4, 5) = "-"
                DannetuT(5, 5) = "-"
                DannetuT(6, 5) = "-"
            ElseIf Chiiki = 5 Then
                'タンネットの最大出力　日本海側中部
                'タンネットの最大出力　南
                DannetuT(0, 0) = "1.2"
                DannetuT(1, 0) = "65"
                DannetuT(2, 0) = "60"
                DannetuT(3, 0) = "55"
                DannetuT(4, 0) = "50"
                DannetuT(5, 0) = "45"
                DannetuT(6, 0) = "35"
                'タンネットの最大出力　南東
                DannetuT(0, 1) = "0.5"
                DannetuT(1, 1) = "30"
                DannetuT(2, 1) = "25"
                DannetuT(3, 1) = "25"
                DannetuT(4, 1) = "20"
                DannetuT(5, 1) = "20"
                DannetuT(6, 1) = "15"
                'タンネットの最大出力　南西
                DannetuT(0, 2) = "0.7"
                ' This southwest column (0.7, then 40, 35, 35, 30, 25, 20) is the same set that
                ' Kimitu 2 uses for south-east in Chiiki 5.
                DannetuT(1, 2) = "40"
                DannetuT(2, 2) = "35"
                DannetuT(3, 2) = "35"
                DannetuT(4, 2) = "30"
                DannetuT(5, 2) = "25"
                DannetuT(6, 2) = "20"
                'タンネットの最大出力　東
                DannetuT(0, 3) = "0.3"
                ' East here stays at 15 for rows 2 to 5, between 20 in row 1 and 10 in row 6. Four
                ' rows in this column therefore cannot be told apart by its value.
                DannetuT(1, 3) = "20"
                DannetuT(2, 3) = "15"
                DannetuT(3, 3) = "15"
                DannetuT(4, 3) = "15"
                DannetuT(5, 3) = "15"
                DannetuT(6, 3) = "10"
                'タンネットの最大出力　西
                DannetuT(0, 4) = "-"
                DannetuT(1, 4) = "-"
                DannetuT(2, 4) = "-"
                DannetuT(3, 4) = "-"
                DannetuT(4, 4) = "-"
                DannetuT(5, 4) = "-"
                DannetuT(6, 4) = "-"
                'タンネットの最大出力　水平面
                DannetuT(0, 5) = "-"
                DannetuT(1, 5) = "-"
                DannetuT(2, 5) = "-"
                DannetuT(3, 5) = "-"
                DannetuT(4, 5) = "-"
                DannetuT(5, 5) = "-"
                DannetuT(6, 5) = "-"
            ElseIf Chiiki = 6 Then
                'タンネットの最大出力　日本海側北部
                'タンネットの最大出力　南
                DannetuT(0, 0) = "1.2"
                DannetuT(1, 0) = "65"
                DannetuT(2, 0) = "60"
                DannetuT(3, 0) = "55"
                DannetuT(4, 0) = "50"
                DannetuT(5, 0) = "45"
                DannetuT(6, 0) = "35"
                'タンネットの最大出力　南東
                DannetuT(0, 1) = "-"
                DannetuT(1, 1) = "-"
                DannetuT(2, 1) = "-"
                DannetuT(3, 1) = "-"
                DannetuT(4, 1) = "-"
                DannetuT(5, 1) = "-"
                DannetuT(6, 1) = "-"
                'タンネットの最大出力　南西
                DannetuT(0, 2) = "-"
                DannetuT(1, 2) = "-"
                DannetuT(2, 2) = "-"
                DannetuT(3, 2) = "-"
                DannetuT(4, 2) = "-"
                DannetuT(5, 2) = "-"
                DannetuT(6, 2) = "-"
                'タンネットの最大出力　東
                DannetuT(0, 3) = "-"
                DannetuT(1, 3) = "-"
                DannetuT(2, 3) = "-"
                DannetuT(3, 3) = "-"
                DannetuT(4, 3) = "-"
                DannetuT(5, 3) = "-"
                DannetuT(6, 3) = "-"
                'タンネットの最大出力　西
                DannetuT(0, 4) = "-"
                DannetuT(1, 4) = "-"
                DannetuT(2, 4) = "-"
                DannetuT(3, 4) = "-"
                DannetuT(4, 4) = "-"
                DannetuT(5, 4) = "-"
                DannetuT(6, 4) = "-"
                'タンネットの最大出力　水平面
                DannetuT(0, 5) = "-"
                DannetuT(1, 5) = "-"
                DannetuT(2, 5) = "-"
                DannetuT(3, 5) = "-"
                DannetuT(4, 5) = "-"
                DannetuT(5, 5) = "-"
                DannetuT(6, 5) = "-"
            End If
        ElseIf Kimitu = 2 Then
            ' Kimitu 2 with Chiiki 1 writes no values at all. The nested loops set every cell of
            ' rows 0 to 6 and columns 0 to 6 to "", so no "-" marker appears here. Column 6,
            ' blanked at the top, is cleared a second time.
            If Chiiki = 1 Then
                ' i and ii exist only inside this branch and serve as the row and column counters.
                ' Both loops run 0 To 6 inclusive, giving 7 × 7 = 49 assignments.
                Dim i As Integer
                Dim ii As Integer
                'タンネットの最大出力　曇と雪地域で階数2-3階の時
                For i = 0 To 6
                    For ii = 0 To 6
                        DannetuT(i, ii) = ""
                    Next
                Next

            ElseIf Chiiki = 2 Then
                'タンネットの最大出力　雨と風地域
                'タンネットの最大出力　南
                DannetuT(0, 0) = "2.8"
                ' For Chiiki 2 to 6, row 0 under Kimitu 2 is higher than under Kimitu 1 wherever
                ' both sets hold a number. For example, south for Chiiki 2 is 2.8 with 150 down to
                ' 80 here, against 1.7 with 90 down to 50 under Kimitu 1.
                DannetuT(1, 0) = "150"
                DannetuT(2, 0) = "140"
                DannetuT(3, 0) = "130"
                DannetuT(4, 0) = "115"
                DannetuT(5, 0) = "100"
                DannetuT(6, 0) = "80"
                'タンネットの最大出力　南東
                DannetuT(0, 1) = "1.8"
                DannetuT(1, 1) = "95"
                DannetuT(2, 1) = "90"
                DannetuT(3, 1) = "85"
                DannetuT(4, 1) = "75"
                DannetuT(5, 1) = "65"
                DannetuT(6, 1) = "55"
                'タンネットの最大出力　南西
                DannetuT(0, 2) = "3.2"
                DannetuT(1, 2) = "170"
                DannetuT(2, 2) = "160"
                DannetuT(3, 2) = "145"
                DannetuT(4, 2) = "130"
                DannetuT(5, 2) = "110"
                DannetuT(6, 2) = "90"
                'タンネットの最大出力　東
                DannetuT(0, 3) = "1.8"
                DannetuT(1, 3) = "95"
                DannetuT(2, 3) = "90"
                DannetuT(3, 3) = "85"
                DannetuT(4, 3) = "75"
                DannetuT(5, 3) = "65"
                DannetuT(6, 3) = "55"
                'タンネットの最大出力　西
                DannetuT(0, 4) = "1.4"
                DannetuT(1, 4) = "75"
                DannetuT(2, 4) = "70"
                DannetuT(3, 4) = "65"
                DannetuT(4, 4) = "60"
                DannetuT(5, 4) = "50"
                DannetuT(6, 4) = "40"
                'タンネットの最大出力　水平面
                DannetuT(0, 5) = "0.3"
                ' Horizontal holds numbers here (0.3, then 20, 15, 15, 15, 15, 10), while Kimitu 1
                ' marks the same region's horizontal column with "-".
                DannetuT(1, 5) = "20"
                DannetuT(2, 5) = "15"
                DannetuT(3, 5) = "15"
                DannetuT(4, 5) = "15"
                DannetuT(5, 5) = "15"
                DannetuT(6, 5) = "10"
            ElseIf Chiiki = 3 Then
                'タンネットの最大出力　太平洋側北部
                'タンネットの最大出力　南
                DannetuT(0, 0) = "1.8"
                ' Under Kimitu 2, Chiiki 3 matches Chiiki 2 literal for literal in columns 1 to 5
                ' and differs only in south. South here is 1.8 with 95 down to 55, against 2.8
                ' with 150 down to 80 for Chiiki 2. This mirrors the Kimitu 1 pair of the same two
                ' regions.
                DannetuT(1, 0) = "95"
                DannetuT(2, 0) = "90"
                DannetuT(3, 0) = "85"
                DannetuT(4, 0) = "75"
                DannetuT(5, 0) = "65"
                DannetuT(6, 0) = "55"
                'タンネットの最大出力　南東
                DannetuT(0, 1) = "1.8"
                ' In this region south, south-east and east are three identical columns: 1.8, then
                ' 95, 90, 85, 75, 65, 55. The same seven strings also form the Kimitu 1 southwest
                ' column for Chiiki 2 and 3.
                DannetuT(1, 1) = "95"
                DannetuT(2, 1) = "90"
                DannetuT(3, 1) = "85"
                DannetuT(4, 1) = "75"
                DannetuT(5, 1) = "65"
                DannetuT(6, 1) = "55"
                'タンネットの最大出力　南西
                DannetuT(0, 2) = "3.2"
                DannetuT(1, 2) = "170"
                DannetuT(2, 2) = "160"
                DannetuT(3, 2) = "145"
                DannetuT(4, 2) = "130"
                DannetuT(5, 2) = "110"
                DannetuT(6, 2) = "90"
                'タンネットの最大出力　東
                DannetuT(0, 3) = "1.8"
                DannetuT(1, 3) = "95"
                DannetuT(2, 3) = "90"
                DannetuT(3, 3) = "85"
                DannetuT(4, 3) = "75"
                DannetuT(5, 3) = "65"
                DannetuT(6, 3) = "55"
                'タンネットの最大出力　西
                DannetuT(0, 4) = "1.4"
                DannetuT(1, 4) = "75"
                DannetuT(2, 4) = "70"
                DannetuT(3, 4) = "65"
                DannetuT(4, 4) = "60"
                DannetuT(5, 4) = "50"
                DannetuT(6, 4) = "40"
                'タンネットの最大出力　水平面
                DannetuT(0, 5) = "0.3"
                DannetuT(1, 5) = "20"
                DannetuT(2, 5) = "15"
                DannetuT(3, 5) = "15"
                DannetuT(4, 5) = "15"
                DannetuT(5, 5) = "15"
                DannetuT(6, 5) = "10"
            ElseIf Chiiki = 4 Then
                'タンネットの最大出力　太平洋側南部（聖域）
                'タンネットの最大出力　南
                DannetuT(0, 0) = "1.8"
                DannetuT(1, 0) = "95"
                DannetuT(2, 0) = "90"
                DannetuT(3, 0) = "85"
                DannetuT(4, 0) = "75"
                DannetuT(5, 0) = "65"
                DannetuT(6, 0) = "55"
                'タンネットの最大出力　南東
                DannetuT(0, 1) = "1.2"
                ' This south-east column (1.2, then 65, 60, 55, 50, 45, 35) equals the Kimitu 1
                ' south column of Chiiki 3 to 6.
                DannetuT(1, 1) = "65"
                DannetuT(2, 1) = "60"
                DannetuT(3, 1) = "55"
                DannetuT(4, 1) = "50"
                DannetuT(5, 1) = "45"
                DannetuT(6, 1) = "35"
                'タンネットの最大出力　南西
                DannetuT(0, 2) = "1.6"
                ' Southwest here falls from 85 to 45 in steps of 5, 5, 10, 10, 10. No other column
                ' in the method holds these seven values.
                DannetuT(1, 2) = "85"
                DannetuT(2, 2) = "80"
                DannetuT(3, 2) = "75"
                DannetuT(4, 2) = "65"
                DannetuT(5, 2) = "55"
                DannetuT(6, 2) = "45"
                'タンネットの最大出力　東
                DannetuT(0, 3) = "0.9"
                DannetuT(1, 3) = "50"
                DannetuT(2, 3) = "45"
                DannetuT(3, 3) = "45"
                DannetuT(4, 3) = "40"
                DannetuT(5, 3) = "35"
                DannetuT(6, 3) = "30"
                'タンネットの最大出力　西
                DannetuT(0, 4) = "-"
                ' For Chiiki 4, 5 and 6, both value sets put "-" in exactly the same columns. For
                ' Chiiki 2 and 3 they do not, because Kimitu 2 gives horizontal numbers there.
                DannetuT(1, 4) = "-"
                DannetuT(2, 4) = "-"
                DannetuT(3, 4) = "-"
                DannetuT(4, 4) = "-"
                DannetuT(5, 4) = "-"
                DannetuT(6, 4) = "-"
                'タンネットの最大出力　水平面
                DannetuT(0, 5) = "-"
                DannetuT(1, 5) = "-"
                DannetuT(2, 5) = "-"
                DannetuT(3, 5) = "-"
                DannetuT(4, 5) = "-"
                DannetuT(5, 5) = "-"
                DannetuT(6, 5) = "-"
            ElseIf Chiiki = 5 Then
                'タンネットの最大出力　日本海側中部
                'タンネットの最大出力　南
                DannetuT(0, 0) = "1.8"
                DannetuT(1, 0) = "95"
                DannetuT(2, 0) = "90"
                DannetuT(3, 0) = "85"
                DannetuT(4, 0) = "75"
                DannetuT(5, 0) = "65"
                DannetuT(6, 0) = "55"
                'タンネットの最大出力　南東
                DannetuT(0, 1) = "0.7"
                DannetuT(1, 1) = "40"
                DannetuT(2, 1) = "35"
                DannetuT(3, 1) = "35"
                DannetuT(4, 1) = "30"
                DannetuT(5, 1) = "25"
                DannetuT(6, 1) = "20"
                'タンネットの最大出力　南西
                DannetuT(0, 2) = "1.1"
                ' Southwest for Chiiki 5 falls by an even 5 per row: 60, 55, 50, 45, 40, 35. Row 0
                ' holds 1.1.
                DannetuT(1, 2) = "60"
                DannetuT(2, 2) = "55"
                DannetuT(3, 2) = "50"
                DannetuT(4, 2) = "45"
                DannetuT(5, 2) = "40"
                DannetuT(6, 2) = "35"
                'タンネットの最大出力　東
                DannetuT(0, 3) = "0.5"
                DannetuT(1, 3) = "30"
                DannetuT(2, 3) = "25"
                DannetuT(3, 3) = "25"
                DannetuT(4, 3) = "20"
                DannetuT(5, 3) = "20"
                DannetuT(6, 3) = "15"
                'タンネットの最大出力　西
                DannetuT(0, 4) = "-"
                DannetuT(1, 4) = "-"
                DannetuT(2, 4) = "-"
                DannetuT(3, 4) = "-"
                DannetuT(4, 4) = "-"
                DannetuT(5, 4) = "-"
                DannetuT(6, 4) = "-"
                'タンネットの最大出力　水平面
                DannetuT(0, 5) = "-"
                DannetuT(1, 5) = "-"
                DannetuT(2, 5) = "-"
                DannetuT(3, 5) = "-"
                DannetuT(4, 5) = "-"
                DannetuT(5, 5) = "-"
                DannetuT(6, 5) = "-"
            ElseIf Chiiki = 6 Then
                'タンネットの最大出力　日本海側北部
                'タンネットの最大出力　南
                DannetuT(0, 0) = "1.8"
                DannetuT(1, 0) = "95"
                DannetuT(2, 0) = "90"
                DannetuT(3, 0) = "85"
                DannetuT(4, 0) = "75"
                DannetuT(5, 0) = "65"
                DannetuT(6, 0) = "55"
                'タンネットの最大出力　南東
                DannetuT(0, 1) = "-"
                DannetuT(1, 1) = "-"
                DannetuT(2, 1) = "-"
                DannetuT(3, 1) = "-"
                DannetuT(4, 1) = "-"
                DannetuT(5, 1) = "-"
                DannetuT(6, 1) = "-"
                'タンネットの最大出力　南西
                DannetuT(0, 2) = "-"
                DannetuT(1, 2) = "-"
                DannetuT(2, 2) = "-"
                DannetuT(3, 2) = "-"
                DannetuT(4, 2) = "-"
                DannetuT(5, 2) = "-"
                DannetuT(6, 2) = "-"
                'タンネットの最大出力　東
                DannetuT(0, 3) = "-"
                DannetuT(1, 3) = "-"
                DannetuT(2, 3) = "-"
                DannetuT(3, 3) = "-"
                DannetuT(4, 3) = "-"
                DannetuT(5, 3) = "-"
                DannetuT(6, 3) = "-"
                'タンネットの最大出力　西
                DannetuT(0, 4) = "-"
                DannetuT(1, 4) = "-"
                DannetuT(2, 4) = "-"
                DannetuT(3, 4) = "-"
                DannetuT(4, 4) = "-"
                DannetuT(5, 4) = "-"
                DannetuT(6, 4) = "-"
                'タンネットの最大出力　水平面
                DannetuT(0, 5) = "-"
                DannetuT(1, 5) = "-"
                DannetuT(2, 5) = "-"
                DannetuT(3, 5) = "-"
                DannetuT(4, 5) = "-"
                DannetuT(5, 5) = "-"
                DannetuT(6, 5) = "-"
            End If
        End If
    End Sub
End Class
