' Draws each room's label text centred inside its outline on the shared Graphics g, for rows of
' CadData whose column 8 equals Kaisu. It only draws when the 部屋名表示 menu item is checked.
' Rectangles (column 0 = 2) are labelled at the centre of the box around their first four
' segments. Triangles (column 0 = 5) are labelled at the average of their first three start
' points. Rows with column 0 = 500 are labelled at the point in columns 12 and 13. Each label is
' skipped when column 14 is 1, and the group numbers are read from column 9.
Imports System.Drawing.Drawing2D
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Printing
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Sub HeyameiHiHyoji()

        Dim p As Integer
        Dim q As Integer
        Dim aaf1 As Integer
        Dim aaa(4) As Integer

        Dim aaKaname As String = ""

        Dim fll As Font
        Dim strFormat As System.Drawing.StringFormat

        Dim hhSizeF As System.Drawing.SizeF
        Dim Mojix As Single
        Dim Mojiy As Single
        Dim WID As Single
        Dim HEI As Single

        Dim SolidBL As System.Drawing.SolidBrush

        SolidBL = New SolidBrush(ColorTranslator.FromOle(RGB(100, 100, 100)))

        Dim hhh As Integer

        ' The font size is 250 at scaleFactor 0.04 or less and shrinks in inverse proportion above
        ' it. For example, a scaleFactor of 0.08 gives Fix(250 × 0.04 / 0.08) = 125.
        hhh = 250
        If scaleFactor > 0.04 Then
            hhh = Fix(hhh * 0.04 / scaleFactor)
        End If

        fll = New Font("ＭＳ ゴシック", hhh, FontStyle.Regular)

        strFormat = New System.Drawing.StringFormat()

        Dim aaKigou As String = ""

        ' The brush, font and format are created before this check, so they are disposed here on
        ' the early return as well as at the end.
        If 部屋名表示ToolStripMenuItem.Checked = False Then
            SolidBL.Dispose()
            fll.Dispose()
            strFormat.Dispose()
            Exit Sub
        End If

        ' For each rectangle group p, aaf1 counts the matching rows in CadData order. The first
        ' match sets the bounding box, and matches two to four widen it.
        If LineCount > 0 And Kaku4Count > 0 Then
            For p = 1 To Kaku4Count
                aaf1 = 0
                For q = 1 To LineCount
                    If CadData(q, 9) = p And CadData(q, 8) = Kaisu And CadData(q, 0) = 2 Then
                        aaf1 = aaf1 + 1
                        If aaf1 = 1 Then
                            ' Each segment's endpoints can come in either order, so they are
                            ' sorted to keep wxx1 ≤ wxx2 and wyy1 ≤ wyy2.
                            If Val(CadData(q, 1)) <= Val(CadData(q, 3)) Then
                                wxx1 = Val(CadData(q, 1))
                                wxx2 = Val(CadData(q, 3))
                            Else
                                wxx2 = Val(CadData(q, 1))
                                wxx1 = Val(CadData(q, 3))
                            End If
                            If Val(CadData(q, 2)) <= Val(CadData(q, 4)) Then
                                wyy1 = Val(CadData(q, 2))
                                wyy2 = Val(CadData(q, 4))
                            Else
                                wyy2 = Val(CadData(q, 2))
                                wyy1 = Val(CadData(q, 4))
                            End If
                        ElseIf aaf1 = 2 Or aaf1 = 3 Or aaf1 = 4 Then

                            If Val(CadData(q, 1)) <= Val(CadData(q, 3)) Then
                                If wxx1 > Val(CadData(q, 1)) Then wxx1 = Val(CadData(q, 1))
                                If wxx2 < Val(CadData(q, 3)) Then wxx2 = Val(CadData(q, 3))
                            Else

                                If wxx1 > Val(CadData(q, 3)) Then wxx1 = Val(CadData(q, 3))
                                If wxx2 < Val(CadData(q, 1)) Then wxx2 = Val(CadData(q, 1))
                            End If
                            If Val(CadData(q, 2)) <= Val(CadData(q, 4)) Then
                                If wyy1 > Val(CadData(q, 2)) Then wyy1 = Val(CadData(q, 2))
                                If wyy2 < Val(CadData(q, 4)) Then wyy2 = Val(CadData(q, 4))
                            Else

                                If wyy1 > Val(CadData(q, 4)) Then wyy1 = Val(CadData(q, 4))
                                If wyy2 < Val(CadData(q, 2)) Then wyy2 = Val(CadData(q, 2))
                            End If

                            ' The label is drawn only on the fourth matching row, using that row's
                            ' column 5 text. Groups with fewer than four matching rows get no
                            ' label, and any rows after the fourth are ignored.
                            If aaf1 = 4 AndAlso (CadData(q, 0) = 2 Or CadData(q, 0) = 5) Then

                                If CadData(q, 14) <> 1 Then

                                    aaKaname = CadData(q, 5)

                                    ' The y axis is flipped around the text so that it is not
                                    ' drawn mirrored, and the point is drawn at −y instead. The
                                    ' second ScaleTransform(1, -1) cancels this one, so both calls
                                    ' must stay paired for the drawing that follows.
                                    g.ScaleTransform(1, -1)
                                    ' Int rounds down, so a box from 3 to 4 gives a centre of 3.
                                    aaa(1) = Int((Val(wxx1) + Val(wxx2)) / 2)
                                    aaa(2) = Int((Val(wyy1) + Val(wyy2)) / 2)

                                    hhSizeF = g.MeasureString(aaKaname, fll, 3000, strFormat)

                                    ' This centres the measured text on the point. For a centre of
                                    ' (1000, 500) and text measuring 400 × 100, the text is drawn
                                    ' at (800, −550).
                                    Mojix = aaa(1) - Math.Round(hhSizeF.Width / 2, 0)
                                    Mojiy = -aaa(2) - Math.Round(hhSizeF.Height / 2, 0)

                                    g.DrawString(aaKaname, fll, SolidBL, Mojix, Mojiy)
                                    g.ScaleTransform(1, -1)

                                End If

                            End If
                        End If
                    End If
                Next
            Next
        End If

        If LineCount > 0 And Kaku3Count > 0 Then
            For p = 1 To Kaku3Count
                aaf1 = 0
                For q = 1 To LineCount
                    ' Only the start point of each triangle row (columns 1 and 2) is used. aaaX(3)
                    ' and aaaY(3) repeat the first point and are not read here.
                    If CadData(q, 9) = p And CadData(q, 8) = Kaisu And CadData(q, 0) = 5 Then
                        aaf1 = aaf1 + 1

                        If aaf1 = 1 Then
                            aaaX(0) = CadData(q, 1)
                            aaaY(0) = CadData(q, 2)
                            aaaX(3) = CadData(q, 1)
                            aaaY(3) = CadData(q, 2)
                        ElseIf aaf1 = 2 Then
                            aaaX(1) = CadData(q, 1)
                            aaaY(1) = CadData(q, 2)
                        ElseIf aaf1 = 3 Then
                            aaaX(2) = CadData(q, 1)
                            aaaY(2) = CadData(q, 2)

                            If CadData(q, 0) = 2 Or CadData(q, 0) = 5 Then

                                If CadData(q, 14) <> 1 Then

                                    aaKaname = CadData(q, 5)
                                    g.ScaleTransform(1, -1)
                                    ' The label goes at the centroid of the three points, so
                                    ' (0,0), (300,0) and (0,300) give (100, 100).
                                    aaa(1) = Int((Val(aaaX(0)) + Val(aaaX(1)) + Val(aaaX(2))) / 3)
                                    aaa(2) = Int((Val(aaaY(0)) + Val(aaaY(1)) + Val(aaaY(2))) / 3)
                                    hhSizeF = g.MeasureString(aaKaname, fll, 3000, strFormat)

                                    Mojix = aaa(1) - Math.Round(hhSizeF.Width / 2, 0)
                                    Mojiy = -aaa(2) - Math.Round(hhSizeF.Height / 2, 0)

                                    g.DrawString(aaKaname, fll, SolidBL, Mojix, Mojiy)
                                    g.ScaleTransform(1, -1)

                                End If

                            End If

                        End If

                    End If
                Next
            Next
        End If

        If LineCount > 0 And TakakuYukaCount > 0 Then
            For p = 1 To TakakuYukaCount
                For q = 1 To LineCount
                    ' Heyamei and SitumeiHyoji are class-level fields, so they keep the values
                    ' from the last row read here after the method returns.
                    If CadData(q, 9) = p And CadData(q, 8) = Kaisu And CadData(q, 0) = 500 Then

                        aaKigou = ""
                        If Val(CadData(q, 5)) = 0 Then aaKigou = CadData(q, 5)
                        Heyamei = CadData(q, 5)
                        SitumeiHyoji = CadData(q, 14)
                        '円中心座標　X ,  Y 
                        WID = CadData(q, 12)
                        HEI = CadData(q, 13)

                        ' Each Exit For leaves only the q loop. This means only the first matching
                        ' row of each group is looked at, and if it is hidden or named "0", that
                        ' group simply gets no label.
                        If 部屋名表示ToolStripMenuItem.Checked = False Then Exit For

                        If SitumeiHyoji = 1 Then Exit For

                        If Heyamei = "0" Then Exit For

                        g.ScaleTransform(1, -1)
                        hhSizeF = g.MeasureString(Heyamei, fll, 3000, strFormat)

                        Mojix = WID - Math.Round(hhSizeF.Width / 2, 0)
                        Mojiy = -HEI - Math.Round(hhSizeF.Height / 2, 0)

                        g.DrawString(Heyamei, fll, SolidBL, Mojix, Mojiy)
                        g.ScaleTransform(1, -1)

                        Exit For

                    End If
                Next
            Next
        End If

        ' These are disposed only after the last DrawString call that uses them.
        SolidBL.Dispose()
        fll.Dispose()
        strFormat.Dispose()

    End Sub

End Class
