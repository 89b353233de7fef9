' Stand-in: Module1 routines that the calls name and no file holds; each body is filled by the issue named.
Partial Module Module1

    Sub YukaBairituSantei()
        ' issue 13: YukaBairituSantei
    End Sub

End Module
