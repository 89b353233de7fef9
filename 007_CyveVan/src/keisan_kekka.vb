Imports Microsoft.Win32

Partial Public Class keisan_kekka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' GetTempPath returns the temp folder with a trailing separator, so file names are appended
    ''' directly, as in TempPath &amp; "ka5work.DAT".
    ''' </summary>
    Private TempPath As String = System.IO.Path.GetTempPath()
    ''' <summary>
    ''' File number from FreeFile, used only while Load reads ka5work.DAT; the file is opened and
    ''' closed within the same block.
    ''' </summary>
    Private fileNO As Integer
    Private WWW As String
    Private JisinKentoCHK(3) As String

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio性能表示 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio一般計算 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio３階 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio２階 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio１階 As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Places the form, selects its radio buttons from shared state, then decides PTypeChk from
    ''' helper executables, running processes or stored settings; when no accepted mode results, the
    ''' form is closed.
    ''' </summary>
    Private Sub keisan_kekka_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Width = 881
        Me.Height = 597

        ' KoFormSettei(10, x) holds this form's last position, with 0 meaning "none saved". With
        ' no saved Left the form is centred over maincad: maincad.Left 100 and Width 1281 give 100
        ' + (1281 - 881) / 2 = 300.
        If KoFormSettei(10, 0) = 0 Then
            Me.Left = Int(maincad.Left + (maincad.Width - Me.Width) / 2)
            If Me.Left < 0 Then Me.Left = 0
        Else
            Me.Left = KoFormSettei(10, 0)
        End If
        If KoFormSettei(10, 1) = 0 Then
            Me.Top = maincad.Top + 10
        Else
            Me.Top = KoFormSettei(10, 1)
        End If

        ' A position that would run past HyojiGamenW or HyojiGamenH, or is negative, is replaced
        ' by the default placement, and the saved values are cleared so the next open also uses
        ' the default.
        If HyojiGamenW < Me.Width + Me.Left Or _
            HyojiGamenH < Me.Height + Me.Top Or Me.Left < 0 Or Me.Top < 0 Then

            KoFormSettei(10, 0) = 0
            Me.Left = Int(maincad.Left + (maincad.Width - Me.Width) / 2)
            If Me.Left < 0 Then Me.Left = 0
            KoFormSettei(10, 1) = 0
            Me.Top = maincad.Top + 10
        End If

        ' KeisanKekkaFormChk stays True while this form is open and FormClosing sets it back to
        ' False; Timer2 is stopped here and restarted on close only when JidoHozonChk is True.
        KeisanKekkaFormChk = True
        maincad.Timer2.Enabled = False

        ' WorkSentakuSyile 9 or 10 preselects 性能表示; every other value selects 一般計算.
        If WorkSentakuSyile = 9 Or WorkSentakuSyile = 10 Then
            Radio性能表示.Checked = True
        Else
            Radio一般計算.Checked = True
        End If
        ' Kaisu outside 1 to 3 leaves every floor button unchecked.
        If Kaisu = 1 Then Radio１階.Checked = True
        If Kaisu = 2 Then Radio２階.Checked = True
        If Kaisu = 3 Then Radio３階.Checked = True

        ' Kaidate 0, 1 and 2 enable one, two or three floor buttons. Any other value keeps the
        ' designer's Enabled states. Case 2 also disables 性能表示.
        Select Case Kaidate
            Case 0
                Radio２階.Enabled = False
                Radio３階.Enabled = False
            Case 1
                Radio２階.Enabled = True
                Radio３階.Enabled = False
            Case 2
                Radio２階.Enabled = True
                Radio３階.Enabled = True
                Radio性能表示.Enabled = False
        End Select

        ' These run after the Kaidate switch, so a floor with zero total floor area stays disabled
        ' even when Kaidate enabled it.
        If SumYukaMenseki(1) = 0 Then Radio１階.Enabled = False
        If SumYukaMenseki(2) = 0 Then Radio２階.Enabled = False
        If SumYukaMenseki(3) = 0 Then Radio３階.Enabled = False

        If PTypeChk <> 1 Then
            ' If any of the three helper executables sits beside the program, the mode comes from
            ' ka5work.DAT in the temp folder. Its first line is the mode text, its second goes
            ' into USBID, and its third is a date.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or
                Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or
                Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                    Dim wk1 As String
                    Dim wk2 As Date
                    Dim ProcessCheckp As Process
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    wk1 = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    wk2 = LineInput(fileNO)
                    FileClose(fileNO)
                    ' Each mode text is paired with one helper process name. If that process is
                    ' running and the file date is less than one day from Datechk by DateDiff's
                    ' day count, PTypeChk gets that mode's value; otherwise the form is closed.
                    ' GoTo skips the fallback PTypeChk = 1, which applies only when no matching
                    ' process was found.
                    If wk1 = "一般壁量計算" Then
                        For Each ProcessCheckp In System.Diagnostics.Process.GetProcesses
                            If ProcessCheckp.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, wk2)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Me.Close()
                                End If
                                GoTo ProcessFound1
                            End If
                        Next ProcessCheckp
                        PTypeChk = 1
ProcessFound1:
                    ElseIf wk1 = "一般壁量計算Pro" Then
                        For Each ProcessCheckp In System.Diagnostics.Process.GetProcesses
                            If ProcessCheckp.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, wk2)) < 1 Then
                                    PTypeChk = 2789200
                                Else
                                    Me.Close()
                                End If
                                GoTo ProcessFound2
                            End If
                        Next ProcessCheckp
                        PTypeChk = 1
ProcessFound2:
                    ElseIf wk1 = "性能表示計算" Then
                        For Each ProcessCheckp In System.Diagnostics.Process.GetProcesses
                            If ProcessCheckp.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, wk2)) < 1 Then
                                    PTypeChk = 3780268
                                Else
                                    Me.Close()
                                End If
                                GoTo ProcessFound3
                            End If
                        Next ProcessCheckp
                        PTypeChk = 1
ProcessFound3:
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' Without helper executables, the stored setting is read and Base64-decoded as
                ' UTF-8 text. An empty setting stays empty and is never decoded.
                Dim TimeDay As String
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                Else
                    Dim Base64Byte() As Byte = System.Convert.FromBase64String(PASSWORD1)
                    'Base64デコード後の文字列をUnicodeに変換して取得
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(Base64Byte)
                End If

                ' Time_PASSWORD1(0) joins characters 2 and 3 of each four-character Ktsc01 to
                ' Ktsc04 setting. Any other length is skipped: "x12y" contributes "12", so the
                ' result has at most 8 characters.
                Time_PASSWORD1(0) = ""
                TimeDay = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(TimeDay) = 4 Then
                    Time_PASSWORD1(0) = Mid(TimeDay, 2, 2)
                End If
                TimeDay = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(TimeDay) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(TimeDay, 2, 2)
                End If
                TimeDay = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(TimeDay) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(TimeDay, 2, 2)
                End If
                TimeDay = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(TimeDay) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(TimeDay, 2, 2)
                End If

                ' Time_PASSWORD1(3) is built the same way from ProNo01 to ProNo04 under the
                ' current-user subkey abhKbPw. Time_PASSWORD1(2) joins ProNo08, ProNo09 and
                ' ProNo10 with "-". If the subkey is missing, both stay "".
                Time_PASSWORD1(3) = ""
                Dim keyCU As RegistryKey = Registry.CurrentUser
                '別アセンブリの、hkey_current_user直下のregistryにあるkeyからvalue(値)を取得する
                keyCU = keyCU.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If keyCU Is Nothing Then
                Else
                    TimeDay = keyCU.GetValue("ProNo01")
                    If Len(TimeDay) = 4 Then
                        Time_PASSWORD1(3) = Mid(TimeDay, 2, 2)
                    End If
                    TimeDay = keyCU.GetValue("ProNo02")
                    If Len(TimeDay) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(TimeDay, 2, 2)
                    End If
                    TimeDay = keyCU.GetValue("ProNo03")
                    If Len(TimeDay) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(TimeDay, 2, 2)
                    End If
                    TimeDay = keyCU.GetValue("ProNo04")
                    If Len(TimeDay) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(TimeDay, 2, 2)
                    End If
                    Time_PASSWORD1(2) = keyCU.GetValue("ProNo08")
                    TimeDay = keyCU.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & TimeDay
                    TimeDay = keyCU.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & TimeDay
                End If

                ' PTypeChk is reset to 1 before PasswordCHK10 runs, and that call happens only for
                ' a non-empty decoded value. If PTypeChk is still 1 afterwards, the form closes.
                PTypeChk = 1
                If PASSWORD1 <> "" Then PasswordCHK10()
                If PTypeChk = 1 Then Me.Close()
            End If
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        ' For these four PTypeChk values when HozonCHK is True, or when TaiSinTokyu and TaiHuTokyu
        ' are both 1, 性能表示 is disabled and 一般計算 is forced, overriding the choice made above.
        If (((PTypeChk = 2789100 Or PTypeChk = 2789200 Or _
            PTypeChk = 1986250000 Or PTypeChk = 1986350000) And _
            HozonCHK = True) Or _
            (TaiSinTokyu = 1 And TaiHuTokyu = 1)) Then
            Radio性能表示.Enabled = False
            Radio一般計算.Checked = True
        End If

        Cursor.Current = Cursors.Default

        ' This second check keeps the form open only if a helper process is running or the stored
        ' value matches. Only the first helper executable found, in the order 2, 3, 1, is checked
        ' for a running process. With no helper executable, the decoded stored value must start
        ' with one of two five-character prefixes and end with one of three three-character
        ' suffixes. Every other path reaches Me.Close.
        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Then
                Dim ProcessCheckp As Process
                For Each ProcessCheckp In System.Diagnostics.Process.GetProcesses
                    If ProcessCheckp.ProcessName = "Ka5HspCk2" Then
                        Exit Sub
                    End If
                Next ProcessCheckp
            ElseIf Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                Dim ProcessCheckp As Process
                For Each ProcessCheckp In System.Diagnostics.Process.GetProcesses
                    If ProcessCheckp.ProcessName = "Ka5HspCk3" Then
                        Exit Sub
                    End If
                Next ProcessCheckp
            ElseIf Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Then
                Dim ProcessCheckp As Process
                For Each ProcessCheckp In System.Diagnostics.Process.GetProcesses
                    If ProcessCheckp.ProcessName = "Ka5HspCk1" Then
                        Exit Sub
                    End If
                Next ProcessCheckp
            Else
                Dim WorkPASSWORD1 As String = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If WorkPASSWORD1 <> "" Then
                    Dim Base64Byte() As Byte = System.Convert.FromBase64String(WorkPASSWORD1)
                    'Base64デコード後の文字列をUnicodeに変換して取得 
                    WorkPASSWORD1 = System.Text.Encoding.UTF8.GetString(Base64Byte)

                    ' Strings.Left and Strings.Right return the whole string when it is shorter
                    ' than the count, so a short value is compared as it is.
                    If (Strings.Left(WorkPASSWORD1, 5) = abcKbPw Or Strings.Left(WorkPASSWORD1, 5) = RbcKbPw) AndAlso
                        (Strings.Right(WorkPASSWORD1, 3) = abdKbPw Or
                        Strings.Right(WorkPASSWORD1, 3) = RbdKbPw Or
                        Strings.Right(WorkPASSWORD1, 3) = abeKbPw) Then
                        Exit Sub
                    End If
                End If
            End If
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Re-enables the main window's menus and panels, clears the open flag, restores the current
    ''' floor's toolbar button and the autosave timer, and stores the form position for the next
    ''' Load.
    ''' </summary>
    Private Sub keisan_kekka_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim AKeisanKekkaFormChk As String = ""

        maincad.ファイルToolStripMenuItem.Enabled = True
        ' The history menu is re-enabled only when KOJIFOLDACount shows entries exist.
        If KOJIFOLDACount > 0 Then maincad.読込履歴ToolStripMenuItem.Enabled = True
        maincad.編集ToolStripMenuItem.Enabled = True
        maincad.通り芯編集ToolStripMenuItem.Enabled = True
        maincad.表示ToolStripMenuItem.Enabled = True
        maincad.印刷ToolStripMenuItem.Enabled = True
        maincad.ツールToolStripMenuItem.Enabled = True
        maincad.環境設定ToolStripMenuItem.Enabled = True
        maincad.ヘルプToolStripMenuItem.Enabled = True
        ' DoEvents lets the menu changes take effect before the panels below are re-enabled.
        Application.DoEvents()

        maincad.Panel入力状態.Enabled = True
        maincad.GroupBox1.Enabled = True
        maincad.GroupBox2.Enabled = True
        ' Panel上下階枠 comes back only while wall input mode is selected.
        If maincad.RadioButton壁入力.Checked = True Then maincad.Panel上下階枠.Enabled = True
        maincad.Button接合金物一覧.Enabled = True
        maincad.ToolStrip1.Enabled = True
        maincad.Panel座標面積.Enabled = True
        maincad.main_bord.Enabled = True
        maincad.TabControl1.Enabled = True

        KeisanKekkaFormChk = False

        ' The calculation-result toolbar button is unchecked and shown with its released image.
        maincad.ToolStrip計算結果.Checked = False
        maincad.ToolStrip計算結果.Image = My.Resources.keisan01 'ボタン解除

        ' Only the current floor's toolbar button is checked again with its released image; a
        ' Kaisu outside 1 to 3 changes none.
        Select Case Kaisu
            Case 1
                maincad.ToolStrip１階.Checked = True
                maincad.ToolStrip１階.Image = My.Resources.K1f2 '１階：ボタン解除
            Case 2
                maincad.ToolStrip２階.Checked = True
                maincad.ToolStrip２階.Image = My.Resources.K2f2 '２階：ボタン解除
            Case 3
                maincad.ToolStrip３階.Checked = True
                maincad.ToolStrip３階.Image = My.Resources.K3f2 '３階：ボタン解除
        End Select

        ' Timer2 resumes only when autosave (JidoHozonChk) is on, undoing the stop made in Load.
        If JidoHozonChk = True Then
            maincad.Timer2.Enabled = True
        Else
            maincad.Timer2.Enabled = False
        End If

        '現在の設定
        KoFormSettei(10, 0) = Me.Left
        ' Load treats 0 as "no saved position", so a form closed at Left or Top 0 is placed by the
        ' default rule on the next open.
        KoFormSettei(10, 1) = Me.Top

    End Sub

End Class
