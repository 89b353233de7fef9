' Redraws the form through GamenSaiHyoji2 and maps the numeric PointStyle setting to one of six
' routines.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub JikuGamenHyoji()

        Call GamenSaiHyoji2()

    End Sub

    Private Sub ZoomUP()

    End Sub

    Private Sub PointStyleSelect()

        ' Values 1 to 6 each call one routine; any other value matches no Case, so nothing runs.
        Select Case PointStyle
            Case 1
                Call TanTen()
            Case 2
                Call KohTen()
            Case 3
                Call GridTen()
            Case 4
                Call TyuTen()
            Case 5
                Call SenjoTen()
            Case 6
                Call SuityokuTen()

        End Select

    End Sub

End Class
