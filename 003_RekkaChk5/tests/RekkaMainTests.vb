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
        Dialogs.Answer(DialogResult.OK)
        Main.ToolStrip印刷.PerformClick()
        Application.DoEvents()
        Dim p = RekkaChk5.My.MyProject.Forms.insatu
        Console.WriteLine("items " & p.Comboプリンター.Items.Count)
        AddHandler p.Comboプリンター.TextChanged, Sub() Console.WriteLine("tc [" & p.Comboプリンター.Text & "] sub " & p.給紙SUBList.Items.Count & " combo " & p.Combo給紙.Items.Count)
        p.Comboプリンター.SelectedIndex = 0
        Application.DoEvents()
        Console.WriteLine("text " & p.Comboプリンター.Text & " trays " & p.Combo給紙.Items.Count)
        p.Comboプリンター.Text = "PDF"
        Console.WriteLine("ps " & p.PrintDocument1.PrinterSettings.PrinterName & " " & p.PrintDocument1.PrinterSettings.PaperSources.Count & " sub " & p.給紙SUBList.Items.Count)
        Dim d As New Drawing.Printing.PrintDocument
        d.PrinterSettings.PrinterName = "PDF"
        Console.WriteLine("d " & d.PrinterSettings.PaperSources.Count & " valid " & d.PrinterSettings.IsValid & " " & Environment.GetEnvironmentVariable("HOME"))
        Console.WriteLine("text " & p.Comboプリンター.Text & " trays " & p.Combo給紙.Items.Count)
    End Sub

End Class
