Imports System.Drawing.Printing
Imports System.IO
Imports KasaiChk5
Imports KasaiChk5.Module1

''' <summary>
''' Each test starts from the main window the constructor shows, in the trial state. The three grade
''' groups are checked through the Object globals in Module1.
''' </summary>
Public Class KasaiMainTests

    Private ReadOnly Main As KasaiMain

    Public Sub New()
        ' OK answers the notice raised while the window loads.
        Dialogs.Answer(DialogResult.OK)
        Main = KasaiChk5.My.MyProject.Forms.KasaiMain
        Main.Show()
        Application.DoEvents()
        YukoKigenChk2 = False
    End Sub

    Private Function Grades() As Integer()
        ' The three globals are declared Object, so building an Integer array converts each of
        ' them by late binding.
        Return {KantiTokyu, KaikoTokyu, GaihekiTokyu}
    End Function

    Private Function Groups() As RadioButton()()
        ' One array per grade group, with grade 1 at index 0, in the same order as the three
        ' globals.
        Return {New RadioButton() {Main.Radio感知等級１, Main.Radio感知等級２, Main.Radio感知等級３, Main.Radio感知等級４},
                New RadioButton() {Main.Radio耐火開口等級１, Main.Radio耐火開口等級２, Main.Radio耐火開口等級３},
                New RadioButton() {Main.Radio耐火開口無等級１, Main.Radio耐火開口無等級２, Main.Radio耐火開口無等級３, Main.Radio耐火開口無等級４}}
    End Function

    Private Sub Restart()
        Dialogs.Answer(DialogResult.Yes)
        Main.Close()
        Dialogs.Answer(DialogResult.OK)
        KasaiChk5.My.MyProject.Forms.KasaiMain.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>Renders the print document as the preview does and counts the long rules of the content page.</summary>
    Private Shared Function ContentRules(ByVal doc As PrintDocument) As Integer
        ' Needs PrintController to be a PreviewPrintController, so Print renders pages to images
        ' instead of sending them to a printer.
        doc.Print()
        Dim pages = DirectCast(doc.PrintController, PreviewPrintController).GetPreviewPageInfo()
        ' Expects exactly two pages: the cover, then the content page that is measured.
        Assert.Equal(2, pages.Length)
        Dim bmp As New Bitmap(pages(1).Image)
        Dim n = 0, before = False
        For y = 0 To bmp.Height - 1
            Dim dark = 0
            For x = 0 To bmp.Width - 1
                ' A pixel is dark when its red channel is under 128.
                If bmp.GetPixel(x, y).R < 128 Then dark += 1
            Next
            ' A row is a rule when over 60% of its pixels are dark. Only the first row of a run
            ' counts, so a rule three pixels thick adds one, not three.
            If dark > bmp.Width * 0.6 AndAlso Not before Then n += 1
            before = dark > bmp.Width * 0.6
        Next
        Return n
    End Function

    <Fact>
    Public Sub Start_ShowsTrialNoticeThenTheThreeGradesAtOne()
        ' Restarting shows the start notice again so the trial text can be found, and a fresh
        ' window starts all three groups at grade 1.
        Restart()
        Dim m = KasaiChk5.My.MyProject.Forms.KasaiMain
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("体験版"))
        Assert.False(YukoKigenChk2)
        Assert.True(m.Radio感知等級１.Checked AndAlso m.Radio耐火開口等級１.Checked AndAlso m.Radio耐火開口無等級１.Checked)
        Assert.Equal({1, 1, 1}, Grades())
    End Sub

    <Fact>
    Public Sub Save_IsRefusedInTrialState()
        Dialogs.Answer(DialogResult.OK)
        Main.ToolStrip保存.PerformClick()
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("保存できません"))
    End Sub

    <Fact>
    Public Sub SaveNewRead_BringsBackEveryFieldAndTheThreeGrades()
        YukoKigenChk2 = True
        ' Every text box of both groups gets a text numbered by position, so each field is checked
        ' on its own after reading.
        Dim boxes = Main.GroupBox1.Controls.OfType(Of TextBox)().Concat(Main.GroupBox2.Controls.OfType(Of TextBox)()).ToList()
        For i = 0 To boxes.Count - 1
            boxes(i).Text = "火災" & i
        Next
        Main.Radio感知等級３.Checked = True
        Main.Radio耐火開口等級１.Checked = True
        Main.Radio耐火開口無等級４.Checked = True
        Dim path = Directory.CreateDirectory(Environment.GetEnvironmentVariable("HOME") & "/物件").FullName & "/試験.ikbn"
        Dialogs.Answer()
        Dialogs.Pick(Main.SaveFileDialog1, path)
        Main.ToolStrip保存.PerformClick()
        Assert.True(File.Exists(path))
        ' Saving records the checked radios as grades 3, 1 and 4.
        Assert.Equal({3, 1, 4}, Grades())

        Dialogs.Answer(DialogResult.Yes)
        Main.ToolStrip新規.PerformClick()
        ' 新規 clears every box and resets all three grades to 1.
        Assert.All(boxes, Sub(b) Assert.Equal("", b.Text))
        Assert.Equal({1, 1, 1}, Grades())

        Dialogs.Answer()
        Dialogs.Pick(Main.OpenFileDialog1, path)
        Main.ToolStrip読込.PerformClick()
        For i = 0 To boxes.Count - 1
            Assert.Equal("火災" & i, boxes(i).Text)
        Next
        Assert.Equal({3, 1, 4}, Grades())
        Assert.True(Main.Radio感知等級３.Checked AndAlso Main.Radio耐火開口無等級４.Checked)
        Assert.True(Main.GroupBox3.Enabled AndAlso Main.ToolStrip1.Enabled)
        ' The title ends with the project name read back from the file.
        Assert.EndsWith(Main.Text工事名称.Text, Main.Text)
        Assert.Empty(Dialogs.Texts)
    End Sub

    ' A file as the first version saved it, which stored the radios but no grades (ff(21) to ff(23)).
    <Fact>
    Public Sub Read_FileWithoutStoredGradesTakesTheGradesOfItsRadios()
        ' Slot 0 holds the signature, slot 1 the version, and slots 8 to 19 are set to empty
        ' strings.
        Dim path = Directory.CreateDirectory(Environment.GetEnvironmentVariable("HOME") & "/物件").FullName & "/旧版.ikbn"
        Dim ff(2100) As Object
        ff(0) = "火災Ｃｈｅｃｋ５"
        ff(1) = VERSION
        For i = 8 To 19
            ff(i) = ""
        Next
        ' Slots 60 to 63, 70 to 72 and 80 to 83 hold the radios of the three groups. Only 60, 72
        ' and 80 are True, which reads back as grades 1, 3 and 1.
        For Each i In {60, 61, 62, 63, 70, 71, 72, 80, 81, 82, 83}
            ff(i) = (i = 60 OrElse i = 72 OrElse i = 80)
        Next
        FileOpen(1, path, OpenMode.Binary, OpenAccess.Write)
        FilePut(1, ff)
        FileClose(1)
        ' Grade 2 is checked beforehand, so reading must move it back to grade 1.
        Main.Radio感知等級２.Checked = True
        Dialogs.Answer()
        Dialogs.Pick(Main.OpenFileDialog1, path)
        Main.ToolStrip読込.PerformClick()
        Assert.True(Main.Radio感知等級１.Checked AndAlso Main.Radio耐火開口等級３.Checked AndAlso Main.Radio耐火開口無等級１.Checked)
        Assert.Equal({1, 3, 1}, Grades())
    End Sub

    <Fact>
    Public Sub Print_PreviewsCoverAndContentWithEachGradesBlock_PrintingBlocked()
        Dialogs.Answer(DialogResult.OK)
        Main.ToolStrip印刷.PerformClick()
        Assert.False(Main.GroupBox3.Enabled)
        Dim p = KasaiChk5.My.MyProject.Forms.insatu
        p.Comboプリンター.SelectedIndex = p.Comboプリンター.Items.IndexOf("PDF")
        p.Combo給紙.SelectedIndex = 0
        Dialogs.Answer()
        p.Buttonプレビュー.PerformClick()
        ' The first button on the preview's toolbar must be disabled, which keeps printing
        ' blocked.
        Assert.False(Dialogs.Previews.Single().Controls.OfType(Of ToolBar)().Single().Buttons(0).Enabled)

        ' Replaces the controller so ContentRules can read the rendered page images.
        p.PrintDocument1.PrintController = New PreviewPrintController
        ' Rule count with all three groups at grade 1.
        Dim base = ContentRules(p.PrintDocument1)
        For Each g In Groups()
            For i = 1 To g.Length - 1
                ' Each higher grade adds its own block, so the content page must show more rules
                ' than at grade 1. The message names the group and the radio.
                g(i).Checked = True
                Assert.True(ContentRules(p.PrintDocument1) > base, g(i).Parent.Text & " " & g(i).Text)
            Next
            ' Back to grade 1 before the next group, so only one group differs from the base.
            g(0).Checked = True
        Next
        ' 耐火等級（開口部） 等級２ draws its block as 等級３ does.
        Main.Radio耐火開口等級２.Checked = True
        Dim two = ContentRules(p.PrintDocument1)
        Main.Radio耐火開口等級３.Checked = True
        Assert.Equal(ContentRules(p.PrintDocument1), two)

        p.Buttonキャンセル.PerformClick()
        Assert.True(Main.GroupBox3.Enabled AndAlso Main.ToolStrip1.Enabled)
    End Sub

    <Fact>
    Public Sub PrintWindow_KeepsTheStoredDateOnlyChoice()
        ' With the stored date-only choice set, the print window must check Radio日付 and leave
        ' DATEinsatu at 1.
        DATEinsatuCHK = 1
        DATEinsatu = 1
        Dialogs.Answer(DialogResult.OK)
        Main.ToolStrip印刷.PerformClick()
        Dim p = KasaiChk5.My.MyProject.Forms.insatu
        Assert.True(p.Radio日付.Checked)
        Assert.Equal(1, DATEinsatu)
        p.Close()
    End Sub

    <Fact>
    Public Sub Designer_RegistersAndSelectsIntoTheMainWindow()
        Dialogs.Answer(DialogResult.OK)
        Main.Button設計者選択.PerformClick()
        Dim s = KasaiChk5.My.MyProject.Forms.sekeisya
        s.Text氏名.Text = "佐藤花子"
        s.Text事務所名１.Text = "佐藤設計"
        ' Yes confirms the registration, and OK acknowledges the message that follows it.
        Dialogs.Answer(DialogResult.Yes, DialogResult.OK)
        s.Button登録.PerformClick()
        Assert.True(File.Exists(KihonFolder & "/設計者.dat"))
        s.Button選択.PerformClick()
        Assert.Equal("佐藤花子", Main.Text設計氏名.Text)
        Assert.Equal("佐藤設計", Main.Text設計事務所名１.Text)
        Assert.True(Main.GroupBox3.Enabled AndAlso Main.ToolStrip1.Enabled)
    End Sub

    <Fact>
    Public Sub Exit_AsksThenWritesSettingsThatTheNextStartReads()
        ' No answers the exit question, so the window stays open. The moved position must come
        ' back after a restart.
        Dialogs.Answer(DialogResult.No)
        Main.Close()
        Assert.True(Main.Visible)
        Main.Left = 41
        Restart()
        Assert.True(File.Exists(KihonFolder & "/性能環境設定.dat"))
        Assert.Equal(41, KasaiChk5.My.MyProject.Forms.KasaiMain.Left)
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
        Dim m = KasaiChk5.My.MyProject.Forms.KasaiMain
        Assert.Equal("項目1", m.Text工事名称.Text)
        Assert.Equal("項目12", m.Text設計電話番号.Text)
        Assert.False(File.Exists(templates & "/SeinoWORKCHK.DAT"))
    End Sub

End Class
