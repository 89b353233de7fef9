' Paints the type-41 records of the shared CadData table that belong to the current floor (column
' 8 equal to Kaisu) onto the shared Graphics g. JUNKabeHyoji draws a dashed line parallel to each
' record and filters records by length and by RenkabeChk2 and KaikokabeTairyokuChk. Records that
' pass get endpoint squares and a one-character label, and the routine ends by calling
' TansenSentakuHyoji. JUNKabeHiHyoji draws only the grey dashed lines, with no filtering or
' labels. Both read rows 1 to LineCount of CadData, with columns 1–4 holding the endpoint
' coordinates x1, y1, x2, y2.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub JUNKabeHyoji()
        Dim X!, Y!
        Dim Moji As String = ""
        Dim A As Double
        Dim Pen1 As New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
        Dim brush As New SolidBrush(ColorTranslator.FromOle(RGB(255, 102, 0)))
        Dim fontsz2 As Integer
        Dim i As Integer
        Dim BB As Integer
        Dim KabeZahyo(6) As Integer

        ' The label font is 220 units while scaleFactor is at most 0.04 and shrinks in inverse
        ' proportion above that. For example, scaleFactor 0.08 gives Fix(220*0.04/0.08) = 110.
        fontsz2 = 220
        If scaleFactor > 0.04 Then
            fontsz2 = Fix(fontsz2 * 0.04 / scaleFactor)
        End If

        Dim UnderLineFont As Font
        UnderLineFont = New Font("ＭＳ Ｐゴシック", fontsz2, FontStyle.Regular)

        Dim strf As New StringFormat
        ' An empty table returns at once, but the font, format, pen and brush are disposed first
        ' because nothing else releases them.
        If LineCount = 0 Then UnderLineFont.Dispose() : strf.Dispose() : Pen1.Dispose() : brush.Dispose() : Exit Sub
        For i = 1 To LineCount
            If CadData(i, 8) = Kaisu And CadData(i, 0) = 41 Then
                ' Column 7 selects the line colour for codes 36 to 41. Any other code keeps
                ' whatever pen the previous matching record left, which is grey only until the
                ' first coloured record.
                If CadData(i, 7) = 36 Then
                    Pen1.Dispose()
                    Pen1 = New Pen(ColorTranslator.FromOle(RGB(204, 0, 204)))
                End If
                If CadData(i, 7) = 37 Then
                    Pen1.Dispose()
                    Pen1 = New Pen(ColorTranslator.FromOle(RGB(0, 0, 204)))
                End If
                If CadData(i, 7) = 38 Then
                    Pen1.Dispose()
                    Pen1 = New Pen(ColorTranslator.FromOle(RGB(0, 153, 153)))
                End If
                If CadData(i, 7) = 39 Then
                    Pen1.Dispose()
                    Pen1 = New Pen(ColorTranslator.FromOle(RGB(204, 51, 51)))
                End If
                If CadData(i, 7) = 40 Then
                    Pen1.Dispose()
                    Pen1 = New Pen(ColorTranslator.FromOle(RGB(51, 0, 0)))
                End If
                If CadData(i, 7) = 41 Then
                    Pen1.Dispose()
                    Pen1 = New Pen(ColorTranslator.FromOle(RGB(128, 128, 0)))
                End If
                Pen1.DashStyle = Drawing.Drawing2D.DashStyle.Dash
                For BB = 1 To 4
                    KabeZahyo(BB) = Val(CadData(i, BB))
                Next BB

                ' The dashed line is offset 80 units from the record. A vertical record shifts
                ' right, a horizontal one shifts down in y, and a slanted one shifts along the
                ' perpendicular.
                If CadData(i, 1) = CadData(i, 3) Then
                    g.DrawLine(Pen1, KabeZahyo(1) + 80, KabeZahyo(2), KabeZahyo(3) + 80, KabeZahyo(4))
                ElseIf CadData(i, 2) = CadData(i, 4) Then
                    g.DrawLine(Pen1, KabeZahyo(1), KabeZahyo(2) - 80, KabeZahyo(3), KabeZahyo(4) - 80)
                Else
                    Dim KouHon1, KouHon1X, KouHon1Y
                    KouHon1X = Val(CadData(i, 1)) - Val(CadData(i, 3))
                    KouHon1Y = Val(CadData(i, 2)) - Val(CadData(i, 4))
                    ' The factor scales the direction vector to length 80, and its rotated form
                    ' (−dy, dx) is used as the offset. For (0,0)→(300,400), dx=−300, dy=−400,
                    ' length 500, factor 0.16, giving (5)=−48, (6)=−64 and an offset of (+64,
                    ' −48), whose length is 80.
                    KouHon1 = (80 / Math.Sqrt(KouHon1X ^ 2 + KouHon1Y ^ 2))
                    KabeZahyo(5) = KouHon1X * KouHon1
                    KabeZahyo(6) = KouHon1Y * KouHon1
                    g.DrawLine(Pen1, KabeZahyo(1) - KabeZahyo(6), KabeZahyo(2) + KabeZahyo(5), KabeZahyo(3) - KabeZahyo(6), KabeZahyo(4) + KabeZahyo(5))
                End If
                ' The length is computed after the dashed line is drawn, so records rejected below
                ' still show the line but get no squares or label.
                SumSyahen = Fix(Math.Sqrt((CadData(i, 3) - CadData(i, 1)) ^ 2 + (CadData(i, 4) - CadData(i, 2)) ^ 2))
                ' Records with column 9 above 1 are kept only when their truncated length lies
                ' between 899 and 2001 inclusive. When Miman900Chk is False, other records shorter
                ' than 899 are kept only if DFRenkabe is on and RenkabeChk2 sets Renkabe.
                If CadData(i, 9) > 1 Then
                    If SumSyahen < 899 OrElse SumSyahen > 2001 Then Continue For
                ElseIf Miman900Chk = False Then
                    If SumSyahen < 899 Then
                        If DFRenkabe = False Then
                            Continue For
                        Else
                            RenkabeDATAChk(0) = CadData(i, 0)
                            RenkabeDATAChk(1) = CadData(i, 1)
                            RenkabeDATAChk(2) = CadData(i, 2)
                            RenkabeDATAChk(3) = CadData(i, 3)
                            RenkabeDATAChk(4) = CadData(i, 4)
                            RenkabeDATAChk(5) = CadData(i, 8)
                            RenkabeDATAChk(6) = CadData(i, 12)
                            Call RenkabeChk2()
                            If Renkabe = False Then Continue For
                        End If
                    End If
                End If

                ' Records with column 9 above 1 also need KaikokabeTairyokuChk to set
                ' KaikokabeKeisanChk. It reads the type, coordinates, floor, column 12 and column
                ' 9 copied into JunkabeDATAChk.
                If CadData(i, 9) > 1 Then
                    JunkabeDATAChk(0) = CadData(i, 0)
                    JunkabeDATAChk(1) = CadData(i, 1)
                    JunkabeDATAChk(2) = CadData(i, 2)
                    JunkabeDATAChk(3) = CadData(i, 3)
                    JunkabeDATAChk(4) = CadData(i, 4)
                    JunkabeDATAChk(5) = CadData(i, 8)
                    JunkabeDATAChk(6) = CadData(i, 12)
                    JunkabeDATAChk(7) = CadData(i, 9)
                    Call KaikokabeTairyokuChk()
                    If KaikokabeKeisanChk = False Then Continue For
                End If

                ' The brush is reset to orange on each record, so both endpoint squares (160×160,
                ' centred on each end) are orange. A label whose column 7 is outside 36–41 also
                ' stays orange.
                brush.Dispose()
                brush = New SolidBrush(ColorTranslator.FromOle(RGB(255, 102, 0)))
                g.FillRectangle(brush, KabeZahyo(1) - 80, KabeZahyo(2) - 80, 160, 160)
                g.FillRectangle(brush, KabeZahyo(3) - 80, KabeZahyo(4) - 80, 160, 160)


                If CadData(i, 7) = 36 Then
                    brush.Dispose()
                    brush = New SolidBrush(ColorTranslator.FromOle(RGB(204, 0, 204)))
                End If
                If CadData(i, 7) = 37 Then
                    brush.Dispose()
                    brush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 0, 204)))
                End If
                If CadData(i, 7) = 38 Then
                    brush.Dispose()
                    brush = New SolidBrush(ColorTranslator.FromOle(RGB(0, 153, 153)))
                End If
                If CadData(i, 7) = 39 Then
                    brush.Dispose()
                    brush = New SolidBrush(ColorTranslator.FromOle(RGB(204, 51, 51)))
                End If
                If CadData(i, 7) = 40 Then
                    brush.Dispose()
                    brush = New SolidBrush(ColorTranslator.FromOle(RGB(51, 0, 0)))
                End If
                If CadData(i, 7) = 41 Then
                    brush.Dispose()
                    brush = New SolidBrush(ColorTranslator.FromOle(RGB(128, 128, 0)))
                End If

                ' Flipping y makes text draw upright, which is why every label Y below is negated.
                ' The second flip at the end of the record restores the transform, so no Continue
                ' For may be placed between the two flips.
                g.ScaleTransform(1, -1)

                ' Column 9 values 1–5 choose the label character. Any other value reuses the
                ' previous record's character, or the empty string if none was set yet.
                If CadData(i, 9) = 1 Then
                    Moji = "準"
                ElseIf CadData(i, 9) = 2 Then
                    Moji = "戸"
                ElseIf CadData(i, 9) = 3 Then
                    Moji = "大"
                ElseIf CadData(i, 9) = 4 Then
                    Moji = "中"
                ElseIf CadData(i, 9) = 5 Then
                    Moji = "小"
                End If

                '文字の大きさと配置する場所を取得

                Dim sz2 As SizeF = g.MeasureString(Moji, UnderLineFont, 3000, strf)
                ' A horizontal label is centred on the midpoint and offset 100 units from the
                ' second endpoint's y.
                If CadData(i, 2) = CadData(i, 4) Then
                    X = (KabeZahyo(1) + KabeZahyo(3)) / 2 - sz2.Width / 2
                    Y = -KabeZahyo(4) + 100
                    g.DrawString(Moji, UnderLineFont, brush, X, Y)
                ElseIf CadData(i, 1) = CadData(i, 3) Then
                    ' With YkabeMojiHyojiChk the label is rotated −90° about the point (x2, mid-y)
                    ' and centred there. Otherwise it is drawn upright, 100 units right of x2 and
                    ' vertically centred on the midpoint.
                    If YkabeMojiHyojiChk = True Then
                        X = KabeZahyo(3)
                        Y = -(KabeZahyo(2) + KabeZahyo(4)) / 2
                        g.TranslateTransform(X, Y)
                        g.RotateTransform(-90)
                        g.DrawString(Moji, UnderLineFont, brush, -sz2.Width / 2, 100)
                        g.RotateTransform(90)
                        g.TranslateTransform(-X, -Y)
                    Else
                        X = Int(KabeZahyo(3)) + 100
                        Y = -Int((KabeZahyo(2) + KabeZahyo(4)) / 2) - Math.Round(sz2.Height / 2, 0)
                        g.DrawString(Moji, UnderLineFont, brush, X, Y)
                    End If
                Else
                    If NanameMojiHyojiChk = True Then
                        Dim KouHon1 As Double
                        ' The angle is the slope's arctangent in degrees, truncated to one
                        ' decimal, so 400/300 gives 53.1. Angles strictly between −90 and −45 get
                        ' 180 added, so −60 becomes 120.
                        KouHon1 = (KabeZahyo(4) - KabeZahyo(2)) / (KabeZahyo(3) - KabeZahyo(1))
                        KouHon1 = Math.Atan(KouHon1)
                        A = (Fix(KouHon1 * 1800 / Math.PI)) / 10
                        If A < -45 And A > -90 Then
                            A = 180 + A
                        End If
                        X = (KabeZahyo(1) + KabeZahyo(3)) / 2
                        Y = -(KabeZahyo(2) + KabeZahyo(4)) / 2

                        ' The rotation is undone in reverse order, so g returns to the
                        ' flipped-only state before the next record.
                        g.TranslateTransform(X, Y)
                        g.RotateTransform(-A)
                        g.DrawString(Moji, UnderLineFont, brush, -sz2.Width / 2, 100)
                        g.RotateTransform(A)
                        g.TranslateTransform(-X, -Y)

                    Else
                        ' Without diagonal rotation, column 12 value 3 centres the label on the
                        ' midpoint and value 4 puts it 100 units right of the midpoint. Other
                        ' column 12 values draw no label.
                        If CadData(i, 12) = 3 Then
                            If KabeZahyo(2) < KabeZahyo(4) Then
                                X = (KabeZahyo(1) + KabeZahyo(3)) / 2 - sz2.Width / 2
                                Y = -((KabeZahyo(2) + KabeZahyo(4)) / 2) + (sz2.Height / 2)
                                g.DrawString(Moji, UnderLineFont, brush, X, Y)
                            Else
                                X = (KabeZahyo(1) + KabeZahyo(3)) / 2 - sz2.Width / 2
                                Y = -((KabeZahyo(2) + KabeZahyo(4)) / 2) + (sz2.Height / 2)
                                g.DrawString(Moji, UnderLineFont, brush, X, Y)
                            End If
                        ElseIf CadData(i, 12) = 4 Then
                            X = (KabeZahyo(1) + KabeZahyo(3)) / 2 + 100
                            Y = -(KabeZahyo(2) + KabeZahyo(4)) / 2 - sz2.Height / 2
                            g.DrawString(Moji, UnderLineFont, brush, X, Y)
                        End If
                    End If
                End If
                g.ScaleTransform(1, -1)

            End If
        Next i
        ' The second pass runs only after every line, square and label has been drawn, so
        ' TansenSentakuHyoji paints over them. Each type-41 record on this floor with column 7
        ' equal to 5 is passed in through KabeNumber.
        For i = 1 To LineCount
            If CadData(i, 8) = Kaisu And CadData(i, 0) = 41 And CadData(i, 7) = 5 Then
                KabeNumber = i
                Call TansenSentakuHyoji()
            End If
        Next i
        UnderLineFont.Dispose()
        strf.Dispose()
        Pen1.Dispose()
        brush.Dispose()
    End Sub
    ''' <summary>
    ''' Draws only the dashed offset lines in grey for the current floor, with no colour, length
    ''' filter, squares or labels.
    ''' </summary>
    Private Sub JUNKabeHiHyoji()
        Dim ii, i As Integer
        Dim KabeZahyo(6) As Integer
        Dim Pen1 As New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
        If LineCount = 0 Then Pen1.Dispose() : Exit Sub
        For ii = 1 To LineCount
            If CadData(ii, 8) = Kaisu And CadData(ii, 0) = 41 Then
                Pen1.DashStyle = Drawing.Drawing2D.DashStyle.Dash
                ' Coordinates are truncated with Int before drawing, while JUNKabeHyoji assigns
                ' them to its Integer array without truncation.
                If CadData(ii, 1) = CadData(ii, 3) Then
                    For i = 1 To 4
                        KabeZahyo(i) = Int(Val(CadData(ii, i)))
                    Next i
                    g.DrawLine(Pen1, KabeZahyo(1) + 80, KabeZahyo(2), KabeZahyo(3) + 80, KabeZahyo(4))
                ElseIf CadData(ii, 2) = CadData(ii, 4) Then
                    For i = 1 To 4
                        KabeZahyo(i) = Int(Val(CadData(ii, i)))
                    Next i
                    g.DrawLine(Pen1, KabeZahyo(1), KabeZahyo(2) - 80, KabeZahyo(3), KabeZahyo(4) - 80)
                Else
                    For i = 1 To 4
                        KabeZahyo(i) = Int(Val(CadData(ii, i)))
                    Next i
                    ' Slanted records here are shifted by a fixed (+80, −80) rather than along the
                    ' perpendicular used in JUNKabeHyoji, so the two routines place slanted lines
                    ' differently.
                    g.DrawLine(Pen1, KabeZahyo(1) + 80, KabeZahyo(2) - 80, KabeZahyo(3) + 80, KabeZahyo(4) - 80)
                End If
            End If
        Next ii
        Pen1.Dispose()

    End Sub
End Class
