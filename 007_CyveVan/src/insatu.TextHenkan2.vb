' Shortens the shared field W in place so it takes at most 8 bytes in Encoding.Default, keeping
' only whole characters.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub TextHenkan2()

        Dim i As Integer
        Dim intGokei As Integer
        Dim strTmp As String = ""

        If W = "" Then
            Exit Sub
        End If

        ' Bytes are added one character at a time; with two-byte characters, 1+2+2+2 gives 7 and
        ' the fifth brings 9, so four characters stay rather than half a character.
        If System.Text.Encoding.Default.GetByteCount(W) > 8 Then
            intGokei = 0
            For i = 1 To Len(W)
                intGokei = intGokei + System.Text.Encoding.Default.GetByteCount(Mid(W, i, 1))
                If intGokei = 8 Then
                    strTmp = Strings.Left(W, i)
                    Exit For
                ElseIf intGokei > 8 Then
                    strTmp = Strings.Left(W, i - 1)
                    Exit For
                End If
            Next
            W = strTmp
        End If
    End Sub

End Class
