' Test helper shared by every test project: answers the programs' modal message boxes
' (MsgBox), answers or cancels their file dialogs and closes their print previews once drawn, so that a test run never waits for a
' person, and keeps what they showed for the test. PrintedText reads back the text of a printed document.
Imports System.Reflection

Public Module Dialogs

    Public ReadOnly Texts As New List(Of String)
    Public ReadOnly Previews As New List(Of PrintPreviewDialog)
    Private ReadOnly Answers As New Queue(Of DialogResult)
    Private ReadOnly Picks As New Queue(Of Tuple(Of FileDialog, String, Action))
    Private WithEvents Watch As Timer
    Private Drawing As Boolean

    ''' <summary>Each message box that opens from now on is answered with the next result given here (OK when none is left).</summary>
    Public Sub Answer(ByVal ParamArray results() As DialogResult)
        Texts.Clear()
        Previews.Clear()
        Answers.Clear()
        For Each r In results
            Answers.Enqueue(r)
        Next
        If Watch IsNot Nothing Then Watch.Dispose()
        Watch = New Timer With {.Interval = 50}
        Watch.Start()
    End Sub

    ''' <summary>The next time dialog shows, its name box gets path and Open is pressed, as a user does in Mono's dialog; seen runs while it is shown.</summary>
    Public Sub Pick(ByVal dialog As FileDialog, ByVal path As String, Optional ByVal seen As Action = Nothing)
        Picks.Enqueue(Tuple.Create(dialog, path, seen))
        If Watch Is Nothing Then Answer()
    End Sub

    ''' <summary>Calls a routine of the program that its handlers call but that is Private.</summary>
    Public Function CallRoutine(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
    End Function

    ''' <summary>Prints doc as its print button does, but to a PostScript file, and gives the text on its pages as Ghostscript reads it.</summary>
    Public Function PrintedText(ByVal doc As Printing.PrintDocument) As String
        Dim ps = Environment.GetEnvironmentVariable("HOME") & "/printed.ps"
        doc.PrintController = New Printing.StandardPrintController
        doc.PrinterSettings.PrintToFile = True
        doc.PrinterSettings.PrintFileName = ps
        doc.Print()
        Dim gs = Process.Start(New ProcessStartInfo("gs", "-q -dNOPAUSE -dBATCH -sDEVICE=txtwrite -sOutputFile=- """ & ps & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Return gs.StandardOutput.ReadToEnd()
    End Function

    Private Sub Watch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Watch.Tick
        If Picks.Count > 0 Then
            Dim p = Picks.Peek()
            Dim shown = DirectCast(GetType(CommonDialog).GetField("form", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(p.Item1), Form)
            If shown IsNot Nothing AndAlso shown.Visible Then
                Picks.Dequeue()
                If p.Item3 IsNot Nothing Then p.Item3.Invoke()
                DirectCast(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(p.Item1), Control).Text = p.Item2
                DirectCast(GetType(FileDialog).GetField("openSaveButton", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(p.Item1), Button).PerformClick()
                Return
            End If
        End If
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Modal AndAlso f.Visible AndAlso f.GetType().Name = "MessageBoxForm" Then
                Dim field = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                Texts.Add(If(field Is Nothing, f.Text, CStr(field.GetValue(f))))
                f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            ElseIf f.Modal AndAlso f.Visible AndAlso Picks.Count = 0 AndAlso f.GetType().Namespace = "System.Windows.Forms" AndAlso Not TypeOf f Is PrintPreviewDialog Then
                ' a file dialog that no Pick waits for: cancelled
                f.DialogResult = DialogResult.Cancel
            ElseIf f.Visible AndAlso TypeOf f Is PrintPreviewDialog AndAlso Not Drawing Then
                If Previews.Contains(f) Then
                    ' Mono draws the pages when the preview first paints, which it may not have done yet.
                    Dim preview = DirectCast(f, PrintPreviewDialog).PrintPreviewControl
                    Drawing = True
                    If GetType(PrintPreviewControl).GetField("page_infos", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(preview) Is Nothing Then
                        ' hidden, as a page that calls DoEvents would paint it and start the document again inside itself
                        preview.Hide()
                        CallRoutine(preview, "GeneratePreview")
                    End If
                    Drawing = False
                    f.Close()
                Else
                    Previews.Add(f)
                    f.Refresh()
                End If
            End If
        Next
    End Sub

End Module
