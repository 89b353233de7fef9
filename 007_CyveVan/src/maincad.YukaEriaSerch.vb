' Hit-tests the point (WX, WY) against the rectangular areas stored in CadData for the current
' Kaisu and the element kind chosen by WorkSentakuSyile, then marks the area that contains it.
' Each area is a group of rows sharing column 9: its first matching row supplies x1, y1 and y2,
' and its second supplies x2 and the label. Groups are tried from Kaku4Count down to 1, and the
' first hit ends the search, so on overlap the highest-numbered containing group wins. On a hit,
' WorkStyle 6 only records the group number in SentakuKaku4Count; other styles move the group's
' rows into ItijiData and zero them in CadData. The rectangle is then filled white on g (style 1)
' or highlighted with its label on g (style 6) or gM (styles 4 and 5), and ItijiDataCount ends as
' 4 after a hit and 0 after a miss.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Surface used for WorkStyle 1 and 6 drawing; it must be assigned before YukaEriaSerch runs in
    ''' those styles.
    ''' </summary>
    Dim g As System.Drawing.Graphics

    ''' <summary>
    ''' Label text of the group last read, rewritten for display before it is drawn in the
    ''' highlight.
    ''' </summary>
    Dim Heyamei As String
    Private Sub YukaEriaSerch()
        Dim i, i1 As Integer
        Dim ip As System.Drawing.Rectangle
        Dim f1 As Font
        Dim ba As Integer
        Dim Kaku4No As Integer
        Dim Kaku4Sel As Object

        Dim ro As Integer
        Dim h As Integer
        ' Font height shrinks in inverse proportion once scaleFactor passes 0.04, e.g. 0.08 gives
        ' Fix(250*0.04/0.08) = 125; at or below 0.04 it stays 250.
        h = 250
        If scaleFactor > 0.04 Then
            h = CInt(Fix(h * 0.04 / scaleFactor))
        End If
        f1 = New Font("ＭＳ ゴシック", h, System.Drawing.FontStyle.Regular)


        Dim stringFormat1 As New System.Drawing.StringFormat()
        Dim SizeX, Sizey As Single
        Dim myBrush As System.Drawing.SolidBrush
        Dim myPen As System.Drawing.Pen


        ' Default pen and brush; each drawing branch disposes them and creates its own colours,
        ' and both are disposed at SIT.
        myPen = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204))) '暗めの青
        myBrush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255))) '水色

        Dim MyResult As System.Drawing.SizeF
        ' Normalised bounds of the candidate rectangle, smaller value first, filled at SI1.
        Dim SpX1 As Object = 0, SpX2 As Object = 0, SpY1 As Object = 0, SpY2 As Object = 0
        ' Descending order means a higher-numbered group is tested, and can win, before a lower
        ' one.
        For Kaku4No = Kaku4Count To 1 Step -1
            ' i1 counts matched rows of this group: 0 none, 1 after the first corner row, 2 once
            ' the rectangle is complete.
            i1 = 0
            For i = 1 To LineCount

                ' Mode 0 uses rows of kind 2; only rows whose column 11 is 0 and whose column 8
                ' equals the current Kaisu take part.
                If WorkSentakuSyile = 0 And CadData(i, 9) = Kaku4No And CadData(i, 8) = Kaisu And CadData(i, 0) = 2 And CadData(i, 11) = 0 Then


                    ' First row gives the left x and both y values; later rows of the group are
                    ' read only once this is set.
                    If i1 = 0 Then

                        wxx1 = CadData(i, 1)
                        wyy1 = CadData(i, 2)
                        wyy2 = CadData(i, 4)
                        i1 = 1
                        GoTo LOOPEND
                    End If
                    ' Second row completes the rectangle and jumps straight to the hit test, so
                    ' any further rows of the group are ignored.
                    If i1 = 1 Then
                        i1 = 2
                        wxx2 = CadData(i, 3)
                        ' If column 3 repeats x1, column 1 is taken as the opposite x so the
                        ' rectangle does not collapse to zero width.
                        If wxx2 = wxx1 Then wxx2 = CadData(i, 1)
                        Heyamei = CadData(i, 5)
                        SituMeiHyoji = CadData(i, 14)

                        GoTo SI1
                    End If


                ElseIf WorkSentakuSyile = 6 And CadData(i, 9) = Kaku4No And CadData(i, 8) = Kaisu And CadData(i, 0) = 10 And CadData(i, 11) = 0 Then
                    ' The radio buttons filter by column 15: GoTo SI2 abandons the whole group and
                    ' moves to the next lower Kaku4No.
                    If Radio小屋裏.Checked = True Then
                        If Val(CadData(i, 15)) = 1 Then GoTo SI2
                    ElseIf Radio太陽Ｐ.Checked = True Then
                        If Val(CadData(i, 15)) = 0 Then GoTo SI2
                    End If

                    If i1 = 0 Then
                        wxx1 = CadData(i, 1)
                        wyy1 = CadData(i, 2)
                        wyy2 = CadData(i, 4)
                        i1 = 1
                        GoTo LOOPEND
                    End If
                    If i1 = 1 Then
                        i1 = 2
                        wxx2 = CadData(i, 3)
                        If wxx2 = wxx1 Then wxx2 = CadData(i, 1)
                        ' Column 5 is shown with three decimals, e.g. 2.5 becomes "2.500"; ro
                        ' keeps column 15 for the label choice at draw time.
                        Heyamei = Format(CadData(i, 5), "0.000")
                        ro = Val(CadData(i, 15))
                        GoTo SI1
                    End If

                ElseIf WorkSentakuSyile = 10 And CadData(i, 9) = Kaku4No And CadData(i, 8) = Kaisu And CadData(i, 0) = 21 And CadData(i, 11) = 0 Then
                    If i1 = 0 Then
                        wxx1 = CadData(i, 1)
                        wyy1 = CadData(i, 2)
                        wyy2 = CadData(i, 4)
                        i1 = 1
                    ElseIf i1 = 1 Then
                        i1 = 2
                        wxx2 = CadData(i, 3)
                        If wxx2 = wxx1 Then wxx2 = CadData(i, 1)
                        ' A column 5 value of 1 is labelled "Bal"; any other value gives an empty
                        ' label.
                        If CadData(i, 5) = 1 Then
                            Heyamei = "Bal"
                        Else
                            Heyamei = ""
                        End If

                        SituMeiHyoji = CadData(i, 14)
                        GoTo SI1
                    End If
                End If
