' ヘルプ→ヘルプ（Q&A）: ヘルプメニューの説明項目を一覧にし、クリックした項目の説明をそのメニューの処理で表示する
Public Class HelpForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents List項目 As New ListBox With {.Dock = DockStyle.Fill, .IntegralHeight = False}
    ''' <summary>
    ''' Kept parallel to List項目, so a list index picks the matching menu item.
    ''' </summary>
    Dim Komoku As New List(Of ToolStripMenuItem)

    Public Sub New()
        Me.Text = "Q&A"
        Me.ClientSize = New Size(360, 180)
        Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
        Me.ShowInTaskbar = False
        Me.Controls.Add(List項目)
    End Sub

    Private Sub HelpForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = maincad.Left + 110
        Me.Top = maincad.Top + 75
        ' Set while this form is open and cleared again when it closes.
        HelpFormChk = True

        ' Both lists are cleared on each load so reopening does not duplicate the entries.
        List項目.Items.Clear()
        Komoku.Clear()
        For Each item As ToolStripItem In maincad.ヘルプToolStripMenuItem.DropDownItems
            ' Separators and the two named menu items are left out.
            If TypeOf item Is ToolStripMenuItem AndAlso item IsNot maincad.ヘルプToolStripMenuItem1 AndAlso item IsNot maincad.バージョン情報ToolStripMenuItem Then
                Komoku.Add(item)
                List項目.Items.Add(item.Text)
            End If
        Next
    End Sub

    Private Sub List項目_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles List項目.Click
        ' A click below the last entry selects nothing and gives -1.
        If List項目.SelectedIndex < 0 Then Exit Sub
        ' 無効にしてある maincad のメニューは、その間だけ有効に戻して実行する
        maincad.Enabled = True
        Komoku(List項目.SelectedIndex).PerformClick()
        ' maincad is disabled again because it stays disabled while this form is open.
        maincad.Enabled = False
    End Sub

    Private Sub HelpForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing gives maincad back its input.
        maincad.Enabled = True
        HelpFormChk = False
    End Sub

End Class
