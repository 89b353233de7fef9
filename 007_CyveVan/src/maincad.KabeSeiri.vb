Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "壁と辺の関係"
    ''' <summary>
    ''' KabeSeiri treats the last row of CadData, at index LineCount, as the line just entered. It
    ''' compares that row with earlier rows and drops it when it overlaps one of them. So it must
    ''' run after the new row is stored at LineCount and before another row is added. It reads
    ''' CadData, LineCount and Kaisu. When it removes the row, it changes CadData and LineCount and
    ''' calls GamenSaihyoji.
    ''' </summary>
    Private Sub KabeSeiri()
        Dim i As Integer
        Dim kaiten As Integer
        Dim Hantei As Integer '0:重複なし 1:一部重複 2:既に耐力壁がある
        Dim Tanbu As Boolean '端部の一致を確認するかどうか
        ' kaiten is the coordinate tolerance for every comparison. With kaiten = 1, a value of 199
        ' or 201 still matches 200.
        kaiten = 1
        ' Hantei starts at 0. If no earlier row matches, it stays 0, so no message is shown and
        ' the new row is kept.
        Hantei = 0

        ' A single line has nothing to compare with, so nothing is checked or removed.
        If LineCount >= 2 Then
            ' The loop stops at LineCount - 1, so the new row is never compared with itself. Rows
            ' are read from index 1, so row 0 never takes part.
            For i = 1 To LineCount - 1
                ' Tanbu is reset for each existing line, so a hit from an earlier row does not
                ' carry over.
                Tanbu = False
                ' Only earlier rows are filtered here. The new row's own columns 0 and 8 are not
                ' checked. An earlier row is a candidate only if its column 0 is 4 and its column
                ' 8 equals Kaisu.
                If CadData(i, 0) = 4 And CadData(i, 8) = Kaisu Then
                    ' Only lines with the same column 12 code are compared. That code picks the
                    ' test below.
                    If CadData(i, 12) = CadData(LineCount, 12) Then
                        ' Code 1 requires both lines to share column 2 within kaiten. Their
                        ' extents are then compared on columns 1 to 3, with column 1 taken as the
                        ' low end.
                        If CadData(LineCount, 12) = 1 And CadData(LineCount, 2) >= CadData(i, 2) - kaiten And CadData(LineCount, 2) <= CadData(i, 2) + kaiten Then '既入力データが単数で、CADのデータも入カ中が　単数
                            ' Widened bounds give full containment. With an existing line at
                            ' 100..500, a new line at 200..300 falls inside 99..501.
                            If CadData(LineCount, 1) >= CadData(i, 1) - kaiten And CadData(LineCount, 1) <= CadData(i, 3) + kaiten And
                            CadData(LineCount, 3) >= CadData(i, 1) - kaiten And CadData(LineCount, 3) <= CadData(i, 3) + kaiten Then
                                ' Hantei 2 means the new line lies wholly on the existing one.
                                ' Both of its ends fall in the existing range widened by kaiten.
                                Hantei = 2
                            ElseIf CadData(i, 1) >= CadData(LineCount, 1) - kaiten And CadData(i, 1) <= CadData(LineCount, 3) + kaiten And
                            CadData(i, 3) >= CadData(LineCount, 1) - kaiten And CadData(i, 3) <= CadData(LineCount, 3) + kaiten Then
                                ' Here the existing line lies wholly inside the new one. With an
                                ' existing line at 200..300 and a new line at 100..500, both 200
                                ' and 300 fall in 99..501, so a new line that covers an old one is
                                ' rejected too.
                                Hantei = 2
                            ElseIf CadData(LineCount, 1) >= CadData(i, 1) + kaiten And CadData(LineCount, 1) <= CadData(i, 3) - kaiten Then
                                ' The bounds here are narrowed by kaiten, not widened, so the
                                ' start point must be strictly inside. With an existing line at
                                ' 100..500 and a new line at 400..700, 400 lies in 101..499, so
                                ' Tanbu is set. A new line at 500..800 touches only at 500, which
                                ' is outside 101..499, so lines that meet end to end are allowed.
                                Tanbu = True
                            ElseIf CadData(LineCount, 3) >= CadData(i, 1) + kaiten And CadData(LineCount, 3) <= CadData(i, 3) - kaiten Then
                                ' This is the same strict-interior test as above, applied to the
                                ' new line's other end at column 3. A new line at 0..200 over an
                                ' existing line at 100..500 sets Tanbu because 200 lies in
                                ' 101..499.
                                Tanbu = True
                            End If

                        ElseIf CadData(LineCount, 12) = 2 And CadData(LineCount, 1) >= CadData(i, 1) - kaiten And CadData(LineCount, 1) <= CadData(i, 1) + kaiten Then
                            ' Code 2 mirrors code 1 with the axes swapped. Column 1 must match
                            ' within kaiten, and the extents are compared on columns 2 and 4, with
                            ' column 2 taken as the low end.
                            If CadData(LineCount, 2) >= CadData(i, 2) - kaiten And CadData(LineCount, 2) <= CadData(i, 4) + kaiten And
                            CadData(LineCount, 4) >= CadData(i, 2) - kaiten And CadData(LineCount, 4) <= CadData(i, 4) + kaiten Then
                                ' The new line's column 2..4 span lies within the existing span
                                ' widened by kaiten, so it is rejected as lying on an existing
                                ' line.
                                Hantei = 2
                            ElseIf CadData(i, 2) >= CadData(LineCount, 2) - kaiten And CadData(i, 2) <= CadData(LineCount, 4) + kaiten And
                            CadData(i, 4) >= CadData(LineCount, 2) - kaiten And CadData(i, 4) <= CadData(LineCount, 4) + kaiten Then
                                ' The existing span lies within the new span, so the new line
                                ' would cover the existing one.
                                Hantei = 2
                            ElseIf CadData(LineCount, 2) >= CadData(i, 2) + kaiten And CadData(LineCount, 2) <= CadData(i, 4) - kaiten Then
                                ' The start at column 2 lies strictly inside the existing span.
                                ' Whether this is a duplicate or a partial overlap is settled
                                ' after the branches.
                                Tanbu = True
                            ElseIf CadData(LineCount, 4) >= CadData(i, 2) + kaiten And CadData(LineCount, 4) <= CadData(i, 4) - kaiten Then
                                ' The end at column 4 lies strictly inside the existing span. This
                                ' is the partial case for the other end.
                                Tanbu = True
                            End If

                        ElseIf CadData(LineCount, 12) = 3 Then '已入力データが２点から2点 LineCountが３点
                            ' Btmp holds the new line's slope and Atmp the existing line's slope.
                            ' They are declared As Object, so the arithmetic and comparisons below
                            ' are late bound, which Option Strict Off permits.
                            Dim Btmp, Atmp As Object
                            Btmp = 0
                            Atmp = 0
                            ' Both slopes are dy/dx, and a vertical line divides by zero here.
                            ' Lines count as parallel when their slopes differ by 0.1 or less, so
                            ' 1.0 and 1.05 pass.
                            Btmp = (CadData(LineCount, 4) - CadData(LineCount, 2)) / (CadData(LineCount, 3) - CadData(LineCount, 1))
                            ' Only Atmp is used below to project points in both directions. This
                            ' works because the lines have already passed the 0.1 parallel test.
                            ' The new line's own slope is used only in that test.
                            Atmp = (CadData(i, 4) - CadData(i, 2)) / (CadData(i, 3) - CadData(i, 1))
                            ' Non-parallel lines cannot overlap, so the next existing line is
                            ' tried.
                            If Not ((Btmp >= Atmp - 0.1 And Btmp <= Atmp + 0.1) Or (Btmp <= Atmp - 0.1 And Btmp >= Atmp + 0.1)) Then Continue For
                            ' Each endpoint must lie strictly inside the other line's x range and
                            ' on its line. The expected y is (x - x1) * slope + y1, within kaiten.
                            ' For x1 = 0, y1 = 0, slope 0.5 and x = 100, y must be 49..51.
                            If ((CadData(LineCount, 1) >= CadData(i, 1) + kaiten And CadData(LineCount, 1) <= CadData(i, 3) - kaiten) And
                                (CadData(LineCount, 3) >= CadData(i, 1) + kaiten And CadData(LineCount, 3) <= CadData(i, 3) - kaiten)) AndAlso
                               ((CadData(LineCount, 2) >= (CadData(LineCount, 1) - CadData(i, 1)) * Atmp + CadData(i, 2) - kaiten And
                                 CadData(LineCount, 2) <= (CadData(LineCount, 1) - CadData(i, 1)) * Atmp + CadData(i, 2) + kaiten) And
                                (CadData(LineCount, 4) >= (CadData(LineCount, 3) - CadData(i, 1)) * Atmp + CadData(i, 2) - kaiten And
                                 CadData(LineCount, 4) <= (CadData(LineCount, 3) - CadData(i, 1)) * Atmp + CadData(i, 2) + kaiten)) Then
                                ' Both new endpoints sit strictly inside the existing x range and
                                ' within kaiten of its line, so the new line lies on the existing
                                ' one.
                                Hantei = 2
                            ElseIf ((CadData(i, 1) >= CadData(LineCount, 1) + kaiten And CadData(i, 1) <= CadData(LineCount, 3) - kaiten) And
                                (CadData(i, 3) >= CadData(LineCount, 1) + kaiten And CadData(i, 3) <= CadData(LineCount, 3) - kaiten)) AndAlso
                               ((CadData(i, 2) >= (CadData(i, 1) - CadData(LineCount, 1)) * Atmp + CadData(LineCount, 2) - kaiten And
                                 CadData(i, 2) <= (CadData(i, 1) - CadData(LineCount, 1)) * Atmp + CadData(LineCount, 2) + kaiten) And
                                (CadData(i, 4) >= (CadData(i, 3) - CadData(LineCount, 1)) * Atmp + CadData(LineCount, 2) - kaiten And
                                 CadData(i, 4) <= (CadData(i, 3) - CadData(LineCount, 1)) * Atmp + CadData(LineCount, 2) + kaiten)) Then
                                ' The reverse case projects the existing line's endpoints from the
                                ' new line's start point (columns 1, 2), still using Atmp. If both
                                ' fit, the new line covers the existing one.
                                Hantei = 2
                            ElseIf (CadData(LineCount, 1) >= CadData(i, 1) + kaiten And CadData(LineCount, 1) <= CadData(i, 3) - kaiten) AndAlso
                               (CadData(LineCount, 2) >= (CadData(LineCount, 1) - CadData(i, 1)) * Atmp + CadData(i, 2) - kaiten And
                                CadData(LineCount, 2) <= (CadData(LineCount, 1) - CadData(i, 1)) * Atmp + CadData(i, 2) + kaiten) Then
                                ' Only the start point lies on the interior of the existing line.
                                ' Tanbu hands the decision to the end-matching check further down.
                                Tanbu = True
                            ElseIf (CadData(LineCount, 3) >= CadData(i, 1) + kaiten And CadData(LineCount, 3) <= CadData(i, 3) - kaiten) AndAlso
                               (CadData(LineCount, 4) >= (CadData(LineCount, 3) - CadData(i, 1)) * Atmp + CadData(i, 2) - kaiten And
                                CadData(LineCount, 4) <= (CadData(LineCount, 3) - CadData(i, 1)) * Atmp + CadData(i, 2) + kaiten) Then
                                ' Only the end point (columns 3, 4) lies on the existing line's
                                ' interior, which also sets Tanbu.
                                Tanbu = True
                            End If

                        ElseIf CadData(LineCount, 12) = 4 Then
                            ' Code 4 repeats the code 3 tests but first picks which end to measure
                            ' from, depending on the direction in which both lines run.
                            Dim Btmp, Atmp As Object
                            Btmp = 0
                            Atmp = 0
                            ' The x1 to x3 ranges below assume increasing x. This branch runs only
                            ' when both lines go left to right. Any other pairing uses the columns
                            ' 3/4 form in the Else branch.
                            If CadData(LineCount, 1) < CadData(LineCount, 3) And CadData(i, 1) < CadData(i, 3) Then
                                ' With both lines running left to right, each slope is taken from
                                ' the column 1 end toward the column 3 end.
                                Btmp = (CadData(LineCount, 4) - CadData(LineCount, 2)) / (CadData(LineCount, 3) - CadData(LineCount, 1))
                                Atmp = (CadData(i, 4) - CadData(i, 2)) / (CadData(i, 3) - CadData(i, 1))
                                ' This is the same 0.1 slope tolerance as code 3. When the lines
                                ' are not parallel, nothing is set and the loop moves to the next
                                ' row.
                                If (Btmp >= Atmp - 0.1 And Btmp <= Atmp + 0.1) Or (Btmp <= Atmp - 0.1 And Btmp >= Atmp + 0.1) Then
                                    ' Containment of the new line needs both ends strictly inside
                                    ' the existing x range and within kaiten of y = (x - x1) *
                                    ' Atmp + y1.
                                    If ((CadData(LineCount, 1) >= CadData(i, 1) + kaiten And CadData(LineCount, 1) <= CadData(i, 3) - kaiten) And
                                        (CadData(LineCount, 3) >= CadData(i, 1) + kaiten And CadData(LineCount, 3) <= CadData(i, 3) - kaiten)) AndAlso
                                       ((CadData(LineCount, 2) >= (CadData(LineCount, 1) - CadData(i, 1)) * Atmp + CadData(i, 2) - kaiten And
                                         CadData(LineCount, 2) <= (CadData(LineCount, 1) - CadData(i, 1)) * Atmp + CadData(i, 2) + kaiten) And
                                        (CadData(LineCount, 4) >= (CadData(LineCount, 3) - CadData(i, 1)) * Atmp + CadData(i, 2) - kaiten And
                                         CadData(LineCount, 4) <= (CadData(LineCount, 3) - CadData(i, 1)) * Atmp + CadData(i, 2) + kaiten)) Then
                                        ' The new line lies on the existing one.
                                        Hantei = 2
                                    ElseIf ((CadData(i, 1) >= CadData(LineCount, 1) + kaiten And CadData(i, 1) <= CadData(LineCount, 3) - kaiten) And
                                        (CadData(i, 3) >= CadData(LineCount, 1) + kaiten And CadData(i, 3) <= CadData(LineCount, 3) - kaiten)) AndAlso
                                       ((CadData(i, 2) >= (CadData(i, 1) - CadData(LineCount, 1)) * Atmp + CadData(LineCount, 2) - kaiten And
                                         CadData(i, 2) <= (CadData(i, 1) - CadData(LineCount, 1)) * Atmp + CadData(LineCount, 2) + kaiten) And
                                        (CadData(i, 4) >= (CadData(i, 3) - CadData(LineCount, 1)) * Atmp + CadData(LineCount, 2) - kaiten And
                                         CadData(i, 4) <= (CadData(i, 3) - CadData(LineCount, 1)) * Atmp + CadData(LineCount, 2) + kaiten)) Then
                                        ' The existing line lies on the new one. Its points are
                                        ' projected from the new line's column 1 end.
                                        Hantei = 2
                                    ElseIf (CadData(LineCount, 1) >= CadData(i, 1) + kaiten And CadData(LineCount, 1) <= CadData(i, 3) - kaiten) AndAlso
                                       (CadData(LineCount, 2) >= (CadData(LineCount, 1) - CadData(i, 1)) * Atmp + CadData(i, 2) - kaiten And
                                        CadData(LineCount, 2) <= (CadData(LineCount, 1) - CadData(i, 1)) * Atmp + CadData(i, 2) + kaiten) Then
                                        ' The start point alone lies inside the existing line, so
                                        ' only Tanbu is set.
                                        Tanbu = True
                                    ElseIf (CadData(LineCount, 3) >= CadData(i, 1) + kaiten And CadData(LineCount, 3) <= CadData(i, 3) - kaiten) AndAlso
                                       (CadData(LineCount, 4) >= (CadData(LineCount, 3) - CadData(i, 1)) * Atmp + CadData(i, 2) - kaiten And
                                        CadData(LineCount, 4) <= (CadData(LineCount, 3) - CadData(i, 1)) * Atmp + CadData(i, 2) + kaiten) Then
                                        ' The end point alone lies inside the existing line, so
                                        ' only Tanbu is set.
                                        Tanbu = True
                                    End If
                                End If
                            Else
                                ' Here column 3 is the low end and the origin for the expected y,
                                ' mirroring the branch above.
                                Btmp = (CadData(LineCount, 2) - CadData(LineCount, 4)) / (CadData(LineCount, 1) - CadData(LineCount, 3))
                                ' Reversing both differences gives the same slope value. For the
                                ' points (0,0) and (100,50), both (50-0)/(100-0) and
                                ' (0-50)/(0-100) equal 0.5. Only the end used as the origin
                                ' changes below.
                                Atmp = (CadData(i, 2) - CadData(i, 4)) / (CadData(i, 1) - CadData(i, 3))
                                ' The parallel test is the same as in the other branch, so only
                                ' the range and origin tests differ.
                                If (Btmp >= Atmp - 0.1 And Btmp <= Atmp + 0.1) Or (Btmp <= Atmp - 0.1 And Btmp >= Atmp + 0.1) Then
                                    ' The x ranges run from column 3 up to column 1, and the
                                    ' expected y is projected from the existing line's (column 3,
                                    ' column 4) point.
                                    If ((CadData(LineCount, 3) >= CadData(i, 3) + kaiten And CadData(LineCount, 3) <= CadData(i, 1) - kaiten) And
                                        (CadData(LineCount, 1) >= CadData(i, 3) + kaiten And CadData(LineCount, 1) <= CadData(i, 1) - kaiten)) AndAlso
                                       ((CadData(LineCount, 4) >= (CadData(LineCount, 3) - CadData(i, 3)) * Atmp + CadData(i, 4) - kaiten And
                                         CadData(LineCount, 4) <= (CadData(LineCount, 3) - CadData(i, 3)) * Atmp + CadData(i, 4) + kaiten) And
                                        (CadData(LineCount, 2) >= (CadData(LineCount, 1) - CadData(i, 3)) * Atmp + CadData(i, 4) - kaiten And
                                         CadData(LineCount, 2) <= (CadData(LineCount, 1) - CadData(i, 3)) * Atmp + CadData(i, 4) + kaiten)) Then
                                        ' The new line lies on the existing one, measured from the
                                        ' column 3 end.
                                        Hantei = 2
                                    ElseIf ((CadData(i, 3) >= CadData(LineCount, 3) + kaiten And CadData(i, 3) <= CadData(LineCount, 1) - kaiten) And
                                        (CadData(i, 1) >= CadData(LineCount, 3) + kaiten And CadData(i, 1) <= CadData(LineCount, 1) - kaiten)) AndAlso
                                       ((CadData(i, 4) >= (CadData(i, 3) - CadData(LineCount, 3)) * Atmp + CadData(LineCount, 4) - kaiten And
                                         CadData(i, 4) <= (CadData(i, 3) - CadData(LineCount, 3)) * Atmp + CadData(LineCount, 4) + kaiten) And
                                        (CadData(i, 2) >= (CadData(i, 1) - CadData(LineCount, 3)) * Atmp + CadData(LineCount, 4) - kaiten And
                                         CadData(i, 2) <= (CadData(i, 1) - CadData(LineCount, 3)) * Atmp + CadData(LineCount, 4) + kaiten)) Then
                                        ' The existing line lies on the new one, with points
                                        ' projected from the new line's column 3 end.
                                        Hantei = 2
                                    ElseIf (CadData(LineCount, 3) >= CadData(i, 3) + kaiten And CadData(LineCount, 3) <= CadData(i, 1) - kaiten) AndAlso
                                       (CadData(LineCount, 4) >= (CadData(LineCount, 3) - CadData(i, 3)) * Atmp + CadData(i, 4) - kaiten And
                                        CadData(LineCount, 4) <= (CadData(LineCount, 3) - CadData(i, 3)) * Atmp + CadData(i, 4) + kaiten) Then
                                        ' Only the new line's column 3/4 end lies inside the
                                        ' existing line.
                                        Tanbu = True
                                    ElseIf (CadData(LineCount, 1) >= CadData(i, 3) + kaiten And CadData(LineCount, 1) <= CadData(i, 1) - kaiten) AndAlso
                                       (CadData(LineCount, 2) >= (CadData(LineCount, 1) - CadData(i, 3)) * Atmp + CadData(i, 4) - kaiten And
                                        CadData(LineCount, 2) <= (CadData(LineCount, 1) - CadData(i, 3)) * Atmp + CadData(i, 4) + kaiten) Then
                                        ' Only the new line's column 1/2 end lies inside the
                                        ' existing line.
                                        Tanbu = True
                                    End If
                                End If
                            End If
                        End If

                        ' An endpoint inside the existing line is a partial overlap, unless both
                        ' ends match the existing line in the same or reversed order. In that case
                        ' it is a duplicate.
                        If Tanbu Then
                            ' All four coordinates match the existing line in the same order, each
                            ' within kaiten. The same line entered twice is treated as a
                            ' duplicate, not a partial overlap.
                            If CadData(LineCount, 1) >= CadData(i, 1) - kaiten And CadData(LineCount, 1) <= CadData(i, 1) + kaiten And
                            CadData(LineCount, 2) >= CadData(i, 2) - kaiten And CadData(LineCount, 2) <= CadData(i, 2) + kaiten And
                            CadData(LineCount, 3) >= CadData(i, 3) - kaiten And CadData(LineCount, 3) <= CadData(i, 3) + kaiten And
                            CadData(LineCount, 4) >= CadData(i, 4) - kaiten And CadData(LineCount, 4) <= CadData(i, 4) + kaiten Then
                                ' A same-order match is a duplicate, so it gets Hantei 2.
                                Hantei = 2
                            ElseIf CadData(LineCount, 1) >= CadData(i, 3) - kaiten And CadData(LineCount, 1) <= CadData(i, 3) + kaiten And
                            CadData(LineCount, 2) >= CadData(i, 4) - kaiten And CadData(LineCount, 2) <= CadData(i, 4) + kaiten And
                            CadData(LineCount, 3) >= CadData(i, 1) - kaiten And CadData(LineCount, 3) <= CadData(i, 1) + kaiten And
                            CadData(LineCount, 4) >= CadData(i, 2) - kaiten And CadData(LineCount, 4) <= CadData(i, 2) + kaiten Then
                                ' The new line matches the existing one with its start and end
                                ' swapped. For example, (500,0)-(100,0) against (100,0)-(500,0) is
                                ' still the same line.
                                Hantei = 2
                            Else
                                ' One end is inside the existing line, but the pair does not match
                                ' it as a whole, so Hantei 1 marks a partial overlap.
                                Hantei = 1
                            End If
                        End If
                    End If
                End If
                ' The first overlapping line decides the result, so later lines are never
                ' examined.
                If Hantei <> 0 Then Exit For
            Next

            ' Only Hantei 1 gives the user a choice. Hantei 2 always removes the row after the
            ' message.
            If Hantei = 1 Then
                ' The default button is No. Answering No leaves the new line in place, and only
                ' Yes removes it.
                If MessageBox.Show("既耐力壁と重複するので、無視しますが、" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.No Then
                    ' Leaving here skips the removal block, so the new row, LineCount and the
                    ' display all stay as they were.
                    Exit Sub
                End If
            ElseIf Hantei = 2 Then
                ' This message only informs the user. There is no choice, and the row is removed
                ' below.
                MessageBox.Show("既に耐力壁があり、不適な入力です。" & vbCr & vbCr & "無視します。", "入力不適", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End If

            ' Both outcomes drop the new line, the last row, by zeroing its 16 columns and
            ' shrinking LineCount. The screen is then redrawn.
            If Hantei <> 0 Then
                ' Columns 0 to 15 are cleared, so no value from the rejected line is left in that
                ' row.
                For i = 0 To 15
                    CadData(LineCount, i) = 0
                Next
                ' With the count lowered by one, the zeroed row now lies past the last counted
                ' row.
                LineCount = LineCount - 1
                ' The redraw happens only when a row was removed. Hantei 0, or a No answer,
                ' returns without redrawing.
                GamenSaihyoji()
            End If
        End If

    End Sub

#End Region

End Class
