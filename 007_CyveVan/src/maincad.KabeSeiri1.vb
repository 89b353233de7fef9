' Checks the newest CAD row, at index LineCount, against each earlier row with type 41, the
' current Kaisu value and the same kind code in column 12, looking for a line drawn over an
' existing one. Kind 1 compares rows whose column 2 agrees and kind 2 rows whose column 1 agrees.
' Kinds 3 and 4 compare slopes, then project endpoints onto the other line. All comparisons use
' the tolerance p. The first earlier row found to contain, lie within or share endpoints with the
' new row shows an error, and a partial overlap asks the user to confirm; either way the new row
' is then zeroed, LineCount drops by one and GamenSaihyoji redraws. If nothing matches, or the
' user answers No, the data is left unchanged.
Imports Microsoft.VisualBasic.FileIO
Imports System.Runtime.InteropServices

Partial Public Class maincad
    Inherits Form

#Region "壁芯まで延長_Kai1"
    ''' <summary>
    ''' Must run right after the new line has been stored at row LineCount, since that row is the
    ''' only one tested and the only one that can be removed.
    ''' </summary>
    Private Sub KabeSeiri1()

        Dim i As Integer

        ' Tolerance in the coordinate units of CadData, applied to every comparison. It is added
        ' to widen ranges in the containment tests and subtracted to require strictly interior
        ' points in the partial-overlap tests.
        Dim p As Integer = 1


        ' With fewer than two rows there is no earlier row to compare, so the method does nothing.
        If LineCount >= 2 Then


            '重複データ判定
            For i = 1 To LineCount - 1

                ' Only type-41 rows with the same column 8 value as Kaisu are candidates; any
                ' other row falls straight to nextif.
                If CadData(i, 0) = 41 And CadData(i, 8) = Kaisu Then
                    ' The kind codes must match, so lines of different kinds are never compared
                    ' with each other.
                    If CadData(i, 12) = CadData(LineCount, 12) Then
                        ' Kind 1: both lines share column 2 within ±p and are compared along the
                        ' range from column 1 to column 3.
                        If CadData(LineCount, 12) = 1 And CadData(LineCount, 2) >= CadData(i, 2) - p And CadData(LineCount, 2) <= CadData(i, 2) + p Then

                            ' The new line lies inside the existing one, ends widened by p.
                            ' Example: existing 0..500 at 100 and new 100..300 at 100.5 passes
                            ' (99..501), so the input is rejected.
                            If CadData(LineCount, 1) >= CadData(i, 1) - p And CadData(LineCount, 1) <= CadData(i, 3) + p _
                                And CadData(LineCount, 3) >= CadData(i, 1) - p And CadData(LineCount, 3) <= CadData(i, 3) + p Then
                                GoTo gokiseignn

                            End If

                            ' The reverse case: the existing line lies wholly inside the new one,
                            ' which is also rejected as a duplicate.
                            If CadData(i, 1) >= CadData(LineCount, 1) - p And CadData(i, 1) <= CadData(LineCount, 3) + p _
                                And CadData(i, 3) >= CadData(LineCount, 1) - p And CadData(i, 3) <= CadData(LineCount, 3) + p Then
                                GoTo gokiseignn

                            End If

                            ' The new start point lies strictly inside the existing line. Example:
                            ' existing 0..500 and new 400..700: 400 is within 1..499, so this is a
                            ' partial overlap.
                            If CadData(LineCount, 1) >= CadData(i, 1) + p And CadData(LineCount, 1) <= CadData(i, 3) - p Then
                                GoTo difuigokiseignn

                            End If

                            ' The same test for the new end point, which catches overlaps entered
                            ' from the other side.
                            If CadData(LineCount, 3) >= CadData(i, 1) + p And CadData(LineCount, 3) <= CadData(i, 3) - p Then
                                GoTo difuigokiseignn

                            End If


                        ElseIf CadData(LineCount, 12) = 2 And CadData(LineCount, 1) >= CadData(i, 1) - p And CadData(LineCount, 1) <= CadData(i, 1) + p Then

                            ' Kind 2 mirrors kind 1 with the axes swapped: column 1 must agree
                            ' within ±p, and ranges run from column 2 to column 4.
                            If CadData(LineCount, 2) >= CadData(i, 2) - p And CadData(LineCount, 2) <= CadData(i, 4) + p _
                                And CadData(LineCount, 4) >= CadData(i, 2) - p And CadData(LineCount, 4) <= CadData(i, 4) + p Then
                                GoTo gokiseignn

                            End If

                            If CadData(i, 2) >= CadData(LineCount, 2) - p And CadData(i, 2) <= CadData(LineCount, 4) + p _
                                And CadData(i, 4) >= CadData(LineCount, 2) - p And CadData(i, 4) <= CadData(LineCount, 4) + p Then
                                GoTo gokiseignn

                            End If

                            If CadData(LineCount, 2) >= CadData(i, 2) + p And CadData(LineCount, 2) <= CadData(i, 4) - p Then
                                GoTo difuigokiseignn

                            End If

                            If CadData(LineCount, 4) >= CadData(i, 2) + p And CadData(LineCount, 4) <= CadData(i, 4) - p Then
                                GoTo difuigokiseignn


                            End If

                        ElseIf CadData(LineCount, 12) = 3 Then

                            ' Late-bound Object slopes. Both lines are assumed to have different
                            ' column 1 and column 3 values, because those differences are the
                            ' divisors.
                            Dim isky As Object = 0
                            Dim isky1 As Object = 0

                            ' Slope of the new line, rise over run from its start point to its end
                            ' point.
                            isky = (CadData(LineCount, 4) - CadData(LineCount, 2)) / (CadData(LineCount, 3) - CadData(LineCount, 1))
                            isky1 = (CadData(i, 4) - CadData(i, 2)) / (CadData(i, 3) - CadData(i, 1))

                            ' Matching only continues when the two slopes differ by no more than
                            ' 0.1; otherwise this existing row is skipped.
                            If isky >= isky1 - 0.1 And isky <= isky1 + 0.1 _
                                Or isky <= isky1 - 0.1 And isky >= isky1 + 0.1 Then
                            Else
                                GoTo nextif

                            End If

                            ' Both new x values lie strictly inside the existing line's x range,
                            ' shrunk by p at each end.
                            If CadData(LineCount, 1) >= CadData(i, 1) + p And CadData(LineCount, 1) <= CadData(i, 3) - p _
                                And CadData(LineCount, 3) >= CadData(i, 1) + p And CadData(LineCount, 3) <= CadData(i, 3) - p Then


                                ' Each new endpoint must also sit within ±p of the existing line
                                ' at that x, using y = (x - x1) * slope + y1. Example: existing
                                ' (0,0)-(100,100) and new (20,20.5)-(80,80) gives 20.5 within
                                ' 20±1, so the input is rejected.
                                If CadData(LineCount, 2) >= (CadData(LineCount, 1) - CadData(i, 1)) * isky1 + CadData(i, 2) - p _
                                    And CadData(LineCount, 2) <= (CadData(LineCount, 1) - CadData(i, 1)) * isky1 + CadData(i, 2) + p _
                                    And CadData(LineCount, 4) >= (CadData(LineCount, 3) - CadData(i, 1)) * isky1 + CadData(i, 2) - p _
                                    And CadData(LineCount, 4) <= (CadData(LineCount, 3) - CadData(i, 1)) * isky1 + CadData(i, 2) + p Then
                                    GoTo gokiseignn

                                End If

                            End If

                            ' Reverse containment: both existing x values lie strictly inside the
                            ' new line's range, and the projection is anchored at the new start
                            ' point.
                            If CadData(i, 1) >= CadData(LineCount, 1) + p And CadData(i, 1) <= CadData(LineCount, 3) - p _
                                And CadData(i, 3) >= CadData(LineCount, 1) + p And CadData(i, 3) <= CadData(LineCount, 3) - p Then


                                If CadData(i, 2) >= (CadData(i, 1) - CadData(LineCount, 1)) * isky1 + CadData(LineCount, 2) - p _
                                                    And CadData(i, 2) <= (CadData(i, 1) - CadData(LineCount, 1)) * isky1 + CadData(LineCount, 2) + p _
                                                    And CadData(i, 4) >= (CadData(i, 3) - CadData(LineCount, 1)) * isky1 + CadData(LineCount, 2) - p _
                                                    And CadData(i, 4) <= (CadData(i, 3) - CadData(LineCount, 1)) * isky1 + CadData(LineCount, 2) + p Then
                                    GoTo gokiseignn

                                End If

                            End If


                            ' Partial overlap at the start point. AndAlso evaluates the projection
                            ' only once the x test has passed.
                            If (CadData(LineCount, 1) >= CadData(i, 1) + p And CadData(LineCount, 1) <= CadData(i, 3) - p) _
                                AndAlso (CadData(LineCount, 2) >= (CadData(LineCount, 1) - CadData(i, 1)) * isky1 + CadData(i, 2) - p _
                                And CadData(LineCount, 2) <= (CadData(LineCount, 1) - CadData(i, 1)) * isky1 + CadData(i, 2) + p) Then
                                GoTo difuigokiseignn

                            End If

                            ' Partial overlap at the end point, tested in the same way.
                            If (CadData(LineCount, 3) >= CadData(i, 1) + p And CadData(LineCount, 3) <= CadData(i, 3) - p) _
                                AndAlso (CadData(LineCount, 4) >= (CadData(LineCount, 3) - CadData(i, 1)) * isky1 + CadData(i, 2) - p _
                                And CadData(LineCount, 4) <= (CadData(LineCount, 3) - CadData(i, 1)) * isky1 + CadData(i, 2) + p) Then
                                GoTo difuigokiseignn

                            End If

                        ElseIf CadData(LineCount, 12) = 4 Then
                            ' Slopes for kind 4; which pair of endpoints serves as the anchor
                            ' depends on the direction of the existing line.
                            Dim isky3 As Object = 0
                            Dim isky4 As Object = 0
                            ' When the existing line runs toward larger column 1, the same tests as
                            ' kind 3 are used, anchored at each line's start point.
                            If CadData(i, 1) < CadData(i, 3) Then
                                isky3 = (CadData(LineCount, 4) - CadData(LineCount, 2)) / (CadData(LineCount, 3) - CadData(LineCount, 1))
                                isky4 = (CadData(i, 4) - CadData(i, 2)) / (CadData(i, 3) - CadData(i, 1))

                                If isky3 >= isky4 - 0.1 And isky3 <= isky4 + 0.1 _
                                         Or isky3 <= isky4 - 0.1 And isky3 >= isky4 + 0.1 Then


                                    If CadData(LineCount, 1) >= CadData(i, 1) + p And CadData(LineCount, 1) <= CadData(i, 3) - p _
                                        And CadData(LineCount, 3) >= CadData(i, 1) + p And CadData(LineCount, 3) <= CadData(i, 3) - p Then

                                        If CadData(LineCount, 2) >= (CadData(LineCount, 1) - CadData(i, 1)) * isky4 + CadData(i, 2) - p _
                                            And CadData(LineCount, 2) <= (CadData(LineCount, 1) - CadData(i, 1)) * isky4 + CadData(i, 2) + p _
                                            And CadData(LineCount, 4) >= (CadData(LineCount, 3) - CadData(i, 1)) * isky4 + CadData(i, 2) - p _
                                            And CadData(LineCount, 4) <= (CadData(LineCount, 3) - CadData(i, 1)) * isky4 + CadData(i, 2) + p Then
                                            GoTo gokiseignn

                                        End If

                                    End If


                                    ' Reverse containment is accepted whichever way the new line
                                    ' runs, since the second group swaps its column 1 and column 3
                                    ' bounds.
                                    If (CadData(i, 1) >= CadData(LineCount, 1) + p And CadData(i, 1) <= CadData(LineCount, 3) - p _
                                        And CadData(i, 3) >= CadData(LineCount, 1) + p And CadData(i, 3) <= CadData(LineCount, 3) - p) _
                                        Or (CadData(i, 1) >= CadData(LineCount, 3) + p And CadData(i, 1) <= CadData(LineCount, 1) - p _
                                        And CadData(i, 3) >= CadData(LineCount, 3) + p And CadData(i, 3) <= CadData(LineCount, 1) - p) Then

                                        If CadData(i, 2) >= (CadData(i, 1) - CadData(LineCount, 1)) * isky4 + CadData(LineCount, 2) - p _
                                                            And CadData(i, 2) <= (CadData(i, 1) - CadData(LineCount, 1)) * isky4 + CadData(LineCount, 2) + p _
                                                            And CadData(i, 4) >= (CadData(i, 3) - CadData(LineCount, 1)) * isky4 + CadData(LineCount, 2) - p _
                                                            And CadData(i, 4) <= (CadData(i, 3) - CadData(LineCount, 1)) * isky4 + CadData(LineCount, 2) + p Then
                                            GoTo gokiseignn

                                        End If

                                    End If


                                    If (CadData(LineCount, 1) >= CadData(i, 1) + p And CadData(LineCount, 1) <= CadData(i, 3) - p) _
                                        AndAlso (CadData(LineCount, 2) >= (CadData(LineCount, 1) - CadData(i, 1)) * isky4 + CadData(i, 2) - p _
                                        And CadData(LineCount, 2) <= (CadData(LineCount, 1) - CadData(i, 1)) * isky4 + CadData(i, 2) + p) Then
                                        GoTo difuigokiseignn
                                    End If

                                    If (CadData(LineCount, 3) >= CadData(i, 1) + p And CadData(LineCount, 3) <= CadData(i, 3) - p) _
                                        AndAlso (CadData(LineCount, 4) >= (CadData(LineCount, 3) - CadData(i, 1)) * isky4 + CadData(i, 2) - p _
                                        And CadData(LineCount, 4) <= (CadData(LineCount, 3) - CadData(i, 1)) * isky4 + CadData(i, 2) + p) Then
                                        GoTo difuigokiseignn
                                    End If

                                End If
                            Else
                                ' The existing line runs toward smaller column 1 values. The
                                ' differences are taken end minus start, and projections are
                                ' anchored at its end point (columns 3 and 4).
                                isky3 = (CadData(LineCount, 2) - CadData(LineCount, 4)) / (CadData(LineCount, 1) - CadData(LineCount, 3))
                                isky4 = (CadData(i, 2) - CadData(i, 4)) / (CadData(i, 1) - CadData(i, 3))

                                ' The same ±0.1 slope match applies; if it fails, this branch does
                                ' nothing and control reaches the jump to nextif.
                                If isky3 >= isky4 - 0.1 And isky3 <= isky4 + 0.1 _
                                         Or isky3 <= isky4 - 0.1 And isky3 >= isky4 + 0.1 Then


                                    ' Both new x values lie strictly between the existing end and
                                    ' start x, which gives a reversed range.
                                    If CadData(LineCount, 3) >= CadData(i, 3) + p And CadData(LineCount, 3) <= CadData(i, 1) - p _
                                        And CadData(LineCount, 1) >= CadData(i, 3) + p And CadData(LineCount, 1) <= CadData(i, 1) - p Then

                                        If CadData(LineCount, 4) >= (CadData(LineCount, 3) - CadData(i, 3)) * isky4 + CadData(i, 4) - p _
                                            And CadData(LineCount, 4) <= (CadData(LineCount, 3) - CadData(i, 3)) * isky4 + CadData(i, 4) + p _
                                            And CadData(LineCount, 2) >= (CadData(LineCount, 1) - CadData(i, 3)) * isky4 + CadData(i, 4) - p _
                                            And CadData(LineCount, 2) <= (CadData(LineCount, 1) - CadData(i, 3)) * isky4 + CadData(i, 4) + p Then
                                            GoTo gokiseignn

                                        End If

                                    End If


                                    ' Existing inside new in either orientation of the new line,
                                    ' with projections anchored at the new line's end point.
                                    If (CadData(i, 3) >= CadData(LineCount, 3) + p And CadData(i, 3) <= CadData(LineCount, 1) - p _
                                        And CadData(i, 1) >= CadData(LineCount, 3) + p And CadData(i, 1) <= CadData(LineCount, 1) - p) _
                                        Or (CadData(i, 3) >= CadData(LineCount, 1) + p And CadData(i, 3) <= CadData(LineCount, 3) - p _
                                        And CadData(i, 1) >= CadData(LineCount, 1) + p And CadData(i, 1) <= CadData(LineCount, 3) - p) Then

                                        If CadData(i, 4) >= (CadData(i, 3) - CadData(LineCount, 3)) * isky4 + CadData(LineCount, 4) - p _
                                                            And CadData(i, 4) <= (CadData(i, 3) - CadData(LineCount, 3)) * isky4 + CadData(LineCount, 4) + p _
                                                            And CadData(i, 2) >= (CadData(i, 1) - CadData(LineCount, 3)) * isky4 + CadData(LineCount, 4) - p _
                                                            And CadData(i, 2) <= (CadData(i, 1) - CadData(LineCount, 3)) * isky4 + CadData(LineCount, 4) + p Then
                                            GoTo gokiseignn

                                        End If

                                    End If


                                    ' Partial overlap at the new end point, measured against the
                                    ' reversed existing line.
                                    If (CadData(LineCount, 3) >= CadData(i, 3) + p And CadData(LineCount, 3) <= CadData(i, 1) - p) _
                                        AndAlso (CadData(LineCount, 4) >= (CadData(LineCount, 3) - CadData(i, 3)) * isky4 + CadData(i, 4) - p _
                                        And CadData(LineCount, 4) <= (CadData(LineCount, 3) - CadData(i, 3)) * isky4 + CadData(i, 4) + p) Then
                                        GoTo difuigokiseignn
                                    End If

                                    ' Partial overlap at the new start point.
                                    If (CadData(LineCount, 1) >= CadData(i, 3) + p And CadData(LineCount, 1) <= CadData(i, 1) - p) _
                                        AndAlso (CadData(LineCount, 2) >= (CadData(LineCount, 1) - CadData(i, 3)) * isky4 + CadData(i, 4) - p _
                                        And CadData(LineCount, 2) <= (CadData(LineCount, 1) - CadData(i, 3)) * isky4 + CadData(i, 4) + p) Then
                                        GoTo difuigokiseignn
                                    End If

                                End If

                            End If

                        Else
                            ' Kind codes other than 1 to 4 are never checked for overlap.
                            GoTo nextif
                        End If

                        ' No test matched for this row, so the loop moves to the next earlier row.
                        GoTo nextif

