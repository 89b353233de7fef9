' Stand-in: a SetugoKekka routine that the calls name and no file holds; its body is filled by the issue named.
Partial Public Class SetugoKekka

    Private Sub TairyokuHyoIchiran2()
        ' issue 13: TairyokuHyoIchiran2
    End Sub

End Class
