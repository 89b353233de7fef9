Partial Public Class zokuseihensyu

    '床区画線変更：呼出2 で求めた区画の両端（DfZahyoIchi 1 小・2 大）の内、基点でない側の区画線を
    '壁線方向距離だけ離れた位置へ移す（X方向区画は X、Y方向区画は Y。基点 左/右、上/下）
    Private Sub Button床区画線変更_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button床区画線変更.Click
        Dim i, p, k As Integer
        Dim Kyori As Double = Val(Text壁線方向距離変更.Text)
        Dim Moto, Saki As Double

        ' Val gives 0 for empty or non-numeric text, so such input is refused here too.
        If Kyori <= 0 Then
            MessageBox.Show("長さが、０以下なので、処理できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        k = If(YukaKukakuHoko = 1, 1, 2)                            '動かす座標の列（X:1,3  Y:2,4）
        '左（X）・下（Y）を残す時は大きい側を、右（X）・上（Y）を残す時は小さい側を動かす
        If (YukaKukakuHoko = 1) = Radio壁線方向基点1.Checked Then
            ' Example: with ends 0 and 3640 and a distance of 2730, every coordinate at 3640 moves
            ' to 2730.
            Moto = DfZahyoIchi(2) : Saki = DfZahyoIchi(1) + Kyori
        Else
            Moto = DfZahyoIchi(1) : Saki = DfZahyoIchi(2) - Kyori
        End If
        For i = 1 To LineCount
            ' Only type-14 lines that share the picked line's fields 8 and 9 and its direction are
            ' moved.
            If CadData(i, 0) = 14 And CadData(i, 9) = CadData(WWorkLine, 9) And CadData(i, 8) = CadData(WWorkLine, 8) And CadData(i, 6) = YukaKukakuHoko Then
                ' p values of 0 and 2 visit both endpoints of each line.
                For p = 0 To 2 Step 2
                    ' A coordinate cut to one decimal matches Moto within SakuzuGosa + 0.1.
                    If Math.Abs(Fix(CadData(i, k + p) * 10) / 10 - Moto) <= SakuzuGosa + 0.1 Then CadData(i, k + p) = Saki
                Next
            End If
        Next

        HozonCHK = True
        ' Zone results are recomputed from the moved lines before the redraw.
        Call Button呼出結果2()
        maincad.GamenSaihyoji()
    End Sub

End Class
