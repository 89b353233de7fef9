Partial Public Class KukiMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The save runs only when YukoKigenChk2 is True, and PswKakunin is the only code shown that
    ''' sets it. While it is False, this handler stops here and no dialog opens.
    ''' </summary>
    Private Sub ToolStrip保存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip保存.Click
        Dim Result As System.Windows.Forms.DialogResult
        Dim kihonDrive As String = ""

        If YukoKigenChk2 Then
        Else
            MessageBox.Show("性能表示計算仕様ではないので、保存できません。", "保存不能", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        SaveFileDialog1.OverwritePrompt = True

        '項目更新
        HyosiKomoku()

        ' The tabs and toolbar stay disabled while the dialog is open. They are enabled again at
        ' the end on both the OK path and the cancel path.
        TabControl1.Enabled = False
        ToolStrip1.Enabled = False

        kihonDrive = KihonFolder
        ' A folder remembered from the last load wins. Otherwise the dialog starts in KihonFolder
        ' if that folder exists, and in My Documents if it does not.
        If DATADRIVE = "" Then
            If System.IO.Directory.Exists(kihonDrive) Then
                SaveFileDialog1.InitialDirectory = kihonDrive
            Else
                SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            End If
        Else
            SaveFileDialog1.InitialDirectory = DATADRIVE
        End If
        SaveFileDialog1.Filter = "空気Check用ファイル(*.ukbn)|*.ukbn"          '拡張子指定
        If FileName = "" Then
            SaveFileDialog1.FileName = ""
        Else
            ' Everything from the first "." on is cut, and FileName itself is shortened, so
            ' "house.v2.ukbn" is offered as "house". The dialog then supplies the .ukbn extension
            ' from the filter.
            If InStr(FileName, ".") > 0 Then
                FileName = Strings.Left(FileName, (InStr(FileName, ".") - 1))
            End If
            SaveFileDialog1.FileName = FileName
        End If

        Result = SaveFileDialog1.ShowDialog

        ' savefile runs only when the dialog is confirmed. Cancelling leaves the title and the
        ' file untouched.
        If Result = System.Windows.Forms.DialogResult.OK Then
            'ファイル保存
            savefile()

            ' Komoku(0) was just refreshed by HyosiKomoku, so the title shows the current project
            ' name.
            Me.Text = "空気Ｃｈｅｃｋ５ ver" & VERSION & "　　" & Komoku(0)
        End If

        TabControl1.Enabled = True
        ToolStrip1.Enabled = True
    End Sub

    Private Sub Button設計者選択_Click(sender As System.Object, e As System.EventArgs) Handles Button設計者選択.Click
        ' Show does not wait for the window to close, and nothing here enables these controls
        ' again.
        ToolStrip1.Enabled = False
        TabControl1.Enabled = False
        sekeisya.Show()
    End Sub

    '-------------------------
    ' ホルムアルデヒド対策
    '-------------------------
    Private Sub Check内装材ロ_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Check内装材ロ.CheckedChanged
        ' Unticking ロ disables the product boxes but keeps their ticks and grades. The print
        ' routine still reads them whenever ロ is ticked.
        Group特定木質建材.Enabled = Check内装材ロ.Checked
        Checkパーティクル使用.Enabled = Check内装材ロ.Checked
        CheckＭＤＦ使用.Enabled = Check内装材ロ.Checked
        Check合板使用.Enabled = Check内装材ロ.Checked
        Check構造用パネル使用.Enabled = Check内装材ロ.Checked
        Checkフローリング使用.Enabled = Check内装材ロ.Checked
        Check集成材使用.Enabled = Check内装材ロ.Checked
        Check単板使用.Enabled = Check内装材ロ.Checked
    End Sub

    Private Sub Check建材使用_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Checkパーティクル使用.CheckedChanged, CheckＭＤＦ使用.CheckedChanged, Check合板使用.CheckedChanged, Check構造用パネル使用.CheckedChanged, Checkフローリング使用.CheckedChanged, Check集成材使用.CheckedChanged, Check単板使用.CheckedChanged
        ' 建材ごとの枠に、使用チェックと等級１〜３のラジオが入っている
        For Each r As RadioButton In CType(sender, CheckBox).Parent.Controls.OfType(Of RadioButton)()
            r.Enabled = sender.Checked
        Next
    End Sub

    Private Sub Radio等級_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radioパーティクル１.CheckedChanged, Radioパーティクル２.CheckedChanged, Radioパーティクル３.CheckedChanged, RadioＭＤＦ１.CheckedChanged, RadioＭＤＦ２.CheckedChanged, RadioＭＤＦ３.CheckedChanged, Radio合板１.CheckedChanged, Radio合板２.CheckedChanged, Radio合板３.CheckedChanged, Radio構造用１.CheckedChanged, Radio構造用２.CheckedChanged, Radio構造用３.CheckedChanged, Radioフローリング１.CheckedChanged, Radioフローリング２.CheckedChanged, Radioフローリング３.CheckedChanged, Radio集成材１.CheckedChanged, Radio集成材２.CheckedChanged, Radio集成材３.CheckedChanged, Radio単板１.CheckedChanged, Radio単板２.CheckedChanged, Radio単板３.CheckedChanged
        ' ラジオ１/２/３ = 等級２/３/４（data_read の逆）
        If sender.Checked = False Then Exit Sub
        If sender Is Radioパーティクル１ Then Gohan(0) = 2
        If sender Is Radioパーティクル２ Then Gohan(0) = 3
        If sender Is Radioパーティクル３ Then Gohan(0) = 4
        If sender Is RadioＭＤＦ１ Then Gohan(1) = 2
        If sender Is RadioＭＤＦ２ Then Gohan(1) = 3
        If sender Is RadioＭＤＦ３ Then Gohan(1) = 4
        If sender Is Radio合板１ Then Gohan(2) = 2
        If sender Is Radio合板２ Then Gohan(2) = 3
        If sender Is Radio合板３ Then Gohan(2) = 4
        If sender Is Radio構造用１ Then Gohan(3) = 2
        If sender Is Radio構造用２ Then Gohan(3) = 3
        If sender Is Radio構造用３ Then Gohan(3) = 4
        If sender Is Radioフローリング１ Then Gohan(4) = 2
        If sender Is Radioフローリング２ Then Gohan(4) = 3
        If sender Is Radioフローリング３ Then Gohan(4) = 4
        If sender Is Radio集成材１ Then Gohan(5) = 2
        If sender Is Radio集成材２ Then Gohan(5) = 3
        If sender Is Radio集成材３ Then Gohan(5) = 4
        If sender Is Radio単板１ Then Gohan(6) = 2
        If sender Is Radio単板２ Then Gohan(6) = 3
        If sender Is Radio単板３ Then Gohan(6) = 4
    End Sub

    '-------------------------
    ' 住宅全体の換気
    '-------------------------
    Private Sub Radio気密住宅_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radio気密住宅.CheckedChanged, Radio気密住宅以外.CheckedChanged
        ' The same handler runs for both buttons of the pair, so the state is worked out from
        ' Radio気密住宅 alone and not from sender.
        If Radio気密住宅.Checked Then
            KimituJutaku = 1
        Else
            KimituJutaku = 0
        End If
        Group気密住宅.Enabled = Radio気密住宅.Checked
        Group気密住宅以外.Enabled = Not Radio気密住宅.Checked
        Text気密住宅床面積.Enabled = Radio気密住宅.Checked
        Label17.Enabled = Radio気密住宅.Checked
        Label18.Enabled = Radio気密住宅.Checked
    End Sub

    Private Sub Radio気密住以外_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radio気密住以外自然.CheckedChanged, Radio気密住以外その他.CheckedChanged
        ' Only the 自然 button is tested. Any other state, including neither button being checked,
        ' gives 1.
        If Radio気密住以外自然.Checked Then
            KimituJutakuGaiKanki = 0
        Else
            KimituJutakuGaiKanki = 1
        End If
    End Sub

    Private Sub Radio気密住換気_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radio気密住自然.CheckedChanged, Radio気密住機械.CheckedChanged, Radio気密住その他.CheckedChanged
        ' The first checked button wins, and anything other than 自然 or 機械 counts as 2.
        If Radio気密住自然.Checked Then
            KimituJutakuKanki = 0
        ElseIf Radio気密住機械.Checked Then
            KimituJutakuKanki = 1
        Else
            KimituJutakuKanki = 2
        End If
        Group気密住自然.Enabled = Radio気密住自然.Checked
        Group気密住機械.Enabled = Radio気密住機械.Checked
    End Sub

    Private Sub Radio気密住自然区分_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radio気密住自然地域１.CheckedChanged, Radio気密住自然地域２.CheckedChanged, Radio気密住自然隙間１.CheckedChanged, Radio気密住自然隙間２.CheckedChanged, Radio気密住機械排気隙間１.CheckedChanged, Radio気密住機械排気隙間２.CheckedChanged
        ' All three pairs share this handler, so each change recomputes all three flags. A pair
        ' with neither button checked reads as 1.
        If Radio気密住自然地域１.Checked Then KimituJutakuKankiTiiki = 0 Else KimituJutakuKankiTiiki = 1
        If Radio気密住自然隙間１.Checked Then KimituJutakuKankiSukima1 = 0 Else KimituJutakuKankiSukima1 = 1
        If Radio気密住機械排気隙間１.Checked Then KimituJutakuKankiSukima2 = 0 Else KimituJutakuKankiSukima2 = 1
    End Sub

    Private Sub Radio気密住機械方式_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radio気密住機械給機.CheckedChanged, Radio気密住機械排気.CheckedChanged, Radio気密住機械ダクト.CheckedChanged
        If Radio気密住機械給機.Checked Then
            KikaiKankiHosiki = 0
        ElseIf Radio気密住機械排気.Checked Then
            KikaiKankiHosiki = 1
        Else
            KikaiKankiHosiki = 2
        End If
        ' Only one mode's button and inputs are active at a time, so each Button計算 case matches
        ' the visible mode.
        Button自然給排気開口面積計算.Enabled = Radio気密住機械給機.Checked
        Group気密住機械排気隙間.Enabled = Radio気密住機械排気.Checked
        Text気密住機械排気天井高.Enabled = Radio気密住機械排気.Checked
        Button気密住機械排気計算.Enabled = Radio気密住機械排気.Checked
    End Sub

    Private Sub Button計算_Click(sender As System.Object, e As System.EventArgs) Handles Button気密住自然隙間計算.Click, Button自然給排気開口面積計算.Click, Button気密住機械排気計算.Click
        ' Val returns 0 for empty or non-numeric text, so a blank floor area gives results of 0
        ' and no error.
        YukaMenseki = Val(Text気密住宅床面積.Text)
        ' The clicked button's Tag chooses the formula. A Tag outside 0 to 2 changes nothing.
        Select Case sender.tag
            Case 0 ' 自然換気：自然給排気口の有効開口面積
                ' 単位有効開口面積（cm2/㎡）は地域区分と有効相当隙間面積による。値は概要タブが挙げる
                ' 「木造住宅のための住宅性能表示」（(財)日本住宅・木材技術センター）の、気密住宅の自然換気の基準の表
                '             ２を超え５以下  ２以下
                '   Ⅰ・Ⅱ地域        2            4
                '   Ⅲ〜Ⅵ地域        4            6
                If KimituJutakuKankiTiiki = 0 Then
                    ' For example, region Ⅰ・Ⅱ with a gap area of 2 or less and 100 ㎡ of floor
                    ' gives 4 × 100 = 400 cm2.
                    If KimituJutakuKankiSukima1 = 0 Then TaniYukoKaiko = 2 Else TaniYukoKaiko = 4
                Else
                    If KimituJutakuKankiSukima1 = 0 Then TaniYukoKaiko = 4 Else TaniYukoKaiko = 6
                End If
                YukoKaiko = Math.Round(TaniYukoKaiko * YukaMenseki, 2)
                Label気密住自然隙間面積.Text = YukoKaiko
            Case 1 ' 給気機：排気口の有効開口面積（3cm2/㎡以上）
                ' For example, 120.5 ㎡ gives 3 × 120.5 = 361.5 cm2.
                YukoKaiko = Math.Round(3 * YukaMenseki, 2)
                Label自然給排気開口面積.Text = YukoKaiko
            Case 2 ' 排気機：換気量 Ｑ＝ｎ×Ａ／ａ（ａ＝1.0）
                TenjoTakasa = Val(Text気密住機械排気天井高.Text)
                ' The volume is truncated before multiplying. For 120.5 ㎡ × 2.4 m = 289.2 → 289
                ' m3, rate 0.3 gives 86.7 m3/h.
                If KimituJutakuKankiSukima2 = 0 Then TaniHituyoKanki = 0.3 Else TaniHituyoKanki = 0.4
                HituyoKankiRyo = Math.Round(TaniHituyoKanki * Fix(YukaMenseki * TenjoTakasa), 2)
                Label気密住機械排気住宅気積.Text = Fix(YukaMenseki * TenjoTakasa)
                Label気密住機械排気換気量.Text = HituyoKankiRyo
        End Select
    End Sub

    '-------------------------
    ' 局所換気
    '-------------------------
    Private Sub Check局所換気_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Check台所換気１.CheckedChanged, Check浴室換気１.CheckedChanged, Check便所換気１.CheckedChanged
        ' Each room's second and third boxes follow that room's first box. Their ticks remain when
        ' they are disabled.
        Check台所換気２.Enabled = Check台所換気１.Checked
        Check台所換気３.Enabled = Check台所換気１.Checked
        Check浴室換気２.Enabled = Check浴室換気１.Checked
        Check浴室換気３.Enabled = Check浴室換気１.Checked
        Check便所換気２.Enabled = Check便所換気１.Checked
        Check便所換気３.Enabled = Check便所換気１.Checked
    End Sub

    '
    Private Sub PswKakunin()
        Dim r() As Byte
        Dim a As Integer
        Dim c As String
        '
        PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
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
            For a = 1 To Len(c) Step 2
                abeKbPw = abeKbPw + ChrW(Mid(c, a, 2))
            Next
        End If
        ' Only the last three characters of the stored value are compared.
        If PASSWORD1 <> "" And Strings.Right(PASSWORD1, 3) = abeKbPw Then '(文字列の右から3文字を取り出す)
            ' The flag enables saving, and insatu leaves out the trial watermark while it is True.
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
        ' These are the registry application, section and key names, decoded once so PswKakunin
        ' can pass them to GetSetting.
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
