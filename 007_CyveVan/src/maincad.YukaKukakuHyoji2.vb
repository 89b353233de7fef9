' Draws, for each numbered section, the outline lines stored in CadData for the current Kaisu,
' then writes that section's name centered on the outlines' bounding box. Rows are picked by type
' 14 in column 0, the section number in column 9, Kaisu in column 8, and column 6 matching the
' YukakukakuHyojiChk mode of 1 or 2. The bounding box is kept in the shared fields wxx1, wxx2,
' wyy1 and wyy2. Drawing goes to the shared Graphics g, whose transform is flipped and then
' restored around each label.
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft
Imports System.Math

Partial Public Class maincad
    Inherits Form

    Private Sub YukaKukakuHyoji2()
        Dim xx(4) As Integer
        Dim fontss As Font
        Dim fontw As Single

        Dim px, py, ip, ipp, typ, qq, sizes, HeikinX, HeikinY As Integer
        Dim ibrs As SolidBrush
        Dim ipens As Pen
        Dim x1, y1 As Single
        Dim sf As System.Drawing.StringFormat
        Dim s1 As System.Drawing.SizeF
        Dim Yukaname As String


        Yukaname = ""

        ' Font size in points shrinks as scaleFactor grows above 0.04: sizes = Fix(20 /
        ' scaleFactor), so 0.1 gives 200 and 0.05 gives 400; at 0.04 or below it stays 500.
        sizes = 500

        If scaleFactor > 0.04 Then
            sizes = Fix(sizes * 0.04 / scaleFactor)
        End If

        fontss = New Font("ＭＳ ゴシック", sizes, FontStyle.Bold)

        sf = New StringFormat

        ipens = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        ibrs = New SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))

        ipens.Dispose()
        ibrs.Dispose()
        ' The tan pen, set 120 units wide below, draws the outlines, and the brush of the same
        ' color fills the label text.
        ipens = New Pen(ColorTranslator.FromOle(RGB(204, 153, 102)))
        ibrs = New SolidBrush(ColorTranslator.FromOle(RGB(204, 153, 102)))

        ipens.Width = 120

        HekisenNO = 0
        ' With no lines or no sections nothing is drawn, but the objects created above are still
        ' disposed at the end.
        If LineCount > 0 And YukaKukakuCount > 0 Then

            For ip = 1 To YukaKukakuCount

                Yukaname = ""

                ' ipp marks whether this section has matched a row yet; the first match sets the
                ' box, and later matches only widen it.
                ipp = 0

                For qq = 1 To LineCount

                    ' The mode 1 and mode 2 branches do the same work and differ only in which
                    ' value of column 6 they accept.
                    If YukakukakuHyojiChk = 1 And CadData(qq, 9) = ip And CadData(qq, 8) = Kaisu And CadData(qq, 0) = 14 And CadData(qq, 6) = 1 Then

                        For py = 1 To 4

                            ' Columns 1 to 4 hold x1, y1, x2, y2 of the line, truncated to
                            ' integers for DrawLine.
                            xx(py) = Int(Val(CadData(qq, py)))

                        Next py

                        g.DrawLine(ipens, xx(1), xx(2), xx(3), xx(4))


                        ' Each endpoint pair is ordered before use, so wxx1 <= wxx2 and wyy1 <=
                        ' wyy2 always hold. Example: (300,50)-(100,80) sets x 100..300 and y
                        ' 50..80; a next line (350,20)-(200,60) widens the box to x 100..350 and y
                        ' 20..80.
                        If ipp = 0 Then

                            If Val(CadData(qq, 1)) <= Val(CadData(qq, 3)) Then
                                wxx1 = Val(CadData(qq, 1))
                                wxx2 = Val(CadData(qq, 3))
                            Else
                                wxx2 = Val(CadData(qq, 1))
                                wxx1 = Val(CadData(qq, 3))
                            End If

                            If Val(CadData(qq, 2)) <= Val(CadData(qq, 4)) Then
                                wyy1 = Val(CadData(qq, 2))
                                wyy2 = Val(CadData(qq, 4))
                            Else
                                wyy2 = Val(CadData(qq, 2))
                                wyy1 = Val(CadData(qq, 4))
                            End If

                            ipp = 1
                        Else
                            If Val(CadData(qq, 1)) <= Val(CadData(qq, 3)) Then
                                If wxx1 > Val(CadData(qq, 1)) Then wxx1 = Val(CadData(qq, 1))
                                If wxx2 < Val(CadData(qq, 3)) Then wxx2 = Val(CadData(qq, 3))
                            Else
                                If wxx1 > Val(CadData(qq, 3)) Then wxx1 = Val(CadData(qq, 3))
                                If wxx2 < Val(CadData(qq, 1)) Then wxx2 = Val(CadData(qq, 1))
                            End If

                            If Val(CadData(qq, 2)) <= Val(CadData(qq, 4)) Then
                                If wyy1 > Val(CadData(qq, 2)) Then wyy1 = Val(CadData(qq, 2))
                                If wyy2 < Val(CadData(qq, 4)) Then wyy2 = Val(CadData(qq, 4))
                            Else
                                If wyy1 > Val(CadData(qq, 4)) Then wyy1 = Val(CadData(qq, 4))
                                If wyy2 < Val(CadData(qq, 2)) Then wyy2 = Val(CadData(qq, 2))
                            End If

                        End If

                        ' The name comes from the last matching row, so if rows of one section
                        ' disagree, the later row wins.
                        Yukaname = CadData(qq, 5)

                    ElseIf YukakukakuHyojiChk = 2 And CadData(qq, 9) = ip And CadData(qq, 8) = Kaisu And CadData(qq, 0) = 14 And CadData(qq, 6) = 2 Then
                        For py = 1 To 4

                            xx(py) = Int(Val(CadData(qq, py)))

                        Next py

                        g.DrawLine(ipens, xx(1), xx(2), xx(3), xx(4))


                        If ipp = 0 Then

                            If Val(CadData(qq, 1)) <= Val(CadData(qq, 3)) Then
                                wxx1 = Val(CadData(qq, 1))
                                wxx2 = Val(CadData(qq, 3))
                            Else
                                wxx2 = Val(CadData(qq, 1))
                                wxx1 = Val(CadData(qq, 3))
                            End If

                            If Val(CadData(qq, 2)) <= Val(CadData(qq, 4)) Then
                                wyy1 = Val(CadData(qq, 2))
                                wyy2 = Val(CadData(qq, 4))
                            Else
                                wyy2 = Val(CadData(qq, 2))
                                wyy1 = Val(CadData(qq, 4))
                            End If

                            ipp = 1
                        Else
                            If Val(CadData(qq, 1)) <= Val(CadData(qq, 3)) Then
                                If wxx1 > Val(CadData(qq, 1)) Then wxx1 = Val(CadData(qq, 1))
                                If wxx2 < Val(CadData(qq, 3)) Then wxx2 = Val(CadData(qq, 3))
                            Else
                                If wxx1 > Val(CadData(qq, 3)) Then wxx1 = Val(CadData(qq, 3))
                                If wxx2 < Val(CadData(qq, 1)) Then wxx2 = Val(CadData(qq, 1))
                            End If

                            If Val(CadData(qq, 2)) <= Val(CadData(qq, 4)) Then
                                If wyy1 > Val(CadData(qq, 2)) Then wyy1 = Val(CadData(qq, 2))
                                If wyy2 < Val(CadData(qq, 4)) Then wyy2 = Val(CadData(qq, 4))
                            Else
                                If wyy1 > Val(CadData(qq, 4)) Then wyy1 = Val(CadData(qq, 4))
                                If wyy2 < Val(CadData(qq, 2)) Then wyy2 = Val(CadData(qq, 2))
                            End If

                        End If

                        Yukaname = CadData(qq, 5)
                    End If

                Next qq

                ' Sections with no matching row get no label.
                If ipp <> 0 Then
                    ' Text is drawn with y negated inside this flip so it lands at the box center;
                    ' the second ScaleTransform(1, -1) cancels the first, leaving g as it was for
                    ' the next section.
                    g.ScaleTransform(1, -1)
                    sizes = 500

                    If scaleFactor > 0.04 Then
                        sizes = Fix(sizes * 0.04 / scaleFactor)
                    End If

                    fontss.Dispose()
                    fontss = New Font("ＭＳ ゴシック", sizes, FontStyle.Bold)

                    ' Box center; for the example above this is (225, 50).
                    xx(1) = Int((Val(wxx1) + Val(wxx2)) / 2)
                    xx(2) = Int((Val(wyy1) + Val(wyy2)) / 2)

                    ' Measured with a 3000 width limit, the same width as the layout rectangle, so
                    ' subtracting half the measured size centers the text on that point.
                    s1 = g.MeasureString(Yukaname, fontss, 3000, sf)
                    x1 = CType(xx(1) - Math.Round(s1.Width / 2, 0), Single)
                    y1 = CType(0 - xx(2) - Math.Round(s1.Height / 2, 0), Single)

                    g.DrawString(Yukaname, fontss, ibrs, New RectangleF(x1, y1, 3000.0F, s1.Height), sf)


                    g.ScaleTransform(1, -1)


                End If

            Next ip

        End If

        ' Only objects created in this method are released; g is left open.
        fontss.Dispose()
        sf.Dispose()
        ibrs.Dispose()
        ipens.Dispose()

    End Sub

End Class
