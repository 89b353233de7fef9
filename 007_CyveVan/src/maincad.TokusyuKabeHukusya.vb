Partial Public Class maincad

    '-------------------------------------------------------------------------------
    '　処理概要：特殊壁の仕様複写。押したボタンの壁仕様（Tag 1～20 = Ａ～Ｔ）を複写先に、
    '　　　　　　複写元を選ぶパネルを開く（複写は Button壁番号複写 が行う）
    '-------------------------------------------------------------------------------
    Private Sub Button特殊複写_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button特殊複写Ａ.Click, _
        Button特殊複写Ｂ.Click, Button特殊複写Ｃ.Click, Button特殊複写Ｄ.Click, Button特殊複写Ｅ.Click, Button特殊複写Ｆ.Click, _
        Button特殊複写Ｇ.Click, Button特殊複写Ｈ.Click, Button特殊複写Ｉ.Click, Button特殊複写Ｊ.Click, Button特殊複写Ｋ.Click, _
        Button特殊複写Ｌ.Click, Button特殊複写Ｍ.Click, Button特殊複写Ｎ.Click, Button特殊複写Ｏ.Click, Button特殊複写Ｐ.Click, _
        Button特殊複写Ｑ.Click, Button特殊複写Ｒ.Click, Button特殊複写Ｓ.Click, Button特殊複写Ｔ.Click
        Dim i As Integer
        Dim rb As RadioButton

        '複写先
        KabeShiyoSentaku = sender.tag - 1
        ' Mid is 1-based, so tag 3 picks the third letter, Ｃ, while KabeShiyoSentaku holds the
        ' 0-based index 2.
        Label特殊壁仕様2.Text = "壁仕様　" & Mid("ＡＢＣＤＥＦＧＨＩＪＫＬＭＮＯＰＱＲＳＴ", sender.tag, 1)

        '複写元は未選択（1000）から。複写先自身は選べない
        For i = 0 To 19
            ' Chr(65 + i) builds the names "Radio仕様特壁A" to "Radio仕様特壁T"; a name not found in
            ' GroupBox52 gives Nothing, and the next line then throws.
            rb = GroupBox52.Controls("Radio仕様特壁" & Chr(65 + i))
            rb.Checked = False
            ' Only the button whose index equals the copy target is disabled, so the source list
            ' can never pick the target itself.
            rb.Enabled = (i <> KabeShiyoSentaku)
        Next
        CopySaki = 1000

        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        通り芯編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        ツールToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        ' The menus, toolbar and tabs stay disabled while the copy panel is open; nothing in this
        ' handler enables them again.
        ToolStrip1.Enabled = False
        TabControl1.Enabled = False

        Panel壁仕様複写.Visible = True

    End Sub

    '-------------------------------------------------------------------------------
    '　処理概要：特殊壁メモの保存（Button特殊壁仕様倍率_Click が 特殊壁メモＮ.dat の要素1を読む）
    '-------------------------------------------------------------------------------
    Private Sub Button壁仕メモ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button壁仕メモ.Click
        ' color_data is an untyped two-element array; element 0 stays Nothing and only element 1
        ' carries the memo text.
        Dim color_data(1)
        Dim fname As String = KihonFolder & "\特殊壁メモＮ.dat"

        color_data(1) = Text壁仕メモ.Text

        ' Binary mode does not truncate, so the old file goes first.
        If Dir(fname) <> "" Then
            Kill(fname)
        End If
        fileNO = FreeFile()
        FileOpen(fileNO, fname, OpenMode.Binary, OpenAccess.Write)
        ' FilePut writes the whole array in the runtime's binary layout, so a reader must use
        ' FileGet with the same two-element shape.
        FilePut(fileNO, color_data)
        FileClose(fileNO)

    End Sub

End Class
