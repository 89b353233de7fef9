Option Strict Off
Option Explicit On
Partial Public Class maincad
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "

    ''' <summary>
    ''' Clears wall rows that duplicate an earlier row of the same category and orientation, and
    ''' counts the cleared rows per category value 1, 2 or 3 in JuhukukabeMaisu1 to 3.
    ''' </summary>
    Private Sub KabeSeiri2()
        ' i is the row that may be cleared and J is an earlier row it is compared against. Row 0
        ' is never read as a line, since both loops stop at 1.
        Dim i, J As Integer
        ' w1 holds the slope of row i and w2 that of row J; w1 is used only to compare the two
        ' slopes, and every projection of a point onto the other line uses w2.
        Dim w1, w2 As Object
        Dim h As Integer
        ' h is the tolerance in coordinate units used in every comparison. Adding it widens the
        ' containment tests, while the endpoint tests subtract it so an end must lie at least h
        ' inside the other range. With h = 1, values 100 and 101 count as equal but 100 and 102 do
        ' not.
        h = 1
        ' The counters are reset before the early exit, so fewer than two lines leave them at
        ' zero.
        JuhukukabeMaisu1 = 0
        JuhukukabeMaisu2 = 0
        JuhukukabeMaisu3 = 0
        ' With fewer than two rows there is no pair to compare.
        If LineCount < 2 Then Exit Sub
        ' i runs downward and J only covers rows below i, so of two duplicates the one with the
        ' higher row number is cleared and the lower one kept. A row cleared here sits above every
        ' later i, so it is never used as J again in this call.
        For i = LineCount To 2 Step -1
            ' The first J that matches jumps to KABEKESHI and ends the search, so later J values
            ' are not checked for that i.
            For J = i - 1 To 1 Step -1
                ' Only rows whose column 0 is 4 take part, and a cleared row holds 0 there.
                If CadData(i, 0) = 4 And CadData(J, 0) = 4 And CadData(i, 8) = CadData(J, 8) AndAlso CadData(i, 12) = CadData(J, 12) Then

                    ' For value 1 in column 12, column 2 is the shared coordinate and columns 1
                    ' and 3 are the range; the two rows must agree in column 2 within h.
                    If CadData(i, 12) = 1 And CadData(i, 2) >= CadData(J, 2) - h And CadData(i, 2) <= CadData(J, 2) + h Then
                        ' First test: both ends of row i fall inside row J's range widened by h,
                        ' so i lies on J. The range is read with column 1 as the low end and
                        ' column 3 as the high end.
                        If CadData(i, 1) >= CadData(J, 1) - h And CadData(i, 1) <= CadData(J, 3) + h _
                        And CadData(i, 3) >= CadData(J, 1) - h And CadData(i, 3) <= CadData(J, 3) + h Then
                            GoTo KABEKESHI
                        ElseIf CadData(J, 1) >= CadData(i, 1) - h And CadData(J, 1) <= CadData(i, 3) + h _
                        And CadData(J, 3) >= CadData(i, 1) - h And CadData(J, 3) <= CadData(i, 3) + h Then
                            ' Reached when row J lies inside row i, the reverse of the first test.
                            GoTo KABEKESHI
                        ElseIf CadData(i, 1) >= CadData(J, 1) + h And CadData(i, 1) <= CadData(J, 3) - h Then
                            ' Reached on partial overlap, when the column 1 end of i lies at least
                            ' h inside J. With J from 0 to 100 and i from 50 to 150 the first two
                            ' tests fail and this one passes, because 50 is between 1 and 99; with
                            ' i from 100 to 200 no test passes, so lines that only touch at an end
                            ' are kept.
                            GoTo KABEKESHI
                        ElseIf CadData(i, 3) >= CadData(J, 1) + h And CadData(i, 3) <= CadData(J, 3) - h Then
                            ' Reached when the column 3 end of i lies at least h inside J's range.
                            GoTo KABEKESHI
                        End If

                    ElseIf CadData(i, 12) = 2 And CadData(i, 1) >= CadData(J, 1) - h And CadData(i, 1) <= CadData(J, 1) + h Then
                        ' These are the same checks as the branch above, with columns 2 and 4 as
                        ' the range and column 1 as the shared coordinate.
                        If CadData(i, 2) >= CadData(J, 2) - h And CadData(i, 2) <= CadData(J, 4) + h _
                        And CadData(i, 4) >= CadData(J, 2) - h And CadData(i, 4) <= CadData(J, 4) + h Then
                            GoTo KABEKESHI
                        ElseIf CadData(J, 2) >= CadData(i, 2) - h And CadData(J, 2) <= CadData(i, 4) + h _
                        And CadData(J, 4) >= CadData(i, 2) - h And CadData(J, 4) <= CadData(i, 4) + h Then
                            GoTo KABEKESHI
                        ElseIf CadData(i, 2) >= CadData(J, 2) + h And CadData(i, 2) <= CadData(J, 4) - h Then
                            ' As in the value 1 branch, with J from 0 to 100 in columns 2 and 4
                            ' and i from 50 to 150, this partial overlap test matches on 50.
                            GoTo KABEKESHI
                        ElseIf CadData(i, 4) >= CadData(J, 2) + h And CadData(i, 4) <= CadData(J, 4) - h Then
                            GoTo KABEKESHI
                        End If

                    ElseIf CadData(i, 12) = 3 Then
                        w1 = 0 : w2 = 0
                        '１行目が右上がり
                        w1 = (CadData(i, 4) - CadData(i, 2)) / (CadData(i, 3) - CadData(i, 1))
                        ' Slopes are rise over run, columns 4 minus 2 over columns 3 minus 1, and
                        ' the two count as parallel when they differ by at most 0.1; 0.5 and 0.55
                        ' pass, 0.5 and 0.7 do not.
                        w2 = (CadData(J, 4) - CadData(J, 2)) / (CadData(J, 3) - CadData(J, 1))
                        ' The tests below place row i's points on row J's line by starting at J's
                        ' column 1 and 2 point and moving along slope w2, then require the y value
                        ' to be within h. With J from (0,0) to (100,50), w2 is 0.5; i from (20,10)
                        ' to (60,30) has both x values between 1 and 99 and expected y values 10
                        ' and 30, so the first test matches.
                        If (w1 >= w2 - 0.1 And w1 <= w2 + 0.1) _
                        Or (w1 <= w2 - 0.1 And w1 >= w2 + 0.1) Then
                            '傾きは実質的に一緒であれば
                            If (CadData(i, 1) >= CadData(J, 1) + h And CadData(i, 1) <= CadData(J, 3) - h) _
                            And (CadData(i, 3) >= CadData(J, 1) + h And CadData(i, 3) <= CadData(J, 3) - h) _
                            AndAlso ((CadData(i, 2) >= (CadData(i, 1) - CadData(J, 1)) * w2 + CadData(J, 2) - h _
                            And CadData(i, 2) <= (CadData(i, 1) - CadData(J, 1)) * w2 + CadData(J, 2) + h) _
                            And (CadData(i, 4) >= (CadData(i, 3) - CadData(J, 1)) * w2 + CadData(J, 2) - h _
                            And CadData(i, 4) <= (CadData(i, 3) - CadData(J, 1)) * w2 + CadData(J, 2) + h)) Then
                                '左から線分Iから線分Jを見た場合
                                GoTo KABEKESHI
                            ElseIf (CadData(J, 1) >= CadData(i, 1) + h And CadData(J, 1) <= CadData(i, 3) - h) _
                            And (CadData(J, 3) >= CadData(i, 1) + h And CadData(J, 3) <= CadData(i, 3) - h) _
                            AndAlso ((CadData(J, 2) >= (CadData(J, 1) - CadData(i, 1)) * w2 + CadData(i, 2) - h _
                            And CadData(J, 2) <= (CadData(J, 1) - CadData(i, 1)) * w2 + CadData(i, 2) + h) _
                            And (CadData(J, 4) >= (CadData(J, 3) - CadData(i, 1)) * w2 + CadData(i, 2) - h _
                            And CadData(J, 4) <= (CadData(J, 3) - CadData(i, 1)) * w2 + CadData(i, 2) + h)) Then
                                ' Reached when row J lies inside row i, measured along slope w2
                                ' from row i's column 1 and 2 point.
                                GoTo KABEKESHI
                            ElseIf (CadData(i, 1) >= CadData(J, 1) + h And CadData(i, 1) <= CadData(J, 3) - h) _
                            AndAlso (CadData(i, 2) >= (CadData(i, 1) - CadData(J, 1)) * w2 + CadData(J, 2) - h _
                            And CadData(i, 2) <= (CadData(i, 1) - CadData(J, 1)) * w2 + CadData(J, 2) + h) Then
                                ' x1座標が間にはいっていれば
                                GoTo KABEKESHI
                            ElseIf (CadData(i, 3) >= CadData(J, 1) + h And CadData(i, 3) <= CadData(J, 3) - h) _
                            AndAlso (CadData(i, 4) >= (CadData(i, 3) - CadData(J, 1)) * w2 + CadData(J, 2) - h _
                            And CadData(i, 4) <= (CadData(i, 3) - CadData(J, 1)) * w2 + CadData(J, 2) + h) Then
                                ' x2座標が間にはいっていれば
                                GoTo KABEKESHI
                            End If
                        End If

                    ElseIf CadData(i, 12) = 4 Then
                        ' Pairs are compared only when both run the same way in x. A pair drawn in
                        ' opposite directions is never matched in this branch.
                        w1 = 0 : w2 = 0
                        '左下辺上　右下辺上　左上辺下　右上辺下
                        If CadData(i, 1) < CadData(i, 3) And CadData(J, 1) < CadData(J, 3) Then
                            '１行目が右上がり
                            w1 = (CadData(i, 4) - CadData(i, 2)) / (CadData(i, 3) - CadData(i, 1))
                            w2 = (CadData(J, 4) - CadData(J, 2)) / (CadData(J, 3) - CadData(J, 1))
                            ' The four tests below repeat those of the value 3 branch in the same
                            ' order, for rows stored left to right.
                            If (w1 >= w2 - 0.1 And w1 <= w2 + 0.1) _
                            Or (w1 <= w2 - 0.1 And w1 >= w2 + 0.1) Then
                                '傾きは実質的に一緒であれば
                                If (CadData(i, 1) >= CadData(J, 1) + h And CadData(i, 1) <= CadData(J, 3) - h) _
                                And (CadData(i, 3) >= CadData(J, 1) + h And CadData(i, 3) <= CadData(J, 3) - h) _
                                AndAlso ((CadData(i, 2) >= (CadData(i, 1) - CadData(J, 1)) * w2 + CadData(J, 2) - h _
                                And CadData(i, 2) <= (CadData(i, 1) - CadData(J, 1)) * w2 + CadData(J, 2) + h) _
                                And (CadData(i, 4) >= (CadData(i, 3) - CadData(J, 1)) * w2 + CadData(J, 2) - h _
                                And CadData(i, 4) <= (CadData(i, 3) - CadData(J, 1)) * w2 + CadData(J, 2) + h)) Then
                                    '左から線分Iから線分Jを見た場合
                                    GoTo KABEKESHI
                                ElseIf (CadData(J, 1) >= CadData(i, 1) + h And CadData(J, 1) <= CadData(i, 3) - h) _
                                And (CadData(J, 3) >= CadData(i, 1) + h And CadData(J, 3) <= CadData(i, 3) - h) _
                                AndAlso ((CadData(J, 2) >= (CadData(J, 1) - CadData(i, 1)) * w2 + CadData(i, 2) - h _
                                And CadData(J, 2) <= (CadData(J, 1) - CadData(i, 1)) * w2 + CadData(i, 2) + h) _
                                And (CadData(J, 4) >= (CadData(J, 3) - CadData(i, 1)) * w2 + CadData(i, 2) - h _
                                And CadData(J, 4) <= (CadData(J, 3) - CadData(i, 1)) * w2 + CadData(i, 2) + h)) Then
                                    GoTo KABEKESHI
                                ElseIf (CadData(i, 1) >= CadData(J, 1) + h And CadData(i, 1) <= CadData(J, 3) - h) _
                                AndAlso (CadData(i, 2) >= (CadData(i, 1) - CadData(J, 1)) * w2 + CadData(J, 2) - h _
                                And CadData(i, 2) <= (CadData(i, 1) - CadData(J, 1)) * w2 + CadData(J, 2) + h) Then
                                    ' x1座標が間にはいっていれば
                                    GoTo KABEKESHI
                                ElseIf (CadData(i, 3) >= CadData(J, 1) + h And CadData(i, 3) <= CadData(J, 3) - h) _
                                AndAlso (CadData(i, 4) >= (CadData(i, 3) - CadData(J, 1)) * w2 + CadData(J, 2) - h _
                                And CadData(i, 4) <= (CadData(i, 3) - CadData(J, 1)) * w2 + CadData(J, 2) + h) Then
                                    ' x2座標が間にはいっていれば
                                    GoTo KABEKESHI
                                End If
                            End If

                        ElseIf CadData(i, 1) > CadData(i, 3) And CadData(J, 1) > CadData(J, 3) Then
                            '右上がりでも右下がりでも観点を逆にしてこのチェックをする
                            w1 = (CadData(i, 2) - CadData(i, 4)) / (CadData(i, 1) - CadData(i, 3))
                            ' For lines stored right to left, column 3 is used as the left end and
                            ' column 4 as its y, so the same projection applies.
                            w2 = (CadData(J, 2) - CadData(J, 4)) / (CadData(J, 1) - CadData(J, 3))
                            ' For rows stored right to left the ranges run from column 3 up to
                            ' column 1. With J stored as (100,50) to (0,0), w2 is 50/100 = 0.5 and
                            ' the origin is (0,0); i stored as (60,30) to (20,10) has 20 and 60
                            ' between 1 and 99, and the expected y at 20 is 10, so the first test
                            ' matches.
                            If (w1 >= w2 - 0.1 And w1 <= w2 + 0.1) _
                            Or (w1 <= w2 - 0.1 And w1 >= w2 + 0.1) Then
                                '傾きは実質的に一緒であれば
                                If (CadData(i, 3) >= CadData(J, 3) + h And CadData(i, 3) <= CadData(J, 1) - h) _
                                And (CadData(i, 1) >= CadData(J, 3) + h And CadData(i, 1) <= CadData(J, 1) - h) _
                                AndAlso ((CadData(i, 4) >= (CadData(i, 3) - CadData(J, 3)) * w2 + CadData(J, 4) - h _
                                And CadData(i, 4) <= (CadData(i, 3) - CadData(J, 3)) * w2 + CadData(J, 4) + h) _
                                And (CadData(i, 2) >= (CadData(i, 1) - CadData(J, 3)) * w2 + CadData(J, 4) - h _
                                And CadData(i, 2) <= (CadData(i, 1) - CadData(J, 3)) * w2 + CadData(J, 4) + h)) Then
                                    '左から線分Iから線分Jを見た場合
                                    GoTo KABEKESHI
                                ElseIf (CadData(J, 3) >= CadData(i, 3) + h And CadData(J, 3) <= CadData(i, 1) - h) _
                                And (CadData(J, 1) >= CadData(i, 3) + h And CadData(J, 1) <= CadData(i, 1) - h) _
                                AndAlso ((CadData(J, 4) >= (CadData(J, 3) - CadData(i, 3)) * w2 + CadData(i, 4) - h _
                                And CadData(J, 4) <= (CadData(J, 3) - CadData(i, 3)) * w2 + CadData(i, 4) + h) _
                                And (CadData(J, 2) >= (CadData(J, 1) - CadData(i, 3)) * w2 + CadData(i, 4) - h _
                                And CadData(J, 2) <= (CadData(J, 1) - CadData(i, 3)) * w2 + CadData(i, 4) + h)) Then
                                    ' Reached when row J lies inside row i in the right to left
                                    ' reading.
                                    GoTo KABEKESHI
                                ElseIf (CadData(i, 3) >= CadData(J, 3) + h And CadData(i, 3) <= CadData(J, 1) - h) _
                                AndAlso (CadData(i, 4) >= (CadData(i, 3) - CadData(J, 3)) * w2 + CadData(J, 4) - h _
                                And CadData(i, 4) <= (CadData(i, 3) - CadData(J, 3)) * w2 + CadData(J, 4) + h) Then
                                    ' Reached when the column 3 end of row i lies inside J and on
                                    ' J's line within h.
                                    GoTo KABEKESHI
                                ElseIf (CadData(i, 1) >= CadData(J, 3) + h And CadData(i, 1) <= CadData(J, 1) - h) _
                                AndAlso (CadData(i, 2) >= (CadData(i, 1) - CadData(J, 3)) * w2 + CadData(J, 4) - h _
                                And CadData(i, 2) <= (CadData(i, 1) - CadData(J, 3)) * w2 + CadData(J, 4) + h) Then
                                    ' Reached when the column 1 end of row i lies inside J and on
                                    ' J's line within h.
                                    GoTo KABEKESHI
                                End If
                            End If
                        End If
                    End If
                End If
            Next J
            ' This is reached only when no J matched, and it skips the clearing.
            Continue For
' Every match jumps here with the current i, so a row is counted and cleared once, however many
' earlier rows it duplicates.
KABEKESHI:
            ' Category values other than 1 to 3 are cleared but not counted.
            If CadData(i, 8) = 1 Then JuhukukabeMaisu1 += 1
            If CadData(i, 8) = 2 Then JuhukukabeMaisu2 += 1
            If CadData(i, 8) = 3 Then JuhukukabeMaisu3 += 1
            ' All 16 columns are zeroed and the row is not removed, so LineCount and the row
            ' numbers of the other rows stay unchanged.
            For J = 0 To 15
                ' Zeroing column 0 also makes the row fail the value 4 test in any later call, so
                ' it is not compared again.
                CadData(i, J) = 0
            Next J
        Next i
    End Sub
#End Region
End Class
