' Draws room-name labels and room outline lines onto the shared Graphics g, using rows of the
' shared CadData table selected by type (column 0), floor (column 8) and group number (column 9).
' HeyameiHiHyoji2 chooses a floor, then labels three kinds of groups: four-line type 2 groups are
' centred on their bounding box, three-point type 5 groups on the average of their points, and
' type 500 rows at stored coordinates. Each label is drawn under a temporary Y-axis flip that is
' undone straight after, so g's transform is unchanged afterwards. HeyaHiHyoji1 draws each type 2,
' 5 or 500 row as one straight line, on every floor.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub HeyameiHiHyoji2()
        Dim i, j As Integer
        Dim Xx, Yy As Single
        Dim UseFont As Font
        Dim myBrush As New SolidBrush(ColorTranslator.FromOle(RGB(100, 100, 100)))
        Dim tokenimei As String = ""
        Dim PP2(4) As Integer
        Dim Kaisuu As Integer
        Dim mojiFontSize, intervalcount As Integer
        Dim ZooomY, aaa As Single

        ' The point size shrinks in inverse proportion once scaleFactor exceeds 0.04, e.g. 0.08
        ' gives Fix(250 * 0.04 / 0.08) = 125; at 0.04 or below it stays 250.
        mojiFontSize = 250 'ポイントサイズ
        If scaleFactor > 0.04 Then
            mojiFontSize = Fix(mojiFontSize * 0.04 / scaleFactor)
        End If


        UseFont = New Font("ＭＳ ゴシック", mojiFontSize, FontStyle.Regular)
        Dim Fmt As New System.Drawing.StringFormat

        Dim YukaKaisu As String = ""

        ' Only when GenHasiraKabeNo is 2 and GenHasiraKabeHyoji is False are the labels taken from
        ' the floor below or above; if neither radio button is checked, Kaisuu keeps its default
        ' of 0.
        If GenHasiraKabeNo = 2 And GenHasiraKabeHyoji = False Then
            If RadioButton下階.Checked = True Then
                Kaisuu = Kaisu - 1
            ElseIf RadioButton上階.Checked = True Then
                Kaisuu = Kaisu + 1
            End If
        Else
            Kaisuu = Kaisu
        End If

        '''''室名表示

        If 部屋名表示ToolStripMenuItem.Checked = False Then
            ' Font, brush and format are released before the early exit so that turning labels off
            ' does not leave them undisposed.
            UseFont.Dispose()
            myBrush.Dispose()
            Fmt.Dispose()
            Exit Sub
        ElseIf LineCount > 0 And Kaku4Count > 0 Then  '部屋名表示、

            ' For each group j, rows 1 to 4 that match build the bounding box: the first sets
            ' wxx1/wxx2 and wyy1/wyy2 with each pair ordered low to high, and the next three can
            ' only widen it.
            For j = 1 To Kaku4Count '通り芯設定を参照
                intervalcount = 0
                For i = 1 To LineCount
                    If CadData(i, 9) = j And CadData(i, 8) = Kaisuu And CadData(i, 0) = 2 Then
                        intervalcount = intervalcount + 1
                        If intervalcount = 1 Then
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
                        ElseIf intervalcount = 2 Or intervalcount = 3 Or intervalcount = 4 Then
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

                            ' The label is drawn only on the fourth match, so groups with fewer
                            ' than four lines get no label and any matches after the fourth are
                            ' ignored; the text comes from column 5 of that fourth row and is
                            ' skipped when column 14 is 1.
                            If intervalcount = 4 Then
                                If (CadData(i, 0) = 2 Or CadData(i, 0) = 5) _
                                AndAlso CadData(i, 14) <> 1 Then
                                    tokenimei = CadData(i, 5)
                                    g.ScaleTransform(1.0F, -1.0F)
                                    ' Centre of the box, e.g. wxx1 = 1000 and wxx2 = 4000 give
                                    ' PP2(1) = 2500.
                                    PP2(1) = Int((Val(wxx1) + Val(wxx2)) / 2)
                                    PP2(2) = Int((Val(wyy1) + Val(wyy2)) / 2)
                                    ' The width limit of 3000 is the layout width used for
                                    ' measuring, so longer text is measured as wrapped.
                                    Dim sz As SizeF = g.MeasureString(tokenimei, UseFont, 3000, Fmt)
                                    aaa = PP2(1) - Math.Round(sz.Width / 2, 0)
                                    ' Because Y is flipped, the world Y is negated; subtracting
                                    ' half the text height centres it, e.g. PP2(2) = 2000 and
                                    ' height 300 give ZooomY = -2150.
                                    ZooomY = -(PP2(2)) - Math.Round(sz.Height / 2, 0)
                                    g.DrawString(tokenimei, UseFont, myBrush, aaa, ZooomY)
                                    g.ScaleTransform(1.0F, -1.0F) 'Y軸を元に戻す
                                End If
                            End If
                        End If
                    End If
                Next
            Next

        End If

        If LineCount > 0 And Kaku3Count > 0 Then
            ' For type 5 groups, the start point (columns 1 and 2) of the first three matching
            ' rows is stored, and the first point is also copied into slot 3.
            For j = 1 To Kaku3Count '通り芯以外の線を参照
                intervalcount = 0
                For i = 1 To LineCount
                    If CadData(i, 9) = j And CadData(i, 8) = Kaisuu And CadData(i, 0) = 5 Then
                        intervalcount = intervalcount + 1
                        If intervalcount = 1 Then
                            aaaX(0) = CadData(i, 1)
                            aaaY(0) = CadData(i, 2)
                            aaaX(3) = CadData(i, 1)
                            aaaY(3) = CadData(i, 2)
                        ElseIf intervalcount = 2 Then
                            aaaX(1) = CadData(i, 1)
                            aaaY(1) = CadData(i, 2)
                        ElseIf intervalcount = 3 Then
                            aaaX(2) = CadData(i, 1)
                            aaaY(2) = CadData(i, 2)
                            ' On the third match the label sits at the average of the three
                            ' points, e.g. (0,0), (300,0) and (0,300) give (100,100).
                            If (CadData(i, 0) = 2 Or CadData(i, 0) = 5) _
                            AndAlso CadData(i, 14) <> 1 Then
                                tokenimei = CadData(i, 5)
                                g.ScaleTransform(1.0F, -1.0F)
                                PP2(1) = Int((Val(aaaX(0)) + Val(aaaX(1)) + Val(aaaX(2))) / 3)
                                PP2(2) = Int((Val(aaaY(0)) + Val(aaaY(1)) + Val(aaaY(2))) / 3)

                                Dim sz As SizeF = g.MeasureString(tokenimei, UseFont, 3000, Fmt)
                                aaa = PP2(1) - Math.Round(sz.Width / 2, 0)
                                ZooomY = -(PP2(2)) - Math.Round(sz.Height / 2, 0)
                                g.DrawString(tokenimei, UseFont, myBrush, aaa, ZooomY)
                                g.ScaleTransform(1.0F, -1.0F) 'Y軸を元に戻す
                            End If
                        End If
                    End If
                Next
            Next
        End If

        If LineCount > 0 And TakakuYukaCount > 0 Then
            For j = 1 To TakakuYukaCount
                For i = 1 To LineCount

                    ' This pass filters on Kaisu, not on the Kaisuu chosen above, so these labels
                    ' always belong to the current floor.
                    If CadData(i, 9) = j And CadData(i, 8) = Kaisu And CadData(i, 0) = 500 Then
                        YukaKaisu = ""
                        If Val(CadData(i, 5)) = 0 Then
                            YukaKaisu = CadData(i, 5)
                        End If

                        'タグ文字
                        Heyamei = CadData(i, 5)
                        ' A value of 1 in column 14 suppresses this label.
                        SitumeiHyoji = CadData(i, 14) '室名表示１のとき

                        ' Type 500 labels are placed at the coordinates stored in columns 12 and
                        ' 13, not at a value computed from the line ends.
                        Xx = CadData(i, 12)
                        Yy = CadData(i, 13)
                        If 部屋名表示ToolStripMenuItem.Checked = False Then
                            Exit For
                        End If

                        ' Nothing is drawn when column 14 is 1 or when the text is "0".
                        If SitumeiHyoji = 1 Then '室名表示１のときは描画しない。
                        ElseIf Heyamei = "0" Then '平面図番号か建具表は描画しない
                        Else
                            g.ScaleTransform(1.0F, -1.0F)

                            Dim sz As SizeF = g.MeasureString(Heyamei, UseFont, 3000, Fmt)

                            aaa = Xx - Math.Round(sz.Width / 2, 0)
                            ZooomY = -Yy - Math.Round(sz.Height / 2, 0)

                            g.DrawString(Heyamei, UseFont, myBrush, aaa, ZooomY)
                            g.ScaleTransform(1.0F, -1.0F) 'Y軸を元に戻す
                        End If
                        ' Only the first matching row of each group is handled, whether or not it
                        ' was drawn.
                        Exit For
                    End If
                Next
            Next
        End If

        ' The same three objects are released at the normal end as on the early exit.
        UseFont.Dispose()
        myBrush.Dispose()
        Fmt.Dispose()
    End Sub

    Private Sub HeyaHiHyoji1()
        Dim i, j As Integer
        Dim PP2(4) As Integer
        Dim pCL As Pen = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))

        ' With no rows, the pen is released before leaving.
        If LineCount = 0 Then pCL.Dispose() : Exit Sub
        For i = 1 To LineCount
            If CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 500 Then
                For j = 1 To 4
                    ' Int on Val truncates toward negative infinity, e.g. 12.7 becomes 12 and
                    ' -12.7 becomes -13.
                    PP2(j) = Int(Val(CadData(i, j)))
                Next
                ' Columns 1 to 4 are read as x1, y1, x2, y2 of the line.
                g.DrawLine(pCL, PP2(1), PP2(2), PP2(3), PP2(4))
            End If
        Next
        pCL.Dispose()
    End Sub

End Class
