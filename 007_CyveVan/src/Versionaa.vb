''' <summary>
''' Shows the version and license dialog over maincad and decides which edition the program runs as,
''' storing the result in the shared PTypeChk code. On load, it takes one of two paths. If a
''' companion executable is present, it reads a temp work file and looks for the matching running
''' process. Otherwise it rebuilds the saved unlock key from settings and the registry and checks it
''' with PasswordCHK10. The resulting PTypeChk sets the labels and decides which buttons appear. The
''' register button checks a typed key with the same arithmetic and, on success, saves it
''' Base64-encoded where the next load reads it back. The remaining buttons fill a list box with
''' mail templates and copy them to the clipboard, and closing the form restores maincad and its
''' autosave timer.
''' </summary>
Public Class Versionaa
    ''' <summary>
    ''' System temp folder path. GetTempPath ends with a separator, so the work file name is
    ''' appended directly.
    ''' </summary>
    Private TempPath As String = System.IO.Path.GetTempPath()
    ''' <summary>
    ''' File number from FreeFile, used only while Load reads the temp work file.
    ''' </summary>
    Private fileNO As Integer
    Private Sub Versionaa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'ウィンドウのサイズ指定
        Me.Width = 362       'ウィンドウサイズ
        Me.Height = 315       'ウィンドウサイズ

        ' Centers the form horizontally on maincad and puts it 100 pixels below maincad's top. Int
        ' drops the half pixel when the difference is odd: a width of 1001 against 362 gives
        ' (1001-362)/2 = 319.5, which becomes 319.
        Me.Left = Int(maincad.Left + (maincad.Width - Me.Width) / 2)
        Me.Top = maincad.Top + 100

        ' The checks run only when PTypeChk is not already 1. Once a session is marked trial,
        ' reopening the dialog goes straight to the display code.
        If (PTypeChk = 1) = False Then

            Dim USBプロチェック As String
            Dim Processwork() As Process
            Dim proc As Process
            Dim MaxTime As Date
            Dim HASP起動中 As Boolean = False

            ' Finding any one of the three companion executables in the startup folder selects the
            ' process-check path. When none are present, the saved-key path in the Else branch
            ' runs instead.
            If (Dir(Application.StartupPath & "\Ka5HspCk2.exe") = _
                                    "") = False Or (Dir(Application.StartupPath & "\Ka5HspCk1.exe") = _
                                    "") = False Or (Dir(Application.StartupPath & "\Ka5HspCk3.exe") = _
                                    "") = False Then

                ' The work file must hold three lines in this order: the edition text, an ID later
                ' shown in Text請求PC, and a date. If the file is missing, the session is trial.
                If (Dir(TempPath & "ka5work.DAT") = "") = False Then

                    fileNO = FreeFile()
                    FileOpen(fileNO, (TempPath & "ka5work.DAT"), OpenMode.Input)
                    USBプロチェック = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    ' MaxTime gets the third line by implicit String-to-Date conversion, so that
                    ' line must parse as a date.
                    MaxTime = LineInput(fileNO)
                    FileClose(fileNO)

                    ' Each of the three edition texts is paired with exactly one process name and
                    ' one PTypeChk code. Any other text falls through to trial.
                    If USBプロチェック = "一般壁量計算" Then
                        Processwork = System.Diagnostics.Process.GetProcesses()
                        For Each proc In Processwork
                            '同じ名前のプロセスがあった場合、すでに起動していると判断する
                            If proc.ProcessName = "Ka5HspCk1" Then

                                ' A matching process counts only if DateDiff in days between
                                ' Datechk and MaxTime is 0 in either direction. Otherwise the
                                ' dialog closes without setting an edition code.
                                If Math.Abs(DateDiff("d", Datechk, MaxTime)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                ' Set even when the date check fails, so the no-process fallback
                                ' to trial below does not also apply.
                                HASP起動中 = True
                                Exit For
                            End If
                        Next

                        ' No matching process was found, so the session is trial.
                        If HASP起動中 = False Then
                            PTypeChk = 1
                        End If
                    ElseIf USBプロチェック = "性能表示計算" Then
                        ' Same scan as the branch above, for the second edition text, its own
                        ' process name and its own code.
                        Processwork = System.Diagnostics.Process.GetProcesses()
                        For Each proc In Processwork
                            '同じ名前のプロセスがあった場合、すでに起動していると判断する
                            If proc.ProcessName = "Ka5HspCk2" Then

                                If Math.Abs(DateDiff("d", Datechk, MaxTime)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                HASP起動中 = True
                                Exit For
                            End If
                        Next
                        If HASP起動中 = False Then
                            PTypeChk = 1
                        End If
                    ElseIf USBプロチェック = "一般壁量計算Pro" Then
                        ' Same scan again, for the third edition text, its own process name and
                        ' its own code.
                        Processwork = System.Diagnostics.Process.GetProcesses()
                        For Each proc In Processwork
                            '同じ名前のプロセスがあった場合、すでに起動していると判断する
                            If proc.ProcessName = "Ka5HspCk3" Then

                                If Math.Abs(DateDiff("d", Datechk, MaxTime)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                HASP起動中 = True
                                Exit For
                            End If
                        Next
                        If HASP起動中 = False Then
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If

            Else

                Dim byteData As Byte()
                Dim regKey As Microsoft.Win32.RegistryKey

                ' Reads the key that Button登録_Click saved. It is stored as Base64 of the UTF-8
                ' text, so this decode reverses that save. An empty value skips decoding here and
                ' skips PasswordCHK10 below.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                Else
                    byteData = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(byteData)
                End If

                Dim timewavS As String

                ' Time_PASSWORD1(0) is built from four settings. Each setting counts only if it is
                ' exactly 4 characters long, and then its middle two characters are appended:
                ' "x12y" adds "12". Four valid values give an 8-character result.
                Time_PASSWORD1(0) = ""
                timewavS = GetSetting("CyveVan", "Settei", "Ktsc01")

                If Len(timewavS) = 4 Then
                    Time_PASSWORD1(0) = Mid(timewavS, 2, 2)
                End If
                timewavS = GetSetting("CyveVan", "Settei", "Ktsc02")
                If Len(timewavS) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(timewavS, 2, 2)
                End If
                timewavS = GetSetting("CyveVan", "Settei", "Ktsc03")
                If Len(timewavS) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(timewavS, 2, 2)
                End If
                timewavS = GetSetting("CyveVan", "Settei", "Ktsc04")
                If Len(timewavS) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(timewavS, 2, 2)
                End If

                ' Time_PASSWORD1(3) is built the same way from ProNo01 to ProNo04 under abhKbPw in
                ' the current-user hive, and PasswordCHK10 requires it to equal Time_PASSWORD1(0).
                ' If the subkey is missing, (2) and (3) both stay empty.
                Time_PASSWORD1(3) = ""
                regKey = Microsoft.Win32.Registry.CurrentUser
                regKey = regKey.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If regKey Is Nothing Then
                Else
                    timewavS = regKey.GetValue("ProNo01")
                    If Len(timewavS) = 4 Then
                        Time_PASSWORD1(3) = Mid(timewavS, 2, 2)
                    End If
                    timewavS = regKey.GetValue("ProNo02")
                    If Len(timewavS) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(timewavS, 2, 2)
                    End If
                    timewavS = regKey.GetValue("ProNo03")
                    If Len(timewavS) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(timewavS, 2, 2)
                    End If
                    timewavS = regKey.GetValue("ProNo04")
                    If Len(timewavS) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(timewavS, 2, 2)
                    End If

                    ' Joins ProNo08, ProNo09 and ProNo10 with hyphens, so A, B, C becomes "A-B-C".
                    ' PasswordCHK10 reads the first 8 characters and the text from character 9
                    ' onward for the third key kind.
                    Time_PASSWORD1(2) = regKey.GetValue("ProNo08")
                    timewavS = regKey.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & timewavS
                    timewavS = regKey.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & timewavS

                End If

                ' Reset to trial before checking. PasswordCHK10 has exits that leave PTypeChk
                ' unchanged, so this default is what remains when the key does not fit.
                PTypeChk = 1

                If PASSWORD1 = "" Then
                Else
                    Call PasswordCHK10()
                End If

                If PTypeChk = 1 Then
                    Me.Close()
                End If

            End If

            ' Covers the process-check path, which sets trial without closing the form.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If


        ' VersionFormChk marks the dialog as open, and FormClosing clears it.
        Labelバージョン.Text = VERSION & VERSIONSUB
        VersionFormChk = True


        ' Autosave stays off while the dialog is open. FormClosing turns it back on only when
        ' JidoHozonChk is set.
        maincad.Timer2.Enabled = False   '自動保存タイマー


        ' Maps each edition code to its label text. A code not listed here keeps the text set in
        ' the designer.
        If PTypeChk = 1 Then
            Label仕様２.Text = "体 験 版"
        End If
        If PTypeChk = 2789100 Then
            Label仕様２.Text = "一般壁量計算 HASP"
        End If
        If PTypeChk = 2789200 Then
            Label仕様２.Text = "一般壁量計算Pro HASP"
        End If
        If PTypeChk = 3780268 Then
            Label仕様２.Text = "性能表示計算 HASP"
        End If

        If PTypeChk = 1986250000 Then
            Label仕様２.Text = "一般壁量計算"
        End If
        If PTypeChk = 1986350000 Then
            Label仕様２.Text = "一般壁量計算Pro"
        End If
        If PTypeChk = 1681963370 Then
            Label仕様２.Text = "性能表示計算"
        End If

        ' Trial shows the request key Time_PASSWORD1(1) so the user can copy it, and disables the
        ' upgrade-purchase button.
        If PTypeChk = 1 Then
            LabelHASP.Text = "特定ＰＣ請求キー"
            Text請求PC.Text = Time_PASSWORD1(1)
            Button購入用Pro仕様UP.Enabled = False
            Button購入用Pro仕様UP.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        ElseIf PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 3780268 Then
            ' The process-checked editions show the ID read from the work file and hide the
            ' register and mail buttons, because no key is typed on that path.
            LabelHASP.Text = "HASP ID"
            LabelHASP.Left = 55
            Button登録表示.Visible = False
            Buttonメール添付内容作成.Visible = False
            Text請求PC.Text = USBID
            Button購入用Pro仕様UP.Enabled = False
            Button購入用Pro仕様UP.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)


        ElseIf PTypeChk = 1986250000 Then
            ' The lower registered edition keeps the register area for an upgrade key and relabels
            ' the mail button. The base purchase and request buttons are disabled, which leaves
            ' only the upgrade template.
            Buttonメール添付内容作成.Text = "仕様ＵＰメール送信要領作成"
            Button登録表示.Visible = True
            Text請求PC.Text = "ソフトウエアプロテクト版"
            LabelHASP.Visible = False

            Button購入用.Enabled = False
            Button請求用.Enabled = False
            Button購入用Pro.Enabled = False
            Button請求用Pro.Enabled = False
            Button購入用Pro.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            Button請求用Pro.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)

        ElseIf PTypeChk = 1986350000 Or PTypeChk = 1681963370 Then
            ' These two editions have nothing further to register, so both the register and mail
            ' buttons are hidden.
            Button登録表示.Visible = False
            Buttonメール添付内容作成.Visible = False
            Text請求PC.Text = "ソフトウエアプロテクト版"
            LabelHASP.Visible = False
        End If

        ' The link covers characters 0 to 32 of the label text and carries the address as
        ' LinkData, which LinkLabel1_LinkClicked opens.
        Me.LinkLabel1.Links.Add(0, 33, "www.sample-office.example/index.htm") '指定された情報から、LinkDataプロパティが作成される
        Me.TextBox1.Text = "info@sample-office.example"
    End Sub

    Private Sub Versionaa_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Re-enables maincad and sets its autosave timer to match JidoHozonChk, undoing the timer
        ' stop done in Load.
        VersionFormChk = False
        maincad.Enabled = True
        If JidoHozonChk = True Then     '自動保存
            maincad.Timer2.Enabled = True   '自動保存タイマー

        Else
            maincad.Timer2.Enabled = False   '自動保存タイマー

        End If
    End Sub
    '************************************
    '
    '
    '************************************
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim targetURL As String
        ' Uses the LinkData of the single link added in Load. Process.Start opens it with the
        ' system's default handler for that address.
        targetURL = Me.LinkLabel1.Links(0).LinkData.ToString
        System.Diagnostics.Process.Start(targetURL)

    End Sub

    '************************************
    '
    '
    '************************************
    Private Sub Button登録表示_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button登録表示.Click

        ' A height of 390 is the expanded state, and any other height counts as collapsed, so the
        ' first click expands. The entry box is cleared both ways so a half-typed key is not kept.
        If Me.Height = 390 Then
            Me.Height = 315       'ウィンドウサイズ
            Button登録表示.Text = "登録欄表示"
            Text登録.Visible = False
            Button登録.Visible = False
            Label5.Visible = False
            Text登録.Text = ""
        Else
            Me.Height = 390       'ウィンドウサイズ
            Button登録表示.Text = "登録欄非表示"
            Text登録.Visible = True
            Button登録.Visible = True
            Label5.Visible = True
            Text登録.Text = ""
        End If


    End Sub

    '************************************
    '
    '
    '************************************
    Private Sub Button登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button登録.Click
        Dim i2 As Integer
        Dim worksw As String
        Dim timewav As String = ""
        Dim workTimeSave As String = ""
        Dim Delword As String = ""

        ' Starts from trial, so every early exit and every failed match below leaves the session
        ' as trial.
        PTypeChk = 1

        worksw = Trim(Text登録.Text)
        ' #が含まれているか
        If InStr(worksw, "#") = 0 Then
            MessageBox.Show("特定ＰＣ解除キーに誤りがあります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Text登録.Text = ""
            Exit Sub
        End If

        ' Keeps the text up to and including the first '#' and drops anything after it. The
        ' 3-character suffix check below therefore sees the characters that end at that '#'.
        worksw = Strings.Left(worksw, InStr(worksw, "#"))


        ' 先頭がabcdeであるか
        If Strings.Left(worksw, 5) = abcKbPw Then

        ElseIf Strings.Left(worksw, 5) = RbcKbPw Then

        Else
            MessageBox.Show("特定ＰＣ解除キーに誤りがあります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Text登録.Text = ""
            Exit Sub
        End If
        ' 後尾がabdであるか
        If Strings.Right(worksw, 3) = abdKbPw Then

        ElseIf Strings.Right(worksw, 3) = RbdKbPw Then

        Else
            MessageBox.Show("特定ＰＣ解除キーに誤りがあります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Text登録.Text = ""
            Exit Sub
        End If

        ' ご購入の証として、レジストリに結果を書き込む

        PASSWORD1 = worksw
        ' 結果を書き込んでいるままの状態

        timewav = Mid(worksw, 6)

        'ご要望により、一旦結果をレジストリに書き込んだものを使用し
        ' 再計算した結果とのみ、一致すれば良いとする

        If Strings.Right(timewav, 3) = abdKbPw Then
            ' Removes the suffix, leaving only the encoded body that followed the 5-character
            ' prefix.
            Delword = Strings.Left(timewav, InStr(timewav, abdKbPw) - 1)
            timewav = Delword
            Delword = ""
        ElseIf Strings.Right(timewav, 3) = RbdKbPw Then
            Delword = Strings.Left(timewav, InStr(timewav, RbdKbPw) - 1)
            timewav = Delword
            Delword = ""
        End If

        ' Drops every hyphen, so grouping in the typed key does not matter. The remaining
        ' characters are read as decimal digit pairs.
        For i2 = 1 To Len(timewav)
            worksw = Mid(timewav, i2, 1)
            If (worksw = "-") = False Then

                Delword = Delword & worksw
            End If
        Next

        timewav = ""
        workTimeSave = ""


        For i2 = 1 To Len(Delword) Step 2

            ' Each two-digit pair is taken as a character code: "4950" gives ChrW(49) & ChrW(50) =
            ' "12". An odd length leaves a one-digit final pair.
            timewav = timewav & ChrW(Mid(Delword, i2, 2))

        Next
        ' The decoded text is read as a number and halved: "24" gives 12, then "12".
        timewav = Trim(Str(Val(timewav) / 2))

        ' Reorders the 2-character groups as 1, 3, 4, 2, so "12345678" becomes "12567834".
        workTimeSave = workTimeSave + Mid(timewav, 1, 2)
        workTimeSave = workTimeSave + Mid(timewav, 5, 2)
        workTimeSave = workTimeSave + Mid(timewav, 7, 2)
        workTimeSave = workTimeSave + Mid(timewav, 3, 2)


        ' Subtracts the constant that belongs to the key kind chosen by the suffix. After this
        ' step, both kinds go through the same remaining steps.
        If Strings.Right(PASSWORD1, 3) = abdKbPw Then
            Delword = Trim(Str(Val(workTimeSave) - SaTpmA))
        ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
            Delword = Trim(Str(Val(workTimeSave) - RaTpmA))
        End If

        ' Left-pads to 8 digits so the fixed Mid positions below exist: "1234" becomes "00001234".
        If Len(Delword) < 8 Then
            For i2 = 1 To 8 - Len(Delword)
                Delword = "0" & Delword
            Next
        End If

        ' Reorders the groups as 1, 4, 3, 2, so "00001234" becomes "00341200".
        timewav = ""
        timewav = timewav + Mid(Delword, 1, 2)
        timewav = timewav + Mid(Delword, 7, 2)
        timewav = timewav + Mid(Delword, 5, 2)
        timewav = timewav + Mid(Delword, 3, 2)

        ' Val drops the leading zeros before tripling: 341200 × 3 = 1023600. The padding that
        ' follows restores 8 characters, giving "01023600", to match the stored values.
        timewav = Trim(Str(Val(timewav) * 3))
        ' 上記は、特定請求キーを登録する処理と同じことをする。

        If Len(timewav) < 8 Then
            For i2 = 1 To 8 - Len(timewav)
                timewav = "0" & timewav
            Next
        End If


        ' Accepts the key only when the result equals both the settings-derived value and the
        ' registry-derived value that Load built.
        If timewav = Time_PASSWORD1(0) And _
                            timewav = Time_PASSWORD1(3) Then

            MessageBox.Show("ご登録、ありがとうございました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

            ' The first suffix gives the lower edition code and leaves the upgrade register area
            ' visible. The second suffix gives the higher code and hides it.
            If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                PTypeChk = 1986250000

                Label仕様２.Text = "一般壁量計算"

            ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                PTypeChk = 1986350000
                Label仕様２.Text = "一般壁量計算Pro"
                Button登録表示.Visible = False
                Buttonメール添付内容作成.Visible = False

            End If
            Text請求PC.Text = "ソフトウエアプロテクト版"
            Me.Height = 315       'ウィンドウサイズ
            LabelHASP.Visible = False


            ' Saves the key Base64-encoded under RG1REED/RG2REED/RG3REED, the location Load
            ' decodes from and rechecks with PasswordCHK10 on the next open.
            Dim pass As String = PASSWORD1
            Dim body As String = pass

            'UTF8でバイト型配列に変換
            Dim byteData As Byte()
            byteData = System.Text.Encoding.UTF8.GetBytes(body)

            'Base64で文字列に変換
            pass = System.Convert.ToBase64String(byteData)

            Call SaveSetting(RG1REED, RG2REED, RG3REED, pass)



            MessageBox.Show("Windowsの「デスクトップのカスタマイズ」で、" & vbCr & _
                    "テキスト文字表示を125%・150%にされている場合、" & vbCr & _
                    "登録欄が表示できない場合があります。" & vbCr & vbCr & _
                    "操作に困る場合は、カスタマイズを、" & vbCr & _
                    "規定（100%）に戻して下さい。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Else

            ' On failure, clears the in-memory key so the session stays trial. Nothing is written
            ' to settings.
            PASSWORD1 = ""
            PTypeChk = 1
            MessageBox.Show("特定ＰＣ解除キーは、" & vbCr & "登録出来ませんでした。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Text登録.Text = ""
        End If
    End Sub

    '************************************
    '
    '
    '************************************
    Private Sub Buttonメール添付内容作成_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonメール添付内容作成.Click
        ' Chooses the upgrade template when the lower registered edition is active, and the base
        ' purchase template otherwise. Both embed the request key Time_PASSWORD1(1).
        ListBox1.Items.Clear()
        If PTypeChk = 1986250000 Then

            ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
            ListBox1.Items.Add("1. ソフトウェア名　　：　「壁Ｃｈｅｃｋ５」一般壁量計算Pro仕様ＵＰ")
            ListBox1.Items.Add("2. 振り込んだ日　　　：  　　年  月  日")
            ListBox1.Items.Add("3. 振り込み人名　　　：　")
            ListBox1.Items.Add("4. 振り込み金額　　　：　5,500円(消費税10%含む)")
            ListBox1.Items.Add("5. 登録者名　　　　　：　")
            ListBox1.Items.Add("6. メールアドレス　　：　")
            ListBox1.Items.Add("7. 特定PC請求キー　　：　" & Time_PASSWORD1(1))
            ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
            ListBox1.Items.Add("消費税が変更された場合は、再計算が必要です。")
        Else

            ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
            ListBox1.Items.Add("1. ソフトウェア名　　：　「壁Ｃｈｅｃｋ５」一般壁量計算")
            ListBox1.Items.Add("2. 振り込んだ日　　　：  　　年  月  日")
            ListBox1.Items.Add("3. 振り込み人名　　　：　")
            ListBox1.Items.Add("4. 振り込み金額　　　：　17,600円(消費税10%含む)")
            ListBox1.Items.Add("5. 登録者名　　　　　：　")
            ListBox1.Items.Add("6. メールアドレス　　：　")
            ListBox1.Items.Add("7. 特定PC請求キー　　：　" & Time_PASSWORD1(1))
            ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
            ListBox1.Items.Add("消費税が変更された場合は、再計算が必要です。")

        End If

        ' Widens the form to 750 to reveal the list and the template buttons. ButtonCopy_Click and
        ' Button戻る_Click shrink it back to 362.
        Me.Width = 750  'ウィンドウサイズ
        ListBox1.Visible = True
        ButtonCopy.Visible = True
        Button戻る.Visible = True

        Button購入用.Visible = True
        Button請求用.Visible = True
        Button購入用Pro.Visible = True
        Button請求用Pro.Visible = True
        Button購入用Pro仕様UP.Visible = True


    End Sub

    '************************************
    '
    '
    '************************************
    Private Sub ButtonCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCopy.Click
        ' Joins every list line with CRLF. Passing True to SetDataObject keeps the text on the
        ' clipboard after the program exits.
        Dim ibaou As Integer
        Dim contents As String = ""

        'リストボックスの各項目を調べる
        For ibaou = 0 To ListBox1.Items.Count - 1
            'ListBoxはObject型のため、ToStringメソッドで文字列をを取得する
            contents = contents & ListBox1.Items(ibaou).ToString() & vbCrLf
        Next ibaou

        'クリップボードにコピー
        Clipboard.SetDataObject(contents, True)


        ' Restores the narrow layout, hiding the same controls that Button戻る_Click hides.
        Me.Width = 362  'ウィンドウサイズ
        ListBox1.Visible = False
        ButtonCopy.Visible = False
        Button戻る.Visible = False
        Button購入用.Visible = False
        Button請求用.Visible = False
        Button購入用Pro.Visible = False
        Button請求用Pro.Visible = False
        Button購入用Pro仕様UP.Visible = False

        MessageBox.Show("購入時のメール送信要領を、" & vbCr & _
                "クリップボードに作成しました。" & vbCr & vbCr & _
                "使用するメーラーを開いて、" & vbCr & _
                "右クリック「貼付」で、送信要領が" & vbCr & _
                "書かれます。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    '************************************
    '
    '
    '************************************
    Private Sub Button戻る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button戻る.Click

        ' Returns to the narrow layout without copying anything.
        Me.Width = 362  'ウィンドウサイズ
        ListBox1.Visible = False
        ButtonCopy.Visible = False
        Button戻る.Visible = False
        Button購入用.Visible = False
        Button請求用.Visible = False
        Button購入用Pro.Visible = False
        Button請求用Pro.Visible = False
        Button購入用Pro仕様UP.Visible = False

    End Sub


    '************************************
    '
    '
    '************************************
    Private Sub Button購入用_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button購入用.Click
        ' Each template button replaces the whole list with one fixed template. Only ButtonCopy
        ' moves the list to the clipboard.
        ListBox1.Items.Clear()
        ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
        ListBox1.Items.Add("1. ソフトウェア名　　：　「壁Ｃｈｅｃｋ５」一般壁量計算")
        ListBox1.Items.Add("2. 振り込んだ日　　　：  　　年  月  日")
        ListBox1.Items.Add("3. 振り込み人名　　　：　")
        ListBox1.Items.Add("4. 振り込み金額　　　：　17,600円(消費税10%含む)")
        ListBox1.Items.Add("5. 登録者名　　　　　：　")
        ListBox1.Items.Add("6. メールアドレス　　：　")
        ListBox1.Items.Add("7. 特定PC請求キー　　：　" & Time_PASSWORD1(1))
        ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
        ListBox1.Items.Add("消費税が変更された場合は、再計算が必要です。")
    End Sub

    '************************************
    '
    '
    '************************************
    Private Sub Button請求用_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button請求用.Click
        ' Request template: it carries no payment lines, only the request key and the registrant
        ' fields.
        ListBox1.Items.Clear()
        ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
        ListBox1.Items.Add("1. ソフトウェア名　　　　：　「壁Ｃｈｅｃｋ５」一般壁量計算")
        ListBox1.Items.Add("2. 特定PC請求キー　　　　：　" & Time_PASSWORD1(1))
        ListBox1.Items.Add("3. ご登録のお名前　　　　：　")
        ListBox1.Items.Add("4. ご登録メールアドレス　：　")
        ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
    End Sub

    '************************************
    '
    '
    '************************************
    Private Sub Button購入用Pro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button購入用Pro.Click
        ' Purchase template for the higher edition, with its own price line.
        ListBox1.Items.Clear()
        ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
        ListBox1.Items.Add("1. ソフトウェア名　　：　「壁Ｃｈｅｃｋ５」一般壁量計算Pro")
        ListBox1.Items.Add("2. 振り込んだ日　　　：  　　年  月  日")
        ListBox1.Items.Add("3. 振り込み人名　　　：　")
        ListBox1.Items.Add("4. 振り込み金額　　　：　22,000円(消費税10%含む)")
        ListBox1.Items.Add("5. 登録者名　　　　　：　")
        ListBox1.Items.Add("6. メールアドレス　　：　")
        ListBox1.Items.Add("7. 特定PC請求キー　　：　" & Time_PASSWORD1(1))
        ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
        ListBox1.Items.Add("消費税が変更された場合は、再計算が必要です。")
    End Sub

    '************************************
    '
    '
    '************************************
    Private Sub Button請求用Pro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button請求用Pro.Click
        ' Request template for the higher edition, with no payment lines.
        ListBox1.Items.Clear()
        ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
        ListBox1.Items.Add("1. ソフトウェア名　　　　：　「壁Ｃｈｅｃｋ５」一般壁量計算Pro")
        ListBox1.Items.Add("2. 特定PC請求キー　　　　：　" & Time_PASSWORD1(1))
        ListBox1.Items.Add("3. ご登録のお名前　　　　：　")
        ListBox1.Items.Add("4. ご登録メールアドレス　：　")
        ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
    End Sub

    '************************************
    '
    '
    '************************************
    Private Sub Button購入用Pro仕様UP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button購入用Pro仕様UP.Click
        ' Upgrade purchase template, the same text Buttonメール添付内容作成_Click uses for the lower
        ' registered edition.
        ListBox1.Items.Clear()
        ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
        ListBox1.Items.Add("1. ソフトウェア名　　：　「壁Ｃｈｅｃｋ５」一般壁量計算Pro仕様ＵＰ")
        ListBox1.Items.Add("2. 振り込んだ日　　　：  　　年  月  日")
        ListBox1.Items.Add("3. 振り込み人名　　　：　")
        ListBox1.Items.Add("4. 振り込み金額　　　：　5,500円(消費税10%含む)")
        ListBox1.Items.Add("5. 登録者名　　　　　：　")
        ListBox1.Items.Add("6. メールアドレス　　：　")
        ListBox1.Items.Add("7. 特定PC請求キー　　：　" & Time_PASSWORD1(1))
        ListBox1.Items.Add("////////////////////////////////////////////////////////////////")
        ListBox1.Items.Add("消費税が変更された場合は、再計算が必要です。")

    End Sub

    '************************************
    '
    '
    '************************************
    Private Sub Text請求PC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text請求PC.Click
        ' Selects the whole key on click so it can be copied in one step.
        Call Text請求PC.SelectAll()
    End Sub

    '************************************
    '
    '
    '************************************
    Private Sub PasswordCHK10()
        ' Checks the saved key in PASSWORD1 against the values Load built. On success it sets
        ' PTypeChk and XsKtnoGc, and on failure it either sets trial or leaves the caller's
        ' default in place.
        Dim i2 As Integer
        Dim worksw As String
        Dim timewav As String = ""
        Dim workTimeSave As String = ""
        Dim Delword As String = ""

        ' Reads as (a = b) = False, so the method exits as trial unless the settings-derived and
        ' registry-derived values agree.
        If Time_PASSWORD1(0) = Time_PASSWORD1(3) = False Then
            PTypeChk = 1
            Exit Sub
        End If

        ' 先頭がabcdeであるか
        ' 後尾がabdであるか
        If Strings.Left(PASSWORD1, 5) = abcKbPw Or Strings.Left(PASSWORD1, 5) = RbcKbPw Then


            ' A key with an unknown prefix or suffix falls out of these Ifs without touching
            ' PTypeChk, relying on Load having set it to 1 beforehand.
            If Strings.Right(PASSWORD1, 3) = abdKbPw Or
                                    Strings.Right(PASSWORD1, 3) = RbdKbPw Or
                                    Strings.Right(PASSWORD1, 3) = abeKbPw Then

                ' The third suffix, abeKbPw, also requires Time_PASSWORD1(2) to end with abfKbPw.
                ' Without that, the method exits at this point.
                If Strings.Right(PASSWORD1, 3) = abdKbPw Or Strings.Right(PASSWORD1, 3) = RbdKbPw Then

                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And _
                            Strings.Right(Time_PASSWORD1(2), 3) = abfKbPw Then

                Else
                    Exit Sub
                End If

                Dim Timerの表示文字で表わした請求キー, _
                    請求キーの後半ハイフン以下, _
                    検証 As String


                ' The body after the 5-character prefix, with the suffix stripped next.
                timewav = Mid(PASSWORD1, 6)

                'ご要望により、一旦結果をレジストリに書き込んだものを使用し
                ' 再計算した結果とのみ、一致すれば良いとする

                If Strings.Right(timewav, 3) = abdKbPw Then
                    Delword = Strings.Left(timewav, InStr(timewav, abdKbPw) - 1)
                    timewav = Delword
                    Delword = ""
                ElseIf Strings.Right(timewav, 3) = RbdKbPw Then
                    Delword = Strings.Left(timewav, InStr(timewav, RbdKbPw) - 1)
                    timewav = Delword
                    Delword = ""
                ElseIf Strings.Right(timewav, 3) = abeKbPw Then
                    Delword = Strings.Left(timewav, InStr(timewav, abeKbPw) - 1)
                    timewav = Delword
                    Delword = ""

                    検証 = Mid(Time_PASSWORD1(2), 9)
                    請求キーの後半ハイフン以下 = Strings.Left(検証, InStr(検証, abfKbPw) - 1)
                    ' Takes Time_PASSWORD1(2) from character 9 up to abfKbPw and swaps the two
                    ' parts around its first hyphen, so "P-Q" becomes "Q-P". The key body must
                    ' equal this exactly, hyphens included.
                    Timerの表示文字で表わした請求キー = Mid(請求キーの後半ハイフン以下, _
                                      InStr(請求キーの後半ハイフン以下, "-") + 1) & "-" & _
                                      Strings.Left(請求キーの後半ハイフン以下, _
                                      InStr(請求キーの後半ハイフン以下, "-") - 1)
                    検証 = ""
                    請求キーの後半ハイフン以下 = ""


                    ' Parsed as (a = b) = False, so a mismatch ends the check as trial.
                    If timewav = Timerの表示文字で表わした請求キー = False Then
                        PTypeChk = 1
                        Exit Sub

                    End If
                End If

                ' From here the steps repeat Button登録_Click's decode: drop hyphens, map digit
                ' pairs to characters, halve, reorder, subtract, pad, reorder, triple, and pad
                ' again.
                For i2 = 1 To Len(timewav)
                    worksw = Mid(timewav, i2, 1)
                    If (worksw = "-") = False Then

                        Delword = Delword & worksw
                    End If
                Next

                timewav = ""
                workTimeSave = ""


                For i2 = 1 To Len(Delword) Step 2

                    timewav = timewav & ChrW(Mid(Delword, i2, 2))

                Next
                timewav = Trim(Str(Val(timewav) / 2))

                workTimeSave = workTimeSave + Mid(timewav, 1, 2)
                workTimeSave = workTimeSave + Mid(timewav, 5, 2)
                workTimeSave = workTimeSave + Mid(timewav, 7, 2)
                workTimeSave = workTimeSave + Mid(timewav, 3, 2)


                If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                    Delword = Trim(Str(Val(workTimeSave) - SaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                    Delword = Trim(Str(Val(workTimeSave) - RaTpmA))
                ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw Then
                    ' The third key kind uses GtcMeW as its constant. Its body still contains
                    ' hyphens from the swapped text, and those are removed above.
                    Delword = Trim(Str(Val(workTimeSave) - GtcMeW))
                End If

                If Len(Delword) < 8 Then
                    For i2 = 1 To 8 - Len(Delword)
                        Delword = "0" & Delword
                    Next
                End If

                timewav = ""
                timewav = timewav + Mid(Delword, 1, 2)
                timewav = timewav + Mid(Delword, 7, 2)
                timewav = timewav + Mid(Delword, 5, 2)
                timewav = timewav + Mid(Delword, 3, 2)

                timewav = Trim(Str(Val(timewav) * 3))
                ' 上記は、特定請求キーを登録する処理と同じことをする。

                If Len(timewav) < 8 Then
                    For i2 = 1 To 8 - Len(timewav)
                        timewav = "0" & timewav
                    Next
                End If

                ' Both stored values must match. This method sets XsKtnoGc from the edition code
                ' only on success.
                If timewav = Time_PASSWORD1(0) And _
                                    timewav = Time_PASSWORD1(3) Then

                    If Strings.Right(PASSWORD1, 3) = abdKbPw Then
                        PTypeChk = 1986250000
                        XsKtnoGc = PTypeChk + 8374
                    ElseIf Strings.Right(PASSWORD1, 3) = RbdKbPw Then
                        PTypeChk = 1986350000
                        XsKtnoGc = PTypeChk + 8374
                    ElseIf Strings.Right(PASSWORD1, 3) = abeKbPw And _
                                Strings.Left(Time_PASSWORD1(2), 8) = abgKbPw Then
                        ' The third kind also needs the first 8 characters of Time_PASSWORD1(2) to
                        ' equal abgKbPw. Otherwise the session is trial.
                        PTypeChk = 1681963370
                        XsKtnoGc = PTypeChk + 8374
                    Else
                        PTypeChk = 1
                    End If

                Else

                    PTypeChk = 1
                End If

            End If
        End If
    End Sub


End Class
