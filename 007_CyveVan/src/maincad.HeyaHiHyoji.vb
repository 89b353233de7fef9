' Draws the line segments stored in the shared CadData table onto the form's Graphics g, limited
' to rows whose column 8 equals Kaisu and whose type code in column 0 is 2, 5 or 500. Columns 1 to
' 4 hold the segment's two end points. When WorkSentakuSyile is 5, rows whose column 5 reads "Bal"
' are drawn as grey dotted lines and the others as solid blue-purple lines. In every other mode
' all matching rows are drawn solid. The one Pen variable is disposed and replaced for each
' segment, and disposed once more at the end.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------------------------------------------------------------------------

    Private Sub HeyaHiHyoji()

        Dim ta(0 To 4) As Integer
        Dim a, b As Integer

        Dim Aline As Pen
        Dim District As String

        District = ""
        Aline = New Pen(ColorTranslator.FromOle( _
                                        RGB(&H33, &H0, &HCC)))

        ' With no lines, the pen made just above is disposed before leaving, so it does not leak.
        If LineCount = 0 Then
            Aline.Dispose()
            Exit Sub
        End If

        For a = 1 To LineCount
            If CadData(a, 8) = Kaisu Then
                If WorkSentakuSyile = 5 Then
                    ' District is cleared for each row so that a "Bal" from an earlier row cannot
                    ' carry over.
                    District = ""
                    If (CadData(a, 0) = 2 Or _
                        CadData(a, 0) = 5 Or _
                        CadData(a, 0) = 500) And _
                        Val(CadData(a, 5)) = 0 Then
                        District = CadData(a, 5)
                    End If
                    If (CadData(a, 0) = 2 Or _
                         CadData(a, 0) = 5 Or _
                         CadData(a, 0) = 500) And _
                         District <> "Bal" Then
                        Aline.Dispose()
                        Aline = New Pen(ColorTranslator.FromOle( _
                                             RGB(&H33, &H0, &HCC)))
                        Aline.DashStyle = Drawing2D.DashStyle.Solid
                        For b = 1 To 4
                            ' Int(Val(...)) turns the text into whole pixels, so "12.7" becomes
                            ' 12. Element 0 of ta is never used.
                            ta(b) = Int(Val(CadData(a, b)))
                        Next
                        g.DrawLine(Aline, ta(1), ta(2), ta(3), ta(4))
                    ElseIf (CadData(a, 0) = 2 Or _
                         CadData(a, 0) = 5 Or _
                         CadData(a, 0) = 500) And _
                             District = "Bal" Then
                        Aline.Dispose()
                        Aline = New Pen(ColorTranslator.FromOle( _
                                          RGB(100, 100, 100)))
                        Aline.DashStyle = Drawing2D.DashStyle.Dot
                        For b = 1 To 4
                            ta(b) = Int(Val(CadData(a, b)))
                        Next
                        g.DrawLine(Aline, ta(1), ta(2), ta(3), ta(4))
                    End If
                Else
                    ' Without the "Bal" test, every row with type 2, 5 or 500 in this mode is
                    ' drawn solid.
                    If CadData(a, 0) = 2 Or _
                        CadData(a, 0) = 5 Or _
                        CadData(a, 0) = 500 Then
                        Aline.Dispose()
                        Aline = New Pen(ColorTranslator.FromOle( _
                                             RGB(&H33, &H0, &HCC)))
                        Aline.DashStyle = Drawing2D.DashStyle.Solid
                        For b = 1 To 4
                            ta(b) = Int(Val(CadData(a, b)))
                        Next
                        g.DrawLine(Aline, ta(1), ta(2), ta(3), ta(4))
                    End If
                End If
            End If
        Next

        Aline.Dispose()
    End Sub
End Class
