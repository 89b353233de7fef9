' Finds where two reference lines cross the drawing's segments of one kind, groups the crossings
' into spans, and picks which reference line's spans to keep, writing the result into module-level
' arrays. For each of the two reference segments in XWidth3/YWidth3, and for each group number
' from 1 to YukaGoseiCount, it intersects the reference line with every matching CadData row. It
' buffers the crossing coordinates in maincad.ListBox2 and reads them back in consecutive pairs.
' Up to ten pairs per reference line are stored with the last matching row's column 10 and column
' 6 values. The pairs are merged into at most two spans per line, and the line with the smaller
' column-6-weighted total length fills YukaBango, YukaGoseiBairitu and XWidth1 or YWidth1.
Option Strict Off
Option Explicit On

Partial Module Module1
    Public Sub YukaHaniSantei()

        ' These are late-bound Object locals. The endpoint arithmetic below relies on Option
        ' Strict Off to convert them and the CadData cells at run time.
        Dim data_Renamed, length_Renamed, temp0_Renamed, ky As Object
        Dim perimeter, space, deltaX, deltaY, deltaX0, deltaY0, deltaX1, deltaY1, wari As Double
        Dim k_Renamed, rtgg As Double
        Dim xsiki, ysiki As Double
        Dim closs As Double
        Dim haba As Single
        Dim rt As String = ""
        Dim x0, y0, x1, y1 As Object
        Dim i, j, jj, m_Renamed, m As Integer
        Dim Y As Integer
        ' Each reference line has ten slots, filled by index m. GG1/GG2 with the YY11/YY22 or
        ' XX11/XX22 ends belong to reference segment 0, and Temp1/Temp2 with the YY21/YY12 or
        ' XX21/XX12 ends belong to segment 1. Slots that are never filled stay Nothing.
        Dim GG1(9), GG2(9), Temp1(9), Temp2(9) As Object
        Dim YY11(9), YY21(9), YY12(9), YY22(9) As Object
        Dim XX11(9), XX21(9), XX12(9), XX22(9) As Object
        ' These two-entry holders keep each reference line's chosen groups. Index 0 is the group
        ' of slot 0, and index 1 is the first later slot whose column-10 value differs.
        Dim YukaHosei1(1), YukaHosei22(1) As Object
        Dim TempHosei1(1), TempHosei2(1) As Object

        LLL = 0
        MMM = 0

        m_Renamed = 0

        ' The output arrays are zeroed on every call. Entries 2 and 3 are written only when a
        ' second span is found, so without this reset a stale span would enter the weighted
        ' comparison at the end.
        For i = 0 To 3
            XWidth1(i) = 0
            YWidth1(i) = 0
            XWidth2(i) = 0
            YWidth2(i) = 0
        Next i
        For i = 0 To 1
            YukaHosei1(i) = 0
            YukaHosei22(i) = 0
            TempHosei1(i) = 0
            TempHosei2(i) = 0
        Next i

        ' This is the tolerance on the determinant below; anything smaller is treated as parallel
        ' lines.
        closs = 0.000001

        ' When j = 0 the code uses reference segment 0 (indices 0 and 1), and when j = 1 it uses
        ' segment 1 (indices 2 and 3). m restarts at 0, so each reference line fills its own ten
        ' slots.
        For j = 0 To 1

            m = 0

            ' Endpoints come in consecutive pairs: indices 2j and 2j+1 of XWidth3 give x, and the
            ' same indices of YWidth3 give y.
            data_Renamed = XWidth3(j * 2) : temp0_Renamed = YWidth3(j * 2)
            length_Renamed = XWidth3(j * 2 + 1) : ky = YWidth3(j * 2 + 1)

            deltaX = length_Renamed - data_Renamed
            deltaY = ky - temp0_Renamed

            ' (deltaX0, deltaY0) is the direction rotated a quarter turn, that is, the normal of
            ' the reference line.
            deltaX0 = -deltaY : deltaY0 = deltaX

            ' With this constant, the reference line satisfies deltaX0*x + deltaY0*y + k = 0. For
            ' example, a segment from (0,0) to (10,0) gives normal (0,10) and k = 0, so the line
            ' is 10*y = 0, the x-axis.
            k_Renamed = data_Renamed * ky - length_Renamed * temp0_Renamed

            ' Each group number is handled on its own: its crossings are buffered, paired and
            ' stored before the next group clears the buffer.
            For Y = 1 To YukaGoseiCount

                '範囲比較

                maincad.ListBox2.Refresh()
                ' ListBox2 serves as the crossing buffer. Clearing it per group stops crossings
                ' from different groups from being paired together.
                maincad.ListBox2.Items.Clear()

                For i = 1 To LineCount

                    ' Only rows with code 13 in column 0, column 8 equal to SanteiKai and column 9
                    ' equal to the current group are intersected. Columns 1 to 4 hold the row's
                    ' two endpoints.
                    If CadData(i, 0) = 13 And CadData(i, 8) = SanteiKai And CadData(i, 9) = Y Then

                        x0 = CadData(i, 1) : y0 = CadData(i, 2)
                        x1 = CadData(i, 3) : y1 = CadData(i, 4)

                        perimeter = x1 - x0
                        space = y1 - y0

                        '拡張線を求める

                        deltaX1 = -space
                        ' The CAD segment gets the same normal form: deltaX1*x + deltaY1*y + rtgg
                        ' = 0.
                        deltaY1 = perimeter

                        rtgg = x0 * y1 - x1 * y0

                        ' This is the determinant of the two normals. It is zero for parallel
                        ' lines, which have no single crossing, so such rows jump to nextL without
                        ' buffering anything.
                        wari = deltaX0 * deltaY1 - deltaX1 * deltaY0

                        If Math.Abs(wari) < closs Then
                            GoTo nextL
                        End If

                        ' The crossing comes from Cramer's rule on the two line equations and is
                        ' truncated toward zero by Fix. Continuing the x-axis example with a row
                        ' from (5,-5) to (5,5): deltaX1 = -10, deltaY1 = 0, rtgg = 50 and wari =
                        ' 100. That gives xsiki = (10*50 - 0)/100 = 5 and ysiki = (-10*0 -
                        ' 0*50)/100 = 0.
                        xsiki = Fix((deltaY0 * rtgg - deltaY1 * k_Renamed) / wari)
                        ysiki = Fix((deltaX1 * k_Renamed - deltaX0 * rtgg) / wari)

                        '範囲で切り捨てる

                        If CadData(i, 1) < CadData(i, 3) Then
                            ' The crossing must lie strictly between the row's x ends, so a
                            ' crossing exactly at an endpoint is dropped. When both x ends are
                            ' equal this test is skipped. The reference line itself is not limited
                            ' to its segment.
                            If xsiki <= CadData(i, 1) Or CadData(i, 3) <= xsiki Then
                                GoTo nextL
                            End If
                        ElseIf CadData(i, 1) > CadData(i, 3) Then
                            If xsiki <= CadData(i, 3) Or CadData(i, 1) <= xsiki Then
                                GoTo nextL
                            End If
                        End If


                        ' The same strict test applies to y. In the example the x ends are equal,
                        ' so only this test runs, and -5 < 0 < 5 keeps the crossing.
                        If CadData(i, 2) < CadData(i, 4) Then
                            If ysiki <= CadData(i, 2) Or CadData(i, 4) <= ysiki Then
                                GoTo nextL
                            End If
                        ElseIf CadData(i, 2) > CadData(i, 4) Then
                            If ysiki <= CadData(i, 4) Or CadData(i, 2) <= ysiki Then
                                GoTo nextL
                            End If
                        End If


                        ' These are column 10 and column 6 of the latest accepted row. Every pair
                        ' stored for this group takes these values, so when several rows match,
                        ' the last one decides.
                        rt = CadData(i, 10)
                        haba = CadData(i, 6)

                        ' Only the coordinate along the reference line is buffered: x when segment
                        ' 0 is horizontal, y when it is vertical. Segment 0 decides this for both
                        ' passes of j. Values are stored as value*10 + 500000, so 5 becomes
                        ' 500050, and they stay positive for coordinates above -50000. If segment
                        ' 0 is neither horizontal nor vertical, nothing is buffered.
                        If YWidth3(0) = YWidth3(1) Then
                            maincad.ListBox2.Items.Add(xsiki * 10 + 500000)
                        ElseIf XWidth3(0) = XWidth3(1) Then
                            maincad.ListBox2.Items.Add(ysiki * 10 + 500000)
                        End If

                    End If
