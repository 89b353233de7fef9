' Handles "save as" for the main form. It locks the menus and panels, checks again that the
' program may keep running, tidies the in-memory data, asks for a target file through
' SaveFileDialog1, and writes it. The run check uses a work file and a matching running process
' when any of three checker executables sits in the startup folder; otherwise it uses stored
' registry values passed to PasswordCHK16. In either case a PTypeChk of 1 closes the form. FileChk
' (2, 10 or 200) chooses the start folder, filter, output routine and lock-file handling, and the
' label at the end re-enables the UI for both the normal path and the GoTo exits.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.IO
Imports Microsoft.Win32.Registry
Imports System.Text

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '一時INPUTファイル番号
    Private Sub 名前保存操作()
        ' Holds the first line of the work file; it is compared with three fixed names to decide
        ' which companion process must be running.
        Dim Fname As String
        Dim OpenFname As String
        ' Third line of the work file, parsed with CDate; a line that is not a date throws, and
        ' nothing here catches it.
        Dim stTime As Date

        ''ファイル名 
        Dim FName2 As String
        Dim FName3 As String
        ' Reused three times: first as the suggested name without extension, then as the remainder
        ' of the chosen path while folders are stripped, and last as the Dir result for the lock
        ' file.
        Dim FName4 As String

        FName2 = ""

        FName3 = ""

        FName4 = ""


        Dim CyclCnt1 As Integer
        ' Counts path segments while the loop below strips folders; starts at 1 for the file name
        ' itself.
        CyclCnt1 = 0

        Dim CyclCnt2 As Integer
        ' Position of the next backslash found in the loop.
        CyclCnt2 = 0

        ' JikuHyoji picks what is locked during the save: 0 locks the whole main UI, 4 locks only
        ' TabControl1, and any other value locks nothing; the label at the end mirrors this choice
        ' exactly.
        If JikuHyoji = 0 Then
            ファイルToolStripMenuItem.Enabled = False
            読込履歴ToolStripMenuItem.Enabled = False
            編集ToolStripMenuItem.Enabled = False
            通り芯編集ToolStripMenuItem.Enabled = False
            表示ToolStripMenuItem.Enabled = False
            印刷ToolStripMenuItem.Enabled = False
            ツールToolStripMenuItem.Enabled = False
            環境設定ToolStripMenuItem.Enabled = False
            ヘルプToolStripMenuItem.Enabled = False

            ' Lets the disabled menus repaint before the slower steps below start.
            System.Windows.Forms.Application.DoEvents()

            Panel入力状態.Enabled = False
            GroupBox1.Enabled = False
            GroupBox2.Enabled = False
            ToolStrip1.Enabled = False
            main_bord.Enabled = False
            StatusStrip1.Visible = False
        ElseIf JikuHyoji = 4 Then
            TabControl1.Enabled = False
        End If

        ' The check runs only while PTypeChk is not 1; every failing branch below sets it to 1,
        ' which the checks after both paths turn into closing the form.
        If PTypeChk <> 1 Then
            ' Any one of the three executables in the startup folder selects the work-file path;
            ' if none exists, the registry path runs instead.
            If Dir(Application.StartupPath & "\Ka5HspCk2.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk1.exe", FileAttribute.Normal) <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe", FileAttribute.Normal) <> "" Then
                If Dir(TempPath & "ka5work.DAT", FileAttribute.Normal) <> "" Then
                    fileNO = FreeFile()
                    ' Lines are read in fixed order: name, USBID, start time; a work file with
                    ' fewer lines makes LineInput throw.
                    FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)

                    Fname = LineInput(fileNO)
                    '''2013/04/10 ハードキー連番取得のため追加
                    USBID = LineInput(fileNO)
                    '''2013/04/10 ハードキー連番取得のため追加
                    stTime = CDate(LineInput(fileNO))

                    FileClose(fileNO)
                    ' Each of the three names needs its own process and sets its own fixed
                    ' PTypeChk value; an unrecognised name fails the check.
                    If Fname = "一般壁量計算" Then
                        Dim aProcess As System.Diagnostics.Process
                        Dim ProcFound As Boolean = False
                        ' DateDiff with "d" counts calendar-day boundaries, so the test passes
                        ' only when Datechk and stTime fall on the same date: 10:00 and 23:00 on
                        ' one day give 0 and pass, while 23:50 and 00:10 the next day give 1 and
                        ' close the form.
                        For Each aProcess In System.Diagnostics.Process.GetProcesses()
                            If aProcess.ProcessName = "Ka5HspCk1" Then
                                ProcFound = True
                                If Math.Abs(DateDiff("d", Datechk, stTime)) < 1 Then
                                    PTypeChk = 2789100
                                    Exit For
                                Else
                                    Me.Close()
                                    Exit For
                                End If
                            End If
                        Next
                        ' With no matching process running, PTypeChk stays 1 and the check after
                        ' this block closes the form.
                        If Not ProcFound Then
                            PTypeChk = 1
                        End If
                    ElseIf Fname = "一般壁量計算Pro" Then
                        Dim aProcess As System.Diagnostics.Process
                        Dim ProcFound As Boolean = False
                        For Each aProcess In System.Diagnostics.Process.GetProcesses()
                            If aProcess.ProcessName = "Ka5HspCk3" Then
                                ProcFound = True
                                If Math.Abs(DateDiff("d", Datechk, stTime)) < 1 Then
                                    PTypeChk = 2789200
                                    Exit For
                                Else
                                    Me.Close()
                                    Exit For
                                End If
                            End If
                        Next
                        If Not ProcFound Then
                            PTypeChk = 1
                        End If
                    ElseIf Fname = "性能表示計算" Then
                        Dim aProcess As System.Diagnostics.Process
                        Dim ProcFound As Boolean = False
                        For Each aProcess In System.Diagnostics.Process.GetProcesses()
                            If aProcess.ProcessName = "Ka5HspCk2" Then
                                ProcFound = True
                                If Math.Abs(DateDiff("d", Datechk, stTime)) < 1 Then
                                    PTypeChk = 3780268
                                    Exit For
                                Else
                                    Me.Close()
                                    Exit For
                                End If
                            End If
                        Next
                        If Not ProcFound Then
                            PTypeChk = 1
                        End If
                    Else
                        PTypeChk = 1
                    End If
                Else
                    PTypeChk = 1
                End If
            Else
                ' The stored value is Base64 text decoded as UTF-8; a value that is not valid
                ' Base64 makes FromBase64String throw.
                PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
                If PASSWORD1 = "" Then
                Else
                    Dim bytePASSWORD1() As Byte
                    bytePASSWORD1 = Convert.FromBase64String(PASSWORD1)
                    PASSWORD1 = Encoding.UTF8.GetString(bytePASSWORD1)
                End If
                Time_PASSWORD1(0) = ""
                Dim bytePASSWORD11 As String
                bytePASSWORD11 = ""

                ' Each of the four settings adds its 2nd and 3rd characters only when it is
                ' exactly 4 characters long; a missing or wrong-length setting is skipped
                ' silently, so Time_PASSWORD1(0) can end up shorter than 8 characters.
                bytePASSWORD11 = GetSetting("CyveVan", "Settei", "Ktsc01", "")
                If Len(bytePASSWORD11) = 4 Then
                    Time_PASSWORD1(0) = Mid(bytePASSWORD11, 2, 2)
                End If
                bytePASSWORD11 = GetSetting("CyveVan", "Settei", "Ktsc02", "")
                If Len(bytePASSWORD11) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(bytePASSWORD11, 2, 2)
                End If
                bytePASSWORD11 = GetSetting("CyveVan", "Settei", "Ktsc03", "")
                If Len(bytePASSWORD11) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(bytePASSWORD11, 2, 2)
                End If
                bytePASSWORD11 = GetSetting("CyveVan", "Settei", "Ktsc04", "")
                If Len(bytePASSWORD11) = 4 Then
                    Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(bytePASSWORD11, 2, 2)
                End If


                Time_PASSWORD1(3) = ""
                Dim regkey As Microsoft.Win32.RegistryKey
                Dim regkey2 As Microsoft.Win32.RegistryKey
                ' The subkey is opened under HKEY_CURRENT_USER for reading; if it is missing,
                ' Time_PASSWORD1(2) and (3) stay empty.
                regkey = CurrentUser
                regkey2 = regkey.OpenSubKey(abhKbPw)

                Time_PASSWORD1(2) = ""
                If regkey2 Is Nothing Then
                Else
                    ' GetValue returns Object and is converted implicitly because Option Strict is
                    ' Off; a missing value gives Nothing, whose Len is 0, so that part is skipped.
                    bytePASSWORD11 = regkey2.GetValue("ProNo01")

                    If Len(bytePASSWORD11) = 4 Then
                        Time_PASSWORD1(3) = Mid(bytePASSWORD11, 2, 2)
                    End If
                    bytePASSWORD11 = regkey2.GetValue("ProNo02")
                    If Len(bytePASSWORD11) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(bytePASSWORD11, 2, 2)
                    End If
                    bytePASSWORD11 = regkey2.GetValue("ProNo03")
                    If Len(bytePASSWORD11) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(bytePASSWORD11, 2, 2)
                    End If
                    bytePASSWORD11 = regkey2.GetValue("ProNo04")
                    If Len(bytePASSWORD11) = 4 Then
                        Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(bytePASSWORD11, 2, 2)
                    End If
                    ' Joins three values with hyphens, e.g. "A-B-C"; missing values leave empty
                    ' segments such as "A--C".
                    Time_PASSWORD1(2) = regkey2.GetValue("ProNo08")
                    bytePASSWORD11 = regkey2.GetValue("ProNo09")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & bytePASSWORD11
                    bytePASSWORD11 = regkey2.GetValue("ProNo10")
                    Time_PASSWORD1(2) = Time_PASSWORD1(2) & "-" & bytePASSWORD11
                End If
                ' PTypeChk is reset to 1 first, so only PasswordCHK16 can change it; with no
                ' stored password the routine is skipped and the form closes.
                PTypeChk = 1
                If PASSWORD1 <> "" Then
                    PasswordCHK16()
                End If

                If PTypeChk = 1 Then
                    Me.Close()
                End If
            End If
            ' Repeats the close check for the work-file branches, which do not close the form on
            ' their own when no process was found.
            If PTypeChk = 1 Then
                Me.Close()
            End If
        End If

        ' Clears the changed-data flag and copies the same False into the six related flags so
        ' they all agree before saving.
        HozonCHK = False
        stuvwxy = HozonCHK
        stuuwxy = HozonCHK
        stuvvxy = HozonCHK
        stuvxxy = HozonCHK
        sttvwxy = HozonCHK
        stuwwxy = HozonCHK
        GaiyoSetteiCHK = False

        ' Both data routines run before the dialog opens, so they still take effect if the user
        ' cancels.
        Call TatemonogaiDataChk()


        Call DataSeiri()


        HozonTime = 0
        SaveFileDialog1.OverwritePrompt = True

        ' For each file type, the start folder is the type's own folder setting if it is set and
        ' exists, otherwise KihonFolder if it exists, otherwise My Documents.
        If FileChk = 2 Then
            '「壁checkⅡ」用の場合


            FName2 = KihonFolder
            If DATADRIVE = "" Then
                If Directory.Exists(FName2) Then
                    SaveFileDialog1.InitialDirectory = FName2
                Else
                    SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                End If
            Else
                If Directory.Exists(DATADRIVE) Then
                    SaveFileDialog1.InitialDirectory = DATADRIVE
                Else
                    If Directory.Exists(FName2) Then
                        SaveFileDialog1.InitialDirectory = FName2
                    Else
                        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                    End If
                End If
            End If

            SaveFileDialog1.Filter = "壁Check５用ファイル(*.kkbn)|*.kkbn"
        ElseIf FileChk = 200 Then
            '「倒壊解析」用の場合


            FName2 = KihonFolder
            If WallstatDRIVE = "" Then
                If Directory.Exists(FName2) Then
                    SaveFileDialog1.InitialDirectory = FName2
                Else
                    SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                End If
            Else
                If Directory.Exists(WallstatDRIVE) Then
                    SaveFileDialog1.InitialDirectory = WallstatDRIVE
                Else
                    If Directory.Exists(FName2) Then
                        SaveFileDialog1.InitialDirectory = FName2
                    Else
                        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                    End If
                End If
            End If
            SaveFileDialog1.Filter = "倒壊解析用ファイル(*.kkbw)|*.kkbw"
        ElseIf FileChk = 10 Then
            FName2 = KihonFolder
            If K2DATADRIVE = "" Then
                If Directory.Exists(FName2) Then
                    SaveFileDialog1.InitialDirectory = FName2
                Else
                    SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                End If
            Else
                If Directory.Exists(K2DATADRIVE) Then
                    SaveFileDialog1.InitialDirectory = K2DATADRIVE
                Else
                    If Directory.Exists(FName2) Then
                        SaveFileDialog1.InitialDirectory = FName2
                    Else
                        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                    End If
                End If
            End If
            SaveFileDialog1.Filter = "壁CheckⅡ用ファイル(*.kkb)|*.kkb"
        End If

        ' The suggested name is the current FileName cut at its first dot, e.g. "plan.kkbn"
        ' becomes "plan".
        If FileName = "" Then
            SaveFileDialog1.FileName = ""
        Else
            FName4 = FileName
            If InStr(FName4, ".") > 0 Then
                FName4 = Microsoft.VisualBasic.Left(FName4, InStr(FName4, ".") - 1)
            End If
            SaveFileDialog1.FileName = FName4
        End If

        Dim BbbGG As DialogResult

        BbbGG = SaveFileDialog1.ShowDialog()


        ' Cancel skips everything down to the label, leaving the data unsaved.
        If BbbGG = DialogResult.OK Then
            FName4 = SaveFileDialog1.FileName
            CyclCnt1 = 1
            ' Each pass strips one leading folder and adds 1 to CyclCnt1; the save is refused once
            ' it exceeds 11. So "C:\a\b\c.kkbn" (3 backslashes) reaches 4 and passes, 10
            ' backslashes reach 11 and pass, and 11 backslashes reach 12 and are refused.
            Do
                If InStr(FName4, "\") > 0 Then
                    CyclCnt2 = InStr(FName4, "\")
                    FName4 = Mid(FName4, CyclCnt2 + 1)
                    CyclCnt1 = CyclCnt1 + 1
                    If CyclCnt1 > 11 Then
                        MessageBox.Show("フォルダの階層が深すぎて、保存できません。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        GoTo 保存処理終了
                    End If

                Else
                    ''        '「倒壊解析用」の出力
                    If FileChk = 200 Then
                        ' This type is written only by 倒壊解析用出力; savefileALL is not called for it.
                        Call 倒壊解析用出力()
                        MessageBox.Show("倒壊解析用データ出力が、完了しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        ''２次元対応 2017/10/03
                        If FileChk = 2 Then
                            '' 2011/11/28
                            If Microsoft.VisualBasic.Right(SaveFileDialog1.FileName, 13) = "AUTOSAVE.kkbn" Then
                                ' A name ending in AUTOSAVE.kkbn is refused, so this save cannot
                                ' overwrite that file.
                                MessageBox.Show("「AUTOSAVE.kkbn」の名前では、保存できません。" & vbCr & "別の名前で、保存して下さい。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                GoTo 保存処理終了
                            End If
                            ' The lock file sits beside the data file: the last 4 characters are
                            ' dropped and "$kbn" appended, so "plan.kkbn" gives "plan.$kbn".
                            YomikomiFileName = Microsoft.VisualBasic.Left(SaveFileDialog1.FileName, Len(SaveFileDialog1.FileName) - 4)
                            YomikomiFileName = YomikomiFileName & "$kbn"
                            ' The Hidden attribute lets Dir find the lock file, which is stored
                            ' hidden.
                            FName4 = Dir(YomikomiFileName, FileAttribute.Hidden)
                            '''2016/05/30
                            Dim KDate As Date
                            ' 現在の時刻を取得します｡
                            KDate = System.DateTime.Now
                            ' Long-format date and time are written into the lock file below.
                            KIdoDate = KDate.ToLongDateString
                            KidoTime = KDate.ToLongTimeString

                            ' With no lock present, any lock this instance held before is
                            ' released, then a new hidden lock holding Hostname, date and time is
                            ' written and remembered in KanriPCname. File number 1 is used
                            ' directly rather than FreeFile.
                            If FName4 = "" Then
                                If HAYAIMONOGATI = True Then
                                    OpenFname = Dir(KanriPCname, FileAttribute.Hidden)
                                    If OpenFname <> "" Then
                                        SetAttr(KanriPCname, FileAttribute.Normal)
                                        File.Delete(KanriPCname)
                                    End If
                                End If

                                FileOpen(1, YomikomiFileName, OpenMode.Output)
                                PrintLine(1, Hostname)
                                PrintLine(1, KIdoDate)
                                PrintLine(1, KidoTime)

                                FileClose(1)
                                SetAttr(YomikomiFileName, FileAttribute.Hidden)
                                HAYAIMONOGATI = True
                                KanriPCname = YomikomiFileName
                            Else
                                ''''2016/05/30

                                YusenkenChk = False
                                ' An existing lock is judged by 優先権2: if YusenkenChk comes back
                                ' True, saving goes on and the form closes at the end; otherwise
                                ' the outcome depends on whether Hostname equals ZZ(0).
                                Call 優先権2()

                                If YusenkenChk = True Then
                                ElseIf Hostname = ZZ(0) Then
                                    '''2016/05/30
                                    If HAYAIMONOGATI AndAlso KanriPCname <> YomikomiFileName Then
                                        OpenFname = Dir(KanriPCname, FileAttribute.Hidden)
                                        If OpenFname <> "" Then
                                            SetAttr(KanriPCname, FileAttribute.Normal)
                                            File.Delete(KanriPCname)
                                        End If
                                    End If
                                    HAYAIMONOGATI = True
                                    KanriPCname = YomikomiFileName
                                ElseIf Hostname <> ZZ(0) Then
                                    ' Any other value of ZZ(0) refuses the save and jumps to the
                                    ' UI restore.
                                    MessageBox.Show("既に、" & ZZ(0) & "で、開いています。" & vbCr & vbCr & "保存はできません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    GoTo 保存処理終了

                                End If
                                '''2016/05/30
                            End If
                        Else
                            ' This type does not use locks, so any held lock is deleted and all
                            ' lock state is cleared.
                            If FileChk = 10 Then
                                If HAYAIMONOGATI = True Then
                                    OpenFname = Dir(KanriPCname, FileAttribute.Hidden)
                                    If OpenFname <> "" Then
                                        SetAttr(KanriPCname, FileAttribute.Normal)
                                        File.Delete(KanriPCname)
                                    End If
                                End If
                                HAYAIMONOGATI = False
                                KanriPCname = ""
                                YomikomiFileName = ""
                            End If
                        End If
                        ' Writes the data for types 2 and 10; type 200 never reaches this call.
                        Call savefileALL()
                    End If
                    ' Leaves the loop once the final segment has been handled, whether or not a
                    ' backslash was ever found.
                    Exit Do
                End If
            Loop
            If FileChk = 2 Then

                ' Only type 2 saves are added to the history: the list is rebuilt and then
                ' reloaded from the new name.
                RirekiName = Trim(SaveFileDialog1.FileName)
                ''1件目を読込リストへ格納
                Call 読込リスト作成()
                履歴リスト読込()

            End If


            '''2013/06/13
            If FormNameChk = False Then
                ' FormNameChk chooses whether the title shows Komoku(0) or FileName.
                Me.Text = "壁Ｃｈｅｃｋ５　　　" & Komoku(0)
            Else
                Me.Text = "壁Ｃｈｅｃｋ５　　　" & FileName
            End If
            ''''2013/06/13
        End If

        '''別名で、保存する場合、異常終了時の復帰ファイルの削除は、行わない

保存処理終了:
        ' Restores exactly what was locked above; the history menu is re-enabled only when
        ' KOJIFOLDACount is above 0.
        If JikuHyoji = 0 Then
            ファイルToolStripMenuItem.Enabled = True
            If KOJIFOLDACount > 0 Then
                読込履歴ToolStripMenuItem.Enabled = True
            End If
            編集ToolStripMenuItem.Enabled = True
            通り芯編集ToolStripMenuItem.Enabled = True
            表示ToolStripMenuItem.Enabled = True
            印刷ToolStripMenuItem.Enabled = True
            ツールToolStripMenuItem.Enabled = True
            環境設定ToolStripMenuItem.Enabled = True
            ヘルプToolStripMenuItem.Enabled = True

            System.Windows.Forms.Application.DoEvents()

            Panel入力状態.Enabled = True
            GroupBox1.Enabled = True
            GroupBox2.Enabled = True
            ToolStrip1.Enabled = True
            main_bord.Enabled = True
            StatusStrip1.Visible = True
        ElseIf JikuHyoji = 4 Then
            TabControl1.Enabled = True
        End If

        ' When the priority check set YusenkenChk, the form closes after the save so that work
        ' does not carry on in that state.
        If YusenkenChk = True Then
            MessageBox.Show("保存は終了しました。" & vbCr & vbCr & "優先権の関係が削除された事により、" & vbCr & "今後の操作に、異常が生じる場合がありますので、" & vbCr & "一旦終了します。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
        End If

    End Sub
End Class
