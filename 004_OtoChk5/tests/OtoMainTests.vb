Imports OtoChk5

Public Class OtoMainTests

    <Fact>
    Public Sub Probe()
        Dialogs.Answer(DialogResult.OK)
        Dim main = OtoChk5.My.MyProject.Forms.OtoMain
        main.Show()
        Application.DoEvents()
        Dim ins = OtoChk5.My.MyProject.Forms.insatu
        Dim r = ins.PrintDocument1.PrinterSettings.PrinterName & "/" & ins.PrintDocument1.PrinterSettings.PaperSources.Count
        Dialogs.Answer(DialogResult.OK)
        ins.Show()
        Application.DoEvents()
        r &= "|" & ins.PrintDocument1.PrinterSettings.PrinterName & "/" & ins.PrintDocument1.PrinterSettings.PaperSources.Count
        ins.Comboプリンター.SelectedIndex = 0
        Application.DoEvents()
        r &= "|" & ins.PrintDocument1.PrinterSettings.PrinterName & "/" & ins.PrintDocument1.PrinterSettings.PaperSources.Count & "/" & ins.Combo給紙.Items.Count
        r &= "/" & ins.給紙SUBList.Items.Count
        AddHandler ins.Comboプリンター.TextChanged, Sub() r &= "[TC]"
        AddHandler ins.Comboプリンター.SelectedIndexChanged, Sub() r &= "[SIC]"
        ins.Comboプリンター.SelectedIndex = -1
        ins.Comboプリンター.SelectedIndex = 0
        r &= "/" & ins.給紙SUBList.Items.Count & "/" & ins.Combo給紙.Items.Count
        Dim ps As New System.Drawing.Printing.PrinterSettings
        ps.PrinterName = "PDF"
        r &= "|" & ps.PaperSources.Count
        Assert.Equal("x", r)
    End Sub

End Class
