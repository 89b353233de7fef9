' Draws the walls of the floor held in Kaisu from the shared CadData table. Each row i keeps a
' record type in column 0, endpoint coordinates in columns 1 to 4 and a floor number in column 8.
' KabeHyoji can make several passes over rows 1 to LineCount: an optional wide white underlay, a
' main coloured wall pass, a later pass for column-7 value 5 walls, and, when Check枠組壁工法 is clear,
' markers for record types 6, 9, 400 and 8. The main pass also counts braces into KataSujiHonsu
' and calls RenkabeChk, SujikaiView and KabeBairituHyoji2 for each row. KabeSwap disposes each pen
' or brush it replaces, so only the last pair is disposed at the end.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws only rows whose column 8 equals Kaisu, except type 8 records, which are drawn on every
    ''' floor.
    ''' </summary>
    Private Sub KabeHyoji()
        Dim Pen1 As New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim sbr As New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        ' Slots 1 to 4 hold the truncated endpoints x1, y1, x2, y2, and slots 5 and 6 hold the
        ' side offsets of a slanted wall. Slot 0 is never used.
        Dim dai() As Integer
        ReDim dai(6)
        ' The brace tallies restart at zero on every redraw, so the labels at the end show counts
        ' from this pass only.
        KataSujiHonsu(0) = 0
        KataSujiHonsu(1) = 0
        KataSujiHonsu(2) = 0
        KataSujiHonsu(3) = 0
        Dim i As Integer
        Dim baisuu1, baisuu2
        Dim KabeKei As Object
        Dim renrakusen As Rectangle
        ' The white 160-wide strokes are drawn first so that the narrower coloured outlines of the
        ' next loop sit on top of them.
        If Check枠組壁工法.Checked = True Then

            For i = 1 To LineCount
                If CadData(i, 8) = Kaisu And CadData(i, 0) = 4 Then
                    ' KabeSwap disposes the previous pen before this white pen takes its place.
                    ' The width must be set after the swap because a new pen starts at width 1.
                    KabeSwap(Pen1, New Pen(Brushes.White))
                    Pen1.Width = 160
                    ' All three branches draw the same segment from (x1,y1) to (x2,y2), because
                    ' the branch is only taken when the repeated coordinate is equal.
                    If CadData(i, 1) = CadData(i, 3) Then
                        For j = 1 To 4
                            dai(j) = Int(Val(CadData(i, j)))
                        Next j
                        g.DrawLine(Pen1, dai(1), dai(2), dai(1), dai(4))
                    ElseIf CadData(i, 2) = CadData(i, 4) Then
                        For j = 1 To 4
                            dai(j) = Int(Val(CadData(i, j)))
                        Next j

                        g.DrawLine(Pen1, dai(1), dai(2), dai(3), dai(2))
                    Else
                        For j = 1 To 4
                            dai(j) = Int(Val(CadData(i, j)))
                        Next j
                        g.DrawLine(Pen1, dai(1), dai(2), dai(3), dai(4))
                    End If
                End If
            Next i
        End If


        ' When LineCount is 0, nothing is drawn and the labels keep their old text, although the
        ' tallies above were already cleared.
        If LineCount <> 0 Then

            For i = 1 To LineCount
                If CadData(i, 8) = Kaisu And CadData(i, 0) = 4 Then
                    ' Column 7 chooses the wall colour for values 10 to 20. Any other value keeps
                    ' whatever pen the previous row or the underlay left.
                    If CadData(i, 7) = 10 Then
                        KabeSwap(Pen1, New Pen(ColorTranslator.FromOle(RGB(255, 153, 204))))
                    End If
                    If CadData(i, 7) = 11 Then
                        KabeSwap(Pen1, New Pen(ColorTranslator.FromOle(RGB(153, 102, 50))))
                    End If
                    If CadData(i, 7) = 12 Then
                        KabeSwap(Pen1, New Pen(ColorTranslator.FromOle(RGB(0, 255, 255))))
                    End If
                    If CadData(i, 7) = 13 Then
                        KabeSwap(Pen1, New Pen(ColorTranslator.FromOle(RGB(255, 0, 102))))
                    End If
                    If CadData(i, 7) = 14 Then
                        KabeSwap(Pen1, New Pen(ColorTranslator.FromOle(RGB(51, 255, 51))))
                    End If
                    If CadData(i, 7) = 15 Then
                        KabeSwap(Pen1, New Pen(ColorTranslator.FromOle(RGB(153, 0, 204))))
                    End If
                    If CadData(i, 7) = 16 Then
                        KabeSwap(Pen1, New Pen(ColorTranslator.FromOle(RGB(204, 0, 0))))
                    End If
                    If CadData(i, 7) = 17 Then
                        KabeSwap(Pen1, New Pen(ColorTranslator.FromOle(RGB(0, 102, 50))))
                    End If
                    If CadData(i, 7) = 18 Then
                        KabeSwap(Pen1, New Pen(ColorTranslator.FromOle(RGB(0, 0, 255))))
                    End If
                    If CadData(i, 7) = 19 Then
                        KabeSwap(Pen1, New Pen(ColorTranslator.FromOle(RGB(255, 0, 0))))
                    End If
                    If CadData(i, 7) = 20 Then
                        KabeSwap(Pen1, New Pen(ColorTranslator.FromOle(RGB(119, 119, 119))))
                    End If

                    ' Check枠組壁工法 decides the style: checked draws a 150-wide outline of the wall,
                    ' clear draws a thick centre line.
                    If Check枠組壁工法.Checked = True Then
                        If KabeSiyoHyoji = 0 Then
                            ' KabeSiyoHyoji 0 keeps the column-7 colour. KabeSiyoHyoji 1, below,
                            ' replaces it with a colour based on the wall's slope.
                            Pen1.Width = 40

                            If CadData(i, 1) = CadData(i, 3) Then
                                ' For a vertical wall at x 1000 running from y 2000 to y 500, the
                                ' rectangle is X 925, Y 500, width 150 and height 1500, centred on
                                ' the wall.
                                renrakusen.X = Int(Val(CadData(i, 1))) - 75
                                renrakusen.Y = Int(Math.Min(Val(CadData(i, 2)), Val(CadData(i, 4))))
                                renrakusen.Width = 150
                                renrakusen.Height = Int(Math.Abs(Val(CadData(i, 2)) - Val(CadData(i, 4))))
                                g.DrawRectangle(Pen1, renrakusen)

                            ElseIf CadData(i, 2) = CadData(i, 4) Then
                                renrakusen.X = Int(Math.Min(Val(CadData(i, 1)), Val(CadData(i, 3))))
                                renrakusen.Y = Int(Val(CadData(i, 2))) - 75
                                renrakusen.Width = Int(Math.Abs(Val(CadData(i, 1)) - Val(CadData(i, 3))))
                                renrakusen.Height = 150
                                g.DrawRectangle(Pen1, renrakusen)
                            Else
                                ' baisuu1 and baisuu2 are the start minus the end in x and in y.
                                baisuu1 = Val(CadData(i, 1)) - Val(CadData(i, 3))
                                baisuu2 = Val(CadData(i, 2)) - Val(CadData(i, 4))

                                ' KabeKei scales the wall vector down to length 75, which is half
                                ' of the 150 width used by the straight cases.
                                KabeKei = 75 / (Math.Sqrt(baisuu1 ^ 2 + baisuu2 ^ 2))

                                For j = 1 To 4
                                    dai(j) = Int(Val(CadData(i, j)))
                                Next j

                                ' The vector (dai(6), -dai(5)) is perpendicular to the wall and 75
                                ' long. For (0,0)-(300,400): the length is 500, KabeKei is 0.15,
                                ' dai(5) is -45 and dai(6) is -60, so one side line runs from
                                ' (-60,45) to (240,445).
                                dai(5) = Int(baisuu1 * KabeKei)
                                dai(6) = Int(baisuu2 * KabeKei)
                                ' The two long sides are the wall shifted 75 units to each side.
                                ' The next two lines close the ends, which gives a rotated
                                ' rectangle.
                                g.DrawLine(Pen1, dai(1) + dai(6), dai(2) - dai(5), dai(3) + dai(6), dai(4) - dai(5))
                                g.DrawLine(Pen1, dai(1) - dai(6), dai(2) + dai(5), dai(3) - dai(6), dai(4) + dai(5))
                                g.DrawLine(Pen1, dai(1) + dai(6), dai(2) - dai(5), dai(1) - dai(6), dai(2) + dai(5))
                                g.DrawLine(Pen1, dai(3) + dai(6), dai(4) - dai(5), dai(3) - dai(6), dai(4) + dai(5))
                            End If

                        ElseIf KabeSiyoHyoji = 1 Then
                            ' Walls along an axis are grey. Otherwise, if either span is under 50
                            ' the wall is red, under 100 it is pink, and anything else is cyan.
                            ' For example, (0,0)-(30,900) is red and (0,0)-(80,900) is pink.
                            If CadData(i, 1) = CadData(i, 3) Or CadData(i, 2) = CadData(i, 4) Then
                                KabeSwap(Pen1, New Pen(ColorTranslator.FromOle(RGB(100, 100, 100))))
                            ElseIf Math.Abs(CadData(i, 1) - CadData(i, 3)) < 50 Or Math.Abs(CadData(i, 2) - CadData(i, 4)) < 50 Then
                                KabeSwap(Pen1, New Pen(ColorTranslator.FromOle(RGB(255, 0, 0))))
                            ElseIf Math.Abs(CadData(i, 1) - CadData(i, 3)) < 100 Or Math.Abs(CadData(i, 2) - CadData(i, 4)) < 100 Then
                                KabeSwap(Pen1, New Pen(ColorTranslator.FromOle(RGB(255, 208, 255))))
                            Else
                                KabeSwap(Pen1, New Pen(ColorTranslator.FromOle(RGB(128, 255, 255))))
                            End If
                            ' The width must be set again after the swap, because the new pen
                            ' starts at width 1.
                            Pen1.Width = 40
                            If CadData(i, 1) = CadData(i, 3) Then
                                renrakusen.X = Int(Val(CadData(i, 1))) - 75
                                renrakusen.Y = Int(Math.Min(Val(CadData(i, 2)), Val(CadData(i, 4))))
                                renrakusen.Width = 150
                                renrakusen.Height = Int(Math.Abs(Val(CadData(i, 2)) - Val(CadData(i, 4))))
                                g.DrawRectangle(Pen1, renrakusen)

                            ElseIf CadData(i, 2) = CadData(i, 4) Then
                                renrakusen.X = Int(Math.Min(Val(CadData(i, 1)), Val(CadData(i, 3))))
                                renrakusen.Y = Int(Val(CadData(i, 2))) - 75
                                renrakusen.Width = Int(Math.Abs(Val(CadData(i, 1)) - Val(CadData(i, 3))))
                                renrakusen.Height = 150
                                g.DrawRectangle(Pen1, renrakusen)
                            Else

                                baisuu1 = Val(CadData(i, 1)) - Val(CadData(i, 3))
                                baisuu2 = Val(CadData(i, 2)) - Val(CadData(i, 4))

                                KabeKei = 75 / (Math.Sqrt(baisuu1 ^ 2 + baisuu2 ^ 2))

                                For j = 1 To 4
                                    dai(j) = Int(Val(CadData(i, j)))
                                Next j

                                dai(5) = Int(baisuu1 * KabeKei)
                                dai(6) = Int(baisuu2 * KabeKei)
                                g.DrawLine(Pen1, dai(1) + dai(6), dai(2) - dai(5), dai(3) + dai(6), dai(4) - dai(5))
                                g.DrawLine(Pen1, dai(1) - dai(6), dai(2) + dai(5), dai(3) - dai(6), dai(4) + dai(5))
                                g.DrawLine(Pen1, dai(1) + dai(6), dai(2) - dai(5), dai(1) - dai(6), dai(2) + dai(5))
                                g.DrawLine(Pen1, dai(3) + dai(6), dai(4) - dai(5), dai(3) - dai(6), dai(4) + dai(5))

                            End If
                        End If
                    Else

                        If KabeSiyoHyoji = 0 Then
                            ' Without Check枠組壁工法, each wall is one 80-wide stroke from end to end.
                            Pen1.Width = 80
                            For j = 1 To 4
                                dai(j) = Int(Val(CadData(i, j)))
                            Next j
                            g.DrawLine(Pen1, dai(1), dai(2), dai(3), dai(4))

                        ElseIf KabeSiyoHyoji = 1 Then
                            If CadData(i, 1) = CadData(i, 3) Or CadData(i, 2) = CadData(i, 4) Then
                                KabeSwap(Pen1, New Pen(ColorTranslator.FromOle(RGB(100, 100, 100))))
                            ElseIf Math.Abs(CadData(i, 1) - CadData(i, 3)) < 50 Or Math.Abs(CadData(i, 2) - CadData(i, 4)) < 50 Then
                                KabeSwap(Pen1, New Pen(ColorTranslator.FromOle(RGB(255, 0, 0))))
                            ElseIf Math.Abs(CadData(i, 1) - CadData(i, 3)) < 100 Or Math.Abs(CadData(i, 2) - CadData(i, 4)) < 100 Then
                                KabeSwap(Pen1, New Pen(ColorTranslator.FromOle(RGB(255, 208, 255))))
                            Else
                                KabeSwap(Pen1, New Pen(ColorTranslator.FromOle(RGB(128, 255, 255))))
                            End If
                            Pen1.Width = 80
                            For j = 1 To 4
                                dai(j) = Int(Val(CadData(i, j)))
                            Next j
                            g.DrawLine(Pen1, dai(1), dai(2), dai(3), dai(4))
                            If Check枠組壁工法.Checked = True Then
                            Else
                                ' Each endpoint gets a 160 by 160 black square centred on it.
                                g.FillRectangle(Brushes.Black, dai(1) - 80, dai(2) - 80, 160, 160)
                                g.FillRectangle(Brushes.Black, dai(3) - 80, dai(4) - 80, 160, 160)
                            End If
                            ' In slope-colour mode, the rest of the loop is skipped for this row.
                            ' As a result, brace counting, RenkabeChk, SujikaiView and
                            ' KabeBairituHyoji2 do not run, and the tallies stay at zero.
                            Continue For

                        End If
                        ' SujikaiZusi is filled with this row's columns 10, 1 to 4, 11 and 12,
                        ' ahead of the SujikaiView calls below.
                        SujikaiZusi(0) = CadData(i, 10)
                        SujikaiZusi(1) = CadData(i, 1)
                        SujikaiZusi(2) = CadData(i, 2)
                        SujikaiZusi(3) = CadData(i, 3)
                        SujikaiZusi(4) = CadData(i, 4)
                        SujikaiZusi(5) = CadData(i, 11)
                        SujikaiZusi(6) = CadData(i, 12)
                        ' Column 10 sorts a brace into one of two groups, and column 12 picks the
                        ' slot. The first group goes to slot 0 when column 12 is 1 and slot 2 when
                        ' it is 2; the second group goes to slots 1 and 3. Any other column-12
                        ' value is not counted.
                        If CadData(i, 10) = 1 Or CadData(i, 10) = 5 Or CadData(i, 10) = 9 Or CadData(i, 10) = 12 Or CadData(i, 10) = 14 Or CadData(i, 10) = 16 Then

                            If CadData(i, 12) = 1 Then
                                KataSujiHonsu(0) = KataSujiHonsu(0) + 1
                            ElseIf CadData(i, 12) = 2 Then
                                KataSujiHonsu(2) = KataSujiHonsu(2) + 1
                            End If
                        ElseIf CadData(i, 10) = 2 Or CadData(i, 10) = 6 Or CadData(i, 10) = 10 Or CadData(i, 10) = 13 Or CadData(i, 10) = 15 Or CadData(i, 10) = 17 Then
                            If CadData(i, 12) = 1 Then
                                KataSujiHonsu(1) = KataSujiHonsu(1) + 1
                            ElseIf CadData(i, 12) = 2 Then
                                KataSujiHonsu(3) = KataSujiHonsu(3) + 1
                            End If
                        ElseIf CadData(i, 10) = 30 Then
                            If CadData(i, 11) = 1 Or CadData(i, 11) = 4 Or CadData(i, 11) = 7 Then
                                If CadData(i, 12) = 1 Then
                                    KataSujiHonsu(0) = KataSujiHonsu(0) + 1
                                ElseIf CadData(i, 12) = 2 Then
                                    KataSujiHonsu(2) = KataSujiHonsu(2) + 1
                                End If
                            ElseIf CadData(i, 11) = 2 Or CadData(i, 11) = 5 Or CadData(i, 11) = 8 Then
                                If CadData(i, 12) = 1 Then
                                    KataSujiHonsu(1) = KataSujiHonsu(1) + 1
                                ElseIf CadData(i, 12) = 2 Then
                                    KataSujiHonsu(3) = KataSujiHonsu(3) + 1
                                End If
                            End If
                        End If
                        If Miman900Chk = 0 Then
                            ' Fix truncates the wall length. For (0,0)-(600,600), the length 848.5
                            ' becomes 848, which is below 899. For (0,0)-(910,0), it is 910, which
                            ' is not.
                            SumSyahen = Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))

                            If SumSyahen < 899 Then
                                ' A short wall with DFRenkabe False gets no SujikaiView call at
                                ' all. Long walls, or any wall when Miman900Chk is non-zero, go
                                ' straight to the SujikaiView check.
                                If DFRenkabe = True Then
                                    ' RenkabeDATAChk is loaded with this row's type, endpoints,
                                    ' floor and column 12 before RenkabeChk runs.
                                    RenkabeDATAChk(0) = CadData(i, 0)
                                    RenkabeDATAChk(1) = CadData(i, 1)
                                    RenkabeDATAChk(2) = CadData(i, 2)
                                    RenkabeDATAChk(3) = CadData(i, 3)
                                    RenkabeDATAChk(4) = CadData(i, 4)
                                    RenkabeDATAChk(5) = CadData(i, 8)
                                    RenkabeDATAChk(6) = CadData(i, 12)
                                    RenkabeChk()

                                    If 筋かい方向表示ToolStripMenuItem.Checked = True Then SujikaiView()
                                End If
                            ElseIf 筋かい方向表示ToolStripMenuItem.Checked = True Then
                                SujikaiView()
                            End If
                        ElseIf 筋かい方向表示ToolStripMenuItem.Checked = True Then
                            SujikaiView()
                        End If
                    End If
                    ' Column-7 value 5 walls skip KabeBairituHyoji2 here. The next loop passes
                    ' them to TansenSentakuHyoji instead.
                    If CadData(i, 7) = 5 Then
                    Else
                        KabeNumber = i
                        KabeBairituHyoji2()

                    End If


                End If
            Next i

            ' This runs after the main loop, so TansenSentakuHyoji draws over every wall drawn in
            ' the main loop.
            For i = 1 To LineCount
                If CadData(i, 8) = Kaisu And CadData(i, 0) = 4 Then
                    If CadData(i, 7) = 5 Then
                        KabeNumber = i
                        TansenSentakuHyoji()
                    End If

                End If
            Next i

            ' The point markers below are drawn only when Check枠組壁工法 is clear.
            If Check枠組壁工法.Checked = True Then
            Else

                For i = 1 To LineCount
                    ' Type 6 records use only their first point: a 160 square centred on (x1,y1),
                    ' magenta when column 7 is 5 and teal otherwise.
                    If CadData(i, 8) = Kaisu And CadData(i, 0) = 6 Then
                        If CadData(i, 7) = 5 Then
                            KabeSwap(sbr, New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255))))
                        Else
                            KabeSwap(sbr, New SolidBrush(ColorTranslator.FromOle(RGB(0, 153, 153))))
                        End If
                        For j = 1 To 2
                            dai(j) = Int(Val(CadData(i, j)))
                        Next j

                        g.FillRectangle(sbr, dai(1) - 80, dai(2) - 80, 160, 160)
                    End If
                Next i

                For i = 1 To LineCount
                    ' Type 9 records are drawn as an unfilled 560 square centred on their point,
                    ' using a fresh width-1 blue pen.
                    If CadData(i, 8) = Kaisu And CadData(i, 0) = 9 Then
                        KabeSwap(Pen1, New Pen(ColorTranslator.FromOle(RGB(0, 0, 255))))
                        For j = 1 To 2
                            dai(j) = Int(Val(CadData(i, j)))
                        Next j

                        g.DrawRectangle(Pen1, dai(1) - 280, dai(2) - 280, 560, 560)

                    End If
                Next i

                For i = 1 To LineCount
                    ' Type 400 records are drawn as a filled circle of diameter 200, magenta when
                    ' column 7 is 5 and blue otherwise.
                    If CadData(i, 8) = Kaisu And CadData(i, 0) = 400 Then
                        If CadData(i, 7) = 5 Then
                            KabeSwap(sbr, New SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255))))
                        Else
                            KabeSwap(sbr, New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 255))))
                        End If
                        For j = 1 To 2
                            dai(j) = Int(Val(CadData(i, j)))
                        Next j

                        g.FillEllipse(sbr, dai(1) - 100, dai(2) - 100, 200, 200)

                    End If
                Next i

                For i = 1 To LineCount
                    ' Type 8 records are matched on type alone, so their 500-wide red circle
                    ' appears on every floor.
                    If CadData(i, 0) = 8 Then
                        KabeSwap(Pen1, New Pen(ColorTranslator.FromOle(RGB(255, 0, 0))))
                        For j = 1 To 2
                            dai(j) = Int(Val(CadData(i, j)))
                        Next j

                        g.DrawEllipse(Pen1, dai(1) - 250, dai(2) - 250, 500, 500)
                    End If
                Next i
            End If

            ' The labels are updated only in KabeSiyoHyoji 0 mode. When Check枠組壁工法 is checked,
            ' counting never runs, so they show 0.
            If KabeSiyoHyoji = 0 Then
                Label筋かい数１.Text = KataSujiHonsu(0)
                Label筋かい数２.Text = KataSujiHonsu(1)
                Label筋かい数３.Text = KataSujiHonsu(2)
                Label筋かい数４.Text = KataSujiHonsu(3)
            End If
        End If

        ' Only the last pen and brush installed are still undisposed, because KabeSwap already
        ' disposed each one it replaced.
        Pen1.Dispose()
        sbr.Dispose()
    End Sub

    ''' <summary>
    ''' Disposes the object currently held in target, then stores value there. Because target is
    ''' passed ByRef, the caller's variable itself changes. Callers pass a newly created pen or
    ''' brush each time.
    ''' </summary>
    Private Sub KabeSwap(Of T As {Class, IDisposable})(ByRef target As T, ByVal value As T)
        If target IsNot Nothing Then target.Dispose()
        target = value
    End Sub

End Class
