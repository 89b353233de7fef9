Partial Public Class zokuseihensyu

    Private Sub Button終了_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button終了.Click
        Me.Close()
    End Sub

    '床倍率合成の呼出（呼出2 と同じ手順で、開くときは呼出2 側を畳む）
    Private Sub Button呼出_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button呼出.Click
        ' The button's text holds the panel state: "呼出1" means collapsed and "戻る1" means expanded,
        ' so each click toggles between the two branches.
        If Button呼出.Text = "呼出1" Then
            ' Widens the form just enough to show the group's right edge plus a 12-pixel margin.
            Me.Width = Group床倍率合成.Left + Group床倍率合成.Width + 12
            Button呼出.Text = "戻る1"
            Group床倍率合成.Visible = True
            Button合成.Visible = True
            Button転写.Visible = True
            Button初期.Visible = True
            If Button呼出2.Text = "戻る2" Then
                Button呼出2.Text = "呼出2"
                Group壁線方向距離.Visible = False
                Group火打床倍率.Visible = False
            End If
            ' Runs only when opening, after the groups are made visible.
            Call Button呼出結果()
        ElseIf Button呼出.Text = "戻る1" Then
            Me.Width = 290
            Button呼出.Text = "呼出1"
            Group床倍率合成.Visible = False
            Button合成.Visible = False
            Button転写.Visible = False
            Button初期.Visible = False
        End If
        ' The width has just changed, so the companion form is moved to stay 10 pixels right of
        ' the new edge.
        If ZokuseiHensyu1FormChk = True Then
            My.Forms.zokuseihensyu1.Left = Me.Left + Me.Width + 10
            My.Forms.zokuseihensyu1.Top = Me.Top
        End If
    End Sub

    '数値計算（加減算：モード３）、数値計算変更（除算：モード５）
    Private Sub Button計算_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button計算.Click, Button数値計算変更.Click
        ' Closing first makes Show below bring up a new default instance under the mode just set.
        If ZokuseiHensyu1FormChk = True Then My.Forms.zokuseihensyu1.Close()
        If sender Is Button数値計算変更 Then
            FromZokuseiHensyu1 = 5
        Else
            FromZokuseiHensyu1 = 3
        End If
        My.Forms.zokuseihensyu1.Show()
    End Sub

    '移動時は数値計算を横に付けて動かす
    Private Sub zokuseihensyu_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        ' The flag guard matters because reading My.Forms.zokuseihensyu1 would create the form if
        ' it were not open.
        If ZokuseiHensyu1FormChk = True Then
            My.Forms.zokuseihensyu1.Left = Me.Left + Me.Width + 10
            My.Forms.zokuseihensyu1.Top = Me.Top
        End If
    End Sub

End Class