LOOPEND:
            Next

            ' Reached when fewer than two matching rows exist, so this group is skipped without a
            ' hit test.
            GoTo SI2

SI1:
            ' Orders the corners so the containment test works whatever order the rows stored them
            ' in.
            If wxx1 < wxx2 Then
                SpX1 = wxx1 : SpX2 = wxx2
            Else
                SpX2 = wxx1 : SpX1 = wxx2
            End If

            If wyy1 < wyy2 Then
                SpY1 = wyy1 : SpY2 = wyy2
            Else
                SpY2 = wyy1 : SpY1 = wyy2
            End If

            ' Strict comparisons: a point exactly on an edge is not a hit, e.g. x range 1000 to
            ' 3000 rejects WX = 1000.
            If SpX1 < WX And WX < SpX2 And _
                SpY1 < WY And WY < SpY2 Then

                ' Style 6 only selects; group 1 is kept if any group-1 row of the current kind
                ' exists, otherwise Kaku4Count is used.
                If WorkStyle = 6 Then
                    SentakuKaku4Count = Kaku4No
                    If SentakuKaku4Count = 1 Then
                        Dim fn As Integer : fn = 0
                        For i = 1 To LineCount

                            If WorkSentakuSyile = 0 And CadData(i, 9) = 1 And CadData(i, 8) = Kaisu And CadData(i, 0) = 2 And CadData(i, 11) = 0 Then
                                fn = 1
                            ElseIf WorkSentakuSyile = 6 And CadData(i, 9) = 1 And CadData(i, 8) = Kaisu And CadData(i, 0) = 10 And CadData(i, 11) = 0 Then
                                fn = 1
                            ElseIf WorkSentakuSyile = 10 And CadData(i, 9) = 1 And CadData(i, 8) = Kaisu And CadData(i, 0) = 21 And CadData(i, 11) = 0 Then
                                fn = 1

                            End If
                        Next
                        If fn = 1 Then
                            SentakuKaku4Count = 1
                        Else
                            SentakuKaku4Count = Kaku4Count
                        End If
                    End If
                Else
                    ' Same group-1 check as style 6 decides which group's rows are moved out
                    ' below.
                    Kaku4Sel = Kaku4No
                    Select Case Kaku4Sel
                        Case 1


                            Dim fn As Integer : fn = 0
                            For i = 1 To LineCount

                                If WorkSentakuSyile = 0 And CadData(i, 9) = 1 And CadData(i, 8) = Kaisu And CadData(i, 0) = 2 And CadData(i, 11) = 0 Then
                                    fn = 1
                                ElseIf WorkSentakuSyile = 6 And CadData(i, 9) = 1 And CadData(i, 8) = Kaisu And CadData(i, 0) = 10 And CadData(i, 11) = 0 Then
                                    fn = 1
                                ElseIf WorkSentakuSyile = 10 And CadData(i, 9) = 1 And CadData(i, 8) = Kaisu And CadData(i, 0) = 21 And CadData(i, 11) = 0 Then
                                    fn = 1

                                End If
                            Next
                            If fn = 1 Then
                                Kaku4Sel = 1
                            Else
                                Kaku4Sel = Kaku4Count
                            End If

                    End Select


                    ' ba counts the rows moved; ItijiData is filled from index 1 in CadData order.
                    ba = 0
                    For i = 1 To LineCount

                        If WorkSentakuSyile = 0 And CadData(i, 9) = Kaku4Sel And CadData(i, 8) = Kaisu And CadData(i, 0) = 2 And CadData(i, 11) = 0 Then
                            ba = ba + 1
                            '変数ItijiDataにデータをコピー
                            For lo As Integer = 0 To 15
                                ' Each copied row is zeroed in CadData, so its column 0 no longer
                                ' matches any kind and later searches skip it.
                                ItijiData(ba, lo) = CadData(i, lo)
                                CadData(i, lo) = 0
                            Next
                        ElseIf WorkSentakuSyile = 6 And CadData(i, 9) = Kaku4Sel And CadData(i, 8) = Kaisu And CadData(i, 0) = 10 And CadData(i, 11) = 0 Then
                            ba = ba + 1
                            '変数ItijiDataにデータをコピー
                            For lo As Integer = 0 To 15
                                ItijiData(ba, lo) = CadData(i, lo)
                                CadData(i, lo) = 0
                            Next
                        ElseIf WorkSentakuSyile = 10 And CadData(i, 9) = Kaku4Sel And CadData(i, 8) = Kaisu And CadData(i, 0) = 21 And CadData(i, 11) = 0 Then

                            ba = ba + 1
                            '変数ItijiDataにデータをコピー
                            For lo As Integer = 0 To 15
                                ItijiData(ba, lo) = CadData(i, lo)
                                CadData(i, lo) = 0
                            Next
                        End If
                    Next


                End If
                ' The working corners are set to the ordered bounds so the rectangle and label
                ' centre below use min and max.
                wxx1 = SpX1 : wxx2 = SpX2 : wyy1 = SpY1 : wyy2 = SpY2
                ' Val turns the stored values into numbers, and Int drops fractions before they go
                ' into the integer rectangle.
                ip.X = Int(Val(wxx1))
                ip.Y = Int(Val(wyy1))
                ip.Width = Int(Math.Abs(Val(wxx1) - Val(wxx2)))
                ip.Height = Int(Math.Abs(Val(wyy1) - Val(wyy2)))
                ' Style 1 paints the area white on g without an outline or label.
                If WorkStyle = 1 Then
                    myBrush.Dispose()
                    myBrush = New System.Drawing.SolidBrush(System.Drawing.Color.White)
                    g.FillRectangle(myBrush, ip)

                ElseIf WorkStyle = 6 Then
                    myBrush.Dispose()
                    myBrush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 204, 255)))
                    g.FillRectangle(myBrush, ip)


                    myPen.Dispose()
                    myPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))

                    g.DrawRectangle(myPen, ip)

                    If WorkSentakuSyile = 0 Or WorkSentakuSyile = 10 Then
                        ' Flipping y lets text render upright in a y-up drawing space; the second
                        ' ScaleTransform(1, -1) restores the transform for later drawing.
                        g.ScaleTransform(1, -1)

                        myBrush.Dispose()
                        myBrush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        MyResult = g.MeasureString(Heyamei, f1, 3000, stringFormat1)
                        ' Label is centred in the rectangle, e.g. x from 1000 to 3000 with text
                        ' width 300 gives 2000 - 150 = 1850; y is negated to match the flip.
                        SizeX = Int((Val(wxx1) + Val(wxx2)) / 2) - System.Math.Round(MyResult.Width / 2, 0)
                        Sizey = -Int((Val(wyy1) + Val(wyy2)) / 2) - System.Math.Round(MyResult.Height / 2, 0)
                        g.DrawString(Heyamei, f1, myBrush, SizeX, Sizey)

                        g.ScaleTransform(1, -1)
                    ElseIf WorkSentakuSyile = 6 Then
                        g.ScaleTransform(1, -1)
                        myBrush.Dispose()
                        myBrush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        ' ro = 1 replaces the height label with a fixed text; otherwise "h=" is
                        ' prefixed, e.g. "h=2.500".
                        If ro = 1 Then Heyamei = "太陽光P" Else Heyamei = "h=" & Heyamei
                        MyResult = g.MeasureString(Heyamei, f1, 3000, stringFormat1)
                        SizeX = Int((Val(wxx1) + Val(wxx2)) / 2) - System.Math.Round(MyResult.Width / 2, 0)
                        Sizey = -Int((Val(wyy1) + Val(wyy2)) / 2) - System.Math.Round(MyResult.Height / 2, 0)
                        g.DrawString(Heyamei, f1, myBrush, SizeX, Sizey)

                        g.ScaleTransform(1, -1)
                    End If

                ElseIf WorkStyle = 4 Or WorkStyle = 5 Then
                    ' Styles 4 and 5 draw the same highlight and label as style 6, but on gM
                    ' instead of g.
                    myBrush.Dispose()
                    myBrush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 204, 255)))
                    gM.FillRectangle(myBrush, ip)


                    myPen.Dispose()
                    myPen = New Pen(ColorTranslator.FromOle(RGB(255, 0, 255)))
                    gM.DrawRectangle(myPen, ip)


                    If WorkSentakuSyile = 0 Or WorkSentakuSyile = 10 Then
                        gM.ScaleTransform(1, -1)

                        myBrush.Dispose()
                        myBrush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        MyResult = gM.MeasureString(Heyamei, f1, 3000, stringFormat1)
                        SizeX = Int((Val(wxx1) + Val(wxx2)) / 2) - System.Math.Round(MyResult.Width / 2, 0)
                        Sizey = -Int((Val(wyy1) + Val(wyy2)) / 2) - System.Math.Round(MyResult.Height / 2, 0)
                        gM.DrawString(Heyamei, f1, myBrush, SizeX, Sizey)

                        gM.ScaleTransform(1, -1)

                    ElseIf WorkSentakuSyile = 6 Then
                        gM.ScaleTransform(1, -1)

                        myBrush.Dispose()
                        myBrush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 255)))
                        If ro = 1 Then Heyamei = "太陽光P" Else Heyamei = "h=" & Heyamei

                        MyResult = gM.MeasureString(Heyamei, f1, 3000, stringFormat1)
                        SizeX = Int((Val(wxx1) + Val(wxx2)) / 2) - System.Math.Round(MyResult.Width / 2, 0)
                        Sizey = -Int((Val(wyy1) + Val(wyy2)) / 2) - System.Math.Round(MyResult.Height / 2, 0)
                        gM.DrawString(Heyamei, f1, myBrush, SizeX, Sizey)

                        gM.ScaleTransform(1, -1)
                    End If


                End If


                ' GoTo SIT skips the reset below, so a hit keeps SentakuKaku4Count and
                ' ItijiDataCount.
                ItijiDataCount = 4
                GoTo SIT

            End If
SI2:
        Next
        ' Reached only when no group contained the point, clearing any earlier selection.
        SentakuKaku4Count = 0
        ItijiDataCount = 0
SIT:
        ' Both the hit and miss paths end here, so the drawing objects are disposed on every exit.
        myPen.Dispose()
        myBrush.Dispose()
        stringFormat1.Dispose()
        f1.Dispose()

    End Sub
End Class
