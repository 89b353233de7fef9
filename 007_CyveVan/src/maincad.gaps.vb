' Stand-in: maincad routines that the calls name and no file holds; each body is filled by the issue named.
Partial Public Class maincad

    Private Sub data_read()
        ' issue 14: data_read
    End Sub

    Private Sub KabeRyoKeisansyoDXF()
        ' issue 16: KabeRyoKeisansyoDXF
    End Sub

End Class
