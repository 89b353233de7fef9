' Measures how far each of two reference lines runs across CAD segments of record type 13 in the
' current Kaisu, and keeps the line with the smaller factor-weighted total. For each reference
' line it intersects the line, taken as infinite, with every matching segment of each group
' number. It keeps only crossings strictly inside the segment and pairs consecutive crossings into
' spans. Each span goes into one of ten slots, together with the group's label and factor.
' maincad.ListBox2 holds one group's crossings at a time, so the method clears and refills that
' control while it runs. When the first reference line is vertical, spans with the same label are
' merged into at most four entries per line, and the winning line's labels, factors and span ends
' are written to YukaBango, YukaGoseiBairitu and YWidth1.
Partial Module Module1


    Public Sub YukaHaniSanteiYhoko()
        Dim TekiyouNaiyou As String = ""
        Dim Kp As Single = 0


        ' vA and vB are the direction vectors of the reference line and the CAD segment, and nA
        ' and nB are those vectors turned a quarter turn, (-dy, dx), which serve as the line
        ' normals in the intersection formula.
        Dim nax, nay, nbx, nby, vAX, vAY, vBX, vBY As Double
        Dim S, T As Double
        Dim Vsn As Double
        Dim sx, sy, tx, ty As Object
        ' Ten slots, one per recorded span of the first reference line: Yuka keeps the label
        ' (CadData column 10) of the group the span came from and Vp its factor (CadData column
        ' 6); an unfilled slot keeps Nothing.
        Dim Yuka(9) As Object
        Dim Vp(9) As Object


        ' Span ends for the first reference line: the gyou arrays are filled when that line is
        ' horizontal, the retu arrays when it is vertical, indexed by the same slot as Yuka and
        ' Vp.
        Dim gyouX3(9) As Object
        Dim gyouY3(9) As Object
        Dim retuX3(9) As Object
        Dim retuY3(9) As Object
        ' Second-line counterparts: GYuka and GVp take the label and factor, while for a vertical
        ' first reference line KYuka and KVp receive the two span end coordinates rather than a
        ' label or factor.
        Dim GVp(9) As Object
        Dim KVp(9) As Object
        Dim GYuka(9) As Object
        Dim KYuka(9) As Object
        Dim G2gyouX3(9) As Object
        Dim G2gyouY3(9) As Object
        ' Up to four merged label groups per reference line: YBango and GYBango hold the group
        ' label, YBairitu and GYBairitu its factor, and entry k matches the coordinate pair at
        ' indices 2k and 2k+1 of YWidth1 or YWidth2.
        Dim YBango(3) As Object
        Dim YBairitu(3) As Object
        Dim GYBango(3) As Object
        Dim GYBairitu(3) As Object
        ' XIF counts how many merged groups are already in use, from 1 to 4, so it also gives the
        ' index of the next free group entry.
        Dim XIF As Object


        ' LLL and MMM are only reset to zero here; this method does not read them again.
        LLL = 0
        MMM = 0
        Dim MAX As Integer = 0
        ' Clears both span-end output arrays, so that a line which finds no crossings reports
        ' zero-length spans instead of values left over from an earlier call.
        For i = 0 To 7
            XWidth1(i) = 0
            YWidth1(i) = 0
            XWidth2(i) = 0
            YWidth2(i) = 0
        Next

        For i = 0 To 3
            YBango(i) = 0
            YBairitu(i) = 0
            GYBango(i) = 0
            GYBairitu(i) = 0
        Next

        ' Tolerance on the determinant: a value of Vsn below 1e-6 in magnitude means the two lines
        ' are parallel or nearly so, and dividing by it would blow up.
        Dim NNN As Double = 0.000001


        Dim i11 As Object
        Dim i21 As Object
        Dim i12 As Object
        Dim i22 As Object

        ' ki = 0 uses the first reference line, from XWidth3(0),YWidth3(0) to
        ' XWidth3(1),YWidth3(1); ki = 1 uses the second, from indices 2 and 3.
        For ki = 0 To 1

            Dim Vpcount As Integer = 0
            i11 = XWidth3(ki * 2)
            i21 = YWidth3(ki * 2)
            i12 = XWidth3(ki * 2 + 1)
            i22 = YWidth3(ki * 2 + 1)

            vAX = i12 - i11
            vAY = i22 - i21
            nax = -vAY
            nay = vAX

            ' S encodes the reference line as nA·P = -S. Example: A1 = (0,0) and A2 = (0,100) give
            ' vA = (0,100), nA = (-100,0) and S = 0, so the line is -100·x = 0, which is x = 0.
            S = i11 * i22 - i12 * i21

            ' Vpcount is reset only per reference line, so spans from all group numbers gs share
            ' the ten slots in the order the groups are scanned.
            For gs = 1 To YukaGoseiCount


                maincad.ListBox2.Refresh()
                ' The list is emptied for each group, so crossings are paired only with crossings
                ' of the same gs.
                maincad.ListBox2.Items.Clear()

                For i = 1 To LineCount

                    ' Only type-13 records of the current Kaisu that belong to group gs take part.
                    If CadData(i, 0) = 13 And CadData(i, 8) = Kaisu And CadData(i, 9) = gs Then

                        sx = CadData(i, 1)
                        sy = CadData(i, 2)
                        tx = CadData(i, 3)
                        ty = CadData(i, 4)
                        vBX = tx - sx
                        vBY = ty - sy
                        nbx = -vBY
                        nby = vBX
                        ' T is the same line constant for the CAD segment, so its infinite line is
                        ' nB·P = -T.
                        T = sx * ty - tx * sy

                        ' Vsn is the 2×2 determinant of the two normals; it is zero exactly when
                        ' the lines are parallel.
                        Vsn = nax * nby - nbx * nay

                        'Vsnが０との非常に小さい数以下ならコンバートしない
                        If Math.Abs(Vsn) < NNN Then
                            Continue For
                        End If

                        ' Cramer's rule solves nA·P = -S and nB·P = -T together. Fix truncates
                        ' toward zero, so 12.7 becomes 12 and -12.7 becomes -12, and the bounds
                        ' test below works on whole units.
                        Dim CrossPointX As Double = Fix((nay * T - nby * S) / Vsn)
                        Dim CrossPointY As Double = Fix((nbx * S - nax * T) / Vsn)

                        'シースルーの壁の交点がシースールーの壁より外の時カウントにしない
                        If CadData(i, 1) < CadData(i, 3) Then
                            If CrossPointX <= CadData(i, 1) Or CadData(i, 3) <= CrossPointX Then
                                Continue For
                            End If

                        ElseIf CadData(i, 1) > CadData(i, 3) Then
                            If CrossPointX <= CadData(i, 3) Or CadData(i, 1) <= CrossPointX Then
                                Continue For
                            End If

                        End If

                        If CadData(i, 2) < CadData(i, 4) Then
                            If CrossPointY <= CadData(i, 2) Or CadData(i, 4) <= CrossPointY Then
                                Continue For
                            End If

                        ElseIf CadData(i, 2) > CadData(i, 4) Then
                            If CrossPointY <= CadData(i, 4) Or CadData(i, 2) <= CrossPointY Then
                                Continue For
                            End If
                        End If

                        ' Label and factor are overwritten by every crossing that passes, so all
                        ' spans of a group get the label and factor of the group's last passing
                        ' segment, which in turn carry over to later groups until replaced.
                        TekiyouNaiyou = CadData(i, 10)
                        Kp = CadData(i, 6)
                        ' The orientation test always looks at the first reference line, even when
                        ' ki = 1. A horizontal line stores the crossing's x, a vertical one stores
                        ' its y, and a sloped line stores nothing. The value is coded as
                        ' coord*10+500000 and decoded later as (Val(text)-500000)/10, so for
                        ' example -300 becomes 497000 and then -300 again.
                        If YWidth3(0) = YWidth3(1) Then
                            maincad.ListBox2.Items.Add(CrossPointX * 10 + 500000)
                        ElseIf XWidth3(0) = XWidth3(1) Then
                            maincad.ListBox2.Items.Add(CrossPointY * 10 + 500000)
                        End If
                    End If


                Next

                ' Crossings pair up two by two in list order; with five crossings MAX is Fix(2.5)
                ' = 2, and the fifth one is ignored.
                If maincad.ListBox2.Items.Count >= 2 Then
                    MAX = Fix(maincad.ListBox2.Items.Count / 2)
                    ' Pair K uses list items 2K-2 and 2K-1, so K = 1 takes items 0 and 1, and K =
                    ' 2 takes items 2 and 3.
                    For K = 1 To MAX
                        If ki = 0 Then
                            ' Once ten spans are stored, any further pairs for this reference line
                            ' are dropped without notice.
                            If Vpcount < 10 Then
                                Yuka(Vpcount) = TekiyouNaiyou
                                Vp(Vpcount) = Kp
                                If YWidth3(0) = YWidth3(1) Then
                                    gyouX3(Vpcount) = (Val(maincad.ListBox2.Items(K * 2 - 2).ToString()) - 500000) / 10
                                    gyouY3(Vpcount) = (Val(maincad.ListBox2.Items(K * 2 - 1).ToString()) - 500000) / 10
                                ElseIf XWidth3(0) = XWidth3(1) Then
                                    retuX3(Vpcount) = (Val(maincad.ListBox2.Items(K * 2 - 2).ToString()) - 500000) / 10
                                    retuY3(Vpcount) = (Val(maincad.ListBox2.Items(K * 2 - 1).ToString()) - 500000) / 10
                                End If
                                Vpcount += 1
                            End If
                        ElseIf ki = 1 Then

                            ' Same recording for the second reference line, using the G- and K-
                            ' arrays.
                            If Vpcount < 10 Then
                                GYuka(Vpcount) = TekiyouNaiyou
                                GVp(Vpcount) = Kp
                                If YWidth3(0) = YWidth3(1) Then
                                    G2gyouX3(Vpcount) = (Val(maincad.ListBox2.Items(K * 2 - 2).ToString()) - 500000) / 10
                                    G2gyouY3(Vpcount) = (Val(maincad.ListBox2.Items(K * 2 - 1).ToString()) - 500000) / 10
                                ElseIf XWidth3(0) = XWidth3(1) Then
                                    KYuka(Vpcount) = (Val(maincad.ListBox2.Items(K * 2 - 2).ToString()) - 500000) / 10
                                    KVp(Vpcount) = (Val(maincad.ListBox2.Items(K * 2 - 1).ToString()) - 500000) / 10
                                End If
                                Vpcount += 1
                            End If

                        End If


                    Next
                End If

            Next

        Next


        ' Merging and the final choice run only when the first reference line is vertical;
        ' otherwise YWidth1 and YWidth2 keep the zeros set at the start, and YukaBango and
        ' YukaGoseiBairitu are not changed.
        If XWidth3(0) = XWidth3(1) Then

            ' Slot 0 always opens group 0. Its label is not tested against 0, and its span ends
            ' become the first coordinate pair.
            YWidth1(0) = retuX3(0)
            YWidth1(1) = retuY3(0)
            YBango(0) = Yuka(0)
            YBairitu(0) = Vp(0)
            XIF = 1
            ' Each later slot with the same label adds its span length to the group's end
            ' coordinate. Example: slot 0 spans 100 to 300 and slot 4 has the same label and spans
            ' 500 to 550, so YWidth1(1) becomes 350 and group 0 measures 250, which is 200 + 50.
            For j = 1 To 9
                If Yuka(0) = Yuka(j) Then
                    YWidth1(1) = YWidth1(1) + Math.Abs(retuX3(j) - retuY3(j))
                End If
            Next

            ' A slot opens a new group only if its label differs from every earlier slot and is
            ' not 0. An unfilled slot holds Nothing, which the late-bound comparison treats as 0,
            ' so it is skipped. At this point XIF is always 1, so slot 1 goes straight into group
            ' 1.
            If Yuka(0) <> Yuka(1) Then
                If Yuka(1) <> 0 Then
                    YWidth1(2) = retuX3(1)
                    YWidth1(3) = retuY3(1)
                    YBango(1) = Yuka(1)
                    YBairitu(1) = Vp(1)
                    XIF = XIF + 1
                    For j = 2 To 9
                        If Yuka(1) = Yuka(j) Then
                            YWidth1(3) = YWidth1(3) + Math.Abs(retuX3(j) - retuY3(j))
                        End If
                    Next
                End If
            End If


            ' From slot 2 on, XIF chooses which group entry the new label takes: the next free
            ' one. Slots whose label matches an earlier slot were already added to that slot's
            ' group total.
            If Yuka(0) <> Yuka(2) Then
                If Yuka(1) <> Yuka(2) Then
                    If Yuka(2) <> 0 Then
                        If XIF = 1 Then
                            YWidth1(2) = retuX3(2)
                            YWidth1(3) = retuY3(2)
                            YBango(1) = Yuka(2)
                            YBairitu(1) = Vp(2)
                            XIF = XIF + 1
                            For j = 3 To 9
                                If Yuka(2) = Yuka(j) Then
                                    YWidth1(3) = YWidth1(3) + Math.Abs(retuX3(j) - retuY3(j))
                                End If
                            Next
                        ElseIf XIF = 2 Then
                            YWidth1(4) = retuX3(2)
                            YWidth1(5) = retuY3(2)
                            YBango(2) = Yuka(2)
                            YBairitu(2) = Vp(2)
                            XIF = XIF + 1
                            For j = 3 To 9
                                If Yuka(2) = Yuka(j) Then
                                    YWidth1(5) = YWidth1(5) + Math.Abs(retuX3(j) - retuY3(j))
                                End If
                            Next
                        End If

                    End If
                End If
            End If


            ' Slot 3 can be the second, third or fourth distinct label, so three target entries
            ' are possible.
            If Yuka(0) <> Yuka(3) Then
                If Yuka(1) <> Yuka(3) Then
                    If Yuka(2) <> Yuka(3) Then
                        If Yuka(3) <> 0 Then
                            If XIF = 1 Then
                                YWidth1(2) = retuX3(3)
                                YWidth1(3) = retuY3(3)
                                YBango(1) = Yuka(3)
                                YBairitu(1) = Vp(3)
                                XIF = XIF + 1
                                For j = 4 To 9
                                    If Yuka(3) = Yuka(j) Then
                                        YWidth1(3) = YWidth1(3) + Math.Abs(retuX3(j) - retuY3(j))
                                    End If
                                Next
                            ElseIf XIF = 2 Then
                                YWidth1(4) = retuX3(3)
                                YWidth1(5) = retuY3(3)
                                YBango(2) = Yuka(3)
                                YBairitu(2) = Vp(3)
                                XIF = XIF + 1
                                For j = 4 To 9
                                    If Yuka(3) = Yuka(j) Then
                                        YWidth1(5) = YWidth1(5) + Math.Abs(retuX3(j) - retuY3(j))
                                    End If
                                Next
                            ElseIf XIF = 3 Then
                                YWidth1(6) = retuX3(3)
                                YWidth1(7) = retuY3(3)
                                YBango(3) = Yuka(3)
                                YBairitu(3) = Vp(3)
                                XIF = XIF + 1
                                For j = 4 To 9
                                    If Yuka(3) = Yuka(j) Then
                                        YWidth1(7) = YWidth1(7) + Math.Abs(retuX3(j) - retuY3(j))
                                    End If
                                Next
                            End If
                        End If
                    End If
                End If
            End If

            ' With XIF already at 4, all four entries are in use and no branch matches, so any
            ' further distinct label is ignored.
            If Yuka(0) <> Yuka(4) Then
                If Yuka(1) <> Yuka(4) Then
                    If Yuka(2) <> Yuka(4) Then
                        If Yuka(3) <> Yuka(4) Then
                            If Yuka(4) <> 0 Then
                                If XIF = 1 Then
                                    YWidth1(2) = retuX3(4)
                                    YWidth1(3) = retuY3(4)
                                    YBango(1) = Yuka(4)
                                    YBairitu(1) = Vp(4)
                                    XIF = XIF + 1
                                    For j = 5 To 9
                                        If Yuka(4) = Yuka(j) Then
                                            YWidth1(3) = YWidth1(3) + Math.Abs(retuX3(j) - retuY3(j))
                                        End If
                                    Next
                                ElseIf XIF = 2 Then
                                    YWidth1(4) = retuX3(4)
                                    YWidth1(5) = retuY3(4)
                                    YBango(2) = Yuka(4)
                                    YBairitu(2) = Vp(4)
                                    XIF = XIF + 1
                                    For j = 5 To 9
                                        If Yuka(4) = Yuka(j) Then
                                            YWidth1(5) = YWidth1(5) + Math.Abs(retuX3(j) - retuY3(j))
                                        End If
                                    Next
                                ElseIf XIF = 3 Then
                                    YWidth1(6) = retuX3(4)
                                    YWidth1(7) = retuY3(4)
                                    YBango(3) = Yuka(4)
                                    YBairitu(3) = Vp(4)
                                    XIF = XIF + 1
                                    For j = 5 To 9
                                        If Yuka(4) = Yuka(j) Then
                                            YWidth1(7) = YWidth1(7) + Math.Abs(retuX3(j) - retuY3(j))
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' Slot 5 follows the same rule; only slots 0 to 6 can open a group, and slots 7 to 9
            ' only add length to a group opened earlier.
            If Yuka(0) <> Yuka(5) Then
                If Yuka(1) <> Yuka(5) Then
                    If Yuka(2) <> Yuka(5) Then
                        If Yuka(3) <> Yuka(5) Then
                            If Yuka(4) <> Yuka(5) Then
                                If Yuka(5) <> 0 Then
                                    If XIF = 1 Then
                                        YWidth1(2) = retuX3(5)
                                        YWidth1(3) = retuY3(5)
                                        YBango(1) = Yuka(5)
                                        YBairitu(1) = Vp(5)
                                        XIF = XIF + 1
                                        For j = 6 To 9
                                            If Yuka(5) = Yuka(j) Then
                                                YWidth1(3) = YWidth1(3) + Math.Abs(retuX3(j) - retuY3(j))
                                            End If
                                        Next
                                    ElseIf XIF = 2 Then
                                        YWidth1(4) = retuX3(5)
                                        YWidth1(5) = retuY3(5)
                                        YBango(2) = Yuka(5)
                                        YBairitu(2) = Vp(5)
                                        XIF = XIF + 1
                                        For j = 6 To 9
                                            If Yuka(5) = Yuka(j) Then
                                                YWidth1(5) = YWidth1(5) + Math.Abs(retuX3(j) - retuY3(j))
                                            End If
                                        Next
                                    ElseIf XIF = 3 Then
                                        YWidth1(6) = retuX3(5)
                                        YWidth1(7) = retuY3(5)
                                        YBango(3) = Yuka(5)
                                        YBairitu(3) = Vp(5)
                                        XIF = XIF + 1
                                        For j = 6 To 9
                                            If Yuka(5) = Yuka(j) Then
                                                YWidth1(7) = YWidth1(7) + Math.Abs(retuX3(j) - retuY3(j))
                                            End If
                                        Next
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If


            ' Last slot that can open a group; its search for same-label spans runs only over
            ' slots 7 to 9.
            If Yuka(0) <> Yuka(6) Then
                If Yuka(1) <> Yuka(6) Then
                    If Yuka(2) <> Yuka(6) Then
                        If Yuka(3) <> Yuka(6) Then
                            If Yuka(4) <> Yuka(6) Then
                                If Yuka(5) <> Yuka(6) Then
                                    If Yuka(6) <> 0 Then
                                        If XIF = 1 Then
                                            YWidth1(2) = retuX3(6)
                                            YWidth1(3) = retuY3(6)
                                            YBango(1) = Yuka(6)
                                            YBairitu(1) = Vp(6)
                                            XIF = XIF + 1
                                            For j = 7 To 9
                                                If Yuka(6) = Yuka(j) Then
                                                    YWidth1(3) = YWidth1(3) + Math.Abs(retuX3(j) - retuY3(j))
                                                End If
                                            Next
                                        ElseIf XIF = 2 Then
                                            YWidth1(4) = retuX3(6)
                                            YWidth1(5) = retuY3(6)
                                            YBango(2) = Yuka(6)
                                            YBairitu(2) = Vp(6)
                                            XIF = XIF + 1
                                            For j = 7 To 9
                                                If Yuka(6) = Yuka(j) Then
                                                    YWidth1(5) = YWidth1(5) + Math.Abs(retuX3(j) - retuY3(j))
                                                End If
                                            Next
                                        ElseIf XIF = 3 Then
                                            YWidth1(6) = retuX3(6)
                                            YWidth1(7) = retuY3(6)
                                            YBango(3) = Yuka(6)
                                            YBairitu(3) = Vp(6)
                                            XIF = XIF + 1
                                            For j = 7 To 9
                                                If Yuka(6) = Yuka(j) Then
                                                    YWidth1(7) = YWidth1(7) + Math.Abs(retuX3(j) - retuY3(j))
                                                End If
                                            Next
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' The second reference line is merged the same way, from GYuka, GVp and the span ends
            ' in KYuka and KVp, into YWidth2, GYBango and GYBairitu.
            YWidth2(0) = KYuka(0)
            YWidth2(1) = KVp(0)
            GYBango(0) = GYuka(0)
            GYBairitu(0) = GVp(0)
            XIF = 1
            For j = 1 To 9
                If GYuka(0) = GYuka(j) Then
                    YWidth2(1) = YWidth2(1) + Math.Abs(KYuka(j) - KVp(j))
                End If
            Next

            ' XIF was reset to 1 just above, so this inner test always passes.
            If GYuka(0) <> GYuka(1) Then
                If GYuka(1) <> 0 Then
                    If XIF = 1 Then
                        YWidth2(2) = KYuka(1)
                        YWidth2(3) = KVp(1)
                        GYBango(1) = GYuka(1)
                        GYBairitu(1) = GVp(1)
                        XIF = XIF + 1
                        For j = 2 To 9
                            If GYuka(1) = GYuka(j) Then
                                YWidth2(3) = YWidth2(3) + Math.Abs(KYuka(j) - KVp(j))
                            End If
                        Next
                    End If
                End If
            End If

            ' Same new-label rule for slot 2 of the second line.
            If GYuka(0) <> GYuka(2) Then
                If GYuka(1) <> GYuka(2) Then
                    If GYuka(2) <> 0 Then
                        If XIF = 1 Then
                            YWidth2(2) = KYuka(2)
                            YWidth2(3) = KVp(2)
                            GYBango(1) = GYuka(2)
                            GYBairitu(1) = GVp(2)
                            XIF = XIF + 1
                            For j = 3 To 9
                                If GYuka(2) = GYuka(j) Then
                                    YWidth2(3) = YWidth2(3) + Math.Abs(KYuka(j) - KVp(j))
                                End If
                            Next
                        ElseIf XIF = 2 Then
                            YWidth2(4) = KYuka(2)
                            YWidth2(5) = KVp(2)
                            GYBango(2) = GYuka(2)
                            GYBairitu(2) = GVp(2)
                            XIF = XIF + 1
                            For j = 3 To 9
                                If GYuka(2) = GYuka(j) Then
                                    YWidth2(5) = YWidth2(5) + Math.Abs(KYuka(j) - KVp(j))
                                End If
                            Next
                        End If

                    End If
                End If
            End If

            ' Slot 3 of the second line; it can fill group entry 1, 2 or 3, depending on how many
            ' labels came before.
            If GYuka(0) <> GYuka(3) Then
                If GYuka(1) <> GYuka(3) Then
                    If GYuka(2) <> GYuka(3) Then
                        If GYuka(3) <> 0 Then
                            If XIF = 1 Then
                                YWidth2(2) = KYuka(3)
                                YWidth2(3) = KVp(3)
                                GYBango(1) = GYuka(3)
                                GYBairitu(1) = GVp(3)
                                XIF = XIF + 1
                                For j = 4 To 9
                                    If GYuka(3) = GYuka(j) Then
                                        YWidth2(3) = YWidth2(3) + Math.Abs(KYuka(j) - KVp(j))
                                    End If
                                Next
                            ElseIf XIF = 2 Then
                                YWidth2(4) = KYuka(3)
                                YWidth2(5) = KVp(3)
                                GYBango(2) = GYuka(3)
                                GYBairitu(2) = GVp(3)
                                XIF = XIF + 1
                                For j = 4 To 9
                                    If GYuka(3) = GYuka(j) Then
                                        YWidth2(5) = YWidth2(5) + Math.Abs(KYuka(j) - KVp(j))
                                    End If
                                Next
                            ElseIf XIF = 3 Then
                                YWidth2(6) = KYuka(3)
                                YWidth2(7) = KVp(3)
                                GYBango(3) = GYuka(3)
                                GYBairitu(3) = GVp(3)
                                XIF = XIF + 1
                                For j = 4 To 9
                                    If GYuka(3) = GYuka(j) Then
                                        YWidth2(7) = YWidth2(7) + Math.Abs(KYuka(j) - KVp(j))
                                    End If
                                Next
                            End If
                        End If
                    End If
                End If
            End If

            ' Slot 4 of the second line; with all four entries already used it is ignored.
            If GYuka(0) <> GYuka(4) Then
                If GYuka(1) <> GYuka(4) Then
                    If GYuka(2) <> GYuka(4) Then
                        If GYuka(3) <> GYuka(4) Then
                            If GYuka(4) <> 0 Then
                                If XIF = 1 Then
                                    YWidth2(2) = KYuka(4)
                                    YWidth2(3) = KVp(4)
                                    GYBango(1) = GYuka(4)
                                    GYBairitu(1) = GVp(4)
                                    XIF = XIF + 1
                                    For j = 5 To 9
                                        If GYuka(4) = GYuka(j) Then
                                            YWidth2(3) = YWidth2(3) + Math.Abs(KYuka(j) - KVp(j))
                                        End If
                                    Next
                                ElseIf XIF = 2 Then
                                    YWidth2(4) = KYuka(4)
                                    YWidth2(5) = KVp(4)
                                    GYBango(2) = GYuka(4)
                                    GYBairitu(2) = GVp(4)
                                    XIF = XIF + 1
                                    For j = 5 To 9
                                        If GYuka(4) = GYuka(j) Then
                                            YWidth2(5) = YWidth2(5) + Math.Abs(KYuka(j) - KVp(j))
                                        End If
                                    Next
                                ElseIf XIF = 3 Then
                                    YWidth2(6) = KYuka(4)
                                    YWidth2(7) = KVp(4)
                                    GYBango(3) = GYuka(4)
                                    GYBairitu(3) = GVp(4)
                                    XIF = XIF + 1
                                    For j = 5 To 9
                                        If GYuka(4) = GYuka(j) Then
                                            YWidth2(7) = YWidth2(7) + Math.Abs(KYuka(j) - KVp(j))
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' Slot 5 of the second line, handled by the same branch set.
            If GYuka(0) <> GYuka(5) Then
                If GYuka(1) <> GYuka(5) Then
                    If GYuka(2) <> GYuka(5) Then
                        If GYuka(3) <> GYuka(5) Then
                            If GYuka(4) <> GYuka(5) Then
                                If GYuka(5) <> 0 Then
                                    If XIF = 1 Then
                                        YWidth2(2) = KYuka(5)
                                        YWidth2(3) = KVp(5)
                                        GYBango(1) = GYuka(5)
                                        GYBairitu(1) = GVp(5)
                                        XIF = XIF + 1
                                        For j = 6 To 9
                                            If GYuka(5) = GYuka(j) Then
                                                YWidth2(3) = YWidth2(3) + Math.Abs(KYuka(j) - KVp(j))
                                            End If
                                        Next
                                    ElseIf XIF = 2 Then
                                        YWidth2(4) = KYuka(5)
                                        YWidth2(5) = KVp(5)
                                        GYBango(2) = GYuka(5)
                                        GYBairitu(2) = GVp(5)
                                        XIF = XIF + 1
                                        For j = 6 To 9
                                            If GYuka(5) = GYuka(j) Then
                                                YWidth2(5) = YWidth2(5) + Math.Abs(KYuka(j) - KVp(j))
                                            End If
                                        Next
                                    ElseIf XIF = 3 Then
                                        YWidth2(6) = KYuka(5)
                                        YWidth2(7) = KVp(5)
                                        GYBango(3) = GYuka(5)
                                        GYBairitu(3) = GVp(5)
                                        XIF = XIF + 1
                                        For j = 6 To 9
                                            If GYuka(5) = GYuka(j) Then
                                                YWidth2(7) = YWidth2(7) + Math.Abs(KYuka(j) - KVp(j))
                                            End If
                                        Next
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' Slot 6 of the second line; slots 7 to 9 can only add length to earlier groups.
            If GYuka(0) <> GYuka(6) Then
                If GYuka(1) <> GYuka(6) Then
                    If GYuka(2) <> GYuka(6) Then
                        If GYuka(3) <> GYuka(6) Then
                            If GYuka(4) <> GYuka(6) Then
                                If GYuka(5) <> GYuka(6) Then
                                    If GYuka(6) <> 0 Then
                                        If XIF = 1 Then
                                            YWidth2(2) = KYuka(6)
                                            YWidth2(3) = KVp(6)
                                            GYBango(1) = GYuka(6)
                                            GYBairitu(1) = GVp(6)
                                            XIF = XIF + 1
                                            For j = 7 To 9
                                                If GYuka(6) = GYuka(j) Then
                                                    YWidth2(3) = YWidth2(3) + Math.Abs(KYuka(j) - KVp(j))
                                                End If
                                            Next
                                        ElseIf XIF = 2 Then
                                            YWidth2(4) = KYuka(6)
                                            YWidth2(5) = KVp(6)
                                            GYBango(2) = GYuka(6)
                                            GYBairitu(2) = GVp(6)
                                            XIF = XIF + 1

                                            For j = 7 To 9
                                                If GYuka(6) = GYuka(j) Then
                                                    YWidth2(5) = YWidth2(5) + Math.Abs(KYuka(j) - KVp(j))
                                                End If
                                            Next


                                        ElseIf XIF = 3 Then
                                            YWidth2(6) = KYuka(6)
                                            YWidth2(7) = KVp(6)
                                            GYBango(3) = GYuka(6)
                                            GYBairitu(3) = GVp(6)
                                            XIF = XIF + 1
                                            For j = 7 To 9
                                                If GYuka(6) = GYuka(j) Then
                                                    YWidth2(7) = YWidth2(7) + Math.Abs(KYuka(j) - KVp(j))
                                                End If
                                            Next
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If


            ' Each side sums factor × |span| over its four entries. For example, spans of 200 and
            ' 100 with factors 1.5 and 2 give 300 + 200 = 500. The first line wins when its sum is
            ' smaller or equal, so a tie keeps the first line.
            If YBairitu(0) * Math.Abs(YWidth1(0) - YWidth1(1)) + YBairitu(1) * Math.Abs(YWidth1(2) - YWidth1(3)) + YBairitu(2) * Math.Abs(YWidth1(4) - YWidth1(5)) + YBairitu(3) * Math.Abs(YWidth1(6) - YWidth1(7)) <= GYBairitu(0) * Math.Abs(YWidth2(0) - YWidth2(1)) + GYBairitu(1) * Math.Abs(YWidth2(2) - YWidth2(3)) + GYBairitu(2) * Math.Abs(YWidth2(4) - YWidth2(5)) + GYBairitu(3) * Math.Abs(YWidth2(6) - YWidth2(7)) Then
                YukaBango(0) = YBango(0)
                YukaGoseiBairitu(0) = YBairitu(0)
                ' Entries 1 to 3 with zero length are cleared together with their label and
                ' factor, so an unused or collapsed group reports 0 everywhere. Entry 0 is always
                ' copied, even when its span is zero.
                If Math.Abs((YWidth1(2) - YWidth1(3))) > 0 Then
                    YukaBango(1) = YBango(1)
                    YukaGoseiBairitu(1) = YBairitu(1)
                Else
                    YukaBango(1) = 0
                    YukaGoseiBairitu(1) = 0
                    YWidth1(2) = 0
                    YWidth1(3) = 0
                End If
                If Math.Abs((YWidth1(4) - YWidth1(5))) > 0 Then
                    YukaBango(2) = YBango(2)
                    YukaGoseiBairitu(2) = YBairitu(2)
                Else
                    YukaBango(2) = 0
                    YukaGoseiBairitu(2) = 0
                    YWidth1(4) = 0
                    YWidth1(5) = 0
                End If
                If Math.Abs((YWidth1(6) - YWidth1(7))) > 0 Then
                    YukaBango(3) = YBango(3)
                    YukaGoseiBairitu(3) = YBairitu(3)
                Else
                    YukaBango(3) = 0
                    YukaGoseiBairitu(3) = 0
                    YWidth1(6) = 0
                    YWidth1(7) = 0
                End If
            Else
                ' The second line wins, so its labels and factors go out instead, and its span
                ' ends are copied into YWidth1. After this, YWidth1 holds the chosen line's spans
                ' whichever line wins.
                YukaBango(0) = GYBango(0)
                YukaGoseiBairitu(0) = GYBairitu(0)

                YWidth1(0) = YWidth2(0)
                YWidth1(1) = YWidth2(1)
                ' Same zero-length rule as in the first branch, applied to the second line's
                ' entries 1 to 3 before they are copied.
                If Math.Abs((YWidth2(2) - YWidth2(3))) > 0 Then
                    YukaBango(1) = GYBango(1)
                    YukaGoseiBairitu(1) = GYBairitu(1)
                    YWidth1(2) = YWidth2(2)
                    YWidth1(3) = YWidth2(3)
                Else
                    YukaBango(1) = 0
                    YukaGoseiBairitu(1) = 0
                    YWidth1(2) = 0
                    YWidth1(3) = 0
                End If
                If Math.Abs((YWidth2(4) - YWidth2(5))) > 0 Then
                    YukaBango(2) = GYBango(2)
                    YukaGoseiBairitu(2) = GYBairitu(2)
                    YWidth1(4) = YWidth2(4)
                    YWidth1(5) = YWidth2(5)
                Else
                    YukaBango(2) = 0
                    YukaGoseiBairitu(2) = 0
                    YWidth1(4) = 0
                    YWidth1(5) = 0
                End If
                If Math.Abs((YWidth2(6) - YWidth2(7))) > 0 Then
                    YukaBango(3) = GYBango(3)
                    YukaGoseiBairitu(3) = GYBairitu(3)
                    YWidth1(6) = YWidth2(6)
                    YWidth1(7) = YWidth2(7)
                Else
                    YukaBango(3) = 0
                    YukaGoseiBairitu(3) = 0
                    YWidth1(6) = 0
                    YWidth1(7) = 0
                End If
            End If
        End If

    End Sub

End Module