' Reached on a partial overlap; the loop is left, so this row alone decides the outcome.
difuigokiseignn:


                        ' If both endpoints match the existing row within ±p, in the same order or
                        ' reversed, the line counts as a full duplicate and is rejected outright
                        ' instead of being offered for confirmation.
                        If CadData(LineCount, 1) >= CadData(i, 1) - p And CadData(LineCount, 1) <= CadData(i, 1) + p _
                       And CadData(LineCount, 2) >= CadData(i, 2) - p And CadData(LineCount, 2) <= CadData(i, 2) + p _
                       And CadData(LineCount, 3) >= CadData(i, 3) - p And CadData(LineCount, 3) <= CadData(i, 3) + p _
                       And CadData(LineCount, 4) >= CadData(i, 4) - p And CadData(LineCount, 4) <= CadData(i, 4) + p Then
                            GoTo gokiseignn
                        ElseIf CadData(LineCount, 1) >= CadData(i, 3) - p And CadData(LineCount, 1) <= CadData(i, 3) + p _
                       And CadData(LineCount, 2) >= CadData(i, 4) - p And CadData(LineCount, 2) <= CadData(i, 4) + p _
                       And CadData(LineCount, 3) >= CadData(i, 1) - p And CadData(LineCount, 3) <= CadData(i, 1) + p _
                       And CadData(LineCount, 4) >= CadData(i, 2) - p And CadData(LineCount, 4) <= CadData(i, 2) + p Then
                            GoTo gokiseignn
                        Else
                            ' A true partial overlap goes to the confirmation prompt.
                            GoTo 2

                        End If
                    End If

                End If
' Label inside the loop, so jumping here continues with the next i.
nextif:
            Next i
            ' The loop finished with no overlap, so the new row is kept and nothing is redrawn.
            GoTo 4
2:
            ' The default button is No. Answering No exits and keeps the overlapping new row;
            ' answering Yes removes it.
            If MessageBox.Show("既準耐力壁と重複するので、無視しますが、" & vbCr & vbCr + "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then Exit Sub
            GoTo 3
' Reached on containment or an endpoint match; after the message, control falls through into the
' removal code at label 3.
gokiseignn:
            MessageBox.Show("既に準耐力壁があり、不適な入力です。" & vbCr & vbCr + "無視します。", "入力不適", MessageBoxButtons.OK, MessageBoxIcon.Error)

3:          'CADデータ格納
            ' Clears all 16 columns of the new row, reusing i, which is no longer needed by the
            ' search loop.
            For i = 0 To 15
                CadData(LineCount, i) = 0


            Next i
            ' Shrinks the row count so the cleared row is no longer treated as data.
            LineCount = LineCount - 1

            ' Redraws the screen without the discarded line.
            GamenSaihyoji()
4:
        End If
    End Sub

#End Region

End Class
