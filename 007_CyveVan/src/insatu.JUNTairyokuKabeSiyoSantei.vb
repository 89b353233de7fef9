' Records which wall-type combinations occur: it clears a 31-slot flag table, then scans the CAD
' rows whose kind in column 0 is 41 and sets one flag for each pair of group value (column 10, "1"
' to "6") and code (column 9, 1 to 5) it finds.
Partial Public Class insatu
    Inherits Form

    '壁種別使用するかしないか判定（純耐力壁）
    Private Sub JUNTairyokuKabeSiyoSantei()

        ' All flags, including slot 0, which is never set, are cleared before the early exit, so
        ' an empty drawing leaves no flags from an earlier call.
        For i = 0 To 30
            JUNTairyokuKabeSyurui(i) = 0
        Next
        If LineCount = 0 Then Exit Sub

        ' Rows run from 1 to LineCount, so row 0 is never checked; flags only go from 0 to 1, so
        ' repeated pairs change nothing.
        For i = 1 To LineCount
            W = CadData(i, 10)
            ' Each group takes five slots from (W−1)×5+1, codes 2 to 5 filling the first four and
            ' code 1 the fifth; for example W "3" with code 1 sets slot 15.
            If CadData(i, 0) = 41 And W = "1" Then
                If CadData(i, 9) = 2 Then JUNTairyokuKabeSyurui(1) = 1
                If CadData(i, 9) = 3 Then JUNTairyokuKabeSyurui(2) = 1
                If CadData(i, 9) = 4 Then JUNTairyokuKabeSyurui(3) = 1
                If CadData(i, 9) = 5 Then JUNTairyokuKabeSyurui(4) = 1
                If CadData(i, 9) = 1 Then JUNTairyokuKabeSyurui(5) = 1
            ElseIf CadData(i, 0) = 41 And W = "2" Then
                If CadData(i, 9) = 2 Then JUNTairyokuKabeSyurui(6) = 1
                If CadData(i, 9) = 3 Then JUNTairyokuKabeSyurui(7) = 1
                If CadData(i, 9) = 4 Then JUNTairyokuKabeSyurui(8) = 1
                If CadData(i, 9) = 5 Then JUNTairyokuKabeSyurui(9) = 1
                If CadData(i, 9) = 1 Then JUNTairyokuKabeSyurui(10) = 1
            ElseIf CadData(i, 0) = 41 And W = "3" Then
                If CadData(i, 9) = 2 Then JUNTairyokuKabeSyurui(11) = 1
                If CadData(i, 9) = 3 Then JUNTairyokuKabeSyurui(12) = 1
                If CadData(i, 9) = 4 Then JUNTairyokuKabeSyurui(13) = 1
                If CadData(i, 9) = 5 Then JUNTairyokuKabeSyurui(14) = 1
                If CadData(i, 9) = 1 Then JUNTairyokuKabeSyurui(15) = 1
            ElseIf CadData(i, 0) = 41 And W = "4" Then
                If CadData(i, 9) = 2 Then JUNTairyokuKabeSyurui(16) = 1
                If CadData(i, 9) = 3 Then JUNTairyokuKabeSyurui(17) = 1
                If CadData(i, 9) = 4 Then JUNTairyokuKabeSyurui(18) = 1
                If CadData(i, 9) = 5 Then JUNTairyokuKabeSyurui(19) = 1
                If CadData(i, 9) = 1 Then JUNTairyokuKabeSyurui(20) = 1
            ElseIf CadData(i, 0) = 41 And W = "5" Then
                If CadData(i, 9) = 2 Then JUNTairyokuKabeSyurui(21) = 1
                If CadData(i, 9) = 3 Then JUNTairyokuKabeSyurui(22) = 1
                If CadData(i, 9) = 4 Then JUNTairyokuKabeSyurui(23) = 1
                If CadData(i, 9) = 5 Then JUNTairyokuKabeSyurui(24) = 1
                If CadData(i, 9) = 1 Then JUNTairyokuKabeSyurui(25) = 1
            ElseIf CadData(i, 0) = 41 And W = "6" Then
                If CadData(i, 9) = 2 Then JUNTairyokuKabeSyurui(26) = 1
                If CadData(i, 9) = 3 Then JUNTairyokuKabeSyurui(27) = 1
                If CadData(i, 9) = 4 Then JUNTairyokuKabeSyurui(28) = 1
                If CadData(i, 9) = 5 Then JUNTairyokuKabeSyurui(29) = 1
                If CadData(i, 9) = 1 Then JUNTairyokuKabeSyurui(30) = 1
            End If
        Next
    End Sub
End Class
