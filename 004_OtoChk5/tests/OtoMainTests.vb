Imports System.Drawing.Printing
Imports System.IO
Imports OtoChk5
Imports OtoChk5.Module1

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the real main window through xUnit facts that cover the trial limits, saving and reading,
''' the four side grades, printing and the designer list. The constructor shows the default OtoMain
''' instance and sets YukoKigenChk2 to False, so each fact starts in the trial state unless it sets
''' the flag itself. Module-level variables, default form instances and files under KihonFolder
''' carry over from one fact to the next, so parallel runs are turned off and facts delete the files
''' they depend on. Dialogs.Answer is called before each action that raises a message, and
''' Dialogs.Texts is checked afterwards.
''' </summary>
Public Class OtoMainTests

    ''' <summary>
    ''' Holds the instance shown at construction, so after Restart it no longer refers to the open
    ''' window.
    ''' </summary>
    Private ReadOnly Main As OtoMain

    Public Sub New()
        Dialogs.Answer(DialogResult.OK)
        Main = OtoChk5.My.MyProject.Forms.OtoMain
        Main.Show()
        Application.DoEvents()
        YukoKigenChk2 = False
        ' A print window left open by an earlier fact is closed so PrintWindow starts from a fresh
        ' one.
        If InsatuFormChk Then OtoChk5.My.MyProject.Forms.insatu.Close()
    End Sub

    Private Sub Restart()
        Dialogs.Answer(DialogResult.Yes)
        ' Yes confirms the exit question, and OK clears the trial notice that the next start
        ' shows.
        Main.Close()
        Dialogs.Answer(DialogResult.OK)
        ' Once the old form is disposed, the default instance is a new form, so facts that restart
        ' read it again through My.Forms instead of Main.
        OtoChk5.My.MyProject.Forms.OtoMain.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>Opens the print window with the PDF printer and its first tray chosen.</summary>
    Private Function PrintWindow() As insatu
        Dialogs.Answer(DialogResult.OK)
        Main.ToolStrip印刷.PerformClick()
        Dim p = OtoChk5.My.MyProject.Forms.insatu
        ' Choosing a printer and a tray first lets the preview get past both printer checks that
        ' PrintWindow_RefusesWithoutPrinterOrContent expects.
        p.Comboプリンター.SelectedIndex = p.Comboプリンター.Items.IndexOf("PDF")
        p.Combo給紙.SelectedIndex = 0
        Return p
    End Function

    ''' <summary>Previews, then draws the pages again the way the preview set them up; gives each page as PNG bytes.</summary>
    Private Function Pages(ByVal p As insatu) As List(Of Byte())
        ' With the date left off, the same settings give the same bytes, so pages can be compared.
        p.Check日付印刷.Checked = False
        Dialogs.Answer()
        p.Buttonプレビュー.PerformClick()
        ' Printing through a PreviewPrintController keeps the rendered pages, which
        ' GetPreviewPageInfo then returns in order.
        p.PrintDocument1.PrintController = New PreviewPrintController
        p.PrintDocument1.Print()
        Dim list As New List(Of Byte())
        For Each page In CType(p.PrintDocument1.PrintController, PreviewPrintController).GetPreviewPageInfo()
            Using m As New MemoryStream
                page.Image.Save(m, Imaging.ImageFormat.Png)
                list.Add(m.ToArray())
            End Using
        Next
        Return list
    End Function

    <Fact>
    Public Sub Start_ShowsTrialNoticeThenMainWindowWithTheFourSides()
        Restart()
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("体験版"))
        Assert.False(YukoKigenChk2)
        Dim m = OtoChk5.My.MyProject.Forms.OtoMain
        Assert.True(m.Visible)
        Assert.True(m.Radio東開口１.Checked And m.Radio南開口１.Checked And m.Radio西開口１.Checked And m.Radio北開口１.Checked)
        Assert.True(Directory.Exists(KihonFolder))
    End Sub

    <Fact>
    Public Sub New_ClearsFieldsAndSetsTheFourSidesTo1()
        Main.Text工事名称.Text = "工事"
        Main.Radio南開口３.Checked = True
        Dialogs.Answer(DialogResult.Yes)
        Main.ToolStrip新規.PerformClick()
        Assert.Equal("", Main.Text工事名称.Text)
        Assert.Equal(1, MinamiTokyu)
        Assert.True(Main.Radio南開口１.Checked)
    End Sub

    <Fact>
    Public Sub Save_IsRefusedInTrialState()
        Dialogs.Answer(DialogResult.OK)
        Main.ToolStrip保存.PerformClick()
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("保存できません"))
    End Sub

    <Fact>
    Public Sub SaveThenRead_BringsBackTheTextAndTheFourGrades()
        YukoKigenChk2 = True
        ' Saving is allowed here only because the licence flag was just set to True.
        Dim path = Directory.CreateDirectory(Environment.GetEnvironmentVariable("HOME") & "/物件").FullName & "/試験.okbn"
        Main.Text工事名称.Text = "音の家"
        Main.Text設計氏名.Text = "山田太郎"
        Main.Text設計事務所名２.Text = "二号"
        Main.Radio東開口３.Checked = True
        Main.Radio南開口２.Checked = True
        Main.Radio北開口３.Checked = True
        Dialogs.Answer()
        Dialogs.Pick(Main.SaveFileDialog1, path)
        Main.ToolStrip保存.PerformClick()
        Assert.True(File.Exists(path))

        Dialogs.Answer(DialogResult.Yes)
        Main.ToolStrip新規.PerformClick()
        Dialogs.Answer()
        Dialogs.Pick(Main.OpenFileDialog1, path)
        Main.ToolStrip読込.PerformClick()
        Assert.Equal("音の家", Main.Text工事名称.Text)
        Assert.Equal("山田太郎", Main.Text設計氏名.Text)
        Assert.Equal("二号", Main.Text設計事務所名２.Text)
        ' West was never changed, so it reads back as 1. The other three sides keep 3, 2 and 3.
        Assert.Equal({3, 2, 1, 3}, {HigasiTokyu, MinamiTokyu, NisiTokyu, KitaTokyu})
        Assert.True(Main.Radio東開口３.Checked And Main.Radio南開口２.Checked And Main.Radio西開口１.Checked)
        Assert.True(Main.GroupBox3.Enabled AndAlso Main.ToolStrip1.Enabled)
        Assert.EndsWith("音の家", Main.Text)
        Assert.Empty(Dialogs.Texts)
    End Sub

    <Fact>
    Public Sub Save_AfterCancelledDialogKeepsTheBaseName()
        ' Dialogs.Pick is never called, so both save dialogs are left unanswered. The fact expects
        ' the extension to be dropped from FileName and the window to be enabled again.
        FileName = "house.okbn"
        YukoKigenChk2 = True
        Dialogs.Answer()
        Main.ToolStrip保存.PerformClick()
        Main.ToolStrip保存.PerformClick()
        Assert.Equal("house", FileName)
        Assert.True(Main.GroupBox3.Enabled)
    End Sub

    <Fact>
    Public Sub Save_IntoADeepFolderWritesTheFile_AndReadOfAVanishedFileStops()
        YukoKigenChk2 = True
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Templates))
        Dim path = Directory.CreateDirectory(Environment.GetEnvironmentVariable("HOME") & "/1/2/3/4/5/6/7/8/9/10/11/12").FullName & "/深い.okbn"
        Dialogs.Answer()
        Dialogs.Pick(Main.SaveFileDialog1, path)
        Main.ToolStrip保存.PerformClick()
        Assert.True(File.Exists(path))

        ' Removing the file after saving makes data_read meet a path that no longer exists.
        File.Delete(path)
        Main.OpenFileDialog1.FileName = path
        Dialogs.Answer()
        Dialogs.CallRoutine(Main, "data_read")
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("ファイルがありません"))
        Assert.False(File.Exists(path))
    End Sub

    <Fact>
    Public Sub SideRadios_SetTheirGrade_AndPrintTakesTheLowestAsOverall()
        Main.Radio東開口３.Checked = True
        Main.Radio南開口２.Checked = True
        Main.Radio西開口３.Checked = True
        Main.Radio北開口３.Checked = True
        Assert.Equal({3, 2, 3, 3}, {HigasiTokyu, MinamiTokyu, NisiTokyu, KitaTokyu})
        Main.Text工事名称.Text = "印刷の家"
        PrintWindow().Close()
        ' The sides are 3, 2, 3 and 3, so the lowest, 2, becomes ZentaiTokyu.
        Assert.Equal(2, ZentaiTokyu)
        Assert.EndsWith("印刷の家", Main.Text)
    End Sub

    <Fact>
    Public Sub Print_PreviewsCoverAndGradesPage_WithPrintingBlockedAndWatermark()
        Main.Radio西開口２.Checked = True
        Dim p = PrintWindow()
        ' GroupBox3 stays disabled while the print window is open.
        Assert.False(Main.GroupBox3.Enabled)
        Dim trial = Pages(p)
        Assert.Equal(2, trial.Count)
        ' The first toolbar button of the preview, its print button, stays disabled in the trial
        ' state.
        Assert.False(Dialogs.Previews.Single().Controls.OfType(Of ToolBar)().Single().Buttons(0).Enabled)

        YukoKigenChk2 = True
        Dim licensed = Pages(p)
        ' Turning on the licence changes only the grades page, which is the second page. The cover
        ' stays byte for byte the same.
        Assert.NotEqual(trial(1), licensed(1))
        Assert.Equal(trial(0), licensed(0))
        Main.Radio西開口３.Checked = True
        ' Changing a side grade must change the grades page too.
        Assert.NotEqual(licensed(1), Pages(p)(1))

        p.Buttonキャンセル.PerformClick()
        Assert.True(Main.GroupBox3.Enabled)
        Assert.True(Main.ToolStrip1.Enabled)
    End Sub

    <Fact>
    Public Sub PrintWindow_RefusesWithoutPrinterOrContent_AndKeepsItsSettings()
        ' An empty Pinsatu and no chosen printer each give their own warning when preview is
        ' pressed.
        Pinsatu = ""
        Dialogs.Answer()
        Main.ToolStrip印刷.PerformClick()
        Dim p = OtoChk5.My.MyProject.Forms.insatu
        p.Buttonプレビュー.PerformClick()
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("プリンターが設定されていません"))
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("プリンターが選択されていません"))
        p.Comboプリンター.SelectedIndex = p.Comboプリンター.Items.IndexOf("PDF")
        p.Combo給紙.SelectedIndex = 0
        p.Check表紙.Checked = False
        p.Check音環境.Checked = False
        p.Buttonプレビュー.PerformClick()
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("印刷する項目が、選択されていません"))
        p.Check音環境.Checked = True
        Assert.Equal(1, Pages(p).Count)

        p.Check日付印刷.Checked = True
        p.Radio日付.Checked = True
        p.Radio明朝.Checked = True
        Dim tray = p.Combo給紙.Text
        p.Buttonキャンセル.PerformClick()
        ' Cancel still stores the chosen printer, date, font and tray in KankyoSettei, and the
        ' next print window reads them back.
        Assert.Equal({"PDF", "1", "1", tray, "ＭＳ 明朝"}, {KankyoSettei(20), KankyoSettei(21), KankyoSettei(22), KankyoSettei(24), KankyoSettei(25)})

        Dialogs.Answer()
        Main.ToolStrip印刷.PerformClick()
        p = OtoChk5.My.MyProject.Forms.insatu
        Assert.Equal("PDF", p.Comboプリンター.Text)
        Assert.Equal(tray, p.Combo給紙.Text)
        Assert.True(p.Radio日付.Checked And p.Radio明朝.Checked)
        p.Close()
    End Sub

    <Fact>
    Public Sub Designer_WarnsRegistersStepsSelectsAndDeletes()
        Dim store = KihonFolder & "/設計者.dat"
        ' Deleting the store makes sekeisya_Load show its missing-file warning, and it makes the
        ' list start empty.
        If File.Exists(store) Then File.Delete(store)
        Dialogs.Answer(DialogResult.OK)
        Main.Button設計者選択.PerformClick()
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("設計者.dat"))
        Dim s = OtoChk5.My.MyProject.Forms.sekeisya
        For Each name In {"山田", "鈴木"}
            s.Text氏名.Text = name
            ' Yes confirms the entry and OK closes the "登録されました" notice. The second name becomes
            ' entry 2, so the label reads "2 / 2".
            Dialogs.Answer(DialogResult.Yes, DialogResult.OK)
            s.Button登録.PerformClick()
        Next
        Assert.Equal("2 / 2", s.Label登録数.Text)
        ' From entry 2, the previous button moves to entry 1, "山田". Button選択 then copies its nine
        ' fields to the main form and closes the dialog.
        s.Button前頁.PerformClick()
        s.Button選択.PerformClick()
        Assert.Equal("山田", Main.Text設計氏名.Text)
        ' sekeisya_FormClosing is what enables GroupBox3 again.
        Assert.True(Main.GroupBox3.Enabled)

        Main.Button設計者選択.PerformClick()
        ' All nine main fields now equal entry 1, so Load finds it and shows "1 / 2". Deleting it
        ' leaves "1 / 1".
        s = OtoChk5.My.MyProject.Forms.sekeisya
        Dialogs.Answer(DialogResult.Yes, DialogResult.OK)
        s.Button削除.PerformClick()
        Assert.EndsWith("/ 1", s.Label登録数.Text)
        s.Buttonキャンセル.PerformClick()
    End Sub

    <Fact>
    Public Sub Exit_AsksThenWritesSettingsThatTheNextStartReads()
        ' Answering No to the exit question keeps the window open.
        Dialogs.Answer(DialogResult.No)
        Main.Close()
        Assert.True(Main.Visible)
        ' The new Left is written when the program exits and read back on the next start.
        Main.Left = 37
        Restart()
        Assert.True(File.Exists(KihonFolder & "/性能環境設定.dat"))
        Assert.Equal(37, OtoChk5.My.MyProject.Forms.OtoMain.Left)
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
        Dim m = OtoChk5.My.MyProject.Forms.OtoMain
        Assert.Equal("項目1", m.Text工事名称.Text)
        Assert.Equal("項目11", m.Text設計氏名.Text)
        Assert.Equal("項目12", m.Text設計電話番号.Text)
        Assert.False(File.Exists(templates & "/SeinoWORKCHK.DAT"))
    End Sub

End Class
