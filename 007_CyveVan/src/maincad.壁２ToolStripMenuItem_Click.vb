' Gates the save command behind a licence check. PasswordCHK18 compares a stored registration
' string with digit strings read from settings and the registry, and sets PTypeChk to 1 (the trial
' value, going by the handler's message) or to one of three fixed licence values. The click
' handler reads those stores, or a work file plus the running helper processes, to set PTypeChk,
' getP03 and ten check fields, and it saves only when all of them agree. MojiG replaces abeKbPw
' with its Base64-decoded text in place. PTypeChk, PASSWORD1 and Time_PASSWORD1 are the state
' these methods share.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decides PTypeChk, WsKtnoJc and XsKtnoGc from PASSWORD1 and Time_PASSWORD1. When the prefix
    ''' or suffix of PASSWORD1 is not recognised it returns without touching PTypeChk, so the value
    ''' the caller set earlier stands.
    ''' </summary>
    Private Sub PasswordCHK18()
        'パスワード処理
        '体験版初期解除チェック、ソフト起動後１度目のキックイン数が一致しない
        If Time_PASSWORD1(0) <> Time_PASSWORD1(3) Then
            ' Time_PASSWORD1(0) and (3) are each built from a different store, settings values and
            ' registry values. A mismatch forces the trial value before any parsing.
            PTypeChk = 1
            Exit Sub
        End If
        Dim isum As Integer
        Dim SgetP1 As String = ""
        Dim SgetP3 As String = ""
        Dim SgetP4 As String = ""
        'パスワードが一致した場合で
        If Strings.Left(PASSWORD1, 5) = abcKbPw Or Strings.Left(PASSWORD1, 5) = RbcKbPw Then
            If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Or Strings.Right(PASSWORD1, 3) = abeKbPw Then
                'パスワードの右３ケタで
                If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                    '概要版として処理
                ElseIf Not (Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Right(Time_PASSWORD1(2), 3) = abfKbPw) Then
                    ' The abeKbPw suffix counts only when the last three characters of
                    ' Time_PASSWORD1(2) also equal abfKbPw. Otherwise PTypeChk is left as it was.
                    Exit Sub
                End If

                ' Drops the five-character prefix. Each branch below then cuts at the first
                ' occurrence of the suffix, which is the true end only when the suffix text does
                ' not also appear earlier in the body.
                SgetP3 = Mid$(PASSWORD1, 6)
                Dim AscB1 As String
                Dim ASGnfD0 As String
                Dim ASGnfD As String
                Dim ASGnfD1 As String
                If Strings.Right(SgetP3, 3) = abdKbPw Then
                    SgetP1 = Strings.Left(SgetP3, InStr(SgetP3, abdKbPw) - 1)
                    SgetP3 = SgetP1
                    SgetP1 = ""
                ElseIf Strings.Right(SgetP3, 3) = RbdKbPw Then
                    SgetP1 = Strings.Left(SgetP3, InStr(SgetP3, RbdKbPw) - 1)
                    SgetP3 = SgetP1
                    SgetP1 = ""
                ElseIf Strings.Right(SgetP3, 3) = abeKbPw Then
                    '性能表示の場合を追加
                    SgetP1 = Strings.Left(SgetP3, InStr(SgetP3, abeKbPw) - 1)
                    SgetP3 = SgetP1
                    SgetP1 = ""
                    ' Takes Time_PASSWORD1(2) from its ninth character up to abfKbPw and swaps the
                    ' parts around the first hyphen, so "12-34" becomes "34-12". If the hyphen or
                    ' abfKbPw is absent, InStr gives 0 and Left is passed -1, which raises an
                    ' exception.
                    ASGnfD = Mid$(Time_PASSWORD1(2), 9)
                    ASGnfD0 = Strings.Left(ASGnfD, InStr(ASGnfD, abfKbPw) - 1)
                    ASGnfD1 = Mid$(ASGnfD0, InStr(ASGnfD0, "-") + 1)
                    ASGnfD = ASGnfD1 + "-" + Strings.Left(ASGnfD0, InStr(ASGnfD0, "-") - 1)
                    ASGnfD0 = ""
                    ASGnfD1 = ""
                    ' The password body must equal that swapped registry text exactly, or the
                    ' result is trial.
                    If SgetP3 <> ASGnfD Then
                        PTypeChk = 1
                        Exit Sub
                    End If
                End If

                'パスワード取得先文字分離
                For isum = 1 To Len(SgetP3)
                    AscB1 = Mid$(SgetP3, isum, 1)
                    If AscB1 <> "-" Then
                        SgetP1 = SgetP1 + AscB1
                    End If
                Next

                SgetP3 = ""
                SgetP4 = ""
                '数字の合算
                For isum = 1 To Len(SgetP1) Step 2
                    SgetP3 = SgetP3 & ChrW(CInt(Mid$(SgetP1, isum, 2)))
                Next
                ' Val reads the leading number and the result is halved, so "18" becomes "9". Str
                ' adds a leading space for positive numbers, which Trim removes. An odd number
                ' leaves ".5" in the text, and that text then takes part in the slicing below.
                SgetP3 = Trim(Str(Val(SgetP3) / 2))

                ' Reorders the two-digit groups 1, 3, 4, 2: "11223344" becomes "11334422". Groups
                ' past the end of a shorter string add nothing.
                SgetP4 = SgetP4 & Mid$(SgetP3, 1, 2)
                SgetP4 = SgetP4 & Mid$(SgetP3, 5, 2)
                SgetP4 = SgetP4 & Mid$(SgetP3, 7, 2)
                SgetP4 = SgetP4 & Mid$(SgetP3, 3, 2)

                '一般用
                If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                    ' Subtracts the constant tied to the suffix. A negative result keeps its minus
                    ' sign, and that sign then counts toward the eight characters.
                    SgetP1 = Trim(Str(Val(SgetP4) - SaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                    SgetP1 = Trim(Str(Val(SgetP4) - RaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw Then
                    SgetP1 = Trim(Str(Val(SgetP4) - GtcMeW))
                End If
                ' Left-pads to eight characters, so "1234" becomes "00001234". Longer strings are
                ' kept as they are.
                If Len(SgetP1) < 8 Then
                    For isum = 1 To 8 - Len(SgetP1)
                        SgetP1 = "0" + SgetP1
                    Next
                End If
                SgetP3 = ""
                ' Takes the groups at positions 1, 7, 5, 3: "11223344" becomes "11443322".
                SgetP3 = SgetP3 & Mid$(SgetP1, 1, 2)
                SgetP3 = SgetP3 & Mid$(SgetP1, 7, 2)
                SgetP3 = SgetP3 & Mid$(SgetP1, 5, 2)
                SgetP3 = SgetP3 & Mid$(SgetP1, 3, 2)

                ' Triples the value and pads it to eight digits, the form of the stored digit
                ' strings it is compared with next.
                SgetP3 = Trim(Str(Val(SgetP3) * 3))
                If Len(SgetP3) < 8 Then
                    For isum = 1 To 8 - Len(SgetP3)
                        SgetP3 = "0" + SgetP3
                    Next
                End If
                ' The derived number must equal both stored strings. Each licensed branch sets a
                ' fixed PTypeChk, and WsKtnoJc and XsKtnoGc always follow it at offsets +9321 and
                ' +8374.
                If SgetP3 = Time_PASSWORD1(0) And SgetP3 = Time_PASSWORD1(3) Then
                    If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                        PTypeChk = 1986250000
                        WsKtnoJc = PTypeChk + 9321
                        XsKtnoGc = PTypeChk + 8374
                    ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                        PTypeChk = 1986350000
                        WsKtnoJc = PTypeChk + 9321
                        XsKtnoGc = PTypeChk + 8374
                    ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And Strings.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
                        PTypeChk = 1681963370
                        WsKtnoJc = PTypeChk + 9321
                        XsKtnoGc = PTypeChk + 8374
                    Else
                        ' Here WsKtnoJc and XsKtnoGc keep their earlier values. Only the mismatch
                        ' branch below zeroes them.
                        PTypeChk = 1
                    End If
                Else
                    '体験版とする
                    PTypeChk = 1
                    WsKtnoJc = 0
                    XsKtnoGc = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Save menu handler. It checks PTypeChk, then confirms the licence again through the helper
    ''' path or the registry path, checks the ten fields, and only then deletes upper-floor data and
    ''' runs the save with FileChk = 10.
    ''' </summary>
    Private Sub 壁２ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 壁２ToolStripMenuItem.Click
        Dim getP03 As String = ""

        ' All ten fields start at zero, so the gate further down fails unless one of the licence
        ' paths assigns them.
        HozonkakuninChk1 = 0
        HozonkakuninChk2 = 0
        HozonkakuninChk3 = 0
        HozonkakuninChk4 = 0
        HozonkakuninChk5 = 0
        HozonkakuninChk6 = 0
        HozonkakuninChk7 = 0
        HozonkakuninChk8 = 0
        HozonkakuninChk9 = 0
        HozonkakuninChk0 = 0

        ' Runs even when saving is later refused as trial.
        If JikuHyoji = 4 Then
            概要設定２()
        End If

        If PTypeChk = 1 Then
            MessageBox.Show("体験版なので、保存できません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Dim pMb As Process
        Dim getP0 As String
        Dim getP1 As String
        Dim FD As Date
        Dim byt() As Byte

        Dim regKey As Microsoft.Win32.RegistryKey

        ' 1681963370 skips these checks. The two registration values only need both grades to be 1
        ' or less. Any other value needs a running helper process that matches it, or it drops to
        ' trial.
        If PTypeChk <> 1681963370 Then
            If PTypeChk = 1986250000 Or PTypeChk = 1986350000 Then
                If TaiSinTokyu > 1 Or TaiHuTokyu > 1 Then
                    MessageBox.Show("ユーザー登録内容より、性能表示等級２・３は、保存できません。" & vbCr & vbCr & "性能表示計算で、「等級１」を選択してください。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            Else
                ' Dir returns "" when the file is missing, so the process search runs only if the
                ' helper exe is in the startup folder.
                If PTypeChk = 3780268 And Dir(Application.StartupPath + "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Then
                    For Each pMb In Process.GetProcesses()
                        If pMb.ProcessName = "Ka5HspCk2" Then
                            GoTo HaspKakunin
                        End If
                    Next
                End If
                If PTypeChk = 2789200 And Dir(Application.StartupPath + "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                    For Each pMb In Process.GetProcesses()
                        If pMb.ProcessName = "Ka5HspCk3" Then
                            GoTo HaspKakunin
                        End If
                    Next
                End If
                If PTypeChk = 2789100 And Dir(Application.StartupPath + "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Then
                    For Each pMb In Process.GetProcesses()
                        If pMb.ProcessName = "Ka5HspCk1" Then
                            GoTo HaspKakunin
                        End If
                    Next
                End If
                ' Reached when no matching process was found, including when PTypeChk is none of
                ' the three values tested above.
                MessageBox.Show("HASP(USB)キーが、確認出来なくなりました。" & vbCr & vbCr & "以降、体験版となります。", "HASP確認不可", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                PTypeChk = 1
                Exit Sub
HaspKakunin:
                If (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu > 1 Or TaiHuTokyu > 1) Then
                    MessageBox.Show("ユーザー登録内容より、性能表示等級２・３は、保存できません。" & vbCr & vbCr & "性能表示計算で、「等級１」を選択してください。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Exit Sub
                End If
            End If
        End If

        ' A zero or non-numeric grid entry restores GRID and cancels the save.
        If Val(Text単位グリッド.Text) = 0 Then
            MessageBox.Show("グリッド寸法を、入力してください。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Question)
            Text単位グリッド.Text = GRID
            Exit Sub
        End If

        ' The autosave timer stays off during the save. The jump to the end leaves it disabled.
        Timer2.Enabled = False

        If PTypeChk = 1 Then
            GoTo TiemSet0012
        End If

        ' If any helper exe exists, the licence is confirmed through the work file and the
        ' processes. Otherwise it is re-read from the settings and the registry.
        If Dir(Application.StartupPath + "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath + "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath + "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
            ' The work file holds a product name, USBID and a date, in that order. Too few lines,
            ' or a date that cannot be read, raise an exception.
            If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                getP1 = LineInput(fileNO)
                USBID = LineInput(fileNO)
                FD = LineInput(fileNO)

                FileClose(fileNO)
                If getP1 = "一般壁量計算" Then
                    For Each pMb In Process.GetProcesses()
                        If pMb.ProcessName = "Ka5HspCk1" Then
                            ' FD must fall on the same day as Datechk. Otherwise the form closes,
                            ' but execution goes on in this method, so getP03 and the fields are
                            ' still set.
                            If Math.Abs(DateDiff("d", Datechk, FD)) < 1 Then
                                PTypeChk = 2789100
                            Else
                                Me.Close()
                            End If
                            getP03 = "取得"

                            ' The same ten products are set in every path, and the gate below
                            ' tests each one against the same expression.
                            HozonkakuninChk4 = 4 * 7 + 1
                            HozonkakuninChk7 = 3 * 4
                            HozonkakuninChk5 = 2 * 23 + 1
                            HozonkakuninChk1 = 1 + 37
                            HozonkakuninChk6 = 8 + 5 * 5
                            HozonkakuninChk8 = 10 + 11 * 6
                            HozonkakuninChk3 = 3 * 5
                            HozonkakuninChk2 = 3 * 32 + 2
                            HozonkakuninChk9 = 5 + 11 * 7
                            HozonkakuninChk0 = 11 * 6
                            GoTo DRegistry2
                        End If
                    Next
                    ' No matching helper process is running, so the form closes.
                    Me.Close()
DRegistry2:
                ElseIf getP1 = "一般壁量計算Pro" Then
                    For Each pMb In Process.GetProcesses()
                        If pMb.ProcessName = "Ka5HspCk3" Then
                            If Math.Abs(DateDiff("d", Datechk, FD)) < 1 Then
                                PTypeChk = 2789200
                            Else
                                Me.Close()
                            End If
                            getP03 = "取得"
                            HozonkakuninChk4 = 4 * 7 + 1
                            HozonkakuninChk7 = 3 * 4
                            HozonkakuninChk5 = 2 * 23 + 1
                            HozonkakuninChk1 = 1 + 37
                            HozonkakuninChk6 = 8 + 5 * 5
                            HozonkakuninChk8 = 10 + 11 * 6
                            HozonkakuninChk3 = 3 * 5
                            HozonkakuninChk2 = 3 * 32 + 2
                            HozonkakuninChk9 = 5 + 11 * 7
                            HozonkakuninChk0 = 11 * 6
                            GoTo DRegistry3
                        End If
                    Next
                    Me.Close()
DRegistry3:
                ElseIf getP1 = "性能表示計算" Then
                    For Each pMb In Process.GetProcesses()
                        If pMb.ProcessName = "Ka5HspCk2" Then
                            If Math.Abs(DateDiff("d", Datechk, FD)) < 1 Then
                                PTypeChk = 3780268
                            Else
                                Me.Close()
                            End If
                            getP03 = "取得"
                            HozonkakuninChk4 = 4 * 7 + 1
                            HozonkakuninChk7 = 3 * 4
                            HozonkakuninChk5 = 2 * 23 + 1
                            HozonkakuninChk1 = 1 + 37
                            HozonkakuninChk6 = 8 + 5 * 5
                            HozonkakuninChk8 = 10 + 11 * 6
                            HozonkakuninChk3 = 3 * 5
                            HozonkakuninChk2 = 3 * 32 + 2
                            HozonkakuninChk9 = 5 + 11 * 7
                            HozonkakuninChk0 = 11 * 6
                            GoTo DRegistry4
                        End If
                    Next
                    Me.Close()
DRegistry4:
                Else
                    Me.Close()
                End If
            Else
                Me.Close()
            End If
        Else
            ' PASSWORD1 is stored as Base64 of UTF-8 text. Text that is not valid Base64 makes
            ' FromBase64String throw.
            PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
            If PASSWORD1 <> "" Then
                byt = System.Convert.FromBase64String(PASSWORD1)
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(byt)
            End If

            Time_PASSWORD1(0) = ""

            ' Uses the middle two characters of each four-character value. Values of any other
            ' length add nothing, so the result can be shorter than eight.
            getP0 = GetSetting("CyveVan", "Settei", "Ktsc01", "")	' 計算時間値
            If Len(getP0) = 4 Then
                Time_PASSWORD1(0) = Mid$(getP0, 2, 2)
            End If
            getP0 = GetSetting("CyveVan", "Settei", "Ktsc02", "")	' 計算時間値
            If Len(getP0) = 4 Then
                Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(getP0, 2, 2)
            End If
            getP0 = GetSetting("CyveVan", "Settei", "Ktsc03", "")	' 計算時間値
            If Len(getP0) = 4 Then
                Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(getP0, 2, 2)
            End If
            getP0 = GetSetting("CyveVan", "Settei", "Ktsc04", "")	' 計算時間値
            If Len(getP0) = 4 Then
                Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid$(getP0, 2, 2)
            End If

            Time_PASSWORD1(3) = ""

            ' Time_PASSWORD1(3) is built from ProNo01 to ProNo04 in the same way, for
            ' PasswordCHK18 to compare with (0). If the key is missing, it stays empty.
            regKey = Microsoft.Win32.Registry.CurrentUser
            regKey = regKey.OpenSubKey(abhKbPw)

            Time_PASSWORD1(2) = ""

            getP03 = "特定"
            If regKey IsNot Nothing Then
                getP0 = regKey.GetValue("ProNo01")
                If Len(getP0) = 4 Then
                    Time_PASSWORD1(3) = Mid$(getP0, 2, 2)
                End If
                getP0 = regKey.GetValue("ProNo02")
                If Len(getP0) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(getP0, 2, 2)
                End If
                getP0 = regKey.GetValue("ProNo03")
                If Len(getP0) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(getP0, 2, 2)
                End If
                getP0 = regKey.GetValue("ProNo04")
                If Len(getP0) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid$(getP0, 2, 2)
                End If
                ' Forms "ProNo08-ProNo09-ProNo10". Missing values add nothing, but the hyphens
                ' remain.
                Time_PASSWORD1(2) = regKey.GetValue("ProNo08")

                getP0 = regKey.GetValue("ProNo09")
                Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & getP0

                getP0 = regKey.GetValue("ProNo10")
                Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & getP0
            End If

            HozonkakuninChk4 = 4 * 7 + 1
            HozonkakuninChk7 = 3 * 4
            HozonkakuninChk5 = 2 * 23 + 1
            HozonkakuninChk1 = 1 + 37
            HozonkakuninChk6 = 8 + 5 * 5
            HozonkakuninChk8 = 10 + 11 * 6
            HozonkakuninChk3 = 3 * 5
            HozonkakuninChk2 = 3 * 32 + 2
            HozonkakuninChk9 = 5 + 11 * 7
            HozonkakuninChk0 = 11 * 6

            ' Trial is preset, so an empty password, or a check that does not raise PTypeChk,
            ' closes the form.
            PTypeChk = 1
            If PASSWORD1 <> "" Then
                PasswordCHK19()
            End If

            '体験版の場合終了
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        ' Every field must hold its product. Any path that skipped the assignments leaves zeros
        ' here and stops silently.
        If HozonkakuninChk6 <> 33 Then
            Exit Sub
        End If
        If HozonkakuninChk3 <> 3 * 5 Then
            Exit Sub
        End If
        If HozonkakuninChk5 <> 2 * 23 + 1 Then
            Exit Sub
        End If
        If HozonkakuninChk7 <> 3 * 4 Then
            Exit Sub
        End If
        If HozonkakuninChk2 <> 3 * 32 + 2 Then
            Exit Sub
        End If
        If HozonkakuninChk4 <> 1 + 4 * 7 Then
            Exit Sub
        End If
        If HozonkakuninChk9 <> 5 + 11 * 7 Then
            Exit Sub
        End If
        If HozonkakuninChk8 <> 10 + 11 * 6 Then
            Exit Sub
        End If
        If HozonkakuninChk0 <> 11 * 6 Then
            Exit Sub
        End If
        If HozonkakuninChk1 <> 37 + 1 Then
            Exit Sub
        End If

        ' Helper-licence values save only when getP03 was set by the helper path. Registration
        ' values save only when it was set by the registry path. Any other pairing skips the save
        ' without a message.
        If PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 3780268 Then
            If getP03 = "取得" Then
                '壁量計算時のみ可能
                階上ＤＡＴＡ削除()
                FileChk = 9 + 1
                名前保存操作()
            End If
        ElseIf PTypeChk = 1986250000 Or PTypeChk = 1986350000 Or PTypeChk = 1681963370 Then
            If getP03 = "特定" Then
                '一般壁量計算時のみ可能
                階上ＤＡＴＡ削除()
                FileChk = 9 + 1
                名前保存操作()
            End If
        End If

        ' Restores the autosave timer from JidoHozonChk.
        If JidoHozonChk = True Then Timer2.Enabled = True Else Timer2.Enabled = False
        'JidoHozonChkは、後加え

        TimerHozonChk = False

        ' Resets the autosave count. When the overview view is on, focus returns to the panel of
        ' the selected tab, and tab indexes above 3 get no focus.
        HozonTime = 0
        If ToolStrip概要.Checked = True Then

            If TabControl1.SelectedIndex = 0 Then
                Panel設計概要.Select()
            ElseIf TabControl1.SelectedIndex = 1 Then
                Panel性能表示.Select()
            ElseIf TabControl1.SelectedIndex = 2 Then
                Panel床面積.Select()
            ElseIf TabControl1.SelectedIndex = 3 Then
                Panel特殊壁.Select()
            End If
            Exit Sub
        End If

' Only the trial jump targets this label.
TiemSet0012:
    End Sub

    ''' <summary>
    ''' Replaces abeKbPw with its decoded text. Each call decodes the current value again, so a
    ''' second call reads text that was already decoded as Base64.
    ''' </summary>
    Private Sub MojiG()
        Dim byt() As Byte
        Dim moji As String
        moji = abeKbPw
        byt = System.Convert.FromBase64String(moji)
        abeKbPw = System.Text.Encoding.UTF8.GetString(byt)
    End Sub

End Class
