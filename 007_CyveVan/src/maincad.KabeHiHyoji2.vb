' Renders markers from the shared CadData row table onto the shared Graphics object g. Each row's
' kind code comes from column 0, its coordinates from columns 1 to 4 and its floor number from
' column 8. KabeHiHyoji1 draws rows of the current floor Kaisu in dark gray. KabeHiHyoji2 draws a
' neighbouring floor, chosen by radio buttons, in lighter gray and white as a reference layer.
' Both walk rows 1 to LineCount and choose shapes by kind code, with Check枠組壁工法 switching kind-4
' rows from a thick line with end squares to a 150-unit wide outline.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form


    '==========================================================================
    ' 耐力壁情報(１Ｆ・２Ｆ）
    '==========================================================================
    Private Sub KabeHiHyoji1()

        ' Renga slots 1 to 4 hold the integer endpoints (x1, y1, x2, y2) and slots 5 and 6 hold
        ' the perpendicular offset for slanted walls; slot 0 is never used.
        Dim Renga(6) As Integer
        Dim i As Integer
        Dim a, m As Object
        Dim j As Integer
        Dim aaa As Pen
        Dim bbb As SolidBrush
        Dim ccc2 As Rectangle

        ' One pen serves every branch, so each branch that draws with it sets its own width first
        ' rather than relying on the width left by the previous row.
        aaa = New Pen(ColorTranslator.FromOle(RGB(100, 100, 100)))
        bbb = New SolidBrush(ColorTranslator.FromOle(RGB(100, 100, 100)))

        If LineCount = 0 Then Exit Sub
        For i = 1 To LineCount

            '枠組壁工法の場合
            If Check枠組壁工法.Checked = True Then
                aaa.Width = 40
                '現在の階に耐力壁が有る場合
                If CadData(i, 8) = Kaisu And CadData(i, 0) = 4 Then

                    '横の線の場合
                    If CadData(i, 1) = CadData(i, 3) Then
                        ccc2.X = Int(Val(CadData(i, 1))) - 75
                        ccc2.Y = Int(Math.Min(Val(CadData(i, 2)), Val(CadData(i, 4))))
                        ccc2.Width = 150
                        ccc2.Height = Int(Math.Abs(Val(CadData(i, 2)) - Val(CadData(i, 4))))
                        g.DrawRectangle(aaa, ccc2)
                        '縦の線の場合
                    ElseIf CadData(i, 2) = CadData(i, 4) Then
                        ccc2.X = Int(Math.Min(Val(CadData(i, 1)), Val(CadData(i, 3))))
                        ccc2.Y = Int(Val(CadData(i, 2))) - 75
                        ccc2.Width = Int(Math.Abs(Val(CadData(i, 1)) - Val(CadData(i, 3))))
                        ccc2.Height = 150
                        g.DrawRectangle(aaa, ccc2)
                    Else
                        '傾きのある場合
                        a = Val(CadData(i, 1)) - Val(CadData(i, 3))
                        m = Val(CadData(i, 2)) - Val(CadData(i, 4))
                        Dim b As Object = 75 / Math.Sqrt(a ^ 2 + m ^ 2)
                        For j = 1 To 4
                            Renga(j) = Int(Val(CadData(i, j)))
                        Next
                        Renga(5) = Int(a * b)
                        Renga(6) = Int(m * b)
                        ' The first two lines are the long edges and the last two join their ends,
                        ' closing a rotated rectangle around the wall line.
                        g.DrawLine(aaa, Renga(1) + Renga(6), Renga(2) - Renga(5), Renga(3) + Renga(6), Renga(4) - Renga(5))
                        g.DrawLine(aaa, Renga(1) - Renga(6), Renga(2) + Renga(5), Renga(3) - Renga(6), Renga(4) + Renga(5))
                        g.DrawLine(aaa, Renga(1) + Renga(6), Renga(2) - Renga(5), Renga(1) - Renga(6), Renga(2) + Renga(5))
                        g.DrawLine(aaa, Renga(3) + Renga(6), Renga(4) - Renga(5), Renga(3) - Renga(6), Renga(4) + Renga(5))
                    End If
                End If
            ElseIf CadData(i, 8) = Kaisu And CadData(i, 0) = 4 Then
                ' Without the check box, a kind-4 row becomes an 80-wide line with a filled 160 by
                ' 160 square centered on each endpoint.
                aaa.Width = 80
                For j = 1 To 4
                    Renga(j) = Int(Val(CadData(i, j)))
                Next
                g.DrawLine(aaa, Renga(1), Renga(2), Renga(3), Renga(4))
                g.FillRectangle(bbb, Renga(1) - 80, Renga(2) - 80, 160, 160)
                g.FillRectangle(bbb, Renga(3) - 80, Renga(4) - 80, 160, 160)
            ElseIf CadData(i, 8) = Kaisu And CadData(i, 0) = 6 Then
                For j = 1 To 2
                    Renga(j) = Int(Val(CadData(i, j)))
                Next
                g.FillRectangle(bbb, Renga(1) - 80, Renga(2) - 80, 160, 160)
            ElseIf CadData(i, 8) = Kaisu And CadData(i, 0) = 41 Then
                For j = 1 To 4
                    Renga(j) = Int(Val(CadData(i, j)))
                Next
                g.FillRectangle(bbb, Renga(1) - 80, Renga(2) - 80, 160, 160)
                g.FillRectangle(bbb, Renga(3) - 80, Renga(4) - 80, 160, 160)
            ElseIf CadData(i, 0) = 8 Then
                aaa.Width = 1
                For j = 1 To 2
                    Renga(j) = Int(Val(CadData(i, j)))
                Next
                g.DrawEllipse(aaa, Renga(1) - 250, Renga(2) - 250, 500, 500)
            ElseIf CadData(i, 8) = Kaisu And CadData(i, 0) = 9 Then
                aaa.Width = 1
                For j = 1 To 2
                    Renga(j) = Int(Val(CadData(i, j)))
                Next
                ' The square is centered on the point, reaching 280 units to each side.
                g.DrawRectangle(aaa, Renga(1) - 280, Renga(2) - 280, 560, 560)
            End If
        Next
    End Sub


    Private Sub KabeHiHyoji2()
        Dim Renga(6) As Integer
        Dim i, j As Integer
        Dim Kaisu2 As Integer
        Dim a, m As Object
        Dim aaa As Pen
        Dim ccc As Pen
        Dim ccc2 As Rectangle
        Dim ddd As SolidBrush

        ' These use a lighter gray than KabeHiHyoji1 so the neighbouring floor reads as
        ' background. All three objects are disposed in Finally, which also runs on the Exit Sub
        ' paths inside Try.
        aaa = New Pen(ColorTranslator.FromOle(RGB(178, 178, 178)))
        ccc = New Pen(ColorTranslator.FromOle(RGB(255, 255, 255)))
        ddd = New SolidBrush(ColorTranslator.FromOle(RGB(178, 178, 178)))
        Try

        ' Kaisu2 is the floor to show, one below or one above Kaisu, and choosing the current
        ' floor draws nothing. If no radio button is checked, Kaisu2 stays 0, so only rows tagged
        ' floor 0, plus kind-8 rows, are drawn.
        If RadioButton下階.Checked = True Then
            Kaisu2 = Kaisu - 1
        ElseIf RadioButton当階.Checked = True Then
            Exit Sub
        ElseIf RadioButton上階.Checked = True Then
            Kaisu2 = Kaisu + 1
        End If

        If LineCount = 0 Then Exit Sub
        '通し柱
        aaa.Width = 30
        ' The first pass draws kind 2, 5 and 500 rows as 30-wide gray lines. It runs before the
        ' kind-11 pass, so white lines cover these lines where they overlap.
        For i = 1 To LineCount
            If CadData(i, 8) = Kaisu2 Then
                If CadData(i, 0) = 2 Or CadData(i, 0) = 5 Or CadData(i, 0) = 500 Then
                    For j = 1 To 4
                        Renga(j) = Int(Val(CadData(i, j)))
                    Next
                    g.DrawLine(aaa, Renga(1), Renga(2), Renga(3), Renga(4))
                End If
            End If
        Next

        ' The second pass paints kind-11 rows as 40-wide white lines on top of everything drawn so
        ' far.
        ccc.Width = 40
        For i = 1 To LineCount
            If CadData(i, 8) = Kaisu2 Then
                If CadData(i, 0) = 11 Then
                    For j = 1 To 4
                        Renga(j) = Int(Val(CadData(i, j)))
                    Next
                    g.DrawLine(ccc, Renga(1), Renga(2), Renga(3), Renga(4))
                End If
            End If
        Next

        '枠組壁工法の場合
        For i = 1 To LineCount
            If Check枠組壁工法.Checked = True Then
                aaa.Width = 40
                '現在の階に耐力壁が有る場合
                If CadData(i, 8) = Kaisu2 And CadData(i, 0) = 4 Then

                    '横の線の場合
                    If CadData(i, 1) = CadData(i, 3) Then
                        ccc2.X = Int(Val(CadData(i, 1))) - 75
                        ccc2.Y = Int(Math.Min(Val(CadData(i, 2)), Val(CadData(i, 4))))
                        ccc2.Width = 150
                        ccc2.Height = Int(Math.Abs(Val(CadData(i, 2)) - Val(CadData(i, 4))))
                        g.DrawRectangle(aaa, ccc2)
                        '縦の線の場合
                    ElseIf CadData(i, 2) = CadData(i, 4) Then
                        ccc2.X = Int(Math.Min(Val(CadData(i, 1)), Val(CadData(i, 3))))
                        ccc2.Y = Int(Val(CadData(i, 2))) - 75
                        ccc2.Width = Int(Math.Abs(Val(CadData(i, 1)) - Val(CadData(i, 3))))
                        ccc2.Height = 150
                        g.DrawRectangle(aaa, ccc2)
                    Else
                        '傾きのある場合
                        a = Val(CadData(i, 1)) - Val(CadData(i, 3))
                        m = Val(CadData(i, 2)) - Val(CadData(i, 4))
                        Dim b As Object = 75 / Math.Sqrt(a ^ 2 + m ^ 2)
                        For j = 1 To 4
                            Renga(j) = Int(Val(CadData(i, j)))
                        Next
                        Renga(5) = Int(a * b)
                        Renga(6) = Int(m * b)
                        g.DrawLine(aaa, Renga(1) + Renga(6), Renga(2) - Renga(5), Renga(3) + Renga(6), Renga(4) - Renga(5))
                        g.DrawLine(aaa, Renga(1) - Renga(6), Renga(2) + Renga(5), Renga(3) - Renga(6), Renga(4) + Renga(5))
                        g.DrawLine(aaa, Renga(1) + Renga(6), Renga(2) - Renga(5), Renga(1) - Renga(6), Renga(2) + Renga(5))
                        g.DrawLine(aaa, Renga(3) + Renga(6), Renga(4) - Renga(5), Renga(3) - Renga(6), Renga(4) + Renga(5))
                    End If
                End If
            ElseIf CadData(i, 8) = Kaisu2 And CadData(i, 0) = 4 Then
                aaa.Width = 80
                For j = 1 To 4
                    Renga(j) = Int(Val(CadData(i, j)))
                Next
                g.DrawLine(aaa, Renga(1), Renga(2), Renga(3), Renga(4))
                g.FillRectangle(ddd, Renga(1) - 80, Renga(2) - 80, 160, 160)
                g.FillRectangle(ddd, Renga(3) - 80, Renga(4) - 80, 160, 160)
            ElseIf CadData(i, 8) = Kaisu2 And CadData(i, 0) = 6 Then
                For j = 1 To 2
                    Renga(j) = Int(Val(CadData(i, j)))
                Next
                g.FillRectangle(ddd, Renga(1) - 80, Renga(2) - 80, 160, 160)
            ElseIf CadData(i, 8) = Kaisu2 And CadData(i, 0) = 41 Then
                For j = 1 To 4
                    Renga(j) = Int(Val(CadData(i, j)))
                Next
                g.FillRectangle(ddd, Renga(1) - 80, Renga(2) - 80, 160, 160)
                g.FillRectangle(ddd, Renga(3) - 80, Renga(4) - 80, 160, 160)
            ElseIf CadData(i, 0) = 8 Then
                aaa.Width = 1
                For j = 1 To 2
                    Renga(j) = Int(Val(CadData(i, j)))
                Next
                g.DrawEllipse(aaa, Renga(1) - 250, Renga(2) - 250, 500, 500)
            ElseIf CadData(i, 8) = Kaisu2 And CadData(i, 0) = 9 Then
                aaa.Width = 1
                For j = 1 To 2
                    Renga(j) = Int(Val(CadData(i, j)))
                Next
                g.DrawRectangle(aaa, Renga(1) - 280, Renga(2) - 280, 560, 560)
            End If
        Next
        Finally
            aaa.Dispose()
            ccc.Dispose()
            ddd.Dispose()
        End Try
    End Sub

End Class
