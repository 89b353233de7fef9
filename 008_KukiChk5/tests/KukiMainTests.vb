Imports System.IO
Imports KukiChk5
Imports KukiChk5.Module1

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Tests run one at a time, as set by the assembly attribute above, because every test drives the
''' same default KukiMain instance and the module's public variables. xUnit builds a new instance of
''' this class for each test, so the constructor runs before each one.
''' </summary>
Public Class KukiMainTests

    ''' <summary>
    ''' After Restart this field still points at the closed form, so tests that restart read
    ''' KukiChk5.My.MyProject.Forms.KukiMain instead.
    ''' </summary>
    Private ReadOnly Main As KukiMain

    Public Sub New()
        ' The answer is queued before Show because loading the form raises a message box, the
        ' trial notice checked in the start test.
        Dialogs.Answer(DialogResult.OK)
        Main = KukiChk5.My.MyProject.Forms.KukiMain
        Main.Show()
        Application.DoEvents()
        ' Every test starts in trial state. Tests that need saving or the full printout set the
        ' flag to True themselves.
        YukoKigenChk2 = False
        ' FileSinki is called by name to reset all inputs, so values left by an earlier test on
        ' the shared form do not leak in.
        Dialogs.CallRoutine(Main, "FileSinki")
    End Sub

    Private Sub Restart()
        ' Yes answers the exit confirmation, so closing goes ahead and writes the settings file.
        ' OK answers the notice raised by the next start.
        Dialogs.Answer(DialogResult.Yes)
        Main.Close()
        Dialogs.Answer(DialogResult.OK)
        KukiChk5.My.MyProject.Forms.KukiMain.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Selects the airtight house with the given floor area. For example, "100" is read back as
    ''' YukaMenseki = 100.0 in the natural-ventilation test.
    ''' </summary>
    Private Sub Airtight(ByVal floor As String)
        Main.TabControl1.SelectedTab = Main.TabPage3
        Main.Radio気密住宅.Checked = True
        Main.Text気密住宅床面積.Text = floor
    End Sub

    <Fact>
    Public Sub Start_ShowsTrialNoticeThenTheFourTabs()
        ' The form is restarted so the start-up notice can be seen in Dialogs.Texts. It is
        ' compared with the current default instance, not Main.
        Restart()
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("体験版"))
        Assert.False(YukoKigenChk2)
        Assert.Equal({"概要", "ホルムアルデヒド対策", "住宅全体の換気", "局所換気"}, KukiChk5.My.MyProject.Forms.KukiMain.TabControl1.TabPages.Cast(Of TabPage).Select(Function(t) t.Text).ToArray())
    End Sub

    ''' <summary>
    ''' Enabling is chained. Ticking ロ enables the product group and 合板使用. The grade radios for 合板
    ''' stay disabled until 合板使用 is ticked, and the MDF grades stay disabled throughout. Grade 3
    ''' puts 4 in Gohan(2), and grade 2 puts 3.
    ''' </summary>
    <Fact>
    Public Sub Formaldehyde_RoEnablesProductsAndUseEnablesGradesThatSetGohan()
        Assert.False(Main.Group特定木質建材.Enabled)
        Main.Check内装材ロ.Checked = True
        Assert.True(Main.Group特定木質建材.Enabled)
        Assert.True(Main.Check合板使用.Enabled)
        Assert.False(Main.Radio合板３.Enabled)
        Main.Check合板使用.Checked = True
        Assert.True(Main.Radio合板３.Enabled)
        Assert.False(Main.RadioＭＤＦ３.Enabled)
        Main.Radio合板３.Checked = True
        Assert.Equal(4, Gohan(2))
        Main.Radio合板２.Checked = True
        Assert.Equal(3, Gohan(2))
        Main.Check内装材ロ.Checked = False
        Assert.False(Main.Check合板使用.Enabled)
    End Sub

    <Fact>
    Public Sub New_ClearsInputsAndMatchesGohanToTheCheckedGrade2()
        Main.Text工事名称.Text = "工事"
        Main.Radio単板３.Checked = True
        Main.Check台所換気１.Checked = True
        ' Yes answers the confirmation that New raises before it clears the form.
        Dialogs.Answer(DialogResult.Yes)
        Main.ToolStrip新規.PerformClick()
        Assert.Equal("", Main.Text工事名称.Text)
        Assert.True(Main.Radio単板１.Checked)
        ' After New, every Gohan entry is 2 and 単板１ is checked again. 台所換気２ is disabled because
        ' New unticks 台所換気１.
        Assert.All(Gohan, Sub(g) Assert.Equal(2, g))
        Assert.False(Main.Check台所換気２.Enabled)
    End Sub

    ''' <summary>
    ''' The codes follow the radios. Airtight gives KimituJutaku 1 and not airtight gives 0.
    ''' Mechanical gives KimituJutakuKanki 1 and other gives 2. Choosing exhaust disables the
    ''' supply-opening button and enables the ceiling height box.
    ''' </summary>
    <Fact>
    Public Sub WholeHouse_ChoicesSetTheirCodesAndEnableTheirInputs()
        Main.Radio気密住宅.Checked = True
        Assert.Equal(1, KimituJutaku)
        Assert.True(Main.Group気密住宅.Enabled)
        Assert.False(Main.Group気密住宅以外.Enabled)
        Assert.True(Main.Text気密住宅床面積.Enabled)
        Main.Radio気密住機械.Checked = True
        Assert.Equal(1, KimituJutakuKanki)
        Assert.False(Main.Group気密住自然.Enabled)
        Assert.True(Main.Group気密住機械.Enabled)
        Assert.True(Main.Button自然給排気開口面積計算.Enabled)
        Assert.False(Main.Text気密住機械排気天井高.Enabled)
        Main.Radio気密住機械排気.Checked = True
        Assert.Equal(1, KikaiKankiHosiki)
        Assert.False(Main.Button自然給排気開口面積計算.Enabled)
        Assert.True(Main.Text気密住機械排気天井高.Enabled)
        Main.Radio気密住機械排気隙間２.Checked = True
        Assert.Equal(1, KimituJutakuKankiSukima2)
        Main.Radio気密住その他.Checked = True
        Assert.Equal(2, KimituJutakuKanki)
        Assert.False(Main.Group気密住機械.Enabled)
        Main.Radio気密住宅以外.Checked = True
        Main.Radio気密住以外その他.Checked = True
        Assert.Equal(0, KimituJutaku)
        Assert.Equal(1, KimituJutakuGaiKanki)
        Assert.False(Main.Group気密住宅.Enabled)
        Assert.False(Main.Text気密住宅床面積.Enabled)
    End Sub

    ''' <summary>
    ''' With a floor of 100, the expected areas imply factors per square metre of 2, 4, 4 and 6. For
    ''' example, region 2 with gap class 2 gives 6 × 100 = 600.
    ''' </summary>
    <Theory>
    <InlineData(0, 0, "200")>
    <InlineData(0, 1, "400")>
    <InlineData(1, 0, "400")>
    <InlineData(1, 1, "600")>
    Public Sub NaturalCalculation_UsesTheUnitAreaOfRegionAndGapClass(ByVal region As Integer, ByVal gap As Integer, ByVal area As String)
        Airtight("100")
        Main.Radio気密住自然.Checked = True
        If region = 0 Then Main.Radio気密住自然地域１.Checked = True Else Main.Radio気密住自然地域２.Checked = True
        If gap = 0 Then Main.Radio気密住自然隙間１.Checked = True Else Main.Radio気密住自然隙間２.Checked = True
        Main.Button気密住自然隙間計算.PerformClick()
        Assert.Equal(area, Main.Label気密住自然隙間面積.Text)
        Assert.Equal(100.0, YukaMenseki)
        Assert.Equal(CDbl(area), YukoKaiko)
    End Sub

    <Fact>
    Public Sub SupplyFanCalculation_Gives3cm2PerSquareMetre()
        ' A floor of 120.5 times 3 gives 361.5. The label and YukoKaiko are both checked.
        Airtight("120.5")
        Main.Radio気密住機械.Checked = True
        Main.Radio気密住機械給機.Checked = True
        Main.Button自然給排気開口面積計算.PerformClick()
        Assert.Equal("361.5", Main.Label自然給排気開口面積.Text)
        Assert.Equal(361.5, YukoKaiko)
    End Sub

    <Theory>
    <InlineData(0, "75")>
    <InlineData(1, "100")>
    Public Sub ExhaustFanCalculation_GivesAirChangesTimesVolume(ByVal gap As Integer, ByVal flow As String)
        ' A floor of 100.3 with a ceiling of 2.5 gives 250.75, but the label is expected to read
        ' "250". The flows 75 and 100 equal 0.3 × 250 and 0.4 × 250 for gap classes 1 and 2.
        Airtight("100.3")
        Main.Radio気密住機械.Checked = True
        Main.Radio気密住機械排気.Checked = True
        If gap = 0 Then Main.Radio気密住機械排気隙間１.Checked = True Else Main.Radio気密住機械排気隙間２.Checked = True
        Main.Text気密住機械排気天井高.Text = "2.5"
        Main.Button気密住機械排気計算.PerformClick()
        Assert.Equal("250", Main.Label気密住機械排気住宅気積.Text)
        Assert.Equal(flow, Main.Label気密住機械排気換気量.Text)
        Assert.Equal(2.5, TenjoTakasa)
    End Sub

    <Fact>
    Public Sub LocalVentilation_EachFirstBoxEnablesItsOthers()
        ' Only the bath's own second and third boxes follow the first. The toilet boxes are not
        ' affected.
        Main.Check浴室換気１.Checked = True
        Assert.True(Main.Check浴室換気２.Enabled)
        Assert.True(Main.Check浴室換気３.Enabled)
        Assert.False(Main.Check便所換気２.Enabled)
        Main.Check浴室換気１.Checked = False
        Assert.False(Main.Check浴室換気３.Enabled)
    End Sub

    <Fact>
    Public Sub Save_IsRefusedInTrialState()
        Dialogs.Answer(DialogResult.OK)
        Main.ToolStrip保存.PerformClick()
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("保存できません"))
    End Sub

    <Fact>
    Public Sub SaveThenRead_BringsBackChoicesResultsAndTheirEnabling()
        ' Saving is only tested with the flag set. The file goes under HOME so the test does not
        ' depend on the user's documents folder.
        YukoKigenChk2 = True
        Dim path = Directory.CreateDirectory(Environment.GetEnvironmentVariable("HOME") & "/データ").FullName & "/試験.ukbn"
        Main.Text工事名称.Text = "空気の家"
        Main.Check内装材ロ.Checked = True
        Main.Check合板使用.Checked = True
        Main.Radio合板３.Checked = True
        Main.Check台所換気１.Checked = True
        Main.Check台所換気２.Checked = True
        Airtight("100")
        Main.Radio気密住機械.Checked = True
        Main.Radio気密住機械排気.Checked = True
        Main.Radio気密住機械排気隙間２.Checked = True
        Main.Text気密住機械排気天井高.Text = "2.5"
        Main.Button気密住機械排気計算.PerformClick()
        ' Pick preloads the save dialog's result, so the save writes straight to this path.
        Dialogs.Pick(Main.SaveFileDialog1, path)
        Main.ToolStrip保存.PerformClick()
        Assert.True(File.Exists(path))

        ' Fields are reset before reading, so every checked value must come from the file. The
        ' enabling of grades, kitchen boxes and the airtight group must be restored as well.
        Dialogs.CallRoutine(Main, "FileSinki")
        Dialogs.Pick(Main.OpenFileDialog1, path)
        Main.ToolStrip読込.PerformClick()
        Assert.True(Main.TabControl1.Enabled And Main.ToolStrip1.Enabled) : Assert.Equal("試験.ukbn", FileName)
        Assert.Equal("空気の家", Main.Text工事名称.Text)
        Assert.True(Main.Radio合板３.Checked AndAlso Main.Radio合板３.Enabled)
        Assert.Equal(4, Gohan(2))
        Assert.True(Main.Check台所換気２.Checked AndAlso Main.Check台所換気２.Enabled)
        Assert.True(Main.Group気密住宅.Enabled)
        Assert.True(Main.Radio気密住機械排気隙間２.Checked)
        Assert.True(Main.Text気密住機械排気天井高.Enabled)
        ' The exhaust result, 250 × 0.4 = 100, is read back from the file, not recalculated.
        Assert.Equal("100", Main.Label気密住機械排気換気量.Text)
    End Sub

    <Fact>
    Public Sub Print_PreviewsCoverAndBothPages_WithPrintingBlocked()
        Main.Check内装材ロ.Checked = True
        Main.Check集成材使用.Checked = True
        Dialogs.Answer()
        Main.ToolStrip印刷.PerformClick()
        ' The main form's tabs stay disabled while the print window is open. Cancelling that
        ' window enables them again.
        Assert.False(Main.TabControl1.Enabled)
        Dim p = KukiChk5.My.MyProject.Forms.insatu
        p.Comboプリンター.SelectedIndex = p.Comboプリンター.Items.IndexOf("PDF")
        p.Combo給紙.SelectedIndex = 0
        Dim pages = 0
        ' The counter counts PrintPage events during the preview: one for the cover and two for
        ' the pages. It is removed afterwards so later previews do not add to the count.
        Dim counter As Printing.PrintPageEventHandler = Sub() pages += 1
        AddHandler p.PrintDocument1.PrintPage, counter
        Dialogs.Answer()
        p.Buttonプレビュー.PerformClick()
        RemoveHandler p.PrintDocument1.PrintPage, counter
        Assert.Equal(3, pages)
        ' In trial state the preview's first toolbar button, the print button, is expected to be
        ' disabled.
        Assert.False(Dialogs.Previews.Single().Controls.OfType(Of ToolBar)().Single().Buttons(0).Enabled)
        p.Buttonキャンセル.PerformClick()
        Assert.True(Main.TabControl1.Enabled)
        Assert.True(Main.ToolStrip1.Enabled)
    End Sub

    ' Only the categories イ and ハ ticked, no specific wood product: the interior-material table prints their rows.
    <Fact>
    Public Sub Print_InteriorTablePrintsTickedCategoriesWithoutProducts()
        Main.Check内装材イ.Checked = True
        Main.Check内装材ハ.Checked = True
        Dialogs.Answer()
        Main.ToolStrip印刷.PerformClick()
        Dim p = KukiChk5.My.MyProject.Forms.insatu
        p.Comboプリンター.SelectedIndex = p.Comboプリンター.Items.IndexOf("PDF")
        p.Combo給紙.SelectedIndex = 0
        Dialogs.Answer()
        p.Buttonプレビュー.PerformClick()
        ' PrintedText collects the strings drawn on the document, so rows can be checked without
        ' looking at page images.
        Dim text = Dialogs.PrintedText(p.PrintDocument1)
        p.Buttonキャンセル.PerformClick()
        Assert.Contains("イ．製材等", text)
        Assert.Contains("ハ．その他の建材", text)
    End Sub

    <Fact>
    Public Sub PrintWindow_KeepsTheStoredDateOnlyChoice()
        ' Both date settings are set before the print window opens. The window must show the
        ' date-only radio and leave DATEinsatu unchanged.
        DATEinsatuCHK = 1
        DATEinsatu = 1
        Dialogs.Answer()
        Main.ToolStrip印刷.PerformClick()
        Dim p = KukiChk5.My.MyProject.Forms.insatu
        Assert.True(p.Radio日付.Checked)
        Assert.Equal(1, DATEinsatu)
        p.Close()
    End Sub

    <Fact>
    Public Sub Designer_WarnsRegistersAndSelects()
        ' The store file is removed first, so the designer window shows its missing-file warning.
        ' The warning text names the file.
        Dim store = KihonFolder & "/設計者.dat"
        If File.Exists(store) Then File.Delete(store)
        Dialogs.Answer(DialogResult.OK)
        Main.Button設計者選択.PerformClick()
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("設計者.dat"))
        Assert.False(Main.TabControl1.Enabled)
        Dim s = KukiChk5.My.MyProject.Forms.sekeisya
        s.Text氏名.Text = "山田"
        ' Yes confirms adding the entry and OK closes the notice that follows. A row with only a
        ' name filled in is not empty, so it is stored.
        Dialogs.Answer(DialogResult.Yes, DialogResult.OK)
        s.Button登録.PerformClick()
        Assert.True(File.Exists(store))
        ' Select copies the fields to the main form and closes the window. Closing enables the
        ' main form's tabs and toolbar again.
        s.Button選択.PerformClick()
        Assert.Equal("山田", Main.Text設計氏名.Text)
        Assert.True(Main.TabControl1.Enabled)
        Assert.True(Main.ToolStrip1.Enabled)
    End Sub

    <Fact>
    Public Sub Exit_AsksThenWritesSettingsThatTheNextStartReads()
        ' Answering No cancels the close, so the form stays visible and no settings are written.
        Dialogs.Answer(DialogResult.No)
        Main.Close()
        Assert.True(Main.Visible)
        ' The position is saved only by the confirmed close inside Restart. The next start is
        ' expected to read it back.
        Main.Left = 37
        Restart()
        Assert.True(File.Exists(KihonFolder & "/性能環境設定.dat"))
        Assert.Equal(37, KukiChk5.My.MyProject.Forms.KukiMain.Left)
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
        Dim m = KukiChk5.My.MyProject.Forms.KukiMain
        Assert.Equal("項目1", m.Text工事名称.Text)
        Assert.Equal("項目12", m.Text設計電話番号.Text)
        Assert.False(File.Exists(templates & "/SeinoWORKCHK.DAT"))
    End Sub

    <Fact>
    Public Sub Print_NaturalVentilationStandardsPrintTheirFirstPoint()
        ' With the flag set, the printout is expected to include the first point of the
        ' natural-ventilation standards.
        YukoKigenChk2 = True
        Dialogs.Answer()
        Main.ToolStrip印刷.PerformClick()
        Dim p = KukiChk5.My.MyProject.Forms.insatu
        p.Comboプリンター.SelectedIndex = p.Comboプリンター.Items.IndexOf("PDF")
        p.Combo給紙.SelectedIndex = 0
        Dialogs.Answer()
        p.Buttonプレビュー.PerformClick()
        Dim text = Dialogs.PrintedText(p.PrintDocument1)
        p.Buttonキャンセル.PerformClick()
        Assert.Contains("・空気の温度差を利用して換気を行う", text)
    End Sub

End Class
