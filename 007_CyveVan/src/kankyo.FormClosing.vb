' On closing, re-enables the main window's menus, panels and toolbar, with some menus and the
' input panel depending on JikuHyoji, then clears KankyoFormChk, sets KaberyoSaiKeisanChk and sets
' Timer2 to match JidoHozonChk.
Partial Public Class kankyo
    Inherits System.Windows.Forms.Form

    Private Sub kankyo_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim str1 As String = ""
        maincad.ファイルToolStripMenuItem.Enabled = True
        ' The history menu returns only when KOJIFOLDACount is positive.
        If KOJIFOLDACount > 0 Then
            maincad.読込履歴ToolStripMenuItem.Enabled = True
        End If
        ' Edit, grid-line editing and View menus come back only when JikuHyoji is 0, while Print
        ' is skipped only when it is 4.
        If JikuHyoji = 0 Then
            maincad.編集ToolStripMenuItem.Enabled = True
            maincad.通り芯編集ToolStripMenuItem.Enabled = True
            maincad.表示ToolStripMenuItem.Enabled = True
        End If
        If JikuHyoji <> 4 Then
            maincad.印刷ToolStripMenuItem.Enabled = True
        End If
        maincad.ツールToolStripMenuItem.Enabled = True
        maincad.環境設定ToolStripMenuItem.Enabled = True
        maincad.ヘルプToolStripMenuItem.Enabled = True
        ' Processes pending window messages between the menu changes and the panel changes.
        System.Windows.Forms.Application.DoEvents()
        If JikuHyoji = 0 Then
            maincad.Panel入力状態.Enabled = True
        End If
        maincad.GroupBox1.Enabled = True
        maincad.GroupBox2.Enabled = True
        maincad.ToolStrip1.Enabled = True
        maincad.Panel座標面積.Enabled = True
        maincad.main_bord.Enabled = True
        maincad.TabControl1.Enabled = True
        KankyoFormChk = False
        KaberyoSaiKeisanChk = True
        ' Timer2 ends up matching JidoHozonChk on every close, whatever its earlier state.
        If JidoHozonChk = True Then
            maincad.Timer2.Enabled = True
        Else
            maincad.Timer2.Enabled = False
        End If
    End Sub
End Class