nextL:
                Next i

                ' Fewer than two crossings cannot form a span, so the whole group is skipped.
                If maincad.ListBox2.Items.Count < 2 Then
                    GoTo nextY
                End If

                ' This is the number of whole pairs. An odd count leaves the last item unused; for
                ' example, 5 items give 2 pairs.
                m_Renamed = Fix(maincad.ListBox2.Items.Count / 2)

                ' Pair jj takes items 2jj-2 and 2jj-1 in list order as its start and end; for
                ' example, jj = 2 reads items 2 and 3.
                For jj = 1 To m_Renamed
                    If j = 0 Then
                        ' m carries on across the groups of one reference line. Once all ten slots
                        ' are used, further pairs are dropped.
                        If m < 10 Then
                            GG1(m) = rt
                            GG2(m) = haba

                            If YWidth3(0) = YWidth3(1) Then
                                ' This reverses the encoding, (item - 500000)/10, so 500050 gives
                                ' back 5. In this branch the x crossings go to YY11 and YY22.
                                YY11(m) = (Val(maincad.ListBox2.Items(jj * 2 - 2).ToString) - 500000) / 10
                                YY22(m) = (Val(maincad.ListBox2.Items(jj * 2 - 1).ToString) - 500000) / 10

                            ElseIf XWidth3(0) = XWidth3(1) Then
                                ' When segment 0 is vertical, the decoded y crossings go to XX11
                                ' and XX22 instead.
                                XX11(m) = (Val(maincad.ListBox2.Items(jj * 2 - 2).ToString) - 500000) / 10
                                XX22(m) = (Val(maincad.ListBox2.Items(jj * 2 - 1).ToString) - 500000) / 10
                            End If
                            m = m + 1
                        End If
                    ElseIf j = 1 Then
                        If m < 10 Then
                            Temp1(m) = rt
                            Temp2(m) = haba

                            If YWidth3(0) = YWidth3(1) Then
                                YY21(m) = (Val(maincad.ListBox2.Items(jj * 2 - 2).ToString) - 500000) / 10
                                YY12(m) = (Val(maincad.ListBox2.Items(jj * 2 - 1).ToString) - 500000) / 10

                            ElseIf XWidth3(0) = XWidth3(1) Then
                                XX21(m) = (Val(maincad.ListBox2.Items(jj * 2 - 2).ToString) - 500000) / 10
                                XX12(m) = (Val(maincad.ListBox2.Items(jj * 2 - 1).ToString) - 500000) / 10
                            End If
                            m = m + 1
                        End If
                    End If
                Next jj
