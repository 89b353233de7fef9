' Handles the attribute-move input boxes and the axis-line stepping buttons on the main form.
' Typing in the X/Y move boxes converts the offsets into a scaled drawing point when WorkStyle is
' 19. Arrow keys move focus among the two move boxes and the two coordinate boxes, and a shared
' key filter passes only numeric keys, with Enter applying the move through 線分等属性移動設定. The
' previous/next buttons step XTori, YTori or NTori according to JikuHyoji and then redraw through
' GamenSaiHyoji2 with the boards scrolled back to the origin.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub Text属性移動_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text属性移動Ｙ.TextChanged, Text属性移動Ｘ.TextChanged
        ' HyojiKakudairitu 1 to 5 maps to a zoom of 1, 1.25, 1.5, 1.75 or 2. Any other value
        ' leaves the zoom at 0, which makes both computed coordinates 0.
        Dim KakudaiPrint As Single
        KakudaiPrint = 0
        If HyojiKakudairitu = 1 Then
            KakudaiPrint = 1
        ElseIf HyojiKakudairitu = 2 Then
            KakudaiPrint = 1.25
        ElseIf HyojiKakudairitu = 3 Then
            KakudaiPrint = 1.5
        ElseIf HyojiKakudairitu = 4 Then
            KakudaiPrint = 1.75
        ElseIf HyojiKakudairitu = 5 Then
            KakudaiPrint = 2
        End If
        If WorkStyle = 19 Then
            ' Val reads only the leading numeric part and gives 0 for text that does not start
            ' with a number. For example, text "100" with scaleFactor 0.5 and zoom 1.5 gives
            ' Int(75) = 75.
            ptSakuzu(0).X = Int(Val(Text属性移動Ｘ.Text) * scaleFactor * KakudaiPrint)
            ' The Y offset is stored negated, and the negation comes after Int. With the same
            ' factors, text "3" gives -Int(2.25) = -2.
            ptSakuzu(0).Y = -Int(Val(Text属性移動Ｙ.Text) * scaleFactor * KakudaiPrint)
            drawFlag = True
            ptEnd.X = -500000
            ptEnd.Y = -500000
        End If
    End Sub

    ''' <summary>
    ''' Up and Down both go to the Y box, so they simply toggle between the two move boxes. Left and
    ''' Right jump to the X coordinate box only in WorkStyle 110 while that box is enabled. Every
    ''' listed key is marked handled even when focus does not move.
    ''' </summary>
    Private Sub Text属性移動Ｘ_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text属性移動Ｘ.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text属性移動Ｙ.Focus()
                e.Handled = True
            Case Keys.Left
                If WorkStyle = 110 And Text属性移動座標Ｘ.Enabled = True Then
                    Text属性移動座標Ｘ.Focus()
                End If
                e.Handled = True
            Case Keys.Right
                If WorkStyle = 110 And Text属性移動座標Ｘ.Enabled = True Then
                    Text属性移動座標Ｘ.Focus()
                End If
                e.Handled = True
            Case Keys.Down
                Text属性移動Ｙ.Focus()
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Mirrors the X box handler, pairing this box with the Y coordinate box.
    ''' </summary>
    Private Sub Text属性移動Ｙ_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text属性移動Ｙ.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text属性移動Ｘ.Focus()
                e.Handled = True
            Case Keys.Left
                If WorkStyle = 110 And Text属性移動座標Ｙ.Enabled = True Then
                    Text属性移動座標Ｙ.Focus()
                End If
                e.Handled = True
            Case Keys.Right
                If WorkStyle = 110 And Text属性移動座標Ｙ.Enabled = True Then
                    Text属性移動座標Ｙ.Focus()
                End If
                e.Handled = True
            Case Keys.Down
                Text属性移動Ｘ.Focus()
                e.Handled = True
        End Select
    End Sub


    ''' <summary>
    ''' Up and Down toggle to the Y coordinate box. Left and Right always return to the X move box,
    ''' with no WorkStyle check on the way back.
    ''' </summary>
    Private Sub Text属性移動座標Ｘ_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text属性移動座標Ｘ.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text属性移動座標Ｙ.Focus()
                e.Handled = True
            Case Keys.Down
                Text属性移動座標Ｙ.Focus()
                e.Handled = True
            Case Keys.Left
                Text属性移動Ｘ.Focus()
                e.Handled = True
            Case Keys.Right
                Text属性移動Ｘ.Focus()
                e.Handled = True
        End Select
    End Sub

    Private Sub Text属性移動座標Ｙ_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Text属性移動座標Ｙ.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                Text属性移動座標Ｘ.Focus()
                e.Handled = True
            Case Keys.Down
                Text属性移動座標Ｘ.Focus()
                e.Handled = True
            Case Keys.Left
                Text属性移動Ｙ.Focus()
                e.Handled = True
            Case Keys.Right
                Text属性移動Ｙ.Focus()
                e.Handled = True
        End Select
    End Sub
    ''' <summary>
    ''' This filter is shared by all four boxes. Enter is swallowed and applies the move. Characters
    ''' below "0" or above "9" are dropped unless they are backspace, "." or "-", and those two may
    ''' be typed at any position.
    ''' </summary>
    Private Sub Text数字以外２_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text属性移動Ｙ.KeyPress, Text属性移動Ｘ.KeyPress, Text属性移動座標Ｙ.KeyPress, Text属性移動座標Ｘ.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            Call 線分等属性移動設定()
        ElseIf e.KeyChar < "0" Or e.KeyChar > "9" Then
            If e.KeyChar <> ControlChars.Back And e.KeyChar <> "." And e.KeyChar <> "-" Then
                e.Handled = True
            End If
        Else
        End If
    End Sub
    Private Sub Button軸組変更_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button軸組次.Click, Button軸組前.Click
        Dim i, j As Integer
        ' Tag 0 steps to the previous axis line and Tag 1 to the next. Any other Tag leaves
        ' without redrawing. Only SinData entries whose column 7 is 2 count, and column 0 selects
        ' the direction: 1 for X lines, 2 for Y lines.
        Select Case sender.tag
            Case 0 '前
                If JikuHyoji = 2 Then
                    If XTori > 1 Then
                        ' The search tries XTori-1, then XTori-2, down to 1, and takes the first
                        ' number found in column 9 of a qualifying X line. For example, with
                        ' numbers {2, 4, 7} and XTori 5, the first try finds 4.
                        For j = 1 To XTori - 1
                            For i = 1 To SinCount
                                If SinData(i, 0) = 1 And SinData(i, 7) = 2 And XTori - j = SinData(i, 9) Then
                                    XTori = SinData(i, 9)
                                    GoTo XTori決定
                                End If
                            Next
                        Next
                    End If
                    ' Reached when nothing lies below, so the selection wraps to the largest
                    ' qualifying number. With {2, 4, 7} and XTori 2, the result is 7. If no entry
                    ' qualifies, XTori ends at 1.
                    XTori = 1
                    For i = 1 To SinCount
                        If SinData(i, 0) = 1 And SinData(i, 7) = 2 Then
                            If SinData(i, 9) > XTori Then
                                XTori = SinData(i, 9)
                            End If
                        End If
                    Next
XTori決定:
                ElseIf JikuHyoji = 3 Then
                    ' Diagonal lines are not looked up in SinData and simply cycle through 1 to
                    ' NanameSinCount.
                    If NTori > 1 Then
                        NTori = NTori - 1
                    Else
                        NTori = NanameSinCount
                    End If
                Else
                    If YTori > 1 Then
                        For j = 1 To YTori - 1
                            For i = 1 To SinCount
                                If SinData(i, 0) = 2 And SinData(i, 7) = 2 And YTori - j = SinData(i, 9) Then
                                    YTori = SinData(i, 9)
                                    GoTo YTori決定
                                End If
                            Next
                        Next
                    End If
                    YTori = 1
                    For i = 1 To SinCount
                        If SinData(i, 0) = 2 And SinData(i, 7) = 2 Then
                            If SinData(i, 9) > YTori Then
                                YTori = SinData(i, 9)
                            End If
                        End If
                    Next
YTori決定:
                End If
            Case 1 '次
                If JikuHyoji = 2 Then
                    If XTori < XSinCount Then
                        ' The search tries XTori+1 up to XSinCount and takes the nearest
                        ' qualifying number above.
                        For j = 1 To XSinCount - XTori
                            For i = 1 To SinCount
                                If SinData(i, 0) = 1 And SinData(i, 7) = 2 And XTori + j = SinData(i, 9) Then
                                    XTori = SinData(i, 9)
                                    GoTo XTori決定2
                                End If
                            Next
                        Next
                    End If
                    ' On wrap, the smallest qualifying number is taken with a starting ceiling of
                    ' 50. With {2, 4, 7}, XTori 7 and XSinCount 8, the result is 2. With no
                    ' qualifying entry, XTori becomes 50.
                    XTori = 50
                    For i = 1 To SinCount
                        If SinData(i, 0) = 1 And SinData(i, 7) = 2 Then
                            If SinData(i, 9) < XTori Then
                                XTori = SinData(i, 9)
                            End If
                        End If
                    Next
XTori決定2:
                ElseIf JikuHyoji = 3 Then
                    If NTori < NanameSinCount Then
                        NTori = NTori + 1
                    Else
                        NTori = 1
                    End If
                Else
                    If YTori < YSinCount Then
                        For j = 1 To YSinCount - YTori
                            For i = 1 To SinCount
                                If SinData(i, 0) = 2 And SinData(i, 7) = 2 And YTori + j = SinData(i, 9) Then
                                    YTori = SinData(i, 9)
                                    GoTo YTori決定2
                                End If
                            Next
                        Next
                    End If
                    ' The same wrap rule applies to Y lines: the lowest qualifying number under
                    ' 50, or 50 if none qualifies.
                    YTori = 50
                    For i = 1 To SinCount
                        If SinData(i, 0) = 2 And SinData(i, 7) = 2 Then
                            If SinData(i, 9) < YTori Then
                                YTori = SinData(i, 9)
                            End If
                        End If
                    Next
YTori決定2:
                End If
            Case Else
                Exit Sub
        End Select
        ' The wait cursor covers only the GamenSaiHyoji2 redraw.
        Cursor.Current = Cursors.WaitCursor

        ShigutiSubBord.Top = 0
        ShigutiSubBord.Left = 0
        Call GamenSaiHyoji2()
        Cursor.Current = Cursors.Default
        ShigutiSubBord.Select()
        ' The sub-board location is set again after this line, because changing AutoScrollPosition
        ' shifts the panel's child controls.
        ShigutiMainBord.AutoScrollPosition = New System.Drawing.Point(0, 0)
        ShigutiSubBord.Location = New System.Drawing.Point(0, 0)
    End Sub
End Class
