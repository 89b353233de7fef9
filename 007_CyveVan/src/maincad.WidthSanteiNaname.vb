' Draws the width outline and axis labels for one diagonal run, chosen by NTori, onto the gSub
' graphics surface. NanameSinData(NTori, 0) selects the X branch (3, using XWidth1/XWidth2 and
' SinData column 1) or the Y branch (4, using YWidth1/YWidth2 and SinData column 2). Any other
' value draws only the title. Rectangles go into horizontal bands at Y 400, 3000 and 6000, and the
' labels are drawn with the Y axis mirrored. The form-level values (the width arrays, Kaidate,
' SakuzuGosa, scaleFactor, GentenX, SinData, SinCount) must be filled before the call. Each mirror
' is undone, so gSub's transform is the same on exit.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub WidthSanteiNaname()

        Dim scalename As Font
        ' The pen is shared by every rectangle below and is disposed at the end of the method.
        Dim myPen As New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim myRectangle As New Rectangle
        Dim dim_moji As Integer
        Dim i As Integer
        Dim myBrush As System.Drawing.SolidBrush


        ' Value 3 takes the X-direction widths. Each width array holds a start at index 0 and an
        ' end at index 1, and a zero-length range (start equal to end) draws nothing.
        If NanameSinData(NTori, 0) = 3 Then
            If XWidth1(0) <> XWidth1(1) Then
                ' Each rectangle is padded by 50 on both sides. For XWidth1 = (1000, 4000), X =
                ' 950 and Width = |4050 - 950| = 3100; Math.Abs keeps the width non-negative even
                ' if the ends are reversed.
                myRectangle.X = Fix(XWidth1(0) - 50)
                myRectangle.Y = 400
                myRectangle.Width = Fix(Math.Abs((XWidth1(1) + 50) - (XWidth1(0) - 50)))
                myRectangle.Height = 100
                gSub.DrawRectangle(myPen, myRectangle)

                ' When Kaidate is zero, only XWidth1 is used for the 3000 band, and the 6000 band
                ' further down is skipped.
                If Kaidate = 0 Then
                    myRectangle.X = Fix(XWidth1(0) - 50)
                    myRectangle.Y = 3000
                    myRectangle.Width = Fix(Math.Abs((XWidth1(1) + 50) - (XWidth1(0) - 50)))
                    myRectangle.Height = 300
                    gSub.DrawRectangle(myPen, myRectangle)

                    '開口

                ElseIf XWidth2(0) <> XWidth2(1) Then
                    ' The four tests pick the outer envelope of the two ranges, with SakuzuGosa as
                    ' a tolerance. Either XWidth1 covers XWidth2, XWidth2 starts first, XWidth1
                    ' starts first but XWidth2 ends last, or XWidth2 covers XWidth1. The first
                    ' test that holds wins.
                    If XWidth1(0) < XWidth2(0) + SakuzuGosa And XWidth1(1) > XWidth2(1) - SakuzuGosa Then
                        myRectangle.X = Fix(XWidth1(0) - 50)
                        myRectangle.Y = 3000
                        myRectangle.Width = Fix(Math.Abs((XWidth1(1) + 50) - (XWidth1(0) - 50)))
                        myRectangle.Height = 300
                        gSub.DrawRectangle(myPen, myRectangle)
                    ElseIf XWidth2(0) < XWidth1(0) + SakuzuGosa And XWidth1(1) > XWidth2(1) - SakuzuGosa Then
                        myRectangle.X = Fix(XWidth2(0) - 50)
                        myRectangle.Y = 3000
                        myRectangle.Width = Fix(Math.Abs((XWidth1(1) + 50) - (XWidth2(0) - 50)))
                        myRectangle.Height = 300
                        gSub.DrawRectangle(myPen, myRectangle)
                    ElseIf XWidth1(0) < XWidth2(0) + SakuzuGosa And XWidth2(1) > XWidth1(1) - SakuzuGosa Then
                        myRectangle.X = Fix(XWidth1(0) - 50)
                        myRectangle.Y = 3000
                        myRectangle.Width = Fix(Math.Abs((XWidth2(1) + 50) - (XWidth1(0) - 50)))
                        myRectangle.Height = 300
                        gSub.DrawRectangle(myPen, myRectangle)
                    ElseIf XWidth2(0) < XWidth1(0) + SakuzuGosa And XWidth2(1) > XWidth1(1) - SakuzuGosa Then
                        myRectangle.X = Fix(XWidth2(0) - 50)
                        myRectangle.Y = 3000
                        myRectangle.Width = Fix(Math.Abs((XWidth2(1) + 50) - (XWidth2(0) - 50)))
                        myRectangle.Height = 300
                        gSub.DrawRectangle(myPen, myRectangle)
                    End If
                Else
                    ' With Kaidate non-zero but XWidth2 empty, the 3000 band falls back to the
                    ' XWidth1 range alone.
                    myRectangle.X = Fix(XWidth1(0) - 50)
                    myRectangle.Y = 3000
                    myRectangle.Width = Fix(Math.Abs((XWidth1(1) + 50) - (XWidth1(0) - 50)))
                    myRectangle.Height = 300
                    gSub.DrawRectangle(myPen, myRectangle)
                End If
            End If
        ElseIf NanameSinData(NTori, 0) = 4 Then
            ' Value 4 repeats the X logic with the Y-direction width arrays. Their values are
            ' still used as horizontal positions on the drawing.
            If YWidth1(0) <> YWidth1(1) Then

                myRectangle.X = Fix(YWidth1(0) - 50)
                myRectangle.Y = 400
                myRectangle.Width = Fix(Math.Abs((YWidth1(1) + 50) - (YWidth1(0) - 50)))
                myRectangle.Height = 100
                gSub.DrawRectangle(myPen, myRectangle)

                If Kaidate = 0 Then
                    myRectangle.X = Fix(YWidth1(0) - 50)
                    myRectangle.Y = 3000
                    myRectangle.Width = Fix(Math.Abs((YWidth1(1) + 50) - (YWidth1(0) - 50)))
                    myRectangle.Height = 300
                    gSub.DrawRectangle(myPen, myRectangle)
                    '開口
                ElseIf YWidth2(0) <> YWidth2(1) Then
                    If YWidth1(0) < YWidth2(0) + SakuzuGosa And YWidth1(1) > YWidth2(1) - SakuzuGosa Then
                        myRectangle.X = Fix(YWidth1(0) - 50)
                        myRectangle.Y = 3000
                        myRectangle.Width = Fix(Math.Abs((YWidth1(1) + 50) - (YWidth1(0) - 50)))
                        myRectangle.Height = 300
                        gSub.DrawRectangle(myPen, myRectangle)
                    ElseIf YWidth2(0) < YWidth1(0) + SakuzuGosa And YWidth1(1) > YWidth2(1) - SakuzuGosa Then
                        myRectangle.X = Fix(YWidth2(0) - 50)
                        myRectangle.Y = 3000
                        myRectangle.Width = Fix(Math.Abs((YWidth1(1) + 50) - (YWidth2(0) - 50)))
                        myRectangle.Height = 300
                        gSub.DrawRectangle(myPen, myRectangle)
                    ElseIf YWidth1(0) < YWidth2(0) + SakuzuGosa And YWidth2(1) > YWidth1(1) - SakuzuGosa Then
                        myRectangle.X = Fix(YWidth1(0) - 50)
                        myRectangle.Y = 3000
                        myRectangle.Width = Fix(Math.Abs((YWidth2(1) + 50) - (YWidth1(0) - 50)))
                        myRectangle.Height = 300
                        gSub.DrawRectangle(myPen, myRectangle)
                    ElseIf YWidth2(0) < YWidth1(0) + SakuzuGosa And YWidth2(1) > YWidth1(1) - SakuzuGosa Then
                        myRectangle.X = Fix(YWidth2(0) - 50)
                        myRectangle.Y = 3000
                        myRectangle.Width = Fix(Math.Abs((YWidth2(1) + 50) - (YWidth2(0) - 50)))
                        myRectangle.Height = 300
                        gSub.DrawRectangle(myPen, myRectangle)
                    End If
                Else
                    myRectangle.X = Fix(YWidth1(0) - 50)
                    myRectangle.Y = 3000
                    myRectangle.Width = Fix(Math.Abs((YWidth1(1) + 50) - (YWidth1(0) - 50)))
                    myRectangle.Height = 300
                    gSub.DrawRectangle(myPen, myRectangle)
                End If
            End If
        End If

        ' The 6000 band shows only the second range and is drawn only when Kaidate is non-zero and
        ' that range has length.
        If Kaidate = 0 Then
        ElseIf NanameSinData(NTori, 0) = 3 Then
            If XWidth2(0) <> XWidth2(1) Then
                myRectangle.X = Fix(XWidth2(0) - 50)
                myRectangle.Y = 6000
                myRectangle.Width = Fix(Math.Abs((XWidth2(1) + 50) - (XWidth2(0) - 50)))
                myRectangle.Height = 300
                gSub.DrawRectangle(myPen, myRectangle)
            End If
        ElseIf NanameSinData(NTori, 0) = 4 Then
            If YWidth2(0) <> YWidth2(1) Then
                myRectangle.X = Fix(YWidth2(0) - 50)
                myRectangle.Y = 6000
                myRectangle.Width = Fix(Math.Abs((YWidth2(1) + 50) - (YWidth2(0) - 50)))
                myRectangle.Height = 300
                gSub.DrawRectangle(myPen, myRectangle)
            End If
        End If

        Dim myText As String
        Dim fontstring As New StringFormat
        myText = ""

        'dim_mojiは幅　文字が石膏ボード配置面にかぶるのでスケールに幅を合わせる

        dim_moji = 12 / scaleFactor
        ' dim_moji is an Integer, so 12 / scaleFactor is rounded on assignment. For example,
        ' scaleFactor 0.1 gives a 120-point font and 0.7 gives 17.
        scalename = New Font("ＭＳ Ｐゴシック", dim_moji, FontStyle.Bold)
        myBrush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(0, 125, 0)))

        'grボードのエリアを左上（－左右間距離/2、0)として文字入れ

        Dim DimText As SizeF
        Dim xa As Single
        Dim ya As Single

        ' wSub is the board width converted from pixels into drawing units by scaleFactor.
        wSub = Int(sub_bord.Width / scaleFactor)

        Dim NangeX As Integer
        Dim NangeY As Integer

        ' NangeX is the left edge of the board area, shifted by GentenX board widths. With wSub =
        ' 1000 and GentenX = 0 it is -500, so the title starts 30 / scaleFactor to the right of
        ' -500.
        NangeX = Int(-wSub / 2 - (wSub) * GentenX)
        NangeY = Int(wSub / 2 - (wSub) * GentenX)

        ' Mirroring Y before DrawString and again after keeps text upright. Because the text y
        ' positions are given in the mirrored space, 3 / scaleFactor is measured in that flipped
        ' direction.
        gSub.ScaleTransform(1, -1)
        myText = "斜" & NTori & "通"
        DimText = gSub.MeasureString(myText, scalename, 5000, fontstring)
        xa = NangeX + 30 / scaleFactor
        ya = 3 / scaleFactor
        gSub.DrawString(myText, scalename, myBrush, xa, ya)
        gSub.ScaleTransform(1, -1)

        dim_moji = 10 / scaleFactor
        ' The 12-point-scaled font is released before the smaller axis-label font replaces it.
        scalename.Dispose()
        scalename = New Font("ＭＳ Ｐゴシック", dim_moji, FontStyle.Bold)

        If NanameSinData(NTori, 0) = 3 Then

            For i = 1 To SinCount
                ' Only SinData rows whose column 0 equals 1 are labelled in this branch; rows are
                ' indexed from 1 to SinCount.
                If SinData(i, 0) = 1 Then
                    If 任意軸名ToolStripMenuItem.Checked = True Then
                        ' When the custom-name menu item is checked, a stored "0" in column 18
                        ' produces an empty label instead of the text "0".
                        If SinData(i, 18) = "0" Then
                            myText = ""
                        Else
                            myText = SinData(i, 18)
                        End If

                    ElseIf デフォルトToolStripMenuItem.Checked = True Then
                            myText = "X" & SinData(i, 9)
                    Else
                        ' XJikumei 0 prefixes "X" to the number in column 9, and 3 uses the number
                        ' alone. Any other value is converted by JikumeiHenko.
                        If XJikumei = 0 Then
                            myText = "X" & SinData(i, 9)

                        ElseIf XJikumei = 3 Then

                            myText = SinData(i, 9)

                        Else
                            ' JikumeiHenko takes its input from JikumeiHoko (1 for X) and
                            ' JikumeiSuji, so both must be set before the call, and its result is
                            ' read back from JikuNameHen.
                            JikumeiHoko = 1
                            JikumeiSuji = SinData(i, 9)
                            JikumeiHenko()

                            myText = JikuNameHen
                        End If
                    End If

                    ' The brush is replaced only for column 7 values 9 (green) and 2 (red). For
                    ' any other value the label keeps the colour used by the previous label.
                    If SinData(i, 7) = 9 Then
                        myBrush.Dispose()
                        myBrush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(0, 125, 0)))
                    End If
                    If SinData(i, 7) = 2 Then
                        myBrush.Dispose()
                        myBrush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                    End If
                    gSub.ScaleTransform(1, -1)
                    DimText = gSub.MeasureString(myText, scalename, 5000, fontstring)
                    ' The label is centred on the axis coordinate plus 30. For SinData(i, 1) =
                    ' "2000" and a measured width of 120, xa = 2000 + 30 - 60 = 1970.
                    xa = Math.Round(Val(SinData(i, 1)) + 30 - DimText.Width / 2, 0)
                    ya = Int(3 / scaleFactor)
                    gSub.DrawString(myText, scalename, myBrush, xa, ya)
                    gSub.ScaleTransform(1, -1)
                End If
            Next

        ElseIf NanameSinData(NTori, 0) = 4 Then
            For i = 1 To SinCount
                ' Rows with column 0 equal to 2 are labelled here; JikumeiHoko 2 and SinData
                ' column 2 replace their X counterparts.
                If SinData(i, 0) = 2 Then
                    If 任意軸名ToolStripMenuItem.Checked = True Then
                        If SinData(i, 18) = "0" Then
                            myText = ""
                        Else
                            myText = SinData(i, 18)
                        End If

                    ElseIf デフォルトToolStripMenuItem.Checked = True Then
                            myText = "Y" & SinData(i, 9)
                    Else
                        If YJikumei = 0 Then
                            myText = "Y" & SinData(i, 9)
                        ElseIf YJikumei = 3 Then
                            myText = SinData(i, 9)
                        Else
                            JikumeiHoko = 2
                            JikumeiSuji = SinData(i, 9)
                            JikumeiHenko()

                            myText = JikuNameHen
                        End If
                    End If

                    If SinData(i, 7) = 9 Then
                        myBrush.Dispose()
                        myBrush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(0, 125, 0)))
                    End If
                    If SinData(i, 7) = 2 Then
                        myBrush.Dispose()
                        myBrush = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(255, 0, 0)))
                    End If

                    gSub.ScaleTransform(1, -1)
                    DimText = gSub.MeasureString(myText, scalename, 5000, fontstring)
                    ' The Y axis coordinate from column 2 becomes the horizontal position, centred
                    ' the same way as in the X branch.
                    xa = Math.Round(Val(SinData(i, 2)) + 30 - DimText.Width / 2, 0)
                    ya = Int(3 / scaleFactor)
                    gSub.DrawString(myText, scalename, myBrush, xa, ya)
                    gSub.ScaleTransform(1, -1)
                End If
            Next
        End If

        ' All GDI objects created in this method are released here. Because the brush may have
        ' been replaced in the loops, this releases whichever one is current.
        myBrush.Dispose()
        scalename.Dispose()
        fontstring.Dispose()
        myPen.Dispose()

    End Sub

End Class
