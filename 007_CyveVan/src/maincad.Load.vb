Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '起動時の処理（各Ｃｈｅｃｋ５のメインフォーム Load と同じ順）
    Private Sub maincad_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' TimeDay and Key are reused by both registry loops in the licence branch, so each loop
        ' overwrites what the previous one left in them.
        Dim TimeDay As String
        Dim Key As String
        Dim SoftName As String
        Dim ChkDate As Date
        Dim regKey As Microsoft.Win32.RegistryKey

        ' The version string is shown in the window title further down.
        VERSION = "1.01"
        VERSIONSUB = ""
        ' The base folder sits under the user's Documents folder and is created on first run, so
        ' the setting files read below and written back on exit always have a place to live.
        KihonFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\壁Check5"
        If System.IO.Directory.Exists(KihonFolder) = False Then
            System.IO.Directory.CreateDirectory(KihonFolder)
        End If
        HyojiGamenW = Screen.PrimaryScreen.WorkingArea.Width
        HyojiGamenH = Screen.PrimaryScreen.WorkingArea.Height
        Hostname = My.Computer.Name
        Datechk = Now

        '起動数（終了時に減らす。最後の１台が設定を書き戻し、累計起動台数が一時ファイルの番号）
        KidoPCdai = 1
        KidoPCdaiTotalNo = 1
        ' When the counter file exists, both of its lines are read and each is raised by one
        ' before being written back. E.g. a file holding 2 and 5 becomes 3 and 6; with no file,
        ' the values 1 and 1 are written.
        If Dir(TempPath & "ka5KidoPCdai.DAT") <> "" Then
            fileNO = FreeFile()
            FileOpen(fileNO, TempPath & "ka5KidoPCdai.DAT", OpenMode.Input)
            KidoPCdai = LineInput(fileNO) + 1
            KidoPCdaiTotalNo = LineInput(fileNO) + 1
            FileClose(fileNO)
        End If
        ' The file is rewritten on every launch, even the first, so the next launch always finds
        ' both lines.
        fileNO = FreeFile()
        FileOpen(fileNO, TempPath & "ka5KidoPCdai.DAT", OpenMode.Output)
        PrintLine(fileNO, KidoPCdai)
        PrintLine(fileNO, KidoPCdaiTotalNo)
        FileClose(fileNO)

        '環境設定（無ければデフォルト）。読めた設定は終了時に書き戻す
        If Dir(KihonFolder & "\壁環境設定.dat") = "" Then
            初期環境設定()
        Else
            環境設定ファイル()
        End If
        KankyoDataChk = True
        Call 環境設定読込()
        If Dir(KihonFolder & "\地耐力環境設定.dat") = "" Then
            初期地耐力環境設定()
        Else
            地耐力環境設定ファイル()
        End If
        Call 読込記録読込()
        Call 履歴リスト読込()
        '新しい図面の状態で始める（各Ｃｈｅｃｋ５の Load の FileSinki と同じ）。初めの表示倍率は 新規作成操作 と同じ
        FileNew()
        ' This is the starting zoom. E.g. HyojunBairitu 10 gives 10 × 0.005 + 0.023 = 0.073.
        scaleFactor = HyojunBairitu * 0.005 + 0.023
        Me.Text = "壁Ｃｈｅｃｋ５ ver" & VERSION
        室名一覧ファイル１()
        室名リストの再読込ToolStripMenuItem_Click(Nothing, Nothing)

        'ライセンス（各フォームの確認と同じ手順。キーの登録は Versionaa だけが行う）
        Call WorAqp()
        MojiC() : MojiD() : MojiE() : MojiF() : MojiG() : MojiH()
        Call Pswhenkan()
        PTypeChk = 1
        ' If any of the three helper programs sits beside the executable, the licence comes from
        ' ka5work.DAT and a running helper process; otherwise it comes from the registry. PTypeChk
        ' keeps 1 unless one of the three product checks below matches.
        If Dir(Application.StartupPath & "\Ka5HspCk1.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk2.exe") <> "" Or Dir(Application.StartupPath & "\Ka5HspCk3.exe") <> "" Then
            If Dir(TempPath & "ka5work.DAT") <> "" Then
                fileNO = FreeFile()
                FileOpen(fileNO, TempPath & "ka5work.DAT", OpenMode.Input)
                SoftName = LineInput(fileNO)
                USBID = LineInput(fileNO)
                ' CDate throws if the third line is not a date, so a damaged work file stops Load
                ' here.
                ChkDate = CDate(LineInput(fileNO))
                FileClose(fileNO)
                ' DateDiff with "d" counts the midnights crossed, so the file is honoured only
                ' when its date is the same calendar day as this launch.
                If Math.Abs(DateDiff("d", Datechk, ChkDate)) < 1 Then
                    ' Each product name is accepted only while its own helper process is running;
                    ' a name without its process leaves PTypeChk at 1.
                    If SoftName = "一般壁量計算" And Process.GetProcessesByName("Ka5HspCk1").Length > 0 Then PTypeChk = 2789100
                    If SoftName = "一般壁量計算Pro" And Process.GetProcessesByName("Ka5HspCk3").Length > 0 Then PTypeChk = 2789200
                    If SoftName = "性能表示計算" And Process.GetProcessesByName("Ka5HspCk2").Length > 0 Then PTypeChk = 3780268
                End If
            End If
        Else
            ' The stored value is Base64 text holding UTF-8 bytes. FromBase64String throws on text
            ' that is not valid Base64.
            PASSWORD1 = GetSetting(RG1REED, RG2REED, RG3REED, "")
            If PASSWORD1 <> "" Then
                PASSWORD1 = System.Text.Encoding.UTF8.GetString(System.Convert.FromBase64String(PASSWORD1))
            End If
            Time_PASSWORD1(0) = ""
            ' Only values exactly four characters long count, and each adds its middle two
            ' characters. E.g. "a12b" adds "12", so four such values build an eight-character
            ' string.
            For Each Key In New String() {"Ktsc01", "Ktsc02", "Ktsc03", "Ktsc04"}
                TimeDay = GetSetting("CyveVan", "Settei", Key, "")
                If Len(TimeDay) = 4 Then Time_PASSWORD1(0) = Time_PASSWORD1(0) & Mid(TimeDay, 2, 2)
            Next
            Time_PASSWORD1(2) = ""
            Time_PASSWORD1(3) = ""
            ' OpenSubKey returns Nothing when the key is absent, and then entries 2 and 3 stay
            ' empty.
            regKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(abhKbPw)
            If regKey IsNot Nothing Then
                For Each Key In New String() {"ProNo01", "ProNo02", "ProNo03", "ProNo04"}
                    TimeDay = regKey.GetValue(Key)
                    If Len(TimeDay) = 4 Then Time_PASSWORD1(3) = Time_PASSWORD1(3) & Mid(TimeDay, 2, 2)
                Next
                ' A missing value is Nothing and joins as empty text, so three missing values give
                ' "--".
                Time_PASSWORD1(2) = regKey.GetValue("ProNo08") & "-" & regKey.GetValue("ProNo09") & "-" & regKey.GetValue("ProNo10")
            End If
            ' The password check runs only when a stored value was found.
            If PASSWORD1 <> "" Then PasswordCHK4()
        End If
    End Sub

End Class
