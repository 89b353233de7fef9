' Tests whether any row of CadData on the current floor Kaisu, of kind 2, 21, 5 or 51, has its X
' value inside the quadrilateral VWxx1..VWyy4 at that row's Y. For each row it crosses a long
' horizontal line at CadData(k, 2) with the four outline edges, keeps the first two crossings, and
' compares CadData(k, 1) against them with the JuhukuGosa margin. On a hit it sets the shared flag
' YukaJuhukuUMU to True and stops. It never clears that flag, so an earlier True survives. The
' shared arrays aaaX/aaaY are overwritten, and slot 5 holds each crossing.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class maincad
	Inherits System.Windows.Forms.Form
	
	'======================================================================
	'     床・懐付リース材共通処理
	'======================================================================

	'-------------------------------------------------------------------------------
	' 床・懐付リース材チェック
	'-------------------------------------------------------------------------------
	Private Sub YukaJuhukuCHK6()
		Dim k As Integer
		Dim s As Integer
		Dim KabeX(1) As Double
		Dim KabeY(1) As Double
		Dim cnt As Integer
		Dim xs As Double
		Dim ys As Double
        Dim yyLx As Double
        Dim yyLy As Double
        Dim KarHosei As Double
		Dim max1, min1 As Integer
        Dim xa, xb, xc, ya, yb As Double
        Dim xa1, xb1, ya1, yb1, yc As Double
		Dim sx1, sy1, sx2, sy2 As Double
		Dim d As Double

        ' Tolerance for treating two lines as parallel: a determinant below it means there is no
        ' single crossing.
        KarHosei = 0.000001
		If JuhukuYukaSeiri = 41 Or JuhukuYukaSeiri = 30 Then Exit Sub
        If JuhukuYukaSeiri = 0 And (WorkStyle = 3 Or (WorkStyle = 35 And SutiNyurokuData(16) = 0 And SutiNyurokuData(17) = 0)) Then
            Exit Sub
        End If
        If JuhukuYukaSeiri = 0 And (WorkStyle = 7 Or (WorkStyle = 35 And SutiNyurokuData(16) > 0)) Then Exit Sub
        ' Fewer than two corners in total means there is nothing to test, so the flag is left
        ' untouched.
        If Kaku4Count + Kaku3Count < 2 Then Exit Sub
		w = Int(main_bord.Width / scaleFactor)		'外形枠の画面幅さｽ
		min1 =-100000
		max1 =100000
        ' Index 4 repeats corner 1 so that edge cnt always runs from point cnt to cnt+1, which
        ' closes the outline.
        aaaX(0) = VWxx1
        aaaY(0) = VWyy1
        aaaX(1) = VWxx2
        aaaY(1) = VWyy2
        aaaX(2) = VWxx3
        aaaY(2) = VWyy3
        aaaX(3) = VWxx4
        aaaY(3) = VWyy4
        aaaX(4) = VWxx1
        aaaY(4) = VWyy1

		For k = 1 To LineCount
			If (CadData(k, 8) = Kaisu) And ((CadData(k, 0) = 2) Or (CadData(k, 0) = 21) Or (CadData(k, 0) = 5) Or (CadData(k, 0) = 51)) Then

                ' Once a kind 2 or 21 row carries the Kaku4Count number, scanning ends for all
                ' later rows.
                If JuhukuYukaSeiri = 0 And CadData(k, 8) = Kaisu And (CadData(k, 0) = 2 Or CadData(k, 0) = 21) And CadData(k, 9) = Kaku4Count Then Exit For   'ADD 2021/02/18 #1435
                ' The row whose number is JuhukuKobetuNo is skipped, but scanning goes on.
                If JuhukuYukaSeiri = 42 And CadData(k, 8) = Kaisu And (CadData(k, 0) = 2 Or CadData(k, 0) = 21) And CadData(k, 9) = JuhukuKobetuNo Then GoTo Jump_k_TATEGUDAKU
				' The test line spans X from -100000 to 100000 at the row's Y, so it crosses any
				' edge that lies within that range.
				xs = min1
                ys = CadData(k, 2)
				yyLx = max1
                yyLy = CadData(k, 2)
                xa = yyLx - xs
                ya = yyLy - ys
                xb = -ya
                yb = xa
                ' Line in implicit form: for Y = 50 this gives xb = 0, yb = 200000 and xc =
                ' -10000000.
                xc = xs * yyLy - yyLx * ys
                s = 0
                cnt = 0

                Do
                    sx1 = aaaX(cnt)
                    sy1 = aaaY(cnt)
                    sx2 = aaaX(cnt + 1)
                    sy2 = aaaY(cnt + 1)
                    xa1 = sx2 - sx1
                    ya1 = sy2 - sy1
                    xb1 = -ya1
                    yb1 = xa1
                    yc = sx1 * sy2 - sx2 * sy1
                    ' Cramer's rule determinant: against the vertical edge (100,0)-(100,100) with
                    ' Y = 50 it is 20000000, and it yields the crossing (100, 50).
                    d = xb * yb1 - xb1 * yb

                    If Math.Abs(d) < KarHosei Then GoTo jump_cnt_TATEGUDAKU
                    ' Coordinates are truncated toward zero to one decimal, so the range checks
                    ' below compare rounded values.
                    aaaX(5) = Fix((yb * yc - yb1 * xc) / d * 10) / 10
                    aaaY(5) = Fix((xb1 * xc - xb * yc) / d * 10) / 10

                    ' A crossing counts only if it lies within the edge's X and Y span; ascending
                    ' ranges include both ends, and descending ones exclude them.
                    If aaaX(cnt) = aaaX(cnt + 1) Then

                        If aaaY(cnt) <= aaaY(cnt + 1) And aaaY(cnt) <= aaaY(5) And aaaY(5) <= aaaY(cnt + 1) Then GoTo jump_cnt_OK
                        If aaaY(cnt) > aaaY(cnt + 1) And aaaY(cnt) > aaaY(5) And aaaY(5) > aaaY(cnt + 1) Then GoTo jump_cnt_OK

                    ElseIf aaaX(cnt) <= aaaX(cnt + 1) And aaaX(cnt) <= aaaX(5) And aaaX(5) <= aaaX(cnt + 1) Then

                        If aaaY(cnt) <= aaaY(cnt + 1) And aaaY(cnt) <= aaaY(5) And aaaY(5) <= aaaY(cnt + 1) Then GoTo jump_cnt_OK
                        If aaaY(cnt) > aaaY(cnt + 1) And aaaY(cnt) > aaaY(5) And aaaY(5) > aaaY(cnt + 1) Then GoTo jump_cnt_OK

                    ElseIf aaaX(cnt) > aaaX(cnt + 1) And aaaX(cnt) > aaaX(5) And aaaX(5) > aaaX(cnt + 1) Then
                        If aaaY(cnt) <= aaaY(cnt + 1) And aaaY(cnt) <= aaaY(5) And aaaY(5) <= aaaY(cnt + 1) Then GoTo jump_cnt_OK
                        If aaaY(cnt) > aaaY(cnt + 1) And aaaY(cnt) > aaaY(5) And aaaY(5) > aaaY(cnt + 1) Then GoTo jump_cnt_OK
                    Else
                        GoTo jump_cnt_TATEGUDAKU
                    End If
                    GoTo jump_cnt_TATEGUDAKU

