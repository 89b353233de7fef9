' Pages through the floor (Yuka) and window (Mado) records, opens the sekeisya form, and checks a
' stored password. Paging moves a 1-based index within 1 to the record count, then copies that
' row's columns into the form controls. VsmTkb decodes RG1REED, RG2REED and RG3REED, which
' PswKakunin then passes to GetSetting as the registry names, so VsmTkb should run first.
Partial Public Class HikariMain
    Inherits System.Windows.Forms.Form

    Private Sub Button床面積一覧_Click(sender As System.Object, e As System.EventArgs) Handles Button床面積次.Click, Button床面積前.Click
        ' Tag 0 steps forward and tag 1 steps back, clamped to 1..YukaCount; any other tag only
        ' redraws the current row. At index 3 of 3, a forward step stays at 3.
        If sender.tag = 0 Then
            If YukaIndex < YukaCount Then
                YukaIndex = YukaIndex + 1
            End If
        ElseIf sender.tag = 1 Then
            If YukaIndex > 1 Then
                YukaIndex = YukaIndex - 1
            End If
        End If
        '
        Combo面積居室名.Text = Yuka(YukaIndex, 0)
        Text部屋寸法１.Text = Yuka(YukaIndex, 1)
        Text部屋寸法２.Text = Yuka(YukaIndex, 2)
        ' Column 3 is shown to two decimals, so 12.5 displays as "12.50".
        Label床面積.Text = Format(Yuka(YukaIndex, 3), "0.00")
        Combo階数.Text = Yuka(YukaIndex, 4)
        Label登録数.Text = YukaIndex & " / " & YukaCount
    End Sub

    Private Sub Button窓面積一覧_Click(sender As System.Object, e As System.EventArgs) Handles Button窓面積次.Click, Button窓面積前.Click
        ' Same stepping rules as the floor list, using MadoIndex and MadoCount.
        If sender.tag = 0 Then
            If MadoIndex < MadoCount Then
                MadoIndex = MadoIndex + 1
            End If
        ElseIf sender.tag = 1 Then
            If MadoIndex > 1 Then
                MadoIndex = MadoIndex - 1
            End If
        End If
        '
        Combo窓位置.Text = Mado(MadoIndex, 0)
        Text窓寸法１.Text = Mado(MadoIndex, 1)
        Text窓寸法２.Text = Mado(MadoIndex, 2)
        Text窓箇所.Text = Mado(MadoIndex, 3)
        Combo窓居室名.Text = Mado(MadoIndex, 4)
        Label窓登録数.Text = MadoIndex & " / " & MadoCount
    End Sub

    Private Sub Button設計者選択_Click_1(sender As System.Object, e As System.EventArgs) Handles Button設計者選択.Click
        ' Toolbar and tabs are disabled while sekeisya is open and are not re-enabled here.
        ToolStrip1.Enabled = False
        TabControl1.Enabled = False
        sekeisya.Show()
    End Sub
    '
    Private Sub PswKakunin()
        Dim r() As Byte
        Dim a As Integer
        Dim c As String
        '
        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
        ' An empty stored value skips decoding, so the match below fails.
        If PASSWORD1 = "" Then
        Else
            ' Base - 64 string
            r = System.Convert.FromBase64String(PASSWORD1)
            PASSWORD1 = System.Text.Encoding.UTF8.GetString(r)
            ' Base - 64 string
            r = System.Convert.FromBase64String(abeKbPw)
            abeKbPw = System.Text.Encoding.UTF8.GetString(r)
            c = abeKbPw
            abeKbPw = ""
            ' The decoded text is read two characters at a time, and each pair is passed to ChrW
            ' as a character code.
            For a = 1 To Len(c) Step 2
                abeKbPw = abeKbPw + ChrW(Mid(c, a, 2))
            Next
        End If
        ' Only a match between the last three characters of the stored password and the rebuilt
        ' abeKbPw sets YukoKigenChk2.
        If PASSWORD1 <> "" And Strings.Right(PASSWORD1, 3) = abeKbPw Then '(文字列の右から3文字を取り出す)
            YukoKigenChk2 = True
        Else
            MessageBox.Show("体験版・一般壁量計算版の制限について" + vbCr + _
                vbCr + _
                "１．DATAの保存は出来ません。" + vbCr + _
                "２．印刷は、プレビュー出来ますが、" + vbCr + _
                "　　プリンターに印刷は、出来ません。" _
                , "体験版・一般壁量計算版の制限", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
    '
    Private Sub VsmTkb()
        RG1REED = "S2FiZUNoazU="
        RG2REED = "UHNXb3Jk"
        RG3REED = "TW9qaXJldHU="
        Dim r() As Byte
        ' Base - 64 string
        r = System.Convert.FromBase64String(RG1REED)
        RG1REED = System.Text.Encoding.UTF8.GetString(r)
        ' Base - 64 string
        r = System.Convert.FromBase64String(RG2REED)
        RG2REED = System.Text.Encoding.UTF8.GetString(r)
        ' Base - 64 string
        r = System.Convert.FromBase64String(RG3REED)
        RG3REED = System.Text.Encoding.UTF8.GetString(r)
    End Sub
End Class
