Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub 部屋非表示(ByVal g As System.Drawing.Graphics)
        Dim p1 As Integer
        Dim jj As Integer
        Dim LL2 As System.Drawing.Pen
        Dim lll(4) As Integer
        LL2 = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
        ' With no rows, the first pen is released and nothing is drawn.
        If LineCount = 0 Then LL2.Dispose() : Exit Sub
        For p1 = 1 To LineCount  '線データ数 
            If CadData(p1, 8) = MMkai Then
                If CadData(p1, 0) = 2 Or CadData(p1, 0) = 5 Or CadData(p1, 0) = 500 Then
                    ' A new pen is made for each matching row, so the previous one is disposed
                    ' first.
                    LL2.Dispose()
                    If Checkカラー印刷.Checked = True Then
                        LL2 = New Pen(ColorTranslator.FromOle(RGB(51, 0, 204)))
                    Else
                        LL2 = New Pen(Brushes.Black)
                    End If

                    LL2.Width = 20
                    LL2.DashStyle = Drawing2D.DashStyle.Solid
                    For jj = 1 To 4
                        ' Columns 1 to 4 give x1, y1, x2 and y2, floored to whole numbers, so 12.7
                        ' becomes 12.
                        lll(jj) = Int(Val(CadData(p1, jj)))
                    Next
                    g.DrawLine(LL2, lll(1), lll(2), lll(3), lll(4))

                End If
            End If
        Next
        ' Releases the last pen, which is either the first one or the one made for the last
        ' matching row.
        LL2.Dispose()
    End Sub

End Class
