' Implements the back-data load, discard and save commands and the overwrite-save command of the
' main form. The three back-data handlers share one fixed layout inside a 36001-slot array that is
' read from or written to WorkBack.Datn in KihonFolder, so the load and save mappings must stay in
' step. The overwrite-save handler runs a chain of guards: edit state, PTypeChk product value,
' checker process or registry checks, file name and grid entry. It then requires the ten
' HozonkakuninChk fields to hold fixed values before it calls 上書保存操作. Timer2 is stopped while each
' operation runs and is re-enabled only when JidoHozonChk is True.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The ten HozonkakuninChk fields are zeroed at the start of every overwrite save and given
    ''' fixed values only inside the verification branches; the save proceeds only when all ten
    ''' still match those values at the comparison block.
    ''' </summary>
    Private HozonkakuninChk1 As Integer
    Private HozonkakuninChk2 As Integer
    Private HozonkakuninChk3 As Integer
    Private HozonkakuninChk4 As Integer
    Private HozonkakuninChk5 As Integer
    Private HozonkakuninChk6 As Integer
    Private HozonkakuninChk7 As Integer
    Private HozonkakuninChk8 As Integer
    Private HozonkakuninChk9 As Integer
    Private HozonkakuninChk0 As Integer
    ''' <summary>
    ''' Cleared together with HozonTime at the end of each overwrite-save attempt, whether or not
    ''' the file was actually written.
    ''' </summary>
    Private TimerHozonChk As Boolean

    '**********************************************************************
    '
    '		［バックデータ］読込
    '
    '**********************************************************************
    Private Sub 保存ＤＡＴＡ読込ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 保存ＤＡＴＡ読込ToolStripMenuItem.Click

        '***壁量計算保存データ
        Dim kinkxtHozon(0 To 36000)
        Dim DxfDataFilePath As String
        Dim DxfDataFileName As String

        DxfDataFilePath = ""
        DxfDataFileName = ""

        ' The back data always lives at one fixed name in KihonFolder; Dir returns an empty string
        ' when it is missing, which stops the load before anything is changed.
        DxfDataFilePath = KihonFolder & "\WorkBack.Datn"
        DxfDataFileName = Dir(DxfDataFilePath)
        If DxfDataFileName = "" Then
            MessageBox.Show("保存されているバックデータが、ありません。", "読込エラー", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Timer2 stays off while the arrays are replaced, and it is restored from JidoHozonChk at
        ' the end rather than to its previous state.
        Timer2.Enabled = False
        Cursor.Current = Cursors.WaitCursor()

        fileNO = FreeFile()
        ' The file is read in binary mode into the same 0–36000 array shape that the save handler
        ' writes, so a file written with another size or slot layout would not map back correctly.
        FileOpen(fileNO, DxfDataFilePath, OpenMode.Binary, OpenAccess.Read)
        FileGet(fileNO, kinkxtHozon)
        FileClose(fileNO)

        '第１ブロックの描画処理数

        DxfData1count = kinkxtHozon(20)
        ' Slots 20–22 hold the three block counts; slots 0, 1, 5 and 6 carry the header text and
        ' are not read back here.
        DxfData2count = kinkxtHozon(21)
        DxfData3count = kinkxtHozon(22)

        ' Each block stores 1000 rows of 10 values at base + i*10 + j; for example block 1,
        ' i=1000, j=9 lands at 100+10000+9 = 10109, and block 2 starts at 10200+10 = 10210, so the
        ' blocks cannot overlap and the highest slot used is 30309.
        For i As Integer = 1 To 1000
            For j As Integer = 0 To 9
                DxfData1(i, j) = kinkxtHozon(100 + i * 10 + j)
                DxfData2(i, j) = kinkxtHozon(10200 + i * 10 + j)
                DxfData3(i, j) = kinkxtHozon(20300 + i * 10 + j)
            Next
        Next


        Cursor.Current = Cursors.Default()

        一般表示ToolStripMenuItem.Checked = False
        一般バックデータ表示ToolStripMenuItem.Checked = False
        バックデータ表示ToolStripMenuItem.Checked = True
        ToolStripSeparator30.Visible = True
        一般表示ToolStripMenuItem.Visible = True
        一般バックデータ表示ToolStripMenuItem.Visible = True
        バックデータ表示ToolStripMenuItem.Visible = True
        ToolStripSeparator30.Visible = True

        ' The menu changes are painted before the panel and move commands are re-enabled and the
        ' screen is redrawn.
        Call Application.DoEvents()
        ' The floor-frame panel is enabled only when Kaidate is positive.
        If Kaidate > 0 Then
            Panel上下階枠.Enabled = True
        End If
        原点移動ToolStripMenuItem.Enabled = True
        データ２点移動ToolStripMenuItem.Enabled = True

        If JidoHozonChk = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If

        Call GamenSaihyoji()
    End Sub

    '**********************************************************************
    '
    '		［バックデータ］破棄
    '
    '**********************************************************************
    Private Sub 読込バックデータ破棄ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 読込バックデータ破棄ToolStripMenuItem.Click

        ' All three counts being zero means no back data is loaded, so there is nothing to
        ' discard.
        If DxfData1count = 0 And DxfData2count = 0 And DxfData3count = 0 Then
            MessageBox.Show("破棄するバックデータが、ありません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Choosing No leaves both the counts and the menus unchanged.
        If MessageBox.Show("読み込んだバックデータを、破棄します。" & vbCr & _
                       vbCr & _
                       "よろしいですか？", _
                       "読込バックデータ破棄", _
                       MessageBoxButtons.YesNo, _
                       MessageBoxIcon.Question, _
                       MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Only the counts are reset; DxfData1–3 keep their old rows until the next load overwrites
        ' them.
        DxfData1count = 0
        DxfData2count = 0
        DxfData3count = 0

        一般表示ToolStripMenuItem.Checked = True
        一般バックデータ表示ToolStripMenuItem.Checked = False
        バックデータ表示ToolStripMenuItem.Checked = False
        ToolStripSeparator30.Visible = False
        一般表示ToolStripMenuItem.Visible = False
        一般バックデータ表示ToolStripMenuItem.Visible = False
        バックデータ表示ToolStripMenuItem.Visible = False
        ToolStripSeparator30.Visible = False

        Call GamenSaihyoji()
    End Sub


    '**********************************************************************
    '
    '		［バックデータ］保存
    '
    '**********************************************************************
    Private Sub 読込バックデータ保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 読込バックデータ保存ToolStripMenuItem.Click

        Dim kinkxtHozon(0 To 36000)
        Dim DxfDataFilePath As String
        Dim DxfDataFileName As String

        DxfDataFilePath = ""
        DxfDataFileName = ""
        CkHASP = 0

        ' The save is refused when no block holds any entries, so an empty file is never written.
        If DxfData1count = 0 And DxfData2count = 0 And DxfData3count = 0 Then
            MessageBox.Show("保存するバックデータが、ありません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Timer2.Enabled = False
        Cursor.Current = Cursors.WaitCursor()

        ' Header slots 0, 1, 5 and 6 hold identifying text and VERSION; the load handler does not
        ' check them.
        kinkxtHozon(0) = "壁Ｃｈｅｃｋ５ BackData"
        kinkxtHozon(1) = VERSION
        kinkxtHozon(5) = "sample_k_o_b"
        kinkxtHozon(6) = "Copyright(C) Hanako_Yamada"

        kinkxtHozon(20) = DxfData1count
        kinkxtHozon(21) = DxfData2count
        kinkxtHozon(22) = DxfData3count


        '第１ブロックの描画処理数
        For i As Integer = 1 To 1000
            For j As Integer = 0 To 9
                kinkxtHozon(100 + i * 10 + j) = DxfData1(i, j)
                kinkxtHozon(10200 + i * 10 + j) = DxfData2(i, j)
                kinkxtHozon(20300 + i * 10 + j) = DxfData3(i, j)
            Next
        Next

        ' Any existing file is removed before the write; HozonHenkoChk2 selects whether
        ' File.Delete or Kill removes it.
        DxfDataFilePath = KihonFolder & "\WorkBack.Datn"
        DxfDataFileName = Dir(DxfDataFilePath)
        If DxfDataFileName <> "" Then
            If HozonHenkoChk2 = True Then
                Call System.IO.File.Delete(DxfDataFilePath)
            Else
                Call Kill(DxfDataFilePath)
            End If
        End If

        fileNO = FreeFile()
        ' The write uses the same binary array layout that the load handler reads back.
        FileOpen(fileNO, DxfDataFilePath, OpenMode.Binary, OpenAccess.Write)
        FilePut(fileNO, kinkxtHozon)
        FileClose(fileNO)

        Cursor.Current = Cursors.Default()

        MessageBox.Show("バックデータの保存が、完了しました。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Information)

        If JidoHozonChk = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If
    End Sub


    '########################################################################################################
    '
    '　上書き保存
    '
    '########################################################################################################
    Private Sub 上書き保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上書き保存ToolStripMenuItem.Click, ToolStrip保存.Click
        ' Set to "取得" by the work-file branches and to "特定" by the registry branch; the final save
        ' condition pairs each marker with a specific group of PTypeChk values.
        Dim UserIDck3 As String

        Dim p1 As System.Diagnostics.Process
        Dim CkDat As String
        Dim CkDate As Date
        Dim RegKey As Microsoft.Win32.RegistryKey
        Dim Crypto() As Byte

        ' A positive HojoHensyu ends the command without a message.
        If HojoHensyu > 0 Then
            Exit Sub
        End If

        ' The reference-drawing form is closed before saving when Sankozu is 100 and that form is
        ' open.
        If Sankozu = 100 And SankoFormChk = True Then
            SankozuSansyo.Close()
        End If

        UserIDck3 = ""

        ' Every attempt starts from zero so that check values left over from an earlier save
        ' cannot let this one through.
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

        If JikuHyoji = 4 Then
            Call 概要設定２()

        End If

        ' PTypeChk 1 is the trial state: it is reported here and the handler exits.
        If PTypeChk = 1 Then
            MessageBox.Show("体験版なので、保存できません。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' One PTypeChk value skips all process checks and goes straight to the file-name checks;
        ' two other values only refuse grade 2 or 3 settings.
        If PTypeChk = 1681963370 Then
            GoTo tikara608
        ElseIf PTypeChk = 1986250000 Or PTypeChk = 1986350000 Then
            If TaiSinTokyu > 1 Or TaiHuTokyu > 1 Then
                MessageBox.Show("ユーザー登録内容より、性能表示等級２・３は、保存できません。" & vbCr & _
                                vbCr & _
                                "性能表示計算で、「等級１」を選択してください。", _
                                "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Else
            ' Each of the other product values needs its own checker executable in the startup
            ' folder and a running process of that name; the first match jumps to the grade check.
            If PTypeChk = 3780268 And Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Then
                For Each p1 In System.Diagnostics.Process.GetProcesses
                    If p1.ProcessName = "Ka5HspCk2" Then
                        GoTo tikara301
                    End If
                Next
            End If
            If PTypeChk = 2789200 And Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                For Each p1 In System.Diagnostics.Process.GetProcesses
                    If p1.ProcessName = "Ka5HspCk3" Then
                        GoTo tikara301
                    End If
                Next
            End If
            If PTypeChk = 2789100 And Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Then
                For Each p1 In System.Diagnostics.Process.GetProcesses
                    If p1.ProcessName = "Ka5HspCk1" Then
                        GoTo tikara301
                    End If
                Next
            End If

            ' When no matching process is found, the session is dropped to the trial state, so
            ' later saves stop at the trial message.
            MessageBox.Show("HASP(USB)キーが、確認出来なくなりました。" & vbCr & _
                                 vbCr & _
                                 "以降、体験版となります。", "HASP確認不可", MessageBoxButtons.OK, MessageBoxIcon.Error)
            PTypeChk = 1
            Exit Sub

tikara301:

            ' After a process is found, the grade limit still applies to 2789100 and 2789200,
            ' while 3780268 passes without it.
            If (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 1986250000 Or PTypeChk = 1986350000) And (TaiSinTokyu > 1 Or TaiHuTokyu > 1) Then
                MessageBox.Show("ユーザー登録内容より、性能表示等級２・３は、保存できません。" & vbCr & _
                                vbCr & _
                                "性能表示計算で、「等級１」を選択してください。", _
                                "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If

tikara608:

        ' The name must end in the four characters "kkbn"; an empty FileName is refused the same
        ' way.
        If FileName = "" Or Strings.Right(FileName, 4) <> "kkbn" Then
            MessageBox.Show("ファイル名が無い又は拡張子が違っている為" & vbCr & _
                            "上書き保存できません。" & vbCr & _
                            vbCr & _
                            "名前を付けて保存して下さい。", "保存不能", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Only an exact match with "AUTOSAVE.kkbn" is refused, so the automatic-save file cannot
        ' be overwritten with this command.
        If FileName = "AUTOSAVE.kkbn" Then
            MessageBox.Show("ファイル名が「AUTOSAVE」の為" & vbCr & _
                            "上書き保存できません。" & vbCr & _
                            vbCr & _
                            "名前を付けて保存して下さい。", "保存不能", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Val returns 0 for blank or non-numeric text, for example "" or "abc"; in that case the
        ' box is refilled from GRID and the save stops.
        If Val(Text単位グリッド.Text) = 0 Then
            MessageBox.Show("グリッド寸法を、入力してください。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Question)
            Text単位グリッド.Text = GRID
            Exit Sub
        End If

        ' The timer stays off for the rest of the save and is restored from JidoHozonChk near the
        ' end.
        Timer2.Enabled = False

        ' When any checker executable is present, verification goes through the work file in
        ' TempPath; otherwise it goes through the stored registry settings.
        If PTypeChk <> 1 Then
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or _
                Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or _
                Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then

                ' With a checker present but no work file, the form is closed.
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) = "" Then
                    Call Me.Close()
                Else

                    ' The work file is read as three text lines: a kind name, the USBID, and a
                    ' date that CDate must be able to parse.
                    fileNO = FreeFile()
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                    CkDat = LineInput(fileNO)
                    USBID = LineInput(fileNO)
                    CkDate = CDate(LineInput(fileNO))
                    FileClose(fileNO)
                    ' The kind name decides which checker process must be running, and which
                    ' PTypeChk value is set when it is found.
                    If CkDat = "一般壁量計算" Then
                        For Each p1 In System.Diagnostics.Process.GetProcesses
                            If p1.ProcessName = "Ka5HspCk1" Then
                                ' DateDiff with "d" counts calendar-day boundaries, so the dates
                                ' pass only on the same day; for example, 23:59 and 00:01 on the
                                ' next day give 1 and fail.
                                If Math.Abs(DateDiff("d", Datechk, CkDate)) < 1 Then
                                    PTypeChk = 2789100
                                Else
                                    Call Me.Close()
                                End If
                                ' UserIDck3 and the ten check fields are set as soon as the named
                                ' process is found, and the GoTo leaves the loop before the Close
                                ' call that follows it.
                                UserIDck3 = "取得"
                                HozonkakuninChk4 = 29
                                HozonkakuninChk7 = 12
                                HozonkakuninChk5 = 47
                                HozonkakuninChk1 = 38
                                HozonkakuninChk6 = 33
                                HozonkakuninChk8 = 76
                                HozonkakuninChk3 = 15
                                HozonkakuninChk2 = 98
                                HozonkakuninChk9 = 82
                                HozonkakuninChk0 = 66
                                GoTo tikaraCk1
                            End If
                        Next

                        ' The form is closed only when the loop ends without finding the checker
                        ' process.
                        Call Me.Close()
tikaraCk1:

                    ElseIf CkDat = "一般壁量計算Pro" Then
                        For Each p1 In System.Diagnostics.Process.GetProcesses
                            If p1.ProcessName = "Ka5HspCk3" Then
                                If Math.Abs(DateDiff("d", Datechk, CkDate)) < 1 Then

                                    PTypeChk = 3780268

                                Else
                                    Call Me.Close()
                                End If
                                UserIDck3 = "取得"
                                HozonkakuninChk4 = 29
                                HozonkakuninChk7 = 12
                                HozonkakuninChk5 = 47
                                HozonkakuninChk1 = 38
                                HozonkakuninChk6 = 33
                                HozonkakuninChk8 = 76
                                HozonkakuninChk3 = 15
                                HozonkakuninChk2 = 98
                                HozonkakuninChk9 = 82
                                HozonkakuninChk0 = 66
                                GoTo tikaraCk3
                            End If
                        Next

                        Call Me.Close()
tikaraCk3:

                    ElseIf CkDat = "性能表示計算" Then
                        For Each p1 In System.Diagnostics.Process.GetProcesses
                            If p1.ProcessName = "Ka5HspCk2" Then
                                If Math.Abs(DateDiff("d", Datechk, CkDate)) < 1 Then

                                    PTypeChk = 3780268

                                Else
                                    Call Me.Close()
                                End If
                                UserIDck3 = "取得"
                                HozonkakuninChk4 = 29
                                HozonkakuninChk7 = 12
                                HozonkakuninChk5 = 47
                                HozonkakuninChk1 = 38
                                HozonkakuninChk6 = 33
                                HozonkakuninChk8 = 76
                                HozonkakuninChk3 = 15
                                HozonkakuninChk2 = 98
                                HozonkakuninChk9 = 82
                                HozonkakuninChk0 = 66
                                GoTo tikaraCk2
                            End If
                        Next

                        Call Me.Close()
tikaraCk2:

                    Else

                        Call Me.Close()
                    End If
                End If


            Else

                ' The stored password is Base64 text decoded as UTF-8; an empty setting is left
                ' empty so that FromBase64String is not called on it.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED)
                If PASSWORD1 = "" Then
                Else
                    Crypto = System.Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = System.Text.Encoding.UTF8.GetString(Crypto)
                End If

                Time_PASSWORD1(0) = ""
                CkDat = GetSetting("CyveVan", "Settei", "Ktsc01")
                ' Each four-character setting adds its 2nd and 3rd characters, so "abcd" adds
                ' "bc"; four valid values build an 8-character string, and a value of any other
                ' length adds nothing.
                If Len(CkDat) = 4 Then
                    Time_PASSWORD1(0) = Mid(CkDat, 2, 2)
                End If
                CkDat = GetSetting("CyveVan", "Settei", "Ktsc02")
                If Len(CkDat) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(CkDat, 2, 2)
                End If
                CkDat = GetSetting("CyveVan", "Settei", "Ktsc03")
                If Len(CkDat) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(CkDat, 2, 2)
                End If
                CkDat = GetSetting("CyveVan", "Settei", "Ktsc04")
                If Len(CkDat) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(CkDat, 2, 2)
                End If


                '---共通項目
                Time_PASSWORD1(3) = ""
                ' OpenSubKey returns Nothing when the subkey is missing; the jump then leaves
                ' Time_PASSWORD1(3) and (2) empty.
                RegKey = Microsoft.Win32.Registry.CurrentUser ' レジストリキーを取得
                RegKey = RegKey.OpenSubKey(abhKbPw) '下位（サブ）キーを開く

                Time_PASSWORD1(2) = ""
                UserIDck3 = "特定"

                If RegKey Is Nothing Then
                    GoTo kkkkkkkkkk0
                End If
                ' This uses the same middle-two-characters rule as the Ktsc settings, here filling
                ' Time_PASSWORD1(3).
                CkDat = RegKey.GetValue("ProNo01")
                If Len(CkDat) = 4 Then
                    Time_PASSWORD1(3) = Mid(CkDat, 2, 2)
                End If
                CkDat = RegKey.GetValue("ProNo02")
                If Len(CkDat) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(CkDat, 2, 2)
                End If
                CkDat = RegKey.GetValue("ProNo03")
                If Len(CkDat) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(CkDat, 2, 2)
                End If
                CkDat = RegKey.GetValue("ProNo04")
                If Len(CkDat) = 4 Then
                    Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(CkDat, 2, 2)
                End If

                ' Three values are joined with hyphens, for example "a-b-c"; a missing value shows
                ' up as an empty segment.
                Time_PASSWORD1(2) = RegKey.GetValue("ProNo08")
                CkDat = RegKey.GetValue("ProNo09")
                Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & CkDat
                CkDat = RegKey.GetValue("ProNo10")
                Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & CkDat

kkkkkkkkkk0:

                HozonkakuninChk4 = 29
                HozonkakuninChk7 = 12
                HozonkakuninChk5 = 47
                HozonkakuninChk1 = 38
                HozonkakuninChk6 = 33
                HozonkakuninChk8 = 76
                HozonkakuninChk3 = 15
                HozonkakuninChk2 = 98
                HozonkakuninChk9 = 82
                HozonkakuninChk0 = 66
                ' PTypeChk is forced to 1 here, so within this method only PasswordCHK15 can
                ' change it; with no stored password it stays 1 and the form is closed.
                PTypeChk = 1
                If PASSWORD1 <> "" Then

                    Call PasswordCHK15()

                End If
                If PTypeChk = 1 Then
                    Call Me.Close()

                End If
            End If

        Else

            Exit Sub

        End If

        ' These comparisons can be checked in any order; because the fields were zeroed at the
        ' start, any path that did not assign all ten ends the save silently.
        If HozonkakuninChk6 <> 33 Then
            Exit Sub
        End If

        If HozonkakuninChk3 <> 15 Then
            Exit Sub
        End If

        If HozonkakuninChk5 <> 47 Then
            Exit Sub
        End If

        If HozonkakuninChk7 <> 12 Then
            Exit Sub
        End If


        If HozonkakuninChk2 <> 98 Then
            Exit Sub
        End If

        If HozonkakuninChk4 <> 29 Then
            Exit Sub
        End If

        If HozonkakuninChk9 <> 82 Then
            Exit Sub
        End If

        If HozonkakuninChk8 <> 76 Then
            Exit Sub
        End If

        If HozonkakuninChk0 <> 66 Then
            Exit Sub
        End If


        If HozonkakuninChk1 <> 38 Then
            Exit Sub
        End If

        ' This runs before the write, once every check above has passed.
        Call 階上ＤＡＴＡ削除()


        ' In VB, And binds tighter than Or, so this reads as (work-file PTypeChk values with "取得")
        ' Or (registry PTypeChk values with "特定"); any other pairing skips 上書保存操作 without a
        ' message.
        If (PTypeChk = 2789100 Or PTypeChk = 2789200 Or PTypeChk = 3780268) And UserIDck3 = "取得" Or _
    (PTypeChk = 1986250000 Or PTypeChk = 1986350000 Or PTypeChk = 1681963370) And UserIDck3 = "特定" Then
            Call 上書保存操作()
        End If

        If JidoHozonChk = True Then
            Timer2.Enabled = True
        Else
            Timer2.Enabled = False
        End If

        ' These resets run even when the condition above blocked the write.
        TimerHozonChk = False
        HozonTime = 0

        ' When the overview toolbar item is checked, focus goes back to the panel of the current
        ' tab; tabs 4 and 5 have no panel to select.
        If ToolStrip概要.Checked = True Then

            If TabControl1.SelectedIndex = 0 Then
                Panel設計概要.Select()
            ElseIf TabControl1.SelectedIndex = 1 Then
                Call Panel性能表示.Select()
            ElseIf TabControl1.SelectedIndex = 2 Then
                Panel床面積.Select()
            ElseIf TabControl1.SelectedIndex = 3 Then
                Panel特殊壁.Select()
            ElseIf TabControl1.SelectedIndex = 4 Then
            ElseIf TabControl1.SelectedIndex = 5 Then
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces abgKbPw with the UTF-8 text of its Base64 decoding, in place; it assumes abgKbPw
    ''' still holds Base64 text, since FromBase64String throws on anything else, including text
    ''' already decoded by an earlier call.
    ''' </summary>
    Private Sub MojiE()
        Dim base64String As String
        Dim Crypto() As Byte

        base64String = abgKbPw
        Crypto = System.Convert.FromBase64String(base64String)
        abgKbPw = System.Text.Encoding.UTF8.GetString(Crypto)

    End Sub


End Class
