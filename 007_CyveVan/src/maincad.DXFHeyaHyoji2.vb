' Draws imported DXF drawing data for a level next to the current one, and draws dashed lines for
' selected CAD records on the current level, all onto the shared Graphics object g. DXFHeyaHyoji2
' turns Kaisu and the checked radio button into a level number, picks DxfData1, DxfData2 or
' DxfData3 for levels 1 to 3, and draws each record as a line, circle or text with one pen, brush
' and font. KoyauraHiHyoji scans CadData and draws matching records as thick dashed lines. Both
' methods draw in g's current transform, and text drawing flips the Y axis only for as long as it
' needs to.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.MessageBox
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub DXFHeyaHyoji2()
        '***************************************************************
        '名前      DXFHeyaHyoji2
        '機能      ＤＸＦファイル柱芯表示
        '返り値    なし
        '機能説明  以下に対しての柱芯表示
        '***************************************************************
        Dim PenM1 As New Pen(ColorTranslator.FromOle(RGB(51, 51, 0)))
        Dim brush As New SolidBrush(ColorTranslator.FromOle(RGB(51, 51, 0)))
        Dim p(4) As Integer
        Dim kai As Integer
        Dim i As Integer
        Dim r As Integer
        Dim myFont As System.Drawing.Font
        Dim strBuf As String = ""
        Dim textX As Single
        Dim textY As Single
        Dim moji As Integer

        ' The base text size is 250, shrunk in proportion when scaleFactor is above 0.04: a
        ' scaleFactor of 0.08 gives Fix(250 * 0.04 / 0.08) = 125. This first font is only a
        ' placeholder, because each text record replaces it.
        moji = 250
        If scaleFactor > 0.04 Then
            moji = Fix(moji * 0.04 / scaleFactor)
        End If
        myFont = New System.Drawing.Font("ＭＳ Ｐゴシック", moji, FontStyle.Regular)
        'StringFormatオブジェクトの作成
        Dim sf As New StringFormat()
        ' If no radio button is checked, kai stays 0, nothing is drawn and only the disposals at
        ' the end run. A level outside 1 to 3 also draws nothing: Kaisu 1 with the lower level
        ' gives 0, and Kaisu 3 with the upper level gives 4.
        If RadioButton下階.Checked = True Then
            kai = Kaisu - 1
        ElseIf RadioButton当階.Checked = True Then
            myFont.Dispose()
            PenM1.Dispose()
            brush.Dispose()
            sf.Dispose()
            Exit Sub
        ElseIf RadioButton上階.Checked = True Then
            kai = Kaisu + 1
        End If

        If kai = 1 Then
            If DxfData1count > 0 Then
                ' In each record, column 0 is the kind (1 line, 2 circle, 3 text), columns 1 to 4
                ' are coordinates, and column 6 is a line-style code from 0 to 4 or the text
                ' itself. The pen is reused between records, so a code outside 0 to 4 keeps the
                ' previous record's dash style.
                For i = 1 To DxfData1count
                    If DxfData1(i, 6) = 0 Then
                        PenM1.DashStyle = Drawing2D.DashStyle.Solid
                    End If
                    If DxfData1(i, 6) = 1 Then
                        PenM1.DashStyle = Drawing2D.DashStyle.Dash
                    End If
                    If DxfData1(i, 6) = 2 Then
                        PenM1.DashStyle = Drawing2D.DashStyle.Dot
                    End If
                    If DxfData1(i, 6) = 3 Then
                        PenM1.DashStyle = Drawing2D.DashStyle.DashDot
                    End If
                    If DxfData1(i, 6) = 4 Then
                        PenM1.DashStyle = Drawing2D.DashStyle.DashDotDot
                    End If

                    If DxfData1(i, 0) = 1 Then
                        For r = 1 To 4
                            ' Val parses the stored value and Int rounds it down, so "12.7"
                            ' becomes 12 and "-3.2" becomes -4.
                            p(r) = Int(Val(DxfData1(i, r)))
                        Next
                        g.DrawLine(PenM1, p(1), p(2), p(3), p(4))
                    ElseIf DxfData1(i, 0) = 2 Then
                        For r = 1 To 3
                            p(r) = Int(Val(DxfData1(i, r)))
                        Next
                        ' DrawEllipse needs a bounding box, so the centre (p1, p2) and radius p3
                        ' become a square with its corner at centre minus radius. For example,
                        ' centre (100, 200) with radius 50 gives a 100 by 100 box at (50, 150).
                        g.DrawEllipse(PenM1, p(1) - p(3), p(2) - p(3), p(3) * 2, p(3) * 2)
                    ElseIf DxfData1(i, 0) = 3 Then
                        ' Negating Y here keeps the text upright. The second ScaleTransform after
                        ' drawing restores the transform, so later lines and circles are not
                        ' affected.
                        g.ScaleTransform(1, -1)
                        moji = DxfData1(i, 3)
                        If scaleFactor > 0.04 Then
                            moji = Fix(moji * 0.04 / scaleFactor)
                        End If
                        ' A Font needs a size above zero, and Fix can give 0 for small heights:
                        ' height 10 with scaleFactor 0.5 gives Fix(0.8) = 0, which becomes 1.
                        If moji < 1 Then moji = 1
                        ' The previous font is released before it is replaced. The last one is
                        ' released at the end of the method.
                        myFont.Dispose()
                        myFont = New System.Drawing.Font("ＭＳ Ｐゴシック", moji, FontStyle.Regular)
                        strBuf = DxfData1(i, 6)
                        For r = 1 To 2
                            p(r) = Int(Val(DxfData1(i, r)))
                        Next

                        ' Only the measured height is used. The 10000 width limit just gives the
                        ' measurement room to lay the string out.
                        Dim size As SizeF = g.MeasureString(strBuf, myFont, 10000, sf)
                        textX = p(1)
                        ' With Y flipped, the record's y is drawn at -p2. Subtracting the text
                        ' height puts the bottom of the text box at the insertion point: p2 = 1000
                        ' with height 40 gives textY = -1040.
                        textY = -p(2) - Math.Round(size.Height, 0)

                        ' Text whose length is at least DxfMojiSu is skipped. The Y axis is still
                        ' flipped back on the next line either way.
                        If Len(strBuf) < DxfMojiSu Then g.DrawString(strBuf, myFont, brush, textX, textY)
                        g.ScaleTransform(1, -1)

                    End If

                Next
            End If
        ElseIf kai = 2 Then
            ' Same handling as the first table, reading DxfData2 records.
            If DxfData2count > 0 Then
                For i = 1 To DxfData2count
                    If DxfData2(i, 6) = 0 Then
                        PenM1.DashStyle = Drawing2D.DashStyle.Solid
                    End If
                    If DxfData2(i, 6) = 1 Then
                        PenM1.DashStyle = Drawing2D.DashStyle.Dash
                    End If
                    If DxfData2(i, 6) = 2 Then
                        PenM1.DashStyle = Drawing2D.DashStyle.Dot
                    End If
                    If DxfData2(i, 6) = 3 Then
                        PenM1.DashStyle = Drawing2D.DashStyle.DashDot
                    End If
                    If DxfData2(i, 6) = 4 Then
                        PenM1.DashStyle = Drawing2D.DashStyle.DashDotDot
                    End If

                    If DxfData2(i, 0) = 1 Then
                        For r = 1 To 4
                            p(r) = Int(Val(DxfData2(i, r)))
                        Next
                        g.DrawLine(PenM1, p(1), p(2), p(3), p(4))
                    ElseIf DxfData2(i, 0) = 2 Then
                        For r = 1 To 3
                            p(r) = Int(Val(DxfData2(i, r)))
                        Next
                        g.DrawEllipse(PenM1, p(1) - p(3), p(2) - p(3), p(3) * 2, p(3) * 2)
                    ElseIf DxfData2(i, 0) = 3 Then
                        g.ScaleTransform(1, -1)
                        moji = DxfData2(i, 3)
                        If scaleFactor > 0.04 Then
                            moji = Fix(moji * 0.04 / scaleFactor)
                        End If
                        If moji < 1 Then moji = 1
                        myFont.Dispose()
                        myFont = New System.Drawing.Font("ＭＳ Ｐゴシック", moji, FontStyle.Regular)
                        strBuf = DxfData2(i, 6)
                        For r = 1 To 2
                            p(r) = Int(Val(DxfData2(i, r)))
                        Next

                        Dim size As SizeF = g.MeasureString(strBuf, myFont, 10000, sf)
                        textX = p(1)
                        textY = -p(2) - Math.Round(size.Height, 0)

                        If Len(strBuf) < DxfMojiSu Then g.DrawString(strBuf, myFont, brush, textX, textY)
                        g.ScaleTransform(1, -1)

                    End If

                Next
            End If
        ElseIf kai = 3 Then
            ' Same handling again, reading DxfData3 records.
            If DxfData3count > 0 Then
                For i = 1 To DxfData3count
                    If DxfData3(i, 6) = 0 Then
                        PenM1.DashStyle = Drawing2D.DashStyle.Solid
                    End If
                    If DxfData3(i, 6) = 1 Then
                        PenM1.DashStyle = Drawing2D.DashStyle.Dash
                    End If
                    If DxfData3(i, 6) = 2 Then
                        PenM1.DashStyle = Drawing2D.DashStyle.Dot
                    End If
                    If DxfData3(i, 6) = 3 Then
                        PenM1.DashStyle = Drawing2D.DashStyle.DashDot
                    End If
                    If DxfData3(i, 6) = 4 Then
                        PenM1.DashStyle = Drawing2D.DashStyle.DashDotDot
                    End If

                    If DxfData3(i, 0) = 1 Then
                        For r = 1 To 4
                            p(r) = Int(Val(DxfData3(i, r)))
                        Next
                        g.DrawLine(PenM1, p(1), p(2), p(3), p(4))
                    ElseIf DxfData3(i, 0) = 2 Then
                        For r = 1 To 3
                            p(r) = Int(Val(DxfData3(i, r)))
                        Next
                        g.DrawEllipse(PenM1, p(1) - p(3), p(2) - p(3), p(3) * 2, p(3) * 2)
                    ElseIf DxfData3(i, 0) = 3 Then
                        g.ScaleTransform(1, -1)
                        moji = DxfData3(i, 3)
                        If scaleFactor > 0.04 Then
                            moji = Fix(moji * 0.04 / scaleFactor)
                        End If
                        If moji < 1 Then moji = 1
                        myFont.Dispose()
                        myFont = New System.Drawing.Font("ＭＳ Ｐゴシック", moji, FontStyle.Regular)
                        strBuf = DxfData3(i, 6)
                        For r = 1 To 2
                            p(r) = Int(Val(DxfData3(i, r)))
                        Next

                        Dim size As SizeF = g.MeasureString(strBuf, myFont, 10000, sf)
                        textX = p(1)
                        textY = -p(2) - Math.Round(size.Height, 0)

                        If Len(strBuf) < DxfMojiSu Then g.DrawString(strBuf, myFont, brush, textX, textY)
                        g.ScaleTransform(1, -1)

                    End If

                Next
            End If

        End If

        ' The pen, brush, font and StringFormat are released here on every path that gets past the
        ' early exit.
        myFont.Dispose()
        PenM1.Dispose()
        brush.Dispose()
        sf.Dispose()
    End Sub


    Private Sub KoyauraHiHyoji()
        Dim PenM1 As New Pen(ColorTranslator.FromOle(RGB(255, 0, 0)))
        Dim O1 As Integer
        Dim p(4) As Integer
        Dim zz As Integer
        PenM1.DashStyle = Drawing2D.DashStyle.Dash
        PenM1.Width = 30

        ' A LineCount of 0 skips the loop, and the pen is still disposed.
        If LineCount <> 0 Then
            For O1 = 1 To LineCount
                ' Column 8 holds the level and column 0 the record kind. Records on other levels
                ' or of other kinds are left out.
                If CadData(O1, 8) = Kaisu AndAlso CadData(O1, 0) = 10 Then
                    If CadData(O1, 15) = 1 Then
                        ' The pen colour is set for each line before drawing.
                        PenM1.Color = ColorTranslator.FromOle(RGB(4, 124, 32))
                        PenM1.DashStyle = Drawing2D.DashStyle.Dash
                        PenM1.Width = 30
                    Else
                        PenM1.Color = ColorTranslator.FromOle(RGB(255, 0, 0))
                        PenM1.DashStyle = Drawing2D.DashStyle.Dash
                        PenM1.Width = 30
                    End If
                    For zz = 1 To 4
                        ' Columns 1 to 4 are the two end points, rounded down the same way as the
                        ' DXF coordinates above.
                        p(zz) = Int(Val(CadData(O1, zz)))
                    Next
                    g.DrawLine(PenM1, p(1), p(2), p(3), p(4))

                End If
            Next

        End If

        ' The single pen is shared by every line drawn, so it is released only after the loop.
        PenM1.Dispose()
    End Sub

End Class
