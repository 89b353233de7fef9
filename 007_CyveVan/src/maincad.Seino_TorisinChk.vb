Option Strict Off
Option Explicit On

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '性能表示計算用：TairyokuKabekaisu の階の通り芯のうち、耐力壁の載るものを耐力壁線（7列=2）、
    '載らないものを 9 とする（一般計算の Ippan_TorisinChk を通り芯ごとに使う）
    Private Sub Seino_TorisinChk()
        Dim G1 As Integer
        For G1 = 1 To SinCount
            ' Grid lines whose SinData(,8) is neither TairyokuKabekaisu nor 5 are skipped, and
            ' their slot 7 keeps whatever value it had.
            If SinData(G1, 8) <> TairyokuKabekaisu And SinData(G1, 8) <> 5 Then Continue For
            ' TorisinHenNO carries the grid index into Ippan_TorisinChk and is read back once the
            ' call returns.
            TorisinHenNO = G1
            Ippan_TorisinChk()
            ' Only a value of 1000 after the call gives 2. Every other value gives 9.
            If TorisinHenNO = 1000 Then
                SinData(G1, 7) = 2
            Else
                SinData(G1, 7) = 9
            End If
        Next G1
    End Sub

End Class
