' Pans and zooms the sub_bord view from the keyboard by changing the origin offsets GentenX and
' GentenY or the scaleFactor, then redrawing through JikuGamenHyoji. IdoKakuninCHK reverses the
' direction of every arrow and page key. Each change is applied first and undone if it would push
' the visible extent past ±60000 or the scale outside 0.01 to 0.08. A rejected change leaves the
' handler before any redraw. Home restores a scale derived from HyojunBairitu and puts the origin
' back at zero.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Visible width and height in drawing units, recomputed from the control size divided by
    ''' scaleFactor just before each bounds check.
    ''' </summary>
    Dim w, h As Integer

    Private Sub sub_bord_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles sub_bord.KeyDown

        ' Snapshot of the scale, so a rejected zoom step restores the exact earlier value instead
        ' of subtracting the step back.
        Dim sca = scaleFactor

        Select Case e.KeyCode
            Case Keys.Up
                If IdoKakuninCHK = True Then
                    GentenY = GentenY + 0.1

                    ' Example: height 600 at scale 0.03 gives h = 20000. GentenY 2.6 yields 10000
                    ' + 52000 = 62000, which is over the limit, so the step is undone. GentenY 2.5
                    ' gives exactly 60000 and passes.
                    h = Int(sub_bord.Height / scaleFactor)
                    If Int(h / 2 + h * GentenY) > 60000 Then
                        GentenY = GentenY - 0.1
                        Exit Sub
                    End If
                Else

                    ' Same step in the opposite direction, checked against the negative edge of
                    ' the visible range.
                    GentenY = GentenY - 0.1
                    h = Int(sub_bord.Height / scaleFactor)
                    If Int(-h / 2 + h * GentenY) < -60000 Then
                        GentenY = GentenY + 0.1
                        Exit Sub
                    End If

                End If
            Case Keys.Down
                If IdoKakuninCHK = True Then

                    GentenY = GentenY - 0.1
                    h = Int(sub_bord.Height / scaleFactor)
                    If Int(-h / 2 + h * GentenY) < -60000 Then
                        GentenY = GentenY + 0.1
                        Exit Sub
                    End If
                Else
                    GentenY = GentenY + 0.1
                    h = Int(sub_bord.Height / scaleFactor)
                    If Int(h / 2 + h * GentenY) > 60000 Then
                        GentenY = GentenY - 0.1
                        Exit Sub
                    End If

                End If

            Case Keys.Left
                If IdoKakuninCHK = True Then

                    GentenX = GentenX + 0.1

                    w = Int(sub_bord.Width / scaleFactor)


                    ' Horizontal offsets enter the check with a minus sign, so raising GentenX
                    ' moves the extent toward the negative limit.
                    If Int(-w / 2 - w * GentenX) < -60000 Then

                        GentenX = GentenX - 0.1
                        Exit Sub
                    End If
                Else
                    GentenX = GentenX - 0.1
                    w = Int(sub_bord.Width / scaleFactor)
                    If Int(w / 2 - w * GentenX) > 60000 Then

                        GentenX = GentenX + 0.1
                        Exit Sub
                    End If

                End If

            Case Keys.Right

                If IdoKakuninCHK = True Then


                    GentenX = GentenX - 0.1
                    w = Int(sub_bord.Width / scaleFactor)
                    If Int(w / 2 - w * GentenX) > 60000 Then

                        GentenX = GentenX + 0.1
                        Exit Sub
                    End If
                Else
                    GentenX = GentenX + 0.1
                    w = Int(sub_bord.Width / scaleFactor)
                    If Int(-w / 2 - w * GentenX) < -60000 Then

                        GentenX = GentenX - 0.1
                        Exit Sub
                    End If

                End If

            Case Keys.PageDown
                If IdoKakuninCHK = True Then
                    ' The range is checked after the step, so the scale never stays outside 0.01
                    ' to 0.08.
                    scaleFactor = scaleFactor - 0.004999999888241291
                    If scaleFactor < 0.01 Then
                        scaleFactor = sca
                        Exit Sub
                    End If
                Else
                    scaleFactor = scaleFactor + 0.004999999888241291
                    If scaleFactor > 0.08 Then
                        scaleFactor = sca
                        Exit Sub
                    End If
                End If

            Case Keys.PageUp

                If IdoKakuninCHK = True Then
                    scaleFactor = scaleFactor + 0.004999999888241291
                    If scaleFactor > 0.08 Then
                        scaleFactor = sca
                        Exit Sub
                    End If
                Else
                    scaleFactor = scaleFactor - 0.004999999888241291

                    If scaleFactor < 0.01 Then
                        scaleFactor = sca
                        Exit Sub
                    End If
                End If

            Case Keys.Home
                ' Example: HyojunBairitu 2 gives 0.01 + 0.023 = 0.033.
                scaleFactor = HyojunBairitu * 0.005 + 0.023
                GentenX = 0
                GentenY = 0
            ' End, like any key not listed, returns without redrawing.
            Case Keys.End
                Exit Sub
            Case Else
                Exit Sub
        End Select

        ' Reached only after an accepted change. It redraws the view, then resets the cursor.
        JikuGamenHyoji()
        Cursor.Current = Cursors.Default
    End Sub

End Class
