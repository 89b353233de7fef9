Imports System.IO
Imports RekkaChk5
Imports RekkaChk5.Module1

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Every test shares the form held in Main, and the assembly attribute above turns off parallel
''' runs because the tests change shared module fields such as YukoKigenChk2, RekkaTokyu, Pinsatu
''' and KankyoSettei.
''' </summary>
Public Class RekkaMainTests

    ''' <summary>
    ''' Main is taken once per test instance. After Restart the default instance can be a different
    ''' form, so tests that restart read My.MyProject.Forms.RekkaMain again instead of Main.
    ''' </summary>
    Private ReadOnly Main As RekkaMain

    Public Sub New()
        ' The start-up shows a notice, so an OK answer is set before Show and DoEvents lets the
        ' load finish before any test runs.
        Dialogs.Answer(DialogResult.OK)
        Main = RekkaChk5.My.MyProject.Forms.RekkaMain
        Main.Show()
        Application.DoEvents()
        ' Each test starts unlicensed. Tests that need saving or a print without the watermark set
        ' YukoKigenChk2 to True themselves.
        YukoKigenChk2 = False
    End Sub

    Private Function Grades() As RadioButton()
        Return {Main.Radio劣化軽減等級１, Main.Radio劣化軽減等級２, Main.Radio劣化軽減等級３}
    End Function

    ''' <summary>
    ''' Closing asks a question that is answered Yes, and the fresh start needs OK for its notice.
    ''' Each answer is set before the call that shows the box.
    ''' </summary>
    Private Sub Restart()
        Dialogs.Answer(DialogResult.Yes)
        Main.Close()
        Dialogs.Answer(DialogResult.OK)
        RekkaChk5.My.MyProject.Forms.RekkaMain.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>Opens the print window from the main form and chooses the PDF printer and its first tray.</summary>
    Private Function OpenPrintWindow() As insatu
        Dialogs.Answer(DialogResult.OK)
        Main.ToolStrip印刷.PerformClick()
        Dim p = RekkaChk5.My.MyProject.Forms.insatu
        ' IndexOf gives -1 when no printer is named exactly PDF, which leaves the printer box
        ' without a selection.
        p.Comboプリンター.SelectedIndex = p.Comboプリンター.Items.IndexOf("PDF")
        p.Combo給紙.SelectedIndex = 0
        Return p
    End Function

    <Fact>
    Public Sub Start_ShowsTrialNoticeThenMainWindow()
        Restart()
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("体験版"))
        Assert.False(YukoKigenChk2)
        Assert.True(Directory.Exists(KihonFolder))
        Assert.StartsWith("劣化Ｃｈｅｃｋ５", RekkaChk5.My.MyProject.Forms.RekkaMain.Text)
    End Sub

    <Fact>
    Public Sub New_ClearsFieldsAndSetsGrade1()
        Main.Text工事名称.Text = "工事"
        Main.Radio劣化軽減等級３.Checked = True
        Dialogs.Answer(DialogResult.Yes)
        Main.ToolStrip新規.PerformClick()
        Assert.Equal("", Main.Text工事名称.Text)
        Assert.Equal(1, RekkaTokyu)
        Assert.True(Main.Radio劣化軽減等級１.Checked)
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
        ' The save folder is HOME/物件, so this test depends on the HOME variable being set.
        Dim path = Directory.CreateDirectory(Environment.GetEnvironmentVariable("HOME") & "/物件").FullName & "/試験.rkbn"
        Dim boxes = {Main.Text工事名称, Main.Text工事場所, Main.Text提出年月日, Main.Text設計郵便番号, Main.Text設計住所１, Main.Text設計住所２,
                     Main.Text設計事務所登録, Main.Text設計事務所名１, Main.Text設計事務所名２, Main.Text設計資格, Main.Text設計氏名, Main.Text設計電話番号}
        For i = 0 To 11
            boxes(i).Text = "劣化" & i
        Next
        Main.Radio劣化軽減等級２.Checked = True
        Dialogs.Answer()
        Dialogs.Pick(Main.SaveFileDialog1, path)
        Main.ToolStrip保存.PerformClick()
        Assert.True(File.Exists(path))

        Dialogs.Answer(DialogResult.Yes)
        Main.ToolStrip新規.PerformClick()
        ' A broken file fails to read, and the next read still works.
        File.WriteAllText(path & ".bad", "壊")
        Main.OpenFileDialog1.FileName = path & ".bad"
        ' data_read is called directly so that its exception reaches the test. The toolbar read
        ' that follows must still restore every field from the good file.
        Assert.ThrowsAny(Of Exception)(Function() Dialogs.CallRoutine(Main, "data_read"))
        Dialogs.Answer()
        Dialogs.Pick(Main.OpenFileDialog1, path)
        Main.ToolStrip読込.PerformClick()
        For i = 0 To 11
            Assert.Equal("劣化" & i, boxes(i).Text)
        Next
        Assert.Equal(2, RekkaTokyu)
        Assert.True(Main.Radio劣化軽減等級２.Checked)
        Assert.True(Main.GroupBox3.Enabled AndAlso Main.ToolStrip1.Enabled)
        Assert.EndsWith("劣化0", Main.Text)
        ' A clean save and read leave no message texts behind.
        Assert.Empty(Dialogs.Texts)
    End Sub

    <Fact>
    Public Sub Read_MissingFileWarnsAndKeepsTheFields()
        Main.Text工事名称.Text = "残る"
        ' The path is turned into backslash form, so the missing file is looked up by its
        ' Windows-style path.
        Main.OpenFileDialog1.FileName = (KihonFolder & "\無い.rkbn").Replace("/", "\")
        Dialogs.Answer(DialogResult.OK)
        Dialogs.CallRoutine(Main, "data_read")
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("ファイルがありません"))
        Assert.Equal("残る", Main.Text工事名称.Text)
    End Sub

    <Fact>
    Public Sub Print_PreviewsThePagesOfEachGrade_WithPrintingBlocked()
        Dim sheets As New List(Of Integer)
        For Each grade In Grades()
            grade.Checked = True
            Dim p = OpenPrintWindow()
            Assert.False(Main.GroupBox3.Enabled)
            Dim pages = 0
            ' Each PrintPage raise adds one, so pages counts the sheets rendered. The handler is
            ' removed before the next grade so the counts stay separate.
            Dim counter As Printing.PrintPageEventHandler = Sub() pages += 1
            AddHandler p.PrintDocument1.PrintPage, counter
            Dialogs.Answer()
            p.Buttonプレビュー.PerformClick()
            RemoveHandler p.PrintDocument1.PrintPage, counter
            sheets.Add(pages)
            ' The test runs unlicensed, so the first button of the preview's toolbar, its print
            ' button, must be disabled.
            Assert.False(Dialogs.Previews.Single().Controls.OfType(Of ToolBar)().Single().Buttons(0).Enabled)
            p.Buttonキャンセル.PerformClick()
            Assert.True(Main.GroupBox3.Enabled)
            Assert.True(Main.ToolStrip1.Enabled)
        Next
        ' Grade 1 gives 2 sheets, and grades 2 and 3 give 5 each.
        Assert.Equal({2, 5, 5}, sheets.ToArray())
    End Sub

    <Fact>
    Public Sub Print_Grade2HeadsTheRoofSpaceVentilationSectionAsSuch()
        YukoKigenChk2 = True
        Main.Radio劣化軽減等級２.Checked = True
        Dim p = OpenPrintWindow()
        Dialogs.Answer()
        p.Buttonプレビュー.PerformClick()
        Dim text = Dialogs.PrintedText(p.PrintDocument1)
        p.Buttonキャンセル.PerformClick()
        Assert.Contains("ト．小屋裏換気の基準", text)
    End Sub

    <Fact>
    Public Sub Print_TrialWatermarkOnTheBodyPage_CoverUnderlinesTheDateAndTheSiteCentredLikeTheName()
        Main.Text提出年月日.Text = "令和6年4月1日"
        Main.Text工事場所.Text = "東京都新宿区"
        Dim silver As New List(Of Integer)
        Dim cover As Bitmap = Nothing
        For Each licensed In {False, True}
            YukoKigenChk2 = licensed
            Dim p = OpenPrintWindow()
            Dialogs.Answer()
            p.Buttonプレビュー.PerformClick()
            Dim preview As New Printing.PreviewPrintController
            p.PrintDocument1.PrintController = preview
            p.PrintDocument1.Print()
            Dim body = CType(preview.GetPreviewPageInfo()(1).Image, Bitmap)
            cover = CType(preview.GetPreviewPageInfo()(0).Image, Bitmap)
            ' Every other pixel of every other row is sampled, a quarter of the page, and only
            ' pixels exactly equal to Silver are counted.
            silver.Add(Enumerable.Range(0, body.Width * body.Height \ 4).Count(Function(i) body.GetPixel(i * 2 Mod body.Width, i * 2 \ body.Width * 2).ToArgb() = Color.Silver.ToArgb()))
            p.Close()
        Next
        ' The unlicensed count must exceed ten times the licensed count plus 100. For example, 20
        ' licensed pixels need more than 300 unlicensed ones.
        Assert.True(silver(0) > 10 * silver(1) + 100)
        ' Rows holding one unbroken dark run of 100 px or more: the title frame, the name's double
        ' underline and, below 40 % of the page, the underlines of the date and the site.
        Dim rows As New List(Of Tuple(Of Integer, Integer))
        For y = 0 To cover.Height - 1
            ' xs holds every dark pixel in the row, and the check below accepts the row only when
            ' they form one unbroken run.
            Dim xs = Enumerable.Range(0, cover.Width).Where(Function(x) cover.GetPixel(x, y).GetBrightness() < 0.5).ToList()
            If xs.Count >= 100 AndAlso xs.Last() - xs.First() + 1 = xs.Count Then rows.Add(Tuple.Create(y, (xs.First() + xs.Last()) \ 2))
        Next
        Assert.True(rows.Where(Function(r) r.Item1 > cover.Height * 0.4).Count() >= 6)
        ' Every run's midpoint must lie within 8 px of the first run's, so all lines share one
        ' centre axis.
        Assert.All(rows, Sub(r) Assert.InRange(r.Item2, rows(0).Item2 - 8, rows(0).Item2 + 8))
    End Sub

    <Fact>
    Public Sub PrintWindow_KeepsTheStoredDateOnlyChoice()
        ' Both values set to 1 mean date printing is on in date-only mode, and opening the window
        ' must keep that choice rather than reset it.
        DATEinsatuCHK = 1
        DATEinsatu = 1
        Dim p = OpenPrintWindow()
        Assert.True(p.Radio日付.Checked)
        Assert.Equal(1, DATEinsatu)
        p.Close()
    End Sub

    <Fact>
    Public Sub Designer_WarnsRegistersStepsSelectsAndDeletes()
        Dim store = KihonFolder & "/設計者.dat"
        If File.Exists(store) Then File.Delete(store)
        Dialogs.Answer(DialogResult.OK)
        Main.Button設計者選択.PerformClick()
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("設計者.dat"))
        Dim s = RekkaChk5.My.MyProject.Forms.sekeisya
        For Each name In {"山田", "鈴木"}
            s.Text氏名.Text = name
            ' Each registration is given Yes then OK, one answer for each box it shows.
            Dialogs.Answer(DialogResult.Yes, DialogResult.OK)
            s.Button登録.PerformClick()
        Next
        Assert.True(File.Exists(store))
        Assert.Equal("2 / 2", s.Label登録数.Text)
        ' After two registrations the form shows the second entry, and one step back shows the
        ' first.
        s.Button前頁.PerformClick()
        Assert.Equal("山田", s.Text氏名.Text)
        s.Button選択.PerformClick()
        Assert.Equal("山田", Main.Text設計氏名.Text)
        Assert.True(Main.GroupBox3.Enabled)

        Main.Button設計者選択.PerformClick()
        s = RekkaChk5.My.MyProject.Forms.sekeisya
        Dialogs.Answer(DialogResult.Yes, DialogResult.OK)
        ' Deletion uses the same Yes-then-OK pair, and the count label must then end in one.
        s.Button削除.PerformClick()
        Assert.EndsWith("/ 1", s.Label登録数.Text)
        s.Buttonキャンセル.PerformClick()
    End Sub

    <Fact>
    Public Sub Exit_AsksThenWritesSettingsThatTheNextStartReads_PrintWindowsChoiceIncluded()
        ' Answering No to the exit question cancels the close, so the form stays visible.
        Dialogs.Answer(DialogResult.No)
        Main.Close()
        Assert.True(Main.Visible)
        Main.Left = 37
        ' Pinsatu and slot 20 are cleared, so a PDF value after Restart can only come from the
        ' print window's choice written at exit and read back at start.
        Pinsatu = ""
        KankyoSettei(20) = ""
        OpenPrintWindow()
        Restart()
        Assert.True(File.Exists(KihonFolder & "/性能環境設定.dat"))
        Assert.Equal(37, RekkaChk5.My.MyProject.Forms.RekkaMain.Left)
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
        Dim m = RekkaChk5.My.MyProject.Forms.RekkaMain
        Assert.Equal("項目1", m.Text工事名称.Text)
        Assert.Equal("項目11", m.Text設計氏名.Text)
        Assert.Equal("項目12", m.Text設計電話番号.Text)
        Assert.False(File.Exists(templates & "/SeinoWORKCHK.DAT"))
    End Sub

    <Fact>
    Public Sub PrintWindow_TrayWhoseNameIsPartOfAnEarlierOneIsTheOneChosen()
        Dim p = OpenPrintWindow()
        p.給紙SUBList.Items.Clear()
        p.Combo給紙.Items.Clear()
        ' Tray 10 is listed before Tray 1, so a substring match on "Tray 1" would hit index 0.
        ' Choosing index 1 in the combo must select index 1 in the hidden list.
        For Each name In {"Tray 10", "Tray 1"}
            p.給紙SUBList.Items.Add(New Printing.PaperSource With {.SourceName = name})
            p.Combo給紙.Items.Add(name)
        Next
        p.Combo給紙.SelectedIndex = 1
        Assert.Equal(1, p.給紙SUBList.SelectedIndex)
        p.Close()
    End Sub

End Class
