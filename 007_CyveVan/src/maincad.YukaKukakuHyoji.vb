' Draws the section lines of the CadData rows onto the shared Graphics g, then labels each group
' with its text centred on the group's bounding box. A row is taken when column 0 is 14, column 8
' equals Kaisu, column 9 equals the group number and column 6 equals the direction in
' YukaKukakuHoko. Columns 1 to 4 give the endpoints and column 5 gives the label. A first pass
' draws every matching row. A second pass redraws only rows whose column 7 is 5, in magenta, so
' they end up on top. The pen, brush and font are replaced inside the loops and all three are
' disposed at the end.
Imports Microsoft.SqlServer
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads LineCount, YukaKukakuCount, YukaKukakuHoko, Kaisu, scaleFactor and CadData from the
    ''' form and returns nothing. It draws onto g and leaves the last group's bounds in wxx1, wxx2,
    ''' wyy1 and wyy2. Lines are drawn in CadData's raw coordinate units, so any scaling must
    ''' already be set on g by the caller.
    ''' </summary>
    Private Sub YukaKukakuHyoji()
        Dim fonto As System.Drawing.Font
        Dim a(4) As Integer
        Dim i, SyuFlg As Integer
        Dim brushYellow As SolidBrush
        Dim pen1 As Pen
        Dim j, k As Integer
        Dim p As Single
        Dim q As Single
        Dim drawFormat As StringFormat
        Dim Str1 As String
        Dim StrLen As SizeF
        Dim nMoji As Integer
        Dim Soe As String
        Dim Suti As Double
        Dim Sute As Double
        Dim j1 As Integer
        Dim StrFlg As Integer
        Dim sho As String
        Dim sti1 As Integer
        Dim jj, IP As Integer
        Dim CadOutFlg As Integer
        Dim Str2 As String
        Dim xup, xll, yup, yll As Double
        Dim x11 As Double
        Dim m, SyoriNext As Integer
        Dim SabunZ As Double
        Dim DeltaY, DeltaX As Double
        Dim PLineCount As Integer
        Dim PX, PY As Double
        Dim wYukaKukakuNO As String
        Dim wKukakuSituation As String
        Dim KukakuSu As Integer
        Dim flg As Integer

        Str1 = ""
        ' The font size is inversely proportional to scaleFactor above 0.04. At 0.08 the size is
        ' Fix(500*0.04/0.08) = 250, while any scaleFactor of 0.04 or less keeps 500.
        nMoji = 500
        If scaleFactor > 0.04 Then nMoji = Fix(nMoji * 0.04 / scaleFactor)
        fonto = New System.Drawing.Font("ＭＳ ゴシック", nMoji, FontStyle.Bold)
        drawFormat = New StringFormat()
        ' The initial pen and brush exist so the Dispose calls before each replacement, and at the
        ' end, always have an object to release.
        pen1 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 0, 204)))
        brushYellow = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(245, 255, 255)))
        HekisenNO = 0 '耐力壁以外の線→0
        ' With no lines or no groups nothing is drawn, but the final Dispose calls below still
        ' run.
        If LineCount > 0 And YukaKukakuCount > 0 Then

            ' First pass, one iteration per group number j. Str1 and StrFlg are reset so the label
            ' and bounding box of one group never carry into the next.
            For j = 1 To YukaKukakuCount
                Str1 = ""
                StrFlg = 0
                '線の表示cc
                For i = 1 To LineCount
                    ' Row i belongs to group j when its columns match as described. Rows of
                    ' direction 2 are handled only when YukaKukakuHoko is 2, so a call draws a
                    ' single direction.
                    If YukaKukakuHoko = 1 And CadData(i, 9) = j And CadData(i, 8) = Kaisu And CadData(i, 0) = 14 And CadData(i, 6) = 1 Then
                        ' The previous row's pen and brush are released before new ones are
                        ' created, so each matching row leaves at most one live pen and one live
                        ' brush.
                        pen1.Dispose()
                        brushYellow.Dispose()
                        ' Column 7 equal to 5 makes both the line and its label magenta.
                        If CadData(i, 7) = 5 Then
                            pen1 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
                            brushYellow = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
                        Else
                            ' Otherwise the line is blue. The brush, used only for the label,
                            ' turns magenta when a ◇ mark or positive number appears in columns 11
                            ' to 15 and column 14 is longer than one character or column 15 is
                            ' longer than three. With none of those marks, it turns magenta when
                            ' column 11 is a positive number. In every other case the label
                            ' matches the line.
                            pen1 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(51, 153, 255)))
                            If InStr(CadData(i, 11), "◇") > 0 Or Val(CadData(i, 12)) > 0 Or Val(CadData(i, 13)) > 0 Or InStr(CadData(i, 14), "◇") > 0 Or InStr(CadData(i, 15), "◇") > 0 Then
                                If Len(CadData(i, 14)) > 1 Or Len(CadData(i, 15)) > 3 Then
                                    brushYellow = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
                                Else
                                    brushYellow = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(51, 153, 255)))
                                End If
                            ElseIf Val(CadData(i, 11)) > 0 Then
                                brushYellow = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
                            Else
                                brushYellow = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(51, 153, 255)))
                            End If
                        End If
                        ' Width 80 is in drawing units, so it is scaled by g's transform along
                        ' with the coordinates.
                        pen1.Width = 80.0F
                        ' Int rounds toward negative infinity, so -2.5 becomes -3 and 2.5 becomes
                        ' 2. A non-numeric cell gives 0 through Val.
                        For k = 1 To 4
                            a(k) = Int(Val(CadData(i, k)))
                        Next k
                        g.DrawLine(pen1, a(1), a(2), a(3), a(4))
                        ' The first matching row seeds the bounding box with its endpoints in
                        ' sorted order, and later rows only widen it. Example:
                        ' (1000,2000)-(5000,2000) followed by (5000,6000)-(5000,2000) gives x from
                        ' 1000 to 5000 and y from 2000 to 6000.
                        If StrFlg = 0 Then
                            If Val(CadData(i, 1)) <= Val(CadData(i, 3)) Then
                                wxx1 = Val(CadData(i, 1))
                                wxx2 = Val(CadData(i, 3))
                            Else
                                wxx2 = Val(CadData(i, 1))
                                wxx1 = Val(CadData(i, 3))
                            End If
                            If Val(CadData(i, 2)) <= Val(CadData(i, 4)) Then
                                wyy1 = Val(CadData(i, 2))
                                wyy2 = Val(CadData(i, 4))
                            Else
                                wyy2 = Val(CadData(i, 2))
                                wyy1 = Val(CadData(i, 4))
                            End If
                            StrFlg = 1 '初回→1
                        Else
                            If Val(CadData(i, 1)) <= Val(CadData(i, 3)) Then
                                If wxx1 > Val(CadData(i, 1)) Then wxx1 = Val(CadData(i, 1))
                                If wxx2 < Val(CadData(i, 3)) Then wxx2 = Val(CadData(i, 3))
                            Else
                                If wxx1 > Val(CadData(i, 3)) Then wxx1 = Val(CadData(i, 3))
                                If wxx2 < Val(CadData(i, 1)) Then wxx2 = Val(CadData(i, 1))
                            End If
                            If Val(CadData(i, 2)) <= Val(CadData(i, 4)) Then
                                If wyy1 > Val(CadData(i, 2)) Then wyy1 = Val(CadData(i, 2))
                                If wyy2 < Val(CadData(i, 4)) Then wyy2 = Val(CadData(i, 4))
                            Else
                                If wyy1 > Val(CadData(i, 4)) Then wyy1 = Val(CadData(i, 4))
                                If wyy2 < Val(CadData(i, 2)) Then wyy2 = Val(CadData(i, 2))
                            End If
                        End If
                        ' Each matching row overwrites Str1, so the label shown is column 5 of the
                        ' last matching row in CadData order. The brush chosen for that same row
                        ' colours it.
                        Str1 = CadData(i, 5)
                    ElseIf YukaKukakuHoko = 2 And CadData(i, 9) = j And CadData(i, 8) = Kaisu And CadData(i, 0) = 14 And CadData(i, 6) = 2 Then
                        ' Same steps as the direction 1 branch, except the line is green and only
                        ' rows with column 6 equal to 2 are taken.
                        pen1.Dispose()
                        brushYellow.Dispose()
                        If CadData(i, 7) = 5 Then
                            pen1 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
                            brushYellow = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
                        Else
                            pen1 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(0, 153, 102)))
                            If InStr(CadData(i, 11), "◇") > 0 Or Val(CadData(i, 12)) > 0 Or Val(CadData(i, 13)) > 0 Or InStr(CadData(i, 14), "◇") > 0 Or InStr(CadData(i, 15), "◇") > 0 Then
                                If Len(CadData(i, 14)) > 1 Or Len(CadData(i, 15)) > 3 Then
                                    brushYellow = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
                                Else
                                    brushYellow = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 153, 102)))
                                End If
                            ElseIf Val(CadData(i, 11)) > 0 Then
                                brushYellow = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
                            Else
                                brushYellow = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(0, 153, 102)))
                            End If
                        End If
                        pen1.Width = 80.0F
                        For k = 1 To 4
                            a(k) = Int(Val(CadData(i, k)))
                        Next k
                        g.DrawLine(pen1, a(1), a(2), a(3), a(4))
                        If StrFlg = 0 Then
                            If Val(CadData(i, 1)) <= Val(CadData(i, 3)) Then
                                wxx1 = Val(CadData(i, 1))
                                wxx2 = Val(CadData(i, 3))
                            Else
                                wxx2 = Val(CadData(i, 1))
                                wxx1 = Val(CadData(i, 3))
                            End If
                            If Val(CadData(i, 2)) <= Val(CadData(i, 4)) Then
                                wyy1 = Val(CadData(i, 2))
                                wyy2 = Val(CadData(i, 4))
                            Else
                                wyy2 = Val(CadData(i, 2))
                                wyy1 = Val(CadData(i, 4))
                            End If
                            StrFlg = 1 '初回→1
                        Else
                            If Val(CadData(i, 1)) <= Val(CadData(i, 3)) Then
                                If wxx1 > Val(CadData(i, 1)) Then wxx1 = Val(CadData(i, 1))
                                If wxx2 < Val(CadData(i, 3)) Then wxx2 = Val(CadData(i, 3))
                            Else
                                If wxx1 > Val(CadData(i, 3)) Then wxx1 = Val(CadData(i, 3))
                                If wxx2 < Val(CadData(i, 1)) Then wxx2 = Val(CadData(i, 1))
                            End If
                            If Val(CadData(i, 2)) <= Val(CadData(i, 4)) Then
                                If wyy1 > Val(CadData(i, 2)) Then wyy1 = Val(CadData(i, 2))
                                If wyy2 < Val(CadData(i, 4)) Then wyy2 = Val(CadData(i, 4))
                            Else
                                If wyy1 > Val(CadData(i, 4)) Then wyy1 = Val(CadData(i, 4))
                                If wyy2 < Val(CadData(i, 2)) Then wyy2 = Val(CadData(i, 2))
                            End If
                        End If
                        Str1 = CadData(i, 5)
                    End If
                Next i
                If StrFlg <> 0 Then '線があれば文字の表示をする'
                    fonto.Dispose()
                    ' The Y axis is mirrored around the DrawString call, so the text position must
                    ' be given as -y. The second ScaleTransform(1, -1) below restores g's
                    ' transform, because the two scalings multiply onto the current transform and
                    ' cancel.
                    g.ScaleTransform(1.0F, -1.0F)
                    ' The font is rebuilt with the same size rule as at the start, after the
                    ' previous one is disposed.
                    nMoji = 500
                    If scaleFactor > 0.04 Then nMoji = Fix(nMoji * 0.04 / scaleFactor)
                    fonto = New System.Drawing.Font("ＭＳ ゴシック", nMoji, FontStyle.Bold)
                    ' The label anchor is the centre of the group's bounding box, truncated to
                    ' whole units.
                    a(1) = Int((Val(wxx1) + Val(wxx2)) / 2)
                    a(2) = Int((Val(wyy1) + Val(wyy2)) / 2)
                    ' Measuring with a layout width of 3000, the same width given to the draw
                    ' rectangle, makes the measured size match how the text wraps when drawn.
                    StrLen = g.MeasureString(Str1, fonto, 3000, drawFormat)
                    ' Centres the text on the anchor. With centre (3000,4000) and text measuring
                    ' 800 by 200, p = 3000-400 = 2600 and q = -4000-100 = -4100, so after the flip
                    ' the text spans y 3900 to 4100 around 4000.
                    p = CSng(a(1) - Math.Round(StrLen.Width / 2, 0))
                    q = -a(2) - Math.Round(StrLen.Height / 2, 0)
                    g.DrawString(Str1, fonto, brushYellow, New RectangleF(p, q, 3000.0F, StrLen.Height), drawFormat)
                    ' Undoes the flip before the next group. Without it, every later line would be
                    ' mirrored.
                    g.ScaleTransform(1.0F, -1.0F)
                End If
            Next j

            ' The second pass repeats the first but takes only rows whose column 7 is 5. Drawn
            ' after everything else, these lines and labels sit over any crossing lines from the
            ' first pass. The label's position and text come from these rows alone, so they can
            ' differ from the first-pass label of the same group.
            For j = 1 To YukaKukakuCount
                Str1 = ""
                StrFlg = 0
                '線の表示cc
                For i = 1 To LineCount
                    ' Same filter as the first pass plus column 7 equal to 5. The pen and brush
                    ' are always magenta here, whatever columns 11 to 15 hold.
                    If YukaKukakuHoko = 1 And CadData(i, 9) = j And CadData(i, 8) = Kaisu And CadData(i, 0) = 14 And CadData(i, 6) = 1 And CadData(i, 7) = 5 Then
                        pen1.Dispose()
                        brushYellow.Dispose()

                        pen1 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
                        brushYellow = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))

                        pen1.Width = 80.0F

                        For k = 1 To 4
                            a(k) = Int(Val(CadData(i, k)))
                        Next k
                        g.DrawLine(pen1, a(1), a(2), a(3), a(4))
                        If StrFlg = 0 Then
                            If Val(CadData(i, 1)) <= Val(CadData(i, 3)) Then
                                wxx1 = Val(CadData(i, 1))
                                wxx2 = Val(CadData(i, 3))
                            Else
                                wxx2 = Val(CadData(i, 1))
                                wxx1 = Val(CadData(i, 3))
                            End If
                            If Val(CadData(i, 2)) <= Val(CadData(i, 4)) Then
                                wyy1 = Val(CadData(i, 2))
                                wyy2 = Val(CadData(i, 4))
                            Else
                                wyy2 = Val(CadData(i, 2))
                                wyy1 = Val(CadData(i, 4))
                            End If
                            StrFlg = 1 '初回→1
                        Else
                            If Val(CadData(i, 1)) <= Val(CadData(i, 3)) Then
                                If wxx1 > Val(CadData(i, 1)) Then wxx1 = Val(CadData(i, 1))
                                If wxx2 < Val(CadData(i, 3)) Then wxx2 = Val(CadData(i, 3))
                            Else
                                If wxx1 > Val(CadData(i, 3)) Then wxx1 = Val(CadData(i, 3))
                                If wxx2 < Val(CadData(i, 1)) Then wxx2 = Val(CadData(i, 1))
                            End If
                            If Val(CadData(i, 2)) <= Val(CadData(i, 4)) Then
                                If wyy1 > Val(CadData(i, 2)) Then wyy1 = Val(CadData(i, 2))
                                If wyy2 < Val(CadData(i, 4)) Then wyy2 = Val(CadData(i, 4))
                            Else
                                If wyy1 > Val(CadData(i, 4)) Then wyy1 = Val(CadData(i, 4))
                                If wyy2 < Val(CadData(i, 2)) Then wyy2 = Val(CadData(i, 2))
                            End If
                        End If

                        ' The last column-7 row of the group supplies the redrawn label, which is
                        ' painted over the first-pass label only where the two coincide.
                        Str1 = CadData(i, 5)
                    ElseIf YukaKukakuHoko = 2 And CadData(i, 9) = j And CadData(i, 8) = Kaisu And CadData(i, 0) = 14 And CadData(i, 6) = 2 And CadData(i, 7) = 5 Then
                        pen1.Dispose()
                        brushYellow.Dispose()

                        pen1 = New Pen(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))
                        brushYellow = New SolidBrush(System.Drawing.ColorTranslator.FromOle(RGB(255, 0, 255)))

                        pen1.Width = 80.0F

                        For k = 1 To 4
                            a(k) = Int(Val(CadData(i, k)))
                        Next k
                        g.DrawLine(pen1, a(1), a(2), a(3), a(4))
                        If StrFlg = 0 Then
                            If Val(CadData(i, 1)) <= Val(CadData(i, 3)) Then
                                wxx1 = Val(CadData(i, 1))
                                wxx2 = Val(CadData(i, 3))
                            Else
                                wxx2 = Val(CadData(i, 1))
                                wxx1 = Val(CadData(i, 3))
                            End If
                            If Val(CadData(i, 2)) <= Val(CadData(i, 4)) Then
                                wyy1 = Val(CadData(i, 2))
                                wyy2 = Val(CadData(i, 4))
                            Else
                                wyy2 = Val(CadData(i, 2))
                                wyy1 = Val(CadData(i, 4))
                            End If
                            StrFlg = 1 '初回→1
                        Else
                            If Val(CadData(i, 1)) <= Val(CadData(i, 3)) Then
                                If wxx1 > Val(CadData(i, 1)) Then wxx1 = Val(CadData(i, 1))
                                If wxx2 < Val(CadData(i, 3)) Then wxx2 = Val(CadData(i, 3))
                            Else
                                If wxx1 > Val(CadData(i, 3)) Then wxx1 = Val(CadData(i, 3))
                                If wxx2 < Val(CadData(i, 1)) Then wxx2 = Val(CadData(i, 1))
                            End If
                            If Val(CadData(i, 2)) <= Val(CadData(i, 4)) Then
                                If wyy1 > Val(CadData(i, 2)) Then wyy1 = Val(CadData(i, 2))
                                If wyy2 < Val(CadData(i, 4)) Then wyy2 = Val(CadData(i, 4))
                            Else
                                If wyy1 > Val(CadData(i, 4)) Then wyy1 = Val(CadData(i, 4))
                                If wyy2 < Val(CadData(i, 2)) Then wyy2 = Val(CadData(i, 2))
                            End If
                        End If
                        Str1 = CadData(i, 5)
                    End If
                Next i
                If StrFlg <> 0 Then '線があれば文字の表示をする'
                    fonto.Dispose()
                    g.ScaleTransform(1.0F, -1.0F)
                    nMoji = 500
                    If scaleFactor > 0.04 Then nMoji = Fix(nMoji * 0.04 / scaleFactor)
                    fonto = New System.Drawing.Font("ＭＳ ゴシック", nMoji, FontStyle.Bold)
                    a(1) = Int((Val(wxx1) + Val(wxx2)) / 2)
                    a(2) = Int((Val(wyy1) + Val(wyy2)) / 2)
                    StrLen = g.MeasureString(Str1, fonto, 3000, drawFormat)
                    p = CSng(a(1) - Math.Round(StrLen.Width / 2, 0))
                    q = -a(2) - Math.Round(StrLen.Height / 2, 0)
                    g.DrawString(Str1, fonto, brushYellow, New RectangleF(p, q, 3000.0F, StrLen.Height), drawFormat)
                    ' Restores g's transform after the second-pass label, the same as in the first
                    ' pass.
                    g.ScaleTransform(1.0F, -1.0F)
                End If
            Next j
        End If
        ' Releases the last pen, brush and font. These are the ones created in the loops, or the
        ' initial ones when no row matched.
        pen1.Dispose()
        brushYellow.Dispose()
        fonto.Dispose()

    End Sub

End Class