nextY:
            Next Y

        Next j

        '-----------------

        If YWidth3(0) = YWidth3(1) Then

            ' The first span starts from slot 0. Its end is pushed along by the length of every
            ' later slot with the same column-10 value, so it carries that value's total length.
            ' For example, slot 0 from 100 to 300 and slot 3 with the same value from 400 to 450
            ' give XWidth1(0) = 100 and XWidth1(1) = 350.
            XWidth1(0) = YY11(0)
            XWidth1(1) = YY22(0)
            YukaHosei1(0) = GG1(0)
            YukaHosei22(0) = GG2(0)

            For j = 1 To 9
                If GG1(0) = GG1(j) Then
                    XWidth1(1) = XWidth1(1) + Math.Abs(YY11(j) - YY22(j))
                End If
            Next j

            ' For the second span, the cascade walks slots 1 to 6 while they repeat slot 0's value
            ' and stops at the first slot that differs. That slot is taken unless its value is 0.
            ' It fills XWidth1(2), XWidth1(3) and holder index 1.
            If GG1(0) = GG1(1) Then
            ElseIf GG1(1) = 0 Then
            Else
                XWidth1(2) = YY11(1)
                XWidth1(3) = YY22(1)
                YukaHosei1(1) = GG1(1)
                YukaHosei22(1) = GG2(1)

                ' Only slots after the chosen one are scanned, since every earlier slot holds slot
                ' 0's value.
                For j = 2 To 9
                    If GG1(1) = GG1(j) Then
                        XWidth1(3) = XWidth1(3) + Math.Abs(YY11(j) - YY22(j))
                    End If
                Next j
            End If

            ' A deeper level is entered only while the slot just examined matched slot 0, so at
            ' most one slot becomes the second span.
            If GG1(0) <> GG1(1) Then
            Else
                If GG1(0) = GG1(2) Then
                ElseIf GG1(1) = GG1(2) Then
                ElseIf GG1(2) = 0 Then
                Else
                    XWidth1(2) = YY11(2)
                    XWidth1(3) = YY22(2)
                    YukaHosei1(1) = GG1(2)
                    YukaHosei22(1) = GG2(2)

                    For j = 3 To 9
                        If GG1(2) = GG1(j) Then
                            XWidth1(3) = XWidth1(3) + Math.Abs(YY11(j) - YY22(j))
                        End If
                    Next j
                End If

                If GG1(0) <> GG1(2) Then
                Else
                    If GG1(0) = GG1(3) Then
                    ElseIf GG1(1) = GG1(3) Then
                    ElseIf GG1(2) = GG1(3) Then
                    ElseIf GG1(3) = 0 Then
                    Else
                        XWidth1(2) = YY11(3)
                        XWidth1(3) = YY22(3)
                        YukaHosei1(1) = GG1(3)
                        YukaHosei22(1) = GG2(3)

                        For j = 4 To 9
                            If GG1(3) = GG1(j) Then
                                XWidth1(3) = XWidth1(3) + Math.Abs(YY11(j) - YY22(j))
                            End If
                        Next j
                    End If

                    If GG1(0) <> GG1(3) Then
                    Else
                        If GG1(0) = GG1(4) Then
                        ElseIf GG1(1) = GG1(4) Then
                        ElseIf GG1(2) = GG1(4) Then
                        ElseIf GG1(3) = GG1(4) Then
                        ElseIf GG1(4) = 0 Then
                        Else
                            XWidth1(2) = YY11(4)
                            XWidth1(3) = YY22(4)
                            YukaHosei1(1) = GG1(4)
                            YukaHosei22(1) = GG2(4)

                            For j = 5 To 9
                                If GG1(4) = GG1(j) Then
                                    XWidth1(3) = XWidth1(3) + Math.Abs(YY11(j) - YY22(j))
                                End If
                            Next j
                        End If

                        If GG1(0) <> GG1(4) Then
                        Else
                            If GG1(0) = GG1(5) Then
                            ElseIf GG1(1) = GG1(5) Then
                            ElseIf GG1(2) = GG1(5) Then
                            ElseIf GG1(3) = GG1(5) Then
                            ElseIf GG1(4) = GG1(5) Then
                            ElseIf GG1(5) = 0 Then
                            Else
                                XWidth1(2) = YY11(5)
                                XWidth1(3) = YY22(5)
                                YukaHosei1(1) = GG1(5)
                                YukaHosei22(1) = GG2(5)

                                For j = 6 To 9
                                    If GG1(5) = GG1(j) Then
                                        XWidth1(3) = XWidth1(3) + Math.Abs(YY11(j) - YY22(j))
                                    End If
                                Next j
                            End If

                            ' Slot 6 is the furthest slot that can start the second span. Slots 7
                            ' to 9 can only add length to a span already chosen.
                            If GG1(0) <> GG1(5) Then
                            ElseIf GG1(0) = GG1(6) Then
                            ElseIf GG1(1) = GG1(6) Then
                            ElseIf GG1(2) = GG1(6) Then
                            ElseIf GG1(3) = GG1(6) Then
                            ElseIf GG1(4) = GG1(6) Then
                            ElseIf GG1(5) = GG1(6) Then
                            ElseIf GG1(6) = 0 Then
                            Else
                                XWidth1(2) = YY11(6)
                                XWidth1(3) = YY22(6)
                                YukaHosei1(1) = GG1(6)
                                YukaHosei22(1) = GG2(6)

                                For j = 7 To 9
                                    If GG1(6) = GG1(j) Then
                                        XWidth1(3) = XWidth1(3) + Math.Abs(YY11(j) - YY22(j))
                                    End If
                                Next j
                            End If
                        End If
                    End If
                End If
            End If

            XWidth2(0) = YY21(0)
            XWidth2(1) = YY12(0)
            TempHosei1(0) = Temp1(0)
            TempHosei2(0) = Temp2(0)

            For j = 1 To 9
                If Temp1(0) = Temp1(j) Then
                    XWidth2(1) = XWidth2(1) + Math.Abs(YY21(j) - YY12(j))
                End If
            Next j

            ' If no second value is found, XWidth2(2) and XWidth2(3) keep the 0 set at the start,
            ' so the second term of the comparison below is 0.
            If Temp1(0) = Temp1(1) Then
            ElseIf Temp1(1) = 0 Then
            Else
                XWidth2(2) = YY21(1)
                XWidth2(3) = YY12(1)
                TempHosei1(1) = Temp1(1)
                TempHosei2(1) = Temp2(1)

                For j = 2 To 9
                    If Temp1(1) = Temp1(j) Then
                        XWidth2(3) = XWidth2(3) + Math.Abs(YY21(j) - YY12(j))
                    End If
                Next j
            End If

            If Temp1(0) <> Temp1(1) Then
            Else
                If Temp1(0) = Temp1(2) Then
                ElseIf Temp1(1) = Temp1(2) Then
                ElseIf Temp1(2) = 0 Then
                Else
                    XWidth2(2) = YY21(2)
                    XWidth2(3) = YY12(2)
                    TempHosei1(1) = Temp1(2)
                    TempHosei2(1) = Temp2(2)

                    For j = 3 To 9
                        If Temp1(2) = Temp1(j) Then
                            XWidth2(3) = XWidth2(3) + Math.Abs(YY21(j) - YY12(j))
                        End If
                    Next j
                End If

                If Temp1(0) <> Temp1(2) Then
                Else
                    If Temp1(0) = Temp1(3) Then
                    ElseIf Temp1(1) = Temp1(3) Then
                    ElseIf Temp1(2) = Temp1(3) Then
                    ElseIf Temp1(3) = 0 Then
                    Else
                        XWidth2(2) = YY21(3)
                        XWidth2(3) = YY12(3)
                        TempHosei1(1) = Temp1(3)
                        TempHosei2(1) = Temp2(3)

                        For j = 4 To 9
                            If Temp1(3) = Temp1(j) Then
                                XWidth2(3) = XWidth2(3) + Math.Abs(YY21(j) - YY12(j))
                            End If
                        Next j
                    End If

                    If Temp1(0) <> Temp1(3) Then
                    Else
                        If Temp1(0) = Temp1(4) Then
                        ElseIf Temp1(1) = Temp1(4) Then
                        ElseIf Temp1(2) = Temp1(4) Then
                        ElseIf Temp1(3) = Temp1(4) Then
                        ElseIf Temp1(4) = 0 Then
                        Else
                            XWidth2(2) = YY21(4)
                            XWidth2(3) = YY12(4)
                            TempHosei1(1) = Temp1(4)
                            TempHosei2(1) = Temp2(4)

                            For j = 5 To 9
                                If Temp1(4) = Temp1(j) Then
                                    XWidth2(3) = XWidth2(3) + Math.Abs(YY21(j) - YY12(j))
                                End If
                            Next j
                        End If

                        If Temp1(0) <> Temp1(4) Then
                        Else
                            If Temp1(0) = Temp1(5) Then
                            ElseIf Temp1(1) = Temp1(5) Then
                            ElseIf Temp1(2) = Temp1(5) Then
                            ElseIf Temp1(3) = Temp1(5) Then
                            ElseIf Temp1(4) = Temp1(5) Then
                            ElseIf Temp1(5) = 0 Then
                            Else
                                XWidth2(2) = YY21(5)
                                XWidth2(3) = YY12(5)
                                TempHosei1(1) = Temp1(5)
                                TempHosei2(1) = Temp2(5)

                                For j = 6 To 9
                                    If Temp1(5) = Temp1(j) Then
                                        XWidth2(3) = XWidth2(3) + Math.Abs(YY21(j) - YY12(j))
                                    End If
                                Next j
                            End If

                            If Temp1(0) <> Temp1(5) Then
                            ElseIf Temp1(0) = Temp1(6) Then
                            ElseIf Temp1(1) = Temp1(6) Then
                            ElseIf Temp1(2) = Temp1(6) Then
                            ElseIf Temp1(3) = Temp1(6) Then
                            ElseIf Temp1(4) = Temp1(6) Then
                            ElseIf Temp1(5) = Temp1(6) Then
                            ElseIf Temp1(6) = 0 Then
                            Else
                                XWidth2(2) = YY21(6)
                                XWidth2(3) = YY12(6)
                                TempHosei1(1) = Temp1(6)
                                TempHosei2(1) = Temp2(6)

                                For j = 7 To 9
                                    If Temp1(6) = Temp1(j) Then
                                        XWidth2(3) = XWidth2(3) + Math.Abs(YY21(j) - YY12(j))
                                    End If
                                Next j
                            End If
                        End If
                    End If
                End If
            End If


            If YukaHosei22(0) * Math.Abs(XWidth1(0) - XWidth1(1)) + YukaHosei22(1) * Math.Abs(XWidth1(2) - XWidth1(3)) <= TempHosei2(0) * Math.Abs(XWidth2(0) - XWidth2(1)) + TempHosei2(1) * Math.Abs(XWidth2(2) - XWidth2(3)) Then

                YukaBango(0) = YukaHosei1(0)
                YukaGoseiBairitu(0) = YukaHosei22(0)

                ' A second span of zero length is treated as absent, so its number, factor and
                ' ends are cleared to 0.
                If Math.Abs(XWidth1(2) - XWidth1(3)) > 0 Then

                    YukaBango(1) = YukaHosei1(1)
                    YukaGoseiBairitu(1) = YukaHosei22(1)

                Else

                    YukaBango(1) = 0
                    YukaGoseiBairitu(1) = 0
                    XWidth1(2) = 0
                    XWidth1(3) = 0

                End If

            Else
                YukaBango(0) = TempHosei1(0)
                YukaGoseiBairitu(0) = TempHosei2(0)
                XWidth1(0) = XWidth2(0)
                XWidth1(1) = XWidth2(1)

                If Math.Abs(XWidth2(2) - XWidth2(3)) > 0 Then

                    YukaBango(1) = TempHosei1(1)
                    YukaGoseiBairitu(1) = TempHosei2(1)
                    XWidth1(2) = XWidth2(2)
                    XWidth1(3) = XWidth2(3)

                Else

                    YukaBango(1) = 0
                    YukaGoseiBairitu(1) = 0
                    XWidth1(2) = 0
                    XWidth1(3) = 0

                End If
            End If

        ElseIf XWidth3(0) = XWidth3(1) Then

            ' A vertical segment 0 gets the same merging and choice as above, with y crossings
            ' taken from the XX arrays and written to YWidth1 and YWidth2.
            YWidth1(0) = XX11(0)
            YWidth1(1) = XX22(0)
            YukaHosei1(0) = GG1(0)
            YukaHosei22(0) = GG2(0)

            For j = 1 To 9
                If GG1(0) = GG1(j) Then
                    YWidth1(1) = YWidth1(1) + Math.Abs(XX11(j) - XX22(j))
                End If
            Next j

            ' The second span is chosen by the same cascade as in the horizontal case, up to slot
            ' 6.
            If GG1(0) = GG1(1) Then
            ElseIf GG1(1) = 0 Then
            Else
                YWidth1(2) = XX11(1)
                YWidth1(3) = XX22(1)
                YukaHosei1(1) = GG1(1)
                YukaHosei22(1) = GG2(1)

                For j = 2 To 9
                    If GG1(1) = GG1(j) Then
                        YWidth1(3) = YWidth1(3) + Math.Abs(XX11(j) - XX22(j))
                    End If
                Next j
            End If

            If GG1(0) <> GG1(1) Then
            Else
                If GG1(0) = GG1(2) Then
                ElseIf GG1(1) = GG1(2) Then
                ElseIf GG1(2) = 0 Then
                Else
                    YWidth1(2) = XX11(2)
                    YWidth1(3) = XX22(2)
                    YukaHosei1(1) = GG1(2)
                    YukaHosei22(1) = GG2(2)

                    For j = 3 To 9
                        If GG1(2) = GG1(j) Then
                            YWidth1(3) = YWidth1(3) + Math.Abs(XX11(j) - XX22(j))
                        End If
                    Next j
                End If

                If GG1(0) <> GG1(2) Then
                Else
                    If GG1(0) = GG1(3) Then
                    ElseIf GG1(1) = GG1(3) Then
                    ElseIf GG1(2) = GG1(3) Then
                    ElseIf GG1(3) = 0 Then
                    Else
                        YWidth1(2) = XX11(3)
                        YWidth1(3) = XX22(3)
                        YukaHosei1(1) = GG1(3)
                        YukaHosei22(1) = GG2(3)

                        For j = 4 To 9
                            If GG1(3) = GG1(j) Then
                                YWidth1(3) = YWidth1(3) + Math.Abs(XX11(j) - XX22(j))
                            End If
                        Next j
                    End If

                    If GG1(0) <> GG1(3) Then
                    Else
                        If GG1(0) = GG1(4) Then
                        ElseIf GG1(1) = GG1(4) Then
                        ElseIf GG1(2) = GG1(4) Then
                        ElseIf GG1(3) = GG1(4) Then
                        ElseIf GG1(4) = 0 Then
                        Else
                            YWidth1(2) = XX11(4)
                            YWidth1(3) = XX22(4)
                            YukaHosei1(1) = GG1(4)
                            YukaHosei22(1) = GG2(4)

                            For j = 5 To 9
                                If GG1(4) = GG1(j) Then
                                    YWidth1(3) = YWidth1(3) + Math.Abs(XX11(j) - XX22(j))
                                End If
                            Next j
                        End If

                        If GG1(0) <> GG1(4) Then
                        Else
                            If GG1(0) = GG1(5) Then
                            ElseIf GG1(1) = GG1(5) Then
                            ElseIf GG1(2) = GG1(5) Then
                            ElseIf GG1(3) = GG1(5) Then
                            ElseIf GG1(4) = GG1(5) Then
                            ElseIf GG1(5) = 0 Then
                            Else
                                YWidth1(2) = XX11(5)
                                YWidth1(3) = XX22(5)
                                YukaHosei1(1) = GG1(5)
                                YukaHosei22(1) = GG2(5)

                                For j = 6 To 9
                                    If GG1(5) = GG1(j) Then
                                        YWidth1(3) = YWidth1(3) + Math.Abs(XX11(j) - XX22(j))
                                    End If
                                Next j
                            End If

                            If GG1(0) <> GG1(5) Then
                            ElseIf GG1(0) = GG1(6) Then
                            ElseIf GG1(1) = GG1(6) Then
                            ElseIf GG1(2) = GG1(6) Then
                            ElseIf GG1(3) = GG1(6) Then
                            ElseIf GG1(4) = GG1(6) Then
                            ElseIf GG1(5) = GG1(6) Then
                            ElseIf GG1(6) = 0 Then
                            Else
                                YWidth1(2) = XX11(6)
                                YWidth1(3) = XX22(6)
                                YukaHosei1(1) = GG1(6)
                                YukaHosei22(1) = GG2(6)

                                For j = 7 To 9
                                    If GG1(6) = GG1(j) Then
                                        YWidth1(3) = YWidth1(3) + Math.Abs(XX11(j) - XX22(j))
                                    End If
                                Next j
                            End If
                        End If
                    End If
                End If
            End If

            YWidth2(0) = XX21(0)
            YWidth2(1) = XX12(0)
            TempHosei1(0) = Temp1(0)
            TempHosei2(0) = Temp2(0)

            For j = 1 To 9
                If Temp1(0) = Temp1(j) Then
                    YWidth2(1) = YWidth2(1) + Math.Abs(XX21(j) - XX12(j))
                End If
            Next j

            ' If this cascade finds no second value, YWidth2(2) and YWidth2(3) stay 0 from the
            ' reset at the start.
            If Temp1(0) = Temp1(1) Then
            ElseIf Temp1(1) = 0 Then
            Else
                YWidth2(2) = XX21(1)
                YWidth2(3) = XX12(1)
                TempHosei1(1) = Temp1(1)
                TempHosei2(1) = Temp2(1)

                For j = 2 To 9
                    If Temp1(1) = Temp1(j) Then
                        YWidth2(3) = YWidth2(3) + Math.Abs(XX21(j) - XX12(j))
                    End If
                Next j
            End If

            If Temp1(0) <> Temp1(1) Then
            Else
                If Temp1(0) = Temp1(2) Then
                ElseIf Temp1(1) = Temp1(2) Then
                ElseIf Temp1(2) = 0 Then
                Else
                    YWidth2(2) = XX21(2)
                    YWidth2(3) = XX12(2)
                    TempHosei1(1) = Temp1(2)
                    TempHosei2(1) = Temp2(2)

                    For j = 3 To 9
                        If Temp1(2) = Temp1(j) Then
                            YWidth2(3) = YWidth2(3) + Math.Abs(XX21(j) - XX12(j))
                        End If
                    Next j
                End If

                If Temp1(0) <> Temp1(2) Then
                Else
                    If Temp1(0) = Temp1(3) Then
                    ElseIf Temp1(1) = Temp1(3) Then
                    ElseIf Temp1(2) = Temp1(3) Then
                    ElseIf Temp1(3) = 0 Then
                    Else
                        YWidth2(2) = XX21(3)
                        YWidth2(3) = XX12(3)
                        TempHosei1(1) = Temp1(3)
                        TempHosei2(1) = Temp2(3)

                        For j = 4 To 9
                            If Temp1(3) = Temp1(j) Then
                                YWidth2(3) = YWidth2(3) + Math.Abs(XX21(j) - XX12(j))
                            End If
                        Next j
                    End If

                    If Temp1(0) <> Temp1(3) Then
                    Else
                        If Temp1(0) = Temp1(4) Then
                        ElseIf Temp1(1) = Temp1(4) Then
                        ElseIf Temp1(2) = Temp1(4) Then
                        ElseIf Temp1(3) = Temp1(4) Then
                        ElseIf Temp1(4) = 0 Then
                        Else
                            YWidth2(2) = XX21(4)
                            YWidth2(3) = XX12(4)
                            TempHosei1(1) = Temp1(4)
                            TempHosei2(1) = Temp2(4)

                            For j = 5 To 9
                                If Temp1(4) = Temp1(j) Then
                                    YWidth2(3) = YWidth2(3) + Math.Abs(XX21(j) - XX12(j))
                                End If
                            Next j
                        End If

                        If Temp1(0) <> Temp1(4) Then
                        Else
                            If Temp1(0) = Temp1(5) Then
                            ElseIf Temp1(1) = Temp1(5) Then
                            ElseIf Temp1(2) = Temp1(5) Then
                            ElseIf Temp1(3) = Temp1(5) Then
                            ElseIf Temp1(4) = Temp1(5) Then
                            ElseIf Temp1(5) = 0 Then
                            Else
                                YWidth2(2) = XX21(5)
                                YWidth2(3) = XX12(5)
                                TempHosei1(1) = Temp1(5)
                                TempHosei2(1) = Temp2(5)

                                For j = 6 To 9
                                    If Temp1(5) = Temp1(j) Then
                                        YWidth2(3) = YWidth2(3) + Math.Abs(XX21(j) - XX12(j))
                                    End If
                                Next j
                            End If

                            If Temp1(0) <> Temp1(5) Then
                            ElseIf Temp1(0) = Temp1(6) Then
                            ElseIf Temp1(1) = Temp1(6) Then
                            ElseIf Temp1(2) = Temp1(6) Then
                            ElseIf Temp1(3) = Temp1(6) Then
                            ElseIf Temp1(4) = Temp1(6) Then
                            ElseIf Temp1(5) = Temp1(6) Then
                            ElseIf Temp1(6) = 0 Then
                            Else
                                YWidth2(2) = XX21(6)
                                YWidth2(3) = XX12(6)
                                TempHosei1(1) = Temp1(6)
                                TempHosei2(1) = Temp2(6)

                                For j = 7 To 9
                                    If Temp1(6) = Temp1(j) Then
                                        YWidth2(3) = YWidth2(3) + Math.Abs(XX21(j) - XX12(j))
                                    End If
                                Next j
                            End If
                        End If
                    End If
                End If
            End If

            If YukaHosei22(0) * Math.Abs(YWidth1(0) - YWidth1(1)) + YukaHosei22(1) * Math.Abs(YWidth1(2) - YWidth1(3)) <= TempHosei2(0) * Math.Abs(YWidth2(0) - YWidth2(1)) + TempHosei2(1) * Math.Abs(YWidth2(2) - YWidth2(3)) Then

                YukaBango(0) = YukaHosei1(0)
                YukaGoseiBairitu(0) = YukaHosei22(0)

                ' As before, a second span of zero length clears the second outputs.
                If Math.Abs(YWidth1(2) - YWidth1(3)) > 0 Then

                    YukaBango(1) = YukaHosei1(1)
                    YukaGoseiBairitu(1) = YukaHosei22(1)

                Else

                    YukaBango(1) = 0
                    YukaGoseiBairitu(1) = 0
                    YWidth1(2) = 0
                    YWidth1(3) = 0

                End If

            Else
                YukaBango(0) = TempHosei1(0)
                YukaGoseiBairitu(0) = TempHosei2(0)

                YWidth1(0) = YWidth2(0)
                YWidth1(1) = YWidth2(1)

                If Math.Abs(YWidth2(2) - YWidth2(3)) > 0 Then

                    YukaBango(1) = TempHosei1(1)
                    YukaGoseiBairitu(1) = TempHosei2(1)

                    YWidth1(2) = YWidth2(2)
                    YWidth1(3) = YWidth2(3)

                Else

                    YukaBango(1) = 0
                    YukaGoseiBairitu(1) = 0
                    YWidth1(2) = 0
                    YWidth1(3) = 0

                End If
            End If

        End If
    End Sub
End Module
