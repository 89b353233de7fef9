' Stand-in: insatu page routines that the calls name and no file holds; each body is filled by the issue named.
Partial Public Class insatu

    Private Sub 床面積算定(ByVal g As Graphics)
        ' issue 16: 床面積算定
    End Sub

    Private Sub 軸組図Ｘ方向柱壁表示(ByVal g As Graphics)
        ' issue 16: 軸組図Ｘ方向柱壁表示
    End Sub

    Private Sub 軸組図Ｙ方向柱壁表示(ByVal g As Graphics)
        ' issue 16: 軸組図Ｙ方向柱壁表示
    End Sub

    Private Sub 斜め軸組図柱壁表示水平(ByVal g As Graphics)
        ' issue 16: 斜め軸組図柱壁表示水平
    End Sub

    Private Sub 斜め軸組図柱壁表示垂直(ByVal g As Graphics)
        ' issue 16: 斜め軸組図柱壁表示垂直
    End Sub

    Private Sub 性能表示偏心率出力(ByVal g As Graphics)
        ' issue 16: 性能表示偏心率出力
    End Sub

    Private Sub 性能表示床倍率１階(ByVal g As Graphics)
        ' issue 16: 性能表示床倍率１階
    End Sub

    Private Sub 性能表示床倍率２階(ByVal g As Graphics)
        ' issue 16: 性能表示床倍率２階
    End Sub

End Class
