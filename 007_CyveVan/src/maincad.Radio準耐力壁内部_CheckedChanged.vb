' Three form event handlers: one highlights whichever of three radio buttons is checked, one
' enables or disables a group of inputs from a checkbox, and one locks the menus and main panels
' before opening a settings window. The first two handlers set GaiyoSetteiCHK to True on every
' change, whether or not anything else happens.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves all three radios. A selection change raises CheckedChanged on both the
    ''' radio that lost its check and the one that gained it, so each call recolours all three from
    ''' their current states.
    ''' </summary>
    Private Sub Radio準耐力壁内部_CheckedChanged(sender As Object, e As EventArgs) Handles Radio準６３.CheckedChanged, Radio準６４.CheckedChanged, Radio準６５.CheckedChanged
        ' This is set before the enabled checks, so the flag is raised even when the recolouring
        ' below is skipped.
        GaiyoSetteiCHK = True
        If (GroupBox46.Enabled = False) Then Exit Sub
        If (GroupBox48.Enabled = False) Then Exit Sub
        If Radio準６３.Checked = True Then
            ' The checked radio gets colour (192,255,255), and the other two go back to the
            ' Control colour.
            Radio準６３.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Radio準６４.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio準６５.BackColor = Color.FromKnownColor(KnownColor.Control)
        ElseIf Radio準６４.Checked = True Then
            Radio準６３.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio準６４.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Radio準６５.BackColor = Color.FromKnownColor(KnownColor.Control)
        ElseIf Radio準６５.Checked = True Then
            Radio準６３.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio準６４.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio準６５.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        End If
    End Sub

    ''' <summary>
    ''' Unchecking also clears the three text boxes, and checking again does not restore what was
    ''' typed.
    ''' </summary>
    Private Sub Check制震使用_CheckedChanged_1(sender As Object, e As EventArgs) Handles Check制震使用.CheckedChanged
        GaiyoSetteiCHK = True
        If Check制震使用.Checked = True Then
            Text制震金具名.Enabled = True
            Text制震壁量１.Enabled = True
            Text制震壁量２.Enabled = True
            Button制震登録.Enabled = True
            Button制震読込.Enabled = True
            Label制震01.Enabled = True
            Label制震02.Enabled = True
            Label制震03.Enabled = True
            Label制震04.Enabled = True
            Label制震05.Enabled = True
        Else
            Text制震金具名.Enabled = False
            Text制震壁量１.Enabled = False
            Text制震壁量２.Enabled = False
            Text制震金具名.Text = ""
            Text制震壁量１.Text = ""
            Text制震壁量２.Text = ""
            Button制震登録.Enabled = False
            Button制震読込.Enabled = False
            Label制震01.Enabled = False
            Label制震02.Enabled = False
            Label制震03.Enabled = False
            Label制震04.Enabled = False
            Label制震05.Enabled = False
        End If
    End Sub

    Private Sub 環境設定ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 環境設定ToolStripMenuItem.Click

        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        通り芯編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        ツールToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False
        ' This processes pending window messages before the panels are disabled.
        System.Windows.Forms.Application.DoEvents()
        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        ToolStrip1.Enabled = False
        Panel座標面積.Enabled = False
        main_bord.Enabled = False
        TabControl1.Enabled = False

        ' Show is modeless, so this method returns at once and leaves every control above
        ' disabled.
        KankyoChk = True
        kankyo.Show()

    End Sub
End Class