jump_cnt_OK:
                    KabeX(s) = aaaX(5)
                    KabeY(s) = aaaY(5)
                    s = s + 1

                    ' With two crossings, the row's X must lie strictly between them by more than
                    ' JuhukuGosa on each side, in either order.
                    If s = 2 Then
                        If KabeX(0) < KabeX(1) Then
                            If CadData(k, 1) > KabeX(0) + JuhukuGosa And CadData(k, 1) < KabeX(1) - JuhukuGosa Then
                                YukaJuhukuUMU = True
                                GoTo kabe_ichi_check
                            End If
                        ElseIf CadData(k, 1) < KabeX(0) - JuhukuGosa And CadData(k, 1) > KabeX(1) + JuhukuGosa Then
                            YukaJuhukuUMU = True
                            GoTo kabe_ichi_check
                        End If
                        ' A third crossing is never examined: two crossings that don't bracket the
                        ' X move straight to the next row.
                        GoTo Jump_k_TATEGUDAKU
                    End If
jump_cnt_TATEGUDAKU:
                    cnt += 1
                Loop While cnt <= 4 - 1
Jump_k_TATEGUDAKU:
            End If
        Next k
' Reached only on a hit, which leaves the loop at once so later rows cannot change the result.
kabe_ichi_check:
    End Sub

End Class
