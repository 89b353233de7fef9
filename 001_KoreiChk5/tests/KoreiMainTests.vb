Imports System.IO
Imports KoreiChk5
Imports KoreiChk5.Module1

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Every test starts from the main window the constructor shows. The tests share the default forms
''' of My.Forms, the module globals and the files under KihonFolder, which is why the assembly
''' attribute turns off parallel runs.
''' </summary>
Public Class KoreiMainTests

    ''' <summary>
    ''' Captured once. After a restart, the default instance in My.Forms is a different form, so
    ''' tests that restart read My.Forms again instead of this field.
    ''' </summary>
    Private ReadOnly Main As KoreiMain

    Public Sub New()
        ' OK is queued before Show because loading the window raises a notice; the start test
        ' finds 体験版 among the recorded texts.
        Dialogs.Answer(DialogResult.OK)
        Main = KoreiChk5.My.MyProject.Forms.KoreiMain
        Main.Show()
        Application.DoEvents()
        ' Each test begins in the trial state, and tests that must save set this to True
        ' themselves.
        YukoKigenChk2 = False
    End Sub

    Private Function Grades() As RadioButton()
        ' Ordered from grade 1 to 5, so the print test's expected sheet counts line up by
        ' position.
        Return {Main.Radio高齢者等級１, Main.Radio高齢者等級２, Main.Radio高齢者等級３, Main.Radio高齢者等級４, Main.Radio高齢者等級５}
    End Function

    Private Sub Restart()
        ' Yes answers the exit question (the exit test shows that No keeps the window open). OK
        ' answers the start notice of the new instance, and DoEvents lets its load finish.
        Dialogs.Answer(DialogResult.Yes)
        Main.Close()
        Dialogs.Answer(DialogResult.OK)
        KoreiChk5.My.MyProject.Forms.KoreiMain.Show()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub Start_ShowsTrialNoticeThenMainWindow()
        Dialogs.Answer(DialogResult.Yes)
        Main.Close()
        Dialogs.Answer(DialogResult.OK)
        KoreiChk5.My.MyProject.Forms.KoreiMain.Show()
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("体験版"))
        Assert.False(YukoKigenChk2)
        Assert.True(Directory.Exists(KihonFolder))
    End Sub

    <Fact>
    Public Sub New_ClearsFieldsAndSetsGrade1()
        Main.Text工事名称.Text = "工事"
        Main.Radio高齢者等級４.Checked = True
        ' Yes confirms the question 新規 asks before clearing. The grade must return to 1 in both
        ' KoreiTokyu and the radios.
        Dialogs.Answer(DialogResult.Yes)
        Main.ToolStrip新規.PerformClick()
        Assert.Equal("", Main.Text工事名称.Text)
        Assert.Equal(1, KoreiTokyu)
        Assert.True(Main.Radio高齢者等級１.Checked)
    End Sub

    <Fact>
    Public Sub Save_IsRefusedInTrialState()
        Dialogs.Answer(DialogResult.OK)
        Main.ToolStrip保存.PerformClick()
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("保存できません"))
    End Sub

    <Fact>
    Public Sub SaveThenRead_BringsBackEveryFieldAndTheGrade()
        YukoKigenChk2 = True
        Dim path = Directory.CreateDirectory(Environment.GetEnvironmentVariable("HOME") & "/物件").FullName & "/試験.ekbn"
        Main.Text工事名称.Text = "高齢者の家"
        Main.Text設計氏名.Text = "山田太郎"
        Main.Text設計事務所名２.Text = "二号"
        Main.Radio高齢者等級３.Checked = True
        ' No answers are queued before steps whose only dialogs are file pickers, so the closing
        ' check that Texts is empty shows that reading raised no message box.
        Dialogs.Answer()
        Dialogs.Pick(Main.SaveFileDialog1, path)
        Main.ToolStrip保存.PerformClick()
        Assert.True(File.Exists(path))

        Dialogs.Answer(DialogResult.Yes)
        Main.ToolStrip新規.PerformClick()
        Dialogs.Answer()
        Dialogs.Pick(Main.OpenFileDialog1, path)
        Main.ToolStrip読込.PerformClick()
        Assert.Equal("高齢者の家", Main.Text工事名称.Text)
        Assert.Equal("山田太郎", Main.Text設計氏名.Text)
        Assert.Equal("二号", Main.Text設計事務所名２.Text)
        Assert.Equal(3, KoreiTokyu)
        Assert.True(Main.Radio高齢者等級３.Checked)
        ' Reading must re-enable the groups and put the project name at the end of the title.
        Assert.True(Main.GroupBox3.Enabled AndAlso Main.ToolStrip1.Enabled)
        Assert.EndsWith("高齢者の家", Main.Text)
        Assert.Empty(Dialogs.Texts)
    End Sub

    <Fact>
    Public Sub Save_AfterCancelledDialogKeepsTheBaseName()
        ' With no path picked, the save dialog is cancelled. The name must lose its extension and
        ' stay "house" after a second cancelled save.
        FileName = "house.ekbn"
        YukoKigenChk2 = True
        Dialogs.Answer()
        Main.ToolStrip保存.PerformClick()
        Main.ToolStrip保存.PerformClick()
        Assert.Equal("house", FileName)
        Assert.True(Main.GroupBox3.Enabled)
    End Sub

    <Fact>
    Public Sub Print_PreviewsThePagesOfEachGrade_WithPrintingBlocked()
        Dim sheets As New List(Of Integer)
        For Each grade In Grades()
            grade.Checked = True
            Dialogs.Answer(DialogResult.OK)
            Main.ToolStrip印刷.PerformClick()
            ' The main window's group stays disabled while the print window is open, and cancel
            ' enables it again.
            Assert.False(Main.GroupBox3.Enabled)
            Dim p = KoreiChk5.My.MyProject.Forms.insatu
            Assert.Contains("PDF", p.Comboプリンター.Items.Cast(Of Object).Select(Function(x) x.ToString()))
            p.Comboプリンター.SelectedIndex = p.Comboプリンター.Items.IndexOf("PDF")
            p.Combo給紙.SelectedIndex = 0
            Dim pages = 0
            ' Counts PrintPage events during the preview, which is the number of sheets the
            ' checked grade produces.
            Dim counter As Printing.PrintPageEventHandler = Sub() pages += 1
            AddHandler p.PrintDocument1.PrintPage, counter
            Dialogs.Answer()
            p.Buttonプレビュー.PerformClick()
            RemoveHandler p.PrintDocument1.PrintPage, counter
            sheets.Add(pages)
            ' The first button on the preview's toolbar must be disabled, which keeps printing
            ' blocked.
            Assert.False(Dialogs.Previews.Single().Controls.OfType(Of ToolBar)().Single().Buttons(0).Enabled)
            p.Buttonキャンセル.PerformClick()
            Assert.True(Main.GroupBox3.Enabled)
            Assert.True(Main.ToolStrip1.Enabled)
        Next
        ' Grade 1 gives 2 sheets, grade 2 gives 4, and grades 3 to 5 give 5 each.
        Assert.Equal({2, 4, 5, 5, 5}, sheets.ToArray())
    End Sub

    <Fact>
    Public Sub PrintWindow_KeepsTheStoredDateOnlyChoice()
        ' With the stored date-only choice set, opening the print window must check Radio日付 and
        ' leave DATEinsatu at 1.
        DATEinsatuCHK = 1
        DATEinsatu = 1
        Dialogs.Answer(DialogResult.OK)
        Main.ToolStrip印刷.PerformClick()
        Dim p = KoreiChk5.My.MyProject.Forms.insatu
        Assert.True(p.Radio日付.Checked)
        Assert.Equal(1, DATEinsatu)
        p.Close()
    End Sub

    <Fact>
    Public Sub Designer_WarnsRegistersStepsSelectsAndDeletes()
        Dim store = KihonFolder & "/設計者.dat"
        ' Removing the store first makes the designer window warn that 設計者.dat is missing.
        If File.Exists(store) Then File.Delete(store)
        Dialogs.Answer(DialogResult.OK)
        Main.Button設計者選択.PerformClick()
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("設計者.dat"))
        Dim s = KoreiChk5.My.MyProject.Forms.sekeisya
        For Each name In {"山田", "鈴木"}
            s.Text氏名.Text = name
            Dialogs.Answer(DialogResult.Yes, DialogResult.OK)
            s.Button登録.PerformClick()
        Next
        Assert.True(File.Exists(store))
        ' The label reads shown position / count, so after two registrations the second of two is
        ' shown.
        Assert.Equal("2 / 2", s.Label登録数.Text)
        s.Button前頁.PerformClick()
        Assert.Equal("山田", s.Text氏名.Text)
        s.Button選択.PerformClick()
        Assert.Equal("山田", Main.Text設計氏名.Text)
        Assert.True(Main.GroupBox3.Enabled)

        Main.Button設計者選択.PerformClick()
        s = KoreiChk5.My.MyProject.Forms.sekeisya
        ' Deleting the shown entry leaves one. The second delete, with only Yes queued, removes
        ' the last, so after 新規 the reopened window finds none.
        Dialogs.Answer(DialogResult.Yes, DialogResult.OK)
        s.Button削除.PerformClick()
        Assert.EndsWith("/ 1", s.Label登録数.Text)
        Dialogs.Answer(DialogResult.Yes)
        s.Button削除.PerformClick()
        s.Buttonキャンセル.PerformClick()
        Dialogs.Answer(DialogResult.Yes)
        Main.ToolStrip新規.PerformClick()
        Main.Button設計者選択.PerformClick()
        Assert.Equal("0 / 0", KoreiChk5.My.MyProject.Forms.sekeisya.Label登録数.Text)
        KoreiChk5.My.MyProject.Forms.sekeisya.Buttonキャンセル.PerformClick()
    End Sub

    <Fact>
    Public Sub Designer_ShowsAFullListOfAHundred()
        ' Each entry takes ten slots, with row i starting at i * 10. Slot i * 10 + 7 is the name
        ' column, so all 100 rows are filled and the list is full.
        Dim list(1000) As String
        For i = 0 To 99
            list(i * 10 + 7) = "設計者" & i
        Next
        File.Delete(KihonFolder & "/設計者.dat")
        FileOpen(1, KihonFolder & "/設計者.dat", OpenMode.Binary, OpenAccess.Write)
        FilePut(1, list)
        FileClose(1)
        Dialogs.Answer(DialogResult.Yes)
        Main.ToolStrip新規.PerformClick()
        Main.Button設計者選択.PerformClick()
        Dim s = KoreiChk5.My.MyProject.Forms.sekeisya
        ' 新規 leaves the main window's designer fields empty, so the first stored entry is shown as
        ' 1 of 100.
        Assert.Equal("1 / 100", s.Label登録数.Text)
        s.Button次頁.PerformClick()
        Assert.Equal("設計者1", s.Text氏名.Text)
        s.Text氏名.Text = "新人"
        ' With 100 entries the list is full, so registering adds nothing and the count stays at
        ' 100.
        Dialogs.Answer(DialogResult.Yes)
        s.Button登録.PerformClick()
        Assert.Equal("2 / 100", s.Label登録数.Text)
        s.Buttonキャンセル.PerformClick()
    End Sub

    <Fact>
    Public Sub Exit_AsksThenWritesSettingsThatTheNextStartReads()
        Dialogs.Answer(DialogResult.No)
        Main.Close()
        Assert.True(Main.Visible)
        Main.Left = 37
        ' The window position and the printer choice are both written on exit and read on the next
        ' start.
        Pinsatu = "PDF"
        KankyoSettei(20) = "PDF"
        Restart()
        Assert.True(File.Exists(KihonFolder & "/性能環境設定.dat"))
        Assert.Equal(37, KoreiChk5.My.MyProject.Forms.KoreiMain.Left)
        Assert.Equal("PDF", Pinsatu)
    End Sub

    <Fact>
    Public Sub HandOffFrom007_PrefillsTheFieldsOnceAndIsDeleted()
        Dim templates = Environment.GetFolderPath(Environment.SpecialFolder.Templates)
        Directory.CreateDirectory(templates)
        FileOpen(1, templates & "/SeinoWORKCHK.DAT", OpenMode.Output)
        For i = 1 To 12
            PrintLine(1, "項目" & i)
        Next
        FileClose(1)
        Restart()
        Dim m = KoreiChk5.My.MyProject.Forms.KoreiMain
        Assert.Equal("項目1", m.Text工事名称.Text)
        Assert.Equal("項目11", m.Text設計氏名.Text)
        Assert.Equal("項目12", m.Text設計電話番号.Text)
        Assert.False(File.Exists(templates & "/SeinoWORKCHK.DAT"))
    End Sub

End Class
