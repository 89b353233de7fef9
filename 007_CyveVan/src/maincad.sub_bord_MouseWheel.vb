' Handles keyboard and mouse-wheel input for the form's two boards. Arrow keys and Tab are marked
' as input keys on both boards, so they reach the key handlers instead of moving focus. On the
' main board, Shift toggles the horizontal/vertical guide label when WorkStyle is 0. The flag
' shiftKeyHeld is set on key-down and cleared on key-up, so auto-repeat toggles the guide only
' once per press. On the sub board, the wheel pans with Shift or Control and zooms otherwise,
' undoing any step that passes its limit and redrawing through JikuGamenHyoji only when the step
' is kept.
Partial Public Class maincad
    Inherits Form

    ' True while Shift is held on the main board, so key repeats do not toggle the guide again.
    Private shiftKeyHeld As Boolean

    Private Sub main_bord_PreviewKeyDown(sender As Object, e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles main_bord.PreviewKeyDown
        ' 入力としてフォーカス判定
        Select Case e.KeyCode
            Case Keys.Left
                e.IsInputKey = True
            Case Keys.Up
                e.IsInputKey = True
            Case Keys.Right
                e.IsInputKey = True
            Case Keys.Down
                e.IsInputKey = True

                ' Tab
            Case Keys.Tab
                e.IsInputKey = True

                '入力カーソル
            Case Keys.ShiftKey
                ' Held Shift raises PreviewKeyDown repeatedly; this guard makes one press toggle
                ' once until main_bord_ShiftKeyUp clears it.
                If shiftKeyHeld Then Exit Sub
                shiftKeyHeld = True

                If WorkStyle = 0 Then
                    If ShiftDownChk = True Then
                        ShiftDownChk = False
                        Label水平垂直.Visible = False
                    Else
                        ShiftDownChk = True
                        Label水平垂直.Visible = True

                    End If
                Else
                    ' Any WorkStyle other than 0 forces the guide off.
                    ShiftDownChk = False
                    Label水平垂直.Visible = False
                End If


            Case Else

        End Select

    End Sub

    Private Sub sub_bord_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles sub_bord.MouseWheel
        ' Saved so a zoom step past its limit can be restored exactly.
        Dim ret As Double = scaleFactor
        If e.Delta < 0 Then
            'マウスホイールを下に回転（ズームアウト）

            If Control.ModifierKeys = Keys.Shift Then
                '縦スクロール

                GentenY -= 0.1
                ' h is the board height in world units; the step is undone if the view edge would
                ' pass -60000, e.g. height 600 and scale 0.01 give h 60000, and at GentenY -0.6
                ' the edge is -30000 - 36000 = -66000, so it reverts. Shift combined with another
                ' modifier matches neither case and zooms.
                h = CInt(Int(main_bord.Height / scaleFactor))
                If Int(-h / 2 + h * GentenY) < -60000 Then
                    GentenY += 0.1
                    Exit Sub
                End If

            ElseIf Control.ModifierKeys = Keys.Control Then
                '横スクロール

                GentenX -= 0.1
                ' Same bound horizontally; lowering GentenX raises the right edge w/2 - w*GentenX.
                w = CInt(Int(main_bord.Width / scaleFactor))
                If Int(w / 2 - w * GentenX) > 60000 Then
                    GentenX += 0.1
                    Exit Sub
                End If
            Else


                ' Each notch changes scale by 0.005, kept within 0.01 to 0.08; from 0.01 a step to
                ' 0.005 is reverted.
                scaleFactor -= 0.005F
                If scaleFactor < 0.01 Then
                    scaleFactor = ret
                    Exit Sub

                End If

            End If




        Else
            'マウスホイールを上に回転（ズームイン）


            If Control.ModifierKeys = Keys.Shift Then
                '縦スクロール
                GentenY += 0.1
                h = CInt(Int(main_bord.Height / scaleFactor))
                If Int(h / 2 + h * GentenY) > 60000 Then
                    GentenY -= 0.1
                    Exit Sub
                End If

            ElseIf Control.ModifierKeys = Keys.Control Then

                '横スクロール
                GentenX += 0.1
                w = CInt(Int(main_bord.Width / scaleFactor))
                If Int(-w / 2 - w * GentenX) < -60000 Then
                    GentenX -= 0.1
                    Exit Sub
                End If
            Else
                scaleFactor += 0.005F
                If scaleFactor > 0.08 Then
                    scaleFactor = ret
                    Exit Sub

                End If

            End If

        End If


        ' Reached only when the step stayed within limits, since every revert exits before
        ' redrawing.
        Call JikuGamenHyoji()


    End Sub

    Private Sub sub_bord_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles sub_bord.PreviewKeyDown
        ' 入力としてフォーカス判定

        Select Case e.KeyCode
            Case Keys.Up
                e.IsInputKey = True
            Case Keys.Left
                e.IsInputKey = True
            Case Keys.Right
                e.IsInputKey = True
            Case Keys.Down
                e.IsInputKey = True

                ' Tab
            Case Keys.Tab
                e.IsInputKey = True


        End Select

    End Sub

    Private Sub main_bord_ShiftKeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles main_bord.KeyUp
        If e.KeyCode = Keys.ShiftKey Then
            shiftKeyHeld = False
        End If
    End Sub

End Class
