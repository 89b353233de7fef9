Imports RekkaChk5
Imports RekkaChk5.Module1

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class RekkaMainTests

    Private ReadOnly Main As RekkaMain

    Public Sub New()
        Dialogs.Answer(DialogResult.OK)
        Main = RekkaChk5.My.MyProject.Forms.RekkaMain
        Main.Show()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub Probe()
        Pinsatu = "PDF"
        Main.ToolStrip印刷.PerformClick()
        Application.DoEvents()
        Dim p = RekkaChk5.My.MyProject.Forms.insatu
        Console.WriteLine("text " & p.Comboプリンター.Text & " trays " & p.Combo給紙.Items.Count & " sel " & p.Comboプリンター.SelectedIndex)
        p.Combo給紙.SelectedIndex = 0
        Console.WriteLine("tray " & p.Combo給紙.Text & " sub " & p.給紙SUBList.SelectedIndex)
    End Sub

End Class
