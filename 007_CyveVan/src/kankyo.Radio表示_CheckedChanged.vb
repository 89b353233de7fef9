' Handlers for two radio-button groups on the kankyo form, one for the display option and one for
' the ground type. Each handler resets every button in its group to the system control colour,
' then highlights the button whose number matches the sender's Tag. The display handler can also
' show a one-off scaling notice, tracked through HyojiKaisu.
Partial Public Class kankyo
    Inherits System.Windows.Forms.Form

    '全体的な参照　'表示拡大時は　2　のみ。

#Region "表示方法を決定するコントロール"

    '選択コントロール内では、時も複数あるので、名称拡大率 0 1 2 

    '表示方法だけ。表示の数  
    Private Sub Radio表示_CheckedChanged(sender As Object, e As EventArgs) Handles Radio表示3.CheckedChanged, Radio表示2.CheckedChanged, Radio表示1.CheckedChanged, Radio表示5.CheckedChanged, Radio表示4.CheckedChanged

        Radio表示1.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio表示2.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio表示3.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio表示4.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio表示5.BackColor = Color.FromKnownColor(KnownColor.Control)

        ' The late-bound Tag of whichever button raised the event, whether it is being checked or
        ' unchecked, picks the highlighted button; a Tag outside 1–5 leaves none highlighted.
        Select Case sender.tag
            Case 1
                Radio表示1.BackColor = Color.FromArgb(192, 255, 255)
            Case 2
                Radio表示2.BackColor = Color.FromArgb(192, 255, 255)
            Case 3
                Radio表示3.BackColor = Color.FromArgb(192, 255, 255)
            Case 4
                Radio表示4.BackColor = Color.FromArgb(192, 255, 255)
            Case 5
                Radio表示5.BackColor = Color.FromArgb(192, 255, 255)
        End Select

        ' The highlight above still applies in these cases; only the notice logic below is
        ' skipped.
        If KanSaisyoChk = True Then Exit Sub
        If Radio表示1.Checked = True Then Exit Sub

        ' HyojiKaisu flips on each pass: with 0 and Tag 3 the notice shows and it becomes 1, and
        ' the next pass with any Tag sets it back to 0 without a notice.
        If HyojiKaisu = 0 And sender.tag > 1 Then
            MessageBox.Show("Windows10で画面表示を、" & vbCr & _
                            "125%以上に設定している場合、有効です。" & vbCr & vbCr & _
                            "必ず、Windows画面、右クリック、「ディスプレイ設定」" & vbCr & _
                            "「テキスト、アプリ、その他の項目のサイズを変更する」" & vbCr & _
                            "に表示されている拡大率と、同じ数値を選択しましょう。", _
                            "情報", _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Information, _
                            MessageBoxDefaultButton.Button1)
            HyojiKaisu = 1
        Else
            HyojiKaisu = 0
        End If

    End Sub

#End Region

#Region "地盤種別のコントロール"


    ''' <summary>
    ''' Same reset-then-highlight pattern for three buttons with Tags 1–3, touching no other state.
    ''' </summary>
    Private Sub Radio第１種地盤_CheckedChanged(sender As Object, e As EventArgs) Handles Radio第３種地盤.CheckedChanged, Radio第２種地盤.CheckedChanged, Radio第１種地盤.CheckedChanged

        Radio第１種地盤.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio第２種地盤.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio第３種地盤.BackColor = Color.FromKnownColor(KnownColor.Control)

        Select Case sender.tag
            Case 1
                Radio第１種地盤.BackColor = Color.FromArgb(192, 255, 255)
            Case 2
                Radio第２種地盤.BackColor = Color.FromArgb(192, 255, 255)
            Case 3
                Radio第３種地盤.BackColor = Color.FromArgb(192, 255, 255)
        End Select

    End Sub

#End Region

End Class
