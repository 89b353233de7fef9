Imports System.IO
Imports NetuChk5
Imports NetuChk5.Module1

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class NetuMainTests

    Private ReadOnly Main As NetuMain

    Public Sub New()
        Dialogs.Answer(DialogResult.OK)
        Main = NetuChk5.My.MyProject.Forms.NetuMain
        Main.Show()
        Application.DoEvents()
        YukoKigenChk2 = False
    End Sub

    Private Sub Restart()
        Dialogs.Answer(DialogResult.Yes)
        Main.Close()
        Dialogs.Answer(DialogResult.OK)
        NetuChk5.My.MyProject.Forms.NetuMain.Show()
        Application.DoEvents()
    End Sub

    Private Function OpenPrintWindow() As insatu
        Dialogs.Answer(DialogResult.OK)
        Main.ToolStrip印刷.PerformClick()
        Dim p = NetuChk5.My.MyProject.Forms.insatu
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
        For Each setting In {(Main.Radio等級２, Main.Radio地域区分１), (Main.Radio等級３, Main.Radio地域区分１), (Main.Radio等級４, Main.Radio地域区分１), (Main.Radio等級４, Main.Radio地域区分３)}
            setting.Item2.Checked = True
            setting.Item1.Checked = True
            Dim p = OpenPrintWindow()
            Assert.False(Main.TabControl1.Enabled)
            Dim pages = 0
            Dim counter As Printing.PrintPageEventHandler = Sub() pages += 1
            AddHandler p.PrintDocument1.PrintPage, counter
            Dialogs.Answer()
            p.Buttonプレビュー.PerformClick()
            RemoveHandler p.PrintDocument1.PrintPage, counter
            sheets.Add(pages)
            Assert.False(Dialogs.Previews.Single().Controls.OfType(Of ToolBar)().Single().Buttons(0).Enabled)
            p.Buttonキャンセル.PerformClick()
            Assert.True(Main.TabControl1.Enabled)
            Assert.True(Main.ToolStrip1.Enabled)
        Next
        Assert.Equal({3, 5, 5, 6}, sheets.ToArray())
    End Sub

    <Fact>
    Public Sub PrintWindow_KeepsTheStoredDateOnlyChoice()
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
        Dim p = OpenPrintWindow()
        p.Check表紙.Checked = False
        Dim page = Function()
                       p.PrintDocument1.PrintController = New Printing.PreviewPrintController
                       p.PrintDocument1.Print()
                       Dim ms As New MemoryStream
                       CType(p.PrintDocument1.PrintController, Printing.PreviewPrintController).GetPreviewPageInfo()(1).Image.Save(ms, Imaging.ImageFormat.Png)
                       Return ms.ToArray()
                   End Function
        Dim before = page()
        For i = 0 To 6
            DannetuT(i, 2) = ""
        Next
        Assert.NotEqual(before, page())
        p.Close()
    End Sub

End Class
