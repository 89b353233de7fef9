Imports HikariChk5

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Every test drives the one default HikariMain from My.MyProject.Forms and the shared Module1
''' state. xUnit builds a new instance of this class for each test, so the field below resets that
''' state through Fresh before each test.
''' </summary>
Public Class HikariMainTests

    ''' <summary>
    ''' The initializer runs once per test, so each test starts from an empty, newly created
    ''' document.
    ''' </summary>
    Private ReadOnly main As HikariMain = Fresh()

    ' 体験版の確認の後ろで開いた主画面を、表も空にして新規作成した状態で返す
    Private Shared Function Fresh() As HikariMain
        Dim f = HikariChk5.My.MyProject.Forms.HikariMain
        ' The form is shown only the first time, answering OK to the trial notice it raises. Later
        ' calls reuse the open form.
        If Not f.Visible Then
            Dialogs.Answer(DialogResult.OK)
            f.Show()
            Application.DoEvents()
        End If
        ' False keeps trial mode, in which saving is refused. A test that needs to save sets it to
        ' True itself.
        Module1.YukoKigenChk2 = False
        ' Both tables are cleared so that rows left by an earlier test cannot reappear after the
        ' new-document click.
        Array.Clear(Module1.Yuka, 0, Module1.Yuka.Length)
        Array.Clear(Module1.Mado, 0, Module1.Mado.Length)
        ' The new-document click asks for confirmation, and Yes is set before it.
        Dialogs.Answer(DialogResult.Yes)
        f.ToolStrip新規.PerformClick()
        Return f
    End Function

    ''' <summary>
    ''' The floor is chosen by IndexOf. An unknown or empty kai gives -1 and leaves no floor
    ''' selected, which the refused-input test relies on.
    ''' </summary>
    Private Sub AddRoom(name As String, d1 As String, d2 As String, kai As String)
        main.TabControl1.SelectedTab = main.TabPage2
        main.Combo面積居室名.Text = name : main.Text部屋寸法１.Text = d1 : main.Text部屋寸法２.Text = d2 : main.Combo階数.SelectedIndex = main.Combo階数.Items.IndexOf(kai)
        Dialogs.Answer(DialogResult.Yes, DialogResult.OK)
        main.Button床面積追加.PerformClick()
    End Sub

    ''' <summary>
    ''' The room name is always 居間, and the direction is matched by IndexOf the same way as the
    ''' floor in AddRoom.
    ''' </summary>
    Private Sub AddWindow(dir As String, w As String, h As String, n As String)
        main.TabControl1.SelectedTab = main.TabPage3
        main.Combo窓位置.SelectedIndex = main.Combo窓位置.Items.IndexOf(dir) : main.Text窓寸法１.Text = w : main.Text窓寸法２.Text = h : main.Text窓箇所.Text = n : main.Combo窓居室名.Text = "居間"
        Dialogs.Answer(DialogResult.Yes, DialogResult.OK)
        main.Button窓面積追加.PerformClick()
    End Sub

    <Fact>
    Public Sub Start_ShowsTrialNoticeThenThreeTabs()
        ' A separate HikariMain instance is used here so the trial notice is seen on a fresh
        ' start. It is disposed so it does not outlive the test.
        Dim f As New HikariMain
        Dialogs.Answer(DialogResult.OK)
        f.Show()
        Application.DoEvents()
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("体験版"))
        Assert.False(Module1.YukoKigenChk2)
        Assert.Equal({"概要", "居室の床面積", "開口部の面積"}, f.TabControl1.TabPages.Cast(Of TabPage)().Select(Function(p) p.Text).ToArray())
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Floor_AddPageUpdateDelete()
        AddRoom("和室", "3.64", "2.73", "１階")
        AddRoom("洋間", "2", "3", "２階")
        ' 3.64 × 2.73 = 9.9372 is cut to 9.93, and adding 2 × 3 = 6 gives 15.93.
        Assert.Equal(15.93, Module1.YukaMenseki, 6)
        Assert.Equal("2 / 2", main.Label登録数.Text)
        main.Button床面積前.PerformClick()
        Assert.Equal("和室", main.Combo面積居室名.Text)
        ' Moving 和室 to the second floor leaves no first-floor row and two second-floor rows.
        main.Combo階数.Text = "２階"
        Dialogs.Answer(DialogResult.Yes)
        main.Button床面積更新.PerformClick()
        Assert.Equal(0, Module1.Yuka1Count)
        Assert.Equal(2, Module1.Yuka2Count)
        ' One Yes answer is set for each of the two deletes.
        Dialogs.Answer(DialogResult.Yes, DialogResult.Yes)
        main.Button床面積削除.PerformClick()
        Assert.Equal("1 / 1", main.Label登録数.Text)
        main.Button床面積削除.PerformClick()
        Assert.Equal("0 / 0", main.Label登録数.Text)
        Assert.Equal(0, Module1.Yuka2Count)
    End Sub

    <Fact>
    Public Sub Floor_AreaIsCutToTwoDecimals_BadInputRefused_TotalMode()
        AddRoom("和室", "3.64", "2.73", "１階")
        ' Cutting gives 9.93, while rounding 9.9372 would give 9.94.
        Assert.Equal("9.93", main.Label床面積.Text)
        AddRoom("洋間", "2", "3", "")
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("左記階数以外"))
        ' A zero dimension is refused like an empty floor, so only the first room is stored.
        AddRoom("洋間", "2", "0", "２階")
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("寸法が、入力されていません"))
        Assert.Equal(1, Module1.YukaCount)
        ' In total mode the per-room group is disabled, and the total box starts empty.
        main.Radio合計面積.Checked = True
        Assert.False(main.Group部屋毎面積.Enabled)
        Assert.True(main.Group合計床面積.Enabled)
        Assert.Equal("", main.Label床面積合計.Text)
    End Sub

    <Fact>
    Public Sub Windows_AddPageUpdateDelete()
        AddWindow("東側", "1", "2", "1")
        AddWindow("南側", "1", "1", "1")
        AddWindow("西側", "1", "1", "1")
        ' The window areas are 1 × 2 + 1 × 1 + 1 × 1 = 4.00.
        Assert.Equal("4.00", main.Label窓合計面積.Text)
        main.Button窓面積前.PerformClick()
        Assert.Equal("南側", main.Combo窓位置.Text)
        main.Combo窓位置.Text = "北側"
        Dialogs.Answer(DialogResult.Yes)
        main.Button窓面積更新.PerformClick()
        Assert.Equal(1, Module1.KitaMadoCount)
        Assert.Equal(0, Module1.MinamiMadoCount)
        Dialogs.Answer(DialogResult.Yes, DialogResult.Yes)
        ' After the two deletes only 西側 is left, so west holds 100 percent of the window area.
        main.Button窓面積削除.PerformClick()
        main.Button窓面積削除.PerformClick()
        Assert.Equal("1 / 1", main.Label窓登録数.Text)
        Assert.Equal("西側", main.Combo窓位置.Text)
        Assert.Equal("100", main.Label窓西割合.Text)
    End Sub

    <Fact>
    Public Sub DeletingTheLastRowShowsTheOneBefore_UpdateShowsTheNewArea_NoWindowToDelete()
        main.TabControl1.SelectedTab = main.TabPage3
        Dialogs.Answer(DialogResult.Yes)
        ' Deleting with no window rows leaves the count at 0.
        main.Button窓面積削除.PerformClick()
        Assert.Equal(0, Module1.MadoCount)
        For Each d In {"東側", "南側", "西側"}
            AddRoom(d & "室", "2", "3", "１階")
            AddWindow(d, "1", "1", "1")
        Next
        ' Deleting the shown last row (西側) moves to the row before it, which is now the last of
        ' two.
        Dialogs.Answer(DialogResult.Yes)
        main.Button窓面積削除.PerformClick()
        Assert.Equal("南側", main.Combo窓位置.Text)
        Assert.Equal("2 / 2", main.Label窓登録数.Text)
        main.TabControl1.SelectedTab = main.TabPage2
        Dialogs.Answer(DialogResult.Yes)
        main.Button床面積削除.PerformClick()
        Assert.Equal("南側室", main.Combo面積居室名.Text)
        Assert.Equal("2 / 2", main.Label登録数.Text)
        main.Text部屋寸法１.Text = "4"
        Dialogs.Answer(DialogResult.Yes)
        ' The updated room is 4 × 3, shown as 12.00.
        main.Button床面積更新.PerformClick()
        Assert.Equal("12.00", main.Label床面積.Text)
    End Sub

    <Fact>
    Public Sub Windows_AreasCutToTwoDecimals_PercentagesCutToWholes_BadDirectionRefused()
        ' 1.25 × 0.85 = 1.0625 is cut to 1.06, and two windows give 2.12.
        AddWindow("東側", "1.25", "0.85", "2")
        Assert.Equal(2.12, Module1.HigasiMadoMenseki, 6)
        AddWindow("真上", "1", "2.12", "1")
        AddWindow("北側", "2.12", "1", "1")
        ' Three directions at 2.12 each give 6.36. Each share is 2.12 / 6.36 = 33.3…%, cut to 33,
        ' so the shares add up to 99 and not 100.
        Assert.Equal(6.36, Module1.MaxMadoMenseki, 6)
        Assert.Equal({33, 0, 0, 33, 33}, {Module1.HigasiMado, Module1.MinamiMado, Module1.NisiMado, Module1.KitaMado, Module1.MaueMado})
        ' An empty direction is refused, and the count stays 3.
        AddWindow("", "1", "1", "1")
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("左記方向以外"))
        Assert.Equal(3, Module1.MadoCount)
    End Sub

    <Fact>
    Public Sub NewLoadSave_RefusedInTrial_BothTablesRoundTripBehindCheck()
        ' In trial mode saving shows a refusal message that needs only OK.
        Dialogs.Answer(DialogResult.OK)
        main.ToolStrip保存.PerformClick()
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("保存できません"))
        Module1.YukoKigenChk2 = True
        main.Text工事名称.Text = "光視邸"
        AddRoom("和室", "3.64", "2.73", "１階")
        AddWindow("南側", "1.5", "2", "1")
        Dim path = IO.Directory.CreateDirectory(Environment.GetEnvironmentVariable("HOME") & "/データ").FullName & "/光視.hkbn"
        Dialogs.Pick(main.SaveFileDialog1, path)
        main.ToolStrip保存.PerformClick()
        ' Fresh clears the form, and the empty project name below shows the saved data is not
        ' still on screen.
        Fresh()
        Assert.Equal("", main.Text工事名称.Text)
        ' 壊れたファイルの読込みに失敗しても、次の読込みはできる
        IO.File.WriteAllText(path & ".bad", "壊")
        main.OpenFileDialog1.FileName = path & ".bad"
        ' data_read is called directly on the broken file, so that its failure surfaces as an
        ' exception.
        Assert.ThrowsAny(Of Exception)(Function() Dialogs.CallRoutine(main, "data_read"))
        Dialogs.Pick(main.OpenFileDialog1, path)
        main.ToolStrip読込.PerformClick()
        ' A read after the failed one still leaves the tabs and toolbar enabled. FileName keeps
        ' only the file name without its folder.
        Assert.True(main.TabControl1.Enabled And main.ToolStrip1.Enabled) : Assert.Equal("光視.hkbn", Module1.FileName)
        Assert.Equal("光視邸", main.Text工事名称.Text)
        Assert.Equal({"和室", "１階"}, {Module1.Yuka(1, 0), Module1.Yuka(1, 4)})
        Assert.Equal("9.93", main.Label床面積合計.Text)
        Assert.Equal({"南側", "居間"}, {Module1.Mado(1, 0), Module1.Mado(1, 4)})
        ' The south window is 1.5 × 2 = 3.00.
        Assert.Equal("3.00", main.Label窓南面積.Text)
        Assert.Equal(1, Module1.MinamiMadoCount)
    End Sub

    ''' <summary>
    ''' Holds the image of the table page from the last PreviewPages call.
    ''' </summary>
    Private Sheet As Bitmap

    ' 印刷画面を開いてプリンター PDF でプレビューし、頁数を数え、表の頁の絵を Sheet に残して閉じる
    Private Function PreviewPages() As Integer
        Dialogs.Answer(DialogResult.OK)
        main.ToolStrip印刷.PerformClick()
        ' The main tabs stay disabled while the print window is open, and cancelling re-enables
        ' them.
        Assert.False(main.TabControl1.Enabled)
        Dim p = HikariChk5.My.MyProject.Forms.insatu
        Assert.Contains("PDF", p.Comboプリンター.Items.Cast(Of Object).Select(Function(x) x.ToString()))
        p.Comboプリンター.SelectedIndex = p.Comboプリンター.Items.IndexOf("PDF")
        p.Combo給紙.SelectedIndex = 0
        Dim pages = 0
        ' Counts the pages printed for the preview button.
        AddHandler p.PrintDocument1.PrintPage, Sub() pages += 1
        Dialogs.Answer()
        p.Buttonプレビュー.PerformClick()
        Assert.False(Dialogs.Previews.Single().Controls.OfType(Of ToolBar)().Single().Buttons(0).Enabled)
        ' The count is taken before the second Print, which would add more pages to it.
        Dim counted = pages
        Dim preview As New Printing.PreviewPrintController
        p.PrintDocument1.PrintController = preview
        p.PrintDocument1.Print()
        ' Index 1 is the second preview page, which is the table page after the cover.
        Sheet = CType(preview.GetPreviewPageInfo()(1).Image, Bitmap)
        p.Buttonキャンセル.PerformClick()
        Assert.True(main.TabControl1.Enabled)
        Return counted
    End Function

    <Fact>
    Public Sub Save_AfterCancelledDialogKeepsTheBaseName()
        Module1.FileName = "house.hkbn"
        Module1.YukoKigenChk2 = True
        ' No answer is given, so the save dialog is cancelled on both clicks, and only the
        ' extension is dropped from FileName.
        Dialogs.Answer()
        main.ToolStrip保存.PerformClick()
        main.ToolStrip保存.PerformClick()
        Assert.Equal("house", Module1.FileName)
        Assert.True(main.TabControl1.Enabled)
    End Sub

    <Fact>
    Public Sub Print_CoverAndTablePages_TableSheetsFollowWindowCounts()
        AddRoom("和室", "3.64", "2.73", "１階")
        AddWindow("東側", "1", "1", "1")
        ' One room and one window give a cover page and one table page.
        Assert.Equal(2, PreviewPages())
        For i = 1 To 11
            AddWindow("東側", "1", "1", "1")
        Next
        ' Twelve windows need a second table page.
        Assert.Equal(3, PreviewPages())
        main.Radio合計面積.Checked = True
        main.Text床面積合計.Text = "50"
        ' Only the picture left in Sheet is used here. The page count is not checked.
        PreviewPages()
        Assert.Equal(50.0, Module1.YukaMenseki)
        ' 合計だけの表でも外枠の縦線は表の上の罫線から引かれ、用紙の上端 3〜15 mm には縦線がない
        Assert.False(Enumerable.Range(0, Sheet.Width).Any(Function(x) Enumerable.Range(Sheet.Height \ 100, Sheet.Height \ 25).All(Function(y) Sheet.GetPixel(x, y).GetBrightness() < 0.5)))
    End Sub

    <Fact>
    Public Sub PrintWindow_KeepsTheStoredDateOnlyChoice()
        ' Both date settings are set to 1 before the print window opens, which must keep them.
        Module1.DATEinsatuCHK = 1 : Module1.DATEinsatu = 1
        Dialogs.Answer(DialogResult.OK)
        main.ToolStrip印刷.PerformClick()
        Dim p = HikariChk5.My.MyProject.Forms.insatu
        Assert.True(p.Radio日付.Checked)
        Assert.Equal(1, Module1.DATEinsatu)
        p.Close()
    End Sub

    <Fact>
    Public Sub Designer_ChosenFromSekeisya()
        main.Text設計氏名.Text = "山田"
        Dialogs.Answer(DialogResult.OK)
        main.Button設計者選択.PerformClick()
        ' A message naming 設計者.dat is answered with OK before the designer window opens.
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("設計者.dat"))
        Assert.False(main.TabControl1.Enabled)
        Dim sek = HikariChk5.My.MyProject.Forms.sekeisya
        ' The designer window starts with the name typed in the main form. 選択 copies its own name
        ' back and re-enables the main tabs.
        Assert.Equal("山田", sek.Text氏名.Text)
        sek.Text氏名.Text = "佐藤"
        sek.Button選択.PerformClick()
        Assert.Equal("佐藤", main.Text設計氏名.Text)
        Assert.True(main.TabControl1.Enabled)
    End Sub

    <Fact>
    Public Sub Exit_WritesSettings_NextStartTakesHandOffFile()
        Dialogs.Answer(DialogResult.Yes)
        ' Closing with Yes writes the settings file into KihonFolder.
        main.Close()
        Assert.NotEqual("", Dir(Module1.KihonFolder & "\性能環境設定.dat"))
        Dim tpl = Environment.GetFolderPath(Environment.SpecialFolder.Templates)
        IO.Directory.CreateDirectory(tpl)
        FileOpen(1, tpl & "/SeinoWORKCHK.DAT", OpenMode.Output)
        For Each line In {"光視邸", "東京都", "", "", "", "", "", "", "", "", "鈴木", ""}
            PrintLine(1, line)
        Next
        FileClose(1)
        Dim f = HikariChk5.My.MyProject.Forms.HikariMain
        Dialogs.Answer(DialogResult.OK)
        f.Show()
        Assert.Equal("光視邸", f.Text工事名称.Text)
        Assert.Equal("鈴木", f.Text設計氏名.Text)
        ' The next start reads the hand-off file and then deletes it.
        Assert.False(IO.File.Exists(tpl & "/SeinoWORKCHK.DAT"))
    End Sub

End Class
