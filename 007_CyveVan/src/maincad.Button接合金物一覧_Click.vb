' Event handlers of the main CAD form that copy environment settings into the wall fields, run the
' joint-hardware calculation, clean up duplicate walls and load data files. The hardware-list
' button checks that grid lines exist and checks the edition state in PTypeChk. It then disables
' the form's menus and panels and opens the SetugoKekka form without blocking. The quantity-list
' menu item works only while SetugoKekkaKeisanCHK is True, and the hardware-list button sets that
' flag back to False. The folder-view and open-file handlers stop Timer2 while data loads, then
' restart it according to JidoHozonChk.
Imports Microsoft.Win32

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks Yes/No with Yes as the default, then fills the height, window and quasi-wall fields
    ''' from slots 310 to 340 of KankyoSettei.
    ''' </summary>
    Private Sub Button準耐壁環境設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button準耐壁環境.Click
        Dim hantei As Integer

        hantei = MessageBox.Show("準耐力壁等の設定内容を、環境設定に合わせます。" & vbCr & vbCr &
                                 "よろしいですか？", "確認",
                                 MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                 MessageBoxDefaultButton.Button1)
        If hantei = DialogResult.No Then
            Exit Sub
        End If

        ' The flag is raised as soon as the user confirms, before any field is overwritten.
        GaiyoSetteiCHK = True

        ' Val reads only the leading numeric part, so a slot holding "2700mm" shows 2700, and a
        ' non-numeric or empty slot shows 0.
        Text階高平家.Text = Val(KankyoSettei(310))
        Text階高１階.Text = Val(KankyoSettei(311))
        Text階高２階.Text = Val(KankyoSettei(312))

        Text横架平家.Text = Val(KankyoSettei(315))
        Text横架１階.Text = Val(KankyoSettei(316))
        Text横架２階.Text = Val(KankyoSettei(317))
        Text天井平家.Text = Val(KankyoSettei(320))
        Text天井１階.Text = Val(KankyoSettei(321))
        Text天井２階.Text = Val(KankyoSettei(322))

        Text掃出高.Text = Val(KankyoSettei(323))
        Text腰窓大.Text = Val(KankyoSettei(324))
        Text腰窓中.Text = Val(KankyoSettei(325))
        Text小窓高.Text = Val(KankyoSettei(326))

        ' Material names are copied as raw strings, but ratios pass through Val and are formatted
        ' "0.0", so "2.5" shows as 2.5 and "3" as 3.0; slot 332 goes to a Label rather than a
        ' TextBox.
        Text準１材質.Text = KankyoSettei(330)
        Text準１倍率.Text = Format(Val(KankyoSettei(331)), "0.0")
        Label準２材質.Text = KankyoSettei(332)
        Text準２倍率.Text = Format(Val(KankyoSettei(333)), "0.0")
        Text準３材質.Text = KankyoSettei(334)
        Text準３倍率.Text = Format(Val(KankyoSettei(335)), "0.0")
        Text準４材質.Text = KankyoSettei(336)
        Text準４倍率.Text = Format(Val(KankyoSettei(337)), "0.0")
        Text準５材質.Text = KankyoSettei(338)
        Text準５倍率.Text = Format(Val(KankyoSettei(339)), "0.0")

        ' Slot 340 packs two choices: its first character selects option 1 or 2 and its last
        ' selects 3, 4 or 5, so "25" checks 準６２ and 準６５; any other character leaves that group as
        ' it was.
        If Strings.Left(KankyoSettei(340), 1) = "1" Then
            Radio準６１.Checked = True
            Radio準６２.Checked = False
        ElseIf Strings.Left(KankyoSettei(340), 1) = "2" Then
            Radio準６１.Checked = False
            Radio準６２.Checked = True
        End If
        If Strings.Right(KankyoSettei(340), 1) = "3" Then
            Radio準６３.Checked = True
            Radio準６４.Checked = False
            Radio準６５.Checked = False
        ElseIf Strings.Right(KankyoSettei(340), 1) = "4" Then
            Radio準６３.Checked = False
            Radio準６４.Checked = True
            Radio準６５.Checked = False
        ElseIf Strings.Right(KankyoSettei(340), 1) = "5" Then
            Radio準６３.Checked = False
            Radio準６４.Checked = False
            Radio準６５.Checked = True
        End If

        ' The checked option in each group is tinted light cyan (192,255,255) and the others
        ' return to the Control colour; if nothing in a group is checked, its colours stay
        ' unchanged.
        If Radio準６１.Checked Then
            Radio準６１.BackColor = Color.FromArgb(192, 255, 255)
            Radio準６２.BackColor = Color.FromKnownColor(KnownColor.Control)
        ElseIf Radio準６２.Checked Then
            Radio準６１.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio準６２.BackColor = Color.FromArgb(192, 255, 255)
        End If

        If Radio準６３.Checked Then
            Radio準６３.BackColor = Color.FromArgb(192, 255, 255)
            Radio準６４.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio準６５.BackColor = Color.FromKnownColor(KnownColor.Control)

        ElseIf Radio準６４.Checked Then
            Radio準６３.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio準６４.BackColor = Color.FromArgb(192, 255, 255)
            Radio準６５.BackColor = Color.FromKnownColor(KnownColor.Control)
        ElseIf Radio準６５.Checked Then
            Radio準６３.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio準６４.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio準６５.BackColor = Color.FromArgb(192, 255, 255)
        End If

    End Sub

    ''' <summary>
    ''' Does nothing until SetugoKekkaKeisanCHK is True, then disables the menus and input areas so
    ''' the main form cannot be edited while the kankyo form is open; nothing in this handler
    ''' enables them again.
    ''' </summary>
    Private Sub 金物数量一覧ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 金物数量一覧ToolStripMenuItem.Click
        If SetugoKekkaKeisanCHK = False Then
            Exit Sub
        End If

        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        通り芯編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        ツールToolStripMenuItem.Enabled = False

        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False

        ' DoEvents lets the disabled menus repaint before the panels are switched off and the next
        ' form appears.
        Application.DoEvents()

        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False

        ToolStrip1.Enabled = False

        Panel座標面積.Enabled = False
        main_bord.Enabled = False
        KankyoChk = False
        kankyo.Show()

    End Sub

    ''' <summary>
    ''' Starts the joint-hardware calculation: it runs the guards, the grid-line check and the
    ''' edition check, then locks the UI and shows SetugoKekka.
    ''' </summary>
    Private Sub Button接合金物一覧_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button接合金物一覧.Click
        Dim data As String

        Dim reg As Microsoft.Win32.RegistryKey
        Dim fileDate As Date
        Dim myProcess1 As Process, myProcess2 As Process, myProcess3 As Process
        Dim Key() As Byte
        Dim Sin As Integer

        ' When PTypeChk is 1 and HozonCHK is set, the calculation is refused with a message; with
        ' the framework-wall option checked it stops silently.
        If HozonCHK = True And PTypeChk = 1 Then
            MessageBox.Show("体験版で、内容を変更したので、計算を取り止めます。", "確認",
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Check枠組壁工法.Checked = True Then
            Exit Sub
        End If
        ' Takes column 9 of the first grid-line row whose column 0 is 2 and column 7 is 2 as
        ' YTori; the second loop does the same with column 0 equal to 1 for XTori.
        For Sin = 1 To SinCount
            If SinData(Sin, 0) = 2 And SinData(Sin, 7) = 2 Then
                YTori = SinData(Sin, 9)
                Exit For
            End If
        Next
        ' A For loop that finishes without Exit For leaves Sin at SinCount+1, which marks "not
        ' found"; for example, SinCount 3 with no match leaves Sin at 4, and SinCount 0 also gives
        ' 1 = SinCount+1.
        If Sin = SinCount + 1 Then
            GoTo CHKROP
        End If
        For Sin = 1 To SinCount
            If SinData(Sin, 0) = 1 And SinData(Sin, 7) = 2 Then
                XTori = SinData(Sin, 9)
                Exit For
            End If
        Next
        ' Only when both an X and a Y line were found does control jump past the message to CHKOK.
        If Sin <> SinCount + 1 Then
            GoTo CHKOK
        End If
CHKROP:
        MessageBox.Show("通り芯が、入力されていません。", "情報",
                        MessageBoxButtons.OK, MessageBoxIcon.Information)
        Exit Sub
CHKOK:

        ' When PTypeChk is not already 1 and any of the three helper executables sits in the
        ' startup folder, three lines are read from ka5work.DAT: a label, USBID and a date.
        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or
                Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or
                Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then

                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    data = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    fileDate = LineInput(fileNO)

                    FileClose(fileNO)

                    ' For each known label, the matching helper process must be running; if it is,
                    ' PTypeChk gets a fixed code when fileDate and Datechk differ by less than one
                    ' day, otherwise the form is closed; if no such process is found, PTypeChk
                    ' becomes 1.
                    If data = "一般壁量計算" Then
                        For Each myProcess1 In Process.GetProcesses()
                            If myProcess1.ProcessName = "Ka5HspCk1" Then
                                If Math.Abs(DateDiff("d", Datechk, fileDate)) < 1 Then
                                    PTypeChk = 2789100
                                    GoTo CHKTECHK
                                Else
                                    ' Me.Close does not end this handler, so execution continues
                                    ' past the labels and the UI-locking steps below.
                                    Me.Close()
                                    GoTo CHKTECHK
                                End If
                            End If
                        Next myProcess1
                        PTypeChk = 1
CHKTECHK:
                    ElseIf data = "一般壁量計算Pro" Then

                        For Each myProcess3 In Process.GetProcesses()
                            If myProcess3.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, fileDate)) < 1 Then
                                    PTypeChk = 2789200
                                    GoTo CHKTECHK7
                                Else
                                    Me.Close()
                                    GoTo CHKTECHK7
                                End If
                            End If
                        Next myProcess3
                        PTypeChk = 1
CHKTECHK7:
                    ElseIf data = "性能表示計算" Then

                        For Each myProcess2 In Process.GetProcesses()
                            If myProcess2.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, fileDate)) < 1 Then
                                    PTypeChk = 3780268
                                    GoTo CHKTECHK5
                                Else
                                    Me.Close()
                                    GoTo CHKTECHK5
                                End If
                            End If
                        Next myProcess2
                        PTypeChk = 1
CHKTECHK5:
                    Else
                        ' An unknown label or a missing ka5work.DAT also leaves PTypeChk at 1.
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else

                ' Without the helper executables, a stored setting is Base64-decoded as UTF-8
                ' text; an empty setting stays empty, and a value that is not valid Base64 makes
                ' FromBase64String throw here.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                Else
                    Key = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(Key)
                End If
                ' Time_PASSWORD1(0) is built from four settings, each 4-character value adding its
                ' middle two characters, so "a12b" adds "12"; values of any other length add
                ' nothing.
                Time_PASSWORD1(0) = ""

                data = GetSetting("CyveVan", "Settei", "Ktsc01")
                If Len(data) = 4 Then
                    Time_PASSWORD1(0) = Mid(data, 2, 2)
                End If

                data = GetSetting("CyveVan", "Settei", "Ktsc02")
                If Len(data) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(data, 2, 2)
                End If

                data = GetSetting("CyveVan", "Settei", "Ktsc03")
                If Len(data) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(data, 2, 2)
                End If

                data = GetSetting("CyveVan", "Settei", "Ktsc04")
                If Len(data) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(data, 2, 2)
                End If

                ' The same rule builds index 3 from registry values ProNo01 to ProNo04 under
                ' abhKbPw in HKEY_CURRENT_USER, and index 2 joins ProNo08 to ProNo10 with "-"; a
                ' missing key leaves both empty.
                Time_PASSWORD1(3) = ""
                reg = Registry.CurrentUser
                reg = reg.OpenSubKey(abhKbPw)
                Time_PASSWORD1(2) = ""
                If reg Is Nothing Then
                Else
                    data = reg.GetValue("ProNo01")
                    ' GetValue returns Nothing for an absent value and Len(Nothing) is 0, so
                    ' absent values are skipped.
                    If Len(data) = 4 Then
                        Time_PASSWORD1(3) = Mid(data, 2, 2)
                    End If
                    data = reg.GetValue("ProNo02")
                    If Len(data) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(data, 2, 2)
                    End If
                    data = reg.GetValue("ProNo03")
                    If Len(data) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(data, 2, 2)
                    End If
                    data = reg.GetValue("ProNo04")
                    If Len(data) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(data, 2, 2)
                    End If

                    Time_PASSWORD1(2) = reg.GetValue("ProNo08")
                    data = reg.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & data
                    data = reg.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & data
                End If

                ' PTypeChk starts at 1 and only PasswordCHK21 can change it, and that call is made
                ' only when the decoded value is non-empty; if it stays 1, the form is closed.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    Call PasswordCHK21()
                End If

                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If

            ' Any branch above that left PTypeChk at 1 closes the form here too.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        通り芯編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        ツールToolStripMenuItem.Enabled = False

        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False

        ' Besides the areas the quantity-list handler disables, this also disables Panel上下階枠,
        ' TabControl1 and the button itself, so the calculation cannot be started twice.
        Application.DoEvents()
        Panel入力状態.Enabled = False
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        Panel上下階枠.Enabled = False
        Button接合金物一覧.Enabled = False

        ToolStrip1.Enabled = False

        Panel座標面積.Enabled = False
        main_bord.Enabled = False
        TabControl1.Enabled = False

        ' All view toolbar checks and the DXF display flag are cleared so that no drawing view
        ' appears selected while the result form is open.
        DXF_HyojiChk = False
        ToolStrip概要.Checked = False
        ToolStrip１階.Checked = False
        ToolStrip２階.Checked = False
        ToolStrip３階.Checked = False
        ToolStrip計算結果.Checked = False
        ToolStripＸ方向軸組.Checked = False
        ToolStripＹ方向軸組.Checked = False
        ToolStrip斜め軸組.Checked = False

        KekkaFormChk = 0

        ' Clearing this flag makes the quantity-list menu handler do nothing until it is set
        ' again; because it was just cleared, the progress panel below is always shown, starting
        ' at 0 with the label 座標計算.
        SetugoKekkaKeisanCHK = False

        If SetugoKekkaKeisanCHK = False Then
            Panel進捗.Visible = True
            Label進捗.Text = "座標計算"
            ProgressBar進捗.Value = 0
            Application.DoEvents()
        End If
        ' Show is modeless, so this handler returns at once while SetugoKekka runs.
        SetugoKekka.Show()

    End Sub

    ''' <summary>
    ''' Both folder menu items share this handler, and their Tag (1 or 2) chooses the message and is
    ''' stored in SelectKabeNo; sender is Object, so .tag is resolved at run time, and any other Tag
    ''' shows no message but is still stored.
    ''' </summary>
    Private Sub フォルダ確認ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles フォルダ確認１ToolStripMenuItem.Click,
     フォルダ確認２ToolStripMenuItem.Click

        If sender.tag = 1 Then
            MessageBox.Show("壁Check5の起動フォルダの内容を表示します。" & vbCr &
                            vbCr &
                            "他のことはできません。", "情報",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf sender.tag = 2 Then
            MessageBox.Show("デフォルトＤＡＴＡフォルダの内容を表示します。" & vbCr &
                             vbCr &
                             "他のことはできません。", "情報",
                             MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        SelectKabeNo = sender.tag
        ' Timer2 is stopped while 確認読込操作 runs and restarted only when JidoHozonChk is True;
        ' TimerHozonChk and HozonTime are cleared so the timer's count starts over after the load.
        Timer2.Enabled = False
        確認読込操作()
        If JidoHozonChk = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If
        TimerHozonChk = False
        HozonTime = 0
        ' Focus moves to Panel設計概要 once loading is done.
        Panel設計概要.Select()

    End Sub

    Private Sub 終了ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了ToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The prompt defaults to No (Button2) because confirming deletes whichever of the overlapping
    ''' walls was entered later.
    ''' </summary>
    Private Sub 壁重複整理ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 壁重複整理ToolStripMenuItem.Click
        Dim Hantei As Integer

        Hantei = MessageBox.Show("壁が重複している場合、ＤＡＴＡを整理します。" & vbCr &
                                vbCr &
                                "方法は、後から入力した壁が、削除されます。" & vbCr &
                                vbCr &
                                "よろしいですか？", "確認",
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                    MessageBoxDefaultButton.Button2)
        If Hantei = DialogResult.No Then
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor
        ' KabeJuhukuChk is True only while DataSeiri and GamenSaihyoji run, under a wait cursor.
        KabeJuhukuChk = True
        Call DataSeiri()
        Call GamenSaihyoji()
        KabeJuhukuChk = False
        Cursor.Current = Cursors.Default
        ' One message is shown for each floor with a non-zero count, so 2 duplicates on floor 1
        ' and none elsewhere produce a single message saying 2 箇所.
        If JuhukukabeMaisu1 = 0 And JuhukukabeMaisu2 = 0 And JuhukukabeMaisu3 = 0 Then
            MessageBox.Show("耐力壁は、重複していません。", "情報",
                            MessageBoxButtons.OK, MessageBoxIcon.Information,
                            MessageBoxDefaultButton.Button1)
        Else
            If JuhukukabeMaisu1 > 0 Then
                MessageBox.Show("１階耐力壁が、重複していましたので、" & vbCr &
                                JuhukukabeMaisu1 & "　箇所、削除しました。", "情報",
                                MessageBoxButtons.OK, MessageBoxIcon.Information,
                                MessageBoxDefaultButton.Button1)
            End If
            If JuhukukabeMaisu2 > 0 Then
                MessageBox.Show("２階耐力壁が、重複していましたので、" & vbCr &
                                JuhukukabeMaisu2 & "　箇所、削除しました。", "情報",
                                MessageBoxButtons.OK, MessageBoxIcon.Information,
                                MessageBoxDefaultButton.Button1)
            End If
            If JuhukukabeMaisu3 > 0 Then
                MessageBox.Show("３階耐力壁が、重複していましたので、" & vbCr &
                                JuhukukabeMaisu3 & "　箇所、削除しました。", "情報",
                                MessageBoxButtons.OK, MessageBoxIcon.Information,
                                MessageBoxDefaultButton.Button1)
            End If
        End If

        ' When TaiSinTokyu and TaiHuTokyu are both 1, the quasi-wall duplicate report is skipped
        ' entirely.
        If TaiSinTokyu = 1 And TaiHuTokyu = 1 Then
            Exit Sub
        End If
        If JuhukuJunkabeMaisu1 = 0 And JuhukuJunkabeMaisu2 = 0 And JuhukuJunkabeMaisu3 = 0 Then
            MessageBox.Show("準耐力壁等は、重複していません。", "情報",
                                    MessageBoxButtons.OK, MessageBoxIcon.Information,
                                    MessageBoxDefaultButton.Button1)
        Else
            If JuhukuJunkabeMaisu1 > 0 Then
                MessageBox.Show("１階準耐力壁等が、重複していましたので、" & vbCr &
                                JuhukuJunkabeMaisu1 & "　箇所、削除しました。", "情報",
                                MessageBoxButtons.OK, MessageBoxIcon.Information,
                                MessageBoxDefaultButton.Button1)
            End If

            If JuhukuJunkabeMaisu2 > 0 Then
                MessageBox.Show("２階準耐力壁等が、重複していましたので、" & vbCr &
                                JuhukuJunkabeMaisu2 & "　箇所、削除しました。", "情報",
                                MessageBoxButtons.OK, MessageBoxIcon.Information,
                                MessageBoxDefaultButton.Button1)
            End If

            If JuhukuJunkabeMaisu3 > 0 Then
                MessageBox.Show("３階準耐力壁等が、重複していましたので、" & vbCr &
                                JuhukuJunkabeMaisu3 & "　箇所、削除しました。", "情報",
                                MessageBoxButtons.OK, MessageBoxIcon.Information,
                                MessageBoxDefaultButton.Button1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same timer stop/restart and reset pattern as the folder view, after hiding
    ''' ListBox8.
    ''' </summary>
    Private Sub 開くToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 開くToolStripMenuItem.Click
        ListBox8.Visible = False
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

    ''' <summary>
    ''' Acts only while a floor view is checked: the backup-data items are enabled when any of the
    ''' three DXF counts is non-zero; otherwise the items keep their previous state.
    ''' </summary>
    Private Sub ファイルToolStripMenuItem_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ファイルToolStripMenuItem.MouseEnter
        If ToolStrip１階.Checked = True Or ToolStrip２階.Checked = True Or ToolStrip３階.Checked = True Then
            If DxfData1count = 0 And DxfData2count = 0 And DxfData3count = 0 Then
                読込バックデータ破棄ToolStripMenuItem.Enabled = False
                読込バックデータ保存ToolStripMenuItem.Enabled = False
            Else
                読込バックデータ破棄ToolStripMenuItem.Enabled = True
                読込バックデータ保存ToolStripMenuItem.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The saved-data item is enabled only if WorkBack.Datn exists in KihonFolder, because Dir
    ''' returns "" when nothing matches.
    ''' </summary>
    Private Sub バックＤＡＴＡ読込ToolStripMenuItem_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles バックＤＡＴＡ読込ToolStripMenuItem.MouseEnter
        Dim fWork As String
        Dim data3 As String

        fWork = KihonFolder & "\" & "WorkBack.Datn"
        data3 = Dir(fWork, FileAttribute.Normal)
        If data3 = "" Then
            保存ＤＡＴＡ読込ToolStripMenuItem.Enabled = False
        Else
            保存ＤＡＴＡ読込ToolStripMenuItem.Enabled = True
        End If

    End Sub
End Class
