' Test helper shared by every test project: answers the programs' modal message boxes
' (MsgBox) so that a test run never waits for a person, and keeps their texts for the test.
Imports System.Reflection

Public Module Dialogs

    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly Answers As New Queue(Of DialogResult)
    Private WithEvents Watch As Timer

    ''' <summary>Each message box that opens from now on is answered with the next result given here (OK when none is left).</summary>
    Public Sub Answer(ByVal ParamArray results() As DialogResult)
        Texts.Clear()
        Answers.Clear()
        For Each r In results
            Answers.Enqueue(r)
        Next
        If Watch Is Nothing Then
            Watch = New Timer With {.Interval = 50}
        End If
        Watch.Start()
    End Sub

    Private Sub Watch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Watch.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Modal AndAlso f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Dim field = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                Texts.Add(If(field Is Nothing, f.Text, CStr(field.GetValue(f))))
                f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            End If
        Next
    End Sub

End Module
