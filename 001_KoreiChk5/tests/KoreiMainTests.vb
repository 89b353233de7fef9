Imports KoreiChk5

Public Class KoreiMainTests

    <Fact>
    Public Sub Start_ShowsTrialNoticeThenMainWindow()
        Dialogs.Answer(DialogResult.OK)
        Dim main = KoreiChk5.My.MyProject.Forms.KoreiMain
        main.Show()
        Application.DoEvents()
        Assert.True(main.Visible)
        Assert.False(Module1.YukoKigenChk2)
        Assert.Contains(Dialogs.Texts, Function(t) t.Contains("体験版"))
    End Sub

End Class
