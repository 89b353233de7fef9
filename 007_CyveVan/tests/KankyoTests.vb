Imports System.IO
Imports CyveVan
Imports CyveVan.Module1

''' <summary>
''' Drives the environment-settings window of the main form through its own controls: first its
''' in-window behaviour, then the round trip of saved values through the settings file and a
''' restart. Each test gets the window from Settings, which clicks the main form's menu item and
''' returns the project's kankyo form instance. Each test ends with the cancel button, so the window
''' is not left open for the next test. The constructor takes the main form from Cad.Shown before
''' every test.
''' </summary>
Public Class KankyoTests

    Private Main As maincad

    Public Sub New()
        Main = Cad.Shown()
    End Sub

    Private Function Settings() As kankyo
        Main.環境設定ToolStripMenuItem.PerformClick()
        Return CyveVan.My.MyProject.Forms.kankyo
    End Function

    <Fact>
    Public Sub Options_EnteringABoxSelectsAll_SpecialWallNValueOffClearsItsDependents_EarthWallHighlights()
        Dim k = Settings()
        ' The select-all assertion below is meant to run with TextSentakuChk set, so the menu item
        ' is clicked only when the flag is False.
        If Not TextSentakuChk Then Main.テキスト全選択ToolStripMenuItem.PerformClick()
        k.Text階高１階.Text = "2900"
        ' The caret is collapsed first, so a selection length of 4, the whole of "2900", can only
        ' come from OnEnter.
        k.Text階高１階.Select(0, 0)
        Dialogs.CallRoutine(k.Text階高１階, "OnEnter", EventArgs.Empty)
        Assert.Equal(4, k.Text階高１階.SelectionLength)

        k.Check特殊壁Ｎ値計算.Checked = True
        k.Check特殊壁偏心率計算.Checked = True
        k.Check特殊壁充足率計算.Checked = True
        ' One OK answer is queued for the message raised by unchecking the N-value box; after that
        ' message both dependent boxes must be cleared.
        Dialogs.Answer(DialogResult.OK)
        k.Check特殊壁Ｎ値計算.Checked = False
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("Ｎ値計算でその耐力採用しない"))
        Assert.False(k.Check特殊壁偏心率計算.Checked)
        Assert.False(k.Check特殊壁充足率計算.Checked)

        k.Check土塗壁倍率.Checked = True
        Assert.Equal(Color.FromArgb(192, 255, 255), k.Check土塗壁倍率.BackColor)
        k.Check土塗壁倍率.Checked = False
        Assert.Equal(Color.FromKnownColor(KnownColor.Control), k.Check土塗壁倍率.BackColor)
        k.Buttonキャンセル.PerformClick()
    End Sub

    <Fact>
    Public Sub SetButton_WritesTheSettingsFile_NextStartReadsItBack()
        Dim store = KihonFolder & "/壁環境設定.dat"
        Dim k = Settings()
        ' Inverting whatever state the window opened with guarantees a change, whatever an earlier
        ' run saved.
        Dim earth = Not k.Check土塗壁倍率.Checked
        k.Check土塗壁倍率.Checked = earth
        k.Text階高１階.Text = "2950"
        ' The file is removed before saving, so its existence afterwards shows that Button設定 wrote
        ' it.
        If File.Exists(store) Then File.Delete(store)
        Dialogs.Answer(DialogResult.Yes)
        k.Button設定.PerformClick()
        Assert.True(File.Exists(store))
        Assert.False(k.Visible)

        ' Restarting reloads from the file: KankyoSettei(281) holds the earth-wall flag as text,
        ' and the main menu item mirrors it.
        Cad.Close()
        Main = Cad.Start()
        Assert.Equal(CStr(earth), KankyoSettei(281))
        Assert.Equal(earth, Main.土塗壁倍率を１０以上ToolStripMenuItem.Checked)
        k = Settings()
        Assert.Equal(earth, k.Check土塗壁倍率.Checked)
        Assert.Equal("2950", k.Text階高１階.Text)
        k.Buttonキャンセル.PerformClick()
    End Sub

End Class
