Imports System.Drawing.Printing
Imports System.IO
Imports System.Reflection
Imports KasaiChk5

Public Class KasaiMainTests

    ''' <summary>The program's main window, started (past the trial notice) when it is not open.</summary>
    Private Shared Function 起動() As KasaiMain
        Dim main = KasaiChk5.My.MyProject.Forms.KasaiMain
        If Not main.Visible Then
            Dialogs.Answer(DialogResult.OK)
            main.Show()
            Application.DoEvents()
        End If
        Return main
    End Function

    Private Shared Sub 終了()
        Dim main = KasaiChk5.My.MyProject.Forms.KasaiMain
        Dialogs.Answer(DialogResult.Yes)
        main.Close()
    End Sub

    Private Shared Sub 呼ぶ(ByVal f As Form, ByVal name As String)
        f.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, Nothing)
    End Sub

    <Fact>
    Public Sub Start_ShowsTrialNoticeThenThreeGradesAtOne()
        終了()
        Dim main = 起動()
        Assert.True(main.Visible)
        Assert.False(Module1.YukoKigenChk2)
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("体験版"))
        Assert.True(main.Radio感知等級１.Checked AndAlso main.Radio耐火開口等級１.Checked AndAlso main.Radio耐火開口無等級１.Checked)
        Assert.Equal({1, 1, 1}, {CInt(KantiTokyu), CInt(KaikoTokyu), CInt(GaihekiTokyu)})
    End Sub

    <Fact>
    Public Sub SaveNewOpen_RoundTripsEveryFieldAndTheThreeGrades()
        Dim main = 起動()
        Module1.YukoKigenChk2 = False
        Dialogs.Answer(DialogResult.OK)
        main.ToolStrip保存.PerformClick()
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("保存できません"))

        Module1.YukoKigenChk2 = True
        Dim boxes = main.GroupBox1.Controls.OfType(Of TextBox)().Concat(main.GroupBox2.Controls.OfType(Of TextBox)()).ToList()
        For i = 0 To boxes.Count - 1
            boxes(i).Text = "火災" & i
        Next
        main.Radio感知等級３.Checked = True
        main.Radio耐火開口等級１.Checked = True
        main.Radio耐火開口無等級４.Checked = True
        Dim path = (Environment.GetEnvironmentVariable("HOME") & "/家.ikbn").Replace("/", "\")
        main.SaveFileDialog1.FileName = path
        呼ぶ(main, "savefile")
        Assert.Equal({3, 1, 4}, {CInt(KantiTokyu), CInt(KaikoTokyu), CInt(GaihekiTokyu)})

        Dialogs.Answer(DialogResult.Yes)
        main.ToolStrip新規.PerformClick()
        Assert.All(boxes, Sub(b) Assert.Equal("", b.Text))
        Assert.Equal({1, 1, 1}, {CInt(KantiTokyu), CInt(KaikoTokyu), CInt(GaihekiTokyu)})

        main.OpenFileDialog1.FileName = path
        呼ぶ(main, "data_read")
        For i = 0 To boxes.Count - 1
            Assert.Equal("火災" & i, boxes(i).Text)
        Next
        Assert.Equal({3, 1, 4}, {CInt(KantiTokyu), CInt(KaikoTokyu), CInt(GaihekiTokyu)})
        Assert.True(main.Radio感知等級３.Checked AndAlso main.Radio耐火開口無等級４.Checked)
    End Sub

    <Fact>
    Public Sub Print_PreviewsCoverAndContentWithTheChosenGradesBlocks()
        Dim main = 起動()
        Module1.YukoKigenChk2 = False
        Module1.Pinsatu = "PDF"
        Dialogs.Answer(DialogResult.OK)
        main.ToolStrip印刷.PerformClick()
        Application.DoEvents()
        Dim ins = KasaiChk5.My.MyProject.Forms.insatu
        Assert.Contains("PDF", ins.Comboプリンター.Items.Cast(Of String)())
        ins.Comboプリンター.SelectedIndex = -1 : ins.Comboプリンター.SelectedIndex = 0
        Console.WriteLine("PROBE " & ins.PrintDocument1.PrinterSettings.PrinterName & "|" & ins.PrintDocument1.PrinterSettings.PaperSources.Count & "|" & ins.給紙SUBList.Items.Count & "|" & ins.Comboプリンター.Text & "|" & ins.Comboプリンター.SelectedIndex & "|" & ins.Combo給紙.Items.Count & "|" & ins.Comboプリンター.Items.Count)
        ins.Combo給紙.SelectedIndex = 0

        Dim printEnabled As Boolean = True
        AddHandler ins.PrintPreviewDialog1.Shown, Sub(s, e)
                                                      printEnabled = ins.PrintPreviewDialog1.Controls.OfType(Of ToolBar)().Single().Buttons(0).Enabled
                                                      ins.PrintPreviewDialog1.Close()
                                                  End Sub
        ins.Buttonプレビュー.PerformClick()
        Assert.False(printEnabled)

        ' The content page's rules: 耐火等級（開口部） 等級２ draws its block as 等級３ does.
        Dim doc = ins.PrintDocument1
        doc.PrintController = New PreviewPrintController
        Dim rules = Function(radio As RadioButton)
                        radio.Checked = True
                        doc.Print()
                        Dim pages = DirectCast(doc.PrintController, PreviewPrintController).GetPreviewPageInfo()
                        Assert.Equal(2, pages.Length)
                        Dim bmp As New Bitmap(pages(1).Image)
                        Dim n = 0, before = False
                        For y = 0 To bmp.Height - 1
                            Dim dark = 0
                            For x = 0 To bmp.Width - 1 Step 2
                                If bmp.GetPixel(x, y).R < 128 Then dark += 1
                            Next
                            If dark * 2 > bmp.Width * 0.6 AndAlso Not before Then n += 1
                            before = dark * 2 > bmp.Width * 0.6
                        Next
                        Return n
                    End Function
        Dim one = rules(main.Radio耐火開口等級１)
        Dim two = rules(main.Radio耐火開口等級２)
        Assert.Equal(rules(main.Radio耐火開口等級３), two)
        Assert.True(two > one)
        ins.Close()
        Assert.True(main.ToolStrip1.Enabled)
    End Sub

    <Fact>
    Public Sub PrintWindow_KeepsTheStoredDateOnlyChoice()
        起動()
        Module1.DATEinsatuCHK = 1
        Module1.DATEinsatu = 1
        Dialogs.Answer(DialogResult.OK)
        Dim ins = KasaiChk5.My.MyProject.Forms.insatu
        ins.Show()
        Application.DoEvents()
        Assert.True(ins.Radio日付.Checked)
        Assert.Equal(1, Module1.DATEinsatu)
        ins.Close()
    End Sub

    <Fact>
    Public Sub DesignerSelect_RegistersAndCopiesTheDesignerToMain()
        Dim main = 起動()
        Dialogs.Answer(DialogResult.OK)
        main.Button設計者選択.PerformClick()
        Application.DoEvents()
        Dim dlg = KasaiChk5.My.MyProject.Forms.sekeisya
        dlg.Text氏名.Text = "佐藤花子"
        dlg.Text事務所名１.Text = "佐藤設計"
        Dialogs.Answer(DialogResult.Yes, DialogResult.OK)
        dlg.Button登録.PerformClick()
        Assert.True(File.Exists(KihonFolder & "\設計者.dat"))
        dlg.Button選択.PerformClick()
        Assert.Equal("佐藤花子", main.Text設計氏名.Text)
        Assert.Equal("佐藤設計", main.Text設計事務所名１.Text)
        Assert.True(main.ToolStrip1.Enabled)
    End Sub

    <Fact>
    Public Sub Exit_WritesSettings_AndStartTakesTheHandOffFile()
        起動()
        Dim handOff = Environment.GetFolderPath(Environment.SpecialFolder.Templates) & "\SeinoWORKCHK.DAT"
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Templates))
        FileOpen(1, handOff, OpenMode.Output)
        For i = 0 To 11
            PrintLine(1, "引継" & i)
        Next
        FileClose(1)
        終了()
        Assert.True(File.Exists(KihonFolder & "\性能環境設定.dat"))

        Dim main = 起動()
        Assert.Equal("引継0", main.Text工事名称.Text)
        Assert.Equal("引継11", main.Text設計電話番号.Text)
        Assert.False(File.Exists(handOff))
    End Sub

End Class
