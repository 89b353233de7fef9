' Generates, stores and checks time-derived access codes, and handles several form events.
' PasswordSakusei1 turns the current clock time into an eight-digit code, keeps it in
' Time_PASSWORD1(0) and (3), and writes its four two-digit slices to paired application settings
' and to paired values under a registry subkey of HKEY_CURRENT_USER. PasswordCHK4 requires those
' two array slots to agree, then decodes PASSWORD1 by its prefix and suffix, rebuilds a code with
' the same digit shuffle and compares it with both slots, reporting the outcome through PTypeChk,
' WsKtnoJc and XsKtnoGc. The remaining handlers hide the bracing panel, highlight the chosen
' wall-opening radio, switch the data folder between the default and backup folders before
' reloading, copy the folder path to the clipboard, and map bracing radios to SujikaiSyurui codes.
Imports Microsoft
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub PasswordCHK4() '-------<<通常秘密データチェック:()アクセス用パスワード>>-------

        Dim Kchk04 As String
        Dim Kchk05 As String
        Dim Kchk06 As String
        Dim Kchk07 As String
        Dim KchkAk As String
        Dim Kchk11 As String

        ' The two slots are written together by PasswordSakusei1, so a difference wipes every
        ' stored copy: both slots, PASSWORD1, the eight Ktsc settings, the saved Password1 and the
        ' eight ProNo registry values. PTypeChk is then 1. Equal slots, both empty included, go on
        ' to the decode.
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            MessageBox.Show("特定ＰＣ解除キーの照合で、" + vbCr + "不具合が生じました。" + vbCr + _
                            vbCr + "不適当な操作が行われた" + vbCr + "可能性があります。" + vbCr + vbCr + "特定ＰＣ請求キーを変更します。", _
                "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error) 'メッセージボックス
            Time_PASSWORD1(0) = ""
            Time_PASSWORD1(3) = ""
            PASSWORD1 = ""
            'タイマー・保存キー
            SaveSetting("CyveVan", "Settei", "Ktsc01", "")
            SaveSetting("CyveVan", "Settei", "Ktsc06", "")
            SaveSetting("CyveVan", "Settei", "Ktsc02", "")
            SaveSetting("CyveVan", "Settei", "Ktsc05", "")
            SaveSetting("CyveVan", "Settei", "Ktsc03", "")
            SaveSetting("CyveVan", "Settei", "Ktsc08", "")
            SaveSetting("CyveVan", "Settei", "Ktsc04", "")
            SaveSetting("CyveVan", "Settei", "Ktsc07", "")
            '/////////////////////////////////////////////////////////
            '通常秘密データ[アクセス用パスワード]
            SaveSetting("CyveVan", "User", "Password1", "")
            'タイマー・保存キー
            'キー生成
            Dim reg1 As Microsoft.Win32.RegistryKey = _
                Microsoft.Win32.Registry.CurrentUser
            Dim regkey As Microsoft.Win32.RegistryKey
            ' CreateSubKey opens the subkey when it exists and creates it otherwise, so the
            ' blanking below works on a first run too.
            regkey = reg1.CreateSubKey(abhKbPw)
            'キー値を設定
            regkey.SetValue("ProNo01", "")
            regkey.SetValue("ProNo06", "")
            regkey.SetValue("ProNo02", "")
            regkey.SetValue("ProNo05", "")
            regkey.SetValue("ProNo03", "")
            regkey.SetValue("ProNo08", "")
            regkey.SetValue("ProNo04", "")
            regkey.SetValue("ProNo07", "")
            '/////////////////////////////////////////////////////////

            PTypeChk = 1
            Exit Sub
        End If
        Kchk04 = ""
        Kchk05 = ""
        Kchk06 = ""
        ' The first five characters must match one of two prefixes. Otherwise the sub returns
        ' without touching PTypeChk, which keeps whatever value it had before.
        If Strings.Left(PASSWORD1, 5) = abcKbPw Or Strings.Left(PASSWORD1, 5) = RbcKbPw Then
            If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Or _
                 Strings.Right(PASSWORD1, 3) = abeKbPw Then
                ' The last three characters choose the variant. The abeKbPw suffix is accepted
                ' only when Time_PASSWORD1(2) also ends with abfKbPw. Any other case returns with
                ' PTypeChk unchanged.
                If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And _
                        Strings.Right(Time_PASSWORD1(2), 3) = abfKbPw Then
                Else
                    Exit Sub '通常秘密データ[アクセス用パスワード]
                End If
                ' Kchk05 is everything after the five-character prefix. Each branch below cuts it
                ' before the first place its suffix appears, found with InStr.
                Kchk05 = Mid(PASSWORD1, 6)
                If Strings.Right(Kchk05, 3) = abdKbPw Then
                    Kchk04 = Strings.Left(Kchk05, InStr(Kchk05, abdKbPw) - 1)
                    Kchk05 = Kchk04
                    Kchk04 = ""
                ElseIf Strings.Right(Kchk05, 3) = RbdKbPw Then
                    Kchk04 = Strings.Left(Kchk05, InStr(Kchk05, RbdKbPw) - 1)
                    Kchk05 = Kchk04
                    Kchk04 = ""
                ElseIf Strings.Right(Kchk05, 3) = abeKbPw Then
                    Kchk04 = Strings.Left(Kchk05, InStr(Kchk05, abeKbPw) - 1)
                    Kchk05 = Kchk04
                    Kchk04 = ""
                    ' For the abeKbPw variant, the part of Time_PASSWORD1(2) from character 9 up
                    ' to abfKbPw is split at its first hyphen and the halves are swapped. For
                    ' example, "12-34" becomes "34-12". The password body must equal this swapped
                    ' text, or PTypeChk becomes 1.
                    Kchk07 = Mid(Time_PASSWORD1(2), 9)
                    KchkAk = Strings.Left(Kchk07, InStr(Kchk07, abfKbPw) - 1)
                    Kchk11 = Mid(KchkAk, InStr(KchkAk, "-") + 1)
                    Kchk07 = Kchk11 + "-" + Strings.Left(KchkAk, InStr(KchkAk, "-") - 1)
                    KchkAk = ""
                    Kchk11 = ""
                    If Kchk05 <> Kchk07 Then
                        PTypeChk = 1
                        Exit Sub
                    End If
                End If
                ' Removes the hyphens, leaving only digit pairs in Kchk04.
                For i = 1 To Len(Kchk05) Step 1
                    KchkAk = Mid(Kchk05, i, 1)
                    If KchkAk <> "-" Then
                        Kchk04 = Kchk04 + KchkAk
                    End If
                Next
                Kchk05 = ""
                Kchk06 = ""
                ' Each two-character pair goes through ChrW as a character code. For example,
                ' "5051" gives ChrW(50) & ChrW(51) = "23". An odd length leaves a final single
                ' digit for the last call.
                For i = 1 To Len(Kchk04) Step 2
                    Kchk05 = Kchk05 + ChrW(Mid(Kchk04, i, 2))
                Next
                ' Val reads the leading number and halves it. Str adds a leading space for
                ' positive values, which Trim removes before slicing.
                Kchk05 = Trim(Str(Val(Kchk05) / 2))
                ' Pairs are taken in the order 1,3,4,2, so "11223344" becomes "11334422". Text
                ' shorter than eight characters makes Mid return short or empty pieces.
                Kchk06 = Kchk06 + Mid(Kchk05, 1, 2)
                Kchk06 = Kchk06 + Mid(Kchk05, 5, 2)
                Kchk06 = Kchk06 + Mid(Kchk05, 7, 2)
                Kchk06 = Kchk06 + Mid(Kchk05, 3, 2)
                ' A different fixed offset is subtracted for each suffix variant. A negative
                ' result keeps its "-" sign through the padding and slicing that follow.
                If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                    Kchk04 = Trim(Str(Val(Kchk06) - SaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                    Kchk04 = Trim(Str(Val(Kchk06) - RaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw Then
                    Kchk04 = Trim(Str(Val(Kchk06) - GtcMeW))
                End If
                ' Left-pads to eight characters, for example "1234" becomes "00001234", so the
                ' fixed Mid positions below line up.
                If Len(Kchk04) < 8 Then
                    For i = 1 To 8 - Len(Kchk04)
                        Kchk04 = "0" + Kchk04
                    Next
                End If
                ' Pairs are taken in the order 1,4,3,2, the same shuffle PasswordSakusei1 applies
                ' before multiplying by 3. For example, "12345678" becomes "12785634".
                Kchk05 = ""
                Kchk05 = Kchk05 + Mid(Kchk04, 1, 2)
                Kchk05 = Kchk05 + Mid(Kchk04, 7, 2)
                Kchk05 = Kchk05 + Mid(Kchk04, 5, 2)
                Kchk05 = Kchk05 + Mid(Kchk04, 3, 2)
                ' Multiplying by 3 and padding again reproduces the stored code form. For example,
                ' 12785634 * 3 = 38356902.
                Kchk05 = Trim(Str(Val(Kchk05) * 3))
                If Len(Kchk05) < 8 Then
                    For i = 1 To 8 - Len(Kchk05)
                        Kchk05 = "0" + Kchk05
                    Next
                End If
                ' The rebuilt code must equal both slots. On success, the suffix decides the fixed
                ' PTypeChk value. The abeKbPw variant also needs the first eight characters of
                ' Time_PASSWORD1(2) to equal abgKbPw. WsKtnoJc and XsKtnoGc are always PTypeChk
                ' plus 9321 and plus 8374.
                If Kchk05 = Time_PASSWORD1(0) And Kchk05 = Time_PASSWORD1(3) Then
                    If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                        PTypeChk = 1986250000
                        WsKtnoJc = PTypeChk + 9321
                        XsKtnoGc = PTypeChk + 8374
                    ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                        PTypeChk = 1986350000
                        WsKtnoJc = PTypeChk + 9321
                        XsKtnoGc = PTypeChk + 8374
                    ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And _
                           Strings.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
                        PTypeChk = 1681963370
                        WsKtnoJc = PTypeChk + 9321
                        XsKtnoGc = PTypeChk + 8374
                    Else
                        ' Only PTypeChk is reset here. WsKtnoJc and XsKtnoGc keep their earlier
                        ' values, whereas the mismatch branch below sets them to zero.
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                    WsKtnoJc = 0  '☆.02/03/16
                    XsKtnoGc = 0

                End If
            End If
        End If
    End Sub 'end of PasswordCHK4()

    Private Sub PasswordSakusei1() '-------<<通常秘密データセットアップ用パスワード生成>>-------

        Dim P1 As Object
        Dim P2 As Object
        Dim P3 As Object
        Dim P4 As Object
        Dim Sw As String

        ' Now is turned into text using the current culture's format. The first ten characters are
        ' treated as the date, and the rest, trimmed, as the time.
        P1 = Strings.Left(Now, 10)
        P2 = Trim(Mid(Now, 11))
        P3 = ""
        ' Drops the colons, so "9:07:03" becomes "90703".
        For i = 1 To Len(P2)
            Sw = Mid(P2, i, 1)
            If Sw <> ":" Then
                P3 = P3 + Sw
            End If
        Next

        ' A one-digit hour gives five digits, so the text is left-padded to six: "90703" becomes
        ' "090703".
        If Len(P3) < 6 Then
            For i = 1 To 6 - Len(P3)
                P3 = "0" & P3
            Next
        End If
        ' P4 is the last two characters of the date part followed by the six time digits, eight
        ' characters in all.
        P4 = Strings.Right(P1, 2) & P3
        P2 = ""
        ' Pairs are reordered as 1,4,3,2, so "12345678" becomes "12785634". That is then
        ' multiplied by 3, giving "38356902". Products above 99999999 keep nine digits, since
        ' padding only lengthens.
        P2 = P2 + Mid(P4, 1, 2)
        P2 = P2 + Mid(P4, 7, 2)
        P2 = P2 + Mid(P4, 5, 2)
        P2 = P2 + Mid(P4, 3, 2)
        P2 = Trim(Str(Val(P2) * 3))
        If Len(P2) < 8 Then
            For i = 1 To 8 - Len(P2)
                P2 = "0" & P2
            Next
        End If
        ' Both slots get the same code. PasswordCHK4 treats any later difference between them as
        ' tampering.
        Time_PASSWORD1(0) = P2
        Time_PASSWORD1(3) = P2
        'タイマー・保存キー
        P1 = "1" + Mid(Time_PASSWORD1(0), 1, 2) + "0"
        SaveSetting("CyveVan", "Settei", "Ktsc01", P1)
        SaveSetting("CyveVan", "Settei", "Ktsc06", P1)

        P1 = "2" + Mid(Time_PASSWORD1(0), 3, 2) + "0"
        SaveSetting("CyveVan", "Settei", "Ktsc02", P1)
        SaveSetting("CyveVan", "Settei", "Ktsc05", P1)

        P1 = "3" + Mid(Time_PASSWORD1(0), 5, 2) + "0"
        SaveSetting("CyveVan", "Settei", "Ktsc03", P1)
        SaveSetting("CyveVan", "Settei", "Ktsc08", P1)

        P1 = "4" + Mid(Time_PASSWORD1(0), 7, 2) + "0"
        SaveSetting("CyveVan", "Settei", "Ktsc04", P1)
        SaveSetting("CyveVan", "Settei", "Ktsc07", P1)
        'キー生成
        Dim reg1 As Microsoft.Win32.RegistryKey = _
            Microsoft.Win32.Registry.CurrentUser
        Dim regkey As Microsoft.Win32.RegistryKey
        ' Same subkey that PasswordCHK4 blanks. The ProNo values mirror the Ktsc settings slice
        ' for slice.
        regkey = reg1.CreateSubKey(abhKbPw)
        'キー値を設定
        P1 = "1" + Mid(Time_PASSWORD1(0), 1, 2) + "0"
        regkey.SetValue("ProNo01", P1)
        regkey.SetValue("ProNo06", P1)

        P1 = "2" + Mid(Time_PASSWORD1(0), 3, 2) + "0"
        regkey.SetValue("ProNo02", P1)
        regkey.SetValue("ProNo05", P1)

        P1 = "3" + Mid(Time_PASSWORD1(0), 5, 2) + "0"
        regkey.SetValue("ProNo03", P1)
        regkey.SetValue("ProNo08", P1)

        P1 = "4" + Mid(Time_PASSWORD1(0), 7, 2) + "0"
        regkey.SetValue("ProNo04", P1)
        regkey.SetValue("ProNo07", P1)

    End Sub 'end of PasswordSakusei1()

    Private Sub Panel筋かい表_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Panel筋かい表.DoubleClick, GroupBox54.DoubleClick, _
                Label筋かい階４.DoubleClick, Label筋かい階３.DoubleClick, _
                Label筋かい階１.DoubleClick, Label筋かい階２.DoubleClick, _
                Label筋かい数４.DoubleClick, Label筋かい数３.DoubleClick, _
                Label筋かい数２.DoubleClick, Label筋かい数１.DoubleClick
        サブパネルToolStripMenuItem.Checked = False
        ' Double-clicking the panel or any of its labels hides the bracing table and unchecks its
        ' menu item, keeping the two in step.
        Panel筋かい表.Visible = False
    End Sub

    Private Sub Radio性能壁準耐仕様_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles _
        Radio性能壁小窓.CheckedChanged, _
        Radio性能壁腰中.CheckedChanged, _
        Radio性能壁腰大.CheckedChanged, _
        Radio性能壁掃出.CheckedChanged, _
        Radio性能壁準耐.CheckedChanged

        ' The sender's Tag (0 to 4) picks the opening type, and HMKaiko stores it as 1 to 5. The
        ' handler does not test Checked, so it also runs for the radio that is losing the check.
        HMKaiko = sender.tag + 1

        ' All five radios go back to the system Control colour, then only the one whose Tag
        ' matches the sender is tinted (192, 255, 255).
        Radio性能壁準耐.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Radio性能壁掃出.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Radio性能壁腰大.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Radio性能壁腰中.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Radio性能壁小窓.BackColor = Color.FromKnownColor(System.Drawing.KnownColor.Control)
        If sender.tag = 0 Then
            Radio性能壁準耐.BackColor = Color.FromArgb(192, 153 + 102, 153 + 102)
        End If

        If sender.tag = 1 Then
            Radio性能壁掃出.BackColor = Color.FromArgb(192, 153 + 102, 153 + 102)
        End If

        If sender.tag = 2 Then
            Radio性能壁腰大.BackColor = Color.FromArgb(192, 153 + 102, 153 + 102)
        End If

        If sender.tag = 3 Then
            Radio性能壁腰中.BackColor = Color.FromArgb(192, 153 + 102, 153 + 102)
        End If

        If sender.tag = 4 Then
            Radio性能壁小窓.BackColor = Color.FromArgb(192, 153 + 102, 153 + 102)
        End If

    End Sub

    Private Sub フォルダ変更ToolStripMenuItem_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles フォルダ変更ToolStripMenuItem.MouseEnter
        ' The backup-folder menu item is enabled only when a backup folder path is set.
        If TaihiDRIVE = "" Then
            退避フォルダToolStripMenuItem.Enabled = False
        Else
            退避フォルダToolStripMenuItem.Enabled = True
        End If
    End Sub

    Private Sub デフォルトフォルダToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles デフォルトフォルダToolStripMenuItem.Click
        Dim milyen1 As String
        Dim milyen2 As String
        milyen1 = ""
        milyen2 = ""

        ' milyen1 takes KihonFolder through the dialog's InitialDirectory and is used as the
        ' default folder below.
        OpenFileDialog1.InitialDirectory = KihonFolder
        milyen1 = OpenFileDialog1.InitialDirectory

        ' Already on the default folder: the sub only informs, then still reloads below.
        If DATADRIVE = milyen1 Then
            MessageBox.Show("現在のフォルダが、" + vbCr + _
                        "DATAの「開く・保存」に使用する" + vbCr + _
                        "デフォルトフォルダ：ライブラリ＞ドキュメント＞壁Check5" + vbCr + _
                        "です。", _
                        "フォルダ確認", _
                        MessageBoxButtons. _
                        OK, _
                        MessageBoxIcon. _
                        Information)
        Else
            If MessageBox.Show( _
                        "DATAの「開く・保存」に使用する" + vbCr + _
                        "現在のフォルダ" + vbCr + _
                        DATADRIVE + vbCr + vbCr + _
                        "デフォルトフォルダ：ライブラリ＞ドキュメント＞壁Check5" + vbCr + _
                        milyen1 + vbCr + vbCr + _
                        "退避フォルダ" + vbCr + _
                        TaihiDRIVE + vbCr + vbCr + _
                        "デフォルトフォルダに設定します。" + vbCr + vbCr + _
                        "よろしいですか？", _
                        "確認", _
                        MessageBoxButtons. _
                        YesNo, _
                        MessageBoxIcon.Question, _
                        MessageBoxDefaultButton.Button1 _
                        ) = DialogResult.Yes Then
                ' When the current folder is the backup folder, the sub switches to the default
                ' without asking. Otherwise it asks a second question. Yes makes the current
                ' folder the new backup, and No discards it.
                If DATADRIVE = TaihiDRIVE Then
                    DATADRIVE = milyen1
                Else

                    If MessageBox.Show( _
                    "現在のフォルダを、退避フォルダに設定します。" + vbCr + vbCr + _
                    "よろしいですか？", _
                    "確認", _
                    MessageBoxButtons. _
                    YesNo, _
                    MessageBoxIcon.Question, _
                    MessageBoxDefaultButton.Button1 _
                    ) = DialogResult.Yes Then
                        milyen2 = DATADRIVE
                        DATADRIVE = milyen1
                        TaihiDRIVE = milyen2
                    Else
                        DATADRIVE = milyen1
                    End If


                End If
            End If
        End If

        ' Every path ends here, including a No answer. The autosave timer is stopped while 読込操作
        ' reloads, restarted only if JidoHozonChk is set, and the save flag and elapsed HozonTime
        ' are reset.
        Timer2.Enabled = False
        読込操作()
        If JidoHozonChk = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If
        TimerHozonChk = False
        HozonTime = 0
        Panel設計概要.Select()

    End Sub

    Private Sub 退避フォルダToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 退避フォルダToolStripMenuItem.Click
        Dim milyen1 As String
        Dim milyen2 As String
        milyen1 = ""
        milyen2 = ""

        OpenFileDialog1.InitialDirectory = KihonFolder
        milyen1 = OpenFileDialog1.InitialDirectory

        ' Mirrors the default-folder handler, but switches DATADRIVE to TaihiDRIVE instead.
        If DATADRIVE = TaihiDRIVE Then
            MessageBox.Show("現在のフォルダが、" + vbCr + _
                "DATAの「開く・保存」に使用する" + vbCr + _
                "退避フォルダ" + vbCr + _
                TaihiDRIVE + vbCr + _
                "です。", _
                "フォルダ確認", _
                MessageBoxButtons. _
                OK, _
                 MessageBoxIcon. _
                Information)
        Else
            ' With no backup folder set there is nothing to switch to, so the sub only shows a
            ' message. The reload steps below still run.
            If TaihiDRIVE = "" Then
                MessageBox.Show("退避フォルダが設定されていません。", _
                "確認", _
                MessageBoxButtons. _
                OK, _
                 MessageBoxIcon. _
                Information)
            Else
                If MessageBox.Show( _
                            "DATAの「開く・保存」に使用する" + vbCr + _
                            "現在のフォルダ" + vbCr + _
                            DATADRIVE + vbCr + vbCr + _
                            "デフォルトフォルダ：ライブラリ＞ドキュメント＞壁Check5" + vbCr + _
                            milyen1 + vbCr + vbCr + _
                            "退避フォルダ" + vbCr + _
                            TaihiDRIVE + vbCr + vbCr + _
                            "退避フォルダに設定します。" + vbCr + vbCr + _
                            "よろしいですか？", _
                            "確認", _
                            MessageBoxButtons. _
                            YesNo, _
                            MessageBoxIcon.Question, _
                            MessageBoxDefaultButton.Button1) = DialogResult.Yes Then

                    ' Coming from the default folder, the sub switches straight to the backup.
                    ' From any other folder it asks whether that folder should become the new
                    ' backup.
                    If DATADRIVE = milyen1 Then
                        DATADRIVE = TaihiDRIVE
                    Else

                        If MessageBox.Show( _
                        "現在のフォルダを、退避フォルダに設定します。" + vbCr + vbCr + _
                        "よろしいですか？", _
                        "確認", _
                        MessageBoxButtons. _
                        YesNo, _
                        MessageBoxIcon.Question, _
                        MessageBoxDefaultButton.Button1 _
                        ) = DialogResult.Yes Then
                            milyen2 = DATADRIVE
                            DATADRIVE = TaihiDRIVE
                            TaihiDRIVE = milyen2
                        Else
                            DATADRIVE = TaihiDRIVE
                        End If
                    End If
                End If
            End If
        End If
        Timer2.Enabled = False
        読込操作()
        If JidoHozonChk = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If
        TimerHozonChk = False
        HozonTime = 0
        Panel設計概要.Select()

    End Sub

    Private Sub フォルダクリップToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles フォルダクリップToolStripMenuItem.Click
        ' An empty DATADRIVE skips the prompt entirely.
        If DATADRIVE <> "" Then
            If MessageBox.Show( _
                    "現在のＤＡＴＡ保存位置を、" + vbCr + _
                    "クリップボードへコピーします。" + vbCr + vbCr + _
                    "よろしいですか？" + vbCr + vbCr + _
                    "エクスプローラの上段に右クリックで貼付て、" + vbCr + _
                    "Enterキーで、場所が表示できます。", _
                    "確認", _
                    MessageBoxButtons. _
                    YesNo, _
                    MessageBoxIcon.Information, _
                    MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                ' The second argument keeps the copied path on the clipboard after the application
                ' exits.
                Clipboard.SetDataObject(DATADRIVE, True)
            End If
        End If
    End Sub


    Private Sub Radio特壁筋かい_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Radio特壁筋902.CheckedChanged, Radio特壁筋452.CheckedChanged, Radio特壁筋302.CheckedChanged, _
                Radio特壁筋90.CheckedChanged, Radio特壁筋45.CheckedChanged, Radio特壁筋30.CheckedChanged, _
                Radio特壁筋なし.CheckedChanged

        ' The first checked radio in this order decides the code, which can be 0, 1, 3, 4, 6, 7 or
        ' 9. If none is checked, SujikaiSyurui keeps its previous value.
        If Radio特壁筋なし.Checked = True Then
            SujikaiSyurui = 0
        ElseIf Radio特壁筋30.Checked = True Then
            SujikaiSyurui = 1
        ElseIf Radio特壁筋302.Checked = True Then
            SujikaiSyurui = 3
        ElseIf Radio特壁筋45.Checked = True Then
            SujikaiSyurui = 4
        ElseIf Radio特壁筋452.Checked = True Then
            SujikaiSyurui = 6
        ElseIf Radio特壁筋90.Checked = True Then
            SujikaiSyurui = 7
        ElseIf Radio特壁筋902.Checked = True Then
            SujikaiSyurui = 9
        End If

    End Sub

End Class
