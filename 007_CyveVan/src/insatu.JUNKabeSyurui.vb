' Rewrites the short wall-opening code held in W into its full label in place, keeping the leading
' circled numeral.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Matches W exactly against a numeral ① to ⑥, one space and one of 準, 戸, 大, 中 or 小, then
    ''' replaces W with the same numeral plus the long name; for example "③ 大" becomes "③ 腰高窓(大)".
    ''' </summary>
    Private Sub JUNKabeSyurui()
        ' Any other value, including an already expanded label such as "① 準耐力壁", matches no branch
        ' and leaves W unchanged, so a second call changes nothing.
        If W = "① 準" Then
            W = "① 準耐力壁"
        ElseIf W = "① 戸" Then
            W = "① 掃出・戸"
        ElseIf W = "① 大" Then
            W = "① 腰高窓(大)"
        ElseIf W = "① 中" Then
            W = "① 腰高窓(中)"
        ElseIf W = "① 小" Then
            W = "① 小窓"

        ElseIf W = "② 準" Then
            W = "② 準耐力壁"
        ElseIf W = "② 戸" Then
            W = "② 掃出・戸"
        ElseIf W = "② 大" Then
            W = "② 腰高窓(大)"
        ElseIf W = "② 中" Then
            W = "② 腰高窓(中)"
        ElseIf W = "② 小" Then
            W = "② 小窓"

        ElseIf W = "③ 準" Then
            W = "③ 準耐力壁"
        ElseIf W = "③ 戸" Then
            W = "③ 掃出・戸"
        ElseIf W = "③ 大" Then
            W = "③ 腰高窓(大)"
        ElseIf W = "③ 中" Then
            W = "③ 腰高窓(中)"
        ElseIf W = "③ 小" Then
            W = "③ 小窓"

        ElseIf W = "④ 準" Then
            W = "④ 準耐力壁"
        ElseIf W = "④ 戸" Then
            W = "④ 掃出・戸"
        ElseIf W = "④ 大" Then
            W = "④ 腰高窓(大)"
        ElseIf W = "④ 中" Then
            W = "④ 腰高窓(中)"
        ElseIf W = "④ 小" Then
            W = "④ 小窓"

        ElseIf W = "⑤ 準" Then
            W = "⑤ 準耐力壁"
        ElseIf W = "⑤ 戸" Then
            W = "⑤ 掃出・戸"
        ElseIf W = "⑤ 大" Then
            W = "⑤ 腰高窓(大)"
        ElseIf W = "⑤ 中" Then
            W = "⑤ 腰高窓(中)"
        ElseIf W = "⑤ 小" Then
            W = "⑤ 小窓"

        ElseIf W = "⑥ 準" Then
            W = "⑥ 準耐力壁"
        ElseIf W = "⑥ 戸" Then
            W = "⑥ 掃出・戸"
        ElseIf W = "⑥ 大" Then
            W = "⑥ 腰高窓(大)"
        ElseIf W = "⑥ 中" Then
            W = "⑥ 腰高窓(中)"
        ElseIf W = "⑥ 小" Then
            W = "⑥ 小窓"
        End If
    End Sub

End Class
