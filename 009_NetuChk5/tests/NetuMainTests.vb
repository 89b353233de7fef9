Imports System.IO
Imports NetuChk5
Imports NetuChk5.Module1

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test runs on a new instance, so this constructor runs before every test. All tests share
''' the default NetuMain form and the Module1 globals they set, which is why parallel runs are
''' turned off above.
''' </summary>
Public Class NetuMainTests

    ''' <summary>
    ''' This is the default instance as it was at construction. Tests that call Restart read
    ''' My.MyProject.Forms.NetuMain again instead of using Main.
    ''' </summary>
    Private ReadOnly Main As NetuMain

    Public Sub New()
        Dialogs.Answer(DialogResult.OK)
        Main = NetuChk5.My.MyProject.Forms.NetuMain
        Main.Show()
        ' Pumps pending window messages so the form has finished showing before the test touches
        ' it.
        Application.DoEvents()
        ' Set after Show so every test starts in the state where saving is refused (see
        ' Save_IsRefusedInTrialState). The save tests switch it to True.
        YukoKigenChk2 = False
    End Sub

    ''' <summary>
    ''' The two answers are set in the order the dialogs appear. Yes goes to the exit question that
    ''' Close asks, since answering No keeps the window open (see
    ''' Exit_AsksThenWritesSettingsThatTheNextStartReads). OK goes to the notice that the new start
    ''' shows.
    ''' </summary>
    Private Sub Restart()
        Dialogs.Answer(DialogResult.Yes)
        Main.Close()
        Dialogs.Answer(DialogResult.OK)
        NetuChk5.My.MyProject.Forms.NetuMain.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>Previews the tables without the cover, in the print window that it returns.</summary>
    Private Function PreviewTables() As insatu
        Dim p = OpenPrintWindow()
        ' Without the cover, the preview holds only the tables.
        p.Check表紙.Checked = False
        Dialogs.Answer()
        p.Buttonプレビュー.PerformClick()
        Return p
    End Function

    ''' <summary>Previews the tables without the cover and asserts that the first table changes when column c of DannetuT is blanked.</summary>
    Private Sub PrintsColumn(ByVal c As Integer)
        Dim p = PreviewTables()
        ' Each call gives the print window a fresh PreviewPrintController and prints again. It
        ' returns the PNG bytes of preview page index 1, so two calls can be compared byte for
        ' byte.
        Dim page = Function()
                       p.PrintDocument1.PrintController = New Printing.PreviewPrintController
                       p.PrintDocument1.Print()
                       Dim ms As New MemoryStream
                       CType(p.PrintDocument1.PrintController, Printing.PreviewPrintController).GetPreviewPageInfo()(1).Image.Save(ms, Imaging.ImageFormat.Png)
                       Return ms.ToArray()
                   End Function
        Dim before = page()
        ' Blanks rows 0 to 6 of column c. If the page bytes still match after this, the column
        ' never reached that page.
        For i = 0 To 6
            DannetuT(i, c) = ""
        Next
        Assert.NotEqual(before, page())
        p.Close()
    End Sub

    Private Function OpenPrintWindow() As insatu
        Dialogs.Answer(DialogResult.OK)
        ' The answer is set before the click because the click opens the print window.
        Main.ToolStrip印刷.PerformClick()
        Dim p = NetuChk5.My.MyProject.Forms.insatu
        ' When no item reads "PDF", IndexOf gives -1, and SelectedIndex -1 leaves the combo with
        ' nothing selected.
        p.Comboプリンター.SelectedIndex = p.Comboプリンター.Items.IndexOf("PDF")
        p.Combo給紙.SelectedIndex = 0
        Return p
    End Function

    <Fact>
    Public Sub Start_ShowsTrialNoticeThenMainWindowWithBothTabs()
        Restart()
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("体験版"))
        Assert.False(YukoKigenChk2)
        Dim m = NetuChk5.My.MyProject.Forms.NetuMain
        Assert.True(m.Visible)
        Assert.Equal(1, Chiiki)
        Assert.Equal(2, Tokyu)
        Assert.False(m.Radio大壁造.Enabled)
        Assert.Equal(9, m.Label28.Text.Split(ChrW(10)).Length)
    End Sub

    <Fact>
    Public Sub Print_PreviewsCoverAndThePagesOfEachGrade_WithPrintingBlocked()
        Dim sheets As New List(Of Integer)
        ' Each tuple is (grade, region). The region is checked first, then the grade.
        For Each setting In {(Main.Radio等級２, Main.Radio地域区分１), (Main.Radio等級３, Main.Radio地域区分１), (Main.Radio等級４, Main.Radio地域区分１), (Main.Radio等級４, Main.Radio地域区分３)}
            setting.Item2.Checked = True
            setting.Item1.Checked = True
            Dim p = OpenPrintWindow()
            Assert.False(Main.TabControl1.Enabled)
            Dim pages = 0
            ' Counts one for each PrintPage event raised during the preview.
            Dim counter As Printing.PrintPageEventHandler = Sub() pages += 1
            AddHandler p.PrintDocument1.PrintPage, counter
            Dialogs.Answer()
            p.Buttonプレビュー.PerformClick()
            ' Removing the handler keeps this iteration's counter from also counting pages of
            ' later previews.
            RemoveHandler p.PrintDocument1.PrintPage, counter
            sheets.Add(pages)
            ' The first toolbar button of a standard PrintPreviewDialog is its print button. It
            ' must be disabled here.
            Assert.False(Dialogs.Previews.Single().Controls.OfType(Of ToolBar)().Single().Buttons(0).Enabled)
            ' Cancelling the print window must enable the main window's tab control and toolbar
            ' again.
            p.Buttonキャンセル.PerformClick()
            Assert.True(Main.TabControl1.Enabled)
            Assert.True(Main.ToolStrip1.Enabled)
        Next
        ' Page counts in the order of the tuples above: grade 2 region 1 gives 3, grade 3 region 1
        ' gives 5, grade 4 region 1 gives 5, and grade 4 region 3 gives 6.
        Assert.Equal({3, 5, 5, 6}, sheets.ToArray())
    End Sub

    <Fact>
    Public Sub PrintWindow_KeepsTheStoredDateOnlyChoice()
        ' Both globals are set before the window opens, so its load has to read them. DATEinsatu
        ' must still be 1 afterwards.
        DATEinsatuCHK = 1
        DATEinsatu = 1
        Dim p = OpenPrintWindow()
        Assert.True(p.Radio日付.Checked)
        Assert.Equal(1, DATEinsatu)
        p.Close()
    End Sub

    ' Grade 4 with 充填断熱 prints the wall row from the wall's column (2), not the ceiling's (1).
    <Fact>
    Public Sub Print_Grade4FilledInsulationPrintsTheWallColumn()
        Main.Radio地域区分１.Checked = True
        Main.Radio等級４.Checked = True
        PrintsColumn(2)
    End Sub

    <Fact>
    Public Sub GradeAndRegion_SetTheirValuesAndEnableTheOptions()
        Main.TabControl1.SelectedTab = Main.TabPage2
        Main.Radio地域区分１.Checked = True
        Main.Radio等級３.Checked = True
        ' Checking grade 3 sets Kimitu to 1 and leaves KabeSyurui at 0.
        Assert.Equal({3, 1, 0}, {Tokyu, Kimitu, KabeSyurui})
        Assert.True(Main.Group等級３.Enabled)
        Assert.False(Main.Group等級４.Enabled)
        Assert.False(Main.Radio気密住宅以外.Enabled)
        Assert.True(Main.Panel土間他.Visible)
        ' Region 5 is the first region in this test that enables Radio気密住宅以外.
        Main.Radio地域区分５.Checked = True
        Assert.Equal(5, Chiiki)
        Assert.True(Main.Radio気密住宅以外.Enabled)
        Main.Radio気密住宅以外.Checked = True
        Assert.Equal(2, Kimitu)

        Main.Radio等級４.Checked = True
        ' Grade 4 starts DannetuKoho at 1. Checking Radio外張断熱工法 below moves it to 2 and hides the
        ' ceiling and floor panels.
        Assert.Equal({4, 1}, {Tokyu, DannetuKoho})
        Assert.True(Main.Group等級４.Enabled)
        Assert.False(Main.Radio気密住宅以外.Enabled)
        Main.Radio外張断熱工法.Checked = True
        Assert.Equal(2, DannetuKoho)
        Assert.False(Main.Panel天井.Visible)
        Assert.False(Main.Panel床他.Visible)

        Main.Radio等級２.Checked = True
        ' Going back to grade 2 resets Kimitu and DannetuKoho to 0 and KabeSyurui to 1.
        Assert.Equal({2, 0, 0, 1}, {Tokyu, Kimitu, DannetuKoho, KabeSyurui})
        Assert.True(Main.Radio大壁造.Enabled)
        Main.Radio大壁造.Checked = True
        Assert.Equal(2, KabeSyurui)
        ' Region 1 disables Radio大壁造 even while it is checked.
        Main.Radio地域区分１.Checked = True
        Assert.False(Main.Radio大壁造.Enabled)
    End Sub

    <Fact>
    Public Sub PartChoices_SetTheClassOfEachPart()
        Main.Radio屋根４.Checked = True
        Main.Radio天井２.Checked = True
        Main.Radio壁６.Checked = True
        Main.Radio床外気３.Checked = True
        Main.Radio床他５.Checked = True
        Main.Radio土間外気２.Checked = True
        Main.Radio土間他４.Checked = True
        ' Each part's value is the number in the name of its checked radio button, for example
        ' Radio壁６ gives Kabe 6.
        Assert.Equal({4, 2, 6, 3, 5, 2, 4}, {Yane, Tenjo, Kabe, YukaGaiki, YukaSonota, DomaGaiki, DomaSonota})
    End Sub

    <Fact>
    Public Sub New_ClearsFieldsAndResetsTheChoices()
        Main.Text工事名称.Text = "工事"
        Main.Radio等級４.Checked = True
        Main.Radio屋根３.Checked = True
        ' Yes answers the confirmation that New asks before it clears the form.
        Dialogs.Answer(DialogResult.Yes)
        Main.ToolStrip新規.PerformClick()
        Assert.Equal("", Main.Text工事名称.Text)
        ' After New, Chiiki is 1, Tokyu is 2 and Yane is 1, whatever was chosen before.
        Assert.Equal({1, 2, 1}, {Chiiki, Tokyu, Yane})
        Assert.True(Main.Radio等級２.Checked)
    End Sub

    <Fact>
    Public Sub Save_IsRefusedInTrialState()
        Dialogs.Answer(DialogResult.OK)
        Main.ToolStrip保存.PerformClick()
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("保存できません"))
    End Sub

    <Fact>
    Public Sub SaveThenRead_BringsBackEveryFieldAndChoice()
        YukoKigenChk2 = True
        ' The file goes under a データ folder in the HOME environment folder. CreateDirectory returns
        ' the folder whether or not it existed.
        Dim path = Directory.CreateDirectory(Environment.GetEnvironmentVariable("HOME") & "/データ").FullName & "/試験.nkbn"
        Main.Text工事名称.Text = "温熱の家"
        Main.Text設計氏名.Text = "山田太郎"
        Main.Text設計事務所名２.Text = "二号"
        Main.Radio地域区分４.Checked = True
        Main.Radio等級４.Checked = True
        Main.Radio外張断熱工法.Checked = True
        Main.Radio壁５.Checked = True
        ' The pick is set before the click that shows the save dialog.
        Dialogs.Pick(Main.SaveFileDialog1, path)
        Main.ToolStrip保存.PerformClick()
        Assert.True(File.Exists(path))

        ' Calls FileSinki by name to clear the form first. Without it, the values checked below
        ' could still be left over from before the save.
        Dialogs.CallRoutine(Main, "FileSinki")
        Dialogs.Pick(Main.OpenFileDialog1, path)
        Main.ToolStrip読込.PerformClick()
        ' FileName holds only the bare name, not the folder.
        Assert.True(Main.TabControl1.Enabled And Main.ToolStrip1.Enabled) : Assert.Equal("試験.nkbn", FileName)
        Assert.Equal("温熱の家", Main.Text工事名称.Text)
        Assert.Equal("山田太郎", Main.Text設計氏名.Text)
        Assert.Equal("二号", Main.Text設計事務所名２.Text)
        Assert.Equal({4, 4, 2, 5}, {Chiiki, Tokyu, DannetuKoho, Kabe})
        Assert.True(Main.Radio外張断熱工法.Checked)
        Assert.True(Main.Radio壁５.Checked)
    End Sub

    ' A file saved and read back more than eleven folders deep: the whole folder is remembered and
    ' FileName is the bare name.
    <Fact>
    Public Sub SaveThenRead_MoreThanElevenFoldersDeep()
        YukoKigenChk2 = True
        ' The folder lies twelve levels below HOME.
        Dim folder = Directory.CreateDirectory(Environment.GetEnvironmentVariable("HOME") & "/1/2/3/4/5/6/7/8/9/10/11/12").FullName
        Dim shown As String = Nothing
        Dialogs.Pick(Main.SaveFileDialog1, folder & "/深い.nkbn")
        Main.ToolStrip保存.PerformClick()
        ' The callback records InitialDirectory when the open dialog is shown, so it captures the
        ' folder that the save left behind.
        Dialogs.Pick(Main.OpenFileDialog1, folder & "/深い.nkbn", Sub() shown = Main.OpenFileDialog1.InitialDirectory)
        Main.ToolStrip読込.PerformClick()
        ' Backslashes are turned into slashes so the paths compare on either separator style.
        Assert.Equal(folder, shown.Replace("\", "/"))
        Assert.Equal("深い.nkbn", FileName)
        Assert.Equal(folder, DATADRIVE.Replace("\", "/"))
    End Sub

    ' Grade 4, region 4: the door table prints the first line of the framed-door example and the label of row ロ.
    <Fact>
    Public Sub Print_Grade4Region4PrintsEveryDoorRow()
        Main.Radio地域区分４.Checked = True
        Main.Radio等級４.Checked = True
        Dim p = PreviewTables()
        Dim text = Dialogs.PrintedText(p.PrintDocument1)
        p.Close()
        Assert.Contains("単板２枚使用", text)
        Assert.Contains("ロ　扉が木製※", text)
    End Sub

    ' Grade 4, region 1: the value 2.08以下 of 窓、引戸 イ holds for the framed-door and door rows below it too, so
    ' of the rules from the category column to the right edge (156 of the table's 180 mm) only the
    ' two inside 窓又は引戸 cross the value column.
    <Fact>
    Public Sub Print_Grade4Region1ValueCellRunsDownToTheDoors()
        Main.Radio地域区分１.Checked = True
        Main.Radio等級４.Checked = True
        Dim p = PreviewTables()
        p.PrintDocument1.PrintController = New Printing.PreviewPrintController
        p.PrintDocument1.Print()
        ' Index 3 is the fourth preview page.
        Dim page = CType(CType(p.PrintDocument1.PrintController, Printing.PreviewPrintController).GetPreviewPageInfo()(3).Image, Bitmap)
        p.Close()
        ' the longest dark run of each row of pixels; the longest of all is a 180 mm rule
        Dim runs = Enumerable.Range(0, page.Height).Select(Function(y)
                                                               Dim best = 0, run = 0
                                                               For x = 0 To page.Width - 1
                                                                   run = If(page.GetPixel(x, y).GetBrightness() < 0.5, run + 1, 0)
                                                                   best = Math.Max(best, run)
                                                               Next
                                                               Return best
                                                           End Function).ToArray()
        ' The longest run on the page is taken as the full 180 mm width of the table.
        Dim full = runs.Max()
        ' A row counts as a rule when its run is within 0.02 of 156/180 (about 0.867) of that
        ' width. For example, with full = 1800 px, runs from 1524 to 1596 px qualify.
        Dim isRule = Function(y As Integer) Math.Abs(runs(y) / full - 156 / 180) < 0.02
        ' Only rows where a rule starts are counted, that is, a rule row whose row above is not
        ' one. A rule several pixels thick therefore counts once, and exactly two must be found.
        Assert.Equal(2, Enumerable.Range(1, page.Height - 1).Count(Function(y) isRule(y) AndAlso Not isRule(y - 1)))
    End Sub

    ' Grade 2, region 1: the ceiling sub-row prints the ceiling's column (1), which no other row uses.
    <Fact>
    Public Sub Print_Grade2Region1PrintsTheCeilingColumn()
        Main.Radio地域区分１.Checked = True
        ' Going through grade 3 first makes checking grade 2 a real change. A radio that is
        ' already checked raises no CheckedChanged event.
        Main.Radio等級３.Checked = True
        Main.Radio等級２.Checked = True
        PrintsColumn(1)
    End Sub

    <Fact>
    Public Sub Save_AfterCancelledDialogKeepsTheBaseName()
        FileName = "house.nkbn"
        YukoKigenChk2 = True
        ' The argument-less answer is set before the two clicks. Neither click may leave the
        ' extension on FileName or leave the main window disabled.
        Dialogs.Answer()
        Main.ToolStrip保存.PerformClick()
        Main.ToolStrip保存.PerformClick()
        Assert.Equal("house", FileName)
        Assert.True(Main.TabControl1.Enabled)
    End Sub

    ' Row 0 of the table (the required resistance of each part) for each branch of TokyuKubun2/3/4.
    <Theory>
    <InlineData("TokyuKubun2", 0, 1, "2.7,3.1,2.0,2.1,2.6,2.1,")>
    <InlineData("TokyuKubun2", 0, 3, "1.2,1.0,0.8,0.8,0.7,,")>
    <InlineData("TokyuKubun2", 0, 4, "0.8,0.7,0.6,0.6,0.5,,")>
    <InlineData("TokyuKubun2", 0, 6, "0.5,-,-,-,-,,")>
    <InlineData("TokyuKubun3", 1, 1, "4.3,2.4,3.7,2.4,2.1,0.6,")>
    <InlineData("TokyuKubun3", 1, 2, "1.7,0.9,1.8,1.0,0.1,-,")>
    <InlineData("TokyuKubun3", 1, 3, "1.2,0.9,1.8,1.0,0.1,-,")>
    <InlineData("TokyuKubun3", 1, 4, "1.2,0.8,1.0,0.5,-,-,")>
    <InlineData("TokyuKubun3", 1, 5, "1.2,0.5,0.7,0.3,-,-,")>
    <InlineData("TokyuKubun3", 1, 6, "1.2,-,-,-,-,-,")>
    <InlineData("TokyuKubun3", 2, 1, ",,,,,,")>
    <InlineData("TokyuKubun3", 2, 2, "2.8,1.8,3.2,1.8,1.4,0.3,")>
    <InlineData("TokyuKubun3", 2, 3, "1.8,1.8,3.2,1.8,1.4,0.3,")>
    <InlineData("TokyuKubun3", 2, 4, "1.8,1.2,1.6,0.9,-,-,")>
    <InlineData("TokyuKubun3", 2, 5, "1.8,0.7,1.1,0.5,-,-,")>
    <InlineData("TokyuKubun3", 2, 6, "1.8,-,-,-,-,-,")>
    <InlineData("TokyuKubun4", 1, 1, "6.6,5.7,3.3,5.2,3.3,3.5,1.2")>
    <InlineData("TokyuKubun4", 1, 2, "4.6,4.0,2.2,5.2,3.3,3.5,1.2")>
    <InlineData("TokyuKubun4", 1, 5, "4.6,4.0,2.2,3.3,2.2,1.7,0.5")>
    <InlineData("TokyuKubun4", 1, 6, "4.6,4.0,2.2,-,-,-,-")>
    <InlineData("TokyuKubun4", 2, 1, "5.7,2.9,3.8,-,3.5,1.2,")>
    <InlineData("TokyuKubun4", 2, 2, "4.0,1.7,3.8,-,3.5,1.2,")>
    <InlineData("TokyuKubun4", 2, 3, "4.0,1.7,2.5,-,1.7,0.5,")>
    <InlineData("TokyuKubun4", 2, 6, "4.0,1.7,-,-,-,-,")>
    Public Sub TokyuKubun_FillsTheTableOfTheRegionAndKind(routine As String, kind As Integer, region As Integer, row0 As String)
        ' Clears the table so that cells the routine does not set read as Nothing. String.Join
        ' writes those as empty, so a trailing comma means column 6 was left empty.
        Array.Clear(DannetuT, 0, DannetuT.Length)
        Chiiki = region
        ' Both globals get the same value because the test gives TokyuKubun3 and TokyuKubun4 the
        ' same kind number. Grade 3 works with Kimitu and grade 4 with DannetuKoho (see
        ' GradeAndRegion_SetTheirValuesAndEnableTheOptions).
        Kimitu = kind
        DannetuKoho = kind
        Dialogs.CallRoutine(Main, routine)
        Assert.Equal(row0, String.Join(",", Enumerable.Range(0, 7).Select(Function(c) DannetuT(0, c))))
    End Sub

    <Fact>
    Public Sub Designer_RegistersAndSelectsThenReenablesTheMainWindow()
        Dim store = KihonFolder & "/設計者.dat"
        ' Deleting the store makes the list empty. The registration below then cannot be refused
        ' as a duplicate.
        If File.Exists(store) Then File.Delete(store)
        Main.TabControl1.SelectedTab = Main.TabPage1
        ' With no store file, the designer window's load shows a warning, which this OK answers.
        Dialogs.Answer(DialogResult.OK)
        Main.Button設計者選択.PerformClick()
        Assert.False(Main.TabControl1.Enabled)
        Dim s = NetuChk5.My.MyProject.Forms.sekeisya
        s.Text氏名.Text = "山田"
        ' Yes confirms the registration and OK closes the message that follows it.
        Dialogs.Answer(DialogResult.Yes, DialogResult.OK)
        s.Button登録.PerformClick()
        ' Selecting copies the boxes to the main form and closes the designer window. Its
        ' FormClosing enables the tab control and toolbar again.
        s.Button選択.PerformClick()
        Assert.Equal("山田", Main.Text設計氏名.Text)
        Assert.True(Main.TabControl1.Enabled)
        Assert.True(Main.ToolStrip1.Enabled)
    End Sub

    <Fact>
    Public Sub Exit_AsksThenWritesSettingsThatTheNextStartReads()
        ' Answering No to the exit question must keep the window open.
        Dialogs.Answer(DialogResult.No)
        Main.Close()
        Assert.True(Main.Visible)
        ' Both values are set before the restart. The exit writes the settings file, and the next
        ' start must bring back Left 37 and take Pinsatu from slot 20.
        Main.Left = 37
        KankyoSettei(20) = "PDF"
        Restart()
        Assert.True(File.Exists(KihonFolder & "/性能環境設定.dat"))
        Assert.Equal(37, NetuChk5.My.MyProject.Forms.NetuMain.Left)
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
        Dim m = NetuChk5.My.MyProject.Forms.NetuMain
        Assert.Equal("項目1", m.Text工事名称.Text)
        Assert.Equal("項目11", m.Text設計氏名.Text)
        Assert.Equal("項目12", m.Text設計電話番号.Text)
        ' The start deletes the file once it has read it.
        Assert.False(File.Exists(templates & "/SeinoWORKCHK.DAT"))
    End Sub

End Class
