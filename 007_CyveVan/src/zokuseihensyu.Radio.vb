Partial Public Class zokuseihensyu

    '各グループの選択ボタン：チェックされたボタンを示し、基準点・帖数・火打種類は Tag の値を取る
    Private Sub Radio選択_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        RadioButton準壁1.CheckedChanged, RadioButton準壁2.CheckedChanged, RadioButton準壁3.CheckedChanged, RadioButton準壁4.CheckedChanged, _
        RadioButton準壁5.CheckedChanged, RadioButton準壁6.CheckedChanged, RadioButtonＸ方向.CheckedChanged, RadioButtonＹ方向.CheckedChanged, _
        Radio基準ＣＤ.CheckedChanged, Radio基準ＣＭ.CheckedChanged, Radio基準ＣＵ.CheckedChanged, Radio基準ＬＤ.CheckedChanged, Radio基準ＬＭ.CheckedChanged, _
        Radio基準ＬＵ.CheckedChanged, Radio基準ＲＤ.CheckedChanged, Radio基準ＲＭ.CheckedChanged, Radio基準ＲＵ.CheckedChanged, Radio小屋太陽１.CheckedChanged, _
        Radio小屋太陽２.CheckedChanged, Radio帖数05.CheckedChanged, Radio帖数10h.CheckedChanged, Radio帖数10v.CheckedChanged, Radio帖数125.CheckedChanged, _
        Radio帖数1h.CheckedChanged, Radio帖数1v.CheckedChanged, Radio帖数2.CheckedChanged, Radio帖数3h.CheckedChanged, Radio帖数3v.CheckedChanged, _
        Radio帖数45.CheckedChanged, Radio帖数6h.CheckedChanged, Radio帖数6v.CheckedChanged, Radio帖数8.CheckedChanged, Radio帖数直.CheckedChanged, _
        Radio性能壁小窓.CheckedChanged, Radio性能壁掃出.CheckedChanged, Radio性能壁準耐.CheckedChanged, Radio性能壁腰中.CheckedChanged, Radio性能壁腰大.CheckedChanged, _
        Radio接金065.CheckedChanged, Radio接金10.CheckedChanged, Radio接金14.CheckedChanged, Radio接金16.CheckedChanged, Radio接金18.CheckedChanged, _
        Radio接金28.CheckedChanged, Radio接金37.CheckedChanged, Radio接金47.CheckedChanged, Radio接金56.CheckedChanged, Radio火打木１.CheckedChanged, _
        Radio火打木２.CheckedChanged, Radio火打木３.CheckedChanged, Radio火打金１.CheckedChanged, Radio火打金２.CheckedChanged, Radio火打金３.CheckedChanged, _
        Radio用途その他.CheckedChanged, Radio用途バルコニー.CheckedChanged, Radio筋かい30.CheckedChanged, Radio筋かい302.CheckedChanged, Radio筋かい45.CheckedChanged, _
        Radio筋かい452.CheckedChanged, Radio筋かい90.CheckedChanged, Radio筋かい902.CheckedChanged, Radio筋かい変更有.CheckedChanged, Radio筋かい変更無.CheckedChanged, _
        Radio筋かい無.CheckedChanged
        ' 基準点は背景色、他は RadioButton壁選択 と同じく Popup で、チェックされたボタンだけを示す
        Dim Kijun As Boolean = sender.Name.StartsWith("Radio基準")
        ' Every radio button in the sender's own container is reset to the unmarked look, so each
        ' group box acts as one group and at most one button keeps the highlight; sender is typed
        ' Object, so Parent, Name, Checked and Tag are reached by late binding.
        For Each b As Control In sender.Parent.Controls
            If TypeOf b Is RadioButton Then
                If Kijun Then b.BackColor = Color.FromKnownColor(KnownColor.Control) Else DirectCast(b, RadioButton).FlatStyle = FlatStyle.Standard
            End If
        Next
        ' CheckedChanged fires twice on a switch, once for the button losing its check and once
        ' for the one gaining it; the losing one stops after the reset, so values are read only
        ' from the newly checked button.
        If sender.Checked = False Then Exit Sub
        ' The reset runs first, so the sender's highlight set here is not wiped by the loop.
        If Kijun Then sender.BackColor = Color.FromArgb(192, 255, 255) Else sender.FlatStyle = FlatStyle.Popup

        ' In this handler, buttons from the other groups change only their look and store no
        ' value.
        If Kijun Then
            ' Val reads the leading number of the Tag, so a Tag of "3" gives 3 and a Tag with no
            ' leading digits gives 0.
            Kijunten = Val(sender.Tag)
        ElseIf sender.Name.StartsWith("Radio帖数") Then
            TatamiMai = Val(sender.Tag)
        ElseIf sender.Name.StartsWith("Radio火打") Then
            HiutiBangoINSub = Val(sender.Tag)
            ' Val always takes a period as the decimal point, whatever the culture, so a label
            ' text of "1.25" gives 1.25.
            HiutiMensekiSub = Val(Label負担面積.Text)           '呼出2 の１本当り負担面積
            Call HiutiSanteiSub()
        End If
    End Sub

End Class
