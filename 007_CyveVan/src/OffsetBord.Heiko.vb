Option Strict Off
Option Explicit On

Imports CyveVan.Module1

Partial Class OffsetBord

    ' 平行距離は入力のたびに Oset へ（ＯＫボタンは表示されない）。火打Ｘ/Ｙと同じく TextChanged で受ける
    Private Sub Text平行距離_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text平行距離.TextChanged
        ' Text whose value is zero or less leaves Oset unchanged; Fix truncates to one decimal, so
        ' 12.37 becomes 12.3.
        If Val(Text平行距離.Text) > 0 Then Oset = Fix(Val(Text平行距離.Text) * 10) / 10
    End Sub

End Class
