Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports CyveVan
Imports CyveVan.Module1

Public Class SpecialWallAndMenuTests

    Private Main As maincad

    Public Sub New()
        ' Runs before each test; xUnit builds a new instance for every test.
        Main = Cad.Shown()
    End Sub

    ''' <summary>
    ''' OnEnter is called with plain EventArgs, and any other name with a MouseEventArgs that has no
    ''' button at (0, 0).
    ''' </summary>
    Private Shared Sub Raise(ByVal box As Control, ByVal name As String)
        If name = "OnEnter" Then
            Dialogs.CallRoutine(box, name, EventArgs.Empty)
        Else
            Dialogs.CallRoutine(box, name, New MouseEventArgs(MouseButtons.None, 0, 0, 0, 0))
        End If
    End Sub

    <Fact>
    Public Sub EnteringABox_SelectsAllOnlyWhileTheMenuIsOn_AClickThatEntersSelectsOnce()
        ' The menu toggles TextSentakuChk, so it is clicked only when the check is off, which
        ' leaves select-all on.
        If Not TextSentakuChk Then Main.テキスト全選択ToolStripMenuItem.PerformClick()
        Dim box = Main.Text設計氏名
        box.Text = "山田太郎"
        box.Select(1, 0)
        Raise(box, "OnEnter")
        ' On entry, all four characters are selected even though the caret was set at position 1.
        Assert.Equal(4, box.SelectionLength)

        ' a click that enters: Enter sets the flag with the button down, MouseDown selects all once
        GetType(maincad).GetField("m_bFlag", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Main, True)
        box.Select(1, 0)
        Raise(box, "OnMouseDown")
        Assert.Equal(4, box.SelectionLength)
        box.Select(1, 0)
        Raise(box, "OnMouseDown")
        Assert.Equal(0, box.SelectionLength)

        ' A second click on the menu turns select-all off, so entering the box afterwards leaves
        ' the selection empty.
        Main.テキスト全選択ToolStripMenuItem.PerformClick()
        Assert.False(TextSentakuChk)
        Raise(box, "OnEnter")
        Assert.Equal(0, box.SelectionLength)
    End Sub

    ' the overview button shows the tabs, as a user opens them
    Private Sub SpecialWallTab()
        Main.ToolStrip概要.PerformClick()
        Main.TabControl1.SelectedTab = Main.TabPage4
    End Sub

    <Fact>
    Public Sub SpecialWallCopy_OpensWithNoSourceChosen_CopiesTheChosenSpecIntoTheClickedOne()
        ' Spec C is index 2; it is filled here so that its values can be copied into A, index 0.
        KabeYoso(2, 0) = "構造用合板"
        KabeYoso(2, 3) = 2.5
        Main.Radio仕様特壁C.Checked = True
        SpecialWallTab()
        Main.Button特殊複写Ａ.PerformClick()
        Assert.True(Main.Panel壁仕様複写.Visible)
        ' in front of the tabs it is opened from
        Assert.True(Main.Controls.GetChildIndex(Main.Panel壁仕様複写) < Main.Controls.GetChildIndex(Main.TabControl1))
        Assert.Equal("壁仕様　Ａ", Main.Label特殊壁仕様2.Text)
        Assert.False(Main.Radio仕様特壁A.Enabled)
        ' While the panel opens, the target A is disabled and no source is checked.
        Assert.False(Main.Radio仕様特壁C.Checked)
        Assert.False(Main.TabControl1.Enabled)

        Dialogs.Answer(DialogResult.OK)
        ' Copying with no source chosen shows a message and leaves the panel open.
        Main.Button壁番号複写.PerformClick()
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("選択されていません"))
        Assert.True(Main.Panel壁仕様複写.Visible)

        Main.Radio仕様特壁C.Checked = True
        Dialogs.Answer(DialogResult.Yes)
        Main.Button壁番号複写.PerformClick()
        Assert.Equal("構造用合板", KabeYoso(0, 0))
        Assert.Equal(2.5, KabeYoso(0, 3))
        ' After the Yes answer, the panel closes and the tabs are enabled again.
        Assert.False(Main.Panel壁仕様複写.Visible)
        Assert.True(Main.TabControl1.Enabled)
    End Sub

    <Fact>
    Public Sub SpecialWallMemo_SavedAndShownWhenASpecOpens()
        SpecialWallTab()
        Main.Button特殊仕倍Ｂ.PerformClick()
        Assert.True(Main.Controls.GetChildIndex(Main.Panel壁仕様設定) < Main.Controls.GetChildIndex(Main.TabControl1))
        Main.Text壁仕メモ.Text = "倍率は試験値"
        Main.Button壁仕メモ.PerformClick()
        Main.Button壁仕様戻る.PerformClick()
        ' Saving the memo writes this file under KihonFolder.
        Assert.True(File.Exists(KihonFolder & "/特殊壁メモＮ.dat"))
        Main.Button特殊仕倍Ｃ.PerformClick()
        ' The memo saved while spec B was open is expected to show when spec C opens.
        Assert.Equal("倍率は試験値", Main.Text壁仕メモ.Text)
        Main.Button壁仕様戻る.PerformClick()
    End Sub

    <Fact>
    Public Sub SpecialWallTab_ListsTheNoticeRatings_ADoubleClickFillsTheSpec()
        ' the copy the program restores from beside CyveVan.exe (the test host's StartupPath is its own folder)
        File.Copy(Path.GetDirectoryName(New Uri(GetType(maincad).Assembly.CodeBase).LocalPath) & "/昭和56年建告第1100号.txt", KihonFolder & "/昭和56年建告第1100号.txt", True)
        SpecialWallTab()
        Dialogs.Answer()
        ' Clicking the tab must load the copied file without raising any message.
        Dialogs.CallRoutine(Main.TabControl1, "OnClick", EventArgs.Empty)
        Assert.Empty(Dialogs.Texts)
        Assert.True(Main.List告示壁倍率.Items.Count > 0)

        Main.Button特殊仕倍Ａ.PerformClick()
        Main.List告示壁倍率.SelectedIndex = 0
        ' A double-click on the first entry fills spec A's elements and ratio; the ratio is shown
        ' with two decimals.
        Dialogs.CallRoutine(Main.List告示壁倍率, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal("構造用ﾊﾟｰﾃｨｸﾙﾎﾞｰﾄﾞ JIS A5908-2015 建告第1100号第1第1号", Main.Text壁仕要素１.Text)
        Assert.Equal("N50 外周@75以下 その他@150以下", Main.Text壁仕要素２.Text)
        Assert.Equal("4.30", Main.Text壁仕倍率１.Text)
        Main.Button壁仕様戻る.PerformClick()
    End Sub

    <Fact>
    Public Sub QuarterFloorTopDelete_RemovesOnlyTheTopZones()
        JusokuCount = 2
        ' Row 1 has 3 in column 9 and row 2 has 2. Both are set on the current floor, Kaisu.
        For Each row In {New Object() {1, 3}, New Object() {2, 2}}
            JusokuData(row(0), 0) = 2
            JusokuData(row(0), 8) = Kaisu
            JusokuData(row(0), 9) = row(1)
        Next
        Dialogs.Answer(DialogResult.Yes)
        Main.上削除ToolStripMenuItem.PerformClick()
        Assert.Equal(1, JusokuCount)
        ' Only the row with the larger value in column 9 is removed, and the remaining row is
        ' moved to index 1.
        Assert.Equal(2, JusokuData(1, 9))
    End Sub

    <Fact>
    Public Sub HardwareList_OneClickRunsOneHandler()
        Dim item = Main.金物数量一覧ToolStripMenuItem
        ' Reads the item's non-public Events list, where its Click handlers are stored.
        Dim events = CType(GetType(Component).GetProperty("Events", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(item), EventHandlerList)
        ' The static key is looked up under either field name, and the first match is used.
        Dim key = GetType(ToolStripItem).GetFields(BindingFlags.Static Or BindingFlags.NonPublic).First(Function(f) f.Name = "ClickEvent" Or f.Name = "EventClick").GetValue(Nothing)
        ' Exactly one Click handler may be attached, so a single click runs the list only once.
        Assert.Single(events(key).GetInvocationList())

        SetugoKekkaKeisanCHK = True
        item.Enabled = True
        item.PerformClick()
        Dim k = CyveVan.My.MyProject.Forms.kankyo
        Assert.True(k.Visible)
        ' While the list is open, the coordinate area panel is disabled; it is enabled again when
        ' the list closes.
        Assert.False(Main.Panel座標面積.Enabled)
        k.Close()
        Assert.True(Main.Panel座標面積.Enabled)
    End Sub

    ' 耐震等級２で床剛性モード。概要で等級を１にして２に戻すと、床剛性の表示メニューはこのモードが出す分だけ戻る
    <Fact>
    Public Sub SeismicGrade1ThenBack_InTheFloorRigidityMode_ReturnsItsMenuItemsOnly()
        Main.Radio耐震等級２.Checked = True
        Main.ToolStrip１階.PerformClick()
        Main.RadioButton床剛性.Checked = True
        Main.ToolStrip概要.PerformClick()
        Main.Radio耐震等級１.Checked = True
        ' Switching the grade to 1 and then back to 2 must restore the floor rigidity mode's own
        ' menu items.
        Main.Radio耐震等級２.Checked = True
        Main.ToolStrip１階.PerformClick()
        Assert.True(Main.床剛性一覧表ToolStripMenuItem.Available)
        ' The zone floor rigidity display item is expected to stay unavailable after the switch
        ' back.
        Assert.False(Main.床区画床剛性表示ToolStripMenuItem.Available)
    End Sub

End Class
