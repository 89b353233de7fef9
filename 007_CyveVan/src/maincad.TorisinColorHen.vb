' Tests the point WX, WY against the text labels of the SinData entries of kind 1 and kind 2. Both
' routines build each label's text, font size and position by the same rules. TorisinColorHen
' flips SinData(i, 7) between 2 and 9 for every label whose box holds the point and sets HozonCHK.
' TorisinHenNasi only reports a hit through TorisinHenNasiChk; when no label is hit, it tests the
' entries' own coordinates within SakuzuGosa, depending on WorkStyle. WX and WY must already hold
' the point, in the same units as SinData(i, 1) and SinData(i, 2).
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub TorisinColorHen()

        Dim ChkCDA(4) As Integer
        Dim CHK As Integer
        Dim ChkCD As Integer

        Dim FontSize As Integer
        FontSize = 300
        ' The base size of 300 shrinks as scaleFactor grows past 0.04, so labels keep a steady
        ' size on screen; for example, 0.08 gives Fix(300 * 0.04 / 0.08) = 150.
        If scaleFactor > 0.04 Then
            FontSize = Fix(FontSize * 0.04 / scaleFactor)
        End If
        Dim drawFont As New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Bold)

        Dim x As Single
        Dim y As Single
        Dim i As Integer
        Dim TextData As String

        Dim newFormat As New StringFormat()
        Dim textSize As SizeF

        ' With no entries, the font and format are still disposed before leaving, so neither
        ' return path leaks them.
        If SinCount = 0 Then
            drawFont.Dispose()
            newFormat.Dispose()
            Exit Sub
        End If

        For i = 1 To SinCount

            ' TextData holds the board width in drawing units for now and is turned into a number
            ' for the origin arithmetic below; it is overwritten with the label text before it is
            ' measured.
            TextData = Int(main_bord.Width / scaleFactor)
            h = Int(main_bord.Height / scaleFactor)

            Dim GENTEN_X1 As Integer
            Dim GENTEN_X2 As Integer
            Dim GENTEN_Y1 As Integer
            Dim GENTEN_Y2 As Integer

            ' For example, a width of 10000 and a GentenX of 0 give X1 = -5000; a height of 7500
            ' and a GentenY of 0 give Y2 = -3750. The edges move as GentenX and GentenY shift the
            ' origin.
            GENTEN_X1 = Int(-(TextData / 2) - TextData * GentenX)
            GENTEN_X2 = Int(TextData / 2 - TextData * GentenX)
            GENTEN_Y1 = Int(h / 2 + h * GentenY)
            GENTEN_Y2 = Int(-h / 2 + h * GentenY)

            ' Each ScaleHyoji value from 0 to 4 has its own scaleFactor threshold. At or below it,
            ' or for any other ScaleHyoji, the left and bottom edges move inward by 45 /
            ' scaleFactor, which is 562 units at a scaleFactor of 0.08.
            If ScaleHyoji = 0 And scaleFactor > 0.04 Then
            ElseIf ScaleHyoji = 1 And scaleFactor > 0.045 Then
            ElseIf ScaleHyoji = 2 And scaleFactor > 0.05 Then
            ElseIf ScaleHyoji = 3 And scaleFactor > 0.055 Then
            ElseIf ScaleHyoji = 4 And scaleFactor > 0.06 Then
            Else
                GENTEN_X1 = Int(GENTEN_X1 + 45 / scaleFactor)
                GENTEN_Y2 = Int(GENTEN_Y2 + 45 / scaleFactor)
            End If

            If SinData(i, 0) = 1 Then

                ' The checked menu item wins over XJikumei. A stored name of "0" means an empty
                ' label.
                If 任意軸名ToolStripMenuItem.Checked = True Then
                    If SinData(i, 18) = "0" Then
                        TextData = ""
                    Else
                        TextData = SinData(i, 18)
                    End If
                ElseIf デフォルトToolStripMenuItem.Checked = True Then
                    TextData = "X" & SinData(i, 9)
                ElseIf XJikumei = 0 Then
                    TextData = "X" & SinData(i, 9)
                ElseIf XJikumei = 3 Then
                    TextData = SinData(i, 9)
                Else
                    ' JikumeiHoko and JikumeiSuji must be set before JikumeiHenko runs, and
                    ' JikuNameHen is read only after it returns; kind 2 uses 2 for JikumeiHoko
                    ' instead of 1.
                    JikumeiHoko = 1
                    JikumeiSuji = SinData(i, 9)
                    JikumeiHenko()
                    TextData = JikuNameHen
                End If

                'Graphics
                gM.ScaleTransform(1, -1) '軸の方向をプラス化
                ' The flip is undone two lines later, so gM ends with the transform it had before;
                ' only the measuring happens under the flipped transform.
                textSize = gM.MeasureString(TextData, drawFont, 4000, newFormat)
                ' The label is centred on the entry's X coordinate.
                x = Int(Val(SinData(i, 1))) - Math.Round(textSize.Width / 2, 0)
                ' With the flip, the box runs from Y2 + 200 up to Y2 + 200 + the text height; with
                ' Y2 = -3750 and a height of 40, the box spans -3550 to -3510.
                y = -GENTEN_Y2 - Math.Round(textSize.Height, 0) - 200
                gM.ScaleTransform(1, -1) '軸の方向をプラス化
                If WY >= -y - textSize.Height And WY <= -y _
                                                    And WX >= x And WX <= x + textSize.Width Then
                    ' A second hit on the same label sets it back, so repeated calls toggle the
                    ' value between 2 and 9. Any other starting value becomes 2.
                    If SinData(i, 7) = 2 Then
                        SinData(i, 7) = 9
                    Else
                        SinData(i, 7) = 2
                    End If
                    HozonCHK = True

                End If
            ElseIf SinData(i, 0) = 2 Then

                If 任意軸名ToolStripMenuItem.Checked = True Then
                    If SinData(i, 18) = "0" Then
                        TextData = ""
                    Else
                        TextData = SinData(i, 18)
                    End If
                ElseIf デフォルトToolStripMenuItem.Checked = True Then
                    TextData = "Y" & SinData(i, 9)
                ElseIf YJikumei = 0 Then
                    TextData = "Y" & SinData(i, 9)
                ElseIf YJikumei = 3 Then
                    TextData = SinData(i, 9)
                Else
                    JikumeiHoko = 2
                    JikumeiSuji = SinData(i, 9)
                    JikumeiHenko()
                    TextData = JikuNameHen
                End If

                'Graphics
                gM.ScaleTransform(1, -1) '軸の方向をプラス化
                textSize = gM.MeasureString(TextData, drawFont, 4000, newFormat)
                ' Labels of kind 2 sit 100 units to the right of the left edge, after any inward
                ' shift.
                x = GENTEN_X1 + 100
                ' After the flip, the box is centred on the entry's Y coordinate: it spans
                ' SinData(i, 2) minus half the height to plus half the height.
                y = -Int(Val(SinData(i, 2))) - Math.Round(textSize.Height / 2, 0)
                gM.ScaleTransform(1, -1) '軸の方向をプラス化
                ' VB's And evaluates every comparison; a hit needs the point to lie inside both
                ' the vertical and the horizontal range, edges included.
                If WY >= -y - textSize.Height And WY <= -y _
                                                    And WX >= x And WX <= x + textSize.Width Then
                    If SinData(i, 7) = 2 Then
                        SinData(i, 7) = 9
                    Else
                        SinData(i, 7) = 2
                    End If

                    HozonCHK = True
                End If

            End If

        Next i

        drawFont.Dispose()
        newFormat.Dispose()

    End Sub

    Private Sub TorisinHenNasi()

        Dim ChkCDA(4) As Integer
        Dim CHK As Integer
        Dim ChkCD As Integer

        Dim FontSize As Integer
        FontSize = 300
        If scaleFactor > 0.04 Then
            FontSize = Fix(FontSize * 0.04 / scaleFactor)
        End If
        Dim drawFont As New Font("ＭＳ Ｐゴシック", FontSize, FontStyle.Bold)

        Dim x As Single
        Dim y As Single
        Dim i As Integer
        Dim TextData As String

        Dim newFormat As New StringFormat()
        Dim textSize As SizeF

        ' Cleared first, so callers see False when there are no entries or nothing is hit.
        TorisinHenNasiChk = False
        If SinCount = 0 Then
            drawFont.Dispose()
            newFormat.Dispose()
            Exit Sub
        End If

        For i = 1 To SinCount

            ' The text, origin and box rules repeat those of TorisinColorHen, so the same labels
            ' are found. Any change to one routine must also be made in the other.
            TextData = Int(main_bord.Width / scaleFactor)
            h = Int(main_bord.Height / scaleFactor)

            Dim GENTEN_X1 As Integer
            Dim GENTEN_X2 As Integer
            Dim GENTEN_Y1 As Integer
            Dim GENTEN_Y2 As Integer

            GENTEN_X1 = Int(-(TextData / 2) - TextData * GentenX)
            GENTEN_X2 = Int(TextData / 2 - TextData * GentenX)
            GENTEN_Y1 = Int(h / 2 + h * GentenY)
            GENTEN_Y2 = Int(-h / 2 + h * GentenY)

            If ScaleHyoji = 0 And scaleFactor > 0.04 Then
            ElseIf ScaleHyoji = 1 And scaleFactor > 0.045 Then
            ElseIf ScaleHyoji = 2 And scaleFactor > 0.05 Then
            ElseIf ScaleHyoji = 3 And scaleFactor > 0.055 Then
            ElseIf ScaleHyoji = 4 And scaleFactor > 0.06 Then
            Else
                GENTEN_X1 = Int(GENTEN_X1 + 45 / scaleFactor)
                GENTEN_Y2 = Int(GENTEN_Y2 + 45 / scaleFactor)
            End If

            If SinData(i, 0) = 1 Then

                If 任意軸名ToolStripMenuItem.Checked = True Then
                    If SinData(i, 18) = "0" Then
                        TextData = ""
                    Else
                        TextData = SinData(i, 18)
                    End If
                ElseIf デフォルトToolStripMenuItem.Checked = True Then
                    TextData = "X" & SinData(i, 9)
                ElseIf XJikumei = 0 Then
                    TextData = "X" & SinData(i, 9)
                ElseIf XJikumei = 3 Then
                    TextData = SinData(i, 9)
                Else
                    JikumeiHoko = 1
                    JikumeiSuji = SinData(i, 9)
                    JikumeiHenko()
                    TextData = JikuNameHen
                End If

                'Graphics
                gM.ScaleTransform(1, -1) '軸の方向をプラス化
                textSize = gM.MeasureString(TextData, drawFont, 4000, newFormat)
                x = Int(Val(SinData(i, 1))) - Math.Round(textSize.Width / 2, 0)
                y = -GENTEN_Y2 - Math.Round(textSize.Height, 0) - 200
                gM.ScaleTransform(1, -1) '軸の方向をプラス化
                If WY >= -y - textSize.Height And WY <= -y _
                                                    And WX >= x And WX <= x + textSize.Width Then

                    ' Nothing in SinData is changed here; the loop goes on, but one hit is enough
                    ' to end the routine after disposal.
                    TorisinHenNasiChk = True

                End If
            ElseIf SinData(i, 0) = 2 Then

                If 任意軸名ToolStripMenuItem.Checked = True Then
                    If SinData(i, 18) = "0" Then
                        TextData = ""
                    Else
                        TextData = SinData(i, 18)
                    End If
                ElseIf デフォルトToolStripMenuItem.Checked = True Then
                    TextData = "Y" & SinData(i, 9)
                ElseIf YJikumei = 0 Then
                    TextData = "Y" & SinData(i, 9)
                ElseIf YJikumei = 3 Then
                    TextData = SinData(i, 9)
                Else
                    JikumeiHoko = 2
                    JikumeiSuji = SinData(i, 9)
                    JikumeiHenko()
                    TextData = JikuNameHen
                End If

                'Graphics
                gM.ScaleTransform(1, -1) '軸の方向をプラス化
                textSize = gM.MeasureString(TextData, drawFont, 4000, newFormat)
                x = GENTEN_X1 + 100
                y = -Int(Val(SinData(i, 2))) - Math.Round(textSize.Height / 2, 0)
                gM.ScaleTransform(1, -1) '軸の方向をプラス化
                If WY >= -y - textSize.Height And WY <= -y _
                                                    And WX >= x And WX <= x + textSize.Width Then

                    TorisinHenNasiChk = True
                End If

            End If

        Next i

        ' The font and format are disposed here because the coordinate checks below need only WX,
        ' WY and SinData.
        drawFont.Dispose()
        newFormat.Dispose()

        If TorisinHenNasiChk = True Then
            Exit Sub
        End If

        ' WorkStyle is read right after PointStyleSelect runs, which picks which coordinate the
        ' checks below compare.
        PointStyleSelect()
        If WorkStyle = 22 Then
            For i = 1 To SinCount
                ' An entry of kind 1 counts when WX lies within SakuzuGosa of its X coordinate;
                ' for example, with 1000 and a tolerance of 50, any WX from 950 to 1050 matches.
                ' The first match ends the scan.
                If SinData(i, 0) = 1 And SinData(i, 1) - SakuzuGosa <= WX And SinData(i, 1) + SakuzuGosa >= WX Then
                    TorisinHenNasiChk = True
                    Exit Sub
                End If
            Next i
        ElseIf WorkStyle = 21 Then
            For i = 1 To SinCount
                ' The same check for entries of kind 2 against WY; for any other WorkStyle,
                ' TorisinHenNasiChk stays False.
                If SinData(i, 0) = 2 And SinData(i, 2) - SakuzuGosa <= WY And SinData(i, 2) + SakuzuGosa >= WY Then
                    TorisinHenNasiChk = True
                    Exit Sub
                End If
            Next i
        End If

    End Sub


End Class
