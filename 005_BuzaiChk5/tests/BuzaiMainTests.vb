Imports System.IO
Imports BuzaiChk5

''' <summary>
''' Each test drives the real main form through its controls, then checks the Module1 fields and
''' control states the handlers leave behind. Results therefore come from shared module state, not
''' from return values.
''' </summary>
Public Class BuzaiMainTests

    ' A new main window each time, shown past the trial notice (the check stays in force).
    Private Shared Function Fresh() As BuzaiMain
        ' Clearing the default-instance slot makes the next read of Forms.BuzaiMain create a new
        ' form, so each test starts from initial inputs rather than from the previous test's
        ' leftovers.
        BuzaiChk5.My.MyProject.Forms.BuzaiMain = Nothing
        ' The answer is set before Show because the trial notice comes up while the form starts.
        Dialogs.Answer(DialogResult.OK)
        Dim m = BuzaiChk5.My.MyProject.Forms.BuzaiMain
        m.Show()
        ' DoEvents lets pending window messages run before the test reads the form.
        Application.DoEvents()
        Return m
    End Function

    <Fact>
    Public Sub Start_ShowsTrialNoticeThenSixTabsAndRefusesSave()
        Dim m = Fresh()
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("体験版"))
        Assert.False(Module1.YukoKigenChk2)
        Assert.Equal({"概要", "基礎", "根太・床小梁", "床大梁・垂木", "母屋・小屋梁", "軒桁・胴差"},
                     m.TabControl1.TabPages.Cast(Of TabPage).Select(Function(p) p.Text.Trim()))
        ' The trial flag is still false here, so save is refused, and the message box it raises
        ' needs this answer.
        Dialogs.Answer(DialogResult.OK)
        m.ToolStrip保存.PerformClick()
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("保存できません"))
    End Sub

    <Fact>
    Public Sub Inputs_SetTheirValuesAndOptions()
        Dim m = Fresh()
        m.Radio建物立地多雪.Checked = True
        ' Choosing the heavy-snow region also sets the snow depth to 1m and disables the slab
        ' foundation option.
        Assert.Equal("多雪地区", Module1.Chiiki) : Assert.Equal("1m", Module1.Sekisetu)
        Assert.False(m.Radioベタ基礎.Enabled)
        m.Radio建物立地２階.Checked = True
        Assert.Equal("２階建", Module1.Kaisu) : Assert.Equal("45", Module1.Neire)
        Assert.True(m.Check表示胴差.Enabled And m.Check表示胴差.Checked)
        m.Radio建物立地等級２.Checked = True
        ' Grade 2 disables the 30 bearing option and moves Chitairyoku to 50.
        Assert.False(m.Radio地耐力３０.Enabled) : Assert.Equal(50, Module1.Chitairyoku)
        m.Radio木材算定多雪地区.Checked = True
        Assert.Equal("1.0m", Module1.SekisetuMokuzai) : Assert.Equal("等級１", Module1.TokyuMokuzai)
        m.Radio根太無等級.Checked = True : m.Radioスレート葺.Checked = True
        Assert.Equal("無等級材", Module1.NetaKikaku) : Assert.Equal("石綿ｽﾚｰﾄ葺", Module1.YaneSiage)
        m.Radio基礎間隔４５５.Checked = True : m.RadioＭ１００.Checked = True
        Assert.Equal(100, Module1.KihonSunpo) : Assert.Equal("5.00m", Module1.KisoKankaku)
        m.Check全頁表示.Checked = False
        Assert.False(m.Check表示基礎.Checked)
    End Sub

    <Fact>
    Public Sub Inputs_MultiSnowAfterTwoStoreysFollowsTheMultiSnowStoreyRules()
        Dim m = Fresh()
        ' Order matters here: picking two storeys first and then heavy snow sets Kaisu back to
        ' 平家建, enables bearing 70 and disables 45 embedment.
        m.Radio建物立地２階.Checked = True
        m.Radio建物立地多雪.Checked = True
        Assert.Equal("平家建", Module1.Kaisu)
        Assert.True(m.Radio地耐力７０.Enabled) : Assert.False(m.Radio基礎根入４５.Enabled)
    End Sub

    <Fact>
    Public Sub Inputs_MultiSnowAgainShowsTheGradeItUses()
        Dim m = Fresh()
        m.Radio建物立地多雪.Checked = True : m.Radio建物立地等級２.Checked = True
        ' Going to the general region and back to heavy snow shows 等級１ again instead of keeping
        ' the 等級２ chosen before.
        m.Radio建物立地一般.Checked = True : m.Radio建物立地多雪.Checked = True
        Assert.Equal("等級１", Module1.Tokyu)
        Assert.True(m.Radio建物立地等級１.Checked) : Assert.True(m.Radio地耐力３０.Enabled)
    End Sub

    <Fact>
    Public Sub Calculation_FoundationTypePicksFootingOrSlab()
        Dim m = Fresh()
        ' The calculation routine is called by name. With the starting inputs it gives a weight of
        ' 3.63 and the footing width "30 *".
        Dialogs.CallRoutine(m, "KeisanKekka")
        Assert.Equal("3.63", Module1.TatemonoJuryo2) : Assert.Equal("30 *", Module1.NunokisoHaba)
        ' Switching to a slab foundation raises the weight to 4.00 and fills SurabuHyo.
        m.Radioベタ基礎.Checked = True
        Dialogs.CallRoutine(m, "KeisanKekka")
        Assert.Equal("4.00", Module1.TatemonoJuryo2) : Assert.Equal("D10@200S", Module1.SurabuHyo(1, 0))
    End Sub

    <Fact>
    Public Sub Calculation_ModulePicksThe91Or100Tables()
        Dim m = Fresh()
        m.Radioベタ基礎.Checked = True : m.Radioスレート葺.Checked = True
        Dialogs.CallRoutine(m, "KeisanKekka")
        Assert.Equal("2.73以下", Module1.SurabuHyo(0, 0)) : Assert.Equal("3.74", Module1.NetaHyo1(2, 5))
        Assert.Equal("120X330", Module1.DosasiHyo42(1, 2))
        ' The 100 module swaps the tables, so the slab row label changes from 2.73以下 to 3.00以下.
        m.RadioＭ１００.Checked = True
        Dialogs.CallRoutine(m, "KeisanKekka")
        Assert.Equal("3.00以下", Module1.SurabuHyo(0, 0))
        ' With module 100, strip footing and 455 spacing, the width is "35" without the asterisk.
        m.Radio布基礎.Checked = True : m.Radio基礎間隔４５５.Checked = True
        Dialogs.CallRoutine(m, "KeisanKekka")
        Assert.Equal("35", Module1.NunokisoHaba)
    End Sub

    <Fact>
    Public Sub Calculation_StoreysPickTheTwoStoreyTables()
        Dim m = Fresh()
        m.Radio建物立地２階.Checked = True
        Dialogs.CallRoutine(m, "KeisanKekka")
        Assert.Equal("6.87", Module1.TatemonoJuryo2) : Assert.Equal("45 *", Module1.NunokisoHaba)
        m.Radioベタ基礎.Checked = True
        Dialogs.CallRoutine(m, "KeisanKekka")
        Assert.Equal("7.50", Module1.TatemonoJuryo2) : Assert.Equal("D13@200D", Module1.SurabuHyo(2, 1))
    End Sub

    <Fact>
    Public Sub Calculation_DeeperSnowWithBearing30GivesNoWidth()
        Dim m = Fresh()
        Dialogs.CallRoutine(m, "KeisanKekka")
        Assert.Equal("30 *", Module1.NunokisoHaba)
        ' Heavy snow at 2.0 depth on bearing 30 yields "-" for the width. Module 100 with bearing
        ' 50 gives 35, and going back to 30 gives "-" again.
        m.Radio建物立地多雪.Checked = True : m.Radio建物立地雪２０.Checked = True
        Dialogs.CallRoutine(m, "KeisanKekka")
        Assert.Equal("9.15", Module1.TatemonoJuryo2) : Assert.Equal("-", Module1.NunokisoHaba)
        m.RadioＭ１００.Checked = True : m.Radio地耐力５０.Checked = True
        Dialogs.CallRoutine(m, "KeisanKekka")
        Assert.Equal("35", Module1.NunokisoHaba)
        m.Radio地耐力３０.Checked = True
        Dialogs.CallRoutine(m, "KeisanKekka")
        Assert.Equal("-", Module1.NunokisoHaba)
    End Sub

    ''' <summary>
    ''' Walks every nested control recursively and joins name=value for each text box, radio button
    ''' and check box. Two snapshots of the same form can then be compared as strings, since the
    ''' order follows the Controls collections.
    ''' </summary>
    Private Shared Function Inputs(ByVal c As Control) As String
        Dim s = ""
        For Each x As Control In c.Controls
            If TypeOf x Is TextBox Then s &= x.Name & "=" & x.Text & ";"
            If TypeOf x Is RadioButton Then s &= x.Name & "=" & CType(x, RadioButton).Checked & ";"
            If TypeOf x Is CheckBox Then s &= x.Name & "=" & CType(x, CheckBox).Checked & ";"
            s &= Inputs(x)
        Next
        Return s
    End Function

    <Fact>
    Public Sub Files_NewClearsAndLoadBringsBackEverySavedInput()
        Dim m = Fresh()
        ' Save is refused unless the trial flag is set, as the first test shows.
        Module1.YukoKigenChk2 = True
        m.Text工事名称.Text = "部材邸" : m.Text設計氏名.Text = "設計　太郎"
        m.Radio建物立地多雪.Checked = True : m.Radio建物立地２階.Checked = True
        m.Radio建物立地雪２０.Checked = True : m.RadioＭ１００.Checked = True
        m.Radio基礎間隔３６４.Checked = True : m.Radio垂木無等級.Checked = True
        m.Radio木材算定多雪地区.Checked = True : m.Check根太断４５.Checked = False
        ' The module fields are appended because no control shows them directly.
        Dim before = Inputs(m) & Module1.Kaisu & Module1.Sekisetu & Module1.KisoKankaku & Module1.Neire
        Dim path = Directory.CreateDirectory(Environment.GetEnvironmentVariable("HOME") & "/データ").FullName & "/試験.bkbn"
        ' The dialog is primed with the path before the click, so the save goes to this file.
        Dialogs.Pick(m.SaveFileDialog1, path)
        m.ToolStrip保存.PerformClick()
        ' Yes is set for the confirmation that New raises, and the assertions then show New
        ' cleared the name and reset the region.
        Dialogs.Answer(DialogResult.Yes)
        m.ToolStrip新規.PerformClick()
        Assert.Equal("", m.Text工事名称.Text) : Assert.True(m.Radio建物立地一般.Checked)
        Dialogs.Pick(m.OpenFileDialog1, path)
        m.ToolStrip読込.PerformClick()
        Assert.Equal(before, Inputs(m) & Module1.Kaisu & Module1.Sekisetu & Module1.KisoKankaku & Module1.Neire)
        Assert.True(m.TabControl1.Enabled And m.ToolStrip1.Enabled) : Assert.Equal("試験.bkbn", Module1.FileName)
    End Sub

    <Fact>
    Public Sub Save_AfterCancelledDialogKeepsTheBaseName()
        Dim m = Fresh()
        Module1.YukoKigenChk2 = True : Module1.FileName = "試験.bkbn"
        ' Answer with no result stands for the cancelled dialog. After the two saves, "試験.bkbn"
        ' becomes "試験", and the tabs are enabled again.
        Dialogs.Answer()
        m.ToolStrip保存.PerformClick()
        m.ToolStrip保存.PerformClick()
        Assert.Equal("試験", Module1.FileName)
        Assert.True(m.TabControl1.Enabled)
    End Sub

    ''' <summary>
    ''' Opens the print form, picks the PDF printer and the first tray, and counts PrintPage calls
    ''' during the preview. It then cancels and checks that the main form is usable again.
    ''' </summary>
    Private Shared Function PreviewPages(ByVal m As BuzaiMain) As Integer
        Dialogs.Answer(DialogResult.OK)
        m.ToolStrip印刷.PerformClick()
        Dim ins = BuzaiChk5.My.MyProject.Forms.insatu
        Assert.False(m.TabControl1.Enabled)
        Assert.Contains("PDF", ins.Comboプリンター.Items.Cast(Of String))
        ins.Comboプリンター.SelectedItem = "PDF" : ins.Combo給紙.SelectedIndex = 0
        Dim pages = 0
        ' Each PrintPage call draws one page, so the count equals the preview's page total.
        AddHandler ins.PrintDocument1.PrintPage, Sub() pages += 1
        Dialogs.Answer()
        ins.Buttonプレビュー.PerformClick()
        ' The first toolbar button of the single preview window must be disabled.
        Assert.False(Dialogs.Previews.Single().Controls.OfType(Of ToolBar)().Single().Buttons(0).Enabled)
        ins.Buttonキャンセル.PerformClick()
        Assert.True(m.TabControl1.Enabled And m.ToolStrip1.Enabled)
        Return pages
    End Function

    <Fact>
    Public Sub Print_PreviewsCoverOverviewAndEachTickedSection()
        Dim m = Fresh()
        Module1.DATEinsatuCHK = 1 : Module1.DATEinsatu = 1
        ' Defaults give 8 pages. Unticking the foundation section gives 7, two storeys give 10,
        ' and turning off all-page display gives 3.
        Assert.Equal(8, PreviewPages(m))
        Assert.Equal(1, Module1.DATEinsatu)
        m.Check表示基礎.Checked = False
        Assert.Equal(7, PreviewPages(m))
        m.Radio建物立地２階.Checked = True
        Assert.Equal(10, PreviewPages(m))
        m.Check全頁表示.Checked = False
        Assert.Equal(3, PreviewPages(m))
    End Sub

    <Fact>
    Public Sub Designer_ChoosingFillsTheMainFormAndGivesTheTabsBack()
        Dim m = Fresh()
        Dialogs.Answer(DialogResult.OK)
        ' While the designer dialog is open the tabs are disabled. Choosing copies the typed name
        ' back and re-enables the tabs and toolbar.
        m.Button設計者選択.PerformClick()
        Dim s = BuzaiChk5.My.MyProject.Forms.sekeisya
        Assert.False(m.TabControl1.Enabled)
        s.Text氏名.Text = "設計　花子"
        s.Button選択.PerformClick()
        Assert.Equal("設計　花子", m.Text設計氏名.Text)
        Assert.True(m.TabControl1.Enabled And m.ToolStrip1.Enabled)
    End Sub

    <Fact>
    Public Sub Exit_WritesSettingsAndStartTakesTheHandOffFrom007()
        Dim m = Fresh()
        Dim settings = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "壁Check5", "性能環境設定.dat")
        File.Delete(settings)
        ' Closing with Yes writes the settings file under MyDocuments/壁Check5.
        Dialogs.Answer(DialogResult.Yes)
        m.Close()
        Assert.True(File.Exists(settings))
        Dim work = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Templates), "SeinoWORKCHK.DAT")
        Directory.CreateDirectory(Path.GetDirectoryName(work))
        ' Twelve lines are written as a hand-off file. On the next start they fill the form from
        ' 工事名称 through 設計電話番号, and the file is deleted.
        FileOpen(9, work, OpenMode.Output)
        For i = 1 To 12
            PrintLine(9, "項目" & i)
        Next
        FileClose(9)
        m = Fresh()
        Assert.Equal("項目1", m.Text工事名称.Text) : Assert.Equal("項目12", m.Text設計電話番号.Text)
        Assert.False(File.Exists(work))
    End Sub

End Class
