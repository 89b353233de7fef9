Partial Public Class kankyo

    Private Sub Check土塗壁倍率_CheckedChanged(sender As Object, e As EventArgs) Handles Check土塗壁倍率.CheckedChanged
        ' The checked state is shown by a light cyan background, and unchecking restores the
        ' system control color.
        If Check土塗壁倍率.Checked = True Then
            Check土塗壁倍率.BackColor = Color.FromArgb(192, 255, 255)
        Else
            Check土塗壁倍率.BackColor = Color.FromKnownColor(KnownColor.Control)
        End If
    End Sub

End Class
