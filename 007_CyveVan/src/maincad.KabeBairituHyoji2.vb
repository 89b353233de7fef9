' Draws one wall, the CadData row picked by KabeNumber, onto the shared Graphics g. It first draws
' two black end-point squares. Then, under several flags, it draws a text label built from the
' wall's columns 9, 10 and 15, placed according to column 12. The caller must set g and KabeNumber
' first. On the normal path, every flip, translate and rotate applied to g is undone, so g's
' transform is left as it was found. A short wall can be passed to RenkabeChk through the
' RenkabeDATAChk array, and the Renkabe flag it sets decides whether the label is drawn. The
' Finally block releases the GDI objects created here on every exit path.
Partial Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub KabeBairituHyoji2()
        Dim k As Double
        Dim r(4) As Integer
        Dim i As Integer
        ' Base font size in drawing units. It shrinks in inverse proportion once scaleFactor
        ' exceeds 0.04: for example, scaleFactor 0.08 gives Fix(220 * 0.04 / 0.08) = 110.
        Dim st As Integer = 220

        If scaleFactor > 0.04 Then
            st = Fix(st * 0.04 / scaleFactor)
        End If

        Dim Font1 As New System.Drawing.Font("ＭＳ Ｐゴシック", st, System.Drawing.FontStyle.Regular)

        Dim format1 As New System.Drawing.StringFormat

        Dim Pen1 As New System.Drawing.Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        Dim Brush1 As New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(245, 255, 255)))
        Dim Pxy As Single
        Dim Pxx As Single
        Try

        ' Brush colour follows WorkSentakuSyile: 1 or 3 gives black, 0 gives grey, and any other
        ' value keeps the light cyan brush created above.
        If WorkSentakuSyile = 1 Or WorkSentakuSyile = 3 Then
            Brush1.Dispose()
            Brush1 = New System.Drawing.SolidBrush(Color.Black)
        ElseIf WorkSentakuSyile = 0 Then
            Brush1.Dispose()
            Brush1 = New System.Drawing.SolidBrush(ColorTranslator.FromOle(RGB(100, 100, 100)))
        End If

        ' End-point markers are drawn only when the frame-construction check box is off. Each is a
        ' 160 by 160 square spanning 80 units either side of an end point. Int(Val()) floors the
        ' coordinates, and r(0) is not filled.
        If Check枠組壁工法.Checked = False Then
            For i = 1 To 4
                r(i) = Int(Val(CadData(KabeNumber, i)))
            Next
            g.FillRectangle(Brushes.Black, r(1) - 80, r(2) - 80, 160, 160)
            g.FillRectangle(Brushes.Black, r(3) - 80, r(4) - 80, 160, 160)
        End If

        ' With KanaHyojiCHK = 2 only the markers are shown; Exit Sub inside the Try still runs the
        ' Finally block, so the GDI objects are disposed.
        If KanaHyojiCHK = 2 Then
            Exit Sub
        End If

        If Miman900Chk = False Then

            ' Wall length by Pythagoras, truncated. End points (0,0) and (600,600) give Fix(848.5)
            ' = 848, which is under 899, so that wall needs the connected-wall check to get a
            ' label.
            SumSyahen = Fix(Math.Sqrt(((CadData(KabeNumber, 3) - CadData(KabeNumber, 1)) ^ 2) + ((CadData(KabeNumber, 4) - CadData(KabeNumber, 2)) ^ 2)))

            ' Walls with a truncated length of 899 or more skip this test. A shorter wall is
            ' labelled only when DFRenkabe is on and RenkabeChk sets Renkabe to True; otherwise
            ' the method exits after the markers.
            If SumSyahen < 899 Then
                If DFRenkabe = True Then

                    ' RenkabeChk reads its input from RenkabeDATAChk: columns 0 to 4 keep their
                    ' positions, while columns 8 and 12 are packed into slots 5 and 6.
                    RenkabeDATAChk(0) = CadData(KabeNumber, 0)
                    RenkabeDATAChk(1) = CadData(KabeNumber, 1)
                    RenkabeDATAChk(2) = CadData(KabeNumber, 2)
                    RenkabeDATAChk(3) = CadData(KabeNumber, 3)
                    RenkabeDATAChk(4) = CadData(KabeNumber, 4)

                    RenkabeDATAChk(5) = CadData(KabeNumber, 8)
                    RenkabeDATAChk(6) = CadData(KabeNumber, 12)

                    Call RenkabeChk()
                    If Renkabe = False Then Exit Sub

                Else
                    Exit Sub
                End If
            End If

        End If


        ' The label is built and drawn only for WorkSentakuSyile 1 or 3, and always with a black
        ' brush.
        If WorkSentakuSyile = 1 Or WorkSentakuSyile = 3 Then
            Brush1.Dispose()
            Brush1 = New System.Drawing.SolidBrush(Color.Black)

            Dim mozisu As String
            ' Str of a whole number has no decimal point, so 2 becomes "2.0". A value such as 2.5
            ' already has one and is kept as its own text.
            If InStr(Str(CadData(KabeNumber, 9)), ".") = 0 Then
                mozisu = Format(CadData(KabeNumber, 9), "0.0")
            Else
                mozisu = CadData(KabeNumber, 9)

            End If


            ' Column 10 equal to 30 selects a prefix from column 15: 0 gives 特, 1 to 20 give the
            ' letters A to T in order, and any other value leaves the text without a prefix.
            If CadData(KabeNumber, 10) = 30 Then
                If CadData(KabeNumber, 15) = 0 Then
                    mozisu = "特" & mozisu
                Else
                    If CadData(KabeNumber, 15) = 1 Then
                        mozisu = "A" & mozisu
                    End If


                    If CadData(KabeNumber, 15) = 2 Then
                        mozisu = "B" & mozisu
                    End If
                    If CadData(KabeNumber, 15) = 3 Then
                        mozisu = "C" & mozisu
                    End If
                    If CadData(KabeNumber, 15) = 4 Then
                        mozisu = "D" & mozisu
                    End If
                    If CadData(KabeNumber, 15) = 5 Then
                        mozisu = "E" & mozisu
                    End If

                    If CadData(KabeNumber, 15) = 6 Then
                        mozisu = "F" & mozisu
                    End If
                    If CadData(KabeNumber, 15) = 7 Then
                        mozisu = "G" & mozisu
                    End If
                    If CadData(KabeNumber, 15) = 8 Then
                        mozisu = "H" & mozisu
                    End If
                    If CadData(KabeNumber, 15) = 9 Then
                        mozisu = "I" & mozisu
                    End If

                    If CadData(KabeNumber, 15) = 10 Then
                        mozisu = "J" & mozisu
                    End If


                    If CadData(KabeNumber, 15) = 11 Then
                        mozisu = "K" & mozisu
                    End If
                    If CadData(KabeNumber, 15) = 12 Then
                        mozisu = "L" & mozisu
                    End If
                    If CadData(KabeNumber, 15) = 13 Then
                        mozisu = "M" & mozisu
                    End If
                    If CadData(KabeNumber, 15) = 14 Then
                        mozisu = "N" & mozisu
                    End If

                    If CadData(KabeNumber, 15) = 15 Then
                        mozisu = "O" & mozisu
                    End If


                    If CadData(KabeNumber, 15) = 16 Then
                        mozisu = "P" & mozisu
                    End If
                    If CadData(KabeNumber, 15) = 17 Then
                        mozisu = "Q" & mozisu
                    End If
                    If CadData(KabeNumber, 15) = 18 Then
                        mozisu = "R" & mozisu
                    End If
                    If CadData(KabeNumber, 15) = 19 Then
                        mozisu = "S" & mozisu
                    End If

                    If CadData(KabeNumber, 15) = 20 Then
                        mozisu = "T" & mozisu
                    End If


                End If

            ElseIf Check枠組壁工法.Checked = False And 仕様番号表示ToolStripMenuItem.Checked Then
                ' Otherwise, with frame construction off and the spec-number menu item checked, a
                ' circled number is appended, chosen by the pair of column 9 and column 10. For
                ' example, column 9 = 2 with column 10 = 5 gives "2.0④". Pairs not listed get no
                ' suffix.
                If Val(CadData(KabeNumber, 9)) = 1 Then '1
                    If CadData(KabeNumber, 10) = 1 Or CadData(KabeNumber, 10) = 2 Then
                        mozisu = mozisu & "①"
                    ElseIf CadData(KabeNumber, 10) = 4 Then
                        mozisu = mozisu & "②"
                    End If
                ElseIf Val(CadData(KabeNumber, 9)) = 1.5 Then '1.5
                    If CadData(KabeNumber, 10) = 1 Or CadData(KabeNumber, 10) = 2 Then
                        mozisu = mozisu & "①"
                    ElseIf CadData(KabeNumber, 10) = 4 Then
                        mozisu = mozisu & "②"
                    ElseIf CadData(KabeNumber, 10) = 5 Or CadData(KabeNumber, 10) = 6 Then
                        mozisu = mozisu & "③"
                    ElseIf CadData(KabeNumber, 10) = 8 Then
                        mozisu = mozisu & "④"
                    End If
                ElseIf Val(CadData(KabeNumber, 9)) = 2 Then    '2
                    If CadData(KabeNumber, 10) = 1 Or CadData(KabeNumber, 10) = 2 Then
                        mozisu = mozisu & "①"
                    ElseIf CadData(KabeNumber, 10) = 3 Then
                        mozisu = mozisu & "②"
                    ElseIf CadData(KabeNumber, 10) = 4 Then
                        mozisu = mozisu & "③"
                    ElseIf CadData(KabeNumber, 10) = 5 Or CadData(KabeNumber, 10) = 6 Then
                        mozisu = mozisu & "④"
                    ElseIf CadData(KabeNumber, 10) = 8 Then
                        mozisu = mozisu & "⑤"
                    End If
                ElseIf Val(CadData(KabeNumber, 9)) = 2.5 Then '2.5
                    If CadData(KabeNumber, 10) = 4 Then
                        mozisu = mozisu & "①"
                    ElseIf CadData(KabeNumber, 10) = 5 Or CadData(KabeNumber, 10) = 6 Then
                        mozisu = mozisu & "②"
                    ElseIf CadData(KabeNumber, 10) = 7 Then
                        mozisu = mozisu & "③"
                    ElseIf CadData(KabeNumber, 10) = 8 Then
                        mozisu = mozisu & "④"
                    ElseIf CadData(KabeNumber, 10) = 9 Or CadData(KabeNumber, 10) = 10 Then
                        mozisu = mozisu & "⑤"
                    End If
                ElseIf Val(CadData(KabeNumber, 9)) = 3 Then     '3
                    If CadData(KabeNumber, 10) = 1 Or CadData(KabeNumber, 10) = 2 Then
                        mozisu = mozisu & "①"
                    ElseIf CadData(KabeNumber, 10) = 3 Then
                        mozisu = mozisu & "②"
                    ElseIf CadData(KabeNumber, 10) = 4 Then
                        mozisu = mozisu & "③"
                    ElseIf CadData(KabeNumber, 10) = 8 Then
                        mozisu = mozisu & "④"
                    ElseIf CadData(KabeNumber, 10) = 9 Or CadData(KabeNumber, 10) = 10 Then
                        mozisu = mozisu & "⑤"
                    ElseIf CadData(KabeNumber, 10) = 12 Or CadData(KabeNumber, 10) = 13 Then
                        mozisu = mozisu & "⑥"
                    ElseIf CadData(KabeNumber, 10) = 14 Or CadData(KabeNumber, 10) = 15 Then
                        mozisu = mozisu & "⑦"
                    End If
                ElseIf Val(CadData(KabeNumber, 9)) = 3.5 Then  '3.5
                    If CadData(KabeNumber, 10) = 5 Or CadData(KabeNumber, 10) = 6 Then
                        mozisu = mozisu & "①"
                    ElseIf CadData(KabeNumber, 10) = 7 Then
                        mozisu = mozisu & "②"
                    ElseIf CadData(KabeNumber, 10) = 8 Then
                        mozisu = mozisu & "③"
                    ElseIf CadData(KabeNumber, 10) = 9 Or CadData(KabeNumber, 10) = 10 Then
                        mozisu = mozisu & "④"
                    ElseIf CadData(KabeNumber, 10) = 12 Or CadData(KabeNumber, 10) = 13 Then
                        mozisu = mozisu & "⑤"
                    ElseIf CadData(KabeNumber, 10) = 14 Or CadData(KabeNumber, 10) = 15 Then
                        mozisu = mozisu & "⑥"
                    ElseIf CadData(KabeNumber, 10) = 16 Or CadData(KabeNumber, 10) = 17 Then
                        mozisu = mozisu & "⑦"
                    ElseIf CadData(KabeNumber, 10) = 4 Then
                        mozisu = mozisu & "⑧"
                    End If

                ElseIf Val(CadData(KabeNumber, 9)) = 4 Then    '4
                    If CadData(KabeNumber, 10) = 3 Then
                        mozisu = mozisu & "①"
                    ElseIf CadData(KabeNumber, 10) = 4 Then
                        mozisu = mozisu & "②"
                    ElseIf CadData(KabeNumber, 10) = 8 Then
                        mozisu = mozisu & "③"
                    ElseIf CadData(KabeNumber, 10) = 9 Or CadData(KabeNumber, 10) = 10 Then
                        mozisu = mozisu & "④"
                    ElseIf CadData(KabeNumber, 10) = 11 Then
                        mozisu = mozisu & "⑤"
                    ElseIf CadData(KabeNumber, 10) = 12 Or CadData(KabeNumber, 10) = 13 Then
                        mozisu = mozisu & "⑥"
                    ElseIf CadData(KabeNumber, 10) = 14 Or CadData(KabeNumber, 10) = 15 Then
                        mozisu = mozisu & "⑦"
                    ElseIf CadData(KabeNumber, 10) = 16 Or CadData(KabeNumber, 10) = 17 Then
                        mozisu = mozisu & "⑧"
                    End If

                ElseIf Val(CadData(KabeNumber, 9)) = 4.5 Then '4.5
                    If CadData(KabeNumber, 10) = 7 Then
                        mozisu = mozisu & "①"
                    ElseIf CadData(KabeNumber, 10) = 8 Then
                        mozisu = mozisu & "②"
                    ElseIf CadData(KabeNumber, 10) = 9 Or CadData(KabeNumber, 10) = 10 Then
                        mozisu = mozisu & "③"
                    ElseIf CadData(KabeNumber, 10) = 11 Then
                        mozisu = mozisu & "④"
                    ElseIf CadData(KabeNumber, 10) = 12 Or CadData(KabeNumber, 10) = 13 Then
                        mozisu = mozisu & "⑤"
                    End If
                ElseIf Val(CadData(KabeNumber, 9)) = 5 Then    '5
                    If CadData(KabeNumber, 10) = 3 Then
                        mozisu = mozisu & "①"
                    ElseIf CadData(KabeNumber, 10) = 4 Then
                        mozisu = mozisu & "②"
                    ElseIf CadData(KabeNumber, 10) = 8 Then
                        mozisu = mozisu & "③"
                    ElseIf CadData(KabeNumber, 10) = 9 Or CadData(KabeNumber, 10) = 10 Then
                        mozisu = mozisu & "④"
                    ElseIf CadData(KabeNumber, 10) = 11 Then
                        mozisu = mozisu & "⑤"
                    ElseIf CadData(KabeNumber, 10) = 12 Or CadData(KabeNumber, 10) = 13 Then
                        mozisu = mozisu & "⑥"
                    ElseIf CadData(KabeNumber, 10) = 14 Or CadData(KabeNumber, 10) = 15 Then
                        mozisu = mozisu & "⑦"
                    ElseIf CadData(KabeNumber, 10) = 18 Then
                        mozisu = mozisu & "⑧"
                    End If
                End If
            End If


            ' Flips the y axis so text draws upright. Every y coordinate below is therefore
            ' negated, and the matching flip at the end restores g.
            g.ScaleTransform(1, -1)

            ' Size is measured with a 3000-unit layout width and is used to centre or align the
            ' text in each placement below.
            Dim size As SizeF = g.MeasureString(mozisu, Font1, 3000, format1)


            ' Column 12 picks the placement. Type 1 centres the text on the mid x, and its box
            ' ends at -y4 - 50 in the flipped space, leaving a 50-unit gap from the second end
            ' point's y.
            If CadData(KabeNumber, 12) = 1 Then '通り芯間
                Pxx = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2 - size.Width / 2

                Pxy = -Val(CadData(KabeNumber, 4)) - 50 - size.Height

                g.DrawString(mozisu, Font1, Brush1, Pxx, Pxy)

            ElseIf CadData(KabeNumber, 12) = 2 Then  '直線
                ' Type 2 with YkabeMojiHyojiChk turns the text a quarter turn about the point (x3,
                ' mid y), centred along the wall and 50 units off it. Rotate and translate are
                ' undone in reverse order so g is left unchanged.
                If YkabeMojiHyojiChk = True Then
                    Pxx = Val(CadData(KabeNumber, 3))
                    Pxy = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2

                    g.TranslateTransform(Pxx, Pxy)

                    g.RotateTransform(-90)

                    g.DrawString(mozisu, Font1, Brush1, -size.Width / 2, -size.Height - 50)

                    g.RotateTransform(90)
                    g.TranslateTransform(-Pxx, -Pxy)
                Else
                    ' Otherwise the text stays horizontal, with its right edge 50 units left of
                    ' x3. It is roughly centred on the mid y with a 30-unit shift, and sizes are
                    ' rounded to whole units.
                    size = g.MeasureString(mozisu, Font1, 3000, format1)
                    Pxx = Int(Val(CadData(KabeNumber, 3)) - 50) - Math.Round(size.Width, 0)
                    Pxy = -Int((Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2) - 30 - Math.Round(size.Height / 2, 0)

                    g.DrawString(mozisu, Font1, Brush1, Pxx, Pxy)
                End If
            ElseIf NanameMojiHyojiChk = True Then

                ' Diagonal placement is tested before types 3 and 4, so while NanameMojiHyojiChk
                ' is on, every wall not of type 1 or 2 takes this branch. The slope is a Double
                ' division, so a vertical wall of nonzero length gives plus or minus infinity and
                ' an angle of plus or minus 90 degrees.
                k = (Val(CadData(KabeNumber, 4)) - Val(CadData(KabeNumber, 2))) / (Val(CadData(KabeNumber, 3)) - Val(CadData(KabeNumber, 1)))

                k = Math.Atan(k)
                ' Radians are converted to degrees truncated to one decimal. For example, dx 1000
                ' and dy -1500 give atan(-1.5) = -0.9828 rad, then -563.1, Fix gives -563, and kk
                ' = -56.3.
                Dim kk As Double = Fix(k * 1800 / Math.PI) / 10

                ' Angles strictly between -45 and -90 are turned by 180, so -56.3 becomes 123.7;
                ' exactly -90 is left as it is.
                If kk < -45 And kk > -90 Then
                    kk = 180 + kk
                End If

                Pxx = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2
                Pxy = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2

                ' Text is drawn about the wall midpoint and rotated by -kk because y is flipped;
                ' both transforms are undone straight after drawing.
                g.TranslateTransform(Pxx, Pxy)

                g.RotateTransform((-kk))
                g.DrawString(mozisu, Font1, Brush1, -size.Width / 2, -size.Height - 50)
                g.RotateTransform((kk))
                g.TranslateTransform(-Pxx, -Pxy)

            ElseIf CadData(KabeNumber, 12) = 3 Then
                ' Type 3 lifts the text 30 units plus its height off the midpoint. When y2 < y4
                ' its right edge is at the mid x; otherwise its left edge is.
                If CadData(KabeNumber, 2) < CadData(KabeNumber, 4) Then
                    Pxx = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2 - size.Width
                    Pxy = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2 - 30 - size.Height

                    g.DrawString(mozisu, Font1, Brush1, Pxx, Pxy)
                Else
                    Pxx = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2
                    Pxy = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2 - 30 - size.Height

                    g.DrawString(mozisu, Font1, Brush1, Pxx, Pxy)
                End If
            ElseIf CadData(KabeNumber, 12) = 4 Then '横
                ' Type 4 puts the right edge 50 units left of the midpoint, vertically centred
                ' with a 30-unit shift. With NanameMojiHyojiChk off, any other column 12 value
                ' draws no text.
                Pxx = (Val(CadData(KabeNumber, 1)) + Val(CadData(KabeNumber, 3))) / 2 - 50 - size.Width
                Pxy = -(Val(CadData(KabeNumber, 2)) + Val(CadData(KabeNumber, 4))) / 2 - 30 - size.Height / 2

                g.DrawString(mozisu, Font1, Brush1, Pxx, Pxy)
            End If
            ' This second flip cancels the first, restoring g's y axis before the Finally block
            ' runs.
            g.ScaleTransform(1, -1)
        End If
        Finally
            ' Runs on every exit, including the early Exit Sub paths. Brush1 here is whichever
            ' brush was assigned last; each earlier one was disposed when it was replaced.
            Font1.Dispose()
            Pen1.Dispose()
            Brush1.Dispose()
            format1.Dispose()
        End Try
    End Sub


End Class
